Imports Xunit

Namespace App
    ''' <summary>
    ''' 연령별통계 (frmTongOld) through the main window, on outpatient visits of 2025-04: a man of 40
    ''' seen on two Thursdays, a woman of 29 seen on a Saturday, a cancelled visit, and in the 한방
    ''' unit 02 a boy of 10.
    ''' </summary>
    Public Class TongOldTests
        Inherits ClearsRowsBeforeAndAfterEachTest

        Private Function Open(code As String, Optional seed As Boolean = True) As lanraLio.frmStatMain
            ' Seeds the class summary's visits from chart 14000021 with postcode 06234. opt_We is
            ' checked on every opening, and again after the unit 02 report is opened below.
            If seed Then AddAprilVisits(14000021, "06234")
            Dim main = OpenInApril(code)
            main.opt_We.Checked = True
            Return main
        End Function

        <Fact>
        Public Sub SearchCountsVisitsBySexInEachAgeBandOfEachUnit()
            Dim main = Open("J0J2000006")
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongOld)(main).sprList.Sheets(0)
            ' Columns: band, 남성, 여성, 기타, 합계; the last row holds the totals.
            Assert.Equal("2 0   대|0|1|0|1", RowText(sheet, 4, 4))
            ' Rows step one per decade: 10대 at row 3, 20대 at 4 and 40대 at 6, with 기타 at 12 and the
            ' totals at 13. The man seen twice gives 2 visits under 40대.
            Assert.Equal("4 0   대|2|0|0|2", RowText(sheet, 6, 4))
            Assert.Equal("총합계|2|1|0|3", RowText(sheet, 13, 4))

            ' The 한방 report switches the unit to 02, where only the boy of 10 is seen.
            Ui.OpenReport(main, "J0J2000024")
            Assert.Equal("02", main.com_saup.SelectedValue)
            main.opt_We.Checked = True
            main.btn_mSearch.PerformClick()
            sheet = ReportForm(Of lanraLio.frmTongOld)(main).sprList.Sheets(0)
            Assert.Equal("1 0   대|1|0|0|1", RowText(sheet, 3, 4))
            Assert.Equal("총합계|1|0|0|1", RowText(sheet, 13, 4))
            main.Close()
        End Sub

        <Fact>
        Public Sub APatientWithoutAValidResidentNumberIsCountedUnderOther()
            ' A six-digit resident number yields neither age nor sex, so the visit is counted in
            ' the 기타 row and the 기타 column.
            AddPatient("14000024", "850101", "06234")
            AddVisit("jinryo01", "01", "2", "14000024", "01", "03")
            Dim main = Open("J0J2000006", seed:=False)
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongOld)(main).sprList.Sheets(0)
            Assert.Equal("기    타|0|0|1|1", RowText(sheet, 12, 4))
            main.Close()
        End Sub

        <Fact>
        Public Sub PrintSendsTheSheetToThePrinter()
            Dim main = Open("J0J2000006")
            main.btn_mSearch.PerformClick()
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            main.Close()
        End Sub

        <Fact>
        Public Sub ExcelWritesTheSheet()
            Dim main = Open("J0J2000006")
            main.btn_mSearch.PerformClick()
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "h14a_age.xls")
            SavesAs(file, Sub() main.btn_mExcel.PerformClick())
            Dim texts = ExcelTexts(file)
            Assert.Contains("총합계", texts)
            ' Skip from 총합계 must give exactly its five cells, so the totals row is the last text
            ' in the file.
            Assert.Equal({"총합계", "2", "1", "0", "3"}, texts.Skip(texts.IndexOf("총합계")))
            main.Close()
        End Sub

        <Fact>
        Public Sub APeriodWithoutVisitsSaysSo()
            Dim main = Open("J0J2000006", seed:=False)
            ' opt_Gubun2 is checked before the search, so the empty period is searched in that
            ' view.
            ReportForm(Of lanraLio.frmTongOld)(main).opt_Gubun2.Checked = True
            Ui.Watch()
            main.btn_mSearch.PerformClick()
            Assert.Equal({"자료가 없습니다.!!"}, Ui.Messages)
            main.Close()
        End Sub

        <Fact>
        Public Sub WeekdayViewCountsVisitsOrPatientsPerWeekday()
            Dim main = Open("J0J2000006")
            main.btn_mSearch.PerformClick()
            Dim old = ReportForm(Of lanraLio.frmTongOld)(main)
            old.opt_Gubun2.Checked = True
            old.opt_Period3.Checked = True
            ' Columns: weekday, then 13 bands (20대 is column 5, 40대 column 7), then the total.
            Dim sheet = old.sprList.Sheets(1)
            ' Only weekdays with visits get rows. Thursday is row 0, with the man's 2 visits under
            ' 40대 and in the total. Saturday is row 1, with the woman's 1 visit under 20대.
            Assert.Equal({"목요일", "2", "2"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 7).Text, sheet.Cells(0, 14).Text})
            Assert.Equal({"토요일", "1", "1"}, {sheet.Cells(1, 0).Text, sheet.Cells(1, 5).Text, sheet.Cells(1, 14).Text})

            old.Opt_inwon.Checked = True
            ' Opt_inwon recounts Thursday without a new search. Its two visits belong to one
            ' patient, so it shows 1.
            Assert.Equal({"목요일", "1", "1"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 7).Text, sheet.Cells(0, 14).Text})
            main.Close()
        End Sub
    End Class
End Namespace
