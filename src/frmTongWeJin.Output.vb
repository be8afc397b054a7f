' Prints and exports the outpatient figures held in sprList. TWshow builds a Spread print header
' from the filter controls and scales the chosen sheet to one page wide. Excelmsg asks whether to
' save only the current screen through mExcel, or to run ExcelAll. ExcelAll steps through every
' com_Jinchal entry, reruns mSearch and saves one workbook per entry. A header click on the "리스트"
' sheet sorts it.
Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComSpread

Namespace lanraLio
Partial Public Class frmTongWeJin
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' 인쇄한다.
    ''' </summary>
    ''' <param name="allchk">0: 화면의 현재 Sheet만 인쇄, 1: 화면의 모든 Sheet 인쇄</param>
    Private Sub TWshow(ByVal allchk As Integer, ByVal nSheet As Integer,
                       ByVal Jinchalmsg As String, ByVal PBchk As Integer,
                       Optional ByVal preview As Boolean = False, Optional ByVal ShowPrtDialog As Boolean = False)
        Dim PrintInfo As PrintInfo = New PrintInfo
        Dim PrintMargin As PrintMargin = New PrintMargin

        Dim mHeaderTitle As String = ""
        Dim mHeaderDate As String = ""
        Dim mHeaderLeft As String = ""
        Dim mHeaderCenter As String = ""
        Dim mHeaderRight As String = ""

        Dim frDate As String = "" '출력 From Date
        Dim toDate As String = "" '출력 To Date
        Dim today As String = ""
        Dim chojae As String = ""
        Dim gong As String = ""
        Dim saup As String = ""

        Dim SheetView As SheetView = sprList.ActiveSheet

        ' Only sheet 0 is checked for data. A single print (allchk 0) warns the user, while allchk
        ' 1 exits silently so that a run over many entries is not interrupted.
        If allchk = 0 AndAlso nSheet = 0 Then
            If dataCheck(sprList.ActiveSheet) = False Then
                Msg("출력할 자료가 없습니다. 조회 후 출력해 주세요!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        ElseIf allchk = 1 AndAlso nSheet = 0 Then
            If dataCheck(sprList.ActiveSheet) = False Then Exit Sub
        End If
        SheetView = Nothing

        saup = Trim(Public_Main.com_saup.Text)

        ' PBchk picks how the clinic label is cut from com_Jinchal.Text. With 1 the label starts
        ' at the fourth character. With 2 it starts at the fifth character, prefixed with "[".
        ' With any other value the Jinchalmsg argument is kept.
        If PBchk = 1 Then
            Jinchalmsg = Mid(com_Jinchal.Text, 4)
        ElseIf PBchk = 2 Then
            Jinchalmsg = "[" & Mid(com_Jinchal.Text, 5)
        End If

        gong = Trim(com_GongSang.Text)
        ' The test uses the untrimmed text, so only an exactly empty combo becomes "전체". Text made
        ' only of spaces trims to an empty label.
        If com_GongSang.Text = "" Then
            gong = "전체"
        End If

        chojae = Trim(com_Chojae.Text)
        If com_Chojae.Text = "" Then
            chojae = "전체"
        End If

        ' Date.Now is turned into a string in the current culture. The fixed positions assume a
        ' four-digit year at 1–4, the month at 6–7 and the day at 9–10.
        today = Mid(Date.Now, 1, 4) & "-" & Mid(Date.Now, 6, 2) & "-" & Mid(Date.Now, 9, 2)
        ' The period bounds are cut from the date pickers' text at the same positions and joined
        ' with dots.
        frDate = Microsoft.VisualBasic.Left(Public_Main.dt_sYmd.Text, 4) & "." & Mid(Public_Main.dt_sYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_sYmd.Text, 9, 2)
        toDate = Microsoft.VisualBasic.Left(Public_Main.dt_eYmd.Text, 4) & "." & Mid(Public_Main.dt_eYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_eYmd.Text, 9, 2)
        ' These are Spread header codes for font name, size, bold and underline. The title style
        ' adds underline at size 14; the detail style is plain bold at size 10.
        mHeaderLeft = "/fn""돋움""/fz""14""/fb1/fi0/fu1/fk0/fs1"
        mHeaderCenter = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0"

        If nSheet = 0 Then
            mHeaderTitle = "/c" & mHeaderLeft & " 외 래 진 료 현 황 건 수 " & "/n /n"
        ElseIf nSheet = 1 Then
            mHeaderTitle = "/c" & mHeaderLeft & " 외 래 진 료 현 황 리 스 트 " & "/n /n"
        End If

        ' In the header, /l aligns left, /c centres, /r aligns right and /n breaks the line. The
        ' page counter goes at the right end of the second detail line.
        mHeaderDate = "/l" & mHeaderCenter & "출력일자 : " & today & "/n"
        mHeaderDate = mHeaderDate & "/l" & mHeaderCenter & "기간 : " & frDate & " ~ " & toDate & " // 사업자 : " & saup & " // 진료실 : " & Jinchalmsg & " // 초재진 : " & chojae & " // 공상 : " & gong & "/rPage: /pc///p"

        ' The settings go on sheet nSheet, which need not be the active sheet that was checked
        ' above.
        With sprList.Sheets(nSheet).PrintInfo
            .Header = mHeaderTitle & mHeaderDate
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .Orientation = PrintOrientation.Landscape
            .ShowColor = False
            .PrintType = PrintType.All
            .Centering = Centering.Horizontal
            If preview Then
                .Preview = True
            Else
                .Preview = False
            End If
            ' The smart print rule tries scales from 1.0 down to 0.6 in steps of 0.01. Allowing 1
            ' page wide by up to 1000 tall shrinks only the width to fit.
            Dim kList As SmartPrintRulesCollection = New SmartPrintRulesCollection
            kList.Add(New ScaleRule(ResetOption.Current, 1.0F, 0.6F, 0.01F))
            .SmartPrintRules = kList
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With

        sprList.SafePrint(sprList, nSheet)
    End Sub

    Public Sub Excelmsg(ByVal nSheet As Integer)
        Dim msg As New printMsg
        Dim titleMsg As String = "원하시는 엑셀저장을 선택해 주세요!!"
        Dim Pbtext As String = "화면 저장"
        Dim Pbtext1 As String = "진료실별 저장"
        Dim ptText2 As String = "취소"

        msg.lblTitle.Text = titleMsg
        msg.mPrint.Text = Pbtext
        msg.jPrint.Text = Pbtext1
        msg.Cancel.Text = ptText2

        msg.ShowDialog()

        ' Button 0 saves the visible sheet with its message, and 1 saves per clinic. Button 2 or
        ' any other value does nothing.
        Select Case msg.Buttonindex
            Case 0
                mExcel(nSheet, 0)
            Case 1
                ExcelAll(nSheet)
            Case 2

        End Select
    End Sub
    Private Sub ExcelAll(ByVal nSheet As Integer)
        Dim pGubun As String = ""
        Dim i As Integer = 0
        Dim mCode As String = ""

        mCode = Public_Main.com_saup.SelectedValue


        For i = 0 To com_Jinchal.Items.Count - 1

            ' The kSetup11 flag of the selected business decides which com_Jinchal entries are
            ' exported.
            If WKSREC(mCode).kSetup11 <> "Y" Then

                com_Jinchal.Text = com_Jinchal.Items(i).ToString
                ' Characters 2–3 of the entry are treated as its code. The test here is a string
                ' comparison, so "79" passes and "80" or higher ends the loop. The first entry is
                ' then reselected.
                pGubun = Mid(com_Jinchal.Text, 2, 2)
                If pGubun >= "80" Then
                    com_Jinchal.SelectedIndex = 0
                    Exit For
                Else
                    ptAllChk = True
                    mSearch()

                    ' An empty search result is skipped, so no save dialog opens for that entry.
                    If sprList.ActiveSheet.RowCount = 0 Then
                        Continue For
                    End If
                    mExcel(nSheet, 1)

                End If
            Else '의료원이면..
                com_Jinchal.Text = com_Jinchal.Items(i).ToString()
                pGubun = Mid(com_Jinchal.Text, 2, 2)

                ' CDbl needs the two characters to be numeric. Codes from 1 to 79 are skipped; 0
                ' and 80 or more are searched and saved. This branch has no row-count check, but
                ' mExcel still exits quietly when sheet 0 is empty.
                If CDbl(pGubun) > 0 AndAlso CDbl(pGubun) < 80 Then
                    '아무 것도 안함
                Else
                    ptAllChk = True
                    mSearch()
                    mExcel(nSheet, 1)
                End If

            End If
        Next i
    End Sub
    Sub mExcel(ByVal nSheet As Integer, ByVal allchk As Integer)
        Dim savefile As String = ""
        Dim mCode As String = ""

        mCode = Public_Main.com_saup.SelectedValue


        Dim SheetView As SheetView = sprList.ActiveSheet

        If allchk = 0 AndAlso nSheet = 0 Then
            ' Cell (6,0) stands for "has data". With late binding, an unset cell compares equal to
            ' "" and also counts as empty.
            If SheetView.Cells(6, 0).Value = "" Then
                Msg("저장할 자료가 없습니다. 조회 후 저장해 주세요!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        ElseIf allchk = 1 AndAlso nSheet = 0 Then
            If SheetView.Cells(6, 0).Value = "" Then Exit Sub
        End If

        SheetView = Nothing

        SaveFileDialog1.Filter = "xls files (*.xls)|*.xls"

        ' For a single save, the name uses the trimmed entry text from character 3 in parentheses.
        ' For a batch save, the whole entry text is appended. kSetup11 = "Y" changes only the
        ' batch names, adding the "한방" prefix.
        If WKSREC(mCode).kSetup11 <> "Y" Then


            If allchk = 0 Then
                If nSheet = 0 Then
                    SaveFileDialog1.FileName = "외래진료현황 (" & Trim(Mid(com_Jinchal.Text, 3)) & ").xls"
                ElseIf nSheet = 1 Then
                    SaveFileDialog1.FileName = "외래진료리스트 (" & Trim(Mid(com_Jinchal.Text, 3)) & ").xls"
                End If
            End If
            If allchk = 1 Then
                If nSheet = 0 Then
                    SaveFileDialog1.FileName = "외래진료현황" & com_Jinchal.Text & ".xls"
                ElseIf nSheet = 1 Then
                    SaveFileDialog1.FileName = "외래진료리스트" & com_Jinchal.Text & ".xls"
                End If
            End If
        Else

            If allchk = 0 Then
                If nSheet = 0 Then
                    SaveFileDialog1.FileName = "외래진료현황 (" & Trim(Mid(com_Jinchal.Text, 3)) & ").xls"
                ElseIf nSheet = 1 Then
                    SaveFileDialog1.FileName = "외래진료리스트 (" & Trim(Mid(com_Jinchal.Text, 3)) & ").xls"
                End If
            End If
            If allchk = 1 Then
                If nSheet = 0 Then
                    SaveFileDialog1.FileName = "한방외래진료현황" & com_Jinchal.Text & ".xls"
                ElseIf nSheet = 1 Then
                    SaveFileDialog1.FileName = "한방외래진료리스트" & com_Jinchal.Text & ".xls"
                End If
            End If
        End If

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            savefile = SaveFileDialog1.FileName
            ' Protection is lifted only around SaveExcel and then restored, so the sheet stays
            ' protected on screen.
            sprList.ActiveSheet.Protect = False
            sprList.SaveExcel(savefile, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly)
            sprList.ActiveSheet.Protect = True

            ' Only a single save confirms with a message; batch saves stay silent.
            If allchk = 0 Then Msg("엑셀 파일로 저장 되었습니다.", MessageBoxButtons.OK, 1, "")

        End If
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        Dim sh As SheetView = sprList.Sheets("리스트")

        ' Clicks on any other sheet are ignored. Column-header clicks on this sheet go to
        ' SpreadSort, and clicks on body cells do nothing.
        If sprList.ActiveSheet.SheetName <> sh.SheetName Then Exit Sub

        If e.ColumnHeader Then
            SpreadSort(sprList, e)
            Exit Sub
        End If

    End Sub
End Class
End Namespace
