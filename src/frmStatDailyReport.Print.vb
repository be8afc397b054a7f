' Fills the on-screen summary grids and a single print sheet from a daily statistics report
' record, and outputs that sheet to a printer, an Excel file or a PDF file one page at a time.
' mPrint confirms the action and asks for a target file where needed. It then works out the page
' count from the ward and doctor lists and fills the approval row once. For each page it cuts a
' page-sized slice of LastReport with sdrpRecordSetting, writes it into sprPrint with
' printSpreadSetting, and hands the sheet to excelStart or printStart. Every record array is read
' from index 1, so element 0 is never displayed and UBound equals the number of entries.
Imports pelnodexModCommon.clsDB
Imports pelnodexModCommon.clsCommon
Imports pelnodexModCommon.modCommon

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports pelnodexModels.relation

Imports pelnodexModels.bill
Imports pelnodexModels.lease
Imports pelnodexModels.misu
Imports pelnodexModels.order
Imports pelnodexModels.patient
Imports pelnodexModels.reserved
Imports pelnodexModels.slip

Imports pelnodexModels.stats

Namespace lanraLio
Partial Public Class frmStatDailyReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the outpatient counts for one summary row; the display code reads slots 1 to 8 and
    ''' leaves slot 0 unused.
    ''' </summary>
    Private Structure outSummaryRecord
        Dim chojaeCount() As Integer
        Public Sub Initialize()
            ' Erase drops the old array, so the ReDim that follows creates a fresh zero-filled
            ' array with indices 0 to 8 instead of keeping old counts.
            Erase chojaeCount
            ReDim Preserve chojaeCount(8)
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the inpatient figures for one summary row; Initialize zeroes every field so the record
    ''' can be reused for another day.
    ''' </summary>
    Private Structure inSummaryRecord
        Dim Days As Integer
        Dim prevCount As Double
        Dim IbCount As Double
        Dim teCount As Double
        Dim custCount As Double
        Dim bedCount As Double
        Dim bedWorkPer As Double
        Public Sub Initialize()
            Days = 0
            prevCount = 0
            IbCount = 0
            teCount = 0
            custCount = 0
            bedCount = 0
            bedWorkPer = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the counts and amounts for one row of the payment summary; Initialize zeroes every
    ''' field.
    ''' </summary>
    Private Structure sunapSummaryRecord
        Dim Count As Double
        Dim cashKumak As Double
        Dim cashYongKumak As Double
        Dim cardKumak As Double
        Dim acctKumak As Double
        Dim sunapKumak As Double
        Dim dcKumak As Double
        Dim bigupKumak As Double

        Public Sub Initialize()
            Count = 0
            cashKumak = 0
            cashYongKumak = 0
            cardKumak = 0
            acctKumak = 0
            sunapKumak = 0
            dcKumak = 0
            bigupKumak = 0
        End Sub
    End Structure

    Partial Private Structure misuSummaryRecord
        Dim prevMisuKumak As Double
        Dim misuKumak As Double
        Dim misuSunapKumak As Double
        Dim custMisuKumak As Double
    End Structure

    ''' <summary>
    ''' Fills the previous and current balance columns of the three balance rows (1 and 2 computed
    ''' separately, 3 their total) and then hands the array to misuSummaryCalculate; it returns True
    ''' on every path.
    ''' </summary>
    Private Function misuCountSummary(ByRef sdrR As statDailyReportRecord, sSaup As String, Eymd As String) As Boolean

        sdrR.msR(1).prevMisuKumak = prevMisuCalculate(sSaup, Eymd, "2")
        ' The setup flag is upper-cased first, so "y" and "Y" both choose the batch calculation
        ' for row 2; any other value uses prevMisuCalculate with "1", as row 1 does with "2".
        If UCase(WSREC.Setup199) = "Y" Then
            sdrR.msR(2).prevMisuKumak = prevBatchMisuCalculate(sSaup, Eymd)
        Else
            sdrR.msR(2).prevMisuKumak = prevMisuCalculate(sSaup, Eymd, "1")
        End If
        ' Row 3 is the total of rows 1 and 2. For example, 100,000 and 50,000 give 150,000.
        sdrR.msR(3).prevMisuKumak = sdrR.msR(1).prevMisuKumak + sdrR.msR(2).prevMisuKumak

        ' The current balance of each row is seeded with its previous balance before
        ' misuSummaryCalculate runs, so this must stay ahead of that call.
        sdrR.msR(1).custMisuKumak = sdrR.msR(1).prevMisuKumak
        sdrR.msR(2).custMisuKumak = sdrR.msR(2).prevMisuKumak
        sdrR.msR(3).custMisuKumak = sdrR.msR(3).prevMisuKumak

        misuSummaryCalculate(sdrR.msR, sSaup, Eymd)

        Return True

    End Function


    ''' <summary>
    ''' Pushes every section of a report record into its on-screen grid; each display method works
    ''' on its own grid, so their order does not matter.
    ''' </summary>
    Private Sub dataDisplay(sdrR As statDailyReportRecord)


        outSummaryDisplay(sdrR.osR)
        inSummaryDisplay(sdrR.isR)
        sunapSummaryDisplay(sdrR.ssR)
        misuSummaryDisplay(sdrR.msR)
        wardSummaryDisplay(sdrR.wcR)
        doctorSummaryDisplay(sdrR.dcR)

    End Sub

    ''' <summary>
    ''' Sheet rows 0 and 1 show records 1 and 2, and sheet columns 1 to 8 show count slots 1 to 8;
    ''' column 0 is not touched.
    ''' </summary>
    Private Sub outSummaryDisplay(osR() As outSummaryRecord)

        With sprOutSummary.ActiveSheet
            For ix As Integer = 0 To 1
                For ix2 As Integer = 1 To 8
                    ' The "#,###" format adds thousands separators and turns a zero into an empty
                    ' string, so 1234 shows as "1,234" and 0 shows as a blank cell.
                    .Cells(ix, ix2).Value = Format(osR(ix + 1).chojaeCount(ix2), "#,###")
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Columns are found by their tag names, not by position, so reordering the grid columns does
    ''' not break this code as long as the tags stay the same.
    ''' </summary>
    Private Sub inSummaryDisplay(isR() As inSummaryRecord)

        With sprInSummary.ActiveSheet
            For ix As Integer = 0 To 1
                .Cells(ix, .Columns("전일재원").Index).Value = Format(isR(ix + 1).prevCount, "#,###")
                .Cells(ix, .Columns("입원환자").Index).Value = Format(isR(ix + 1).IbCount, "#,###")
                .Cells(ix, .Columns("퇴원환자").Index).Value = Format(isR(ix + 1).teCount, "#,###")
                .Cells(ix, .Columns("재원환자").Index).Value = Format(isR(ix + 1).custCount, "#,###")
                .Cells(ix, .Columns("병상수").Index).Value = Format(isR(ix + 1).bedCount, "#,###")

                '20210419 통상진료 병상가동률 계산방식 수정
                .Cells(ix, .Columns("병상가동율").Index).Value = If(isR(ix + 1).bedCount > 0, Format(isR(ix + 1).bedWorkPer, "##0.0#"), "")
            Next
        End With

    End Sub
    ''' <summary>
    ''' Writes ten payment rows; sheet row ix shows record ix+1, so the array must have at least 11
    ''' elements.
    ''' </summary>
    Private Sub sunapSummaryDisplay(ssR() As sunapSummaryRecord)

        With sprSunapSummary.ActiveSheet
            For ix As Integer = 0 To 9
                .Cells(ix, .Columns("건수").Index).Value = Format(ssR(ix + 1).Count, "#,###")
                .Cells(ix, .Columns("현금수납").Index).Value = Format(ssR(ix + 1).cashKumak, "#,###")

                .Cells(ix, .Columns("현금영수증").Index).Value = Format(ssR(ix + 1).cashYongKumak, "#,###")

                .Cells(ix, .Columns("카드수납").Index).Value = Format(ssR(ix + 1).cardKumak, "#,###")
                .Cells(ix, .Columns("통장수납").Index).Value = Format(ssR(ix + 1).acctKumak, "#,###")
                .Cells(ix, .Columns("할인금액").Index).Value = Format(ssR(ix + 1).dcKumak, "#,###")
                .Cells(ix, .Columns("비급여").Index).Value = Format(ssR(ix + 1).bigupKumak, "#,###")
                .Cells(ix, .Columns("수납합계").Index).Value = Format(ssR(ix + 1).sunapKumak, "#,###")
            Next
        End With

    End Sub

    ''' <summary>
    ''' Writes three balance rows; the third is the total built in misuCountSummary.
    ''' </summary>
    Private Sub misuSummaryDisplay(msR() As misuSummaryRecord)

        With sprMisuSummary.ActiveSheet
            For ix As Integer = 0 To 2
                .Cells(ix, .Columns("전미수금").Index).Value = Format(msR(ix + 1).prevMisuKumak, "#,###")
                .Cells(ix, .Columns("미수발생금").Index).Value = Format(msR(ix + 1).misuKumak, "#,###")
                .Cells(ix, .Columns("미수수납금").Index).Value = Format(msR(ix + 1).misuSunapKumak, "#,###")
                .Cells(ix, .Columns("현미수금").Index).Value = Format(msR(ix + 1).custMisuKumak, "#,###")
            Next
        End With

    End Sub

    ''' <summary>
    ''' Row count equals UBound because element 0 is unused. For example, UBound 5 gives five rows
    ''' showing elements 1 to 5, and UBound 0 empties the grid without entering the loop.
    ''' </summary>
    Private Sub wardSummaryDisplay(wcR() As inCountRecord)
        With sprWardSummary.ActiveSheet
            .RowCount = UBound(wcR)
            For ix As Integer = 0 To UBound(wcR) - 1
                .Cells(ix, .Columns("병동").Index).Value = Trim(wcR(ix + 1).inName)
                .Cells(ix, .Columns("보험").Index).Value = Format(wcR(ix + 1).inCount(1), "#,###")
                .Cells(ix, .Columns("의료급여").Index).Value = Format(wcR(ix + 1).inCount(2), "#,###")
                .Cells(ix, .Columns("일반").Index).Value = Format(wcR(ix + 1).inCount(3), "#,###")
                .Cells(ix, .Columns("자동차보험").Index).Value = Format(wcR(ix + 1).inCount(4), "#,###")
                .Cells(ix, .Columns("산재보험").Index).Value = Format(wcR(ix + 1).inCount(5), "#,###")
                .Cells(ix, .Columns("보험100%").Index).Value = Format(wcR(ix + 1).inCount(6), "#,###")
                .Cells(ix, .Columns("합계").Index).Value = Format(wcR(ix + 1).inCount(7), "#,###")
                .Cells(ix, .Columns("병상수").Index).Value = Format(wcR(ix + 1).bedCount, "#,###")
                ' The occupancy rate is left blank for wards with no beds; otherwise it shows one
                ' or two decimals, so 87.5 shows as "87.5".
                .Cells(ix, .Columns("병상가동율").Index).Value = If(wcR(ix + 1).bedCount > 0, Format(wcR(ix + 1).bedWorkPer, "##0.0#"), "")
            Next

        End With

    End Sub

    ''' <summary>
    ''' Works like the ward grid but has no bed columns; column 7 of each count array holds the
    ''' total.
    ''' </summary>
    Private Sub doctorSummaryDisplay(dcR() As inCountRecord)

        With sprDoctorSummary.ActiveSheet
            .RowCount = UBound(dcR)
            For ix As Integer = 0 To UBound(dcR) - 1
                .Cells(ix, .Columns("진료실").Index).Value = Trim(dcR(ix + 1).inName)
                .Cells(ix, .Columns("보험").Index).Value = Format(dcR(ix + 1).inCount(1), "#,###")
                .Cells(ix, .Columns("의료급여").Index).Value = Format(dcR(ix + 1).inCount(2), "#,###")
                .Cells(ix, .Columns("일반").Index).Value = Format(dcR(ix + 1).inCount(3), "#,###")
                .Cells(ix, .Columns("자동차보험").Index).Value = Format(dcR(ix + 1).inCount(4), "#,###")
                .Cells(ix, .Columns("산재보험").Index).Value = Format(dcR(ix + 1).inCount(5), "#,###")
                .Cells(ix, .Columns("보험100%").Index).Value = Format(dcR(ix + 1).inCount(6), "#,###")
                .Cells(ix, .Columns("합계").Index).Value = Format(dcR(ix + 1).inCount(7), "#,###")
            Next

        End With

    End Sub

    '   frmStatDailyReport
#Region "printRegion"

    ''' <summary>
    ''' Returns the larger of two rounded-up page counts, one at 12 wards per page and one at 20
    ''' doctors per page. For example, 13 wards need 2 pages and 35 doctors need 2 pages, so the
    ''' result is 2; with no entries in either list it returns 0.
    ''' </summary>
    Private Function pageCountSeek(osdrR As statDailyReportRecord) As Integer
        Dim inCnt As Integer

        inCnt = UBound(osdrR.wcR) \ 12
        If UBound(osdrR.wcR) Mod 12 > 0 Then
            inCnt += 1
        End If
        pageCountSeek = inCnt

        inCnt = UBound(osdrR.dcR) \ 20
        If UBound(osdrR.dcR) Mod 20 > 0 Then
            inCnt += 1
        End If
        ' The value already returned for wards is compared with the doctor page count, and the
        ' larger one wins.
        pageCountSeek = If(pageCountSeek < inCnt, inCnt, pageCountSeek)

    End Function


    ''' <summary>
    ''' Fills the approval cells R5 to R9 of header row H1 from a "|"-separated setup value; an
    ''' empty setup leaves those cells as they were.
    ''' </summary>
    Private Sub spreadSanctionSetting()
        Dim strSetup As String

        strSetup = pelnodexModCommon.clsBaseList.Seeks("출력", "결재란", "bl_myung")
        With sprPrint.Sheets(0)

            If Trim(strSetup) = "" Then Exit Sub

            Dim stArray() As String
            stArray = Split(strSetup, "|")
            ' Resizing to indices 0 to 4 keeps the five reads below in range. With "a|b", R5 gets
            ' "a", R6 gets "b", and R7 to R9 get Nothing; any parts after the fifth are dropped.
            ReDim Preserve stArray(4)

            .Cells(.Rows("H1").Index, .Columns("R5").Index).Value = stArray(0)
            .Cells(.Rows("H1").Index, .Columns("R6").Index).Value = stArray(1)
            .Cells(.Rows("H1").Index, .Columns("R7").Index).Value = stArray(2)
            .Cells(.Rows("H1").Index, .Columns("R8").Index).Value = stArray(3)
            .Cells(.Rows("H1").Index, .Columns("R9").Index).Value = stArray(4)
        End With
    End Sub

    ''' <summary>
    ''' Creates the pdf folder under the application's startup path if it does not exist yet.
    ''' </summary>
    Private Sub pdfFolderMake()
        Dim strFolder As String

        strFolder = Application.StartupPath & "\pdf"
        If System.IO.Directory.Exists(strFolder) = False Then
            System.IO.Directory.CreateDirectory(strFolder)
        End If

    End Sub

    ''' <summary>
    ''' Builds the per-page PDF path from the report day and page number, and deletes any existing
    ''' file at that path so the new output replaces it.
    ''' </summary>
    Private Function pdfFileMake(Ymd As String, Page As Integer) As String
        Dim strFileName As String

        strFileName = Application.StartupPath & "\pdf\일계표" & Ymd & "_" & Page & ".pdf"
        If System.IO.File.Exists(strFileName) = True Then
            System.IO.File.Delete(strFileName)
        End If
        pdfFileMake = strFileName

        Exit Function
    End Function
    ''' <summary>
    ''' Appends "_" and the page number to a base path chosen by the user. For example, base
    ''' "D:\x\rep", page 2 and "xls" give "D:\x\rep_2.xls". Any existing file at that path is
    ''' deleted first.
    ''' </summary>
    Private Function excelFileMake(exName As String, Page As Integer, extName As String) As String
        Dim strFileName As String

        excelFileMake = ""
        strFileName = exName & "_" & Page & "." & extName
        If System.IO.File.Exists(strFileName) = True Then
            System.IO.File.Delete(strFileName)
        End If
        excelFileMake = strFileName

        Exit Function
    End Function

    ''' <summary>
    ''' Shows a save dialog filtered to one extension and returns the chosen path with the extension
    ''' text removed, or an empty string if the user cancels.
    ''' </summary>
    Private Function exNameSeek(Ymd As String, extName As String) As String
        Dim exFileName As SaveFileDialog = New SaveFileDialog()
        Dim strFileName As String

        strFileName = ""
        With exFileName
            .Filter = extName & " files (*." & extName & ")|*." & extName
            .FileName = "일계표" & Ymd & "." & extName

            If exFileName.ShowDialog() = DialogResult.OK Then
                ' Replace strips every occurrence of "." plus the extension, not only the final
                ' one; excelFileMake adds the page suffix and the extension back.
                strFileName = Replace(exFileName.FileName, "." & extName, "")
            End If

        End With
        exNameSeek = strFileName
    End Function

    ''' <summary>
    ''' printType 1 saves Excel files, 2 saves PDF files, and any other value prints. Each page
    ''' becomes its own file or print job.
    ''' </summary>
    Public Sub mPrint(Optional printType As Integer = 0)   ' 0 : print, 1:excel, 2:pdf
        Dim sdrpR As New statDailyReportPrintRecord

        Dim exName As String = ""
        Dim pdfName As String = ""
        Dim exFile As String = ""
        Dim Msg As String = ""

        Select Case printType
            Case 1
                Msg = "엑셀파일로 저장하시겠습니까?"
            Case 2
                Msg = "PDF파일로 저장하시겠습니까?"
            Case Else
                Msg = "출력하시겠습니까?"
        End Select

        ' Answering No stops the method before any file dialog or sheet change.
        If MsgBox(Msg, MsgBoxStyle.YesNo, "다 온 시 스 템 (주)") = MsgBoxResult.No Then Exit Sub

        Select Case printType
            Case 1
                exName = exNameSeek(LastReport.Ymd, "xls")
                ' A cancelled save dialog returns an empty name, which ends the export without
                ' writing anything.
                If Trim(exName) = "" Then Exit Sub
            Case 2
                pdfName = exNameSeek(LastReport.Ymd, "pdf")
                If Trim(pdfName) = "" Then Exit Sub
        End Select

        Dim Pages As Integer
        Pages = pageCountSeek(LastReport)
        ' The approval row is filled once before the loop because printSpreadClear never clears
        ' row H1, so it stays the same on every page.
        spreadSanctionSetting()

        For ix = 1 To Pages
            ' The loop ends early only if sdrpRecordSetting returns False.
            If sdrpRecordSetting(sdrpR, Pages, ix) = False Then Exit For
            printSpreadSetting(sdrpR)

            Select Case printType
                Case 1 '   excel file로 출력
                    exFile = excelFileMake(exName, ix, "xls")
                    excelStart(exFile)

                Case Else '   프린터 또는 PDF file로 출력
                    ' PDF output reuses excelFileMake so each page gets a name like "name_1.pdf";
                    ' when printing, exFile stays empty and printStart ignores it.
                    If printType = 2 Then exFile = excelFileMake(pdfName, ix, "pdf")
                    printStart(printType = 2, exFile)
            End Select
        Next
        Select Case printType
            Case 1
                Msg = "엑셀파일을 저장하였습니다."
            Case 2
                Msg = "PDF파일을 저장하였습니다."
            Case Else
                Msg = "출력하였습니다."
        End Select

        ' The completion message appears even when the page count is 0 and nothing was output.
        MsgBox(Msg, vbInformation, "다 온 시 스 템 (주)")

        formClear()

    End Sub

    ''' <summary>
    ''' Copies one page's share of LastReport into the print record: the summary sections on page 1
    ''' only, ward entries (Page-1)*12+1 to Page*12, and doctor entries (Page-1)*20+1 to Page*20.
    ''' </summary>
    Private Function sdrpRecordSetting(ByRef sdrpR As statDailyReportPrintRecord, Pages As Integer, Page As Integer) As Boolean
        Dim OrdS As Integer

        sdrpR.Initialize()

        sdrpR.Saup = LastReport.Saup
        sdrpR.Ymd = LastReport.Ymd
        sdrpR.Pages = Pages
        sdrpR.Page = Page

        ' Pages after the first keep the summary sections as Initialize left them, so the totals
        ' appear only once in the output.
        If Page = 1 Then
            sdrpR.osR = LastReport.osR
            sdrpR.isR = LastReport.isR
            sdrpR.ssR = LastReport.ssR
            sdrpR.msR = LastReport.msR
        End If

        ' Example: on page 2 with 15 wards, slots 1 to 3 get wards 13 to 15, and slots 4 to 12 are
        ' initialized as blank rows.
        OrdS = (Page - 1) * 12
        For ix = 1 To 12
            OrdS += 1
            If OrdS > UBound(LastReport.wcR) Then
                sdrpR.wcR(ix).Initialize()
            Else
                sdrpR.wcR(ix) = LastReport.wcR(OrdS)
            End If
        Next

        OrdS = (Page - 1) * 20
        For ix = 1 To 20
            OrdS += 1
            If OrdS > UBound(LastReport.dcR) Then
                sdrpR.dcR(ix).Initialize()
            Else
                sdrpR.dcR(ix) = LastReport.dcR(OrdS)
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Writes the print record into named rows and columns of the print sheet. The left side holds
    ''' the outpatient rows T1-T2, inpatient rows T6-T7, payment rows B1-B10 and balance rows
    ''' B14-B16; the right side holds the ward rows T1-T12, the doctor rows B1-B20 and the page
    ''' footer.
    ''' </summary>
    Private Sub printSpreadSetting(sdrpR As statDailyReportPrintRecord)
        Dim inDate As Date

        ' Clearing first ensures values from the previous page do not remain in cells that this
        ' page leaves empty.
        Call printSpreadClear()

        With sprPrint.Sheets(0)
            ' The yyyyMMdd digits become a yyyy-MM-dd string, which is converted to a Date, and
            ' the header then shows it as a long date with the weekday name.
            inDate = Format(Val(sdrpR.Ymd), "0000-00-00")
            .Cells(.Rows("H3").Index, .Columns("L1").Index).Value = Format(inDate, "yyyy년 MM월 dd일 dddd")

            For ix = 1 To 2
                For ix2 = 1 To 8
                    ' Row names are built from the loop counter, so ix 1 and 2 target rows T1 and
                    ' T2, and ix2 picks columns L1 to L8.
                    .Cells(.Rows("T" & ix).Index, .Columns("L" & ix2).Index).Value = Format(sdrpR.osR(ix).chojaeCount(ix2), "#,###")
                Next
            Next

            For ix = 1 To 2
                ' The inpatient rows are T6 and T7, reached as ix+5; only the odd columns L1 to L9
                ' plus L10 are written.
                .Cells(.Rows("T" & ix + 5).Index, .Columns("L1").Index).Value = Format(sdrpR.isR(ix).prevCount, "#,###")
                .Cells(.Rows("T" & ix + 5).Index, .Columns("L3").Index).Value = Format(sdrpR.isR(ix).IbCount, "#,###")
                .Cells(.Rows("T" & ix + 5).Index, .Columns("L5").Index).Value = Format(sdrpR.isR(ix).teCount, "#,###")
                .Cells(.Rows("T" & ix + 5).Index, .Columns("L7").Index).Value = Format(sdrpR.isR(ix).custCount, "#,###")
                .Cells(.Rows("T" & ix + 5).Index, .Columns("L9").Index).Value = Format(sdrpR.isR(ix).bedCount, "#,###")
                '20210419 통상진료 병상가동률 계산방식 수정
                .Cells(.Rows("T" & ix + 5).Index, .Columns("L10").Index).Value = If(sdrpR.isR(ix).bedCount > 0, Format(sdrpR.isR(ix).bedWorkPer, "##0.0#"), "")

            Next

            For ix = 1 To 10
                .Cells(.Rows("B" & ix).Index, .Columns("L1").Index).Value = Format(sdrpR.ssR(ix).Count, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L2").Index).Value = Format(sdrpR.ssR(ix).cashKumak, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L4").Index).Value = Format(sdrpR.ssR(ix).cashYongKumak, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L6").Index).Value = Format(sdrpR.ssR(ix).cardKumak, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L8").Index).Value = Format(sdrpR.ssR(ix).acctKumak, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L10").Index).Value = Format(sdrpR.ssR(ix).dcKumak, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L12").Index).Value = Format(sdrpR.ssR(ix).bigupKumak, "#,###")
                .Cells(.Rows("B" & ix).Index, .Columns("L14").Index).Value = Format(sdrpR.ssR(ix).sunapKumak, "#,###")
            Next

            For ix = 1 To 3
                ' The balance rows are B14 to B16, reached as ix+13, so they sit below the ten
                ' payment rows.
                .Cells(.Rows("B" & ix + 13).Index, .Columns("L1").Index).Value = Format(sdrpR.msR(ix).prevMisuKumak, "#,###")
                .Cells(.Rows("B" & ix + 13).Index, .Columns("L4").Index).Value = Format(sdrpR.msR(ix).misuKumak, "#,###")
                .Cells(.Rows("B" & ix + 13).Index, .Columns("L6").Index).Value = Format(sdrpR.msR(ix).misuSunapKumak, "#,###")
                .Cells(.Rows("B" & ix + 13).Index, .Columns("L8").Index).Value = Format(sdrpR.msR(ix).custMisuKumak, "#,###")
            Next


            For ix = 1 To 12
                .Cells(.Rows("T" & ix).Index, .Columns("R0").Index).Value = Trim(sdrpR.wcR(ix).inName)
                For ix2 = 1 To 7
                    ' Count columns 1 to 7 go to sheet columns R1 to R7, with R7 holding the
                    ' total.
                    .Cells(.Rows("T" & ix).Index, .Columns("R" & ix2).Index).Value = Format(sdrpR.wcR(ix).inCount(ix2), "#,###")
                Next
                .Cells(.Rows("T" & ix).Index, .Columns("R8").Index).Value = Format(sdrpR.wcR(ix).bedCount, "#,###")
                .Cells(.Rows("T" & ix).Index, .Columns("R9").Index).Value = If(sdrpR.wcR(ix).bedCount > 0, Format(sdrpR.wcR(ix).bedWorkPer, "##0.0#"), "")
            Next

            For ix = 1 To 20
                .Cells(.Rows("B" & ix).Index, .Columns("R0").Index).Value = Trim(sdrpR.dcR(ix).inName)
                For ix2 = 1 To 7
                    .Cells(.Rows("B" & ix).Index, .Columns("R" & ix2).Index).Value = Format(sdrpR.dcR(ix).inCount(ix2), "#,###")
                Next
            Next

            ' Writes the footer as "page / pages", for example "2 / 3".
            .Cells(.Rows("F1").Index, .Columns("R9").Index).Value = sdrpR.Page & " / " & sdrpR.Pages

        End With

    End Sub
    ''' <summary>
    ''' Clears the value ranges that printSpreadSetting fills conditionally or that vary by page.
    ''' The name column R0 and the balance rows are not included because printSpreadSetting rewrites
    ''' them on every page.
    ''' </summary>
    Private Sub printSpreadClear()
        Dim colS As Integer, colE As Integer
        Dim rowS As Integer, rowE As Integer

        With sprPrint.Sheets(0)

            ' These ranges rely on L1 to L11 and R1 to R9 being next to each other in sheet order,
            ' because the loops run over index ranges.
            colS = .Columns("L1").Index
            colE = .Columns("L11").Index
            rowS = .Rows("T1").Index
            rowE = .Rows("T2").Index

            For ix = rowS To rowE
                For ix2 = colS To colE
                    .Cells(ix, ix2).Value = ""
                Next
            Next

            rowS = .Rows("T6").Index
            rowE = .Rows("T7").Index

            For ix = rowS To rowE
                For ix2 = colS To colE
                    .Cells(ix, ix2).Value = ""
                Next
            Next


            rowS = .Rows("B1").Index
            rowE = .Rows("B10").Index

            For ix = rowS To rowE
                For ix2 = colS To colE
                    .Cells(ix, ix2).Value = ""
                Next
            Next

            colS = .Columns("R1").Index
            colE = .Columns("R9").Index
            rowS = .Rows("T1").Index
            rowE = .Rows("T15").Index

            For ix = rowS To rowE
                For ix2 = colS To colE
                    .Cells(ix, ix2).Value = ""
                Next
            Next

            rowS = .Rows("B1").Index
            rowE = .Rows("B20").Index

            For ix = rowS To rowE
                For ix2 = colS To colE
                    .Cells(ix, ix2).Value = ""
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' Prints the print sheet in landscape, scaled to fit one page, either to the printer or to the
    ''' given PDF file.
    ''' </summary>
    Private Sub printStart(Optional isPDF As Boolean = False, Optional pdfFile As String = "")

        With sprPrint.Sheets(0).PrintInfo

            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .UseMax = True
            .ShowBorder = False
            .PrintType = FarPoint.Win.Spread.PrintType.All

            'Create an instance of the SmartPrintRules collection class
            Dim rules As SmartPrintRulesCollection = New SmartPrintRulesCollection

            'Create a new smart print rule that scales the page to fit.
            rules.Add(New ScaleRule(ResetOption.All, 1, 0.3, 0.01))

            'Apply the smart print rules to the info object.
            .SmartPrintRules = rules

            'If needed, set PagesWide and PagesTall to define a scale boundary
            '(this example uses the default of 1, 1)
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1

            'Enable smart print
            .UseSmartPrint = True

            ' Both branches set PrintToPdf because the PrintInfo settings carry over between
            ' calls, so an earlier PDF run must not redirect a later print job.
            If isPDF = True Then
                .PrintToPdf = True
                .PdfFileName = pdfFile

            Else
                .PrintToPdf = False

            End If

        End With
        ' The sheet is printed only after every PrintInfo setting has been applied.
        sprPrint.PrintSheet(0)
    End Sub

    ''' <summary>
    ''' Saves the whole spreadsheet as an Excel file with only the custom headers. Protection is
    ''' turned off for the save and turned back on afterwards, so the on-screen sheet ends up
    ''' protected again.
    ''' </summary>
    Private Sub excelStart(exFile As String)

        With sprPrint

            .ActiveSheet.Protect = False
            .SaveExcel(exFile, IncludeHeaders.BothCustomOnly)
            .ActiveSheet.Protect = True

        End With

    End Sub
#End Region

End Class
End Namespace
