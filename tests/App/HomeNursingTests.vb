Imports System.IO
Imports Xunit

Namespace App
    ''' <summary>가정간호통계 (frmStatHomeNursing).</summary>
    Public Class HomeNursingTests
        ''' <summary>A home visit (chojae B) of unit 01 by nurses L15001 and L15002, its lines and its receipt.</summary>
        Private Shared Sub Rows()
            Visit("jinryo01", "01", "15100001", "20250812", "B")
            Sql("UPDATE jinryo01.jr202508 SET jr_etc19 = CONCAT('X', 'L15001/L15002', CHAR(9), 'x') WHERE jr_chart = '15100001'")
            For Each line In {({"1", "10000"}), ({"2", "2000"}), ({"5", "900"})}
                Sql("INSERT INTO jinryo01.jy202508 (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_ymd, jy_gu, jy_kumak)" &
                    " SELECT jr_auto, '01', '2', jr_chart, jr_ymd, @p0, @p1 FROM jinryo01.jr202508 WHERE jr_chart = '15100001'", line(0), CDbl(line(1)))
            Next
            Sql("INSERT INTO cs2002.sn2025 (sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_jymd, sn_sunapgu, sn_etc6," &
                " sn_chongkumak, sn_chungkumak, sn_boninkumak, sn_bigupkumak, sn_cash, sn_card)" &
                " VALUES ('01', '2', '15100001', '04', '01', '20250812', '20250812', '1', '0', 12000, 7000, 5000, 2000, 3000, 2000)")
            Sql("INSERT INTO cs2002.employee (emp_code, emp_name, emp_bcode, emp_ymd, emp_meonheo) VALUES ('L15001', '간호가', '30', '20250101', 'L15001')")
        End Sub

        Private Shared Function Open(main As lanraLio.frmStatMain) As lanraLio.frmStatHomeNursing
            Ui.OpenReport(main, "J0J2000029")
            main.com_saup.SelectedValue = "01"
            main.dt_sYmd.Value = #8/1/2025#
            main.dt_eYmd.Value = #8/31/2025#
            Return Shown(Of lanraLio.frmStatHomeNursing)(main)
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
                    Dim c = Function(r As Integer, col As String) .Cells(r, .Columns(col).Index).Text
                    Assert.Equal({"2025-08-12", "1", "12,000", "7,000", "5,000", "3,000", "2,000"}, {c(0, "진료일자"), c(0, "건수"), c(0, "총진료비"), c(0, "청구액"), c(0, "본인부담금"), c(0, "현금수납"), c(0, "카드수납")})
                    Assert.Equal({"총합계", "12,000"}, {c(1, "진료일자"), c(1, "총진료비")})
                    ' Below a blank row: visits by nurse licence (named from employee), a day a row.
                    Assert.Equal({"건수", "L15001(간호가)", "L15002", "일합계"}, {.Cells(3, 0).Text, .Cells(3, 1).Text, .Cells(3, 2).Text, .Cells(3, 3).Text})
                    Assert.Equal({"2025-08-12", "1", "1", "2"}, {.Cells(4, 0).Text, .Cells(4, 1).Text, .Cells(4, 2).Text, .Cells(4, 3).Text})
                End With

                Dim since = DateTime.Now.AddSeconds(-1)
                main.btn_mPrint.PerformClick()
                Assert.True(NewPdf(since))

                Directory.CreateDirectory(Path.GetDirectoryName(xls))
                File.Delete(xls)
                SaveAs(xls)
                main.btn_mExcel.PerformClick()
                Assert.Contains("L15001(간호가)", ExcelText(xls))
            Finally
                Clean()
                main.Close()
            End Try
        End Sub
    End Class
End Namespace
