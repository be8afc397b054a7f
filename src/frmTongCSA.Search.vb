' Collects the statistics filters from this form and from Public_Main, validates them, and loads
' data through a ChungActTempDataBuilder before calling displayStat. The builder gets SetInfoText
' and SetPercentage as callbacks so it can report progress on pnlBar. AddData runs once for the
' chosen site, or once per listed site when "00" is selected. pnlBar is shown at the start and
' hidden on every exit from mSearch. The remaining functions load surcharge rate rows from the jk
' table, pick the rate for a type and date, and add the rounded surcharge to an amount.
Imports cspCalculateStructure
Imports cspControls.ctlSaup
Imports cspDrawPrint.modPrint
Imports cspModCommon.modCommon
Imports cspModels
Imports cspVarSetup.VarSetup
Imports FarPoint.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient

Namespace lanraLio
Partial Public Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Each validation failure hides pnlBar and exits before the builder is created, so nothing is
    ''' loaded for an invalid filter set.
    ''' </summary>
    Public Sub mSearch()
        Dim jupsuSearch As String
        Dim suchulGubun As String = ""

        Dim sDate As String = ""
        Dim eDate As String = ""

        Dim WeibGu As String = ""
        Dim SaupJang As String = ""
        Dim Jinchal As String = ""

        Dim Chasu As String = ""
        Dim Trust As String

        Dim hang_Chk As Integer = 0
        Dim v1 As Boolean = False

        Dim YulAek As String = "0"

        CList.Clear()


        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "청구상병별 통계 준비중..."

        SaupJang = Public_Main.com_saup.SelectedValue
        Jinchal = com_Jinchal.SelectedValue

        ' suchulGubun becomes "s", "d" or "e", and stays "" if none of the three options is
        ' checked.
        If opt_Paper.Checked Then
            suchulGubun = "s"
        ElseIf opt_Disk.Checked Then
            suchulGubun = "d"
        ElseIf opt_Edi.Checked Then
            suchulGubun = "e"
        End If


        ' WeibGu is "1" when opt_Ib is checked, "2" when opt_We is checked, and "9" otherwise.
        If Public_Main.opt_Ib.CheckState = System.Windows.Forms.CheckState.Checked Then
            WeibGu = "1"
        ElseIf Public_Main.opt_We.CheckState = System.Windows.Forms.CheckState.Checked Then
            WeibGu = "2"
        Else
            WeibGu = "9"
        End If
        Chasu = Trim(txt_Chasu.Text)


        ' The combo Tag holds comma-separated pairs of a type code and a table name. For example,
        ' "01,A,02,B" gives arrY {"01","02"} and arrTable {"A","B"}. When the first code is "99",
        ' only the first pair is used.
        Dim jh() As String = Public_Main.com_Yuhyung.tag.ToString.Split(",")
        Dim arrY(0) As String
        Dim arrTable(0) As String

        If jh(0).ToString = "99" Then
            jupsuSearch = "0"
            arrY(0) = jh(0).ToString
            arrTable(0) = jh(1).ToString

        Else
            jupsuSearch = "1"

            Dim cnt As Integer = 0
            For i As Integer = 0 To UBound(jh)

                ' Even indexes hold the type code, and the element after each one holds its table.
                If i Mod 2 = 0 Then

                    ReDim Preserve arrY(cnt)
                    ReDim Preserve arrTable(cnt)

                    arrY(cnt) = jh(i).ToString
                    arrTable(cnt) = jh(i + 1).ToString

                    cnt = cnt + 1
                End If

            Next


        End If


        ' Both dates are yyyyMMdd strings, so the string comparison below orders them the same way
        ' as the dates.
        sDate = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
        eDate = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")

        If Trim(sDate) > Trim(eDate) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", vbInformation, "한 빛 정 보 (주)")
            pnlBar.Visible = False
            Exit Sub
        End If

        ' YulAek stays "" when neither optYul nor optAek is checked.
        YulAek = ""
        If optYul.Checked = True Then
            YulAek = "9"
        ElseIf optAek.Checked = True Then
            YulAek = "0"
        End If

        ' Trust is "0" for both, "1" for trust only, and "2" to exclude trust.
        Trust = "0"
        If optTrustOnly.Checked Then
            Trust = "1"

        ElseIf optTrustNot.Checked Then
            Trust = "2"
        End If

        hang_Chk = 0

        ' Slot 0 of arrHang is never filled. Codes start at index 1, and hang_Chk is the last
        ' index. With boxes 3 and 7 checked, arrHang becomes {Nothing, "03", "07"}.
        Dim arrHang() As String = Nothing

        hang_Chk = 0

        ReDim Preserve arrHang(hang_Chk)


        If optHang.Checked = True Then

            ' kSetup11 <> "Y" uses the 15 chkHang_Y boxes, otherwise the 8 chkHang_H boxes. If the
            ' matching chkHang0 box is checked, no codes are gathered and arrHang keeps only its
            ' empty slot 0.
            If WKSREC(SaupJang).kSetup11 <> "Y" Then
                If chkHang0_Y.CheckState = CheckState.Unchecked Then

                    With Me
                        hang_Chk = 0

                        For i As Integer = 1 To 15

                            If chkHang_Y(i).CheckState = CheckState.Checked Then
                                hang_Chk = hang_Chk + 1

                                ReDim Preserve arrHang(hang_Chk)

                                arrHang(hang_Chk) = Format(i, "00")

                            End If
                        Next

                    End With

                    If hang_Chk < 1 Then
                        Msg("조회할 항코드를 선택하세요.!!")
                        pnlBar.Visible = False
                        Exit Sub
                    End If
                End If

            Else
                If chkHang0_H.CheckState = CheckState.Unchecked Then

                    With Me
                        hang_Chk = 0

                        For i As Integer = 1 To 8

                            If chkHang_H(i).CheckState = CheckState.Checked Then
                                hang_Chk = hang_Chk + 1

                                ReDim Preserve arrHang(hang_Chk)

                                arrHang(hang_Chk) = Format(i, "00")

                            End If
                        Next

                    End With

                    If hang_Chk < 1 Then
                        Msg("조회할 항코드를 선택하세요.!!")
                        pnlBar.Visible = False
                        Exit Sub
                    End If
                End If
            End If

        Else

            hang_Chk = 0

            ' Without optHang, the codes come from column 0 of sprCode, up to the last row with
            ' data. Blank cells are skipped, but the first check only rejects a sheet that has no
            ' data at all.
            With Me.sprCode.Sheets(0)

                If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                    Msg("조회할 코드를 추가하세요.!!")
                    pnlBar.Visible = False
                    Exit Sub
                End If

                For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    If Trim(.Cells(i, 0).Value) <> "" Then
                        hang_Chk = hang_Chk + 1

                        ReDim Preserve arrHang(hang_Chk)
                        arrHang(hang_Chk) = Trim(.Cells(i, 0).Value)
                    End If
                Next

            End With

        End If

        ' Months are the first six characters of each date, in yyyyMM form. For the LTC flag,
        ' chkLMinus takes precedence over chkLAdd: "1", then "2", else "0".
        Dim temp As ChungActTempDataBuilder = New ChungActTempDataBuilder(clTable, tcTable) _
            .BuildSde(suchulGubun) _
            .BuildWeibgu(WeibGu) _
            .BuildYuhyungs(arrY) _
            .BuildDbGubuns(arrTable) _
            .BuildList(arrHang) _
            .BuildChasu(Chasu) _
            .BuildSYm(Mid(sDate, 1, 6)) _
            .BuildEYm(Mid(eDate, 1, 6)) _
            .BuildYulAek(YulAek) _
            .BuildTrust(Trust) _
            .BuildLtcSebuSearchGubun(If(chkLMinus.Checked, "1", If(chkLAdd.Checked, "2", "0"))) _
            .BuildApplyJongGasan(chkAddGasan.Checked) _
            .BuildApplyHCode(optHang.Checked) _
            .BuildInfoTextAction(AddressOf SetInfoText) _
            .BuildPercentageAction(AddressOf SetPercentage)

        ' For "00", item 0 of com_saup is skipped. Each other item's text is split on commas, and
        ' characters 2–3 of the first field become the site code; for example, "x05,..." gives
        ' "05".
        If SaupJang <> "00" Then
            temp.AddData(SaupJang)
        Else
            For i As Object = 1 To Public_Main.com_saup.Items.Count - 1
                Dim SaupCode As String
                Dim Saup() As String = Public_Main.com_saup.items.item(i).ToString.Split(",")
                SaupCode = Mid(Saup(0).ToString, 2, 2)
                temp.AddData(SaupCode)
            Next
        End If

        Me.displayStat()

        Me.pnlBar.Visible = False

    End Sub

    ''' <summary>
    ''' Builder callback that sets the bar value and its "n%" caption.
    ''' </summary>
    Private Sub SetPercentage(per As Integer)
        cBar.Value = per
        cBar.ProgressText = per & "%"
    End Sub

    ''' <summary>
    ''' DoEvents lets the label repaint before control returns to the caller.
    ''' </summary>
    Private Sub SetInfoText(text As String)
        lblInfo.Text = text
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The surcharge is Kumak2 times gasanPer percent, rounded by RoundD to 0 decimals, then added
    ''' to Kumak2. For example, 1000 at 15 gives 1000 + 150 = 1150.
    ''' </summary>
    Public Function gasanCalculate(ByRef gasanPer As Double, ByRef Kumak2 As Double, ByRef Yuhyung As String) As Double
        Dim GasanDang As Double
        Dim GasanDang1 As Double

        GasanDang = Kumak2 * (gasanPer / 100)
        GasanDang1 = RoundD(GasanDang, 0, True)

        Return Kumak2 + GasanDang1

    End Function


    ''' <summary>
    ''' Loads the 001, 007 and 014 rate rows for the area code dated on or before Ymd, newest first.
    ''' It returns False and leaves gdS unchanged when no rows match. The area code rule must match
    ''' gasanPerSeekFromDataSet.
    ''' </summary>
    Public Function getGasanDataSet(ByRef gdS As DataSet, ByVal Saup As String, ByVal Ymd As String) As Boolean

        Dim Ds As DataSet
        Dim SQL As String
        Dim GasanAreaCode As String

        ' kSetup10 "M" picks ZZZ92 or ZZZ93 by WSREC.CityYn; any other value picks ZZZ91.
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Then   '''관리공단 청구자료생성시
            If WSREC.CityYn Then
                GasanAreaCode = "ZZZ92"
            Else
                GasanAreaCode = "ZZZ93"
            End If
        Else                                               '''조합청구자료생성시
            GasanAreaCode = "ZZZ91"
        End If

        SQL = " SELECT jk_code, jk_ymd, jk_bodanga, jk_jbdanga, jk_ildanga FROM jk "
        SQL = SQL & " WHERE jk_code IN ( '" & GasanAreaCode & "001 ', '" & GasanAreaCode & "007', '" & GasanAreaCode & "014' ) "
        SQL = SQL & " AND jk_ymd <= '" & MySqlHelper.EscapeString(If(Ymd, "")) & "' "
        SQL = SQL & " ORDER BY jk_ymd DESC "

        Ds = My_SELECT_dS(myCon, SQL, "", "src")

        If Ds.Tables(0).Rows.Count = 0 Then
            Return False
        End If

        gdS = Ds

        ' The key is jk_code plus jk_ymd. Setting it throws if two loaded rows share both values.
        gdS.Tables(0).PrimaryKey = New DataColumn() {gdS.Tables(0).Columns("jk_code"), gdS.Tables(0).Columns("jk_ymd")}


        Return True

    End Function

    ''' <summary>
    ''' Expects the DataSet filled by getGasanDataSet. Type "05" maps to suffix 007, "08" to 014,
    ''' and anything else to 001. The newest row dated on or before Ymd supplies the rate. No row, a
    ''' non-numeric rate, or any exception yields 0.
    ''' </summary>
    Private Function gasanPerSeekFromDataSet(ByVal dS As DataSet, ByVal Saup As String, ByVal Ymd As String, ByVal Yuhyung As String) As Double
        Dim rDt As DataTable = dS.Tables(0)
        If rDt Is Nothing Then
            gasanPerSeekFromDataSet = 0
            Exit Function
        End If

        Dim rs() As DataRow
        Dim GasanAreaCode As String
        Dim GasanPer As Double = 0

        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Then   '''관리공단 청구자료생성시
            If WSREC.CityYn Then
                GasanAreaCode = "ZZZ92"
            Else
                GasanAreaCode = "ZZZ93"
            End If
        Else                                               '''조합청구자료생성시
            GasanAreaCode = "ZZZ91"
        End If

        Select Case Trim(Yuhyung)
            Case "05"
                GasanAreaCode = GasanAreaCode & "007"
            Case "08"
                GasanAreaCode = GasanAreaCode & "014"
            Case Else
                GasanAreaCode = GasanAreaCode & "001"
        End Select

        Try
            ' Quotes in Ymd are doubled so the DataTable filter expression stays well formed.
            rs = rDt.Select(" jk_code = '" & GasanAreaCode & "' AND jk_ymd <= '" & Replace(Ymd, "'", "''") & "' ", " jk_ymd DESC ")

            If rs.Length = 0 Then
                gasanPerSeekFromDataSet = 0
                Exit Function
            End If

            ' Type "07" takes suffix 001 like other types, but reads jk_jbdanga instead of
            ' jk_bodanga.
            If Trim(Yuhyung) = "07" Then
                If IsNumeric(rs(0)("jk_jbdanga")) Then
                    GasanPer = Val(Trim(rs(0)("jk_jbdanga")))
                End If
            Else
                If IsNumeric(rs(0)("jk_bodanga")) Then
                    GasanPer = Val(Trim(rs(0)("jk_bodanga")))
                End If
            End If

            gasanPerSeekFromDataSet = GasanPer
            Exit Function

        Catch ex As Exception
            Debug.Print(ex.Message)
            gasanPerSeekFromDataSet = 0
            Exit Function

        End Try


    End Function
End Class
End Namespace
