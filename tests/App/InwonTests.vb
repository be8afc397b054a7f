Imports Xunit

Namespace App
    ''' <summary>기간별인원건수 (frmTongInwon).</summary>
    Public Class InwonTests
        <Fact>
        Public Sub SearchCountsPatientsAndDaysByTypePrintsAndSavesExcel()
            Dim main = Ui.StartMain()
            Dim xls = "/tmp/h15b-test/inwon.xls"
            Try
                Clean()
                ' 15100001 visits twice with the default type 04, on the 5th and the 12th, giving
                ' 실인원 1 and 연인원 2 as an outpatient.
                Visit("jinryo01", "01", "15100001", "20250805", "1")
                Visit("jinryo01", "01", "15100001", "20250812", "2")
                ' The sixth argument sets type 05 for this single visit on the 12th.
                Visit("jinryo01", "01", "15100002", "20250812", "1", "05")
                Patient("15100001")
                Patient("15100002")
                ' A type 08 inpatient admitted on 10 August and counted to the end of the period,
                ' 10th to 31st inclusive, which is 22 days.
                Admission("15100005", "20250810", "01", "1010101", "08")

                Ui.OpenReport(main, "J0J2000028", #8/1/2025#, #8/31/2025#, "01")
                Dim f = ReportForm(Of lanraLio.frmTongInwon)(main)
                main.btn_mSearch.PerformClick()

                ' By type: 04 one outpatient on 2 days, 05 one on 1 day, 08 one inpatient 10th-31st (22 days).
                With f.sprList.Sheets(0)
                    ' Finds the one row whose label starts with the code and a space. Single fails
                    ' the test if no row or more than one row matches.
                    Dim row = Function(code As String) Enumerable.Range(0, .RowCount).Single(Function(r) .Cells(r, 0).Text.StartsWith(code & " "))
                    Dim c = Function(code As String, col As String) .Cells(row(code), .Columns(col).Index).Text
                    Assert.Equal({"0", "0", "1", "2"}, {c("04", "실인원(입원)"), c("04", "연인원(입원)"), c("04", "실인원(외래)"), c("04", "연인원(외래)")})
                    Assert.Equal({"1", "1"}, {c("05", "실인원"), c("05", "연인원")})
                    ' Type 08 has no outpatient visits, so its 연인원 of 22 is the inpatient days
                    ' alone.
                    Assert.Equal({"1", "22", "0", "22"}, {c("08", "실인원(입원)"), c("08", "연인원(입원)"), c("08", "실인원(외래)"), c("08", "연인원")})
                End With

                Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))

                ' The saved Excel file carries each row label as the code followed by the type
                ' name.
                Assert.Contains("08 산재", ExcelText(SavesAs(xls, Sub() main.btn_mExcel.PerformClick())))
            Finally
                Clean()
                main.Close()
            End Try
        End Sub

        ''' <summary>병동별: a stay is split at each ward move (bsh), the days going to each ward; a reversed period is refused.</summary>
        <Fact>
        Public Sub WardViewSplitsAStayAtItsMovesAndAReversedPeriodIsRefused()
            Dim main = Ui.StartMain()
            Try
                Clean()
                Admission("15100005", "20250810", "01", "9010101", "08")
                ' Copies the admission's bsh row with date 20 August and ward 9020101, which
                ' records a move into a second ward on the 20th.
                Exec("INSERT INTO cs2002.bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_jinchal, bsh_bscode)" &
                    " SELECT bsh_itauto, bsh_chart, bsh_ibymd, '20250820', '01', '9020101' FROM cs2002.bsh WHERE bsh_chart = '15100005'")

                Ui.OpenReport(main, "J0J2000028", #8/1/2025#, #8/31/2025#, "01")
                Dim f = ReportForm(Of lanraLio.frmTongInwon)(main)
                ' optWard switches the report to rows by ward.
                f.optWard.Checked = True
                main.btn_mSearch.PerformClick()

                With f.sprList.Sheets(0)
                    Dim row = Function(code As String) Enumerable.Range(0, .RowCount).Single(Function(r) .Cells(r, 0).Text.StartsWith(code & " "))
                    Dim c = Function(code As String, col As String) .Cells(row(code), .Columns(col).Index).Text
                    ' Rows 901 and 902 match wards 9010101 and 9020101: 10 days up to the move, 12
                    ' days from it, 22 in all.
                    Assert.Equal({"1", "10"}, {c("901", "실인원(입원)"), c("901", "연인원(입원)")})   ' 10th-19th
                    Assert.Equal({"1", "12"}, {c("902", "실인원(입원)"), c("902", "연인원(입원)")})   ' 20th-31st
                End With

                ' By doctor and type the moves do not count the stay again: one admission, 22 days.
                f.opt_JinryoYuhyung.Checked = True
                main.btn_mSearch.PerformClick()
                With f.sprList.Sheets(1)
                    ' The by-doctor-and-type view is on sheet 1. 08_입원 counts the admission once
                    ' and 08_재원 counts all 22 days, 10 + 12.
                    Assert.Equal({"1", "22"}, {.Cells(0, .Columns("08_입원").Index).Text, .Cells(0, .Columns("08_재원").Index).Text})
                End With

                ' A start after the end of August must be refused with this one message.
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
