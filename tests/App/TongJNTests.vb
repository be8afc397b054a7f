Imports Xunit

Namespace App
    ''' <summary>
    ''' 진료비현황 (frmTongJN) through the main window: each patient's account from the visits and
    ''' order lines of 2025-04 (statStart for outpatients, jinryoIbwonStart for a discharged stay).
    ''' Amounts by line: jy_gu "" covered and claimed, "A" covered with half paid by the patient, "2"
    ''' non-covered, "3" paid in full by the patient, "5" not charged.
    ''' </summary>
    Public Class TongJNTests
        Inherits ClearsRowsBeforeAndAfterEachTest

        ''' <summary>An outpatient of unit 01 seen on 04-03 by doctor 01, with the given lines.</summary>
        Private Shared Sub AddOutpatient(ParamArray lines() As String)
            ' Every line string given is added to this one visit of chart 14000041, made for
            ' doctor 01 on the 3rd, and the helper also adds the patient, so each test here calls
            ' it once.
            AddPatient("14000041", "8501011234567", "06234")
            Dim jr = AddVisit("jinryo01", "01", "2", "14000041", "01", "03")
            For Each l In lines
                ' A line string holds the fee fields, then an optional "@" and the ordering
                ' doctor. For example, "09//2/7000@01" passes "09//2/7000" as the line and "01" as
                ' the doctor, and a string without "@" gets Nothing for the doctor from
                ' ElementAtOrDefault. As the tests below show, the first fee field picks the sheet
                ' column: 01, 03 and 09 land in columns 1, 3 and 9. The third field is the jy_gu
                ' class.
                AddLine("jinryo01", jr, "2", "14000041", l.Split("@"c).ElementAtOrDefault(1), "03", l.Split("@"c)(0))
            Next
        End Sub

        ''' <summary>
        ''' Every test of this class starts from opt_We on the main window and opt_Jin on the
        ''' report. The payment test switches to opt_Sn after this returns, and the discharge test
        ''' switches to opt_Ib with opt_Te.
        ''' </summary>
        Private Function Open(code As String) As lanraLio.frmStatMain
            Dim main = OpenInApril(code)
            main.opt_We.Checked = True
            ReportForm(Of lanraLio.frmTongJN)(main).opt_Jin.Checked = True
            Return main
        End Function

        ''' <summary>Rows 0-2 (covered, non-covered, sum) of the 보험 block in the named column.</summary>
        Private Shared Function Block(sheet As FarPoint.Win.Spread.SheetView, column As Object) As String
            ' An Integer picks the column by index, and anything else picks it by name through
            ' Columns(String). Empty cells leave nothing between the bars, so "10,000||10,000"
            ' reads as covered 10,000, no non-covered amount, sum 10,000.
            Dim c = If(TypeOf column Is Integer, CInt(column), sheet.Columns(CStr(column)).Index)
            Return String.Join("|", Enumerable.Range(0, 3).Select(Function(r) sheet.Cells(r, c).Text))
        End Function

        <Fact>
        Public Sub SearchTotalsEachOutpatientAccountByFeeColumnInEachUnit()
            ' The covered lines are 10,000 (empty class) + 2,000 (A) + 1,000 (3) = 13,000, and the
            ' non-covered line is the 7,000 of class 2, giving 20,000; the 999 of class 5 is
            ' charged nowhere. The patient pays half the A line (1,000) plus all of the class 3
            ' line (1,000), which is 2,000 covered and 9,000 with the non-covered part. The claim
            ' is 13,000 − 2,000 = 11,000.
            AddOutpatient("01///10000@01", "03//A/2000@01", "09//2/7000@01", "09//3/1000@01", "08//5/999@01")
            AddPatient("14000043", "9505052234567", "48058")
            ' A unit 02 visit on the 4th with doctor 11. The unit 01 totals below leave out its
            ' 3,000, and the second half of the test finds it in the 한방 report.
            Dim hjr = AddVisit("hjinryo02", "02", "2", "14000043", "11", "04")
            AddLine("hjinryo02", hjr, "2", "14000043", "11", "04", "06///3000")
            Dim main = Open("J0J2000007")
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongJN)(main).JinryoSheet.Sheets(0)
            Assert.Equal("10,000||10,000", Block(sheet, 1))          ' 진찰료
            Assert.Equal("2,000||2,000", Block(sheet, 3))            ' 투약료
            ' Column 9 shows both lines of fee head 09: the class 3 line as covered 1,000 and the
            ' class 2 line as non-covered 7,000.
            Assert.Equal("1,000|7,000|8,000", Block(sheet, 9))       ' 검사료
            Assert.Equal("13,000|7,000|20,000", Block(sheet, "총금액"))
            Assert.Equal("2,000|7,000|9,000", Block(sheet, "본인부담"))
            Assert.Equal("11,000||11,000", Block(sheet, "청구액"))
            ' Only the class 3 line, which the patient pays in full, appears in the 100/100
            ' column.
            Assert.Equal("1,000||1,000", Block(sheet, "100/100"))
            ' Row 22 of the 명칭 column holds a count: 1, for the single unit 01 patient. The last
            ' test checks that this cell is cleared.
            Assert.Equal("1", sheet.Cells(22, sheet.Columns("명칭").Index).Text)

            ' The options are checked again after the 한방 report is opened, and its figures are
            ' read from HanbangJinryoSheet rather than JinryoSheet.
            Ui.OpenReport(main, "J0J2000025")
            Assert.Equal("02", main.com_saup.SelectedValue)
            main.opt_We.Checked = True
            ReportForm(Of lanraLio.frmTongJN)(main).opt_Jin.Checked = True
            main.btn_mSearch.PerformClick()
            sheet = ReportForm(Of lanraLio.frmTongJN)(main).HanbangJinryoSheet.Sheets(0)
            ' The 06 line of the unit 02 visit lands in column 6, covered and claimed.
            Assert.Equal("3,000||3,000", Block(sheet, 6))            ' 물리요법
            Assert.Equal("3,000||3,000", Block(sheet, "총금액"))
            main.Close()
        End Sub

        <Fact>
        Public Sub PaymentBasisTotalsReceiptsAndARefundOffsetsOnlyTheMoney()
            ' Two payment rows for chart 14000044. The first is a type 1 receipt: 20,000 in all,
            ' 9,000 by the patient, 11,000 claimed, 7,000 non-covered, 5,000 cash and 4,000 card.
            ' The second is a type 5 row with zero amounts and 1,000 cash. Covered is 20,000 −
            ' 7,000 = 13,000, as with the order lines. The type 5 row changes no amount column,
            ' but cash drops to 5,000 − 1,000 = 4,000 while card stays 4,000.
            For Each r In {"1|20000|9000|11000|7000|5000|4000", "5|0|0|0|0|1000|0"}
                Dim v = r.Split("|"c)
                ' v(0) goes in as text to @p0, and the six amounts go in as Double to @p1 through
                ' @p6, in column order from sn_chongkumak to sn_card.
                Exec("INSERT INTO cs2002.sn2025 (sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_sunapgu, sn_chongkumak, " &
                     "sn_boninkumak, sn_chungkumak, sn_bigupkumak, sn_cash, sn_card) VALUES ('01', '2', '14000044', '04', '01', '20250403', @p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                     v(0), CDbl(v(1)), CDbl(v(2)), CDbl(v(3)), CDbl(v(4)), CDbl(v(5)), CDbl(v(6)))
            Next
            Dim main = Open("J0J2000007")
            ' opt_Sn makes the search read these sn2025 rows instead of order lines, and the
            ' results go to sprSunap.
            ReportForm(Of lanraLio.frmTongJN)(main).opt_Sn.Checked = True
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongJN)(main).sprSunap.Sheets(0)
            Assert.Equal("13,000|7,000|20,000", Block(sheet, "총금액"))
            Assert.Equal("2,000|7,000|9,000", Block(sheet, "본인부담"))
            Assert.Equal("11,000||11,000", Block(sheet, "청구액"))
            Assert.Equal("4,000||4,000", Block(sheet, "현금수납"))
            Assert.Equal("4,000||4,000", Block(sheet, "카드수납"))
            main.Close()
        End Sub

        <Fact>
        Public Sub DischargeBasisTotalsTheStayWithItsMeals()
            AddPatient("14000042", "6001011234567", "06234")
            ' A stay of chart 14000042, admitted on 04-10 and ended on 04-12, with ch_gubun '2'.
            ' This is the value that the discharge basis counts in TongLCTests.
            Exec("INSERT INTO cs2002.ich (ch_saup, ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_yuhyung, ch_gubun) " &
                 "VALUES ('01', '14000042', '20250410', '20250410', '20250412', '04', '2')")
            Exec("INSERT INTO cs2002.bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_jinchal, bsh_bscode) VALUES ('14000042', '20250410', '20250410', '01', '1010101')")
            Dim jr = AddVisit("jinryo01", "01", "1", "14000042", "01", "10")
            ' Both lines go to the visit of the 10th with jr_weibgu 1. Fee head 02 with 01 shows
            ' 50,000 in column 2 (입원료), and 02 with 91 shows 6,000 under 식대. Neither line has a
            ' class, so all 56,000 is covered and claimed.
            AddLine("jinryo01", jr, "1", "14000042", "01", "10", "02/01//50000")
            AddLine("jinryo01", jr, "1", "14000042", "01", "10", "02/91//6000")
            Dim main = Open("J0J2000007")
            ' opt_Ib replaces the opt_We set by Open, and opt_Te picks the discharge basis on the
            ' report.
            main.opt_Ib.Checked = True
            ReportForm(Of lanraLio.frmTongJN)(main).opt_Te.Checked = True
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongJN)(main).JinryoSheet.Sheets(0)
            Assert.Equal("50,000||50,000", Block(sheet, 2))          ' 입원료
            Assert.Equal("6,000||6,000", Block(sheet, "식대"))
            Assert.Equal("56,000||56,000", Block(sheet, "총금액"))
            Assert.Equal("56,000||56,000", Block(sheet, "청구액"))
            main.Close()
        End Sub

        <Fact>
        Public Sub AVisitsLinesGoToTheSheetOfTheDoctorWhoOrderedThem()
            ' Two lines of the one visit: 10,000 ordered by doctor 01 and 4,000 by doctor 02.
            ' Sheet 0 holds both (14,000), and each doctor gets a sheet named by code and name
            ' that holds only the lines that doctor ordered.
            AddOutpatient("01///10000@01", "03///4000@02")
            Dim main = Open("J0J2000007")
            main.btn_mSearch.PerformClick()
            Dim sheets = ReportForm(Of lanraLio.frmTongJN)(main).JinryoSheet.Sheets
            Assert.Equal({"01_김내과", "02_이정신"}, {sheets(1).SheetName, sheets(2).SheetName})
            Assert.Equal("10,000||10,000", Block(sheets(1), "총금액"))
            Assert.Equal("4,000||4,000", Block(sheets(2), 3))
            Assert.Equal("14,000||14,000", Block(sheets(0), "총금액"))
            main.Close()
        End Sub

        <Fact>
        Public Sub PrintSendsTheSheetToThePrinter()
            AddOutpatient("01///10000@01")
            Dim main = Open("J0J2000007")
            main.btn_mSearch.PerformClick()
            ' PrintedPdfs captures the print as PDF files, and the test only requires at least
            ' one.
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            main.Close()
        End Sub

        <Fact>
        Public Sub ExcelWritesTheSheet()
            AddOutpatient("01///10000@01", "09//2/7000@01")
            Dim main = Open("J0J2000007")
            main.btn_mSearch.PerformClick()
            ' SavesAs answers the save dialog with this fixed temporary path, and ExcelTexts reads
            ' the cell texts back.
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "h14a_fees.xls")
            SavesAs(file, Sub() main.btn_mExcel.PerformClick())
            Dim texts = ExcelTexts(file)
            Assert.Contains("총금액", texts)
            ' 17,000 is 10,000 covered + 7,000 non-covered. Workbook sheet 1 is doctor 01's sheet
            ' and carries the same sum.
            Assert.Contains("17,000", texts)
            Assert.Equal("01_김내과", ExcelSheet(file, 1).SheetName)    ' each doctor's sheet too
            Assert.Contains("17,000", ExcelTexts(file, 1))
            main.Close()
        End Sub

        <Fact>
        Public Sub AStartAfterTheEndSaysSoAndSearchesNothing()
            AddOutpatient("01///10000@01")
            Dim main = Open("J0J2000007")
            ' The start date is later than the end date. The search shows one message and fills
            ' nothing, so cell (0, 1) of the summary sheet stays empty.
            main.dt_sYmd.Value = #4/30/2025#
            main.dt_eYmd.Value = #4/1/2025#
            main.btn_mSearch.PerformClick()
            Assert.Equal({"시작일자가 종료일자보다 더 큽니다.!!"}, Ui.Messages)
            Assert.Equal("", ReportForm(Of lanraLio.frmTongJN)(main).JinryoSheet.Sheets(0).Cells(0, 1).Text)
            main.Close()
        End Sub

        <Fact>
        Public Sub APeriodWithoutVisitsKeepsNoCountOfTheSearchBefore()
            AddOutpatient("01///10000@01")
            Dim main = Open("J0J2000007")
            main.btn_mSearch.PerformClick()
            Dim sheet = ReportForm(Of lanraLio.frmTongJN)(main).JinryoSheet.Sheets(0)
            Assert.Equal("1", sheet.Cells(22, sheet.Columns("명칭").Index).Text)
            ' May has no visits, so the count cell of the same sheet object must come back empty
            ' rather than keep the 1 from April.
            main.dt_sYmd.Value = #5/1/2025#
            main.dt_eYmd.Value = #5/31/2025#
            main.btn_mSearch.PerformClick()
            Assert.Equal("", sheet.Cells(22, sheet.Columns("명칭").Index).Text)
            main.Close()
        End Sub
    End Class
End Namespace
