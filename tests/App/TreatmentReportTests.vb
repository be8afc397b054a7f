Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports Xunit

Namespace App
    ''' <summary>
    ''' 상병별통계, 약수가통계 and 특정약품소모대장 from their menu buttons, on visits of 2025-03 (charts
    ''' 13000001-13000099, codes T13…) that each test puts in and takes out again.
    ''' </summary>
    Public Class TreatmentReportTests
        Inherits CleanedUpAroundEachTest

        ' ---------------------------------------------------------------- 상병별통계

        <Fact>
        Public Sub Sangbyung_SearchPrintExcel()
            ' Opens 상병별통계 for unit 01 over March 2025 and searches without picking codes, so the
            ' form's all-codes choice is in force.
            Dim main = Open("J0J2000002", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSK)(main)

            main.btn_mSearch.PerformClick()

            ' One row per code and department, counted per visit; T13B2 twice in two departments.
            Assert.Equal({"T13A1|일삼감기|01,  내과|3", "T13B2|일삼두통|01,  내과|1", "T13B2|일삼두통|03,  정신건강의학과|1"}, Rows(f.sprList.Sheets(0), 4).Take(3))
            ' The grand total in row 3, column 3 is 3 + 1 + 1 = 5 visits. The unit 02 visit of
            ' 13000011 counts nowhere here.
            Assert.Equal("5", f.sprList.Sheets(0).Cells(3, 3).Text)
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            Assert.Contains("일삼두통", ExcelText(SavesAs(Scratch("sk.xls"), Sub() main.btn_mExcel.PerformClick())))

            ' One 유형 chosen (일반) filters too: 13000002's visit alone.
            OneType(main)
            ' OneType keeps only 유형 06, so only the visit of 13000002 remains: one T13A1 row and
            ' its total, two rows in all.
            Assert.Equal({"T13A1|일삼감기|01,  내과|1"}, Rows(f.sprList.Sheets(0), 4).Take(1))
            Assert.Equal(2, f.sprList.Sheets(0).RowCount)
            main.Close()
        End Sub

        <Fact>
        Public Sub SangbyungHanbang_CountsOnlyTheCodePickedInTheSearch()
            Dim main = Open("J0J2000020", "02")
            Dim f = ReportForm(Of lanraLio.frmTongSK)(main)
            ' With chk_All off, a code must be picked first. Seek opens the search from the input
            ' box's custom button and takes the first row found for "T13", which in the 한방 code
            ' list is T13H1.
            f.chk_All.Checked = False

            Seek(Sub() Click(f.txt_Input.ButtonCustom), "T13", 0)
            main.btn_mSearch.PerformClick()

            Assert.Equal("T13H1", f.sprCode.Sheets(0).Cells(0, 0).Text)
            ' Department 80 of the unit 02 visit shows as 한방내과, and only the picked code is
            ' counted.
            Assert.Equal({"T13H1|일삼한방상병|80,  한방내과|1"}, Rows(f.sprList.Sheets(0), 4).Take(1))
            main.Close()
        End Sub

        <Fact>
        Public Sub Sangbyung_MainDiagnosesAndPatientList()
            Dim main = Open("J0J2000002", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSK)(main)

            ' 주상병 drops the secondary T13B2 of 13000001.
            f.opt_mSkcode.Checked = True
            ' opt_mSkcode keeps only the js_dup 1 codes of each visit. The js_dup 2 T13B2 of
            ' 13000001 on the 3rd drops out, and T13B2 keeps only the department 03 visit.
            main.btn_mSearch.PerformClick()
            Assert.Equal({"T13A1|일삼감기|01,  내과|3", "T13B2|일삼두통|03,  정신건강의학과|1"}, Rows(f.sprList.Sheets(0), 4).Take(2))

            ' 리스트보기: one row per code and patient, with the visits and the address.
            f.chk_List.Checked = True
            ' chk_List re-renders the sheet without a new search. It shows one row per code and
            ' patient, with that patient's visit count and the wj_juso address.
            Dim sh = f.sprList.Sheets(0)
            Assert.Equal({"13000001|2|서울 일삼로 1", "13000002|1|서울 일삼로 2"},
                         Enumerable.Range(0, 2).Select(Function(r) sh.Cells(r, sh.Columns("차트번호").Index).Text & "|" &
                                                                    sh.Cells(r, sh.Columns("건수").Index).Text & "|" &
                                                                    sh.Cells(r, sh.Columns("주소").Index).Text))
            ' Row 3, column 3 holds 4, the visits left under main codes: three of T13A1 and one of
            ' T13B2.
            Assert.Equal("4", sh.Cells(3, 3).Text)
            main.Close()
        End Sub

        <Fact>
        Public Sub Sangbyung_NoCodeChosen_SaysSo()
            Dim main = Open("J0J2000002", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSK)(main)
            ' With chk_All off and no code picked, the search asks for a code and fills no rows.
            f.chk_All.Checked = False

            main.btn_mSearch.PerformClick()

            Assert.Contains("코드를 선택해 주세요", Ui.Messages)
            Assert.Equal(0, f.sprList.Sheets(0).RowCount)
            main.Close()
        End Sub

        ' ---------------------------------------------------------------- 약수가통계

        <Fact>
        Public Sub Yaksuga_SearchPrintExcel()
            Dim main = Open("J0J2000003", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSA)(main)
            ' optCode limits the search to chosen codes. The first code is picked through the
            ' search dialog, and the second is typed and confirmed with Enter.
            f.optCode.Checked = True
            f.optPCode.Checked = True

            Seek(Sub() Click(f.txtInput.ButtonCustom), "T13Y1", 0)
            f.txtInput.Text = "T13Y2"
            PressEnter(f.txtInput)
            main.btn_mSearch.PerformClick()

            ' Quantity = daily dose × days, summed over visits: 2×3 + 1×3 and 1×1.
            Assert.Equal({"T13Y1|Y13001|일삼정|원내||9.00|100.00|900.00", "T13Y2|Y13002|일삼처치|원내||1.00|5,000.00|5,000.00",
                          "|| 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶| | |10.00| |5,900.00"}, Rows(f.sprList.Sheets(1), 9, 1))
            ' Quantity is daily dose times days, summed over visits. T13Y1 is 2 × 3 + 1 × 3 = 9 at
            ' 100, giving 900, and T13Y2 is 1 × 1 at 5,000. The total row sums 10 and 5,900, and
            ' Excel sheet 1 carries that total.
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            Assert.Contains("5,900.00", ExcelText(SavesAs(Scratch("sa.xls"), Sub() main.btn_mExcel.PerformClick()), 1))
            ' A search that finds nothing leaves no rows: the file is still written.
            main.dt_sYmd.Value = #1/1/2025#
            ' The January search finds no lines for these charts. It leaves sheet 1 without rows,
            ' and Excel must still write a file.
            main.dt_eYmd.Value = #1/31/2025#
            main.btn_mSearch.PerformClick()
            Assert.True(File.Exists(SavesAs(Scratch("sa0.xls"), Sub() main.btn_mExcel.PerformClick())))
            main.Close()
        End Sub

        <Fact>
        Public Sub YaksugaHanbang_FavouriteGroupKeptAndPicked()
            Dim main = Open("J0J2000021", "02")
            Dim f = ReportForm(Of lanraLio.frmTongSA)(main)

            ' 즐겨찾기: a group T13F1 of one drug, kept for unit 02.
            f.btnFavorit.PerformClick()
            ' btnFavorit opens frmFavorit, which is found among the open forms. Saup is set on it
            ' directly to 02 before the code T13F1 is entered, named and given the drug T13H1.
            Dim fav = Application.OpenForms.OfType(Of lanraLio.frmFavorit)().First()
            fav.Saup = "02"
            fav.txtCode.Text = "T13F1"
            PressEnter(fav.txtCode)
            fav.txtMyung.Text = "일삼묶음"
            fav.txtInput.Text = "T13H1"
            PressEnter(fav.txtInput)
            fav.btnSave.PerformClick()
            ' Saving shows one confirmation, lists the group in MainSheet and stores the current
            ' user's ID as fv_user.
            Assert.Contains("저장되었습니다.", Ui.Messages)
            Assert.Equal({"T13F1|일삼묶음"}, Rows(fav.MainSheet, 2))
            Assert.Equal(lanraLio.modTong.CurrentUserRecord.ID, My_SELECT(myCon, "SELECT DISTINCT fv_user FROM favorit WHERE fv_code = 'T13F1'", "cs2002").Rows(0)(0))
            fav.Close()

            ' The group picked in its list fills the code list.
            f.optCode.Checked = True
            f.optPCode.Checked = True
            ' Answering waits for frmFavoritSeek, which ButtonCustom2 of the code box opens, and
            ' double-clicks its first row. The picked group's drug then fills the code list.
            Answering(Function(w) TypeOf w Is lanraLio.frmFavoritSeek,
                      Sub(pick) DoubleClick(DirectCast(pick, lanraLio.frmFavoritSeek).SprList, 0),
                      Sub() Click(f.txtInput.ButtonCustom2))
            main.btn_mSearch.PerformClick()

            ' T13H1 is 1 × 2 = 2 at 700, giving 1,400: the one line of the 한방 visit.
            Assert.Equal({"T13H1|H13001|일삼탕|원내||2.00|700.00|1,400.00"}, Rows(f.sprList.Sheets(1), 9, 1).Take(1))
            main.Close()
        End Sub

        <Fact>
        Public Sub Yaksuga_OutsidePrescriptionsKeptApart()
            ' A drug line of 약구분 above 2 without an in-house mark is an outside prescription (원외).
            SeedOrders("jinryo01", "01", {"13000003", "20250310", "T13S1", "일삼특정약", "03", 200, 1, 5, 1000, ""})
            Dim main = Open("J0J2000003", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSA)(main)
            f.optCode.Checked = True
            f.optPCode.Checked = True
            f.txtInput.Text = "T13S1"
            PressEnter(f.txtInput)

            main.btn_mSearch.PerformClick()
            ' In-house T13S1 sums 2 × 3 + 1 × 3 = 9 at 200, giving 1,800. The new line stays apart
            ' as 원외: 5 at 200 = 1,000.
            Assert.Equal({"T13S1|Y13003|일삼특정약|원내||9.00|200.00|1,800.00", "T13S1|Y13003|일삼특정약|원외||5.00|200.00|1,000.00"},
                         Rows(f.sprList.Sheets(1), 9, 1).Take(2))

            ' optOut limits a new search to 원외 lines only.
            f.optOut.Checked = True
            main.btn_mSearch.PerformClick()
            Assert.Equal({"T13S1|Y13003|일삼특정약|원외||5.00|200.00|1,000.00"}, Rows(f.sprList.Sheets(1), 9, 1).Take(1))
            main.Close()
        End Sub

        <Fact>
        Public Sub Yaksuga_NothingChosen_SaysSo()
            Dim main = Open("J0J2000003", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSA)(main)

            ' Unchecking chkHang0_Y leaves no 항코드 chosen, which gives the first message. optCode
            ' with no code added gives the second, in that order.
            f.chkHang0_Y.Checked = False
            main.btn_mSearch.PerformClick()
            f.optCode.Checked = True
            main.btn_mSearch.PerformClick()

            Assert.Equal({"조회할 항코드를 선택하세요.!!", "조회할 코드를 추가하세요.!!"}, Ui.Messages)
            main.Close()
        End Sub

        <Fact>
        Public Sub Yaksuga_ListByItem_KeepsTheItemsOfOneGroupApart()
            ' T13Y1 is item 0301 and T13S1 item 0302; no item names are kept, so the codes alone tell them apart.
            Exec("UPDATE jinryo01.jy202503 SET jy_mcode = '02' WHERE jy_yscode = 'T13S1' AND jy_chart BETWEEN '13000001' AND '13000099'")
            ' The UPDATE moves T13S1's lines to jy_mcode 02, since SeedOrders writes '01' on every
            ' line. hcode and mcode then form the item key: 0301 for T13Y1 and 0302 for T13S1.
            Dim main = Open("J0J2000003", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSA)(main)
            f.optMCode.Checked = True
            f.chkList.Checked = True
            main.btn_mSearch.PerformClick()

            ' With chkList, each order line gets its own row under its item. 0301 shows 6 then 3
            ' for T13Y1's two visits, and 0302 does the same for T13S1; T13Y2 under 0101 has a
            ' single line.
            Assert.Equal({"0101|Y13002||||1.00|1.00|5,000.00", "0301|Y13001||||6.00|1.00|600.00", "|||||3.00|1.00|300.00",
                          "0302|Y13003||||6.00|1.00|1,200.00", "|||||3.00|1.00|600.00"}, Rows(f.sprList.Sheets(1), 9, 1).Take(5))
            main.Close()
        End Sub

        <Fact>
        Public Sub Yaksuga_NamesKeptWhenTheLastItemIsNamedByANumber()
            ' T13Z1, last in code order, is named "100": the names before it are still filled in.
            Insert("cs2002.ys", "ys_code, ys_hcode, ys_mcode, ys_yakgu, ys_gmcode, ys_cgmcode, ys_danwi", {"T13Z1", "01", "01", "", "", "", ""})
            SeedOrders("jinryo01", "01", {"13000002", "20250304", "T13Z1", "100", "01", 100, 1, 1, 100, ""})
            Dim main = Open("J0J2000003", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSA)(main)
            f.optPCode.Checked = True
            main.btn_mSearch.PerformClick()

            ' Rows(…, 4, 3) reads column 3 alone. The names of the four seeded codes must still be
            ' filled in, in code order.
            Assert.Equal({"일삼특정약", "일삼주사", "일삼정", "일삼처치"}, Rows(f.sprList.Sheets(1), 4, 3).Take(4))
            main.Close()
        End Sub

        ' ---------------------------------------------------------------- 특정약품소모대장

        <Fact>
        Public Sub SpecificDrugs_SearchPrintPdfExcel()
            Dim main = Open("J0J2000004", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSYS)(main)

            main.btn_mSearch.PerformClick()

            ' 13000002 (유형 06) pays the general price 300, so its line stands apart.
            Assert.Equal({"일삼제약|T13S1|Y13003|일삼특정약|원내|T|1|6.00|200|1,200.00",
                          "일삼제약|T13S1|Y13003|일삼특정약|원내|T|1|3.00|300|900.00",
                          "일삼제약|T13S2|Y13004|일삼주사|원내|A|1|2.00|1,000|2,000.00",
                          "||| 총 합 계 ============> |||3|11.00||4,100.00"}, Rows(f.sprList.Sheets(0), 10))
            ' The lines are T13S1 at two prices and T13S2. T13S1 is 6 at 200 = 1,200 for 13000001
            ' and 3 at 300 (jk_ildanga, for 유형 06) = 900 for 13000002, and T13S2 is 2 at 1,000.
            ' The company comes from sitelist T13G1 and the unit T or A from ys_danwi. The total
            ' row counts 3 lines, 11 units and 4,100.
            Assert.NotEmpty(PrintedPdfs(Sub() main.btn_mPrint.PerformClick()))
            ' btn_mPDF writes to the path SavesAs supplies, and the file must not be empty.
            Assert.True(New FileInfo(SavesAs(Scratch("sys.pdf"), Sub() main.btn_mPDF.PerformClick())).Length > 0)
            Assert.Contains("4,100.00", ExcelText(SavesAs(Scratch("sys.xls"), Sub() main.btn_mExcel.PerformClick())))

            OneType(main)
            ' With only 유형 06 left, the single line of 3 at 300 remains.
            Assert.Equal({"일삼제약|T13S1|Y13003|일삼특정약|원내|T|1|3.00|300|900.00", "||| 총 합 계 ============> |||1|3.00||900.00"}, Rows(f.sprList.Sheets(0), 10))
            main.Close()
        End Sub

        <Fact>
        Public Sub SpecificDrugs_ByDrugCompanyAndSupplierSearches()
            Dim main = Open("J0J2000004", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSYS)(main)
            f.chk_All.Checked = False

            Seek(Sub() Click(f.txt_Input.ButtonCustom), "T13S2", 0)
            ' With T13S2 picked alone, the search returns its one line from the stay.
            main.btn_mSearch.PerformClick()
            Assert.Equal({"일삼제약|T13S2|Y13004|일삼주사|원내|A|1|2.00|1,000|2,000.00"}, Rows(f.sprList.Sheets(0), 10).Take(1))

            ' By company and by supplier the lines come in a group with its subtotal.
            For Each opt In {f.optPhams, f.optGmCode}
                ' optPhams groups by company and optGmCode by supplier. All seeded codes share
                ' T13G1 and T13C1, so row 3 is the one group's subtotal and equals the grand
                ' figures. The loop leaves optGmCode checked for what follows.
                opt.Checked = True
                Seek(Sub() Click(f.txt_Input.ButtonCustom), "T13", 0)
                main.btn_mSearch.PerformClick()
                Assert.Equal("||| 합 계 ============> |||3|11.00||4,100.00", Rows(f.sprList.Sheets(0), 10)(3))
            Next

            ' By supplier the lines are grouped by supplier even where the drug companies lie between:
            ' T13S2 goes to T13C2, and T13S3 of the same company comes to T13C1.
            Exec("UPDATE cs2002.ys SET ys_cgmcode = 'T13C2' WHERE ys_code = 'T13S2'")
            Insert("cs2002.ys", "ys_code, ys_hcode, ys_mcode, ys_yakgu, ys_gmcode, ys_cgmcode, ys_danwi", {"T13S3", "04", "01", "3", "T13G1", "T13C1", "A"})
            Insert("cs2002.jk", "jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga", {"T13S3", "20000101", "Y13005", "일삼주사액", 500})
            ' T13S3 is ordered for 13000001 on the 17th, 1 × 1 at 500, with the in-house mark W.
            SeedOrders("jinryo01", "01", {"13000001", "20250317", "T13S3", "일삼주사액", "04", 500, 1, 1, 500, "W"})
            ' chk_All is checked again so that the new code is searched with the rest.
            f.chk_All.Checked = True
            main.btn_mSearch.PerformClick()
            Assert.Equal({"||| 합 계 ============> |||3|10.00||2,600.00", "||| 합 계 ============> |||1|2.00||2,000.00", "||| 총 합 계 ============> |||4|12.00||4,600.00"},
                         Rows(f.sprList.Sheets(0), 10).Where(Function(r) r.Contains("합 계")))
            main.Close()
        End Sub

        <Fact>
        Public Sub SpecificDrugs_HarmlessMistakes_SayOrSkip()
            Dim main = Open("J0J2000004", "01")
            Dim f = ReportForm(Of lanraLio.frmTongSYS)(main)
            f.chk_All.Checked = False
            ' An unknown code, typed and confirmed, adds no row to sprCode and gives the first of
            ' the two messages below.
            f.txt_Input.Text = "T13NONE"
            PressEnter(f.txt_Input)
            Assert.Equal(0, f.sprCode.Sheets(0).RowCount)

            ' A month without tables is passed over.
            f.chk_All.Checked = True
            ' March 2024 has no month tables. The search passes them over, leaving no rows and
            ' adding no message.
            main.dt_sYmd.Value = New Date(2024, 3, 1)
            main.dt_eYmd.Value = New Date(2024, 3, 31)
            main.btn_mSearch.PerformClick()
            Assert.Equal(0, f.sprList.Sheets(0).RowCount)

            ' PDF with the save dialog cancelled.
            SavesAs(Nothing, Sub() main.btn_mPDF.PerformClick())
            ' Cancelling the PDF save dialog (Nothing from SavesAs) gives the second message.
            Assert.Equal({"등록된 약수가 코드가 아닙니다.!!", "파일저장위치를 선택하여야 합니다.!!"}, Ui.Messages)
            main.Close()
        End Sub

        ' ---------------------------------------------------------------- helpers

        ''' <summary>Starts the program, clicks the report's menu button and sets unit and 2025-03.</summary>
        Private Shared Function Open(proCode As String, saup As String) As lanraLio.frmStatMain
            ' Ui.StartMain starts the program. OpenReport clicks proCode's menu button and sets
            ' March 2025 and the unit.
            Dim main = Ui.StartMain()
            Ui.OpenReport(main, proCode, New Date(2025, 3, 1), New Date(2025, 3, 31), saup)
            Return main
        End Function

        ''' <summary>Cell texts of the first columns of each row, joined by "|" (from column first).</summary>
        Private Shared Function Rows(sh As FarPoint.Win.Spread.SheetView, columns As Integer, Optional first As Integer = 0) As String()
            ' When first is above 0, columns is one past the last column read, not a count.
            ' Rows(sh, 9, 1) reads columns 1 to 8, and Rows(sh, 4, 3) reads column 3 alone. Every
            ' row, totals included, is returned.
            Return Enumerable.Range(0, sh.RowCount).Select(
                Function(r) RowText(sh, r, columns - 1, first)).ToArray()
        End Function

        ''' <summary>Chooses the one 유형 일반 (06) in the main window's drop-down, then 조회.</summary>
        Private Shared Sub OneType(main As lanraLio.frmStatMain)
            ' The drop-down arrow is found as the Button in com_Yuhyung's parent labelled ▼ whose
            ' right edge lines up with the box; First throws if no such button exists. Unchecking
            ' opt_Yuhyung0 before checking opt_Yuhyung3 leaves 일반 as the one choice.
            main.com_Yuhyung.Parent.Controls.OfType(Of Button)().First(Function(b) b.Text = "▼" AndAlso b.Right = main.com_Yuhyung.Right).PerformClick()
            main.opt_Yuhyung0.Checked = False
            main.opt_Yuhyung3.Checked = True
            main.btn_mSearch.PerformClick()
        End Sub

        ''' <summary>Clicks the button that an input box's button settings put beside it.</summary>
        Private Shared Sub Click(settings As Object)
            ' The settings object keeps its Button in the private instance field _button, which is
            ' read by reflection. If no field of that name exists, GetField returns Nothing and
            ' the call throws.
            DirectCast(settings.GetType().GetField("_button", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(settings), Button).PerformClick()
        End Sub

        ''' <summary>Runs act; in the code search it opens, finds text and picks that row.</summary>
        Private Shared Sub Seek(act As Action, find As String, row As Integer)
            Dim shown = False
            ' Answering handles the frmSeek window that act opens. It types find, runs the search,
            ' selects the given row of lvList and confirms.
            Answering(Function(w) w.Name = "frmSeek",
                      Sub(dialog)
                          shown = True
                          dialog.Controls("txtFind").Text = find
                          DirectCast(dialog.Controls("btnFind"), Button).PerformClick()
                          Dim list = DirectCast(dialog.Controls("lvList"), ListView)
                          ' Clearing the selection first means only the given row is selected when
                          ' btnOk is clicked.
                          list.SelectedItems.Clear()
                          list.Items(row).Selected = True
                          DirectCast(dialog.Controls("btnOk"), Button).PerformClick()
                      End Sub, act)
            ' shown stays False if act never opened the dialog, and the test then fails here
            ' instead of going on with no code picked.
            Assert.True(shown, "no search dialog")
        End Sub

        ''' <summary>A scratch file of that name in the temporary folder.</summary>
        Private Shared Function Scratch(name As String) As String
            ' The same path is used on every run for a given name.
            Return Path.Combine(Path.GetTempPath(), "h13_" & name)
        End Function

        ' ---------------------------------------------------------------- data

        Protected Overrides Sub Cleanup()
            For Each db In {"jinryo01", "hjinryo02"}
                For Each t In {"jr", "jy", "ji", "js"}
                    ' Each unit's database keeps tables per month with the 202503 suffix, and only
                    ' the test's charts 13000001 to 13000099 are removed. The ji table's chart
                    ' column carries the jy_ prefix, which the Replace supplies.
                    Exec("DELETE FROM " & db & "." & t & "202503 WHERE " & t.Replace("ji", "jy") & "_chart BETWEEN '13000001' AND '13000099'")
                Next
            Next
            Exec("DELETE FROM cs2002.wj WHERE wj_chart BETWEEN '13000001' AND '13000099'")
            ' The code tables lose the T13 codes the tests add. Each plain table and its h
            ' counterpart share column names, so one statement serves both.
            For Each t In {"sk", "hsk"}
                Exec("DELETE FROM cs2002." & t & " WHERE sk_code LIKE 'T13%'")
            Next
            For Each t In {"jk", "hjk"}
                Exec("DELETE FROM cs2002." & t & " WHERE jk_code LIKE 'T13%'")
            Next
            For Each t In {"ys", "hys"}
                Exec("DELETE FROM cs2002." & t & " WHERE ys_code LIKE 'T13%'")
            Next
            Exec("DELETE FROM cs2002.gm WHERE gm_code LIKE 'T13%'")
            Exec("DELETE FROM cs2002.sitelist WHERE sl_code LIKE 'T13%'")
            ' TableCreate runs on favorit before its DELETE. The DELETE removes only the T13
            ' groups that the favourite test saves.
            TableCreate(myCon, "", "cs2002", "favorit")
            Exec("DELETE FROM cs2002.favorit WHERE fv_code LIKE 'T13%'")
        End Sub

        ''' <summary>
        ''' Four patients; unit 01: 13000001 visits on the 3rd (T13A1 main, T13B2 secondary) and the
        ''' 17th (T13A1), 13000002 (유형 06) on the 4th (T13A1), 13000003 in 입원 on the 10th (T13B2,
        ''' 정신과); unit 02 (한방): 13000011 on the 5th (T13H1). Their order lines as in SeedOrders.
        ''' </summary>
        Protected Overrides Sub Seed()
            ' The wj rows give sex, birthday and the address that the list view shows.
            Insert("cs2002.wj", "wj_chart, wj_suname, wj_sex, wj_birthday, wj_juso, wj_tel",
                   {"13000001", "김일삼", "M", "19800101", "서울 일삼로 1", "02-1300-0001"},
                   {"13000002", "이일삼", "F", "19900202", "서울 일삼로 2", "02-1300-0002"},
                   {"13000003", "박일삼", "M", "19700303", "서울 일삼로 3", "02-1300-0003"},
                   {"13000011", "최일삼", "F", "19850505", "서울 일삼로 11", "02-1300-0011"})
            Insert("cs2002.sk", "sk_code, sk_ymd, sk_kormyung", {"T13A1", "20000101", "일삼감기"}, {"T13B2", "20000101", "일삼두통"})
            Insert("cs2002.hsk", "sk_code, sk_ymd, sk_kormyung", {"T13H1", "20000101", "일삼한방상병"})
            ' The jr rows are the visits. SeedOrders looks them up by unit, chart and date, so
            ' each order line below needs a visit here.
            Const jr = "jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_suname, jr_sex, jr_birthday"
            Insert("jinryo01.jr202503", jr,
                   {"01", "2", "13000001", "04", "01", "20250303", "김일삼", "M", "19800101"},
                   {"01", "2", "13000001", "04", "01", "20250317", "김일삼", "M", "19800101"},
                   {"01", "2", "13000002", "06", "01", "20250304", "이일삼", "F", "19900202"},
                   {"01", "1", "13000003", "04", "02", "20250310", "박일삼", "M", "19700303"})
            Insert("hjinryo02.jr202503", jr, {"02", "2", "13000011", "04", "11", "20250305", "최일삼", "F", "19850505"})
            ' js holds each visit's diagnosis codes: js_dup 1 is the main code, js_dup 2 a
            ' secondary one, and js_kwamok the department (01, 03, 80).
            Const js = "js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_ymd, js_dup, js_skcode, js_kwamok"
            Insert("jinryo01.js202503", js,
                   {"01", "2", "13000001", "04", "01", "20250303", 1, "T13A1", "01"},
                   {"01", "2", "13000001", "04", "01", "20250303", 2, "T13B2", "01"},
                   {"01", "2", "13000001", "04", "01", "20250317", 1, "T13A1", "01"},
                   {"01", "2", "13000002", "06", "01", "20250304", 1, "T13A1", "01"},
                   {"01", "1", "13000003", "04", "02", "20250310", 1, "T13B2", "03"})
            Insert("hjinryo02.js202503", js, {"02", "2", "13000011", "04", "11", "20250305", 1, "T13H1", "80"})

            ' ys_hcode and ys_mcode form the item key. ys_yakgu is the 약구분, ys_gmcode the company
            ' in sitelist, ys_cgmcode the supplier in gm, and ys_danwi the unit shown.
            Insert("cs2002.ys", "ys_code, ys_hcode, ys_mcode, ys_yakgu, ys_gmcode, ys_cgmcode, ys_danwi",
                   {"T13Y1", "03", "01", "1", "", "", "T"}, {"T13Y2", "01", "01", "", "", "", ""},
                   {"T13S1", "03", "01", "3", "T13G1", "T13C1", "T"}, {"T13S2", "04", "01", "3", "T13G1", "T13C1", "A"})
            ' jk gives each code its claim code and name. The tests price the 유형 04 lines at
            ' jk_bodanga and the 유형 06 patient's T13S1 line at jk_ildanga (300 instead of 200).
            Insert("cs2002.jk", "jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga, jk_ildanga",
                   {"T13Y1", "20000101", "Y13001", "일삼정", 100, 150}, {"T13Y2", "20000101", "Y13002", "일삼처치", 5000, 6000},
                   {"T13S1", "20000101", "Y13003", "일삼특정약", 200, 300}, {"T13S2", "20000101", "Y13004", "일삼주사", 1000, 1200})
            Insert("cs2002.hys", "ys_code, ys_hcode, ys_mcode", {"T13H1", "03", "01"})
            Insert("cs2002.hjk", "jk_code, jk_ymd, jk_ycode, jk_kormyung, jk_bodanga", {"T13H1", "20000101", "H13001", "일삼탕", 700})
            Insert("cs2002.sitelist", "sl_gubun, sl_code, sl_site", {"0", "T13G1", "일삼제약"})
            Insert("cs2002.gm", "gm_yanghan, gm_code, gm_myung", {"Y", "T13C1", "일삼상사"})
            ' Each amount is price × daily dose × days, e.g. 200 × 2 × 3 = 1,200 for T13S1 on the
            ' 3rd. W marks a line as in-house.
            SeedOrders("jinryo01", "01",
                       {"13000001", "20250303", "T13Y1", "일삼정", "03", 100, 2, 3, 600, "W"},
                       {"13000002", "20250304", "T13Y1", "일삼정", "03", 100, 1, 3, 300, "W"},
                       {"13000001", "20250317", "T13Y2", "일삼처치", "01", 5000, 1, 1, 5000, ""},
                       {"13000001", "20250303", "T13S1", "일삼특정약", "03", 200, 2, 3, 1200, "W"},
                       {"13000002", "20250304", "T13S1", "일삼특정약", "03", 200, 1, 3, 600, "W"},
                       {"13000003", "20250310", "T13S2", "일삼주사", "04", 1000, 1, 2, 2000, "W"})
            SeedOrders("hjinryo02", "02", {"13000011", "20250305", "T13H1", "일삼탕", "03", 700, 1, 2, 1400, "W"})
        End Sub

        ''' <summary>
        ''' Order lines of the visits: chart, ymd, code, name, hcode, danga, daily dose, days, amount,
        ''' in-house mark (jy_wecode).
        ''' </summary>
        Private Shared Sub SeedOrders(db As String, saup As String, ParamArray rows()() As Object)
            For Each r In rows
                ' INSERT … SELECT copies the matching visit's fields and its jr_auto into the
                ' line, so a row with no matching visit in jr202503 inserts nothing. jy_dd is the
                ' day taken from jr_ymd. The daily dose @p6 fills both jy_ilto and jy_htoyak, the
                ' days @p7 go to jy_chongto, and jy_dup, jy_mcode, jy_gu and jy_haesu are fixed.
                Exec("INSERT INTO " & db & ".jy202503 (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dd, jy_dup, " &
                     "jy_yscode, jy_myung, jy_hcode, jy_mcode, jy_gu, jy_danga, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_kumak, jy_wecode) " &
                     "SELECT jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, RIGHT(jr_ymd, 2), 1, " &
                     "@p2, @p3, @p4, '01', '0', @p5, @p6, 1, @p7, @p6, @p8, @p9 FROM " & db & ".jr202503 WHERE jr_saup = @p10 AND jr_chart = @p0 AND jr_ymd = @p1",
                     r(0), r(1), r(2), r(3), r(4), r(5), r(6), r(7), r(8), r(9), saup)
            Next
        End Sub
    End Class
End Namespace
