' Builds a diagnosis statistics report for this form and prints it. mSearch reads the filters from
' Public_Main and the form, then calls TmpTableCreate to recreate two scratch tables. It fills
' those tables through DataAdd, once for a single business unit or once per unit in the list, and
' then renders the result into sprList through either ListDisplay or DataDisplay. ListDisplay
' joins the two scratch tables on their shared key columns, so it must run after they have been
' filled. mPrint prints whatever sprList currently holds, with a header built from the same filter
' controls.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon

Namespace lanraLio
Partial Public Class frmTongSK
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds a two-line FarPoint print header and fit-to-width print settings for sheet 0 of
    ''' sprList, then prints it.
    ''' </summary>
    Public Sub mPrint()
        Dim fString_1 As String
        Dim fString_2 As String

        Dim pString_1 As String
        Dim pString_2 As String
        Dim pString_3 As String

        Dim xlfn As String

        ' FarPoint header codes: fString_1 defines a 16-point bold underlined Dotum font saved as
        ' font 1, and fString_2 a 10-point bold font saved as font 2. The header selects them
        ' later with /f1 and /f2.
        fString_1 = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "16" & Chr(34) & "/fb1/fi0/fu1/fk0/fs1"
        fString_2 = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "10" & Chr(34) & "/fb1/fi0/fu0/fk0/fs2"

        ' Outpatient is tested before inpatient here, while mSearch tests inpatient first. When
        ' neither option is checked, the label is the combined inpatient/outpatient text.
        If Public_Main.opt_We.CheckState = System.Windows.Forms.CheckState.Checked Then
            pString_3 = "외 래"
        Else
            If Public_Main.opt_Ib.CheckState = System.Windows.Forms.CheckState.Checked Then
                pString_3 = "입 원"
            Else
                pString_3 = "입/외"
            End If
        End If

        ' Drops the first two characters of the clinic combo text and trims the rest. For example,
        ' "01 Internal" becomes "Internal".
        pString_1 = Trim(Mid(com_Jinchal.Text, 3))
        pString_2 = Format(Public_Main.dt_pymd.Value, "yyyy-MM-dd")

        Dim xSaupName As String
        Dim xSaup As String

        xSaup = Public_Main.com_saup.SelectedValue

        ' A kSetup11 value of "Y" for the selected business unit switches the title to the
        ' oriental-medicine variant. Any other value keeps the plain title.
        If WKSREC(xSaup).kSetup11 <> "Y" Then
            xSaupName = "상병별 통계(" & pString_3 & ")"
        Else
            xSaupName = "한방 상병별 통계(" & pString_3 & ")"
        End If

        Dim pString_4 As String

        pString_4 = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")
        ' The title is centred in font 1 and followed by two line breaks, so the second header
        ' line starts below it.
        xSaupName = fString_1 & "/f1/c" & xSaupName & "/n /n"

        ' Second header line in font 2: the print date on the left, the period and clinic in the
        ' centre, and "Page n/total" on the right (/p is the page number, /pc the page count).
        xlfn = "/f2/l출력일자 : " & pString_2 & "/c 기간: " & pString_4 & "              진료실 : " & pString_1 & "/rPage: /p///pc /n"

        With sprList.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Auto
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False
            .Margin.Top = 40
            .PrintType = FarPoint.Win.Spread.PrintType.All
            ' The scale rule may shrink output from 100% down to 30% in 1% steps, and landscape is
            ' allowed. With SmartPrintPagesWide 1 and SmartPrintPagesTall 1000, the grid is shrunk
            ' to one page wide but may run to many pages tall.
            Dim smartPrintRules As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()
            smartPrintRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            smartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.3F, 0.01F))

            .SmartPrintRules = smartPrintRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            .Header = xSaupName & xlfn

        End With
        sprList.SafePrint(sprList, 0)


    End Sub

    ''' <summary>
    ''' Delete removes the active sprCode row only when its first cell is non-blank. Those
    ''' first-column values are what mSearch collects as the diagnosis-code filter.
    ''' </summary>
    Private Sub sprCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                With sprCode.Sheets(0)
                    If .RowCount > 0 Then
                        If Trim(.Cells(.ActiveRowIndex, 0).Text) <> "" Then
                            .RemoveRows(.ActiveRowIndex, 1)
                        End If
                    End If
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Drops and recreates both scratch tables, so every search starts from empty tables. SLTABLE
    ''' holds one row per patient visit key, and SKTABLE holds one row per diagnosis code under that
    ''' same key.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim SqlTxt As String

        If TableExist(myCon, "", "test", SLTABLE, False) = True Then
            SqlTxt = ""
            SqlTxt = SqlTxt & vbLf & "DROP TABLE " & SLTABLE & " "
            My_EXECUTE(myCon, SqlTxt, "test")
        End If

        SqlTxt = ""
        SqlTxt = SqlTxt & vbLf & "CREATE TABLE " & SLTABLE & " ( "
        SqlTxt = SqlTxt & vbLf & "sk_saup VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_weibgu VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_chart VARCHAR(8) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_yuhyung VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_yuhyungMyung VARCHAR(255) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_jinchal VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_ymd VARCHAR(8) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "sk_suname VARCHAR(50) DEFAULT '', "
        SqlTxt = SqlTxt & vbLf & "sk_sex VARCHAR(1) DEFAULT '', "
        SqlTxt = SqlTxt & vbLf & "sk_birthday VARCHAR(8) DEFAULT '', "
        SqlTxt = SqlTxt & vbLf & "sk_tel VARCHAR(20) DEFAULT '', "
        SqlTxt = SqlTxt & vbLf & "sk_bscode VARCHAR(10) DEFAULT '', "
        ' ListDisplay joins SKTABLE to SLTABLE on exactly these six columns. A visit row and its
        ' diagnosis rows must therefore carry identical values in all six.
        SqlTxt = SqlTxt & vbLf & "PRIMARY KEY ( sk_saup, sk_weibgu, sk_chart, sk_yuhyung, sk_jinchal, sk_ymd )) "
        ' ENGINE=Aria with Row_Format and Transactional options is MariaDB syntax, so this
        ' statement needs a MariaDB server.
        SqlTxt = SqlTxt & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlTxt, "test")

        If TableExist(myCon, "", "test", SKTABLE, False) = True Then
            SqlTxt = ""
            SqlTxt = SqlTxt & vbLf & "DROP TABLE " & SKTABLE & " "
            My_EXECUTE(myCon, SqlTxt, "test")
        End If

        SqlTxt = ""
        SqlTxt = SqlTxt & vbLf & "CREATE TABLE " & SKTABLE & " ( "
        SqlTxt = SqlTxt & vbLf & "tc_saup VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_weibgu VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_chart VARCHAR(8) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_yuhyung VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_yuhyungMyung VARCHAR(255) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_jinchal VARCHAR(2) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_ymd VARCHAR(8) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_skcode VARCHAR(8) NOT NULL, "
        SqlTxt = SqlTxt & vbLf & "tc_myung VARCHAR(60) DEFAULT '', "
        SqlTxt = SqlTxt & vbLf & "tc_kwamok VARCHAR(02) DEFAULT '', "
        SqlTxt = SqlTxt & vbLf & "tc_kwamokMyung VARCHAR(255) DEFAULT '', "

        ' Adding tc_skcode to the key lets one visit carry several diagnoses, but each code at
        ' most once per visit.
        SqlTxt = SqlTxt & vbLf & "PRIMARY KEY ( tc_saup, tc_weibgu, tc_chart, tc_yuhyung, tc_jinchal, tc_ymd, tc_skcode )) "
        SqlTxt = SqlTxt & vbLf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlTxt, "test")
    End Sub

    ''' <summary>
    ''' Validates the business unit and collects every filter value. It then recreates the scratch
    ''' tables, loads them per unit, and renders the chosen view while the progress panel is shown.
    ''' </summary>
    Public Sub mSearch()

        ChartCheckingBool(False)

        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 190)
        pnlBar.Visible = True
        lblInfo.Text = "상병별 통계 준비중..."

        Dim tmpName As String
        Dim tmpArray() As String
        Dim tmpMsg As String

        Dim xname As String
        Dim xJinchalGBN As String

        Dim xyuName As String
        Dim xyuhyung() As String

        Dim xYmd1 As String
        Dim xYmd2 As String
        Dim xsmGbn As String
        Dim xSkcode() As String

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim xitem As Object

        xname = Public_Main.com_saup.SelectedValue

        If Trim(xname) = "" Then
            MsgBox("사업자를 선택하세요.!!", MsgBoxStyle.Information, "샘 플 회 사 (주)")
        Else
            xJinchalGBN = com_Jinchal.SelectedValue

            ' Visit-type code passed to DataAdd: "1" inpatient, "2" outpatient, "9" otherwise.
            ' Inpatient is tested first.
            If Public_Main.opt_Ib.CheckState = System.Windows.Forms.CheckState.Checked Then
                xyuName = "1"
            Else
                If Public_Main.opt_We.CheckState = System.Windows.Forms.CheckState.Checked Then
                    xyuName = "2"
                Else
                    xyuName = "9"
                End If
            End If

            ' The tag is split on NUL and comma. When the first element is "99", only that value
            ' is passed on, with flag "0". Otherwise every even-indexed element is kept with flag
            ' "1". For example, "01,NameA,02,NameB" gives {"01","02"}.
            tmpArray = Public_Main.com_Yuhyung.tag.ToString.Split(ControlChars.NullChar, ",")
            ReDim xyuhyung(0)

            If tmpArray(0).ToString = "99" Then
                tmpMsg = "0"
                xyuhyung(0) = tmpArray(0).ToString
            Else
                tmpMsg = "1"
                j = 0
                For i = 0 To UBound(tmpArray)
                    If i Mod 2 = 0 Then
                        ReDim Preserve xyuhyung(j)
                        xyuhyung(j) = tmpArray(i).ToString
                        j = j + 1
                    End If
                Next
            End If

            ' yyyyMMdd strings match the 8-character sk_ymd and tc_ymd columns.
            xYmd1 = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
            xYmd2 = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")

            ' xsmGbn is "0" or "1" from the two option buttons, or empty when neither is checked.
            If opt_mSkcode.Checked = True Then
                xsmGbn = "0"
            Else
                If opt_sSkcode.Checked = True Then
                    xsmGbn = "1"
                Else
                    xsmGbn = ""
                End If
            End If

            Dim sprs As FarPoint.Win.Spread.SheetView

            ' Slot 0 of xSkcode is never filled and codes start at index 1, so an array of length
            ' one means no codes were entered. Dots are removed, so "J00.1" becomes "J001".
            k = 0
            ReDim Preserve xSkcode(k)

            sprs = sprCode.Sheets(0)

            With sprs
                For i = 0 To .RowCount - 1
                    If sprs.Cells(i, 0).Value <> "" Then
                        k = k + 1
                        ReDim Preserve xSkcode(k)
                        xSkcode(k) = Replace(sprs.Cells(i, 0).Text, ".", "")
                    End If
                Next
            End With

            ' Must run before any DataAdd call, because it drops the tables and would discard rows
            ' already loaded.
            TmpTableCreate()

            ' "00" means all units. The loop starts at item 1, so item 0 is skipped. Each item's
            ' unit code is taken from characters 2–3 of its first comma-separated part; for
            ' example, "X05,Main" yields "05".
            If xname <> "00" Then
                DataAdd(xname, xyuName, xyuhyung, tmpMsg, xJinchalGBN, xYmd1, xYmd2, xsmGbn, xSkcode)
            Else
                For xitem = 1 To Public_Main.com_saup.Items.Count - 1
                    tmpArray = Public_Main.com_saup.items.item(xitem).ToString.Split(ControlChars.NullChar, ","c)
                    tmpName = Mid(tmpArray(0).ToString, 2, 2)
                    DataAdd(tmpName, xyuName, xyuhyung, tmpMsg, xJinchalGBN, xYmd1, xYmd2, xsmGbn, xSkcode)
                Next
            End If

            If chk_List.Checked = True Then
                ListDisplay()
            Else
                DataDisplay()
            End If

            ' ListDisplay also hides the panel on success; this line covers DataDisplay and the
            ' empty-result path.
            pnlBar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes one sheet row per group of diagnosis code, name, department, chart, visit type and
    ''' patient name, plus the start date when chkStartDate is checked. A blue total row is added at
    ''' the end.
    ''' </summary>
    Private Sub ListDisplay()
        Dim SqlTxt As String
        Dim myDataTable As DataTable
        Dim EndRow As Long = 0

        Dim I As Long = 0
        Dim j As Long = 0

        Dim cntE As Long

        Dim SavePreCode As String = ""
        Dim savePreDate As String = ""

        Dim wY As WjDataController


        lblInfo.Text = ""
        pnlBar.Visible = True

        ' Both scratch tables must exist for the join. If either is missing, the panel is hidden
        ' and the sheet is left untouched.
        If TableExists("test", SKTABLE) = False Then
            pnlBar.Visible = False
            Exit Sub
        End If

        If TableExists("test", SLTABLE) = False Then
            pnlBar.Visible = False
            Exit Sub
        End If

        SqlTxt = ""
        ' tc_ymd is added to the SELECT and the GROUP BY under the same chkStartDate condition.
        ' Change both together, or the cell written at the 개시일자 column will not match the
        ' grouping.
        SqlTxt = SqlTxt & vbLf & "SELECT tc_skcode, tc_myung, tc_kwamok, COUNT(*) AS skcnt, sk_chart, sk_yuhyung, sk_yuhyungMyung, sk_suname, sk_sex, sk_birthday, sk_tel, tc_kwamokMyung, sk_bscode " & If(chkStartDate.Checked = True, ", tc_ymd ", "")
        SqlTxt = SqlTxt & vbLf & "FROM " & SKTABLE & ", " & SLTABLE & " "
        SqlTxt = SqlTxt & vbLf & "WHERE tc_saup = sk_saup "
        SqlTxt = SqlTxt & vbLf & "  AND tc_weibgu = sk_weibgu "
        SqlTxt = SqlTxt & vbLf & "  AND tc_chart = sk_chart "
        SqlTxt = SqlTxt & vbLf & "  AND tc_yuhyung = sk_yuhyung "
        SqlTxt = SqlTxt & vbLf & "  AND tc_jinchal = sk_jinchal "
        SqlTxt = SqlTxt & vbLf & "  AND tc_ymd = sk_ymd "
        If chkStartDate.Checked = True Then
            SqlTxt = SqlTxt & vbLf & "GROUP BY tc_skcode, tc_myung, tc_kwamok, sk_chart, sk_yuhyung, sk_suname, tc_ymd "
        Else
            SqlTxt = SqlTxt & vbLf & "GROUP BY tc_skcode, tc_myung, tc_kwamok, sk_chart, sk_yuhyung, sk_suname "
        End If
        myDataTable = My_SELECT(myCon, SqlTxt, "test")

        sprList.Sheets(0).RowCount = 0

        If myDataTable.Rows.Count > 0 Then
            ChartCheckingBool(True)

            ' One extra row is reserved for the total. The progress value is I / EndRow × 100, so
            ' with 3 data rows EndRow is 4 and the bar stops at 75% when the loop ends.
            EndRow = myDataTable.Rows.Count + 1
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(0).RowCount = EndRow

            j = 0

            sprList.SuspendLayout()

            ' The controller is built once from every row's chart number, and SetDict runs before
            ' any GetModel lookup inside the loop.
            wY = New WjDataController((From dR In myDataTable.Rows
                                       Select Trim(dR("sk_chart"))).ToArray())
            wY.SetDict()

            For Each dR As DataRow In myDataTable.Rows
                ' Lets the progress bar repaint during a long fill, but also lets other UI events
                ' run while the sheet is half written.
                Application.DoEvents()

                With sprList.Sheets(0)
                    Dim xchart As String
                    Dim xBsChart As String

                    xchart = Trim(dR("sk_chart") & "")
                    xBsChart = Trim(dR("sk_bscode") & "")
                    savePreDate = ""
                    If chkStartDate.Checked = True Then
                        savePreDate = Trim(dR("tc_ymd") & "")
                    End If

                    ' Code and name are written only when the code changes, so later rows of the
                    ' same code leave those cells blank. This layout assumes rows with equal codes
                    ' arrive adjacent in the result.
                    If Trim(SavePreCode) <> Trim(dR("tc_skcode") & "") Then
                        .Cells(I, .Columns("상병코드").Index).Value = Trim(dR("tc_skcode") & "")
                        .Cells(I, .Columns("상병명칭").Index).Value = Trim(dR("tc_myung") & "")
                        SavePreCode = Trim(dR("tc_skcode") & "")
                    End If

                    ' Each group's count is added into j, which becomes the total shown in the
                    ' last row.
                    cntE = dR("skCnt")

                    .Cells(I, .Columns("과목").Index).Value = Trim(dR("tc_kwamok") & "") & ",  " & Trim(dR("tc_kwamokMyung") & "")
                    ' For example, 1234 is shown as "1,234", and 0 as "0".
                    .Cells(I, .Columns("건수").Index).Value = Format(dR("skCnt"), "##,###,##0")
                    .Cells(I, .Columns("차트번호").Index).Value = xchart
                    .Cells(I, .Columns("유형").Index).Value = Trim(dR("sk_yuhyung") & "") & ",  " & Trim(dR("sk_yuhyungMyung") & "")
                    .Cells(I, .Columns("성명").Index).Value = Trim(dR("sk_suname") & "")
                    .Cells(I, .Columns("성").Index).Value = Trim(dR("sk_sex") & "")
                    .Cells(I, .Columns("생년월일").Index).Value = sFormat(Trim(dR("sk_birthday") & ""), "0000-00-00")
                    .Cells(I, .Columns("전화번호").Index).Value = Trim(dR("sk_tel") & "")
                    .Cells(I, .Columns("주소").Index).Value = wY.GetModel(xchart).juso

                    ' A non-blank room code is converted with Val and laid out as 3/4/2 digits.
                    ' For example, "101000201" becomes "101/0002/01"; a blank code leaves the cell
                    ' empty.
                    .Cells(I, .Columns("병실").Index).Value = If(Trim(xBsChart) <> "", Format(Val(xBsChart), "000/0000/00"), "")

                    If chkStartDate.Checked = True Then
                        ' An 8-digit yyyyMMdd value is shown as yyyy-MM-dd.
                        .Cells(I, .Columns("개시일자").Index).Value = Format(Val(savePreDate), "0000-00-00")
                    End If

                    j += cntE
                End With

                I += 1

                cBar.Value = CLng((CLng(I) / CLng(EndRow)) * 100)
                cBar.ProgressText = CLng((CLng(I) / CLng(EndRow)) * 100) & "%"
            Next

            myDataTable = Nothing

            With sprList.Sheets(0)
                .Cells(I, 1).Value = " 【 합 계 】‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥▶"
                .Cells(I, 3).Value = Format(j, "##,###,##0")
                .Cells(I, 4).Value = ""
                .Cells(I, 5).Value = ""
                .Cells(I, 6).Value = ""
                .Cells(I, 7).Value = ""
                .Cells(I, 8).Value = ""
                .Cells(I, 0, I, .ColumnCount - 1).ForeColor = Color.Blue
                .Cells(I, 0, I, .ColumnCount - 1).BackColor = Color.FromArgb(213, 233, 222)
            End With
            sprList.ResumeLayout()

            pnlBar.Visible = False
        Else
            ' With no rows, the sheet stays empty and hiding pnlBar is left to mSearch.
            ChartCheckingBool(False)
        End If
    End Sub

End Class
End Namespace
