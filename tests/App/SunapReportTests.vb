Imports System.IO
Imports System.Linq
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports Xunit

Namespace App
    ''' <summary>
    ''' 수납현황, 미수금현황 and 수납집계 from the menu, on payments of 2025-05 (charts 15000001-15000099)
    ''' that each test puts in and takes out again.
    ''' </summary>
    Public Class SunapReportTests
        Inherits CleanedUpAroundEachTest

        ' ---------------------------------------------------------------- 수납현황

        <Fact>
        Public Sub SunapShowsEachDayAndUnitTotals()
            Dim main = Open("J0J3000002")
            main.btn_mSearch.PerformClick()
            Dim sh = ReportForm(Of lanraLio.frmTongSunap)(main).sprList.Sheets(0)
            ' Row 2 is unit 01's third day, 15 May. It shows receipt 1504 with no care cost (left
            ' empty) and 5,000 paid in cash.
            Assert.Equal({"01 사업자 ", "2025-05-15", "1", "", "5,000"}, Cells(sh, 2, "사업자", "날짜", "건수", "요양비용총액", "현금수납"))
            ' Unit 01 total covers 1501, 1502 and 1504: 50,000 + 20,000 = 70,000. Cash is 10,000 +
            ' 5,000, card 3,000 + 12,000, and 1502 leaves 8,000 unpaid.
            Assert.Equal({"3", "70,000", "15,000", "15,000", "8,000"}, Cells(sh, 6, "건수", "요양비용총액", "현금수납", "카드수납", "미수발생금"))
            ' Unit 02 has 100,000 from 1503 and 20,000 in cash, with 12,000 + 30,000 = 42,000
            ' unpaid.
            Assert.Equal({"3", "100,000", "20,000", "42,000"}, Cells(sh, 7, "건수", "요양비용총액", "현금수납", "미수발생금"))
            ' Grand total: 170,000, with 청구액 35,000 + 80,000 = 115,000, cash 35,000 and unpaid
            ' 8,000 + 42,000 = 50,000.
            Assert.Equal({"6", "170,000", "115,000", "35,000", "50,000"}, Cells(sh, 8, "건수", "요양비용총액", "청구액", "현금수납", "미수발생금"))
            main.Close()
        End Sub

        <Fact>
        Public Sub SunapPrintsAndSavesExcel()
            Dim main = Open("J0J3000002")
            main.btn_mSearch.PerformClick()
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            Dim xls = SavesAs(Path.Combine(Path.GetTempPath(), "h15a_sunap.xls"), Sub() main.btn_mExcel.PerformClick())
            ' The Excel file must hold the grand total 170,000.
            Assert.Contains("170,000", ExcelTexts(xls, row:=9))
            main.Close()
        End Sub

        <Fact>
        Public Sub SunapPaymentKinds()
            ' A refund (5) turns cash and card negative; a row marked sn_etc6 '1' adds its payments
            ' only; a unit change (3) keeps its care costs only with 중간수납 checked.
            Insert("cs2002.sn2025", Sn & ", sn_etc6, sn_hbkumak",
                   {1510, "01", "2", "15000010", "04", "01", "20250526", "", "5", 9000, 0, 9000, 0, 2000, 1000, 0, "", 3000},
                   {1511, "01", "2", "15000010", "04", "01", "20250526", "", "1", 7000, 0, 7000, 0, 4000, 0, 0, "1", 0},
                   {1512, "01", "2", "15000010", "04", "01", "20250526", "", "3", 6000, 0, 6000, 0, 0, 0, 0, "", 0})
            Dim main = Open("J0J3000002")
            ' Unit 01 alone puts 26 May in row 3.
            main.com_saup.SelectedValue = "01"
            Dim f = ReportForm(Of lanraLio.frmTongSunap)(main)
            main.btn_mSearch.PerformClick()
            ' Cash is 4,000 from 1511 less 2,000 refunded, giving 2,000. Card is 0 less 1,000,
            ' giving -1,000. None of the three care costs counts, so the total is empty.
            Assert.Equal({"2025-05-26", "2", "", "2,000", "-1,000"}, Cells(f.sprList.Sheets(0), 3, "날짜", "건수", "요양비용총액", "현금수납", "카드수납"))
            f.chk_Mid.Checked = True
            main.btn_mSearch.PerformClick()
            ' With 중간수납, the unit change 1512 adds its 6,000. The 9,000 and 7,000 of 1510 and 1511
            ' still do not count.
            Assert.Equal({"2", "6,000"}, Cells(f.sprList.Sheets(0), 3, "건수", "요양비용총액"))
            ' Split by type (보험 checked), each day's header row takes the day's subtotals, the
            ' refund too, on a day that is not the last group (both units: unit 02's follows).
            main.com_saup.SelectedValue = "00"
            main.opt_Yuhyung1.Checked = True
            main.btn_mSearch.PerformClick()
            ' The 26 May header row carries the day's 환불금액, the 3,000 of sn_hbkumak on 1510.
            Assert.Equal({"2025-05-26", "3,000"}, Cells(f.sprList.Sheets(0), 2, "사업자", "환불금액"))
            main.Close()
        End Sub

        ' ---------------------------------------------------------------- 미수금현황

        <Fact>
        Public Sub MisuListsRaisedAndCollectedPerPatient()
            Dim main = Open("J0J3000003")
            main.btn_mSearch.PerformClick()
            Dim sh = ReportForm(Of lanraLio.frmTongMSL)(main).sprList.Sheets(0)
            ' 15000002 (type 06, shown as 일반) raised 8,000 unpaid on 12 May and paid 5,000 of it
            ' with 1504.
            Assert.Equal({"15000002", "일    반", "나일오", "8,000", "5,000"}, Cells(sh, 0, "차트번호", "유형", "수진자명", "미수발생금액", "미수수납금액"))
            Assert.Equal({"15000003", "30,000"}, Cells(sh, 1, "차트번호", "미수발생금액"))
            Assert.Equal({"15000004", "12,000"}, Cells(sh, 2, "차트번호", "미수발생금액"))
            ' Row 5 totals 8,000 + 30,000 + 12,000 = 50,000 raised and 5,000 collected. The April
            ' balance of 7,000 is not among these figures.
            Assert.Equal({"전   체   합   계", "50,000", "5,000"}, Cells(sh, 5, "사업자", "미수발생금액", "미수수납금액"))
            main.Close()
        End Sub

        <Fact>
        Public Sub MisuPrintsAndSavesExcel()
            Dim main = Open("J0J3000003")
            main.btn_mSearch.PerformClick()
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            ' Printing asks 출력하시겠습니까? first.
            Assert.Contains("출력하시겠습니까?", Ui.Messages)
            Dim xls = SavesAs(Path.Combine(Path.GetTempPath(), "h15a_misu.xls"), Sub() main.btn_mExcel.PerformClick())
            Assert.Contains("50,000", ExcelTexts(xls, row:=6))
            main.Close()
        End Sub

        <Fact>
        Public Sub MisuByTypeSplitsAdmittedDischargedAndOutpatients()
            ' Opening balance from misu, closing = opening + raised - collected - discount; an
            ' inpatient counts as admitted when his stay covers the end date.
            Dim main = Open("J0J3000003")
            main.btn_mSearch.PerformClick()
            Dim f = ReportForm(Of lanraLio.frmTongMSL)(main)
            ' CategoryCheckBox fills the second sheet, split into 재원, 퇴원 and 외래 by type.
            f.CategoryCheckBox.Checked = True
            Dim sh = f.sprList.Sheets(1)
            Dim cols = {"이전잔액", "미수발생금액", "미수수납금액", "현재잔액", "증감액"}
            ' 15000003 was admitted 18 May with no discharge, so it is 재원 at 31 May: 0 + 30,000 -
            ' 0 = 30,000.
            Assert.Equal({"0", "30,000", "0", "30,000", "30,000"}, Cells(sh, 2, cols))        ' 재원 의료급여
            ' 15000004 left on 10 May, before the end date, so its 12,000 falls under 퇴원.
            Assert.Equal({"0", "12,000", "0", "12,000", "12,000"}, Cells(sh, 9, cols))        ' 퇴원 건강보험
            ' The April balance of 15000001 opens here and carries 7,000 unchanged, with no change
            ' for the month.
            Assert.Equal({"7,000", "0", "0", "7,000", "0"}, Cells(sh, 17, cols))             ' 외래 건강보험
            ' 0 + 8,000 - 5,000 = 3,000, the same as the increase.
            Assert.Equal({"0", "8,000", "5,000", "3,000", "3,000"}, Cells(sh, 21, cols))     ' 외래 일반
            ' Grand total: 7,000 + 50,000 - 5,000 = 52,000, an increase of 45,000 over the opening
            ' 7,000.
            Assert.Equal({"7,000", "50,000", "5,000", "52,000", "45,000"}, Cells(sh, 24, cols))
            main.Close()
        End Sub

        ' ---------------------------------------------------------------- 수납집계

        <Fact>
        Public Sub SunapSumListsReceiptsWithUnitTotals()
            Dim main = Open("J0J3000004")
            main.btn_mSearch.PerformClick()
            Dim sh = ReportForm(Of lanraLio.frmTongSunapSum)(main).sprList.Sheets(0)
            ' 1501: share 15,000 less 13,000 received leaves 2,000 unpaid.
            Assert.Equal({"15000001", "2025-05-05", "50,000", "15,000", "13,000", "2,000"}, Cells(sh, 0, "차트번호", "수납일자", "총진료비", "본인부담금", "수납액", "미납금"))
            ' Unit 01 lists 1501 and 1502 but not the payoff 1504. 수납액 is 13,000 + 12,000 = 25,000
            ' and 미납금 2,000 + 8,000 = 10,000.
            Assert.Equal({"01사업자 =======> ", "70,000", "30,000", "25,000", "10,000"}, Cells(sh, 2, "구분", "총진료비", "급여본인", "수납액", "미납금"))
            ' The grand total adds unit 02's 20,000 received and 42,000 unpaid, giving 45,000 and
            ' 52,000.
            Assert.Equal({"합계 =======> ", "170,000", "115,000", "45,000", "52,000"}, Cells(sh, 7, "구분", "총진료비", "청구액", "수납액", "미납금"))
            main.Close()
        End Sub

        <Fact>
        Public Sub SunapSumPrintsAndSavesExcel()
            Dim main = Open("J0J3000004")
            main.btn_mSearch.PerformClick()
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            Dim xls = SavesAs(Path.Combine(Path.GetTempPath(), "h15a_sunapsum.xls"), Sub() main.btn_mExcel.PerformClick())
            Assert.Contains("170,000", ExcelTexts(xls, row:=8))
            ' The total's label sits in the hidden column 구분, spanned over the next three.
            Assert.Contains("합계 =======> ", ExcelTexts(xls, row:=8))
            Dim ws = ExcelSheet(xls)
            Assert.True(ws.IsColumnHidden(0))
            Assert.Contains("A9:D9", Enumerable.Range(0, ws.NumMergedRegions).Select(Function(i) ws.GetMergedRegion(i).FormatAsString()))
            main.Close()
        End Sub

        <Fact>
        Public Sub SunapSumByMonthRebuildsTheAggregate()
            ' Adds a stray May aggregate row for chart 15000099 worth 999. After the monthly
            ' search the total is 170,000, not 170,999, and May holds 5 rows. So the aggregate is
            ' written afresh from the receipts.
            Exec("INSERT INTO cs2002.snjip (snjip_saup, snjip_weibgu, snjip_ymd, snjip_number, snjip_chart, snjip_chongkumak) " &
                 "VALUES ('01', '2', '20250502', 1599, '15000099', 999)")
            Dim main = Open("J0J3000004")
            Dim f = ReportForm(Of lanraLio.frmTongSunapSum)(main)
            ' Opt_Jip with Opt_Month reads the aggregate by month, giving one row for 2025-05.
            f.Opt_Jip.Checked = True
            f.Opt_Month.Checked = True
            main.btn_mSearch.PerformClick()
            Assert.Equal({"2025-05", "170,000", "45,000"}, Cells(f.sprList.Sheets(0), 0, "수납일자", "총진료비", "수납액"))
            Assert.Equal(5L, Scalar("SELECT COUNT(*) FROM cs2002.snjip WHERE snjip_ymd LIKE '202505%'"))
            main.Close()
        End Sub

        <Fact>
        Public Sub SunapSumSaveAndDeleteFollowTheUserRights()
            Dim main = Open("J0J3000004")
            main.btn_mSearch.PerformClick()
            Dim f = ReportForm(Of lanraLio.frmTongSunapSum)(main)
            ' The user record is kept here so it can be put back in Finally.
            Dim user = lanraLio.modTong.CurrentUserRecord
            Try
                ' Without the insert right, Save gives its message and writes no aggregate rows.
                lanraLio.modTong.CurrentUserRecord.aInsert = "0"
                f.btnSave.PerformClick()
                Assert.Contains(Ui.Messages, Function(m) m.Contains("`입력`권한이 없습니다"))
                Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM cs2002.snjip WHERE snjip_ymd LIKE '202505%'"))

                lanraLio.modTong.CurrentUserRecord.aInsert = "1"
                f.btnSave.PerformClick()
                ' With the right, Save writes 5 May rows, and 1501's 2,000 unpaid is stored as
                ' snjip_misukumak.
                Assert.Equal(5L, Scalar("SELECT COUNT(*) FROM cs2002.snjip WHERE snjip_ymd LIKE '202505%'"))
                Assert.Equal(2000.0, Scalar("SELECT snjip_misukumak FROM cs2002.snjip WHERE snjip_number = 1501"))

                ' Delete asks for confirmation, answered Yes here. Without the delete right the
                ' rows stay, and with it all five go.
                Ui.Answer = DialogResult.Yes
                lanraLio.modTong.CurrentUserRecord.aDelete = "0"
                f.btnDelete.PerformClick()
                Assert.Contains(Ui.Messages, Function(m) m.Contains("`삭제`권한이 없습니다"))
                Assert.Equal(5L, Scalar("SELECT COUNT(*) FROM cs2002.snjip WHERE snjip_ymd LIKE '202505%'"))

                lanraLio.modTong.CurrentUserRecord.aDelete = "1"
                f.btnDelete.PerformClick()
                Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM cs2002.snjip WHERE snjip_ymd LIKE '202505%'"))
            Finally
                lanraLio.modTong.CurrentUserRecord = user
                main.Close()
            End Try
        End Sub

        ' ---------------------------------------------------------------- mistakes

        <Fact>
        Public Sub MistakesGiveTheirMessages()
            ' 수납현황: start after end; 미수금현황: nothing in the range; 수납집계 prints nothing empty.
            Dim main = Ui.StartMain()
            ' The period starts on 31 May, after its end on 1 May.
            Ui.OpenReport(main, "J0J3000002", New Date(2025, 5, 31), New Date(2025, 5, 1))
            main.btn_mSearch.PerformClick()
            Assert.Contains("시작일자가 종료일자보다 큽니다.!!", Ui.Messages)

            ' 28-31 May holds no unpaid amount, so 미수금현황 reports that there is no data.
            Ui.OpenReport(main, "J0J3000003", New Date(2025, 5, 28), New Date(2025, 5, 31))
            main.btn_mSearch.PerformClick()
            Assert.Contains("미수 집계데이터가 없습니다.!!", Ui.Messages)

            Ui.OpenReport(main, "J0J3000004")
            main.btn_mSearch.PerformClick()
            main.btn_mPrint.PerformClick()
            Assert.Contains("인쇄할 데이터가 존재하지 않습니다.!!", Ui.Messages)
            main.Close()
        End Sub

        ' ---------------------------------------------------------------- helpers

        ''' <summary>Starts the program, clicks the report's menu button and sets May 2025 as the period.</summary>
        Private Shared Function Open(proCode As String) As lanraLio.frmStatMain
            Dim main = Ui.StartMain()
            Ui.OpenReport(main, proCode, New Date(2025, 5, 1), New Date(2025, 5, 31))
            Return main
        End Function

        ''' <summary>Texts of one row's cells in the columns named (by Tag).</summary>
        Private Shared Function Cells(sh As FarPoint.Win.Spread.SheetView, row As Integer, ParamArray tags() As String) As String()
            ' Returns one text per tag, in the order given, so the expected arrays line up with
            ' the tags.
            Return tags.Select(Function(t) sh.Cells(row, sh.Columns(t).Index).Text).ToArray()
        End Function

        Private Shared Function Scalar(sql As String) As Object
            ' ExecuteScalar returns the first column of the first row. MySQL's COUNT(*) comes back
            ' as a Long, so counts are compared with 5L and 0L.
            Using cmd As New MySqlCommand(sql, myCon)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Sub Cleanup()
            ' Deletes by chart range 15000001-15000099, which covers the seed and the extra
            ' 15000010 receipts. The May 2025 aggregate rows are deleted by date.
            Exec("DELETE FROM cs2002.sn2025 WHERE sn_chart BETWEEN '15000001' AND '15000099'")
            Exec("DELETE FROM cs2002.wj WHERE wj_chart BETWEEN '15000001' AND '15000099'")
            Exec("DELETE FROM cs2002.misu WHERE ms_chart BETWEEN '15000001' AND '15000099'")
            Exec("DELETE FROM cs2002.it WHERE it_chart BETWEEN '15000001' AND '15000099'")
            TableCreate(myCon, "", "cs2002", "snjip")
            Exec("DELETE FROM cs2002.snjip WHERE snjip_ymd LIKE '202505%'")
        End Sub

        ''' <summary>
        ''' Sixteen columns, matched in order by each Seed row's sixteen values. SunapPaymentKinds
        ''' appends sn_etc6 and sn_hbkumak.
        ''' </summary>
        Private Const Sn = "sn_number, sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_suname, sn_sunapgu, " &
            "sn_chongkumak, sn_chungkumak, sn_boninkumak, sn_bigupkumak, sn_cash, sn_card, sn_misukumak"

        ''' <summary>
        ''' Four patients in both units: outpatients of unit 01 (types 04 and 06, rooms 01 and 02, one
        ''' paying off an unpaid amount), an inpatient of unit 02 still admitted and one discharged,
        ''' on six days of May 2025; one unpaid amount left from April.
        ''' </summary>
        Protected Overrides Sub Seed()
            ' The names in wj are what the 수진자명 column shows.
            Insert("cs2002.wj", "wj_chart, wj_suname", {"15000001", "가일오"}, {"15000002", "나일오"}, {"15000003", "다일오"}, {"15000004", "라일오"})
            ' Cash 10,000 and card 3,000 against 1501's 15,000 share leave 2,000 unpaid. 1504
            ' (sn_sunapgu 6) pays 5,000 toward 1502's 8,000. 1506 and 1505 only raise unpaid
            ' amounts.
            Insert("cs2002.sn2025", Sn,
                   {1501, "01", "2", "15000001", "04", "01", "20250505", "가일오", "1", 50000, 35000, 15000, 0, 10000, 3000, 0},
                   {1502, "01", "2", "15000002", "06", "02", "20250512", "나일오", "1", 20000, 0, 20000, 5000, 0, 12000, 8000},
                   {1504, "01", "2", "15000002", "06", "02", "20250515", "나일오", "6", 0, 0, 0, 0, 5000, 0, 0},
                   {1506, "02", "1", "15000004", "04", "11", "20250508", "라일오", "2", 0, 0, 0, 0, 0, 0, 12000},
                   {1503, "02", "1", "15000003", "05", "11", "20250520", "다일오", "2", 100000, 80000, 20000, 0, 20000, 0, 0},
                   {1505, "02", "1", "15000003", "05", "11", "20250521", "다일오", "2", 0, 0, 0, 0, 0, 0, 30000})
            ' The only opening balance: 7,000 for 15000001 from 20 April.
            Insert("cs2002.misu", "ms_saup, ms_weibgu, ms_chart, ms_yuhyung, ms_gubun, ms_ymd, ms_end, ms_restkumak",
                   {"01", "2", "15000001", "04", "0", "20250420", "", 7000})
            ' 15000003 is still admitted (no discharge date), and 15000004 was discharged on 10
            ' May.
            Insert("cs2002.it", "it_saup, it_chart, it_ibymd, it_teymd", {"02", "15000003", "20250518", ""}, {"02", "15000004", "20250501", "20250510"})
        End Sub
    End Class
End Namespace
