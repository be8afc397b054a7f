' Runs a statistics search form. On load it builds the temp table name held in WTABLE, fills the
' doctor and code combos, and hides the Bohun filter until spreadClear shows it for sheet 0.
' mSearch reads the main form's site, dates and options, turns unknown combo codes into "0", and
' configures a WeJinTempDataBuilder. It then calls the builder once for each site code from
' GetSaups and reports progress through SetInfoText and SetProgressBarPercentage. The active sheet
' picks countDisplay or ListDisplay to show the results. tmpDataAdd walks a date range year by
' year and month by month, clipping each span to the requested start and end.
Namespace lanraLio
Partial Public Class frmTongWeJin
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents chkList As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents chkHomeTherapy As DevComponents.DotNetBar.Controls.CheckBoxX

    '진료과 설정
    Private Sub frmTongWeJin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main form's pYmd date is the reference date for the first fill of the doctor combo;
        ' the drop-down handler refills it later from the search range instead.
        Dim strDate As String = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        ' COMNAME has its hyphens turned into underscores, so "A-B" becomes "A_B", and the
        ' selected site code is appended; mSearch hands this name to the builder.
        WTABLE = "wejinlist" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        SpreadSetCursor(Me)

        MCombox_Doctor(com_Jinchal, strDate, True, True, True, "")

        '공상
        With com_GongSang
            ' Key is the code that mSearch sends on and Value is the label shown. SelectedIndex -1
            ' leaves nothing chosen, so SelectedValue is Nothing and mSearch falls back to "0".
            .DataSource = New BindingSource(New Dictionary(Of String, String) From {
                                                            {"0", "무"},
                                                            {"1", "공 상 진 료"},
                                                            {"4", "보훈(수급권자)"},
                                                            {"7", "보훈(무자격자)"},
                                                            {"8", "6.25,예비역"},
                                                            {"9", "군인공무원"},
                                                            {"C", "차상위1종(희귀질환)"},
                                                            {"E", "차상위2종(만성질환,18세미만)"},
                                                            {"F", "차상위2종장애인(만성질환,18세미만)"},
                       {"H", "희귀난치성질환 지원대상자"},
                       {"G", "긴급복지의료 지원대상자"}}, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            .SelectedIndex = -1
        End With

        '초재진
        With com_Chojae
            ' The empty first key acts like no selection: mSearch turns it into "0" just as it
            ' does Nothing.
            .DataSource = New BindingSource(New Dictionary(Of String, String) From {
                                                            {"", ""},
                                                            {"1", "초    진"},
                                                            {"2", "재    진"},
                                                            {"3", "심야초진"},
                                                            {"4", "심야재진"},
                                                            {"5", "가산초진"},
                                                            {"6", "가산재진"},
                                                            {"7", "무료진찰"},
                                                            {"8", "기    타"},
                                                            {"9", "재진(물리)"},
                                                            {"A", "재진(가족)"},
                                                            {"B", "가정간호"},
                                                            {"C", "가정(심야)"},
                                                            {"D", "원외(시설)"},
                                                            {"E", "검진-비청구"},
                                                            {"F", "만성질환관리제"},
                                                            {"G", "심야-만성질환관리제"}}, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            .SelectedIndex = -1
        End With

        ' The Bohun controls start hidden. Only spreadClear with sheet 0 active shows them again.
        BohunComboSet(cmbBohun)
        cmbBohun.Text = ""
        lblBohun.Visible = False
        cmbBohun.Visible = False

    End Sub

    ''' <summary>
    ''' A tab click resets the cells and the filter-control visibility for whichever sheet is now
    ''' active.
    ''' </summary>
    Private Sub sprList_SheetTabClick(sender As Object, e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles sprList.SheetTabClick
        spreadClear()
    End Sub

    ''' <summary>
    ''' Each drop-down rebuilds the doctor list from the main form's start and end dates, the
    ''' Hanbang option, and whether site index 0 is selected.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim sdate As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim edate As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Dim sHan = Public_Main.opt_Hanbang.Checked
        ' The If gives 1 or 0, and the Boolean stores it as True or False.
        Dim sAll As Boolean = If(Public_Main.com_saup.SelectedIndex = 0, 1, 0)
        MCombox_Doctor(com_Jinchal, sdate, False, sHan, sAll, edate)
    End Sub

    Private Sub spreadClear()

        Dim i As Integer, k As Integer
        i = 0 : k = 0

        ' Sheet 0 keeps its rows and blanks every cell. Sheet 2 empties the first sheet and
        ' regrows it to 30 rows, leaving the Bohun controls as they were. Any other sheet hides
        ' both filters.
        Select Case sprList.ActiveSheetIndex
            Case 0
                For i = 0 To sprList.Sheets(0).RowCount - 1
                    For k = 0 To sprList.Sheets(0).ColumnCount - 1
                        sprList.Sheets(0).Cells(i, k).Value = ""
                    Next
                Next
                chkHomeTherapy.Visible = True

                lblBohun.Visible = True
                cmbBohun.Visible = True

            Case 2
                sprList.Sheets(0).RowCount = 0
                sprList.Sheets(0).RowCount = 30
                chkHomeTherapy.Visible = False

            Case Else
                chkHomeTherapy.Visible = False

                lblBohun.Visible = False
                cmbBohun.Visible = False

        End Select

    End Sub

    '조회
    Public Sub mSearch()
        ' Only the first character of the Bohun text is used. When that character is "0" the
        ' filter becomes empty, the same as blank text.
        Dim sBohun As String = Microsoft.VisualBasic.Left(cmbBohun.Text, 1)
        If sBohun = "0" Then
            sBohun = ""
        End If

        Dim Saup As String, Jinchal As String, Dr As String, Jindan As String,
            sYmd As String, eYmd As String, sGongsang As String, sChojae As String


        ' The progress panel sits over the spread, 20 pixels narrower, and is hidden again once
        ' the displays finish.
        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 330)
        pnlBar.Visible = True
        lblInfo.Text = "외래 진료 현황 통계 준비중..."

        Saup = Public_Main.com_saup.SelectedValue

        If ptAllChk = False Then
            ' CChar(Space(2)) is a single space, so the text is split on NUL or space. When it
            ' holds fewer than two parts, Dr is left empty.
            Dim sTmp As String() = com_Jinchal.Text.Split(New Char() {Nothing, CChar(Space(2))})
            Jinchal = sTmp(0).ToString
            Dr = If(sTmp.Length > 1, sTmp(1).ToString, "")
        Else '전체의사
            ' In all-doctors mode Jinchal takes characters 2–3 of the combo text and Dr keeps the
            ' whole text. Resetting ptAllChk makes the next search split the text normally.
            Jinchal = Mid(com_Jinchal.Text, 2, 2)
            Dr = com_Jinchal.Text
            ptAllChk = False
        End If

        ' When both options are checked, Ib wins.
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            Jindan = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            Jindan = "2"
        Else
            Jindan = "9"
        End If

        sYmd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        eYmd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        ' Any value outside the list becomes "0", including Nothing and "0" itself. UCase is used
        ' only for matching, so "c" passes through unchanged in lower case.
        sGongsang = com_GongSang.SelectedValue
        Select Case UCase(sGongsang)
            Case "1", "4", "7", "8", "9", "C", "E", "F", "H", "G"
            Case Else
                sGongsang = "0"
        End Select

        ' The empty key and Nothing both become "0" here.
        sChojae = com_Chojae.SelectedValue
        Select Case UCase(sChojae)
            Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G"
            Case Else
                sChojae = "0"
        End Select

        Dim homeTherapy As Boolean = chkHomeTherapy.Checked
        ' The chained calls set the builder's filters. The two delegates let it update lblInfo and
        ' cBar while it fills the data.
        Dim tmpDb As WeJinTempDataBuilder = New WeJinTempDataBuilder(WTABLE) _
            .SelectJinchal(Jinchal) _
            .SelectGongsang(sGongsang) _
            .SelectChojae(sChojae) _
            .SelectIsHomeTherapy(homeTherapy) _
            .SelectIsCheckList(chkList.Checked) _
            .SelectYuhyungs(Public_Main.GetYuhyung) _
            .InfoTextAction(AddressOf SetInfoText) _
            .PercentageAction(AddressOf SetProgressBarPercentage)

        ' Site "03" gives one TmpDataAdd call. Site "00" gives one call for each combo item after
        ' index 0, each over the same sYmd to eYmd range.
        Dim saups As List(Of String) = GetSaups(Saup)
        For Each saupItem As String In saups
            tmpDb.TmpDataAdd(saupItem, sYmd, eYmd)
        Next


        ' Only sheets 0 and 1 display anything. On any other sheet the temp data is built but not
        ' shown.
        Select Case sprList.ActiveSheetIndex
            Case 0
                If Saup <> "00" Then
                    countDisplay(Saup, Jinchal, Dr, sGongsang, sChojae)
                Else
                    '사업장 전체
                    For i = 1 To Public_Main.com_saup.Items.Count - 1
                        ' The item text is split on NUL or comma, and characters 2–3 of the first
                        ' part form the site code; "x03,abc" yields "03".
                        Dim sTmp As String() = Public_Main.com_saup.Items(i).ToString.Split(New Char() {Nothing, ","c})
                        Dim Saup_tmp = Mid(sTmp(0).ToString, 2, 2)
                        countDisplay(Saup_tmp, Jinchal, Dr, sGongsang, sChojae) '월별
                    Next

                End If
            Case 1
                If Saup <> "00" Then
                    ListDisplay(tmpDb, Saup, Jinchal, Dr, sGongsang, sChojae, homeTherapy, sBohun) '집계
                Else
                    '사업장 전체
                    For i = 1 To Public_Main.com_saup.Items.Count - 1
                        Dim sTmp As String() = Public_Main.com_saup.Items(i).ToString.Split(New Char() {Nothing, ","c})
                        Dim Saup_tmp = Mid(sTmp(0).ToString, 2, 2)
                        ListDisplay(tmpDb, Saup_tmp, Jinchal, Dr, sGongsang, sChojae, homeTherapy, sBohun)
                    Next
                End If

        End Select
        pnlBar.Visible = False

    End Sub

    ''' <summary>
    ''' 사업장 코드가 00인 경우 다른 사업장을 모두 조회하기 위해 리스트를 만듭니다.
    ''' </summary>
    ''' <param name="saup">사업장</param>
    ''' <returns>사업자 리스트</returns>
    Private Function GetSaups(ByVal saup As String) As List(Of String)
        ' Index 0 is skipped, so "00" itself is never added to the list.
        Dim result As New List(Of String)

        If Not saup = "00" Then
            result.Add(saup)
        Else
            '사업장 전체
            For i = 1 To Public_Main.com_saup.Items.Count - 1
                Dim sTmp As String() = Public_Main.com_saup.Items(i).ToString.Split(New Char() {Nothing, ","c})
                Dim sAup_Tmp = Mid(sTmp(0).ToString, 2, 2)
                result.Add(sAup_Tmp)
            Next
        End If

        Return result
    End Function

    Private Sub SetInfoText(ByVal [text] As String)
        Me.lblInfo.Text = [text]
    End Sub

    ''' <summary>
    ''' per goes straight into cBar.Value, so the builder must stay inside the bar's range; 45 shows
    ''' "45%".
    ''' </summary>
    Private Sub SetProgressBarPercentage(ByVal per As Integer)
        Me.cBar.Value = per
        Me.cBar.ProgressText = String.Format("{0}%", per)
    End Sub

    Private Sub tmpDataAdd(sSaup As String, Symd As String, Eymd As String, sJinchal As String, sGongsang As String, sChojae As String,
                           Optional isHomeTherapy As Boolean = False)
        Dim strDate As String = ""
        Dim sYy As Integer = 0
        Dim sMm As Integer = 0
        Dim sSymd As String = ""
        Dim sEymd As String = ""
        Dim pYy As String = ""
        Dim tbl As String = ""
        Dim tblJr As String = ""
        Dim sYuhyung As List(Of String)

        ' The jd and sd data are added once for the whole range. The loop below then adds one sn
        ' span per year and one jr span per month.
        sYuhyung = Public_Main.GetYuhyung()
        tmpJdAdd(sSaup, Symd, Eymd, sJinchal, sYuhyung)
        tmpSdAdd(sSaup, Symd, Eymd, sJinchal, sYuhyung)

        strDate = Symd
        ' yyyyMM strings are compared as text, which orders correctly because they are fixed-width
        ' digits. After the first pass strDate holds only six characters.
        Do Until Microsoft.VisualBasic.Left(strDate, 6) > Microsoft.VisualBasic.Left(Eymd, 6)
            sYy = Microsoft.VisualBasic.Left(strDate, 4)
            sMm = Mid(strDate, 5, 2)

            ' pYy is set only when the year's sn table exists, so a missing table is checked again
            ' in every month of that year.
            If Trim(pYy) <> Microsoft.VisualBasic.Left(strDate, 4) Then
                tbl = "sn" & Microsoft.VisualBasic.Left(strDate, 4)
                If TableExist(myCon, "sunap", WSREC.DBDir, tbl, False) = True Then
                    ' For Symd 20230315 and Eymd 20240210, 2023 uses 20230315–20231231 and 2024
                    ' uses 20240101–20240210.
                    If Microsoft.VisualBasic.Left(strDate, 4) = Microsoft.VisualBasic.Left(Symd, 4) Then
                        sSymd = Symd
                        If Microsoft.VisualBasic.Left(strDate, 4) = Microsoft.VisualBasic.Left(Eymd, 4) Then
                            sEymd = Eymd
                        Else
                            sEymd = Microsoft.VisualBasic.Left(strDate, 4) & "1231"
                        End If
                    Else
                        If Microsoft.VisualBasic.Left(strDate, 4) = Microsoft.VisualBasic.Left(Eymd, 4) Then
                            sSymd = Microsoft.VisualBasic.Left(strDate, 4) & "0101"
                            sEymd = Eymd
                        Else
                            sSymd = Microsoft.VisualBasic.Left(strDate, 4) & "0101"
                            sEymd = Microsoft.VisualBasic.Left(strDate, 4) & "1231"
                        End If
                    End If
                    tmpSnAdd(tbl, sSaup, sSymd, sEymd, sJinchal, sYuhyung)
                    pYy = Microsoft.VisualBasic.Left(strDate, 4)
                End If
            End If

            '년,월별 재진의 처리 
            tblJr = "jr" & Microsoft.VisualBasic.Left(strDate, 6)

            ' The first month starts at Symd and the last ends at Eymd. Every other month starts
            ' at "01" and ends at the day string NalsuGaesan2 returns for that year and month. For
            ' 20230315 to 20230510, May is 20230501–20230510.
            If Microsoft.VisualBasic.Left(strDate, 6) = Microsoft.VisualBasic.Left(Symd, 6) Then
                sSymd = Symd
                If Microsoft.VisualBasic.Left(strDate, 6) = Microsoft.VisualBasic.Left(Eymd, 6) Then
                    sEymd = Eymd
                Else
                    sEymd = Microsoft.VisualBasic.Left(strDate, 6) & NalsuGaesan2(Format(sYy, "0000"), Format(sMm, "00"))
                End If
            Else
                If Microsoft.VisualBasic.Left(strDate, 6) = Microsoft.VisualBasic.Left(Eymd, 6) Then
                    sSymd = Microsoft.VisualBasic.Left(strDate, 6) & "01"
                    sEymd = Eymd
                Else
                    sSymd = Microsoft.VisualBasic.Left(strDate, 6) & "01"
                    sEymd = Microsoft.VisualBasic.Left(strDate, 6) & NalsuGaesan2(Format(sYy, "0000"), Format(sMm, "00"))
                End If
            End If
            tmpJrAdd(tblJr, sSaup, sSymd, sEymd, sJinchal, sGongsang, sChojae, isHomeTherapy, sYuhyung)

            ' After month 12 comes month 1 of the next year, so 202312 is followed by 202401.
            sMm = sMm + 1
            If sMm > 12 Then
                sYy = sYy + 1
                sMm = 1
            End If
            strDate = Format(sYy, "0000") & Format(sMm, "00")
        Loop

        Return
    End Sub

End Class
End Namespace
