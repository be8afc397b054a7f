Imports System.IO
Imports Xunit
Imports pelnodexModCommon.modCommon

Namespace App
    ''' <summary>
    ''' 청구상병별/청구행위별/청구과목별통계 (frmTongCSK, frmTongCSA, frmTongKwamok with frmTongDetail) and
    ''' their 한방 twins, on claims of 2025-02 (EDI, claim kind b, batch 0) for charts 12000001-12000004:
    ''' unit 01 outpatients 가환자 (J00 main, K21 sub) and 나환자 (J00), inpatient 다환자 (W9912, no name),
    ''' unit 02 (한방) outpatient 라환자 (U200).
    ''' </summary>
    Public Class ClaimReportTests
        ''' <summary>
        ''' Scratch folder for the PDF and Excel files of these tests. PrintTo creates it before
        ''' each print, so it need not exist beforehand.
        ''' </summary>
        Private Const Dir As String = "/tmp/h12-test"

        ''' <summary>
        ''' Clean runs at the start of Seed and again in every test's Finally. Rows left by an
        ''' aborted run therefore cannot double the counts the assertions trace. For each of the
        ''' four claim databases, add_claim is called with the 'eb0202502' suffix before the DELETEs
        ''' on the gi, gn and gs tables that carry that suffix.
        ''' </summary>
        Private Shared Sub Clean()
            For Each db In {"chung01", "gchung01", "hchung02", "hgchung02"}
                Exec("CALL cs2002.add_claim(@p0, 'eb0202502')", db)
                For Each t In {"gi", "gn", "gs"}
                    ' The table name is built as db.<t>eb0202502 and its chart column as
                    ' <t>_chart. LIKE '120000%' matches charts 12000001 to 12000004, and any other
                    ' chart with that prefix.
                    Exec("DELETE FROM " & db & "." & t & "eb0202502 WHERE " & t & "_chart LIKE '120000%'")
                Next
            Next
            Exec("DELETE FROM jinryo01.jr202502 WHERE jr_chart LIKE '120000%'")
            Exec("DELETE FROM hjinryo02.jr202502 WHERE jr_chart LIKE '120000%'")
            Exec("DELETE FROM cs2002.wj WHERE wj_chart LIKE '120000%'")
            ' Removes every batch row of 202502, not just the three that Seed inserts.
            Exec("DELETE FROM cs2002.chasulist WHERE cl_ym = '202502'")
            ' Removes the 15% surcharge row that the act-report test inserts, so the next run
            ' starts without it.
            Exec("DELETE FROM cs2002.jk WHERE jk_code = 'ZZZ91001' AND jk_ymd = '20250101'")
        End Sub

        ''' <summary>
        ''' Writes one claim header and its patient. The resident number is stored as
        ''' HEX(AES_ENCRYPT(jumin, EncKey)). For an inpatient (weibgu "1"), gi_ibymd and gi_chymd
        ''' both take inymd and gi_teymd is 20250210; outpatients get empty strings. gi_etc18 is
        ''' fixed at '01', and the department report's doctor grouping reads it for inpatients.
        ''' </summary>
        Private Shared Sub Claim(db As String, saup As String, weibgu As String, chart As String, name As String, jumin As String, inymd As String, dup As Integer,
                                 naewonil As String, ilsu As Integer, chong As Double, chung As Double, bon As Double, Optional week As String = "")
            Exec("INSERT INTO " & db & ".gieb0202502 (gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_inymd, gi_dup, gi_suname, gi_jumin, gi_enctype, gi_naewonil, " &
                "gi_ibymd, gi_chymd, gi_teymd, gi_ilsu, gi_chong, gi_chung, gi_bon, gi_etc18, gi_week) VALUES (@p0, @p1, @p2, '04', @p3, @p4, @p5, " &
                "HEX(AES_ENCRYPT(@p6, @p7)), 'Y', @p8, @p9, @p9, @p10, @p11, @p12, @p13, @p14, '01', @p15)",
                saup, weibgu, chart, inymd, dup, name, jumin, EncKey, naewonil, If(weibgu = "1", inymd, ""), If(weibgu = "1", "20250210", ""), ilsu, chong, chung, bon, week)
            ' INSERT IGNORE lets a second claim of the same chart reuse the first patient row
            ' instead of failing. The tel '02-000-0000' is what the diagnosis list shows.
            Exec("INSERT IGNORE INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_enctype, wj_juso, wj_tel) VALUES (@p0, @p1, HEX(AES_ENCRYPT(@p2, @p3)), 'Y', '서울', '02-000-0000')",
                chart, name, jumin, EncKey)
        End Sub

        Private Shared Sub Diag(db As String, saup As String, weibgu As String, chart As String, inymd As String, gidup As Integer, dup As Integer, code As String, main As String, kwamok As String, name As String, Optional week As String = "")
            Exec("INSERT INTO " & db & ".gseb0202502 (gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_inymd, gs_gidup, gs_dup, gs_skcode, gs_skgubun, gs_ymd, gs_kwamok, gs_etc3, gs_week) " &
                "VALUES (@p0, @p1, @p2, '04', @p3, @p4, @p5, @p6, @p7, @p3, @p8, @p9, @p10)", saup, weibgu, chart, inymd, gidup, dup, code, main, kwamok, name, week)
        End Sub

        ''' <summary>
        ''' Writes one order line. code fills both gn_yscode and gn_ycode. hang is the fee category
        ''' in gn_etc1, and the act report groups by it (01 진찰, 02 입원, 03 투약, 04 시술). qty and days
        ''' go to gn_ilto and gn_chongto, whose product is the report's 투여량.
        ''' </summary>
        Private Shared Sub Line(db As String, saup As String, weibgu As String, chart As String, inymd As String, gidup As Integer, code As String, name As String, hang As String,
                                qty As Double, days As Double, danga As Double, kumak1 As Double, kumak2 As Double, gasan As String)
            Exec("INSERT INTO " & db & ".gneb0202502 (gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_gidup, gn_inymd, gn_symd, gn_yscode, gn_ycode, gn_myung, gn_etc1, gn_etc2, " &
                "gn_yakgu, gn_gasangu, gn_ilto, gn_chongto, gn_danga, gn_kumak1, gn_kumak2) VALUES (@p0, @p1, @p2, '04', @p3, @p4, @p4, @p5, @p5, @p6, @p7, '01', '1', @p8, @p9, @p10, @p11, @p12, @p13)",
                saup, weibgu, chart, gidup, inymd, code, name, hang, gasan, qty, days, danga, kumak1, kumak2)
        End Sub

        ''' <summary>The claims, visits and batches of the range (see the class summary).</summary>
        Private Shared Sub Seed()
            ' Clears first, so a leftover run cannot add to the sums traced in the tests.
            Clean()
            ' The amounts behind the unit-01 reports. 가환자 has 2 days at 30,000 and 나환자 1 day at
            ' 10,000. Their J00 row gives 2 claims, 40,000, 20,000 per claim, 3 days and 40,000/3
            ' = 13,333.
            Claim("gchung01", "01", "2", "12000001", "가환자", "9001011234567", "20250205", 1, "0000100001", 2, 30000, 21000, 9000)
            Claim("gchung01", "01", "2", "12000002", "나환자", "8505052234567", "20250210", 2, "0000000001", 1, 10000, 10000, 0)
            ' The inpatient has 10 days at 500,000. It fills the 내과 입원 row of the department
            ' report, and its empty diagnosis name shows as 미 등 록 상 병.
            Claim("chung01", "01", "1", "12000003", "다환자", "7007071234567", "20250201", 1, "", 10, 500000, 400000, 100000)
            Claim("hgchung02", "02", "2", "12000004", "라환자", "6006061234567", "20250212", 1, "000000000001", 1, 20000, 14000, 6000)
            Diag("gchung01", "01", "2", "12000001", "20250205", 1, 1, "J00", "1", "01", "급성비인두염")
            ' K21 is a sub-diagnosis (skgubun 2). The default diagnosis report leaves it out,
            ' which is why it shows 3 rows: J00, W9912 and the total.
            Diag("gchung01", "01", "2", "12000001", "20250205", 1, 2, "K21", "2", "01", "위식도역류병")
            ' 나환자's kwamok 03 puts that claim under 정신건강의학과, apart from the 내과 claims of kwamok
            ' 01.
            Diag("gchung01", "01", "2", "12000002", "20250210", 2, 1, "J00", "1", "03", "급성비인두염")
            Diag("chung01", "01", "1", "12000003", "20250201", 1, 1, "W9912", "1", "01", "")
            Diag("hgchung02", "02", "2", "12000004", "20250212", 1, 1, "U200", "1", "80", "한방상병")
            Line("gchung01", "01", "2", "12000001", "20250205", 1, "AA154", "초진진찰료", "01", 1, 1, 17000, 17000, 0, "")
            Line("gchung01", "01", "2", "12000001", "20250205", 1, "645301230", "타이레놀", "03", 3, 2, 100, 600, 0, "")
            Line("gchung01", "01", "2", "12000002", "20250210", 2, "AA254", "재진진찰료", "01", 1, 1, 12000, 12000, 0, "")
            ' gasangu "2" marks this 300,000 line for the 종별가산 surcharge. The other lines pass ""
            ' and never get it.
            Line("chung01", "01", "1", "12000003", "20250201", 1, "AB200", "입원료", "02", 1, 10, 30000, 0, 300000, "2")
            Line("hgchung02", "02", "2", "12000004", "20250212", 1, "40011", "침술", "04", 1, 1, 5000, 5000, 0, "")
            ' Outpatient doctors: 가환자 on the 5th with 01 김내과, 나환자 on the 10th with 02 이정신.
            Exec("INSERT INTO jinryo01.jr202502 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dd, jr_chojae) VALUES " &
                "('01', '2', '12000001', '04', '01', '20250205', '05', '1'), ('01', '2', '12000002', '04', '02', '20250210', '10', '2')")
            ' The 한방 unit's own visit table. jinchal 11 is kept apart from unit 01's doctors 01
            ' and 02.
            Exec("INSERT INTO hjinryo02.jr202502 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dd, jr_chojae) VALUES ('02', '2', '12000004', '04', '11', '20250212', '12', '1')")
            ' Two batches for unit 01 (inpatient and outpatient) and one for unit 02. The
            ' department report lists two batch rows for unit 01, and the 한방 twin ticks a single
            ' row.
            Exec("INSERT INTO cs2002.chasulist (cl_yh, cl_saup, cl_sde, cl_ym, cl_weibgu, cl_gubun, cl_chasu, cl_yuhyung, cl_week, cl_dc) VALUES " &
                "('0', '01', 'e', '202502', '1', 'b', '0', '04', '0', '0'), ('0', '01', 'e', '202502', '2', 'b', '0', '04', '0', '0'), ('1', '02', 'e', '202502', '2', 'b', '0', '04', '0', '0')")
        End Sub

        ''' <summary>The menu button of the report, then the month 2025-02 as the period; returns the form in the new tab.</summary>
        Private Shared Function Open(Of T As Form)(main As lanraLio.frmStatMain, proCode As String) As T
            ' Always February 2025, the month of every claim Seed writes.
            Ui.OpenReport(main, proCode, New Date(2025, 2, 1), New Date(2025, 2, 28))
            Return ReportForm(Of T)(main)
        End Function

        ''' <summary>출력 with the sheet's print sent to a PDF file instead of the printer.</summary>
        Private Shared Sub PrintTo(main As lanraLio.frmStatMain, sheet As FarPoint.Win.Spread.SheetView, file As String)
            Directory.CreateDirectory(Dir)
            ' Deletes an older file first, so the size check cannot pass on a stale PDF.
            If IO.File.Exists(file) Then IO.File.Delete(file)
            sheet.PrintInfo.PrintToPdf = True
            sheet.PrintInfo.PdfFileName = file
            main.btn_mPrint.PerformClick()
            ' More than 1000 bytes is taken as evidence that a page with content was written.
            Assert.True(New FileInfo(file).Length > 1000)
        End Sub

        <Fact>
        Public Sub DiagnosisReportCountsMainDiagnosesAndPrintsAndExports()
            ' The form is started before the Try, so the Finally can close it even when Seed or an
            ' assertion fails.
            Dim main = Ui.StartMain()
            Try
                Seed()
                Dim csk = Open(Of lanraLio.frmTongCSK)(main, "J0J1000002")
                main.btn_mSearch.PerformClick()
                Dim s = csk.sprList.Sheets(0)
                ' J00, W9912 and the total row. 라환자's U200 lives in unit 02's claim tables and is
                ' not read here.
                Assert.Equal(3, s.RowCount)
                Assert.Equal("J00|급성비인두염|2|40,000|20,000|3|13,333", RowText(s, 0, 6))
                Assert.Equal("W9912|미 등 록 상 병|1|500,000|500,000|10|50,000", RowText(s, 1, 6))
                ' Total row: 3 claims and 540,000, an average of 540,000/3 = 180,000, and 13 days
                ' (2+1+10), giving 540,000/13 = 41,538.
                Assert.Equal("3|540,000|180,000|13|41,538", RowText(s, 2, 6, 2))

                PrintTo(main, s, Dir & "/csk.pdf")
                ' The header's 출력일자 line in its own font (/f2), not in the 16pt title font kept before it.
                Dim page = PdfPages(Dir & "/csk.pdf")(0)
                ' The 기간: and 출력일자 labels must agree to one decimal place, as read from the first
                ' page.
                Assert.Equal(page("기간:"), page("출력일자"), 1)
                Dim xls = ExcelText(SavesAs(Dir & "/csk.xls", Sub() main.btn_mExcel.PerformClick()))
                Assert.Contains("급성비인두염|2|40,000|20,000|3|13,333", xls)
                Assert.Contains("540,000|180,000|13|41,538", xls)
            Finally
                main.Close()
                Clean()
            End Try
        End Sub

        <Fact>
        Public Sub DiagnosisReportChecksItsCodeListAndFiltersSubDiagnosesAndOutpatients()
            Dim main = Ui.StartMain()
            Try
                Seed()
                Dim csk = Open(Of lanraLio.frmTongCSK)(main, "J0J1000002")
                ' With 전체 unticked and no code in the list, the search stops with a message
                ' instead of listing.
                csk.chk_All.Checked = False
                main.btn_mSearch.PerformClick()
                Assert.Contains("조회할 상병을 선택하세요.!!", Ui.Messages)

                ' 가환자's second claim (week 2, same number, K21, 30,000 / 1 day) is counted once.
                Claim("gchung01", "01", "2", "12000001", "가환자", "9001011234567", "20250219", 1, "0000100001", 1, 30000, 21000, 9000, "2")
                Diag("gchung01", "01", "2", "12000001", "20250219", 1, 2, "K21", "2", "01", "위식도역류병", "2")
                csk.sprCode.Sheets(0).Cells(0, 0).Text = "K21"
                csk.opt_sSkcode.Checked = True
                ' Outpatients only, so 다환자 drops out. chk_List adds the patient columns to the
                ' row.
                main.opt_We.Checked = True
                csk.chk_List.Checked = True
                main.btn_mSearch.PerformClick()
                Dim s = csk.sprList.Sheets(0)
                Assert.Equal(2, s.RowCount)
                ' Two K21 claims: 30,000 + 30,000 = 60,000, an average of 30,000, and 2+1 = 3
                ' days, giving 20,000 per day. The resident number is shown masked after its
                ' seventh digit.
                Assert.Equal("K21|위식도역류병|2|60,000|30,000|3|20,000|12000001|04|가환자|900101-1******|02-000-0000", RowText(s, 0, 11))
            Finally
                main.Close()
                Clean()
            End Try
        End Sub

        <Fact>
        Public Sub ActReportSumsFeeCategoriesAndPrintsAndExports()
            Dim main = Ui.StartMain()
            Try
                Seed()
                Dim csa = Open(Of lanraLio.frmTongCSA)(main, "J0J1000003")
                main.btn_mSearch.PerformClick()
                Dim s = csa.sprList.Sheets(1)
                ' Three fee categories plus the total. Unit 02's 04 시술 line is not in unit 01's
                ' tables.
                Assert.Equal(4, s.RowCount)
                ' 진찰: AA154 1×1 plus AA254 1×1 = 2.00, for 2 people, and 17,000 + 12,000 = 29,000.
                Assert.Equal("01||진찰|2.00|2|29,000", RowText(s, 0, 6, 1))
                Assert.Equal("02||입원|10.00|1|300,000", RowText(s, 1, 6, 1))
                ' 투약: 3 per day over 2 days = 6.00, costing 600.
                Assert.Equal("03||투약|6.00|1|600", RowText(s, 2, 6, 1))
                ' Totals: 2+10+6 = 18.00, 2+1+1 = 4 people, and 29,000 + 300,000 + 600 = 329,600.
                Assert.Equal("18.00|4|329,600", String.Join("|", {4, 5, 6}.Select(Function(c) s.Cells(3, c).Text)))

                PrintTo(main, s, Dir & "/csa.pdf")
                Assert.Equal(2, PdfPages(Dir & "/csa.pdf").Count)      ' the hidden last columns take no page
                Dim xls = ExcelText(SavesAs(Dir & "/csa.xls", Sub() main.btn_mExcel.PerformClick()), 1)
                Assert.Contains("진찰|2.00|2|29,000", xls)
                Assert.Contains("18.00|4|329,600", xls)

                ' 투여량 keeps its header; column 5 is headed 인원수 by fee category, 단 가 by drug code (table and list).
                Dim heads = Function() s.Columns(4).Label & "|" & s.Columns(5).Label
                Assert.Equal("투여량|인원수", heads())
                csa.optPCode.Checked = True
                Assert.Equal("투여량|단 가", heads())
                csa.chkList.Checked = True
                Assert.Equal("투여량|단 가", heads())
            Finally
                main.Close()
                Clean()
            End Try
        End Sub

        <Fact>
        Public Sub ActReportFiltersByCategoryAndCodeAddsTheSurchargeAndChecksItsConditions()
            Dim main = Ui.StartMain()
            Try
                Seed()
                Dim csa = Open(Of lanraLio.frmTongCSA)(main, "J0J1000003")
                Dim s = csa.sprList.Sheets(1)
                ' With no category box ticked, the search stops with a message.
                csa.chkHang0_Y.Checked = False
                main.btn_mSearch.PerformClick()
                Assert.Contains("조회할 항코드를 선택하세요.!!", Ui.Messages)
                csa.chkHang1_Y.Checked = True
                main.btn_mSearch.PerformClick()
                ' Only the 진찰 row and the total remain.
                Assert.Equal(2, s.RowCount)
                Assert.Equal("01||진찰|2.00|2|29,000", RowText(s, 0, 6, 1))

                ' 종별가산: 15% (jk ZZZ91001) on the 입원료 line marked gn_gasangu 2.
                Exec("INSERT INTO cs2002.jk (jk_code, jk_ymd, jk_bodanga) VALUES ('ZZZ91001', '20250101', 15)")
                csa.chkHang0_Y.Checked = True
                csa.chkAddGasan.Checked = True
                main.btn_mSearch.PerformClick()
                Assert.Equal("02||입원|10.00|1|345,000", RowText(s, 1, 6, 1))

                ' The code option with an empty code list stops with a message. The surcharge is
                ' then switched off, so the AA154 check sees plain amounts.
                csa.optCode.Checked = True
                main.btn_mSearch.PerformClick()
                Assert.Contains("조회할 코드를 추가하세요.!!", Ui.Messages)
                csa.chkAddGasan.Checked = False
                csa.sprCode.Sheets(0).Cells(0, 0).Text = "AA154"
                main.btn_mSearch.PerformClick()
                Assert.Equal(2, s.RowCount)
                ' AA154 alone: 1×1 and 17,000. AA254 is left out because it is not listed.
                Assert.Equal("01||진찰|1.00|1|17,000", RowText(s, 0, 6, 1))

                ' A start of 2025-03-01 is later than the end of 2025-02-28.
                main.dt_sYmd.Value = New Date(2025, 3, 1)
                main.btn_mSearch.PerformClick()
                Assert.Contains("시작일자가 종료일자보다 큽니다.!!", Ui.Messages)
            Finally
                main.Close()
                Clean()
            End Try
        End Sub

        <Fact>
        Public Sub DepartmentReportSumsTheTickedBatchesByDepartmentAndDoctorAndListsPatients()
            Dim main = Ui.StartMain()
            Try
                Seed()
                Dim kwa = Open(Of lanraLio.frmTongKwamok)(main, "J0J1000004")
                main.btn_mSearch.PerformClick()
                ' Nothing ticked in the batch list stops the search.
                Assert.Contains("차수를 선택하세요.!!", Ui.Messages)

                Dim batches = kwa.sprChasu.Sheets(0)
                Assert.Equal(2, batches.RowCount)
                batches.Cells(0, 0).Value = True
                batches.Cells(1, 0).Value = True
                main.btn_mSearch.PerformClick()
                Dim s = kwa.sprList.Sheets(0)
                ' Six rows: 내과 입원, 내과 외래, the 내과 subtotal, 정신건강의학과 외래, its subtotal, and the grand
                ' total.
                Assert.Equal(6, s.RowCount)
                Assert.Equal("내과|보    험|입원|1|10|0|0|500,000|400,000|100,000", RowText(s, 0, 9))
                Assert.Equal("||외래|1|2|0|0|30,000|21,000|9,000", RowText(s, 1, 9))
                ' Subtotal: 1+1 claims, 10+2 days, and 500,000 + 30,000 = 530,000, 400,000 +
                ' 21,000 = 421,000, 100,000 + 9,000 = 109,000.
                Assert.Equal("|【소 계】||2|12|0|0|530,000|421,000|109,000", RowText(s, 2, 9))
                Assert.Equal("정신건강의학과|보    험|외래|1|1|0|0|10,000|10,000|0", RowText(s, 3, 9))
                ' Grand total: adds 나환자's 10,000, 10,000 and 0 to the 내과 subtotal.
                Assert.Equal("|【총합계】||3|13|0|0|540,000|431,000|109,000", RowText(s, 5, 9))

                ' By doctor: the inpatient's from gi_etc18, the outpatients' from their first visit day in jr.
                kwa.opt_Jinchal.Checked = True
                Assert.Equal("김내과|보    험|입원|1|10", RowText(s, 0, 4))
                Assert.Equal("이정신|보    험|외래|1|1", RowText(s, 3, 4))

                ' Row 0 is now 김내과, doctor 01, which covers both 다환자 (gi_etc18 01) and 가환자 (jr
                ' jinchal 01). The detail form lists both.
                DoubleClick(kwa.sprList, 0)
                Dim detail = DirectCast(Application.OpenForms("frmTongDetail"), lanraLio.frmTongDetail)
                Dim d = detail.sprList.Sheets(0)
                Assert.Equal(2, d.RowCount)
                Assert.Equal("12000001|04|가환자|외래|2025-02-05", RowText(d, 0, 4))
                ' The inpatient has no outpatient visit date, so that column is empty.
                Assert.Equal("12000003|04|다환자|입원|", RowText(d, 1, 4))
                detail.Close()

                PrintTo(main, s, Dir & "/kwa.pdf")
                Assert.Contains("이정신|보    험|외래|1|1|0|0|10,000|10,000|0", ExcelText(SavesAs(Dir & "/kwa.xls", Sub() main.btn_mExcel.PerformClick())))
            Finally
                main.Close()
                Clean()
            End Try
        End Sub

        <Fact>
        Public Sub HanbangTwinsReadTheOrientalUnitsClaims()
            Dim main = Ui.StartMain()
            Try
                Seed()
                ' Each 한방 twin is opened by its own code in a new tab of the same main form.
                Dim csk = Open(Of lanraLio.frmTongCSK)(main, "J0J1000008")
                main.btn_mSearch.PerformClick()
                Assert.Equal("U200|한방상병|1|20,000|20,000|1|20,000", RowText(csk.sprList.Sheets(0), 0, 6))

                Dim csa = Open(Of lanraLio.frmTongCSA)(main, "J0J1000009")
                main.btn_mSearch.PerformClick()
                Assert.Equal("04||시술|1.00|1|5,000", RowText(csa.sprList.Sheets(1), 0, 6, 1))

                Dim kwa = Open(Of lanraLio.frmTongKwamok)(main, "J0J1000010")
                ' Unit 02 has one batch, so only row 0 is ticked.
                kwa.sprChasu.Sheets(0).Cells(0, 0).Value = True
                main.btn_mSearch.PerformClick()
                ' kwamok 80 is shown as 한방내과, with 20,000 / 14,000 / 6,000 from 라환자's claim.
                Assert.Equal("한방내과|보    험|외래|1|1|0|0|20,000|14,000|6,000", RowText(kwa.sprList.Sheets(0), 0, 9))
            Finally
                main.Close()
                Clean()
            End Try
        End Sub
    End Class
End Namespace
