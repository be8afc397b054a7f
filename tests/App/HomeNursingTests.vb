Imports System.Drawing
Imports Xunit

Namespace App
    ''' <summary>가정간호통계 (frmStatHomeNursing).</summary>
    Public Class HomeNursingTests
        ''' <summary>A home visit (chojae B) of unit 01 by nurses L15001 and L15002, its lines and its receipt.</summary>
        Private Shared Sub Rows()
            Visit("jinryo01", "01", "15100001", "20250812", "B")
            ' The nurse licences sit in jr_etc19 after its first character and before a tab,
            ' separated by a slash. The search turns them into the column headers L15001(간호가) and
            ' L15002.
            Exec("UPDATE jinryo01.jr202508 SET jr_etc19 = CONCAT('X', 'L15001/L15002', CHAR(9), 'x') WHERE jr_chart = '15100001'")
            Line("jinryo01", "15100001", "1", 10000)
            Line("jinryo01", "15100001", "2", 2000)
            ' The billed lines are 10,000 and 2,000, so the recalculation's 12,000 leaves out this
            ' line with code 5.
            Line("jinryo01", "15100001", "5", 900)
            ' The receipt gives the figures on the first sheet. Cash 3,000 plus card 2,000 equals
            ' the 5,000 share. Its 청구액 7,000 is the value the recalculation later marks as
            ' differing.
            Exec("INSERT INTO cs2002.sn2025 (sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_jymd, sn_sunapgu, sn_etc6," &
                " sn_chongkumak, sn_chungkumak, sn_boninkumak, sn_bigupkumak, sn_all100, sn_cash, sn_card)" &
                " VALUES ('01', '2', '15100001', '04', '01', '20250812', '20250812', '1', '0', 12000, 7000, 5000, 2000, 1000, 3000, 2000)")
            ' Only L15001 has an employee row, found by emp_meonheo, so only that licence is shown
            ' with a name.
            Exec("INSERT INTO cs2002.employee (emp_code, emp_name, emp_bcode, emp_ymd, emp_meonheo) VALUES ('L15001', '간호가', '30', '20250101', 'L15001')")
        End Sub

        ''' <summary>
        ''' Opens report J0J2000029 for August 2025 on unit 01, so both the 12 and 13 August visits
        ''' fall inside the period.
        ''' </summary>
        Private Shared Function Open(main As lanraLio.frmStatMain) As lanraLio.frmStatHomeNursing
            Ui.OpenReport(main, "J0J2000029", #8/1/2025#, #8/31/2025#, "01")
            Return ReportForm(Of lanraLio.frmStatHomeNursing)(main)
        End Function

        <Fact>
        Public Sub SearchShowsTheDaysReceiptsAndVisitsByNursePrintsAndSavesExcel()
            Dim main = Ui.StartMain()
            Dim xls = "/tmp/h15b-test/nursing.xls"
            Try
                Clean()
                Rows()
                Dim f = Open(main)
                main.btn_mSearch.PerformClick()

                With f.sprList.Sheets(0)
                    ' Cells are found by column tag, so these checks do not depend on column
                    ' order.
                    Dim c = Function(r As Integer, col As String) .Cells(r, .Columns(col).Index).Text
                    Assert.Equal({"2025-08-12", "1", "12,000", "7,000", "5,000", "3,000", "2,000"}, {c(0, "진료일자"), c(0, "건수"), c(0, "총진료비"), c(0, "청구액"), c(0, "본인부담금"), c(0, "현금수납"), c(0, "카드수납")})
                    ' Row 1 is the 총합계. With a single visit on a single day it repeats row 0.
                    Assert.Equal({"1,000", "총합계", "12,000", "1,000"}, {c(0, "100/100"), c(1, "진료일자"), c(1, "총진료비"), c(1, "100/100")})
                    ' Below a blank row: visits by nurse licence (named from employee), a day a row.
                    Assert.Equal({"건수", "L15001(간호가)", "L15002", "일합계"}, {.Cells(3, 0).Text, .Cells(3, 1).Text, .Cells(3, 2).Text, .Cells(3, 3).Text})
                    ' The day total 2 counts the one visit once for each nurse, 1 + 1.
                    Assert.Equal({"2025-08-12", "1", "1", "2"}, {.Cells(4, 0).Text, .Cells(4, 1).Text, .Cells(4, 2).Text, .Cells(4, 3).Text})
                End With

                Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))

                Assert.Contains("L15001(간호가)", ExcelText(SavesAs(xls, Sub() main.btn_mExcel.PerformClick())))
            Finally
                ' Clean runs in Finally as well as before seeding, so it is reached even when an
                ' assertion fails.
                Clean()
                main.Close()
            End Try
        End Sub

        ''' <summary>
        ''' 재계산 on the list sheet: each visit's fees worked out again from its lines by the
        ''' patient's category, shown beside the receipt's and marked where they differ; a reversed
        ''' period is refused.
        ''' </summary>
        <Fact>
        Public Sub RecalculationWorksOutTheFeesByCategoryAndMarksTheDifferences()
            Dim main = Ui.StartMain()
            Try
                Clean()
                Rows()
                ' A second visit on the 13th of type C, so two days and two kinds of share appear
                ' on the recalculation sheet.
                Visit("jinryo01", "01", "15100002", "20250813", "C")   ' 차상위2종장애인: 14%, paid by 장애인기금
                Exec("UPDATE jinryo01.jr202508 SET jr_gongsang = 'F' WHERE jr_chart = '15100002'")
                Line("jinryo01", "15100002", "1", 10000)
                Line("jinryo01", "15100002", "3", 1000)    ' 100/100, all the patient's
                Dim f = Open(main)
                ' The recalculation is shown on sheet 1, so that sheet is made active and
                ' chkCalculate is checked before the search.
                f.sprList.ActiveSheetIndex = 1
                f.chkCalculate.Checked = True
                main.btn_mSearch.PerformClick()

                With f.sprList.Sheets(1)
                    Dim c = Function(r As Integer, col As String) .Cells(r, .Columns(col).Index).Text
                    ' 건강보험: 10,000 covered (20% = 2,000) and 2,000 비급여; the receipt says 청구액 7,000.
                    Assert.Equal({"12,000", "8,000", "4,000", "2,000", ""}, {c(0, "총진료비2"), c(0, "청구액2"), c(0, "본인부담금2"), c(0, "비급여액2"), c(0, "장애인기금2")})
                    ' The receipt's 청구액 7,000 differs from the recalculated 8,000 and is coloured
                    ' LightCoral. 총진료비 12,000 agrees with its recalculation and keeps its colour.
                    Assert.Equal(Color.LightCoral, .Cells(0, .Columns("청구액").Index).BackColor)
                    Assert.NotEqual(Color.LightCoral, .Cells(0, .Columns("총진료비").Index).BackColor)
                    Assert.Equal("일합계", c(1, "수납일자"))
                    ' For the type C visit, 14% of 10,000 is 1,400, which is paid by 장애인기금. So
                    ' 청구액2 is 10,000 - 1,400 = 8,600, 본인부담금2 is only the 1,000 100/100 line, and
                    ' 총진료비2 is 10,000 + 1,000.
                    Assert.Equal({"11,000", "8,600", "1,000", "1,400"}, {c(2, "총진료비2"), c(2, "청구액2"), c(2, "본인부담금2"), c(2, "장애인기금2")})
                    ' Row 4 totals both days: 12,000 + 11,000 = 23,000. The receipt's 100/100
                    ' figure comes from the first receipt, the recalculated 1,000 from the second
                    ' visit's line.
                    Assert.Equal({"총합계", "23,000", "1,000", "1,000"}, {c(4, "수납일자"), c(4, "총진료비2"), c(4, "100/100"), c(4, "100/100_2")})
                End With

                ' The start is moved past the end of August, so the search must be refused with
                ' exactly this one message.
                main.dt_sYmd.Value = #9/1/2025#
                Ui.Watch()
                main.btn_mSearch.PerformClick()
                Assert.Equal({"시작일자가 종료일자 보다 큽니다.!!"}, Ui.Messages)
            Finally
                Clean()
                main.Close()
            End Try
        End Sub
    End Class
End Namespace
