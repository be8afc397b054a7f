Imports System.IO
Imports Xunit

Namespace App
    ''' <summary>
    ''' Rows of the 2025-08 range (charts 1510000x) that the daily report, 기간별인원건수 and 가정간호
    ''' tests put in.
    ''' </summary>
    Friend Module AugustReportData
        ''' <summary>Removes every row of the range (charts 15100001-15100099, dates in 2025-08).</summary>
        Friend Sub Clean()
            ' Clears both units' August visit and order tables by chart prefix 151000.
            For Each db In {"jinryo01", "hjinryo02"}
                Exec("DELETE FROM " & db & ".jr202508 WHERE jr_chart LIKE '151000%'")
                Exec("DELETE FROM " & db & ".jy202508 WHERE jy_chart LIKE '151000%'")
            Next
            ' Payments and 기타수납 are cleared by date. Every row of 2025-08 goes, whatever its
            ' chart.
            Exec("DELETE FROM cs2002.sn2025 WHERE sn_ymd LIKE '202508%'")
            Exec("DELETE FROM cs2002.gb WHERE gb_ymd LIKE '202508%'")
            Exec("DELETE FROM cs2002.it WHERE it_chart LIKE '151000%'")
            Exec("DELETE FROM cs2002.ich WHERE ch_chart LIKE '151000%'")
            Exec("DELETE FROM cs2002.bsh WHERE bsh_chart LIKE '151000%'")
            Exec("DELETE FROM cs2002.wj WHERE wj_chart LIKE '151000%'")
            ' Employees, wards and beds are matched by the L15 license prefix and station 915
            ' instead of by chart.
            Exec("DELETE FROM cs2002.employee WHERE emp_meonheo LIKE 'L15%'")
            Exec("DELETE FROM cs2002.bs WHERE bs_dong = '915'")
            Exec("DELETE FROM cs2002.bsbase WHERE bsb_station = '915'")
        End Sub

        ''' <summary>
        ''' An outpatient visit (weibgu 2). jr_dd is cut from the last two digits of ymd, and the
        ''' chart number doubles as the patient name.
        ''' </summary>
        Friend Sub Visit(db As String, saup As String, chart As String, ymd As String, chojae As String, Optional yuhyung As String = "04", Optional jinchal As String = "01")
            Exec("INSERT INTO " & db & ".jr202508 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dd, jr_chojae, jr_suname)" &
                " VALUES (@p0, '2', @p1, @p2, @p3, @p4, RIGHT(@p4, 2), @p5, @p1)", saup, chart, yuhyung, jinchal, ymd, chojae)
        End Sub

        ''' <summary>An order line of the chart's visit (the one visit of the chart in db's jr202508).</summary>
        Friend Sub Line(db As String, chart As String, gu As String, kumak As Double, Optional dc As String = "0")
            ' Copies the keys from the chart's jr202508 rows. The order line is written once for
            ' each such row, and not at all when the chart has no visit.
            Exec("INSERT INTO " & db & ".jy202508 (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_ymd, jy_gu, jy_kumak, jy_dc)" &
                " SELECT jr_auto, jr_saup, jr_weibgu, jr_chart, jr_ymd, @p0, @p1, @p2 FROM " & db & ".jr202508 WHERE jr_chart = @p3", gu, kumak, dc, chart)
        End Sub

        ''' <summary>
        ''' sn_jymd repeats the payment date. sunapgu is the payment kind, which the daily report
        ''' sorts into its rows.
        ''' </summary>
        Friend Sub Payment(saup As String, weibgu As String, chart As String, ymd As String, sunapgu As String, cash As Double, card As Double)
            Exec("INSERT INTO cs2002.sn2025 (sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_jymd, sn_sunapgu, sn_etc6, sn_cash, sn_card)" &
                " VALUES (@p0, @p1, @p2, '04', '01', @p3, @p3, @p4, '0', @p5, @p6)", saup, weibgu, chart, ymd, sunapgu, cash, card)
        End Sub

        ''' <summary>An admission of unit 01 still in hospital, in room bscode under doctor jinchal.</summary>
        Friend Sub Admission(chart As String, ibymd As String, jinchal As String, bscode As String, Optional yuhyung As String = "04")
            ' The it row must be inserted right before ich, because ich takes its link from
            ' LAST_INSERT_ID() on the same connection.
            Exec("INSERT INTO cs2002.it (it_saup, it_chart, it_ibymd, it_gubun, it_jinchal, it_bscode, it_suname) VALUES ('01', @p0, @p1, '1', @p2, @p3, @p0)", chart, ibymd, jinchal, bscode)
            Exec("INSERT INTO cs2002.ich (ch_itauto, ch_saup, ch_chart, ch_ibymd, ch_startymd, ch_yuhyung, ch_kwamok, ch_jabo, ch_gubun)" &
                " VALUES (LAST_INSERT_ID(), '01', @p0, @p1, @p1, @p2, '01', '0', '0')", chart, ibymd, yuhyung)
            ' The scalar subquery needs exactly one ich row for the chart, so one admission per
            ' chart.
            Exec("INSERT INTO cs2002.bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_jinchal, bsh_bscode) VALUES ((SELECT ch_itauto FROM cs2002.ich WHERE ch_chart = @p0), @p0, @p1, @p1, @p2, @p3)", chart, ibymd, jinchal, bscode)
            Patient(chart)
        End Sub

        Friend Sub Patient(chart As String)
            ' A minimal patient: the name is the chart, and the sex and birthday are fixed.
            Exec("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES (@p0, @p0, 'M', '19700101')", chart)
        End Sub
    End Module

    ''' <summary>일일진료실적보고서 with the baselist row 통계/일계표: frmStatDailyReport.</summary>
    Public Class DailyReportTests
        <Fact>
        Public Sub SearchShowsTheDaysVisitsAndPaymentsAndPrintsExcelAndPdf()
            Dim main = Ui.StartMain()
            Dim dir = "/tmp/h15b-test"
            Try
                Clean()
                ' The 통계/일계표 baselist row is put in first and removed in the Finally.
                Exec("REPLACE INTO cs2002.baselist (bl_gubun, bl_code) VALUES ('통계', '일계표')")
                Visit("jinryo01", "01", "15100001", "20250812", "1")
                Visit("jinryo01", "01", "15100002", "20250812", "2")
                Visit("jinryo01", "01", "15100003", "20250812", "B")
                Visit("jinryo01", "01", "15100004", "20250805", "1")
                ' jr_dc 1 marks the visit cancelled, so it counts neither in the day nor in the
                ' month.
                Visit("jinryo01", "01", "15100006", "20250812", "1")    ' cancelled: left out
                Exec("UPDATE jinryo01.jr202508 SET jr_dc = '1' WHERE jr_chart = '15100006'")
                Payment("01", "2", "15100001", "20250812", "1", 10000, 5000)
                Payment("01", "2", "15100002", "20250812", "1", 3000, 0)
                Payment("01", "1", "15100004", "20250805", "1", 0, 20000)
                Payment("02", "2", "15100003", "20250812", "1", 7000, 0)
                Exec("INSERT INTO cs2002.gb (gb_saup, gb_ymd, gb_inkumak, gb_etc2) VALUES ('02', '20250812', 7000, '2')")   ' unit 02's 기타수납: left out
                ' Type 05 puts the patient under 의료급여 in the ward summary.
                Admission("15100005", "20250810", "01", "9150101", "05")
                Exec("INSERT INTO cs2002.bsbase (bsb_index, bsb_station, bsb_stationname) VALUES ('0', '915', '십오병동')")
                ' Four beds in ward 915 for the whole month. One admitted patient gives 1/4 =
                ' 25.0%.
                Exec("INSERT INTO cs2002.bs (bs_dong, bs_sil, bs_symd, bs_eymd, bs_bed) VALUES ('915', '0101', '20250801', '20250831', 4)")

                Ui.OpenReport(main, "J0J3000005")
                Dim f = ReportForm(Of lanraLio.frmStatDailyReport)(main)
                main.com_saup.SelectedValue = "01"
                main.dt_sYmd.Value = #8/12/2025#
                main.btn_mSearch.PerformClick()

                With f.sprOutSummary.ActiveSheet   ' row 0 the day, row 1 the month up to the day
                    ' The day counts 15100001 (chojae 1), 15100002 (chojae 2) and 15100003 (chojae
                    ' B), 3 in all. The month row adds 15100004 of the 5th, giving 2, 1, 1 and 4.
                    Assert.Equal({"1", "1", "1", "3"}, {.Cells(0, 1).Text, .Cells(0, 2).Text, .Cells(0, 3).Text, .Cells(0, 8).Text})
                    Assert.Equal({"2", "1", "1", "4"}, {.Cells(1, 1).Text, .Cells(1, 2).Text, .Cells(1, 3).Text, .Cells(1, 8).Text})
                End With
                With f.sprSunapSummary.ActiveSheet ' row 0 the day's payments, 7 outpatient, 8 inpatient, 9 the month
                    Dim c = Function(r As Integer, col As String) .Cells(r, .Columns(col).Index).Text
                    ' Unit 01 outpatients on the 12th: cash 10,000 + 3,000 = 13,000 and card
                    ' 5,000, so 18,000 from 2 payments.
                    Assert.Equal({"2", "13,000", "5,000", "18,000"}, {c(0, "건수"), c(0, "현금수납"), c(0, "카드수납"), c(0, "수납합계")})
                    ' The inpatient payment of 20,000 on the 5th fills the inpatient row. The
                    ' month is 18,000 + 20,000 = 38,000, with unit 02's 7,000 excluded.
                    Assert.Equal({"18,000", "20,000", "38,000"}, {c(7, "수납합계"), c(8, "수납합계"), c(9, "수납합계")})
                End With
                With f.sprWardSummary.ActiveSheet   ' the ward's patient (type 05, 의료급여) in 1 of its 4 beds
                    Dim r = Enumerable.Range(0, .RowCount).Single(Function(i) .Cells(i, .Columns("병동").Index).Text = "십오병동")
                    Dim c = Function(col As String) .Cells(r, .Columns(col).Index).Text
                    Assert.Equal({"", "1", "1", "4", "25.0"}, {c("보험"), c("의료급여"), c("합계"), c("병상수"), c("병상가동율")})
                End With

                Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))

                ' The folder is removed first, so the _1 file read next must come from this
                ' export.
                If Directory.Exists(dir) Then Directory.Delete(dir, True)
                main.btn_mSearch.PerformClick()
                SavesAs(dir & "/day.xls", Sub() main.btn_mExcel.PerformClick())
                Dim text = ExcelText(dir & "/day_1.xls")
                Assert.Contains("18,000", text)
                Assert.Contains("38,000", text)

                main.btn_mSearch.PerformClick()
                SavesAs(dir & "/day.pdf", Sub() main.btn_mPDF.PerformClick())
                Assert.True(New FileInfo(dir & "/day_1.pdf").Length > 0)
                ' No message containing 오류 may have appeared during printing or export.
                Assert.Empty(Ui.Messages.Where(Function(m) m.Contains("오류")))
            Finally
                Exec("DELETE FROM cs2002.baselist WHERE bl_gubun = '통계' AND bl_code = '일계표'")
                Clean()
                main.Close()
            End Try
        End Sub

        ''' <summary>All units (00): both units' visits and payments; payments by kind into their rows.</summary>
        <Fact>
        Public Sub AllUnitsSearchAddsBothUnitsAndSortsPaymentsByKind()
            Dim main = Ui.StartMain()
            Try
                Clean()
                Exec("REPLACE INTO cs2002.baselist (bl_gubun, bl_code) VALUES ('통계', '일계표')")
                Visit("jinryo01", "01", "15100001", "20250812", "1")
                Visit("hjinryo02", "02", "15100004", "20250812", "2")
                Payment("01", "2", "15100001", "20250812", "1", 1000, 0)   ' 당일수납
                Payment("01", "2", "15100002", "20250812", "1", 6000, 0)   ' … paid in by bank (sn_tongyn Y)
                Exec("UPDATE cs2002.sn2025 SET sn_tongyn = 'Y' WHERE sn_chart = '15100002'")
                Payment("01", "1", "15100001", "20250812", "3", 0, 3000)   ' 미불금수납
                Payment("02", "2", "15100004", "20250812", "2", 2000, 0)   ' 환자미수금수납
                Payment("01", "2", "15100001", "20250812", "6", 4000, 0)   ' 외래건진
                Payment("01", "1", "15100001", "20250812", "6", 5000, 0)   ' 입원건진
                Payment("01", "2", "15100001", "20250812", "5", 9999, 0)   ' refund: left out
                Payment("01", "2", "15100001", "20250812", "7", 800, 0)    ' no kind of the day: only in the month
                Exec("INSERT INTO cs2002.gb (gb_ymd, gb_inkumak, gb_etc1, gb_etc2) VALUES ('20250812', 7000, '500', '2')")   ' 기타수납, 500 discount

                Ui.OpenReport(main, "J0J3000005")
                Dim f = ReportForm(Of lanraLio.frmStatDailyReport)(main)
                ' 00 selects every unit, so unit 02's visit and payment are counted.
                main.com_saup.SelectedValue = "00"
                main.dt_sYmd.Value = #8/12/2025#
                main.btn_mSearch.PerformClick()

                With f.sprOutSummary.ActiveSheet
                    Assert.Equal({"1", "1", "2"}, {.Cells(0, 1).Text, .Cells(0, 2).Text, .Cells(0, 8).Text})
                End With
                With f.sprSunapSummary.ActiveSheet
                    Dim c = Function(r As Integer, col As String) .Cells(r, .Columns(col).Index).Text
                    ' 15100002's 6,000 is marked sn_tongyn Y, so it lands in 통장수납 instead of cash.
                    ' The row holds 1,000 + 6,000 = 7,000 from 2 payments.
                    Assert.Equal({"2", "1,000", "6,000", "7,000"}, {c(0, "건수"), c(0, "현금수납"), c(0, "통장수납"), c(0, "수납합계")})
                    Assert.Equal({"3,000", "2,000", "4,000", "5,000", "7,000"}, {c(1, "카드수납"), c(2, "현금수납"), c(3, "현금수납"), c(4, "현금수납"), c(5, "현금수납")})
                    ' 7,000 + 3,000 + 2,000 + 4,000 + 5,000 + 7,000 = 28,000 over 7 payments. The
                    ' kind-5 refund is not among them.
                    Assert.Equal({"7", "28,000"}, {c(6, "건수"), c(6, "수납합계")})
                    ' The month adds kind 7's 800, giving 28,800. The 기타수납 row carries its 500
                    ' discount and no bank amount.
                    Assert.Equal({"500", "", "28,800"}, {c(5, "할인금액"), c(5, "통장수납"), c(9, "수납합계")})
                End With
            Finally
                Exec("DELETE FROM cs2002.baselist WHERE bl_gubun = '통계' AND bl_code = '일계표'")
                Clean()
                main.Close()
            End Try
        End Sub
    End Class
End Namespace
