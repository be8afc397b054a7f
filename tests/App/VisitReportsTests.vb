' Drives three report screens of the main program end to end: each test starts the main window,
' inserts July 2025 rows under chart numbers in the 141000xx range, opens one report by its
' program code, presses the window's buttons and checks spread cells, the printed PDF count, the
' saved Excel text or the messages shown. Open fixes the order of these steps. InsertRows always
' clears the range first through DeleteRows, which every test also runs in its Finally block
' before closing the window. Because the rows and the connection myCon are shared, the tests rely
' on running one at a time.
Imports System.IO
Imports Xunit
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' 외래진료현황 (+한방), 시설기호별통계 (+한방) and 정신현황조사표 through the main window: the menu
    ''' button, 조회, 출력 and 엑셀, on visits of 2025-07 and charts 141000xx that each test inserts.
    ''' </summary>
    Public Class VisitReportsTests
        ''' <summary>
        ''' Appended to each chart column in DeleteRows to form a BETWEEN clause; every chart this
        ''' class inserts, 14100001 to 14100010, falls inside it, so one constant covers the cleanup
        ''' of them all.
        ''' </summary>
        Private Const Charts As String = "BETWEEN '14100001' AND '14100099'"

        ''' <summary>Patients, receptions, payments, visits of both units, facilities and one admission.</summary>
        Private Shared Sub InsertRows()
            ' Clearing first means a run that stopped before its Finally cannot leave rows that
            ' would double the counts asserted below.
            DeleteRows()
            ' The encrypted values are concatenated into the SQL without added quotes, exactly as
            ' Encryptsql returns them; j4 is used for 14100006 in both wj and it, and j1 is reused
            ' for the admitted chart 14100010.
            Dim j1 = Encryptsql("8501011234567"), j2 = Encryptsql("7003031234567"), j3 = Encryptsql("6004042345678"), j4 = Encryptsql("5005051234567")
            ' The statements run one at a time in this order; together they cover units '01' and
            ' '02', facilities H14B-01 and H14B-02 linked through bh_okymd, one admission ended on
            ' 07-10 and one still open, and a js row with code F200 for the survey.
            For Each s In {
                "INSERT INTO wj (wj_chart, wj_suname, wj_jumin, wj_enctype) VALUES ('14100001','가환자'," & j1 & ",'Y'), ('14100004','라환자'," & j2 & ",'Y'), ('14100005','마환자'," & j3 & ",'Y'), ('14100006','바환자'," & j4 & ",'Y')",
                "INSERT INTO jd (jd_saup,jd_chart,jd_yuhyung,jd_jinchal,jd_ymd,jd_time,jd_check) VALUES ('01','14100001','04','01','20250701','0900','0'), ('01','14100002','05','02','20250702','1000','1'), ('01','14100003','04','01','20250702','1100','4'), ('02','14100005','04','11','20250703','0930','0')",
                "INSERT INTO sd (sd_saup,sd_weibgu,sd_chart,sd_yuhyung,sd_jinchal,sd_ymd) VALUES ('01','2','14100002','05','02','20250702')",
                "INSERT INTO sn2025 (sn_saup,sn_weibgu,sn_chart,sn_yuhyung,sn_jinchal,sn_ymd,sn_time,sn_sunapgu,sn_etc6) VALUES ('01','2','14100001','04','01','20250701','0915','1','0')",
                "INSERT INTO jinryo01.jr202507 (jr_saup,jr_weibgu,jr_chart,jr_yuhyung,jr_jinchal,jr_ymd,jr_dd,jr_chojae,jr_time,jr_dc) VALUES ('01','2','14100001','04','01','20250701','01','1','0910','0'), ('01','2','14100001','04','01','20250703','03','3','0910','0'), ('01','2','14100004','04','01','20250704','04','3','1400','0')",
                "INSERT INTO hjinryo02.jr202507 (jr_saup,jr_weibgu,jr_chart,jr_yuhyung,jr_jinchal,jr_ymd,jr_dd,jr_chojae,jr_time,jr_dc) VALUES ('02','2','14100005','04','11','20250703','03','1','0940','0')",
                "INSERT INTO bo (bo_kiho,bo_myung,bo_juso,bo_etc1) VALUES ('H14B-01','가요양원','서울 가구','0'), ('H14B-02','나요양원','부산 나구','1')",
                "INSERT INTO bh (bh_chart,bh_yuhyung,bh_chymd,bh_okymd) VALUES ('14100001','04','20250101','H14B-01'), ('14100002','05','20250101',''), ('14100004','04','20250101','H14B-02'), ('14100005','04','20250101','H14B-01'), ('14100006','05','20250101','H14B-02')",
                "INSERT INTO it (it_saup,it_chart,it_ibymd,it_teymd,it_gubun,it_jinchal,it_suname,it_jumin,it_enctype,it_fymd,it_etc3) VALUES ('01','14100006','20250705','20250710','2','01','바환자'," & j4 & ",'Y','20250705','01'), ('01','14100010','20250703','','1','02','정환자'," & j1 & ",'Y','20250703','01')",
                "INSERT INTO ich (ch_saup,ch_chart,ch_ibymd,ch_startymd,ch_endymd,ch_yuhyung,ch_kwamok,ch_jabo,ch_gubun,ch_etc2) VALUES ('01','14100010','20250703','20250703','','04','03','0','1','')",
                "INSERT INTO jinryo01.js202507 (js_saup,js_weibgu,js_chart,js_yuhyung,js_jinchal,js_ymd,js_dd,js_dup,js_skcode) VALUES ('01','1','14100010','04','02','20250703','03',1,'F200')"}
                My_EXECUTE(myCon, s, "cs2002")
            Next
        End Sub

        ''' <summary>
        ''' Deletes by chart range in each table, by the H14B- prefix for facilities and by code Z9
        ''' for the doctor that MentalSurveyDoctorListFollowsTheChosenDates inserts, so that test is
        ''' cleaned up here even though it never calls InsertRows.
        ''' </summary>
        Private Shared Sub DeleteRows()
            For Each s In {"DELETE FROM jd WHERE jd_chart " & Charts, "DELETE FROM sd WHERE sd_chart " & Charts,
                           "DELETE FROM sn2025 WHERE sn_chart " & Charts, "DELETE FROM wj WHERE wj_chart " & Charts,
                           "DELETE FROM bh WHERE bh_chart " & Charts, "DELETE FROM it WHERE it_chart " & Charts,
                           "DELETE FROM ich WHERE ch_chart " & Charts, "DELETE FROM bo WHERE bo_kiho LIKE 'H14B-%'",
                           "DELETE FROM doctor WHERE doctor_code = 'Z9'",
                           "DELETE FROM jinryo01.jr202507 WHERE jr_chart " & Charts, "DELETE FROM hjinryo02.jr202507 WHERE jr_chart " & Charts,
                           "DELETE FROM jinryo01.js202507 WHERE js_chart " & Charts}
                My_EXECUTE(myCon, s, "cs2002")
            Next
        End Sub

        ''' <summary>Starts the program with the rows in place, opens the report and sets July 2025.</summary>
        Private Shared Function Open(Of T As Form)(proCode As String, ByRef frm As T) As lanraLio.frmStatMain
            ' InsertRows runs after the main window starts but before OpenReport, so whatever the
            ' report loads when it opens already finds the test rows; the form comes back through
            ' ByRef because the return value is the main window whose buttons the tests press.
            Dim main = Ui.StartMain()
            InsertRows()
            Ui.OpenReport(main, proCode, New Date(2025, 7, 1), New Date(2025, 7, 31))
            frm = ReportForm(Of T)(main)
            Return main
        End Function

        Private Shared Function Cell(sheet As FarPoint.Win.Spread.SheetView, r As Integer, c As Integer) As String
            ' Concatenating with "" turns an empty cell's Nothing into "", so blank cells compare
            ' equal to "" in the assertions, as in the fifth column of the 보험 row.
            Return CStr(sheet.Cells(r, c).Value & "")
        End Function

        Private Shared Function Col(sheet As FarPoint.Win.Spread.SheetView, name As String) As Integer
            ' Looking columns up by name keeps the list assertions independent of column order.
            Return sheet.Columns(name).Index
        End Function

        <Fact>
        Public Sub OutpatientCountsAndListSearchPrintAndExcel()
            Dim frm As lanraLio.frmTongWeJin = Nothing
            Dim main = Open("J0J2000008", frm)
            Try
                main.btn_mSearch.PerformClick()
                ' Sheet 0 holds the counts: row 0 is 보험, row 1 급여 and row 6 the 계 row.
                Dim counts = frm.sprList.Sheets(0)
                ' 보험: receptions 1 (check '0'), treated without reception 2, payment 1, first visit 1,
                ' chojae '3' twice; 급여: one reception (check '1') waiting for payment; 계 the sums.
                Assert.Equal({"1", "1", "2", "1", "", "1", "2"}, Enumerable.Range(0, 7).Select(Function(c) Cell(counts, 0, c)))
                Assert.Equal({"1", "", "", "", "1"}, Enumerable.Range(0, 5).Select(Function(c) Cell(counts, 1, c)))
                ' The 계 row is the column sum of rows 0 and 1 over the first five columns: 1+1=2,
                ' 1+0=1, 2+0=2, 1+0=1 and 0+1=1, blanks counting as zero.
                Assert.Equal({"2", "1", "2", "1", "1"}, Enumerable.Range(0, 5).Select(Function(c) Cell(counts, 6, c)))
                Ui.Choice = 0   ' 화면출력
                Assert.Equal(1, PrintedPdfs(Sub() main.btn_mPrint.PerformClick()).Length)

                ' 조회 is pressed again with sheet 1 active so that it fills the visit list instead
                ' of the counts.
                frm.sprList.ActiveSheetIndex = 1
                main.btn_mSearch.PerformClick()
                Dim list = frm.sprList.Sheets(1)
                ' Four visit rows ordered by date, 07-01 to 07-04 with 14100001 twice, followed by
                ' one summary row.
                Assert.Equal(5, list.RowCount)
                Assert.Equal({"14100001", "14100002", "14100001", "14100004"}, Enumerable.Range(0, 4).Select(Function(r) Cell(list, r, Col(list, "차트번호"))))
                Assert.Equal("라환자", Cell(list, 3, Col(list, "수진자명")))
                ' In the summary row the time columns hold counts, not times: 진료시간 3 matches the
                ' three jinryo01.jr202507 rows and 수납시간 1 the single sn2025 row.
                Assert.Equal({"2", "1", "3"}, {"접수시간", "수납시간", "진료시간"}.Select(Function(n) Cell(list, 4, Col(list, n))))
                Dim xls = Path.Combine(Path.GetTempPath(), "h14b-wejin.xls")
                SavesAs(xls, Sub() main.btn_mExcel.PerformClick())
                ' The saved file is read back to check that a patient name from the list reached
                ' the workbook.
                Assert.Contains("라환자", ExcelTexts(xls, 1))
                Assert.Contains("엑셀 파일로 저장 되었습니다.", Ui.Messages)
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub OutpatientHanbangReadsTheHanbangUnitsVisits()
            Dim frm As lanraLio.frmTongWeJin = Nothing
            Dim main = Open("J0J2000026", frm)
            Try
                ' Opening this program code is expected to preselect unit '02', so the list reads
                ' the visit inserted into hjinryo02.jr202507.
                Assert.Equal("02", main.com_saup.SelectedValue)
                frm.sprList.ActiveSheetIndex = 1
                main.btn_mSearch.PerformClick()
                Dim list = frm.sprList.Sheets(1)
                Assert.Equal("14100005", Cell(list, 0, Col(list, "차트번호")))
                Assert.Equal("11 박한방", Cell(list, 0, Col(list, "진료실")))
                ' The stored jr_time '0940' is shown with a colon as 09:40.
                Assert.Equal("09:40", Cell(list, 0, Col(list, "진료시간")))
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub OutpatientPrintAndExcelBeforeSearchSayNoData()
            Dim frm As lanraLio.frmTongWeJin = Nothing
            Dim main = Open("J0J2000008", frm)
            Try
                Ui.Choice = 0   ' 화면출력
                ' No 조회 precedes these clicks, so each button is expected to report that there is
                ' nothing to output, print first and then Excel, in the order asserted.
                main.btn_mPrint.PerformClick()
                main.btn_mExcel.PerformClick()
                Assert.Equal({"출력할 자료가 없습니다. 조회 후 출력해 주세요!!", "저장할 자료가 없습니다. 조회 후 저장해 주세요!!"}, Ui.Messages)
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub FacilityListSearchPrintAndExcel()
            Dim frm As lanraLio.frmTongCenter = Nothing
            Dim main = Open("J0J2000009", frm)
            Try
                main.btn_mSearch.PerformClick()
                Dim sh = frm.sprList.Sheets(0)
                ' H14B-01: 14100001 on two days; H14B-02: 14100004 one day, 14100006 admitted 07-05..07-10.
                Assert.Equal({"H14B-01", "가요양원", "14100001", "2"}, {"시설기호", "명칭", "차트번호", "일수"}.Select(Function(n) Cell(sh, 0, Col(sh, n))))
                Assert.Equal({"14100004", "외래", "1"}, {"차트번호", "입원/외래", "일수"}.Select(Function(n) Cell(sh, 2, Col(sh, n))))
                Assert.Equal({"14100006", "입원", "6"}, {"차트번호", "입원/외래", "일수"}.Select(Function(n) Cell(sh, 3, Col(sh, n))))
                ' Row 1, not asserted, is H14B-01's subtotal; row 4 is H14B-02's, where 차트번호 holds
                ' the patient count 2 and 일수 1+6=7, the admission 07-05 to 07-10 counting both
                ' ends.
                Assert.Equal({"2", "7"}, {"차트번호", "일수"}.Select(Function(n) Cell(sh, 4, Col(sh, n))))
                ' The total row: 3 patients and 2+1+6=9 days; 14100005 belongs to unit '02' and
                ' 14100002 has an empty facility code, so neither appears.
                Assert.Equal({"3", "9"}, {"차트번호", "일수"}.Select(Function(n) Cell(sh, 5, Col(sh, n))))
                Assert.Equal(1, PrintedPdfs(Sub() main.btn_mPrint.PerformClick()).Length)
                Dim xls = Path.Combine(Path.GetTempPath(), "h14b-center.xls")
                SavesAs(xls, Sub() main.btn_mExcel.PerformClick())
                Assert.Contains("H14B-02", ExcelTexts(xls))
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub FacilityListOfTheHanbangUnitAndOfLicensedFacilities()
            Dim frm As lanraLio.frmTongCenter = Nothing
            Dim main = Open("J0J2000027", frm)
            Try
                main.btn_mSearch.PerformClick()
                Dim sh = frm.sprList.Sheets(0)
                ' In unit '02' only 14100005's visit on 07-03 appears, giving one 외래 day at
                ' H14B-01; row 2 is the total with one patient.
                Assert.Equal({"H14B-01", "14100005", "외래", "1"}, {"시설기호", "차트번호", "입원/외래", "일수"}.Select(Function(n) Cell(sh, 0, Col(sh, n))))
                Assert.Equal("1", Cell(sh, 2, Col(sh, "차트번호")))

                ' sh still refers to the same SheetView, so the second search is expected to
                ' refill it in place.
                main.com_saup.SelectedValue = "01"
                frm.Opt_Inga.Checked = True
                main.btn_mSearch.PerformClick()
                ' With Opt_Inga checked only H14B-01, inserted with bo_etc1 '0', remains: one
                ' patient row, its subtotal and the total; H14B-02, with bo_etc1 '1', drops out
                ' along with 14100004 and 14100006.
                Assert.Equal(3, sh.RowCount)
                Assert.Equal({"14100001", "2"}, {"차트번호", "일수"}.Select(Function(n) Cell(sh, 0, Col(sh, n))))
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub FacilityPrintWithNoRowsSaysSo()
            Dim frm As lanraLio.frmTongCenter = Nothing
            Dim main = Open("J0J2000009", frm)
            Try
                ' A start of 07-20 is past every inserted visit (07-01 to 07-04) and past the
                ' admission that ends on 07-10, so 조회 finds no rows and 출력 is expected to give the
                ' no-data message.
                main.dt_sYmd.Value = New Date(2025, 7, 20)
                main.btn_mSearch.PerformClick()
                main.btn_mPrint.PerformClick()
                ' DoEvents processes pending window messages before the collected messages are
                ' checked.
                Application.DoEvents()
                Assert.Equal({"인쇄할 데이터가 존재하지 않습니다.!!"}, Ui.Messages)
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub MentalSurveySearchPrintAndExcel()
            Dim frm As lanraLio.frmTongMind = Nothing
            Dim main = Open("J0J2000010", frm)
            Try
                main.btn_mSearch.PerformClick()
                ' Survey cells are addressed by fixed row and column, so any change to the survey
                ' grid's layout must move these coordinates too.
                Dim sh = frm.sprList.Sheets(0)
                ' 14100010: male, 40, 건강보험, F200, in since 07-03 (under a month), admission type '01'.
                ' 14100006 has no segment in ich and is left out.
                Assert.Equal("1", Cell(sh, 0, 3))  ' 남자
                Assert.Equal("", Cell(sh, 1, 3))   ' 여자
                Assert.Equal("1", Cell(sh, 3, 3))  ' 동의입원
                Assert.Equal("1", Cell(sh, 9, 3))  ' 건강보험
                Assert.Equal("1", Cell(sh, 1, 9))  ' 40~49세
                Assert.Equal("1", Cell(sh, 3, 5))  ' 정신분열증
                Assert.Equal("1", Cell(sh, 5, 5))  ' 1개월미만
                Assert.Equal("1", Cell(sh, 6, 11)) ' 입원한 환자누계
                Assert.Equal(1, PrintedPdfs(Sub() main.btn_mPrint.PerformClick()).Length)
                Dim xls = Path.Combine(Path.GetTempPath(), "h14b-mind.xls")
                SavesAs(xls, Sub() main.btn_mExcel.PerformClick())
                Assert.Contains("정신분열증", ExcelTexts(xls))
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub MentalSurveyDoctorListFollowsTheChosenDates()
            Dim frm As lanraLio.frmTongMind = Nothing
            Dim main = Ui.StartMain()
            Try
                ' A psychiatrist who left in August 2025: not listed today, listed for July 2025.
                My_EXECUTE(myCon, "INSERT INTO doctor (doctor_code, doctor_ymd, doctor_jungji, doctor_myung, doctor_kwamok, doctor_saup, doctor_kind, doctor_meonheo) VALUES ('Z9', '20250101', '20250801', '전정신', '03', '01', '1', '10099')", "cs2002")
                ' OpenReport is called here without the July dates, so the doctor list is first
                ' checked under whatever period the window starts with.
                Ui.OpenReport(main, "J0J2000010")
                frm = ReportForm(Of lanraLio.frmTongMind)(main)
                ' items is a function so each call reads the combo box's current entries after any
                ' reload.
                Dim items = Function() frm.com_Jinchal.Items.Cast(Of Object).Select(Function(i) CStr(i.Value)).ToList()
                Assert.DoesNotContain("Z9 전정신", items())
                main.dt_sYmd.Value = New Date(2025, 7, 1)
                main.dt_eYmd.Value = New Date(2025, 7, 31)
                ' The list is checked again only after OnDropDown is raised, the event on which
                ' the combo is expected to reload for the new period, with 00 전체 as its first
                ' entry.
                Raise(frm.com_Jinchal, "OnDropDown", EventArgs.Empty)
                Assert.Equal("00 전체", items()(0))
                Assert.Contains("Z9 전정신", items())
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub MentalSurveyChecksTheRangeAndEmptyPeriods()
            Dim frm As lanraLio.frmTongMind = Nothing
            Dim main = Open("J0J2000010", frm)
            Try
                ' A start of 08-01 after the end of 07-31 is expected to be refused with the first
                ' message; the 1999 period is valid but has no one admitted, which gives the
                ' second.
                main.dt_sYmd.Value = New Date(2025, 8, 1)
                main.btn_mSearch.PerformClick()
                main.dt_sYmd.Value = New Date(1999, 1, 1)
                main.dt_eYmd.Value = New Date(1999, 1, 31)
                main.btn_mSearch.PerformClick()
                Application.DoEvents()
                Assert.Equal({"시작일자가 종료일자보다 앞날짜여야 합니다.!!!!", " 해당하는 기간에 입원중인 환자가 없습니다.!!"}, Ui.Messages)
            Finally
                DeleteRows()
                main.Close()
            End Try
        End Sub
    End Class
End Namespace
