' Declares the record structures that hold the form's selection criteria and its accumulated
' statistics totals, plus routines that print or export the form's spreadsheet grids. excelPrint
' asks selectRecordSetting to accept SelectedRecord, builds header texts from it, takes a file
' title from titleMakingExcel and picks one grid by statType, listCheck, kwamokCheck and Hanbang;
' spreadToExcel then asks for a file name and saves that grid. spreadSheetPrint prints a clone of
' a sheet inside a temporary spread under a two-line header. The chart box handlers pad numeric
' chart numbers to eight digits and toggle the box's visibility.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexCalculateStructure.clsCalculateStructure.printCalculateClass
Imports pelnodexCalculateStructure.clsCalculateStructure.printDataClass
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModComSpread.ComSpreadClass

Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Criteria read from the form controls; Initialize sets every string field to an empty string,
    ''' both Boolean flags to False and Table to Nothing.
    ''' </summary>
    Private Structure selectRecord
        Dim Saup As String              '사업자
        Dim Weibgu As String            '입외구분
        Dim yuhyungSql As String        '유형
        Dim yuhyungName As String       '유형
        Dim Jinchal As String           '진찰
        Dim Symd As String              '시작일
        Dim Eymd As String              '종료일
        Dim sChart As String            '시작차트번호
        Dim eChart As String            '끝
        Dim Table As DataTable
        Dim statType As String          '통계구분
        Dim dataGubun As String         '자료구분
        Dim midCheck As String          '중간정산
        Dim erCheck As String           '응급체크
        Dim listCheck As String         '목록
        Dim gajungCheck As String       '가정간호
        Dim Hanbang As Boolean
        Dim dbName As String            'DB
        Dim jinryoDir As String         '진료실
        Dim allPrint As String          '전체인쇄
        Dim Pymd As String              '출력일자구분
        Dim kwamokCheck As Boolean
        Public Sub Initialize()
            Saup = ""
            Weibgu = ""
            yuhyungSql = ""
            yuhyungName = ""
            Jinchal = ""
            Symd = ""
            Eymd = ""
            sChart = ""
            eChart = ""
            Table = Nothing
            statType = ""
            dataGubun = ""
            midCheck = ""
            erCheck = ""
            listCheck = ""
            gajungCheck = ""
            Hanbang = False
            dbName = ""
            jinryoDir = ""
            allPrint = ""
            Pymd = ""
            kwamokCheck = False
        End Sub
    End Structure

    '-----------------------------------------------------------------------------------------------
    '통계블럭 2009년 작업 분
    Private Structure statTotalRecord
        ''' <summary>
        ''' Accumulator for one statistics row: identifying strings first, then amount fields and
        ''' two counters, all reset by Initialize.
        ''' </summary>
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim Kwamok As String
        Dim Ibymd As String
        Dim ibJinchal As String
        Dim bsCode As String
        Dim Suname As String
        ''' <summary>
        ''' Initialize sizes this array to indexes 0 through 16.
        ''' </summary>
        Dim SubRecords() As snTotalSubRecord
        Dim gasanKumak As Double
        Dim chongKumak As Double
        Dim bonKumak As Double
        Dim chungKumak As Double
        Dim jangKumak As Double
        Dim jiwonKumak As Double
        Dim all100Kumak As Double
        Dim bigupKumak As Double
        Dim achongKumak As Double
        Dim bchongKumak As Double
        Dim allChongKumak As Double
        Dim bchungKumak As Double
        Dim drugMargin As Double
        Dim schongKumak As Double
        Dim pchongKumak As Double
        Dim pbonKumak As Double
        Dim pchungKumak As Double
        Dim pbchungKumak As Double
        Dim boKumak As Double
        Dim midKumak As Double
        Dim cardKumak As Double
        Dim cashYongKumak As Double
        Dim cashKumak As Double
        Dim dcKumak As Double
        Dim Gunsu As Integer
        Dim Gunsus As Integer
        Public Sub Initialize()
            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Kwamok = ""
            Ibymd = ""
            ibJinchal = ""
            bsCode = ""
            Suname = ""
            ' Clearing to Nothing first means ReDim Preserve has nothing to keep, so the result is
            ' a fresh 17-element array of default snTotalSubRecord values whose own Initialize is
            ' not called here.
            SubRecords = Nothing
            ReDim Preserve SubRecords(16)
            gasanKumak = 0
            chongKumak = 0
            bonKumak = 0
            chungKumak = 0
            jangKumak = 0
            jiwonKumak = 0
            all100Kumak = 0
            bigupKumak = 0
            achongKumak = 0
            bchongKumak = 0
            allChongKumak = 0
            bchungKumak = 0
            drugMargin = 0
            schongKumak = 0
            pchongKumak = 0
            pbonKumak = 0
            pchungKumak = 0
            pbchungKumak = 0
            boKumak = 0
            midKumak = 0
            cardKumak = 0
            cashYongKumak = 0
            cashKumak = 0
            dcKumak = 0
            Gunsu = 0
            Gunsus = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the same amount fields as statTotalRecord, grouped by Yuhyung only, without the
    ''' identifying strings or Gunsus.
    ''' </summary>
    Private Structure statYuhyungTotalRecord
        Dim Yuhyung As String
        Dim SubRecords() As snTotalSubRecord
        Dim gasanKumak As Double
        Dim chongKumak As Double
        Dim bonKumak As Double
        Dim chungKumak As Double
        Dim jangKumak As Double
        Dim jiwonKumak As Double
        Dim all100Kumak As Double
        Dim bigupKumak As Double
        Dim achongKumak As Double
        Dim bchongKumak As Double
        Dim allChongKumak As Double
        Dim bchungKumak As Double
        Dim drugMargin As Double
        Dim schongKumak As Double
        Dim pchongKumak As Double
        Dim pbonKumak As Double
        Dim pchungKumak As Double
        Dim pbchungKumak As Double
        Dim boKumak As Double
        Dim midKumak As Double
        Dim cardKumak As Double
        Dim cashYongKumak As Double
        Dim cashKumak As Double
        Dim dcKumak As Double
        Dim Gunsu As Integer
        Public Sub Initialize()
            Yuhyung = ""
            SubRecords = Nothing
            ReDim Preserve SubRecords(16)
            gasanKumak = 0
            chongKumak = 0
            bonKumak = 0
            chungKumak = 0
            jangKumak = 0
            jiwonKumak = 0
            all100Kumak = 0
            bigupKumak = 0
            achongKumak = 0
            bchongKumak = 0
            allChongKumak = 0
            bchungKumak = 0
            drugMargin = 0
            schongKumak = 0
            pchongKumak = 0
            pbonKumak = 0
            pchungKumak = 0
            pbchungKumak = 0
            boKumak = 0
            midKumak = 0
            cardKumak = 0
            cashYongKumak = 0
            cashKumak = 0
            dcKumak = 0
            Gunsu = 0
        End Sub
    End Structure

    Private Structure statDisplayRecord
        Dim Jinchal As String
        Dim jinchalName As String
        Dim sheetName As String
        ''' <summary>
        ''' Initialize gives this array eight slots, indexes 0 through 7.
        ''' </summary>
        Dim YuhyungTotals() As statYuhyungTotalRecord '항목별
        Public Sub Initialize()
            Jinchal = ""
            jinchalName = ""
            sheetName = ""
            YuhyungTotals = Nothing
            ' Each slot is initialized in place through its array index, so every one of the eight
            ' entries also gets its own 17 SubRecords.
            ReDim Preserve YuhyungTotals(7)
            Dim ix As Integer
            For ix = 0 To 7
                YuhyungTotals(ix).Initialize()
            Next ix

        End Sub
    End Structure

    ''' <summary>
    ''' Initialize resets the key fields and delegates the amounts to
    ''' accountCalculateRecord.Initialize.
    ''' </summary>
    Public Structure statJinryoRecord
        Dim Jinchal As String
        Dim Kwamok As String
        Dim Key As String
        Dim Count As Integer
        Dim AccountRecord As accountCalculateRecord
        Public Sub Initialize()
            Jinchal = ""
            Kwamok = ""
            Key = ""
            Count = 0
            AccountRecord.Initialize()
        End Sub
    End Structure

    ''' <summary>
    ''' yuKumak is sized to indexes 0 through 7 by Initialize, the same eight-slot size as
    ''' statDisplayRecord.YuhyungTotals, with every element zero.
    ''' </summary>
    Structure statKwamokRecord
        Dim Kwamok As String
        Dim sKwamok As Integer
        Dim kwamokName As String
        Dim yuKumak() As Double
        Public Sub Initialize()
            Kwamok = ""
            sKwamok = 0
            kwamokName = ""
            yuKumak = Nothing
            ReDim Preserve yuKumak(7)
        End Sub
    End Structure

    ''' <summary>
    ''' Prints a sheet under a centered title line and two lines of left, center and right labels;
    ''' tTitle, the three message strings and both date texts are placed verbatim.
    ''' </summary>
    Private Sub spreadSheetPrint(ByVal sV As SheetView, ByVal tTitle As String, ByVal saupMsg As String, ByVal weibMsg As String, ByVal yuhyungMsg As String, ByVal pGigan As String, ByVal pDate As String)
        Dim tSp As FpSpread
        Dim tSV As SheetView
        Dim pI As PrintInfo
        Dim sR As SmartPrintRulesCollection
        ' Each font string ends by storing itself in slot 1 or 2 (/fs1, /fs2), and the /f1 or /f2
        ' that follows then applies that font to the text after it.
        Dim tFont As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim hFont As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        Dim leftTitle As String
        Dim header As String
        Dim sheetTitle As String

        leftTitle = ""
        header = ""
        ' The sheet's own name fills the second header line's left label.
        sheetTitle = sV.SheetName

        header = "/c" & tFont & "/f1" & tTitle & "/n /n "
        leftTitle = hFont & "/f2/l" & "사업자 : " & saupMsg & "/c" & "외래/입원 : " & weibMsg & "/r" & "유형 : " & yuhyungMsg & "/n /n"
        leftTitle = leftTitle & "/f2/l" & "진료실 : " & sheetTitle & "/c" & "출력기간 : " & pGigan & "/r" & "출력일자 : " & pDate & "/n /n"

        ' The sheet is printed from a new FpSpread holding a clone, so the PrintInfo settings
        ' below are made on the sheet in that spread, not on sV.
        tSp = New FpSpread
        tSp.Sheets.Add(sV.Clone)
        pI = tSp.Sheets(0).PrintInfo
        ' Portrait is the starting orientation only; the LandscapeRule added below can switch it
        ' when smart print runs.
        pI.Orientation = PrintOrientation.Portrait

        pI.ShowGrid = True
        pI.ShowColumnHeader = PrintHeader.Inherit
        pI.ShowRowHeader = PrintHeader.Inherit
        pI.ShowColor = True
        pI.ShowBorder = True
        pI.ShowShadows = False
        pI.Margin.Top = 40
        pI.PrintType = PrintType.All

        'Print by Smart Print
        Dim sPR As New SmartPrintRulesCollection
        sPR.Add(New LandscapeRule(ResetOption.None))
        ' Scale starts at 1 and may shrink down to 0.3 in steps of 0.01 until the sheet fits the
        ' page limits set next.
        sPR.Add(New ScaleRule(ResetOption.All, 1, 0.3, 0.01))
        pI.SmartPrintRules = sPR
        ' One page wide and up to 1000 pages tall, so wide sheets are scaled to fit the width
        ' while rows flow onto further pages.
        pI.SmartPrintPagesWide = 1
        pI.SmartPrintPagesTall = 1000
        pI.UseSmartPrint = True

        pI.Header = header & leftTitle
        ' Sheet index 0 is the clone added above, the only sheet in tSp.
        tSp.SafePrint(tSp, 0)
    End Sub

    ''' <summary>
    ''' Builds the default file name from SelectedRecord, e.g. Hanbang True, kwamokCheck True,
    ''' statType "2" and dataGubun "1" give "한방과목별_진료비현황_퇴원기준_청구자료"; statType "1" leaves out the
    ''' data label.
    ''' </summary>
    Private Function titleMakingExcel() As String
        Dim msg1 As String
        Dim msg2 As String = ""
        Dim sBK As String = ""
        Dim msg4 As String = ""
        Dim msg5 As String   '자료구분※
        Dim msg6 As String = ""

        With SelectedRecord
            sBK = ""
            If .Hanbang = True Then sBK = "한방"
            msg1 = "전체"
            ' Weibgu is trimmed; "1" and "2" choose a label and any other value keeps "전체".
            If Microsoft.VisualBasic.Trim(.Weibgu) = "1" Then
                msg1 = "입원"
            ElseIf Microsoft.VisualBasic.Trim(.Weibgu) = "2" Then
                msg1 = "외래"
            End If
            msg5 = "진료자료"
            If Microsoft.VisualBasic.Trim(.dataGubun) = "1" Then
                msg5 = "청구자료"
            End If
            If .kwamokCheck = True Then
                msg6 = "과목별_"
            Else
                msg6 = ""
            End If
        End With

        Select Case Microsoft.VisualBasic.Trim(SelectedRecord.statType)
            Case "1"
                msg2 = "수납기준"
            Case "2"
                msg2 = "퇴원기준"
            Case "3"
                msg2 = "진료기준"
            Case "4"
                msg2 = "재원기준"
        End Select
        ' An unlisted statType leaves msg2 empty, so the name holds a double underscore before the
        ' data label.
        Select Case Microsoft.VisualBasic.Trim(SelectedRecord.statType)
            Case "1"
                msg4 = sBK & msg6 & "진료비현황_" & msg2
            Case Else
                msg4 = sBK & msg6 & "진료비현황_" & msg2 & "_" & msg5
        End Select
        titleMakingExcel = msg4
    End Function

    ''' <summary>
    ''' Exports the grid matching the current criteria; the header texts built here are passed on to
    ''' spreadToExcel with the title.
    ''' </summary>
    Public Sub excelPrint()
        Dim rTitle As String = ""
        Dim sMSG, gMSG, pGigan, pDate, sBK, yuhyungSql As String
        sMSG = ""
        gMSG = ""
        pGigan = ""
        pDate = ""
        sBK = ""
        yuhyungSql = ""
        ' When selectRecordSetting returns False the export stops before any dialog is shown.
        If selectRecordSetting(SelectedRecord) = False Then
            Exit Sub
        End If
        With SelectedRecord
            sMSG = .Saup + " 사업자"
            gMSG = "전체"
            If Microsoft.VisualBasic.Trim(.Weibgu) = "1" Then
                gMSG = "입원"
            ElseIf Microsoft.VisualBasic.Trim(.Weibgu) = "2" Then
                gMSG = "외래"
            End If
            ' gajungCheck "1" replaces the label chosen from Weibgu, whatever Weibgu holds.
            If Microsoft.VisualBasic.Trim(SelectedRecord.gajungCheck) = "1" Then
                gMSG = "외래(가정간호)"
            End If
            yuhyungSql = .yuhyungName
            ' A blank yuhyungSql after trimming is shown as "전체" instead of the stored name.
            If Microsoft.VisualBasic.Trim(.yuhyungSql) = "" Then
                yuhyungSql = "전체"
            End If
            ' myVal turns the text into a number and the format groups its digits four-two-two,
            ' e.g. 12345678 becomes "1234-56-78".
            pGigan = Format(myVal(.Symd), "0000-00-00") + " ~ " + Format(myVal(.Eymd), "0000-00-00")
            pDate = Format(myVal(.Pymd), "0000-00-00")
        End With

        rTitle = titleMakingExcel()

        ' statType "1" chooses only between sprKwamok and sprSunap; other types check listCheck
        ' first, then kwamokCheck, then Hanbang, so the list grid wins when several flags are set.
        Select Case Microsoft.VisualBasic.Trim(SelectedRecord.statType)
            Case "1"
                If SelectedRecord.kwamokCheck = True Then
                    spreadToExcel(Me.sprKwamok, rTitle, sMSG, gMSG, yuhyungSql, pGigan, pDate)
                Else
                    spreadToExcel(Me.sprSunap, rTitle, sMSG, gMSG, yuhyungSql, pGigan, pDate)
                End If
            Case Else
                If Microsoft.VisualBasic.Trim(SelectedRecord.listCheck) = "1" Then
                    spreadToExcel(Me.sprList, rTitle, sMSG, gMSG, yuhyungSql, pGigan, pDate)
                Else
                    If SelectedRecord.kwamokCheck = True Then
                        spreadToExcel(Me.sprKwamok, rTitle, sMSG, gMSG, yuhyungSql, pGigan, pDate)
                    Else
                        If SelectedRecord.Hanbang = True Then
                            spreadToExcel(Me.HanbangJinryoSheet, rTitle, sMSG, gMSG, yuhyungSql, pGigan, pDate)
                        Else
                            spreadToExcel(Me.JinryoSheet, rTitle, sMSG, gMSG, yuhyungSql, pGigan, pDate)
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Uses the shared sdlgStat dialog with an .xls filter and Title plus ".xls" as the suggested
    ''' name; cancelling returns without saving.
    ''' </summary>
    Private Sub spreadToExcel(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Title As String, ByVal saupMsg As String, ByVal weibMsg As String, ByVal yuhyungMsg As String, ByVal pGigan As String, ByVal pDate As String)
        Dim rTitle As String = ""
        Dim tSDlG As SaveFileDialog = Me.sdlgStat
        With tSDlG
            .Filter = "xls files (*.xls)|*.xls"
            .FileName = Title + ".xls"
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            rTitle = .FileName
        End With

        With sprObj
            ' The active sheet is unprotected for SaveExcel and protected again afterwards, so it
            ' ends protected even if it was not before; if SaveExcel throws, the sheet stays
            ' unprotected.
            .ActiveSheet.Protect = False
            ' BothCustomOnly writes the custom row and column headers along with the cells.
            .SaveExcel(rTitle, IncludeHeaders.BothCustomOnly)
            .ActiveSheet.Protect = True
        End With
    End Sub

    ''' <summary>
    ''' On Enter, numeric text is rewritten as an eight-digit zero-padded number, e.g. "1234"
    ''' becomes "00001234"; non-numeric text and other keys leave the box unchanged.
    ''' </summary>
    Private Sub txtChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChart.KeyDown
        Dim enterCheck As Boolean
        Dim chartNo As String

        Select Case e.KeyCode
            Case Keys.Enter
                chartNo = Me.txtChart.Text
                If IsNumeric(chartNo) = True Then
                    chartNo = Format(myVal(chartNo), "00000000")
                    Me.txtChart.Text = chartNo
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Each click on the label flips the chart box between shown and hidden.
    ''' </summary>
    Private Sub lblChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblChart.Click
        If Me.txtChart.Visible = True Then
            Me.txtChart.Visible = False
        Else
            Me.txtChart.Visible = True
        End If
    End Sub

End Class
End Namespace
