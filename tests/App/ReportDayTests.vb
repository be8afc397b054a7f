Imports Xunit
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>일일진료실적보고서 without the baselist row 통계/일계표: frmReportDay, its 수납 and 진료 halves.</summary>
    Public Class ReportDayTests
        ' spr_main columns: 0 both, 1 한방 (unit 02), 2 양방 (unit 01).
        Private Shared Function Cell(f As lanraLio.frmReportDay, row As Integer, col As Integer) As String
            Return f.spr_main.Sheets(0).Cells(row, col).Text
        End Function

        Private Shared Function Open(main As lanraLio.frmStatMain, saup As String) As lanraLio.frmReportDay
            Ui.OpenReport(main, "J0J3000005")
            main.com_saup.SelectedValue = saup
            main.dt_sYmd.Value = #8/12/2025#
            main.dt_eYmd.Value = #8/12/2025#
            Return Shown(Of lanraLio.frmReportDay)(main)
        End Function

        Private Shared Sub Rows()
            Visit("jinryo01", "01", "15100001", "20250812", "1")
            Visit("jinryo01", "01", "15100002", "20250812", "2")
            Visit("jinryo01", "01", "15100003", "20250812", "B")
            Visit("hjinryo02", "02", "15100004", "20250812", "2")
            Payment("01", "2", "15100001", "20250812", "1", 10000, 5000)
            Payment("01", "2", "15100002", "20250812", "1", 3000, 0)
            Payment("02", "2", "15100004", "20250812", "1", 7000, 0)
        End Sub

        <Fact>
        Public Sub SearchSplitsPaymentsAndVisitsByUnitAndPrints()
            Dim main = Ui.StartMain()
            Try
                Clean()
                Rows()
                Dim f = Open(main, "00")
                main.btn_mSearch.PerformClick()

                Assert.Equal({"25,000", "7,000", "18,000"}, {Cell(f, 0, 0), Cell(f, 0, 1), Cell(f, 0, 2)})   ' 수납 총계
                Assert.Equal({"13,000", "5,000", "18,000"}, {Cell(f, 1, 2), Cell(f, 3, 2), Cell(f, 5, 2)})   ' 현금, 카드, 외래 수납액
                Assert.Equal({"3", "1", "1", "1", "1"}, {Cell(f, 11, 2), Cell(f, 12, 2), Cell(f, 13, 2), Cell(f, 14, 2), Cell(f, 11, 1)})

                Dim since = DateTime.Now.AddSeconds(-1)
                main.btn_mPrint.PerformClick()
                Assert.True(NewPdf(since))
            Finally
                Clean()
                main.Close()
            End Try
        End Sub
    End Class
End Namespace
