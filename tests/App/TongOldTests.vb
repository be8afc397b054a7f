Imports Xunit

Namespace App
    ''' <summary>
    ''' 연령별통계 (frmTongOld) through the main window, on outpatient visits of 2025-04: a man of 40
    ''' seen on two Thursdays, a woman of 29 seen on a Saturday, a cancelled visit, and in the 한방
    ''' unit 02 a boy of 10.
    ''' </summary>
    Public Class TongOldTests
        Implements IDisposable

        Public Sub New()
            ClearRows()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ClearRows()
        End Sub

        Private Function Open(code As String, Optional seed As Boolean = True) As lanraLio.frmStatMain
            Dim main = Ui.StartMain()
            If seed Then
                AddPatient("14000021", "8501011234567", "06234")
                AddPatient("14000022", "9505052234567", "48058")
                AddPatient("14000023", "1503033234567", "06234")
                AddVisit("jinryo01", "01", "2", "14000021", "01", "03")
                AddVisit("jinryo01", "01", "2", "14000021", "01", "10")
                AddVisit("jinryo01", "01", "2", "14000022", "01", "05")
                AddVisit("jinryo01", "01", "2", "14000023", "01", "07", "1")
                AddVisit("hjinryo02", "02", "2", "14000023", "11", "08")
            End If
            Ui.OpenReport(main, code)
            main.dt_sYmd.Value = #4/1/2025#
            main.dt_eYmd.Value = #4/30/2025#
            main.opt_We.Checked = True
            Return main
        End Function

        Private Shared Function Row(sheet As FarPoint.Win.Spread.SheetView, r As Integer, last As Integer) As String
            Return String.Join("|", Enumerable.Range(0, last + 1).Select(Function(c) sheet.Cells(r, c).Text))
        End Function

        <Fact>
        Public Sub SearchCountsVisitsBySexInEachAgeBandOfEachUnit()
            Dim main = Open("J0J2000006")
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongOld)(main).sprList.Sheets(0)
            ' Columns: band, 남성, 여성, 기타, 합계; the last row holds the totals.
            Assert.Equal("2 0   대|0|1|0|1", Row(sheet, 4, 4))
            Assert.Equal("4 0   대|2|0|0|2", Row(sheet, 6, 4))
            Assert.Equal("총합계|2|1|0|3", Row(sheet, 12, 4))

            Ui.OpenReport(main, "J0J2000024")
            Assert.Equal("02", main.com_saup.SelectedValue)
            main.opt_We.Checked = True
            main.btn_mSearch.PerformClick()
            sheet = ReportForm(Of lanraLio.frmTongOld)(main).sprList.Sheets(0)
            Assert.Equal("1 0   대|1|0|0|1", Row(sheet, 3, 4))
            Assert.Equal("총합계|1|0|0|1", Row(sheet, 12, 4))
            main.Close()
        End Sub

        <Fact>
        Public Sub PrintSendsTheSheetToThePrinter()
            Dim main = Open("J0J2000006")
            main.btn_mSearch.PerformClick()
            Assert.True(PrintsPdf(Sub() main.btn_mPrint.PerformClick()))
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
            Assert.Equal({"총합계", "2", "1", "0", "3"}, texts.Skip(texts.IndexOf("총합계")))
            main.Close()
        End Sub

        <Fact>
        Public Sub APeriodWithoutVisitsSaysSo()
            Dim main = Open("J0J2000006", seed:=False)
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
            Assert.Equal({"목요일", "2", "2"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 7).Text, sheet.Cells(0, 14).Text})
            Assert.Equal({"토요일", "1", "1"}, {sheet.Cells(1, 0).Text, sheet.Cells(1, 5).Text, sheet.Cells(1, 14).Text})

            old.Opt_inwon.Checked = True
            Assert.Equal({"목요일", "1", "1"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 7).Text, sheet.Cells(0, 14).Text})
            main.Close()
        End Sub
    End Class
End Namespace
