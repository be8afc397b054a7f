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
            ' A one-day period, 12 August 2025, on the given unit. With 00 both unit columns are
            ' filled.
            Ui.OpenReport(main, "J0J3000005", #8/12/2025#, #8/12/2025#, saup)
            Return ReportForm(Of lanraLio.frmReportDay)(main)
        End Function

        Private Shared Sub Rows()
            ' Unit 01 gets three visits and unit 02 one. The payments are 10,000 cash plus 5,000
            ' card, 3,000 cash, and 7,000 in unit 02.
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
                ' 15100005 is admitted on the report day. 15100007, admitted 1 August, is set
                ' discharged on it in both it and ich. So 전일 재원 is 1, 당일 입/퇴원 is 1/1 and 당일 재원 is
                ' 1.
                Admission("15100005", "20250812", "01", "9150101")
                Admission("15100007", "20250801", "01", "9150102")   ' present the day before, discharged on the report day
                Exec("UPDATE cs2002.it SET it_teymd = '20250812', it_gubun = '2' WHERE it_chart = '15100007'")
                Exec("UPDATE cs2002.ich SET ch_endymd = '20250812' WHERE ch_chart = '15100007'")
                Dim f = Open(main, "00")
                main.btn_mSearch.PerformClick()

                ' 25,000 is 18,000 for unit 01 (10,000 + 5,000 + 3,000) plus 7,000 for unit 02.
                Assert.Equal({"25,000", "7,000", "18,000"}, {Cell(f, 0, 0), Cell(f, 0, 1), Cell(f, 0, 2)})   ' 수납 총계
                Assert.Equal({"1", "1     /     1", "1"}, {Cell(f, 16, 2), Cell(f, 17, 2), Cell(f, 18, 2)})   ' 전일 재원, 당일 입/퇴원, 당일 재원
                Assert.Equal({"13,000", "5,000", "18,000"}, {Cell(f, 1, 2), Cell(f, 3, 2), Cell(f, 5, 2)})   ' 현금, 카드, 외래 수납액
                ' Row 11 counts the visits: 3 in unit 01 and 1 in unit 02.
                Assert.Equal({"3", "1", "1", "1", "1"}, {Cell(f, 11, 2), Cell(f, 12, 2), Cell(f, 13, 2), Cell(f, 14, 2), Cell(f, 11, 1)})

                Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            Finally
                Clean()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub SearchOfOneUnitFillsOnlyItsColumnAndAReversedPeriodIsRefused()
            Dim main = Ui.StartMain()
            Try
                Clean()
                Rows()
                Dim f = Open(main, "01")
                main.btn_mSearch.PerformClick()
                ' With unit 01 only, the 양방 column is filled, the 한방 column stays empty, and the
                ' both-units column equals the 양방 one.
                Assert.Equal({"18,000", "", "18,000"}, {Cell(f, 0, 0), Cell(f, 0, 1), Cell(f, 0, 2)})
                Assert.Equal({"3", ""}, {Cell(f, 11, 2), Cell(f, 11, 1)})

                ' A start after the end is refused with 기간을 확인하세요., and the figures already shown
                ' are left in place.
                main.dt_sYmd.Value = #8/13/2025#
                Ui.Watch()
                main.btn_mSearch.PerformClick()
                Assert.Equal({"기간을 확인하세요."}, Ui.Messages)
                Assert.Equal("18,000", Cell(f, 0, 2))

                ' A month without visit or payment tables gives an empty report.
                main.dt_sYmd.Value = #1/5/2023#
                main.dt_eYmd.Value = #1/5/2023#
                main.btn_mSearch.PerformClick()
                Assert.Equal({"", "", ""}, {Cell(f, 0, 2), Cell(f, 11, 2), Cell(f, 12, 2)})
            Finally
                Clean()
                main.Close()
            End Try
        End Sub

        ''' <summary>결재란설정: the titles shown, a blank one confirmed, none at all refused, saved in baselist STA/EMRSILJUK.</summary>
        <Fact>
        Public Sub ApprovalTitlesAreShownCheckedForBlanksAndSaved()
            Dim main = Ui.StartMain()
            ' Reads the stored titles. FirstOrDefault gives Nothing while baselist has no
            ' STA/EMRSILJUK row.
            Dim saved = Function() CStr(My_SELECT(myCon, "SELECT bl_etc1 FROM baselist WHERE bl_gubun = 'STA' AND bl_code = 'EMRSILJUK'", "cs2002").Rows.Cast(Of DataRow)().Select(Function(r) r(0)).FirstOrDefault())
            Try
                ' Deleting the row first makes the form show its default titles.
                Exec("DELETE FROM cs2002.baselist WHERE bl_gubun = 'STA' AND bl_code = 'EMRSILJUK'")
                Dim f = Open(main, "01")
                Dim cells = f.SprSanction.Sheets(0).Cells
                f.chkSanction.Checked = True
                Assert.True(f.pnlSanction.Visible)
                Assert.Equal({"담 당", "원무과장", "총무과장", "부 장", "병원장"}, Enumerable.Range(1, 5).Select(Function(c) cells(0, c).Text))

                ' The first title is changed and the fifth blanked. Answering No to the
                ' blank-title question saves nothing.
                cells(0, 1).Value = "팀장"
                cells(0, 5).Value = ""
                Ui.Watch()
                Ui.Answer = DialogResult.No
                f.BtnOk.PerformClick()
                Assert.Equal({"5번째 결재란이 비어있습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?"}, Ui.Messages)
                Assert.Null(saved())

                ' With Yes, the five titles are stored joined by a bar. The blank fifth title
                ' leaves a trailing bar, and the panel closes.
                Ui.Answer = DialogResult.Yes
                f.BtnOk.PerformClick()
                Assert.Equal("팀장|원무과장|총무과장|부 장|", saved())
                Assert.False(f.pnlSanction.Visible)

                ' Reopening shows the stored title. With every title blank, OK is refused outright
                ' and the stored value stays.
                f.chkSanction.Checked = True
                Assert.Equal("팀장", cells(0, 1).Text)
                For c = 1 To 5
                    cells(0, c).Value = ""
                Next
                Ui.Watch()
                f.BtnOk.PerformClick()
                Assert.Equal("결재란을 입력하세요.!!", Ui.Messages.Last())
                Assert.Equal("팀장|원무과장|총무과장|부 장|", saved())
            Finally
                ' The baselist row is removed again whatever the outcome, so later tests see the
                ' default titles.
                Exec("DELETE FROM cs2002.baselist WHERE bl_gubun = 'STA' AND bl_code = 'EMRSILJUK'")
                main.Close()
            End Try
        End Sub

        ''' <summary>
        ''' 진료기준조회: the visits' order lines billed (cspAccounting clsBill) into 총금액, 수진자총액, 청구액,
        ''' 본인부담, 비급여 and the 외래/입원 totals, unit 01 in the 양방 column and unit 02 in the 한방 one.
        ''' </summary>
        <Fact>
        Public Sub TreatmentSearchBillsTheOrderLinesOfEachUnit()
            Dim main = Ui.StartMain()
            Try
                Clean()
                Visit("jinryo01", "01", "15100001", "20250812", "1")
                Line("jinryo01", "15100001", "1", 10000)       ' covered: 30% outpatient share
                Line("jinryo01", "15100001", "2", 2000)        ' 비급여
                Line("jinryo01", "15100001", "5", 900)         ' deleted, not billed
                Line("jinryo01", "15100001", "1", 5000, "1")   ' cancelled
                Visit("jinryo01", "01", "15100002", "20250812", "1")
                ' jr_weibgu 1 makes the second visit an inpatient one.
                Exec("UPDATE jinryo01.jr202508 SET jr_weibgu = '1' WHERE jr_chart = '15100002'")
                Line("jinryo01", "15100002", "1", 20000)       ' inpatient: 20% share
                Visit("hjinryo02", "02", "15100004", "20250812", "2")
                Line("hjinryo02", "15100004", "3", 1000)       ' 100/100, all the patient's

                Dim f = Open(main, "00")
                ' chkJinryo asks for the 진료 half, billed from the order lines.
                f.chkJinryo.Checked = True
                main.btn_mSearch.PerformClick()

                Dim col = Function(c As Integer) Enumerable.Range(0, 11).Select(Function(r) Cell(f, r, c)).ToArray()
                ' For 양방, 총금액 32,000 is 10,000 + 2,000 + 20,000. 수진자총액 9,000 is 3,000 (30% of
                ' 10,000) + 2,000 + 4,000 (20% of 20,000). 청구액 23,000 is 7,000 + 16,000. The 외래
                ' rows are 12,000/7,000/3,000 and the 입원 rows 20,000/16,000/4,000.
                Assert.Equal({"32,000", "9,000", "23,000", "7,000", "2,000", "12,000", "7,000", "3,000", "20,000", "16,000", "4,000"}, col(2))
                ' For 한방, the 1,000 100/100 line is wholly the patient's, so 청구액, 비급여 and the 입원
                ' rows stay empty.
                Assert.Equal({"1,000", "1,000", "", "1,000", "", "1,000", "", "1,000", "", "", ""}, col(1))
                ' The both-units column adds the two: 33,000 = 32,000 + 1,000, 10,000 = 9,000 +
                ' 1,000, and 청구액 stays 23,000.
                Assert.Equal({"33,000", "10,000", "23,000"}, col(0).Take(3).ToArray())
                Assert.Equal("총금액", f.spr_main.Sheets(0).RowHeader.Cells(0, 1).Text)
            Finally
                Clean()
                main.Close()
            End Try
        End Sub
    End Class
End Namespace
