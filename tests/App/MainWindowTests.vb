Imports System.Drawing
Imports Xunit
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' The main window's own jobs beside the reports: layout save/reset, the graph panel, the
    ''' business unit, the options, 유형, the chart range and 종료. Data: month 2025-06, charts
    ''' 16000001-16000099.
    ''' </summary>
    Public Class MainWindowTests
        Inherits CleanedUpAroundEachTest

        ''' <summary>
        ''' Removes only the June 2025 visit and diagnosis rows of charts 16000001-16000099, the
        ''' range this class inserts, passing the bounds as parameters.
        ''' </summary>
        Protected Overrides Sub Cleanup()
            Exec("DELETE FROM jinryo01.jr202506 WHERE jr_chart BETWEEN @p0 AND @p1", "16000001", "16000099")
            Exec("DELETE FROM jinryo01.js202506 WHERE js_chart BETWEEN @p0 AND @p1", "16000001", "16000099")
        End Sub

        <Fact>
        Public Sub LayoutSavedComesBackOnReopenAndResetForgetsIt()
            Dim main = Ui.StartMain()
            ' The graph's designed position is kept so the move and the later reset can be
            ' measured against it.
            Ui.OpenReport(main, "J0J2000002")
            Dim home As Point = ReportForm(Of lanraLio.frmTongSK)(main).TongGraph1.Location
            Try
                ' The graph is moved 300 pixels right and saved with btn화면저장. Closing the window
                ' then ends the first session.
                ReportForm(Of lanraLio.frmTongSK)(main).TongGraph1.Left = home.X + 300
                main.btn화면저장.PerformClick()
                Assert.Equal({"저장 되었습니다."}, Ui.Messages)
                main.Close()

                main = Ui.StartMain()
                ' Another report is opened first, so the saved layout must come back even when
                ' frmTongSK is not the first tab opened.
                Ui.OpenReport(main, "J0J3000002")
                Ui.OpenReport(main, "J0J2000002")
                Assert.Equal(home.X + 300, ReportForm(Of lanraLio.frmTongSK)(main).TongGraph1.Left)
                main.btn화면초기화.PerformClick()
                Assert.Equal({"초기화 되었습니다."}, Ui.Messages)
                main.Close()

                ' A fresh window after the reset must show the designed position again.
                main = Ui.StartMain()
                Ui.OpenReport(main, "J0J2000002")
                Assert.Equal(home, ReportForm(Of lanraLio.frmTongSK)(main).TongGraph1.Location)
            Finally
                main.Close()
                ' The saved size_상병별통계 setting is cleared and saved even on failure, so later runs
                ' start from the designed layout.
                Dim s As New Global.My.MySettings
                s.size_상병별통계 = Nothing
                s.Save()
            End Try
        End Sub

        <Fact>
        Public Sub GraphDrawsSearchedFiguresAndRedrawsOnItsChoices()
            ' Three outpatient visits on 2-4 June. Their diagnosis rows give J00 twice and K30
            ' once, which the graph shows as categories J00 and K30 with values 2 and 1.
            Exec("INSERT INTO jinryo01.jr202506 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dd, jr_suname) VALUES " &
                 "('01','2','16000001','04','01','20250602','02','가'), ('01','2','16000002','04','01','20250603','03','나'), ('01','2','16000003','04','01','20250604','04','다')")
            Exec("INSERT INTO jinryo01.js202506 (js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_ymd, js_dup, js_skcode, js_kwamok) VALUES " &
                 "('01','2','16000001','04','01','20250602',1,'J00','01'), ('01','2','16000002','04','01','20250603',1,'J00','01'), ('01','2','16000003','04','01','20250604',1,'K30','01')")
            Dim main = Ui.StartMain()
            Try
                Ui.OpenReport(main, "J0J2000002", #6/1/2025#, #6/30/2025#)
                main.btn_mSearch.PerformClick()
                Dim g = ReportForm(Of lanraLio.frmTongSK)(main).TongGraph1

                g.SharedChkChecked = True
                ' Checking SharedChkChecked shows the chart view kept among sprList's controls.
                ' Single requires exactly one such view.
                Dim view = ReportForm(Of lanraLio.frmTongSK)(main).sprList.Controls.OfType(Of pelnodexModComSpread.ChartView)().Single()
                Assert.True(view.Visible)
                Assert.Equal({"J00", "K30"}, view.Data.Categories)
                Assert.Equal({2.0F, 1.0F}, view.Data.Series(0).Values)

                g.cmbOption.SelectedItem = "line"
                ' In WinForms, setting SelectedItem in code does not raise
                ' SelectionChangeCommitted, so the handler is raised by hand to redraw the data as
                ' a line series.
                Raise(g.cmbOption, "OnSelectionChangeCommitted", EventArgs.Empty)
                Assert.Equal(pelnodexModComSpread.SpreadGraphController.KindOfSeries.Line, view.Data.Kind)

                g.txtValue.Text = "1"
                ' With 1 entered and Enter pressed, K30 (count 1) drops out and only J00 (count 2)
                ' is left.
                PressEnter(g.txtValue)
                Assert.Equal({"J00"}, view.Data.Categories)
            Finally
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub BusinessUnitChangeRenamesTabAndResetsConditions()
            Dim main = Ui.StartMain()
            Try
                Ui.OpenReport(main, "J0J2000003")
                ' The drop-down is opened before the value is set. DoEvents then processes the
                ' queued window messages before the checks.
                Raise(main.com_saup, "OnDropDown", EventArgs.Empty)
                main.com_saup.SelectedValue = "02"
                Application.DoEvents()

                ' Unit 02 turns the open report into its 한방 form. The tab is renamed, opt_Hanbang
                ' is checked, and the 한방 code panel replaces the 양방 one.
                Assert.Equal("한방약수가통계", main.Tab_Main.SelectedTab.Text)
                Assert.True(main.opt_Hanbang.Checked)
                Assert.True(ReportForm(Of lanraLio.frmTongSA)(main).pnlCode1_H.Visible)
                Assert.False(ReportForm(Of lanraLio.frmTongSA)(main).pnlCode1_Y.Visible)
            Finally
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub OptionsSwitchReportCriteriaAndMode()
            Dim main = Ui.StartMain()
            Try
                Ui.OpenReport(main, "J0J2000006")
                Dim old = ReportForm(Of lanraLio.frmTongOld)(main)
                ' 외래 (opt_We) hides the inpatient criteria. 입원 is checked before 외래 is cleared,
                ' and after that both controls show again.
                main.opt_We.Checked = True
                Assert.False(old.lblcrit.Visible Or old.pnlIbGubun.Visible)
                main.opt_Ib.Checked = True
                main.opt_We.Checked = False
                Assert.True(old.lblcrit.Visible And old.pnlIbGubun.Visible)

                main.opt_Hanbang.Checked = True
                ' Checking opt_Hanbang is reflected in the window's HanBang property.
                Assert.True(main.HanBang)

                ' 한방외래진료현황 locks 외래; the next report has 입원/외래 and 전체 (hidden by 연령별통계) again.
                Ui.OpenReport(main, "J0J2000026")
                Assert.False(main.pnlWeibgu.Enabled)
                Ui.OpenReport(main, "J0J2000009")
                Assert.True(main.pnlWeibgu.Enabled And main.opt_All.Visible)
                ' 일일진료실적보고서 hides Excel and 입원/외래, 연령별통계 hides 전체: 수납현황 after them has them again.
                Ui.OpenReport(main, "J0J3000005")
                Ui.OpenReport(main, "J0J2000006")
                Ui.OpenReport(main, "J0J3000002")
                Assert.True(main.btn_mExcel.Visible And main.lblWeibgu.Visible And main.pnlWeibgu.Visible And main.opt_All.Visible)

                ' The 한방 twin opened from its plain twin's tab switches the option for the new form.
                Ui.OpenReport(main, "J0J1000004")
                Ui.OpenReport(main, "J0J1000010")
                Assert.Equal("한방청구과목별통계", main.Tab_Main.SelectedTab.Text)
            Finally
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub YuhyungDropDownSetsTheChosenTypes()
            Dim main = Ui.StartMain()
            Try
                Ui.OpenReport(main, "J0J2000002")
                ' The drop-down button is the ▼ beside com_Yuhyung, found among its parent's
                ' buttons by its text and by sharing the combo's right edge.
                main.com_Yuhyung.Parent.Controls.OfType(Of Button)().First(Function(b) b.Text = "▼" AndAlso b.Right = main.com_Yuhyung.Right).PerformClick()
                Assert.True(main.Pnl_Yuhyung.Visible)
                ' This report hides the eighth choice, opt_Yuhyung7.
                Assert.False(main.opt_Yuhyung7.Visible)

                main.opt_Yuhyung0.Checked = False
                main.opt_Yuhyung1.Checked = True
                Assert.Equal("보험", main.com_Yuhyung.Text)
                ' Choosing 보험 stores 04,z in the Tag, but GetYuhyung returns only 04. The choice
                ' also closes the panel.
                Assert.Equal("04,z", main.com_Yuhyung.Tag)
                Assert.Equal({"04"}, main.GetYuhyung())
                Assert.False(main.Pnl_Yuhyung.Visible)
            Finally
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub ChartRangeIsPaddedAndLockedByAll()
            Dim main = Ui.StartMain()
            Try
                Ui.OpenReport(main, "J0J2000003")
                Assert.True(main.pnlChart.Visible)
                main.chk_All.Checked = False
                Assert.False(main.txt_sChart.ReadOnly)
                ' A start chart is filled in, and the end chart 99 is padded with zeros to eight
                ' digits when Enter is pressed.
                main.txt_sChart.Text = "16000001"
                main.txt_eChart.Text = "99"
                PressEnter(main.txt_eChart)
                Assert.Equal("00000099", main.txt_eChart.Text)

                main.chk_All.Checked = True
                ' Checking 전체 makes both chart boxes read-only again.
                Assert.True(main.txt_sChart.ReadOnly And main.txt_eChart.ReadOnly)
            Finally
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub ExitClosesTheWindowAndClearsItsNotice()
            ' The notice list is cleared first, so only this search's 작업 진행중 notice is counted.
            LogoutTimerMessageList.Clear()
            Dim main = Ui.StartMain()
            Ui.OpenReport(main, "J0J2000007", #6/1/2025#, #6/30/2025#)
            main.btn_mSearch.PerformClick()
            Assert.Contains(LogoutTimerMessageList, Function(m) m.EndsWith(" 작업 진행중..."))

            ' Exit closes and disposes the window once DoEvents runs, and its notice is then gone
            ' from the list.
            main.btn_mExit.PerformClick()
            Application.DoEvents()
            Assert.True(main.IsDisposed)
            Assert.DoesNotContain(LogoutTimerMessageList, Function(m) m.EndsWith(" 작업 진행중..."))
        End Sub
    End Class
End Namespace
