' Builds a receipt statistics grid for the parent statistics form and lets the user chart or print
' it. mSearch gathers filters from Public_Main and this form, validates the date range, recreates
' the scratch table named in Tongsunap, and calls DataAdd once per business code and job pass.
' DataAdd walks the range year by year through the per-year sn and st tables and folds each
' grouped row into the scratch table, either inserting it or adding to an existing row.
' DataDisplay groups the scratch table into sprList rows with group subtotals, a grand total and
' per-business totals, and refills SList. The graph handlers read only SList, while TSPshow prints
' whatever sprList holds; Load must run before any search because it sets the table name and
' clears OpenFlag.
Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComSpread

Namespace lanraLio
Public Class frmTongSunap
    ''' <summary>
    ''' Parent statistics form whose date pickers, business combo, visit options and type options
    ''' drive every query here. Load reads its dt_pYmd straight away, so this field must be assigned
    ''' before the form loads.
    ''' </summary>
    Public Public_Main As frmStatMain
    ''' <summary>
    ''' Name of the per-machine scratch table, built in Load from COMNAME. TmpTableCreate, DataAdd
    ''' and DataDisplay all address this one table, so the value must not change between a search
    ''' and the display that reads it.
    ''' </summary>
    Dim Tongsunap As String = ""
    ''' <summary>
    ''' True until Load finishes, so the period option handlers ignore CheckedChanged events raised
    ''' while the initial option states are set. Without it they would clear the grid and touch the
    ''' graph before anything is loaded.
    ''' </summary>
    Dim OpenFlag As Boolean = True
    ''' <summary>
    ''' Set from clsBaseList at the start of each mSearch and read for every row in DataAdd. When
    ''' True, a positive bank-deposit amount is passed to clsCalcModule.cashAcctSplit together with
    ''' the cash and cash-receipt amounts before they are stored.
    ''' </summary>
    Dim 현금통장수납분리 As Boolean
    Dim PrintSetting As Printing.PrinterSettings
    ''' <summary>
    ''' Snapshot of every detail row DataDisplay writes, cleared at the start of each display. The
    ''' graph handlers filter and sort only this list, so the chart follows the last displayed
    ''' result rather than the current option settings.
    ''' </summary>
    Dim SList As List(Of Sunap) = New List(Of Sunap)
    ''' <summary>
    ''' Chart helper over the grid's sheet, created in TongGraph1_Load. Every graph handler calls
    ''' through it, so those handlers depend on that load having run first.
    ''' </summary>
    Dim Graph As cspModComSpread.SpreadGraphController
    ''' <summary>
    ''' One displayed detail row kept for charting: business code, row label, count and twenty
    ''' amounts. DataDisplay narrows its Double sums to Single here, so amounts beyond about seven
    ''' significant digits round; for example, 123,456,789 is held as 123,456,792. Through the
    ''' constructor order, HyeongeumBil is the cash-receipt sum and RefundM the refund sum.
    ''' PatientM, HelpM and SanhelpM hold the three fund and support columns. hChongM, hMimanM,
    ''' hBoodamM and hChungGuM hold the 100/100 total and the below-100/100 total, patient share and
    ''' claim.
    ''' </summary>
    Private Structure Sunap
        Dim saup As String
        Dim Myung As String

        Dim Gunsoo As Integer
        Dim YoyangM As Single
        Dim CHungguM As Single
        Dim boninM As Single
        Dim Bigeubyeo As Single
        Dim HyeongeumSunap As Single
        Dim HyeongeumBil As Single
        Dim Cardsunap As Single
        Dim Discount As Single
        Dim MisooM As Single
        Dim RefundM As Single
        Dim GongGeubM As Single
        Dim BoogaseM As Single
        Dim PatientM As Single
        Dim HelpM As Single
        Dim SanhelpM As Single
        Dim hChongM As Single
        Dim hMimanM As Single
        Dim DaebulGeum As Single
        Dim SangHanM As Single
        Dim hBoodamM As Single
        Dim hChungGuM As Single

        ''' <summary>
        ''' Parameter order differs from field declaration order. DaebulGeum and SangHanM come right
        ''' after SanhelpM and before hChongM, so a caller must follow this list, not the field
        ''' list, or two amounts land in the wrong fields.
        ''' </summary>
        Public Sub New(saup As String, Myung As String, Gunsoo As Integer, YoyangM As Single, CHungguM As Single, boninM As Single, Bigeubyeo As Single, HyeongeumSunap As Single, HyeongeumBil As Single, Cardsunap As Single, Discount As Single, MisooM As Single, RefundM As Single, GongGeubM As Single, BoogaseM As Single, PatientM As Single, HelpM As Single, SanhelpM As Single, DaebulGeum As Single, SangHanM As Single, hChongM As Single, hMimanM As Single, hBoodamM As Single, hChungGuM As Single)
            Me.saup = saup
            Me.Myung = Myung
            Me.Gunsoo = Gunsoo
            Me.YoyangM = YoyangM
            Me.CHungguM = CHungguM
            Me.boninM = boninM
            Me.Bigeubyeo = Bigeubyeo
            Me.HyeongeumSunap = HyeongeumSunap
            Me.HyeongeumBil = HyeongeumBil
            Me.Cardsunap = Cardsunap
            Me.Discount = Discount
            Me.MisooM = MisooM
            Me.RefundM = RefundM
            Me.GongGeubM = GongGeubM
            Me.BoogaseM = BoogaseM
            Me.PatientM = PatientM
            Me.HelpM = HelpM
            Me.SanhelpM = SanhelpM
            Me.DaebulGeum = DaebulGeum
            Me.SangHanM = SangHanM
            Me.hChongM = hChongM
            Me.hMimanM = hMimanM
            Me.hBoodamM = hBoodamM
            Me.hChungGuM = hChungGuM
        End Sub
    End Structure

    ''' <summary>
    ''' Fills the doctor combo for the main form's dt_pYmd date and derives the scratch table name.
    ''' OpenFlag is cleared last, so the option handlers become active only once setup is done.
    ''' </summary>
    Private Sub frmTongSunap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)

        Dim CurDate As String = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        MCombox_Doctor(com_Jinchal, CurDate, True, True, True, "")

        ' Hyphens become underscores so the name is usable as a bare SQL identifier. For example,
        ' COMNAME "PC-01" gives tongsunapPC_01, so each machine builds and reads its own table.
        Tongsunap = "tongsunap" & Replace(COMNAME, "-", "_")
        OpenFlag = False
    End Sub

    ''' <summary>
    ''' Refills the doctor list every time the combo opens. It uses the main form's current start
    ''' and end dates, its opt_Hanbang state, and whether the first business entry (index 0, which
    ''' mSearch treats as all businesses) is selected, so the list follows filters chosen after
    ''' Load.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim sYmd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eYmd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Dim Hbang As Boolean = If(Public_Main.opt_Hanbang.Checked, True, False)
        Dim 전체 As Boolean = If(Public_Main.com_saup.SelectedIndex = 0, True, False)

        MCombox_Doctor(com_Jinchal, sYmd, False, Hbang, 전체, eYmd)
    End Sub

    ''' <summary>
    ''' The four period handlers share one pattern. Each acts only for the option becoming checked,
    ''' since CheckedChanged also fires on the one being cleared. It retitles the first two header
    ''' columns, empties the grid and disables the graph, because SList and the grid won't match the
    ''' new grouping until the next search. Period0 and Period1 both label column 1 as a date.
    ''' </summary>
    Private Sub Opt_Period0_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_Period0.CheckedChanged
        If OpenFlag Then Exit Sub

        If Opt_Period0.Checked Then
            sprList.Sheets(0).ColumnHeader.Columns(0).Label = "사업자"
            sprList.Sheets(0).ColumnHeader.Columns(1).Label = "날짜"
            sprList.Sheets(0).RowCount = 0

            Call TongGraphChkGraphEnabled(False)
        End If
    End Sub

    Private Sub Opt_Period1_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_Period1.CheckedChanged
        If OpenFlag Then Exit Sub

        If Opt_Period1.Checked Then
            sprList.Sheets(0).ColumnHeader.Columns(0).Label = "사업자"
            sprList.Sheets(0).ColumnHeader.Columns(1).Label = "날짜"
            sprList.Sheets(0).RowCount = 0

            Call TongGraphChkGraphEnabled(False)
        End If
    End Sub

    ''' <summary>
    ''' Weekday grouping: DataAdd turns DAYOFWEEK numbers into weekday names for column 1.
    ''' </summary>
    Private Sub Opt_Period2_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_Period2.CheckedChanged
        If OpenFlag Then Exit Sub

        If Opt_Period2.Checked Then
            sprList.Sheets(0).ColumnHeader.Columns(0).Label = "사업자"
            sprList.Sheets(0).ColumnHeader.Columns(1).Label = "요일"
            sprList.Sheets(0).RowCount = 0

            Call TongGraphChkGraphEnabled(False)
        End If
    End Sub

    ''' <summary>
    ''' Per-chart grouping: column 1 will hold the name sunameSeek returns for each chart number.
    ''' </summary>
    Private Sub Opt_Period3_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_Period3.CheckedChanged
        If OpenFlag Then Exit Sub

        If Opt_Period3.Checked Then
            sprList.Sheets(0).ColumnHeader.Columns(0).Label = "사업자"
            sprList.Sheets(0).ColumnHeader.Columns(1).Label = "수진자명"
            sprList.Sheets(0).RowCount = 0

            Call TongGraphChkGraphEnabled(False)
        End If
    End Sub

    ''' <summary>
    ''' Runs one search end to end: it clears the grid, shows the progress panel, collects filters,
    ''' validates dates, rebuilds the scratch table, fills it through DataAdd and shows it through
    ''' DataDisplay. Every early exit hides the panel first, so it never stays over the grid after a
    ''' rejected search.
    ''' </summary>
    Sub mSearch()
        Dim Saups() As String

        Dim iSaup As String = ""
        Dim iWeibgu As String = ""
        Dim iJinchal As String = ""
        Dim iSYmd As String = ""
        Dim iEYmd As String = ""
        Dim Yoil As String = ""
        Dim DutyGubun As String = ""
        Dim Yuhyung As String = ""

        sprList.Sheets(0).RowCount = 0

        ' The panel is sized from the grid width and placed over it, so progress from both DataAdd
        ' and DataDisplay appears above the results area.
        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True

        현금통장수납분리 = clsBaseList.Exists("수납대장", "통장수납분리표시")

        lblInfo.Text = "외래 진료 현황 통계 준비중..."

        ' Business value "00" means all businesses and selects the loop below. The first two
        ' characters of the doctor text are the doctor code; "00" there turns the doctor filter
        ' off in DataAdd.
        iSaup = Public_Main.com_saup.SelectedValue
        iJinchal = Strings.Left(com_Jinchal.Text, 2)
        ' Visit codes 1 and 2 filter sn_weibgu. Code 9 (neither option checked) means no filter,
        ' because DataAdd adds the condition only when the value isn't 9.
        If Public_Main.opt_Ib.Checked Then
            iWeibgu = "1"
        ElseIf Public_Main.opt_We.Checked Then
            iWeibgu = "2"
        Else
            iWeibgu = "9"
        End If

        Dim Arr As List(Of String) = New List(Of String)

        ' An empty type combo gives "0", which makes DataDisplay group by business and period
        ' only. Any text gives "1", which adds the type breakdown with group header rows unless
        ' per-chart grouping is chosen.
        If Public_Main.com_Yuhyung.Text = "" Then
            Yuhyung = "0"
        Else
            Yuhyung = "1"
        End If

        ' Type codes come from fixed checkboxes. With opt_Yuhyung0 checked the list stays empty
        ' and DataAdd adds no type filter. For example, options 1 and 3 checked give IN
        ' ('04','06'). Because these are fixed literals, DataAdd joins them into the SQL without
        ' escaping.
        If Not Public_Main.opt_Yuhyung0.Checked Then
            If Public_Main.opt_Yuhyung1.Checked Then Arr.Add("04")
            If Public_Main.opt_Yuhyung2.Checked Then Arr.Add("05")
            If Public_Main.opt_Yuhyung3.Checked Then Arr.Add("06")
            If Public_Main.opt_Yuhyung4.Checked Then Arr.Add("07")
            If Public_Main.opt_Yuhyung5.Checked Then Arr.Add("08")
            If Public_Main.opt_Yuhyung6.Checked Then Arr.Add("09")
        End If

        iSYmd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        iEYmd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        ' The picker value rendered as yyyyMMdd is turned into a number and reformatted with
        ' dashes, so IsDate checks a yyyy-MM-dd string. Anything that doesn't form a real calendar
        ' date stops the search.
        If Not IsDate(Format(Val(iSYmd), "0000-00-00")) Then
            pnlBar.Visible = False
            MsgBox("시작일자 입력이 잘 못되었습니다.!!", MsgBoxStyle.Information, "예시상사 (주)")
            Public_Main.dt_sYmd.Focus()
            Exit Sub
        End If
        If Not IsDate(Format(Val(iEYmd), "0000-00-00")) Then
            pnlBar.Visible = False
            MsgBox("종료일자 입력이 잘 못되었습니다.!!", MsgBoxStyle.Information, "예시상사 (주)")
            Public_Main.dt_eYmd.Focus()
            Exit Sub
        End If

        ' Both strings are fixed-width yyyyMMdd, so plain string comparison gives calendar order,
        ' and a start after the end is rejected.
        If Trim(iSYmd) > Trim(iEYmd) Then
            pnlBar.Visible = False
            MsgBox("시작일자가 종료일자보다 큽니다.!!", MsgBoxStyle.Information, "예시상사 (주)")
            Public_Main.dt_sYmd.Focus()
            Exit Sub
        End If

        ' Period code passed to DataAdd and DataDisplay: 1 per day, 2 per month, 3 per weekday, 4
        ' per chart number. It picks both the SELECT key expression and the matching GROUP BY.
        If Opt_Period0.Checked Then
            Yoil = "1"
        ElseIf Opt_Period1.Checked Then
            Yoil = "2"
        ElseIf Opt_Period2.Checked Then
            Yoil = "3"
        Else
            Yoil = "4"
        End If

        ' Duty code 2 adds no filter; 0 and 1 match sn_etc3. If none of the three options is
        ' checked, the value stays empty and DataAdd filters on sn_etc3 = '', because only "2"
        ' skips the condition.
        If Opt_DutyAll.Checked Then
            DutyGubun = "2"
        ElseIf Opt_DutyFree.Checked Then
            DutyGubun = "0"
        ElseIf Opt_Duty.Checked Then
            DutyGubun = "1"
        End If

        ' The scratch table is dropped and recreated before every search, so totals from a
        ' previous run never add into this one.
        Call TmpTableCreate()

        ' With one business chosen, DataAdd runs twice for it; with all chosen, it runs twice for
        ' each combo entry after index 0. The two JobGubun passes split source rows on sn_etc6 and
        ' both feed the same scratch rows.
        If iSaup <> "00" Then
            For JobGubun As Integer = 0 To 1
                Call DataAdd(iSaup, iWeibgu, iJinchal, Yuhyung, Arr, Yoil, iSYmd, iEYmd, DutyGubun, JobGubun)
            Next
        Else
            For ii As Integer = 1 To Public_Main.com_saup.Items.Count - 1
                ' The business code is taken from characters 2–3 of the text before the first
                ' comma; for example, an entry starting "[01]" yields 01, which is then compared
                ' with sn_saup.
                Saups = Public_Main.com_saup.Items(ii).ToString.Split({"", ","c}, StringSplitOptions.None)
                Dim TmpSaup As String = Mid(Saups(0).ToString, 2, 2)

                For JobGubun As Integer = 0 To 1
                    Call DataAdd(TmpSaup, iWeibgu, iJinchal, Yuhyung, Arr, Yoil, iSYmd, iEYmd, DutyGubun, JobGubun)
                Next
            Next
        End If

        ' Runs only after all DataAdd calls, because it reads the finished scratch table with its
        ' own GROUP BY.
        Call DataDisplay(Yuhyung, Yoil)

        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Drops any existing scratch table and creates an empty one. The five-column primary key is
    ''' the same key DataAdd looks up, so each combination of business, visit, type, doctor and
    ''' period label gets exactly one row. ts_ymd holds whatever DataAdd chose as the period key: a
    ''' full date, a yyyyMM month, a weekday number or a chart number.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim SQL As String

        If TableExist(myCon, "", "test", Tongsunap, False) Then
            SQL = ""
            SQL += vbLf & "DROP TABLE " & Tongsunap
            My_EXECUTE(myCon, SQL, "test")
        End If

        SQL = ""
        SQL += vbLf & "CREATE TABLE " & Tongsunap & "  ( "
        SQL += vbLf & "ts_saup VARCHAR(2) NOT NULL, "
        SQL += vbLf & "ts_weibgu VARCHAR(1) NOT NULL, "
        SQL += vbLf & "ts_yuhyung VARCHAR(2) NOT NULL, "
        SQL += vbLf & "ts_jinchal VARCHAR(2) NOT NULL, "
        SQL += vbLf & "ts_ymd VARCHAR(8) NOT NULL, "
        SQL += vbLf & "ts_yoil VARCHAR(50) DEFAULT '' , "
        SQL += vbLf & "ts_yuhyungmyung VARCHAR(10), "
        SQL += vbLf & "ts_cnt INTEGER, "
        SQL += vbLf & "ts_chong DOUBLE , "
        SQL += vbLf & "ts_chung DOUBLE, "
        SQL += vbLf & "ts_bon DOUBLE, "
        SQL += vbLf & "ts_bigup DOUBLE, "
        SQL += vbLf & "ts_cash DOUBLE, "
        SQL += vbLf & "ts_cashyong DOUBLE, "
        SQL += vbLf & "ts_card DOUBLE, "
        SQL += vbLf & "ts_tongjang DOUBLE, "
        SQL += vbLf & "ts_dc DOUBLE, "
        SQL += vbLf & "ts_misu DOUBLE, "
        SQL += vbLf & "ts_hb DOUBLE, "
        SQL += vbLf & "ts_drugmargin DOUBLE, "
        SQL += vbLf & "ts_schong DOUBLE, "
        SQL += vbLf & "ts_gongkumak DOUBLE, "
        SQL += vbLf & "ts_vatKumak DOUBLE, "
        SQL += vbLf & "ts_jangkumak DOUBLE, "
        SQL += vbLf & "ts_jiwon DOUBLE, "
        SQL += vbLf & "ts_preg DOUBLE, "
        SQL += vbLf & "ts_daebul DOUBLE, "
        SQL += vbLf & "ts_sanghan DOUBLE, "
        SQL += vbLf & "ts_chong100 DOUBLE, "
        SQL += vbLf & "ts_jchong DOUBLE, "
        SQL += vbLf & "ts_bhchung DOUBLE, "
        SQL += vbLf & "ts_bhbon DOUBLE, "
        SQL += vbLf & "ts_bhbigup DOUBLE, "
        SQL += vbLf & "ts_bh100chong DOUBLE, "
        SQL += vbLf & "ts_p100chong DOUBLE NOT NULL, "
        SQL += vbLf & "ts_p100bon DOUBLE NOT NULL, "
        SQL += vbLf & "ts_p100chung DOUBLE NOT NULL, "
        ' DataAdd's lookup, REPLACE and UPDATE all match rows on exactly these five columns.
        SQL += vbLf & "PRIMARY KEY(ts_saup, ts_weibgu, ts_yuhyung, ts_jinchal, ts_ymd )) "
        ' Aria is a MariaDB storage engine; Transactional=0 creates this throwaway table without
        ' Aria's transactional logging.
        SQL += vbLf & "ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SQL, "test")
    End Sub

    ''' <summary>
    ''' Reads receipt data for one business and one pass and folds it into the scratch table. The
    ''' range is split into calendar years because data lives in one sn table per year, LEFT JOINed
    ''' to the matching st table. Each grouped row is adjusted for receipt kind and bank flag, then
    ''' either inserted or added onto the scratch row with the same key. This lets several source
    ''' groups and both passes accumulate into one row.
    ''' </summary>
    Private Sub DataAdd(Saup As String, Weibgu As String, Jinchal As String, YuChk As String, ListYuhyung As List(Of String), Yoil As String, pSymd As String, pEymd As String, DutyGubun As String, JobGubun As Integer)
        Dim SQL As String

        Dim TmpSYmd As String = Trim(pSymd)

        ' Compares four-character year prefixes, so the loop runs once per year from start to end.
        ' For example, with N any four-digit year, a range from N1115 to (N+2)0210 is queried as
        ' N1115–N1231, (N+1)0101–(N+1)1231 and (N+2)0101–(N+2)0210.
        While Not Strings.Left(TmpSYmd, 4) > Strings.Left(pEymd, 4)
            ' Lets the form repaint and the progress bar move during the long loop.
            Application.DoEvents()

            Dim tmpYY As Integer = Strings.Left(TmpSYmd, 4)
            Dim LocalDB As String = "sn" & Strings.Left(TmpSYmd, 4)
            Dim LocalDP As String = "st" & Strings.Left(TmpSYmd, 4)

            Dim sYmd As String
            Dim eYmd As String

            ' A year without its sn table is skipped. The jump lands on Skip_month, which still
            ' advances the year, so the loop still ends.
            If Not TableExist(myCon, "sunap", WSREC.DBDir, LocalDB, False) Then GoTo Skip_month

            ' Clips each year to the requested range. The first year starts at the requested
            ' start, the last ends at the requested end, and middle years cover 0101 to 1231.
            If Strings.Left(TmpSYmd, 4) = Strings.Left(pSymd, 4) Then
                sYmd = TmpSYmd
                If Strings.Left(TmpSYmd, 4) = Strings.Left(pEymd, 4) Then
                    eYmd = pEymd
                Else
                    eYmd = Strings.Left(TmpSYmd, 4) & "1231"
                End If
            ElseIf Strings.Left(TmpSYmd, 4) = Strings.Left(pEymd, 4) Then
                sYmd = Strings.Left(TmpSYmd, 4) & "0101"
                eYmd = pEymd
            Else
                sYmd = Strings.Left(TmpSYmd, 4) & "0101"
                eYmd = Strings.Left(TmpSYmd, 4) & "1231"
            End If

            ' sn_sunapgu and sn_tongyn are selected and grouped on, so each receipt kind and bank
            ' flag arrives as its own row. The per-row rules below treat them differently.
            SQL = "
            SELECT sn_saup, sn_weibgu, sn_jinchal, sn_yuhyung, sn_sunapgu, sn_tongyn "
            ' The period key is aliased snymd: the full date, the yyyyMM prefix, DAYOFWEEK (1 for
            ' Sunday through 7 for Saturday) or the chart number.
            Select Case Trim(Yoil)
                Case "1"    ' 일자 별
                    SQL += ", sn_ymd AS snymd"
                Case "2"    ' 월 계
                    SQL += ", LEFT(sn_ymd,6) AS snymd"
                Case "3"    ' 요일별 
                    SQL += ", DAYOFWEEK(sn_ymd) AS snymd"
                Case "4"
                    SQL += ", sn_chart As snymd"
            End Select

            ' bohoonbon is the constant 0, so ts_bhbon only ever accumulates zeros. The two p100
            ' sums come from the LEFT JOINed st table. A group with no matching st row gets NULL
            ' for them, which the row loop turns into 0.
            SQL += $"    
            , COUNT(sn_number) AS sncnt, SUM(sn_chongkumak) AS chong
            , SUM(sn_chungkumak) AS chung, SUM(sn_boninkumak) AS bon
            , SUM(sn_bigupkumak) AS bigup, SUM(sn_cash) AS cash, SUM(sn_card) AS card
            , SUM(sn_dckumak) AS dc, SUM(sn_misukumak) AS misu
            , SUM(sn_hbkumak) AS hb , SUM(sn_cashyongkumak ) as cashyong
            , SUM(sn_drugmargin) as drug, SUM(sn_schong) as schong
            , SUM(sn_etc4) as gongkum, SUM(sn_etc5 ) as vatKum
            , SUM(sn_jangkumak) as jangkumak, SUM(sn_etc1) as jiwon, SUM(sn_etc2) as pregkumak
            , SUM(sn_all100) as chong100 , SUM(sn_chong) as jchong, SUM(sn_bchung) as bohoonchung
            , 0 as bohoonbon, SUM(sn_bchong) as bohoonbigup, SUM(sn_achong) as bohoon100chong
            , SUM(sn_daebulkumak) as daebulkumak, SUM(sn_sanghankumak) as sangkumak
            , SUM(st_gbelow) p100bon, SUM(st_gbelowchung) p100chung
            FROM {LocalDB}
            LEFT JOIN {LocalDP}
            ON sn_auto = st_snauto
            WHERE sn_ymd >= '{sYmd}' 
            AND sn_ymd <= '{eYmd}' "

            ' Optional filters: business 00, visit 9 and doctor 00 add no condition. The other
            ' values pass through EscapeString before going into the quoted literals.
            If Saup <> "00" Then SQL += vbLf & "  AND sn_saup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Saup & "") & "' "
            If Trim(Weibgu) <> "9" Then SQL += vbLf & "  AND sn_weibgu = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Weibgu & "") & "' "
            If Trim(Jinchal) <> "00" Then SQL += vbLf & "  AND sn_jinchal = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Jinchal & "") & "' "
            If ListYuhyung.Count > 0 Then
                SQL += vbLf & " AND sn_yuhyung IN ('" & Join(ListYuhyung.ToArray(), "','") & "') "
            End If

            ' Pass 1 takes rows with sn_etc6 = '1'; pass 0 takes rows where it holds any other
            ' value. By SQL comparison rules, a NULL sn_etc6 matches neither. JobGubun is an
            ' Integer compared with a string, which Visual Basic converts.
            If JobGubun = "1" Then
                SQL += vbLf & "AND sn_etc6 ='1' "
            Else
                SQL += vbLf & "AND sn_etc6 <> '1' "
            End If

            ' Duty filter on sn_etc3, skipped only for code 2.
            If DutyGubun <> "2" Then
                SQL += vbLf & "AND sn_etc3 = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(DutyGubun & "") & "' "
            End If

            ' GROUP BY repeats the exact key expression chosen above. Each result row is therefore
            ' one business, visit, doctor, type, period key, receipt kind and bank flag. Only
            ' chart mode adds an ORDER BY.
            Select Case Trim(Yoil)
                Case "1"    ' 일자 별
                    SQL += vbLf & "GROUP BY sn_saup, sn_weibgu, sn_jinchal, sn_yuhyung, sn_ymd, sn_sunapgu, sn_tongyn "
                Case "2"    ' 월 계
                    SQL += vbLf & "GROUP BY sn_saup, sn_weibgu, sn_jinchal, sn_yuhyung, LEFT(sn_ymd,6), sn_sunapgu, sn_tongyn "
                Case "3"    ' 요일별 
                    SQL += vbLf & "GROUP BY sn_saup, sn_weibgu, sn_jinchal, sn_yuhyung, DAYOFWEEK(sn_ymd), sn_sunapgu , sn_tongyn"
                Case "4"
                    SQL += vbLf & "GROUP BY sn_saup, sn_weibgu, sn_jinchal, sn_yuhyung, sn_chart, sn_sunapgu, sn_tongyn "
                    SQL += vbLf & "ORDER BY sn_chart ASC, sn_saup ASC, sn_weibgu ASC, sn_yuhyung ASC, sn_jinchal ASC, sn_sunapgu ASC, sn_tongyn "
            End Select

            ' Source data is read from the WSREC.DBDir database, while the scratch table lives in
            ' "test".
            Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

            ' tCount is this year's result size only, so the progress bar restarts from 0 for
            ' every year, business and pass.
            If dt.Rows.Count > 0 Then
                Dim nCount As Long = 0
                Dim tCount As Long = dt.Rows.Count

                For Each ro As DataRow In dt.Rows

                    Application.DoEvents()

                    ' Mixed-case names such as "Snymd" and "Cash" still find the lowercase
                    ' aliases, because DataRow lookup by name falls back to a case-insensitive
                    ' match.
                    Dim TmpYuhyung As String = Trim(ro("sn_yuhyung") & "")
                    Dim TmpYmd As String = Trim(ro("Snymd") & "")
                    ' These two sums are converted straight to Double without the & "" step used
                    ' for other columns, so they must arrive non-NULL. Unlike the billing amounts,
                    ' they are kept in both passes and for every receipt kind.
                    Dim TmpDaebulGeumak As Double = ro("daebulkumak")
                    Dim TmpSanghanGeumak As Double = ro("sangkumak")

                    Dim TmpSnCnt As Long = 0
                    Dim TmpChongKumak As Double = 0
                    Dim TmpChungKumak As Double = 0
                    Dim TmpBonKumak As Double = 0
                    Dim TmpBigubKumak As Double = 0
                    Dim TmpDrug As Double = 0
                    Dim TmpSChong As Double = 0
                    Dim TmpJangKumak As Double = 0
                    Dim TmpJiwonKumak As Double = 0
                    Dim TmpPregumak As Double = 0
                    Dim TmpChong100 As Double = 0
                    Dim TmpJChong As Double = 0
                    Dim TmpbchungKumak As Double = 0
                    Dim TmpbbonKumak As Double = 0
                    Dim TmpbbigupKumak As Double = 0
                    Dim Tmpb100chongKumak As Double = 0

                    ' Only pass 0 contributes the count and billing amounts; in pass 1 they stay
                    ' 0. Rows flagged sn_etc6 = '1' therefore add only payment-side figures: cash,
                    ' cash receipt, card, discount, receivable, refund, supply, VAT, the two
                    ' amounts read above and the p100 values.
                    If JobGubun = 0 Then
                        TmpSnCnt = ro("SnCnt")
                        TmpChongKumak = ro("Chong")
                        TmpChungKumak = ro("Chung")
                        TmpBonKumak = ro("Bon")
                        ' The optional sums are turned into text, trimmed and converted back to
                        ' Double implicitly.
                        TmpDrug = Trim(ro("drug") & "")
                        TmpSChong = Trim(ro("Schong") & "")
                        TmpJangKumak = Trim(ro("jangkumak") & "")
                        TmpJiwonKumak = Trim(ro("jiwon") & "")
                        TmpPregumak = Trim(ro("pregkumak") & "")
                        TmpChong100 = Trim(ro("chong100") & "")
                        TmpJChong = Trim(ro("jchong") & "")
                        TmpbchungKumak = Trim(ro("bohoonchung") & "")
                        TmpbbonKumak = Trim(ro("bohoonbon") & "")
                        TmpbbigupKumak = Trim(ro("bohoonbigup") & "")
                        Tmpb100chongKumak = Trim(ro("bohoon100chong") & "")
                        TmpBigubKumak = ro("Bigup")
                    End If

                    ' Payment amounts are read in both passes.
                    Dim TmpCash As Double = ro("Cash")
                    Dim TmpCashYong As Double = ro("CashYong")
                    Dim TmpCard As Double = ro("Card")
                    Dim TmpDc As Double = ro("Dc")
                    Dim TmpMisu As Double = ro("Misu")
                    Dim TmpSunapgu As String = Trim(ro("sn_sunapgu") & "")
                    Dim TmpGongkum As Double = Trim(ro("gongkum") & "")
                    Dim TmpVatkum As Double = Trim(ro("vatkum") & "")

                    Dim TmpBub As Boolean = True

                    Dim TmpTongyn As String = Trim(ro("sn_tongyn") & "")

                    Dim TmpTongjusaCash As Double = 0

                    ' A bank-flagged row takes its cash plus cash-receipt total as the deposit
                    ' figure. For example, 30,000 cash and 20,000 cash receipt give 50,000 in
                    ' ts_tongjang; rows not flagged Y keep a deposit of 0. When the split setting
                    ' is on and the total is positive, cashAcctSplit also receives the cash and
                    ' cash-receipt amounts before they are stored.
                    If Trim(TmpTongyn) = "Y" Then TmpTongjusaCash = TmpCash + TmpCashYong
                    If 현금통장수납분리 AndAlso TmpTongjusaCash > 0 Then clsCalcModule.cashAcctSplit(TmpTongjusaCash, TmpCash, TmpCashYong)

                    ' Receipt kind rules. Kind 3 keeps billing amounts only when chk_Mid is
                    ' checked. Kind 4 keeps them only when both chk_Mid and chk보증금 are checked.
                    ' Kind 6 never keeps them. Kind 5 never keeps them and also negates cash, card
                    ' and cash receipt so they subtract; for example, a 10,000 card amount becomes
                    ' −10,000. Any other kind keeps everything.
                    Select Case Trim(TmpSunapgu)
                        Case "3"
                            If chk_Mid.Checked = False Then TmpBub = False
                        Case "4"
                            TmpBub = False
                            If (chk_Mid.Checked = True) And (chk보증금.Checked = True) Then TmpBub = True
                        Case "5"
                            TmpBub = False
                            TmpCash = -TmpCash
                            TmpCard = -TmpCard
                            TmpCashYong = -TmpCashYong
                        Case "6"
                            TmpBub = False
                    End Select

                    ' Clearing TmpBub zeroes every billing amount but leaves the count and all
                    ' payment amounts. Excluded kinds therefore still add visits and money
                    ' received.
                    If Not TmpBub Then
                        TmpChongKumak = 0
                        TmpChungKumak = 0
                        TmpBonKumak = 0
                        TmpDrug = 0
                        TmpSChong = 0
                        TmpJangKumak = 0
                        TmpJiwonKumak = 0
                        TmpPregumak = 0
                        TmpChong100 = 0
                        TmpJChong = 0
                        TmpbchungKumak = 0
                        TmpbbonKumak = 0
                        TmpbbigupKumak = 0
                        Tmpb100chongKumak = 0
                        TmpBigubKumak = 0
                    End If

                    Dim TmpHB As Double = ro("Hb")

                    ' Builds the label stored in ts_yoil. Month mode turns a yyyyMM value into
                    ' yyyy-MM through myVal and the "0000-00" pattern. Weekday mode maps 1–7 to
                    ' Sunday through Saturday names and leaves other values empty. Chart mode asks
                    ' sunameSeek for the name.
                    Dim TmpYoilName As String = ""
                    Select Case Trim(Yoil)
                        Case "1"
                            TmpYoilName = Dtrim(TmpYmd)
                        Case "2"
                            TmpYoilName = Format(myVal(TmpYmd), "0000-00")
                        Case "3"
                            If Trim(TmpYmd) = "1" Then
                                TmpYoilName = "일요일"
                            ElseIf Trim(TmpYmd) = "2" Then
                                TmpYoilName = "월요일"
                            ElseIf Trim(TmpYmd) = "3" Then
                                TmpYoilName = "화요일"
                            ElseIf Trim(TmpYmd) = "4" Then
                                TmpYoilName = "수요일"
                            ElseIf Trim(TmpYmd) = "5" Then
                                TmpYoilName = "목요일"
                            ElseIf Trim(TmpYmd) = "6" Then
                                TmpYoilName = "금요일"
                            ElseIf Trim(TmpYmd) = "7" Then
                                TmpYoilName = "토요일"
                            End If
                        Case "4"
                            ' OldYmd is declared inside this case and starts empty for every row,
                            ' so the name lookup runs once per row.
                            Dim OldYmd As String = ""
                            If Trim(OldYmd) <> Trim(TmpYmd) Then
                                TmpYoilName = sunameSeek(TmpYmd)
                                OldYmd = Trim(TmpYmd)
                            End If
                    End Select

                    ' Display name for type codes 04–09, stored in ts_yuhyungmyung; any other code
                    ' leaves it empty.
                    Dim TmpYuhyung1 As String = ""
                    Select Case Trim(TmpYuhyung)
                        Case "04"
                            TmpYuhyung1 = "보    험"
                        Case "05"
                            TmpYuhyung1 = "의료급여"
                        Case "06"
                            TmpYuhyung1 = "일    반"
                        Case "07"
                            TmpYuhyung1 = "자    보"
                        Case "08"
                            TmpYuhyung1 = "산    재"
                        Case "09"
                            TmpYuhyung1 = "보험100%"
                    End Select

                    ' Progress text; in pass 1 its count part is always 0.
                    lblInfo.Text = TmpYmd & "-" & TmpYuhyung & "-" & TmpSnCnt

                    Dim TmpSaup As String = Trim(ro("sn_saup") & "")
                    Dim TmpWeibgu As String = Trim(ro("sn_weibgu") & "")
                    Dim TmpJinchal As String = Trim(ro("sn_jinchal") & "")

                    ' Key values read back from the source are escaped again before building the
                    ' lookup and write statements.
                    Dim TmpSaupSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(TmpSaup)
                    Dim TmpWeibguSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(TmpWeibgu)
                    Dim TmpYuhyungSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(TmpYuhyung))
                    Dim TmpJinchalSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(TmpJinchal)
                    Dim TmpYmdSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(TmpYmd))

                    ' The p100 sums are NULL when no st row matched; IsNumeric rejects DBNull, so
                    ' they become 0. The variables stay typed Object, so their sum in the SQL
                    ' below is computed late-bound.
                    Dim Tmp100Below As Object = ro("p100bon")
                    Tmp100Below = If(IsNumeric(Tmp100Below), CDbl(Tmp100Below), 0)
                    Dim TmpChungBelow As Object = ro("p100chung")
                    TmpChungBelow = If(IsNumeric(TmpChungBelow), CDbl(TmpChungBelow), 0)

                    ' Insert-or-add: look for the scratch row with the same five key values, then
                    ' either create it or add this row's figures onto it.
                    SQL = $"
                    SELECT * FROM {Tongsunap}
                    WHERE ts_saup = '{TmpSaupSql}'
                    AND ts_weibgu = '{TmpWeibguSql}'
                    AND ts_yuhyung = '{TmpYuhyungSql}'
                    AND ts_jinchal = '{TmpJinchalSql}' 
                    AND ts_ymd = '{TmpYmdSql}' "

                    Dim ds As DataTable = My_SELECT(myCon, SQL, "test")

                    ' The first occurrence of a key writes every column. REPLACE acts as a plain
                    ' insert here, because the lookup just found no row with this primary key.
                    ' ts_p100chong stores the sum of the two p100 parts; for example, 12,000
                    ' patient share and 8,000 claim give 20,000.
                    If ds.Rows.Count = 0 Then
                        Dim TmpYoilSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(TmpYoilName & "")

                        SQL = $"
                        REPLACE {Tongsunap} SET
                          ts_saup = '{TmpSaupSql}'
                        , ts_weibgu = '{TmpWeibguSql}'
                        , ts_yuhyung = '{TmpYuhyungSql}'
                        , ts_jinchal = '{TmpJinchalSql}'
                        , ts_ymd = '{TmpYmdSql}'
                        , ts_yoil = '{TmpYoilSql}'
                        , ts_yuhyungmyung = '{TmpYuhyung1}'
                        , ts_cnt = {TmpSnCnt}
                        , ts_chong = {TmpChongKumak}
                        , ts_chung = {TmpChungKumak}
                        , ts_bon = {TmpBonKumak}
                        , ts_bigup = {TmpBigubKumak}
                        , ts_cash = {TmpCash}
                        , ts_cashyong = {TmpCashYong}
                        , ts_card = {TmpCard}
                        , ts_tongjang = {TmpTongjusaCash}
                        , ts_dc = {TmpDc}
                        , ts_misu = {TmpMisu}
                        , ts_hb = {TmpHB}
                        , ts_drugmargin = {TmpDrug}
                        , ts_schong = {TmpSChong}
                        , ts_gongkumak = {TmpGongkum}
                        , ts_vatKumak = {TmpVatkum}
                        , ts_jangkumak = {TmpJangKumak}
                        , ts_jiwon = {TmpJiwonKumak}
                        , ts_preg = {TmpPregumak}
                        , ts_daebul = {TmpDaebulGeumak}
                        , ts_sanghan = {TmpSanghanGeumak}
                        , ts_chong100 = {TmpChong100}
                        , ts_jchong = {TmpJChong}
                        , ts_bhchung = {TmpbchungKumak}
                        , ts_bhbon = {TmpbbonKumak}
                        , ts_bhbigup = {TmpbbigupKumak}
                        , ts_bh100chong = {Tmpb100chongKumak}
                        , ts_p100chong = {Tmp100Below + TmpChungBelow}
                        , ts_p100bon = {Tmp100Below}
                        , ts_p100chung = {TmpChungBelow}"

                        My_EXECUTE(myCon, SQL, "test")
                    Else
                        ' A matching row already exists when another source group shares the key.
                        ' That happens with kind 1 and kind 5 rows on the same day, with flagged
                        ' and unflagged bank rows, or with the pass 1 row for the same key. Every
                        ' measure is added onto the existing values. ts_yoil and ts_yuhyungmyung
                        ' keep their first values, since they depend only on the key.
                        SQL = $"
                        UPDATE {Tongsunap} SET 
                          ts_cnt = ts_cnt + {TmpSnCnt}
                        , ts_chong = ts_chong + {TmpChongKumak}
                        , ts_chung = ts_chung + {TmpChungKumak}
                        , ts_bon = ts_bon + {TmpBonKumak}
                        , ts_bigup = ts_bigup + {TmpBigubKumak}
                        , ts_cash = ts_cash + {TmpCash}
                        , ts_cashyong = ts_cashyong + {TmpCashYong}
                        , ts_card = ts_card + {TmpCard}
                        , ts_tongjang = ts_tongjang + {TmpTongjusaCash}
                        , ts_dc = ts_dc + {TmpDc}
                        , ts_misu = ts_misu + {TmpMisu}
                        , ts_hb = ts_hb + {TmpHB}
                        , ts_drugmargin = ts_drugmargin + {TmpDrug}
                        , ts_schong = ts_schong + {TmpSChong}
                        , ts_gongkumak = ts_gongkumak + {TmpGongkum}
                        , ts_vatkumak = ts_vatkumak + {TmpVatkum}
                        , ts_jangkumak = ts_jangkumak + {TmpJangKumak}
                        , ts_jiwon = ts_jiwon + {TmpJiwonKumak}
                        , ts_preg = ts_preg + {TmpPregumak}
                        , ts_daebul= ts_daebul + {TmpDaebulGeumak}
                        , ts_sanghan = ts_sanghan + {TmpSanghanGeumak}
                        , ts_chong100 = ts_chong100 + {TmpChong100}
                        , ts_jchong = ts_jchong + {TmpJChong}
                        , ts_bhchung = ts_bhchung + {TmpbchungKumak}
                        , ts_bhbon = ts_bhbon + {TmpbbonKumak}
                        , ts_bhbigup = ts_bhbigup + {TmpbbigupKumak}
                        , ts_bh100chong = ts_bh100chong + {Tmpb100chongKumak}  
                        , ts_p100chong = ts_p100chong + {Tmp100Below + TmpChungBelow}
                        , ts_p100bon = ts_p100bon + {Tmp100Below}
                        , ts_p100chung = ts_p100chung + {TmpChungBelow}
                        WHERE ts_saup = '{TmpSaupSql}' 
                        AND ts_weibgu = '{TmpWeibguSql}' 
                        AND ts_yuhyung = '{TmpYuhyungSql}' 
                        AND ts_jinchal = '{TmpJinchalSql}' 
                        AND ts_ymd = '{TmpYmdSql}' "

                        My_EXECUTE(myCon, SQL, "test")
                    End If

                    ds.Dispose()

                    ' Percent of this year's rows done. For example, 3 of 8 rows gives CLng(37.5),
                    ' which Visual Basic rounds to the even value 38.
                    nCount += 1
                    cBar.Value = CLng(nCount / tCount * 100)
                    cBar.ProgressText = CLng(nCount / tCount * 100) & "%"
                Next
            End If

            dt.Dispose()

' Reached after each processed year and after a skipped one. Moving TmpSYmd to 0101 of the next
' year starts the next pass at the year's beginning, and the loop ends once the year passes the
' end year.
Skip_month:
            tmpYY += 1
            TmpSYmd = Format(tmpYY, "0000") & "0101"
        End While
    End Sub

    ''' <summary>
    ''' Reads the scratch table back with a second GROUP BY, summing away the doctor and visit parts
    ''' of its key, and lays the result out in sprList. Sums are kept at four levels: s_ for the
    ''' current row, sg_ for the current group (written onto the group's header row), t_ for the
    ''' grand total, and Arr* for business codes 01–04. Each detail row is also added to SList for
    ''' the graph.
    ''' </summary>
    Private Sub DataDisplay(YuChk As String, Yoil As String)
        Dim Yoilname As String = ""
        Dim Yuhyung As String = ""
        Dim OldYmd As String = ""
        Dim OldYuhyung As String = ""

        Dim nCount As Long = 0
        Dim tCount As Long = 0
        Dim nRow As Integer = 0

        Dim s_Cnt As Long = 0
        Dim s_Chong As Double = 0
        Dim s_Chung As Double = 0
        Dim s_Bon As Double = 0
        Dim s_Bigub As Double = 0
        Dim s_Cash As Double = 0
        Dim s_Card As Double = 0
        Dim s_CashYong As Double = 0
        Dim s_Tongjang As Double = 0
        Dim s_Dc As Double = 0
        Dim s_Misu As Double = 0
        Dim s_Hb As Double = 0

        Dim t_Cnt As Long = 0
        Dim t_Chong As Double = 0
        Dim t_Chung As Double = 0
        Dim t_Bon As Double = 0
        Dim t_Bigup As Double = 0
        Dim t_Cash As Double = 0
        Dim t_Card As Double = 0
        Dim t_Tongjang As Double = 0
        Dim t_Dc As Double = 0
        Dim t_Misu As Double = 0
        Dim t_Hb As Double = 0
        Dim t_CashYong As Double = 0

        Dim s_Drugmargin As Double = 0
        Dim s_Schong As Double = 0
        Dim t_Drugmargin As Double = 0
        Dim t_Schong As Double = 0
        Dim s_Gongkum As Double = 0
        Dim s_Vatkum As Double = 0
        Dim t_Gongkum As Double = 0
        Dim t_Vatkum As Double = 0

        Dim s_Jangkumak As Double = 0
        Dim s_Jiwon As Double = 0
        Dim s_Pregkumak As Double = 0
        Dim s_Daebul As Double = 0
        Dim s_Sanghan As Double = 0
        Dim s_chong100 As Double = 0
        Dim s_jchong As Double = 0
        Dim s_bChung As Double = 0
        Dim s_Bbon As Double = 0
        Dim s_Bbigup As Double = 0
        Dim s_Bchong As Double = 0

        Dim t_Jangkumak As Double = 0
        Dim t_Jiwon As Double = 0
        Dim t_Pregkumak As Double = 0
        Dim t_Daebul As Double = 0
        Dim t_Sanghan As Double = 0
        Dim t_chong100 As Double = 0
        Dim t_jchong As Double = 0
        Dim t_bChung As Double = 0
        Dim t_Bbon As Double = 0
        Dim t_Bbigup As Double = 0
        Dim t_Bchong As Double = 0

        Dim sg_Cnt As Long = 0
        Dim sg_Chong As Double = 0
        Dim sg_Chung As Double = 0
        Dim sg_Bon As Double = 0
        Dim sg_Bigup As Double = 0
        Dim sg_Cash As Double = 0
        Dim sg_Card As Double = 0
        Dim sg_Tongjang As Double = 0
        Dim sg_Dc As Double = 0
        Dim sg_Misu As Double = 0
        Dim sg_Hb As Double = 0
        Dim sg_CashYong As Double = 0
        Dim sg_Drugmargin As Double = 0
        Dim sg_Schong As Double = 0
        Dim sg_Gongkum As Double = 0
        Dim sg_Vatkum As Double = 0

        Dim sg_Jangkumak As Double = 0
        Dim sg_Jiwon As Double = 0
        Dim sg_Pregkumak As Double = 0
        Dim sg_Daebul As Double = 0
        Dim sg_Sanghan As Double = 0
        Dim sg_chong100 As Double = 0
        Dim sg_jchong As Double = 0
        Dim sg_bChung As Double = 0
        Dim sg_Bbon As Double = 0
        Dim sg_Bbigup As Double = 0
        Dim sg_Bchong As Double = 0

        Dim ChuChk As Long = 0
        Dim flag As Integer = 1
        Dim SaupName As String = ""
        Dim SaupCode As String = ""

        ' Index 0–3 holds the totals for business codes 01–04; rows for any other code reach the
        ' grand total only.
        Dim ArrCnt(3) As Double
        Dim ArrChong(3) As Double
        Dim ArrChung(3) As Double
        Dim ArrBon(3) As Double
        Dim ArrBigup(3) As Double
        Dim ArrCash(3) As Double
        Dim ArrCashYong(3) As Double
        Dim ArrCard(3) As Double
        Dim ArrTongjang(3) As Double
        Dim ArrDc(3) As Double
        Dim ArrMisu(3) As Double
        Dim ArrHb(3) As Double
        Dim ArrDrugmargin(3) As Double
        Dim ArrSchong(3) As Double
        Dim Arrgongkum(3) As Double
        Dim Arrvatkum(3) As Double

        Dim ArrJangkumak(3) As Double
        Dim Arrjiwon(3) As Double
        Dim Arrpregkumak(3) As Double
        Dim Arrdaebul(3) As Double
        Dim Arrsanghan(3) As Double
        Dim Arrchong100(3) As Double
        Dim Arrjchong(3) As Double
        Dim ArrbChung(3) As Double
        Dim ArrBbon(3) As Double
        Dim ArrBbigup(3) As Double
        Dim ArrBchong(3) As Double

        Dim Arrp100chong(3) As Double
        Dim Arrp100bon(3) As Double
        Dim Arrp100chung(3) As Double

        Dim sg_p100chong As Double = 0
        Dim sg_p100Bon As Double = 0
        Dim sg_p100chung As Double = 0
        Dim t_p100chong As Double = 0
        Dim t_p100Bon As Double = 0
        Dim t_p100chung As Double = 0
        Dim s_p100chong As Double = 0
        Dim s_p100Bon As Double = 0
        Dim s_p100chung As Double = 0

        Dim SQL As String

        SList.Clear()

        SQL = ""
        ' Flat mode (no type filter, or chart mode) groups by business and period; type mode also
        ' splits by type. The non-grouped ts_yoil and ts_yuhyungmyung have one value per group,
        ' because each depends only on ts_ymd and ts_yuhyung respectively.
        If Trim(YuChk) = "0" Or Trim(Yoil) = "4" Then
            SQL += vbLf & " SELECT ts_saup AS saup, ts_yoil AS yoil, SUM(ts_cnt) AS tscnt, SUM(ts_chong) AS chong"
        Else
            SQL += vbLf & " SELECT ts_saup AS saup, ts_yoil AS yoil, ts_yuhyungmyung AS yuhyungmyung, SUM(ts_cnt) AS tscnt, SUM(ts_chong) AS chong"
        End If

        SQL += $"
        , SUM(ts_chung) AS chung, SUM(ts_bon) AS bon
        , SUM(ts_bigup) AS bigup, SUM(ts_cash) AS cash, SUM(ts_card) AS card, SUM(ts_tongjang) AS tongjang
        , SUM(ts_dc) AS dc, SUM(ts_misu) AS misu
        , SUM(ts_hb) AS hb ,  SUM(ts_cashyong) as cashyong
        , SUM(ts_drugmargin) as drug, SUM(ts_schong) as schong
        , SUM(ts_gongkumak) as gongkum, SUM(ts_vatkumak) as vatkum
        , SUM(ts_jangkumak) as jangkumak, SUM(ts_jiwon) as jiwon, SUM(ts_preg) as pregkumak
        , SUM(ts_daebul) as daebul, SUM(ts_sanghan) as sanghan
        , SUM(ts_chong100) as chong100 , SUM(ts_jchong) as jchong, SUM(ts_bhchung) as bohoonchung
        , SUM(ts_bhbon) as bohoonbon, SUM(ts_bhbigup) as bohoonbigup, SUM(ts_bh100chong) as bohoon100chong
        , SUM(ts_p100bon) p100bon, SUM(ts_p100chung) p100chung 
        FROM {Tongsunap} "

        If Trim(YuChk) = "0" Or Trim(Yoil) = "4" Then
            SQL += vbLf & " GROUP BY ts_saup, ts_ymd, ts_yoil"
        Else
            SQL += vbLf & " GROUP BY ts_saup, ts_ymd, ts_yuhyung"
        End If

        Dim dt As DataTable = My_SELECT(myCon, SQL, "test")

        ' No ORDER BY is given, so rows come in grouping order. In type mode a new header starts
        ' whenever a row's label differs from the previous row's label.
        If dt.Rows.Count > 0 Then
            tCount = dt.Rows.Count
            nRow = 0
            nCount = 0
            sprList.Sheets(0).RowCount = 0

            For Each ro As DataRow In dt.Rows
                Application.DoEvents()

                ' SaupName is the display text; SaupCode is the bare two-character code used for
                ' SList and the per-business arrays.
                SaupName = ro("saup") & " 사업자 "
                SaupCode = Trim(ro("saup") & "")

                Yoilname = Trim(ro("Yoil") & "")

                If Trim(YuChk) = "1" And Trim(Yoil) <> "4" Then Yuhyung = Trim(ro("Yuhyungmyung") & "")

                s_Cnt = ro("tscnt")
                s_Chong = ro("Chong")
                s_Chung = ro("Chung")
                s_Bon = ro("Bon")
                s_Bigub = ro("Bigup")
                s_Cash = ro("Cash")
                s_CashYong = ro("CashYong")
                s_Tongjang = ro("tongjang")
                s_Card = ro("Card")
                s_Dc = ro("Dc")
                s_Misu = ro("Misu")
                s_Hb = ro("Hb")

                s_Drugmargin = ro("drug")
                s_Schong = ro("Schong")
                s_Gongkum = ro("gongkum")
                s_Vatkum = ro("vatkum")

                s_Jangkumak = Trim(ro("jangkumak") & "")
                s_Jiwon = Trim(ro("jiwon") & "")
                s_Pregkumak = Trim(ro("pregkumak") & "")
                s_Daebul = Trim(ro("daebul") & "")
                s_Sanghan = Trim(ro("sanghan") & "")
                s_chong100 = Trim(ro("chong100") & "")
                s_jchong = Trim(ro("jchong") & "")
                s_bChung = Trim(ro("bohoonchung") & "")
                s_Bbon = Trim(ro("bohoonbon") & "")
                s_Bbigup = Trim(ro("bohoonbigup") & "")
                s_Bchong = Trim(ro("bohoon100chong") & "")

                ' The below-100/100 total is rebuilt from its two parts, matching what DataAdd
                ' stored in ts_p100chong.
                s_p100Bon = ro("p100bon")
                s_p100chung = ro("p100chung")
                s_p100chong = s_p100Bon + s_p100chung

                lblInfo.Text = Yoilname & "-" & s_Cnt & "-" & s_Chong

                With sprList.Sheets(0)
                    ' The sheet grows 100 rows at a time whenever nRow reaches the end. The spare
                    ' rows are trimmed by GetLastNonEmptyRow after the grand total.
                    If nRow >= .RowCount Then .RowCount += 100
                    .Cells(nRow, .Columns("사업자").Index).Value = SaupName

                    If Trim(YuChk) = "0" Or Trim(Yoil) = "4" Then
                        If nRow >= .RowCount Then .RowCount += 100
                        .Cells(nRow, .Columns("날짜").Index).Value = Yoilname
                    Else
                        ' Type mode: a new label opens a group with a header row. First, the
                        ' finished group's sums go into its header at nRow - flag, where flag is 1
                        ' plus the rows written since that header. Example: a header at row 0
                        ' makes nRow 1 and flag 1; two detail rows at 1 and 2 raise nRow to 3 and
                        ' flag to 3, so 3 − 3 points back to row 0. ChuChk stays 0 until the first
                        ' header, so no sums are written before one exists.
                        If Trim(Yoilname) <> Trim(OldYmd) Then
                            If nRow >= .RowCount Then .RowCount += 100

                            If ChuChk <> 0 Then
                                .Cells(nRow - flag, .Columns("건수").Index).Value = Format(sg_Cnt, "#,###")
                                .Cells(nRow - flag, .Columns("요양비용총액").Index).Value = Format(sg_Chong, "#,###")
                                .Cells(nRow - flag, .Columns("청구액").Index).Value = Format(sg_Chung, "#,###")
                                .Cells(nRow - flag, .Columns("본인부담").Index).Value = Format(sg_Bon, "#,###")

                                .Cells(nRow - flag, .Columns("비급여액").Index).Value = Format(sg_Bigup, "#,###")

                                .Cells(nRow - flag, .Columns("현금수납").Index).Value = Format(sg_Cash, "#,###")
                                .Cells(nRow - flag, .Columns("현금영수증").Index).Value = Format(sg_CashYong, "#,###")

                                .Cells(nRow - flag, .Columns("카드수납").Index).Value = Format(sg_Card, "#,###")
                                .Cells(nRow - flag, .Columns("통장입금").Index).Value = Format(sg_Tongjang, "#,###")

                                .Cells(nRow - flag, .Columns("할인금액").Index).Value = Format(sg_Dc, "#,###")
                                .Cells(nRow - flag, .Columns("미수발생금").Index).Value = Format(sg_Misu, "#,###")
                                .Cells(nRow - flag, .Columns("환불금액").Index).Value = Format(sg_Hb, "#,###")

                                .Cells(nRow - flag, .Columns("공급가액").Index).Value = Format(sg_Gongkum, "#,###")
                                .Cells(nRow - flag, .Columns("부가세").Index).Value = Format(sg_Vatkum, "#,###")

                                .Cells(nRow - flag, .Columns("장애인기금").Index).Value = Format(sg_Jangkumak, "#,###")
                                .Cells(nRow - flag, .Columns("지원금").Index).Value = Format(sg_Jiwon, "#,###")
                                .Cells(nRow - flag, .Columns("산전지원금").Index).Value = Format(sg_Pregkumak, "#,###")
                                .Cells(nRow - flag, .Columns("대불금").Index).Value = Format(sg_Daebul, "#,###")
                                .Cells(nRow - flag, .Columns("상한초과액").Index).Value = Format(sg_Sanghan, "#,###")
                                .Cells(nRow - flag, .Columns("100/100총액").Index).Value = Format(sg_chong100, "#,###")

                                .Cells(nRow - flag, .Columns("100/100미만총액").Index).Value = Format(sg_p100chong, "#,###")
                                .Cells(nRow - flag, .Columns("100/100미만본인부담").Index).Value = Format(sg_p100Bon, "#,###")
                                .Cells(nRow - flag, .Columns("100/100미만청구액").Index).Value = Format(sg_p100chung, "#,###")
                            End If

                            .Cells(nRow, .Columns("사업자").Index).Value = Yoilname
                            ' The header row gets the label in the business column and a tinted
                            ' background across all columns.
                            .Cells(nRow, 0, nRow, .ColumnCount - 1).BackColor = Color.FromArgb(214, 216, 254)
                            nRow += 1
                            ChuChk = nRow
                            OldYmd = Trim(Yoilname)

                            ' Clearing OldYuhyung makes the first type in the new group print its
                            ' name, even when it equals the last type of the previous group. The
                            ' sg_ sums then start again from zero.
                            OldYuhyung = ""
                            sg_Cnt = 0
                            sg_Chong = 0
                            sg_Chung = 0
                            sg_Bon = 0
                            sg_Bigup = 0
                            sg_Cash = 0
                            sg_Card = 0
                            sg_Tongjang = 0
                            sg_Dc = 0
                            sg_Misu = 0
                            sg_Hb = 0
                            sg_CashYong = 0

                            sg_Drugmargin = 0
                            sg_Schong = 0
                            sg_Gongkum = 0
                            sg_Vatkum = 0

                            sg_Jangkumak = 0
                            sg_Jiwon = 0
                            sg_Pregkumak = 0
                            sg_Daebul = 0
                            sg_Sanghan = 0
                            sg_chong100 = 0
                            sg_jchong = 0
                            sg_bChung = 0
                            sg_Bbon = 0
                            sg_Bbigup = 0
                            sg_Bchong = 0

                            sg_p100chong = 0
                            sg_p100Bon = 0
                            sg_p100chung = 0

                            flag = 1
                        End If

                        ' The type name goes into column 1 only on the first row of each type
                        ' within a group; later rows of the same type leave it blank.
                        If Trim(Yuhyung) <> Trim(OldYuhyung) Then
                            If nRow >= .RowCount Then .RowCount += 100
                            .Cells(nRow, .Columns("날짜").Index).Value = Trim(Yuhyung)
                            OldYuhyung = Trim(Yuhyung)
                        End If

                    End If

                    ' Detail row. The 건수 cell's Tag records this row's offset from its group
                    ' header (flag). In flat mode flag keeps rising from 1 with each row.
                    If nRow >= .RowCount Then .RowCount += 100
                    .Cells(nRow, .Columns("사업자").Index).Value = SaupName
                    .Cells(nRow, .Columns("건수").Index).Value = Format(s_Cnt, "#,###")
                    .Cells(nRow, .Columns("건수").Index).Tag = flag
                    .Cells(nRow, .Columns("요양비용총액").Index).Value = Format(s_Chong, "#,###")
                    .Cells(nRow, .Columns("청구액").Index).Value = Format(s_Chung, "#,###")
                    .Cells(nRow, .Columns("본인부담").Index).Value = Format(s_Bon, "#,###")
                    .Cells(nRow, .Columns("비급여액").Index).Value = Format(s_Bigub, "#,###")
                    .Cells(nRow, .Columns("현금수납").Index).Value = Format(s_Cash, "#,###")

                    .Cells(nRow, .Columns("현금영수증").Index).Value = Format(s_CashYong, "#,###")

                    .Cells(nRow, .Columns("카드수납").Index).Value = Format(s_Card, "#,###")
                    .Cells(nRow, .Columns("통장입금").Index).Value = Format(s_Tongjang, "#,###")

                    .Cells(nRow, .Columns("할인금액").Index).Value = Format(s_Dc, "#,###")
                    .Cells(nRow, .Columns("미수발생금").Index).Value = Format(s_Misu, "#,###")
                    .Cells(nRow, .Columns("환불금액").Index).Value = Format(s_Hb, "#,###")

                    .Cells(nRow, .Columns("공급가액").Index).Value = Format(s_Gongkum, "#,###")
                    .Cells(nRow, .Columns("부가세").Index).Value = Format(s_Vatkum, "#,###")

                    .Cells(nRow, .Columns("장애인기금").Index).Value = Format(s_Jangkumak, "#,###")
                    .Cells(nRow, .Columns("지원금").Index).Value = Format(s_Jiwon, "#,###")
                    .Cells(nRow, .Columns("산전지원금").Index).Value = Format(s_Pregkumak, "#,###")
                    .Cells(nRow, .Columns("대불금").Index).Value = Format(s_Daebul, "#,###")
                    .Cells(nRow, .Columns("상한초과액").Index).Value = Format(s_Sanghan, "#,###")
                    .Cells(nRow, .Columns("100/100총액").Index).Value = Format(s_chong100, "#,###")

                    .Cells(nRow, .Columns("100/100미만총액").Index).Value = Format(s_p100chong, "#,###")
                    .Cells(nRow, .Columns("100/100미만본인부담").Index).Value = Format(s_p100Bon, "#,###")
                    .Cells(nRow, .Columns("100/100미만청구액").Index).Value = Format(s_p100chung, "#,###")

                    ' Shortened labels used only for the chart; the grid keeps the full label.
                    ' Month mode turns yyyy-MM into yy-MM (two year digits plus the last three
                    ' characters). Day mode keeps characters 3–4 plus the last six.
                    If Opt_Period0.Checked Then Yoilname = Mid(Yoilname, 3, 2) & Strings.Right(Yoilname, 6)
                    If Opt_Period1.Checked Then Yoilname = Mid(Yoilname, 3, 2) & Strings.Right(Yoilname, 3)

                    ' Arguments follow the constructor's order, not the field order, and each
                    ' Double is narrowed to Single.
                    SList.Add(New Sunap(SaupCode, Yoilname, s_Cnt, s_Chong, s_Chung, s_Bon, s_Bigub, s_Cash, s_CashYong, s_Card, s_Dc, s_Misu, s_Hb, s_Gongkum, s_Vatkum, s_Jangkumak, s_Jiwon, s_Pregkumak, s_Daebul, s_Sanghan, s_chong100, s_p100chong, s_p100Bon, s_p100chung))

                    flag += 1
                End With

                ' Each row's figures feed the group sums here, then the grand sums and the
                ' per-business arrays below.
                sg_Cnt += s_Cnt
                sg_Chong += s_Chong
                sg_Chung += s_Chung
                sg_Bon += s_Bon
                sg_Bigup += s_Bigub
                sg_Cash += s_Cash
                sg_CashYong += s_CashYong
                sg_Card += s_Card
                sg_Tongjang += s_Tongjang
                sg_Dc += s_Dc
                sg_Misu += s_Misu
                sg_Hb += s_Hb

                sg_Drugmargin += s_Drugmargin
                sg_Schong += s_Schong
                sg_Gongkum += s_Gongkum
                sg_Vatkum += s_Vatkum

                sg_Jangkumak += s_Jangkumak
                sg_Jiwon += s_Jiwon
                sg_Pregkumak += s_Pregkumak
                sg_Daebul += s_Daebul
                sg_Sanghan += s_Sanghan
                sg_chong100 += s_chong100
                sg_jchong += s_jchong
                sg_bChung += s_bChung
                sg_Bbon += s_Bbon
                sg_Bbigup += s_Bbigup
                sg_Bchong += s_Bchong

                sg_p100chong += s_p100chong
                sg_p100Bon += s_p100Bon
                sg_p100chung += s_p100chung

                t_Cnt += s_Cnt
                t_Chong += s_Chong
                t_Chung += s_Chung
                t_Bon += s_Bon
                t_Bigup += s_Bigub
                t_Cash += s_Cash
                t_CashYong += s_CashYong
                t_Card += s_Card
                t_Tongjang += s_Tongjang
                t_Dc += s_Dc
                t_Misu += s_Misu
                t_Hb += s_Hb

                t_Drugmargin += s_Drugmargin
                t_Schong += s_Schong
                t_Gongkum += s_Gongkum
                t_Vatkum += s_Vatkum

                t_Jangkumak += s_Jangkumak
                t_Jiwon += s_Jiwon
                t_Pregkumak += s_Pregkumak
                t_Daebul += s_Daebul
                t_Sanghan += s_Sanghan
                t_chong100 += s_chong100
                t_jchong += s_jchong
                t_bChung += s_bChung
                t_Bbon += s_Bbon
                t_Bbigup += s_Bbigup
                t_Bchong += s_Bchong

                t_p100chong += s_p100chong
                t_p100Bon += s_p100Bon
                t_p100chung += s_p100chung

                ' Per-business sums by fixed code: 01 goes to index 0 through 04 to index 3.
                If SaupCode = "01" Then
                    ArrCnt(0) += s_Cnt
                    ArrChong(0) += s_Chong
                    ArrChung(0) += s_Chung
                    ArrBon(0) += s_Bon
                    ArrBigup(0) += s_Bigub
                    ArrCash(0) += s_Cash
                    ArrCashYong(0) += s_CashYong
                    ArrCard(0) += s_Card
                    ArrTongjang(0) += s_Tongjang
                    ArrDc(0) += s_Dc
                    ArrMisu(0) += s_Misu
                    ArrHb(0) += s_Hb

                    ArrDrugmargin(0) += s_Drugmargin
                    ArrSchong(0) += s_Schong
                    Arrgongkum(0) += s_Gongkum
                    Arrvatkum(0) += s_Vatkum

                    ArrJangkumak(0) += s_Jangkumak
                    Arrjiwon(0) += s_Jiwon
                    Arrpregkumak(0) += s_Pregkumak
                    Arrdaebul(0) += s_Daebul
                    Arrsanghan(0) += s_Sanghan
                    Arrchong100(0) += s_chong100
                    Arrjchong(0) += s_jchong
                    ArrbChung(0) += s_bChung
                    ArrBbon(0) += s_Bbon
                    ArrBbigup(0) += s_Bbigup
                    ArrBchong(0) += s_Bchong

                    Arrp100chong(0) += s_p100chong
                    Arrp100bon(0) += s_p100Bon
                    Arrp100chung(0) += s_p100chung

                ElseIf SaupCode = "02" Then
                    ArrCnt(1) += s_Cnt
                    ArrChong(1) += s_Chong
                    ArrChung(1) += s_Chung
                    ArrBon(1) += s_Bon
                    ArrBigup(1) += s_Bigub
                    ArrCash(1) += s_Cash
                    ArrCashYong(1) += s_CashYong
                    ArrCard(1) += s_Card
                    ArrTongjang(1) += s_Tongjang
                    ArrDc(1) += s_Dc
                    ArrMisu(1) += s_Misu
                    ArrHb(1) += s_Hb

                    ArrDrugmargin(1) += s_Drugmargin
                    ArrSchong(1) += s_Schong
                    Arrgongkum(1) += s_Gongkum
                    Arrvatkum(1) += s_Vatkum

                    ArrJangkumak(1) += s_Jangkumak
                    Arrjiwon(1) += s_Jiwon
                    Arrpregkumak(1) += s_Pregkumak
                    Arrdaebul(1) += s_Daebul
                    Arrsanghan(1) += s_Sanghan
                    Arrchong100(1) += s_chong100
                    Arrjchong(1) += s_jchong
                    ArrbChung(1) += s_bChung
                    ArrBbon(1) += s_Bbon
                    ArrBbigup(1) += s_Bbigup
                    ArrBchong(1) += s_Bchong

                    Arrp100chong(1) += s_p100chong
                    Arrp100bon(1) += s_p100Bon
                    Arrp100chung(1) += s_p100chung

                ElseIf SaupCode = "03" Then
                    ArrCnt(2) += s_Cnt
                    ArrChong(2) += s_Chong
                    ArrChung(2) += s_Chung
                    ArrBon(2) += s_Bon
                    ArrBigup(2) += s_Bigub
                    ArrCash(2) += s_Cash
                    ArrCashYong(2) += s_CashYong
                    ArrCard(2) += s_Card
                    ArrTongjang(2) += s_Tongjang
                    ArrDc(2) += s_Dc
                    ArrMisu(2) += s_Misu
                    ArrHb(2) += s_Hb

                    ArrDrugmargin(2) += s_Drugmargin
                    ArrSchong(2) += s_Schong
                    Arrgongkum(2) += s_Gongkum
                    Arrvatkum(2) += s_Vatkum

                    ArrJangkumak(2) += s_Jangkumak
                    Arrjiwon(2) += s_Jiwon
                    Arrpregkumak(2) += s_Pregkumak
                    Arrdaebul(2) += s_Daebul
                    Arrsanghan(2) += s_Sanghan
                    Arrchong100(2) += s_chong100
                    Arrjchong(2) += s_jchong
                    ArrbChung(2) += s_bChung
                    ArrBbon(2) += s_Bbon
                    ArrBbigup(2) += s_Bbigup
                    ArrBchong(2) += s_Bchong

                    Arrp100chong(2) += s_p100chong
                    Arrp100bon(2) += s_p100Bon
                    Arrp100chung(2) += s_p100chung

                ElseIf SaupCode = "04" Then
                    ArrCnt(3) += s_Cnt
                    ArrChong(3) += s_Chong
                    ArrChung(3) += s_Chung
                    ArrBon(3) += s_Bon
                    ArrBigup(3) += s_Bigub
                    ArrCash(3) += s_Cash
                    ArrCashYong(3) += s_CashYong
                    ArrCard(3) += s_Card
                    ArrTongjang(3) += s_Tongjang
                    ArrDc(3) += s_Dc
                    ArrMisu(3) += s_Misu
                    ArrHb(3) += s_Hb

                    ArrDrugmargin(3) += s_Drugmargin
                    ArrSchong(3) += s_Schong
                    Arrgongkum(3) += s_Gongkum
                    Arrvatkum(3) += s_Vatkum

                    ArrJangkumak(3) += s_Jangkumak
                    Arrjiwon(3) += s_Jiwon
                    Arrpregkumak(3) += s_Pregkumak
                    Arrdaebul(3) += s_Daebul
                    Arrsanghan(3) += s_Sanghan
                    Arrchong100(3) += s_chong100
                    Arrjchong(3) += s_jchong
                    ArrbChung(3) += s_bChung
                    ArrBbon(3) += s_Bbon
                    ArrBbigup(3) += s_Bbigup
                    ArrBchong(3) += s_Bchong

                    Arrp100chong(3) += s_p100chong
                    Arrp100bon(3) += s_p100Bon
                    Arrp100chung(3) += s_p100chung

                End If

                nCount += 1
                nRow += 1
                cBar.Value = CLng(nCount / tCount * 100)
                cBar.ProgressText = CLng(nCount / tCount * 100) & "%"
            Next

            ' The last group has no later label change to trigger its write, so its subtotal is
            ' written here to the same nRow - flag header position.
            If ChuChk <> 0 Then
                With sprList.Sheets(0)
                    If nRow >= sprList.Sheets(0).RowCount Then sprList.Sheets(0).RowCount += 100
                    .Cells(nRow - flag, .Columns("건수").Index).Value = Format(sg_Cnt, "#,###")
                    .Cells(nRow - flag, .Columns("요양비용총액").Index).Value = Format(sg_Chong, "#,###")
                    .Cells(nRow - flag, .Columns("청구액").Index).Value = Format(sg_Chung, "#,###")
                    .Cells(nRow - flag, .Columns("본인부담").Index).Value = Format(sg_Bon, "#,###")

                    .Cells(nRow - flag, .Columns("비급여액").Index).Value = Format(sg_Bigup, "#,###")

                    .Cells(nRow - flag, .Columns("현금수납").Index).Value = Format(sg_Cash, "#,###")
                    .Cells(nRow - flag, .Columns("현금영수증").Index).Value = Format(sg_CashYong, "#,###")

                    .Cells(nRow - flag, .Columns("카드수납").Index).Value = Format(sg_Card, "#,###")
                    .Cells(nRow - flag, .Columns("통장입금").Index).Value = Format(sg_Tongjang, "#,###")

                    .Cells(nRow - flag, .Columns("할인금액").Index).Value = Format(sg_Dc, "#,###")
                    .Cells(nRow - flag, .Columns("미수발생금").Index).Value = Format(sg_Misu, "#,###")
                    .Cells(nRow - flag, .Columns("환불금액").Index).Value = Format(sg_Hb, "#,###")

                    .Cells(nRow - flag, .Columns("공급가액").Index).Value = Format(sg_Gongkum, "#,###")
                    .Cells(nRow - flag, .Columns("부가세").Index).Value = Format(sg_Vatkum, "#,###")

                    .Cells(nRow - flag, .Columns("장애인기금").Index).Value = Format(sg_Jangkumak, "#,###")
                    .Cells(nRow - flag, .Columns("지원금").Index).Value = Format(sg_Jiwon, "#,###")
                    .Cells(nRow - flag, .Columns("산전지원금").Index).Value = Format(sg_Pregkumak, "#,###")
                    .Cells(nRow - flag, .Columns("대불금").Index).Value = Format(sg_Daebul, "#,###")
                    .Cells(nRow - flag, .Columns("상한초과액").Index).Value = Format(sg_Sanghan, "#,###")
                    .Cells(nRow - flag, .Columns("100/100총액").Index).Value = Format(sg_chong100, "#,###")

                    .Cells(nRow - flag, .Columns("100/100미만총액").Index).Value = Format(sg_p100chong, "#,###")
                    .Cells(nRow - flag, .Columns("100/100미만본인부담").Index).Value = Format(sg_p100Bon, "#,###")
                    .Cells(nRow - flag, .Columns("100/100미만청구액").Index).Value = Format(sg_p100chung, "#,###")
                End With
            End If

            ' Grand total row: the label spans the first two columns, followed by the t_ sums.
            With sprList.Sheets(0)
                If nRow >= .RowCount Then .RowCount += 100
                .AddSpanCell(nRow, 0, 1, 2)
                .Cells(nRow, .Columns("사업자").Index).Value = "【 전 체 합 계 】"
                .Cells(nRow, .Columns("건수").Index).Value = Format(t_Cnt, "#,###")
                .Cells(nRow, .Columns("요양비용총액").Index).Value = Format(t_Chong, "#,###")
                .Cells(nRow, .Columns("청구액").Index).Value = Format(t_Chung, "#,###")
                .Cells(nRow, .Columns("본인부담").Index).Value = Format(t_Bon, "#,###")

                .Cells(nRow, .Columns("비급여액").Index).Value = Format(t_Bigup, "#,###")

                .Cells(nRow, .Columns("현금수납").Index).Value = Format(t_Cash, "#,###")
                .Cells(nRow, .Columns("현금영수증").Index).Value = Format(t_CashYong, "#,###")

                .Cells(nRow, .Columns("카드수납").Index).Value = Format(t_Card, "#,###")
                .Cells(nRow, .Columns("통장입금").Index).Value = Format(t_Tongjang, "#,###")

                .Cells(nRow, .Columns("할인금액").Index).Value = Format(t_Dc, "#,###")
                .Cells(nRow, .Columns("미수발생금").Index).Value = Format(t_Misu, "#,###")
                .Cells(nRow, .Columns("환불금액").Index).Value = Format(t_Hb, "#,###")

                .Cells(nRow, .Columns("공급가액").Index).Value = Format(t_Gongkum, "#,###")
                .Cells(nRow, .Columns("부가세").Index).Value = Format(t_Vatkum, "#,###")

                .Cells(nRow, .Columns("장애인기금").Index).Value = Format(t_Jangkumak, "#,###")
                .Cells(nRow, .Columns("지원금").Index).Value = Format(t_Jiwon, "#,###")
                .Cells(nRow, .Columns("산전지원금").Index).Value = Format(t_Pregkumak, "#,###")
                .Cells(nRow, .Columns("대불금").Index).Value = Format(t_Daebul, "#,###")
                .Cells(nRow, .Columns("상한초과액").Index).Value = Format(t_Sanghan, "#,###")
                .Cells(nRow, .Columns("100/100총액").Index).Value = Format(t_chong100, "#,###")

                .Cells(nRow, .Columns("100/100미만총액").Index).Value = Format(t_p100chong, "#,###")
                .Cells(nRow, .Columns("100/100미만본인부담").Index).Value = Format(t_p100Bon, "#,###")
                .Cells(nRow, .Columns("100/100미만청구액").Index).Value = Format(t_p100chung, "#,###")

                .Cells(nRow, 0, nRow, .ColumnCount - 1).BackColor = Color.FromArgb(224, 248, 226)

                ' Drops the unused rows left by the 100-row growth, so RowCount becomes the index
                ' of the last row holding data plus 1.
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                ' When all businesses were searched and the combo has 1 to 4 entries, one total
                ' row per business is inserted above the grand total. The loop runs from the
                ' highest code down, and each AddRows inserts at nRow, pushing earlier inserts
                ' down, so the final order is 01, 02, … and then the grand total. Example: 3
                ' entries give rows for 01 and 02 from Arr index 0 and 1. With 1 entry the loop is
                ' empty; with 5 or more no rows are added.
                If Public_Main.com_saup.SelectedIndex = 0 Then
                    If nRow >= .RowCount Then .RowCount += 100

                    Select Case Public_Main.com_saup.Items.Count
                        Case 1 To 4
                            For TmpCnt As Integer = Public_Main.com_saup.Items.Count - 1 To 1 Step -1
                                sprList.Sheets(0).AddRows(nRow, 1)
                                .AddSpanCell(nRow, 0, 1, 2)
                                .Cells(nRow, .Columns("사업자").Index).Value = " [ 0" & TmpCnt & " 사업자 ]   합   계"
                                .Cells(nRow, .Columns("건수").Index).Value = Format(ArrCnt(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("요양비용총액").Index).Value = Format(ArrChong(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("청구액").Index).Value = Format(ArrChung(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("본인부담").Index).Value = Format(ArrBon(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("비급여액").Index).Value = Format(ArrBigup(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("현금수납").Index).Value = Format(ArrCash(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("현금영수증").Index).Value = Format(ArrCashYong(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("카드수납").Index).Value = Format(ArrCard(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("통장입금").Index).Value = Format(ArrTongjang(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("할인금액").Index).Value = Format(ArrDc(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("미수발생금").Index).Value = Format(ArrMisu(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("환불금액").Index).Value = Format(ArrHb(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("공급가액").Index).Value = Format(Arrgongkum(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("부가세").Index).Value = Format(Arrvatkum(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("장애인기금").Index).Value = Format(ArrJangkumak(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("지원금").Index).Value = Format(Arrjiwon(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("산전지원금").Index).Value = Format(Arrpregkumak(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("대불금").Index).Value = Format(Arrdaebul(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("상한초과액").Index).Value = Format(Arrsanghan(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("100/100총액").Index).Value = Format(Arrchong100(TmpCnt - 1), "#,###")

                                .Cells(nRow, .Columns("100/100미만총액").Index).Value = Format(Arrp100chong(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("100/100미만본인부담").Index).Value = Format(Arrp100bon(TmpCnt - 1), "#,###")
                                .Cells(nRow, .Columns("100/100미만청구액").Index).Value = Format(Arrp100chung(TmpCnt - 1), "#,###")

                                .Cells(nRow, 0, nRow, .ColumnCount - 1).BackColor = Color.FromArgb(228, 233, 216)
                            Next

                            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                    End Select
                End If

                ' The graph checkbox is enabled only after a display with data; the empty branch
                ' below leaves its state as it was.
                Call TongGraphChkGraphEnabled(True)

            End With
        Else
            ' No scratch rows: the grid is emptied, so TSPshow will refuse to print.
            sprList.Sheets(0).RowCount = 0
        End If

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Print entry point: assigns PrintSetting to a PrintDialog, computes page bounds from the
    ''' sheet's row count and hands off to TSPshow.
    ''' </summary>
    Sub mPrint()
        Dim tPrint As New PrintDialog With {
            .UseEXDialog = True
        }
        Dim StartPage As Integer = 1
        Dim EndPage As Integer = sprList.Sheets(0).RowCount - 1

        tPrint.PrinterSettings = PrintSetting
        TSPshow(True)
    End Sub

    ''' <summary>
    ''' Prints the grid with a title and footer built from the current options, stopping with a
    ''' message when the sheet has no rows. The title combines the type combo state (empty means by
    ''' date) with the checked period option.
    ''' </summary>
    Private Sub TSPshow(Optional preview As Boolean = False, Optional ShowPrtDialog As Boolean = False)
        Dim MyPrtInfo As New PrintInfo
        Dim MyPrtMargin As New PrintMargin
        Dim Header As String = ""
        Dim Footer As String = ""
        Dim PAGE As String = ""
        Dim FontString As String = ""

        Dim PrnDate As String = ""
        Dim SaupName As String = ""
        Dim JinchalName As String = ""
        Dim YuhyungName As String = ""
        Dim sCheck As String = ""

        SaupName = Trim(Public_Main.com_saup.Text)
        JinchalName = Trim(com_Jinchal.Text)

        If sprList.Sheets(0).RowCount = 0 Then
            Msg("인쇄할 데이터가 존재하지 않습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Public_Main.com_Yuhyung.Text = "" Then
            YuhyungName = "일자별"
        Else
            YuhyungName = "유형별"
        End If

        If Opt_Period0.Checked Then
            sCheck = "일계"
        ElseIf Opt_Period1.Checked Then
            sCheck = "월계"
        ElseIf Opt_Period2.Checked Then
            sCheck = "요일별"
        ElseIf Opt_Period3.Checked Then
            sCheck = "환자별"
        End If

        PAGE = YuhyungName & " " & sCheck

        ' Date.Now is converted to text and sliced at fixed positions. This yields yyyy-MM-dd only
        ' when the current culture writes dates as a four-digit year, separator, two-digit month,
        ' separator and two-digit day.
        PrnDate = Mid(Date.Now, 1, 4) & "-" & Mid(Date.Now, 6, 2) & "-" & Mid(Date.Now, 9, 2)
        ' FarPoint header markup: /fn and /fz set font name and size, and the other /f codes set
        ' style flags. /c, /l and /r align text, /n breaks the line, and /p and /pc insert the
        ' page number and page count.
        FontString = "/fn""돋움""/fz""18""/fb1/fi0/fu1/fk0/fs1"
        Dim TextString As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0"

        Header = "/c" & FontString & " 수    납    현    황  (" & PAGE & ") /n /n"

        Dim sDate As String
        Dim eDate As String

        ' Same fixed-position slicing on the picker text, giving yyyy.MM.dd when the picker shows
        ' a yyyy-MM-dd style value.
        sDate = Strings.Left(Public_Main.dt_sYmd.Text, 4) & "." & Mid(Public_Main.dt_sYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_sYmd.Text, 9, 2)
        eDate = Strings.Left(Public_Main.dt_eYmd.Text, 4) & "." & Mid(Public_Main.dt_eYmd.Text, 6, 2) & "." & Mid(Public_Main.dt_eYmd.Text, 9, 2)

        Footer = "/l" & TextString & "[" & SaupName & " - " & JinchalName & "] /n"
        Footer += "/l" & TextString & "출력일자 : " & PrnDate & "/c" & TextString & "기간 : " & sDate & " ~ " & eDate & "/rPage: /pc///p"

        ' Landscape, monochrome, centred horizontally, all pages. Smart print starts at scale 1
        ' and may shrink in 0.01 steps down to 0.6 to fit the width on one page, allowing up to
        ' 1000 pages tall.
        With sprList.Sheets(0).PrintInfo
            .Header = Header + Footer
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .Orientation = PrintOrientation.Landscape
            .ShowColor = False
            .PrintType = PrintType.All
            .Centering = Centering.Horizontal

            Dim SmartPrintRules As New SmartPrintRulesCollection
            SmartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(ResetOption.Current, 1, 0.6, 0.01))
            .SmartPrintRules = SmartPrintRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With

        sprList.SafePrint(sprList, 0)
    End Sub

    ''' <summary>
    ''' Initial graph setup. It hides the option controls and disables the graph checkbox until a
    ''' search has filled SList. It then creates Graph over the grid sheet and fills the chart-type
    ''' choices, with bar as the default.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        Call TongGraph1_VisibleOption(False)

        Call TongGraphChkGraphEnabled(False)

        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)

        Call SetCmbOptionItemAdd()
        Call GraphDesignLocation()
    End Sub

    Private Sub SetCmbOptionItemAdd()
        TongGraph1.cmbOptionItemAdd({"bar", "line", "Clusterbar", "Point", "Area"})

        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub GraphDesignLocation()
        TongGraph1.SetpnlTxt(129, 27)
    End Sub

    ''' <summary>
    ''' The control raises this event with the checked state as sender. Turning it on shows the
    ''' options and refills both combos; turning it off hides them and the chart sheet header.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        If CBool(sender) Then
            TongGraph1_VisibleOption(True)

            Call TongGraphCmbGubunItemAdd()

            Call TongGraphCmbMyungItemAdd()
        Else
            Call TongGraph1_VisibleOption(False)

            Graph.SetSheetHeaderVisible(False)
        End If
    End Sub

    ''' <summary>
    ''' Choosing a business, choosing a measure or pressing a key in the count box all redraw
    ''' through TongGraphValue.
    ''' </summary>
    Private Sub TongGraph1_cmbGubunSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGubunSelect
        Call TongGraphValue()
    End Sub

    Private Sub TongGraph1_cmbGraphMyungSelect(sender As Object, e As EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        Call TongGraphValue()
    End Sub

    Private Sub TongGraphChkGraphEnabled(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub TongGraph1_VisibleOption(bool As Boolean)
        TongGraph1.SetDesignVisible(TongGraph1, bool, bool, False, bool, bool)
    End Sub

    ''' <summary>
    ''' Only codes 01 and 02 are offered; TongGraphValue takes the first two characters as the SList
    ''' business code.
    ''' </summary>
    Private Sub TongGraphCmbGubunItemAdd()
        TongGraph1.cmbGubunItemAdd({"01 사업자", "02 사업자"})
        TongGraph1.SetCmbGubunTxt("사업자 선택")
    End Sub

    ''' <summary>
    ''' These names must match GetOrderby's cases exactly. The cash-receipt entry is spelled 현금영수중
    ''' here and in GetOrderby, while the grid column is 현금영수증. The two lists must stay identical,
    ''' or the measure falls through to 0.
    ''' </summary>
    Private Sub TongGraphCmbMyungItemAdd()
        TongGraph1.cmbMyungItemClear()
        TongGraph1.cmbGraphItemsAdd(New String() {"건수", "요양비용총액", "청구액", "본인부담", "비급여액", "현금수납", "현금영수중", "카드수납", "할인금액", "미수발생금", "환불금액", "공급가액", "부가세", "장애인기금", "지원금", "산전지원금", "대불금", "상한초과액", "100/100총액", "100/100미만총액", "100/100미만본인부담", "100/100미만청구액"})
        TongGraph1.SetCmbTxt("값 선택")
    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        Call TongGraphValue()
    End Sub

    ''' <summary>
    ''' Redraws the chart from SList. It keeps the chosen business's rows, sorts them by the chosen
    ''' measure from largest down, projects them to anonymous objects with the same member names,
    ''' then plots the first N. It exits with no change when there is no data, no measure chosen or
    ''' no row for that business.
    ''' </summary>
    Private Sub TongGraphValue()
        Dim TongGetValue As Integer '자료 갯수 
        Dim SaupValue As String     '사업자
        Dim TxtValue As String      '항목

        '자료 로딩
        If SList.Count = 0 Then Exit Sub

        TongGetValue = Val(TongGraph1.GetTxt())
        SaupValue = Strings.Left(TongGraph1.GetCmbGubunTxt(), 2)
        TxtValue = TongGraph1.GetCmbTXT()

        If TxtValue = "값 선택" Or TxtValue = "" Then Exit Sub

        ' Sort example: counts 5, 12 and 9 give 12, 9, 5. The projection keeps member names
        ' identical to Sunap, so GetOrderby's late-bound lookups work on both.
        Dim Arr = SList.Where(Function(s) s.saup = SaupValue).OrderByDescending(Function(s) GetOrderby(s, TxtValue)).Select(Function(s) New With {s.Myung, s.Gunsoo, s.YoyangM, s.CHungguM, s.boninM, s.Bigeubyeo, s.HyeongeumSunap, s.HyeongeumBil, s.Cardsunap, s.Discount, s.MisooM, s.RefundM, s.GongGeubM, s.BoogaseM, s.PatientM, s.HelpM, s.SanhelpM, s.hChongM, s.hMimanM, s.DaebulGeum, s.SangHanM, s.hBoodamM, s.hChungGuM}).ToArray
        If Arr.Length = 0 Then Exit Sub

        Graph.Clear()

        ' Rows is the zero-based index of the last item to plot.
        Dim Rows As Integer = GraphValue_Number(Arr)

        SetGraphValue(Arr, TxtValue, Rows)

        Graph.YPlotAreaAdd("수납현황", TxtValue)

        ' At index 19 or above (20 or more bars), the axis font drops to 7 points so the labels
        ' fit.
        If Rows >= 19 Then
            Graph.YpaFontChange(New Font("regular", 7))
        Else
            Graph.YpaFontChange(New Font("돋움", 9))
        End If

        Graph.ChartAdd()

        Graph.SetSheetHeaderVisible(True)
    End Sub

    ''' <summary>
    ''' Adds one series point per item in sorted order and stops after index Row, so Row 4 plots
    ''' five items. GetOrderby's Single result is stored in an Integer, which rounds ties to the
    ''' even whole number; for example, 12,345.5 becomes 12,346.
    ''' </summary>
    Private Sub SetGraphValue(SListArr As Array, GetCmbTXT As String, Row As Integer)
        Dim TmpCnt As Integer = -1

        For Each s In SListArr
            TmpCnt += 1
            Dim dqt As Integer = GetOrderby(s, GetCmbTXT)

            Graph.YSeriesAdd(s.Myung, dqt, GetCmbTXT)

            If Row = TmpCnt Then
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Turns the count typed in the graph box into the last index to plot. Val gives 0 for empty or
    ''' non-numeric text, which means all items. Example with 10 items: 0 gives 9, 3 gives 2, and 25
    ''' is capped to 9. A negative entry gives an index SetGraphValue never reaches, so all items
    ''' are plotted.
    ''' </summary>
    Private Function GraphValue_Number(SListArr As Array) As Integer
        Dim TongGetValue As Integer '자료 갯수 

        TongGetValue = Val(TongGraph1.GetTxt())

        Dim CountT As Integer = If(TongGetValue = 0, SListArr.Length - 1, TongGetValue - 1)

        If CountT > SListArr.Length - 1 Then
            CountT = SListArr.Length - 1
        End If

        Return CountT
    End Function


    ''' <summary>
    ''' Maps a measure label to the matching member of a Sunap or its anonymous projection through
    ''' late binding, so any object with these member names works. A label not listed here returns
    ''' the default 0.
    ''' </summary>
    Private Function GetOrderby(s As Object, GetCmbTXT As String) As Single
        Select Case GetCmbTXT
            Case "건수"
                Return s.Gunsoo
            Case "요양비용총액"
                Return s.YoyangM
            Case "청구액"
                Return s.CHungguM
            Case "본인부담"
                Return s.boninM
            Case "비급여액"
                Return s.Bigeubyeo
            Case "현금수납"
                Return s.HyeongeumSunap
            Case "현금영수중"
                Return s.HyeongeumBil
            Case "카드수납"
                Return s.Cardsunap
            Case "할인금액"
                Return s.Discount
            Case "미수발생금"
                Return s.MisooM
            Case "환불금액"
                Return s.RefundM
            Case "공급가액"
                Return s.GongGeubM
            Case "부가세"
                Return s.BoogaseM
            Case "장애인기금"
                Return s.PatientM
            Case "지원금"
                Return s.HelpM
            Case "산전지원금"
                Return s.SanhelpM
            Case "대불금"
                Return s.DaebulGeum
            Case "상한초과액"
                Return s.SangHanM
            Case "100/100총액"
                Return s.hChongM
            Case "100/100미만총액"
                Return s.hMimanM
            Case "100/100미만본인부담"
                Return s.hBoodamM
            Case "100/100미만청구액"
                Return s.hChungGuM
        End Select
    End Function


    ''' <summary>
    ''' sender carries the chosen chart type as text. After the series kind is switched, the chart
    ''' is redrawn only if a measure is already chosen.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries

        Select Case sender
            Case "bar"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Clusterbar)
            Case "Point"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End Select

        Dim txt As String = TongGraph1.GetCmbTXT()

        If txt <> "값 선택" And txt <> "" Then
            Call TongGraphValue()
        End If
    End Sub

    ''' <summary>
    ''' The deposit option is visible only while chk_Mid is checked, and unchecking chk_Mid also
    ''' clears it. Re-checking chk_Mid therefore always starts with kind 4 rows excluded from
    ''' billing amounts.
    ''' </summary>
    Private Sub chk_Mid_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Mid.CheckedChanged
        chk보증금.Visible = chk_Mid.Checked
        If Not chk_Mid.Checked Then
            chk보증금.Checked = False
        End If
    End Sub
End Class
End Namespace
