Imports Xunit

Namespace App
    ''' <summary>
    ''' 지역별통계 (frmTongLC) through the main window, on visits of 2025-04: 서울 (06234) a man of 40
    ''' seen twice, 부산 (48058) a woman of 29, a cancelled visit, and in the 한방 unit 02 a boy of 10
    ''' with no postcode.
    ''' </summary>
    Public Class TongLCTests
        Inherits ClearsRowsBeforeAndAfterEachTest

        Private Function Open(code As String, Optional seed As Boolean = True) As lanraLio.frmStatMain
            ' With seed left True, the visits of the class summary are added from chart 14000001
            ' before the window opens. Tests that pass seed:=False put in their own patients, or
            ' none.
            If seed Then AddAprilVisits(14000001, "")
            Return OpenInApril(code)
        End Function

        <Fact>
        Public Sub SearchCountsVisitsByProvinceAndSexInEachUnit()
            Dim main = Open("J0J2000005")
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongLC)(main).sprList.Sheets(0)
            ' Three rows: 서울, 부산 and the total; the cancelled visit is counted nowhere. The
            ' columns read 0 to 5 are code, province, the three sex counts and their sum.
            Assert.Equal(3, sheet.RowCount)
            Assert.Equal("001|서울특별시|2|0|0|2", RowText(sheet, 0, 5))
            Assert.Equal("011|부산광역시|0|1|0|1", RowText(sheet, 1, 5))
            ' The total row has a leading space in its label and an empty code cell.
            Assert.Equal(" 합 계||2|1|0|3", RowText(sheet, 2, 5))

            ' Unit 02 holds only the boy with no postcode, who falls under code 999 기타.
            Ui.OpenReport(main, "J0J2000023")
            Assert.Equal("02", main.com_saup.SelectedValue)
            main.btn_mSearch.PerformClick()
            sheet = ReportForm(Of lanraLio.frmTongLC)(main).sprList.Sheets(0)
            Assert.Equal("999|기   타|1|0|0|1", RowText(sheet, 0, 5))
            main.Close()
        End Sub

        <Fact>
        Public Sub APatientWithoutAValidResidentNumberFallsInTheOtherAgeBand()
            ' A six-digit resident number gives no age.
            AddPatient("14000001", "850101", "06234")
            AddVisit("jinryo01", "01", "2", "14000001", "01", "03")
            Dim main = Open("J0J2000005", seed:=False)
            main.btn_mSearch.PerformClick()
            Dim lc = ReportForm(Of lanraLio.frmTongLC)(main)
            lc.chk_Old.Checked = True
            ' On the age sheet (chk_Old, sheet 2), the one visit falls in the 기타 column, just
            ' before the total.
            Assert.Equal("서울특별시|0|0|0|0|0|0|0|1|1", RowText(lc.sprList.Sheets(2), 0, 9))
            main.Close()
        End Sub

        <Fact>
        Public Sub FiveAndSixDigitJejuPostcodesShareTheirProvinceCode()
            AddPatient("14000001", "8501011234567", "06234")
            ' 63122 (five digits) and 690012 (six digits) both map to 016 제주도, giving 2 visits. 서울
            ' keeps row 0 with code 001, so 제주도 is row 1.
            AddPatient("14000002", "8501011234567", "63122")
            AddPatient("14000003", "8501011234567", "690012")
            For Each chart In {"14000001", "14000002", "14000003"}
                AddVisit("jinryo01", "01", "2", chart, "01", "03")
            Next
            Dim main = Open("J0J2000005", seed:=False)
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongLC)(main).sprList.Sheets(0)
            Assert.Equal("016|제주도|2|0|0|2", RowText(sheet, 1, 5))
            main.Close()
        End Sub

        <Fact>
        Public Sub PrintSendsTheRegionSheetToThePrinter()
            Dim main = Open("J0J2000005")
            main.btn_mSearch.PerformClick()
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            ' Printing must show no message.
            Assert.Empty(Ui.Messages)
            main.Close()
        End Sub

        <Fact>
        Public Sub ExcelWritesTheRegionSheet()
            Dim main = Open("J0J2000005")
            main.btn_mSearch.PerformClick()
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "h14a_region.xls")
            SavesAs(file, Sub() main.btn_mExcel.PerformClick())
            Dim texts = ExcelTexts(file)
            Assert.Contains("서울특별시", texts)
            Assert.Contains("부산광역시", texts)
            ' The grand total, 3, is the last text written to the file.
            Assert.Equal("3", texts.Last())
            main.Close()
        End Sub

        <Fact>
        Public Sub APeriodWithoutVisitsSaysSoAndEmptiesTheSheets()
            Dim main = Open("J0J2000005", seed:=False)
            main.btn_mSearch.PerformClick()
            ' With no visits, the search shows one message and leaves sheet 0 with zero rows.
            Assert.Equal({"자료가 없습니다.!!"}, Ui.Messages)
            Assert.Equal(0, ReportForm(Of lanraLio.frmTongLC)(main).sprList.Sheets(0).RowCount)
            main.Close()
        End Sub

        <Fact>
        Public Sub PersonModeCountsAPatientOnceAndTheAgeSheetBandsByDecade()
            Dim main = Open("J0J2000005")
            main.btn_mSearch.PerformClick()
            Dim lc = ReportForm(Of lanraLio.frmTongLC)(main)
            ' Opt_inwon changes the sheet without another search: the man seen twice now counts
            ' once for 서울.
            lc.Opt_inwon.Checked = True
            Assert.Equal("001|서울특별시|1|0|0|1", RowText(lc.sprList.Sheets(0), 0, 5))

            ' The age sheet bands by decade: the man of 40 goes under 40대 and the woman of 29
            ' under 20대, each counted once.
            lc.chk_Old.Checked = True
            ' Columns: region, 10대 <, 10대, 20대, 30대, 40대, 50대, 60대 >, 기타, 합계.
            Assert.Equal("서울특별시|0|0|0|0|1|0|0|0|1", RowText(lc.sprList.Sheets(2), 0, 9))
            Assert.Equal("부산광역시|0|0|1|0|0|0|0|0|1", RowText(lc.sprList.Sheets(2), 1, 9))

            ' 시(군,구): a row per postcode head, shown under 우편번호.
            lc.opt_Gubun2.Checked = True
            ' opt_Gubun2 needs a fresh search. Rows then key on the first three postcode digits
            ' (06234 to 062, 48058 to 480), and person mode is still in force.
            main.btn_mSearch.PerformClick()
            Assert.Equal("062|0|0|0|0|1|0|0|0|1", RowText(lc.sprList.Sheets(2), 0, 9))
            Assert.Equal("480|0|0|1|0|0|0|0|0|1", RowText(lc.sprList.Sheets(2), 1, 9))
            main.Close()
        End Sub

        <Fact>
        Public Sub DischargeBasisTakesOnlyStaysDischargedInThePeriod()
            ' The window opens before the stays are added. The search reads the tables when
            ' clicked, so the stays still count.
            Dim main = Open("J0J2000005", seed:=False)
            AddPatient("14000004", "6001011234567", "06234")
            AddPatient("14000005", "6001012234567", "48058")
            For Each s In {New With {.Chart = "14000004", .Gubun = "2"}, New With {.Chart = "14000005", .Gubun = "1"}}
                ' Both charts get an it row and an ich stay from 04-01 to 04-15. They differ only
                ' in ch_gubun: '2' for the 서울 patient and '1' for the 부산 one.
                Exec("INSERT INTO cs2002.it (it_saup, it_chart, it_ibymd, it_jinchal) VALUES ('01', @p0, '20250401', '01')", s.Chart)
                Exec("INSERT INTO cs2002.ich (ch_saup, ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_yuhyung, ch_gubun) " &
                     "VALUES ('01', @p0, '20250401', '20250401', '20250415', '04', @p1)", s.Chart, s.Gubun)
            Next
            Dim lc = ReportForm(Of lanraLio.frmTongLC)(main)
            main.opt_Ib.Checked = True
            lc.opt_Te.Checked = True
            main.btn_mSearch.PerformClick()
            ' Two rows, 서울 and the total: only the ch_gubun '2' stay is counted.
            Assert.Equal(2, lc.sprList.Sheets(0).RowCount)
            Assert.Equal("001|서울특별시|1|0|0|1", RowText(lc.sprList.Sheets(0), 0, 5))
            main.Close()
        End Sub
    End Class
End Namespace
