' Builds regional patient statistics for a chosen period. mSearch recreates two scratch tables,
' and TongList copies matching inpatient stays and monthly outpatient visit rows into the visit
' table (TongOld). For each visit, TongSave adds or updates one demographic row per chart in the
' name table (TongName). DispCheck then aggregates those tables at sido, gugun or dong level, into
' sheet 0 with sex columns or sheet 2 with age-band columns. It counts either visits (the join of
' both tables) or people (the name table alone), while DataList lists each chart on sheet 1. Each
' aggregation refills LCList, which GraphValue turns into chart series for the items checked in
' TongGraph1, and TLCprint prints whichever sheet is asked for.
Imports ConvenientLib.Extensions
Imports cspControls
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports System.Linq
Imports System.Collections.Generic

Namespace lanraLio
Public Class frmTongLC
    '--> 클래스 생성시 Start
    Public Public_Main As New frmStatMain

    ''' <summary>
    ''' Stays True until Load has finished, so the count/person radio handler ignores CheckedChanged
    ''' events raised while the controls are being initialised.
    ''' </summary>
    Private OpenFlag As Boolean = True
    ''' <summary>
    ''' optchk turns True at the end of Load; together with optchkint it lets the region-level
    ''' handler redraw once per pair of CheckedChanged events (traced in opt_Gubun1_CheckedChanged).
    ''' </summary>
    Private optchk As Boolean = False
    Private optchkint As Integer

    ''' <summary>
    ''' Names of the per-visit and per-chart scratch tables, built in Load from COMNAME with hyphens
    ''' turned into underscores plus the selected site value, so each COMNAME and site pair gets its
    ''' own tables.
    ''' </summary>
    Private TongOld, TongName As String
    Private printsetting As Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' Item names checked in the graph control; it stays Nothing until the first selection, and the
    ''' key-down and series handlers skip redrawing until then.
    ''' </summary>
    Private s1Name() As String
    ''' <summary>
    ''' Created in TongGraph1_Load on the first sheet and re-pointed to the active sheet before each
    ''' draw or clear.
    ''' </summary>
    Private Graph As cspModComSpread.SpreadGraphController

    ''' <summary>
    ''' Rows behind the chart: DispCheck clears it and the display routine it calls refills it, so
    ''' it mirrors the last aggregation shown.
    ''' </summary>
    Private LCList As New List(Of LCModel)
    ''' <summary>
    ''' Count views fill Man, Woman, Gita and Hap per region; age views add one entry per age band
    ''' with Age and AgeCnt, plus one total entry carrying only Hap, every other field staying 0.
    ''' </summary>
    Private Structure LCModel
        Public Address As String
        Public Man, Woman, Age, AgeCnt, Gita, Hap As Integer

        Public Sub New(Address As String, Optional Man As Integer = 0, Optional Woman As Integer = 0, Optional Age As Integer = 0, Optional AgeCnt As Integer = 0, Optional Gita As Integer = 0, Optional Hap As Integer = 0)
            Me.Address = Address
            Me.Man = Man
            Me.Woman = Woman
            Me.Age = Age
            Me.AgeCnt = AgeCnt
            Me.Gita = Gita
            Me.Hap = Hap
        End Sub
    End Structure

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for use inside the single-quoted literals of
    ''' the SQL built below; Nothing is returned unchanged. Table names such as TongOld, TongName
    ''' and oldtable are concatenated directly, not passed through here.
    ''' </summary>
    Private Function SqlText(value As String) As String
        If value Is Nothing Then Return value
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Order matters: the scratch table names need the main form's site value, TmpTableCreate needs
    ''' those names, and OpenFlag and optchk are flipped last so handlers raised during setup do
    ''' nothing.
    ''' </summary>
    Private Sub frmTongLC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '--> Form Load 때 기본 정보 Setting
        Dim strDate As String

        ' Summary and age sheets start empty; sheet 1 is sized later by DataList.
        sprList.Sheets(0).RowCount = 0
        sprList.Sheets(2).RowCount = 0

        SpreadSetCursor(Me)
        strDate = Format(DateTime.Now, "yyyyMMdd")

        MCombox_Doctor(Me.com_Jinchal, strDate, True, True, True, "")

        With com_GongSang
            ' Binds a key/value dictionary so SelectedValue yields the code (for example "C")
            ' while the description is shown; mSearch later discards any code not in its own list,
            ' such as "0".
            .DataSource = New BindingSource(New Dictionary(Of String, String) From {
                {"0", "무"},
                {"1", "공 상 진 료"},
                {"4", "보훈(수급권자)"},
                {"7", "보훈(무자격자)"},
                {"8", "6.25,예비역"},
                {"9", "군인공무원"},
                {"C", "차상위1종(희귀질환)"},
                {"E", "차상위2종(만성질환,18세미만)"},
                {"F", "차상위2종장애인(만성질환,18세미만)"},
                {"H", "희귀난치성질환 지원대상자"},
                {"G", "긴급복지의료 지원대상자"}
            }, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' Leaves nothing selected, which mSearch turns into an empty filter.
            .SelectedIndex = -1
        End With

        TongOld = "tongold" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        TongName = "tongname" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue

        Call TmpTableCreate()

        OpenFlag = False
        optchk = True
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons. It returns during Load and whenever the join of the two
    ''' scratch tables is empty, i.e. before a search has stored rows, so toggling before the first
    ''' search changes nothing.
    ''' </summary>
    Private Sub Opt_Gunsu_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_inwon.CheckedChanged, Opt_Gunsu.CheckedChanged
        If OpenFlag Then Exit Sub
        Dim strSQL As String
        Dim MyDt As DataTable

        strSQL = "select *" &
                 " from " & TongOld & ", " & TongName &
                 " where to_chart = tn_chart"
        MyDt = My_SELECT(myCon, strSQL, "test")
        If MyDt.Rows.Count = 0 Then Exit Sub

        ' Visit counts cannot be shown as a per-chart list, so the list check is cleared and
        ' locked; person mode clears it but leaves it usable. In both modes the age sheet is
        ' chosen when chk_Old is set.
        If Opt_Gunsu.Checked = True Then
            If chk_Old.Checked = True Then
                sprList.ActiveSheetIndex = 2
            Else
                sprList.ActiveSheetIndex = 0
            End If
            chk_List.Checked = False
            chk_List.Enabled = False
        ElseIf Opt_inwon.Checked = True Then
            If chk_Old.Checked = True Then
                sprList.ActiveSheetIndex = 2
            Else
                sprList.ActiveSheetIndex = 0
            End If
            chk_List.Checked = False
            chk_List.Enabled = True
        End If
        Call DispCheck()
    End Sub

    ''' <summary>
    ''' Checked switches to the per-chart list on sheet 1 and locks the level options and age check,
    ''' since DataList ignores them; unchecked returns to the age or summary sheet, unlocks them and
    ''' re-aggregates through DispCheck.
    ''' </summary>
    Private Sub chk_List_CheckedChanged(sender As Object, e As EventArgs) Handles chk_List.CheckedChanged
        If chk_List.Checked = False Then
            If chk_Old.Checked = False Then
                sprList.ActiveSheetIndex = 0
                opt_Gubun1.Enabled = True
                opt_Gubun2.Enabled = True
                opt_Gubun3.Enabled = True
                chk_Old.Enabled = True
                Call DispCheck()
            Else
                sprList.ActiveSheetIndex = 2
                opt_Gubun1.Enabled = True
                opt_Gubun2.Enabled = True
                opt_Gubun3.Enabled = True
                chk_Old.Enabled = True
                Call DispCheck()
            End If
        Else
            sprList.ActiveSheetIndex = 1
            opt_Gubun1.Enabled = False
            opt_Gubun2.Enabled = False
            opt_Gubun3.Enabled = False
            chk_Old.Enabled = False
            Call DataList()
        End If
    End Sub

    ''' <summary>
    ''' GraphClear runs before the active sheet changes, so it clears the chart on the sheet that
    ''' was showing; the new sheet is then chosen and redrawn.
    ''' </summary>
    Private Sub chk_Old_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Old.CheckedChanged
        GraphClear()
        If chk_Old.Checked = False Then
            If chk_List.Checked = False Then
                sprList.ActiveSheetIndex = 0
            Else
                sprList.ActiveSheetIndex = 1
            End If
        Else
            If chk_Old.Checked = True Then sprList.ActiveSheetIndex = 2
        End If

        Call DispCheck()
    End Sub

    Private Sub opt_Gubun1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Gubun3.CheckedChanged, opt_Gubun2.CheckedChanged, opt_Gubun1.CheckedChanged
        ' Graphs are offered only at sido level, so choosing the dong level hides the graph option
        ' at once, before any early return below.
        If opt_Gubun3.Checked = True Then SetTongGraphEnable(False)
        ' An event raised while optchk is still False, before Load ends, only primes optchkint to
        ' 1 and draws nothing.
        If optchk = False AndAlso optchkint = 0 Then
            optchkint = 1
            Return
        End If

        Dim strSQL As String
        Dim MyDt As DataTable

        strSQL = "select *" &
                 " from " & TongOld & ", " & TongName &
                 " where to_chart = tn_chart"
        MyDt = My_SELECT(myCon, strSQL, "test")
        ' Until a search has filled the scratch tables nothing is drawn and the counter is left as
        ' it is.
        If MyDt.Rows.Count = 0 Then Exit Sub

        ' A counter above 1 marks the second event of a pair: it is reset to 1 and drawing is
        ' skipped because the first event already redrew. Example: moving from level 1 to level 2
        ' raises two events; the first sees 1, calls DispCheck and sets 2, the second sees 2 and
        ' resets it to 1.
        If optchkint > 1 Then
            optchkint = 1
            optchk = True
            Return
        End If

        If opt_Gubun1.Checked = True AndAlso optchkint = 1 Then
            Call DispCheck()
            optchk = True
            optchkint += 1
        ElseIf opt_Gubun2.Checked = True AndAlso optchkint = 1 Then
            Call DispCheck()
            optchk = True
            optchkint += 1
        ElseIf opt_Gubun3.Checked = True AndAlso optchkint = 1 Then
            Call DispCheck()
            optchk = True
            optchkint += 1
        End If
    End Sub

    ''' <summary>
    ''' Reloads the doctor list for the main form's period each time the list drops down; the
    ''' Hanbang option and whether the first site entry is selected are passed as flags.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim strSymd, strEymd As String
        Dim HanBang, chkFlag As Boolean

        strSymd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        strEymd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        HanBang = If(Public_Main.opt_Hanbang.Checked = True, True, False)
        chkFlag = If(Public_Main.com_saup.SelectedIndex = 0, True, False)

        MCombox_Doctor(Me.com_Jinchal, strSymd, False, HanBang, chkFlag, strEymd)
    End Sub

    ''' <summary>
    ''' Drops and recreates both scratch tables, so every search starts empty. TongOld holds one row
    ''' per site, in/out code, chart, yuhyung, jinchal and date; its six-column primary key lets
    ''' REPLACE INTO collapse repeats of the same visit. TongName holds one row per chart with its
    ''' address levels, sex flags and age band.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim mySql As String

        If TableExist(myCon, "", "test", TongOld, False) = True Then
            mySql = ""
            mySql = mySql & " DROP TABLE  " & TongOld
            My_EXECUTE(myCon, mySql, "test")
        End If

        mySql = ""
        mySql = mySql & " CREATE TABLE " & TongOld & " ( "
        mySql = mySql & " to_saup VARCHAR(2) NOT NULL, "
        mySql = mySql & " to_weibgu VARCHAR(2) NOT NULL, "
        mySql = mySql & " to_chart VARCHAR(8) NOT NULL, "
        mySql = mySql & " to_yuhyung VARCHAR(2) NOT NULL, "
        mySql = mySql & " to_jinchal VARCHAR(2) NOT NULL, "
        mySql = mySql & " to_ymd VARCHAR(8) NOT NULL, "
        mySql = mySql & " to_chojae VARCHAR(1) DEFAULT '', "
        mySql = mySql & " PRIMARY KEY(to_saup, to_weibgu, to_chart, to_yuhyung, to_jinchal, to_ymd)) "
        ' Aria with Transactional=0 is a MariaDB storage choice; the rows are rebuilt on every
        ' search anyway.
        mySql = mySql & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, mySql, "test")

        If TableExist(myCon, "", "test", TongName, False) = True Then
            mySql = ""
            mySql = mySql & " DROP TABLE  " & TongName
            My_EXECUTE(myCon, mySql, "test")
        End If

        mySql = ""
        mySql = mySql & " CREATE TABLE " & TongName & " ( "
        mySql = mySql & " tn_chart VARCHAR(8) NOT NULL, "
        mySql = mySql & " tn_post VARCHAR(6) DEFAULT '', "
        mySql = mySql & " tn_male VARCHAR(1) DEFAULT '', "
        mySql = mySql & " tn_female VARCHAR(1) DEFAULT '', "
        ' Holds the age band 0–7 computed in TongSave, where 7 marks an unknown age.
        mySql = mySql & " tn_nai INTEGER, "
        ' tn_jumin receives the Encryptsql result and tn_enctype the WSREC.Setup237 value;
        ' DataList passes both back to DecryptValue.
        mySql = mySql & " tn_jumin VARCHAR(48) DEFAULT '', "
        mySql = mySql & " tn_spost VARCHAR(3) DEFAULT '', "
        mySql = mySql & " tn_sido VARCHAR(20) DEFAULT '', "
        mySql = mySql & " tn_gpost VARCHAR(3) DEFAULT '', "
        mySql = mySql & " tn_gugun VARCHAR(40) DEFAULT '', "
        mySql = mySql & " tn_dong VARCHAR(60) DEFAULT '', "
        mySql = mySql & " tn_enctype VARCHAR(1) DEFAULT 'Y', "
        mySql = mySql & " PRIMARY KEY(tn_chart)) "
        mySql = mySql & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, mySql, "test")
    End Sub

    ''' <summary>
    ''' Public entry for a search: reads the filters, rebuilds the scratch tables, fills them
    ''' through TongList for one site or for every site, then shows the list or the aggregate
    ''' depending on chk_List.
    ''' </summary>
    Public Sub mSearch()
        SetTongGraphEnable(False)
        ' The progress panel spans the sheet width minus 20 pixels while the tables are filled;
        ' TongList shows and hides it as well.
        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "지역별 통계 준비중..."

        Dim strSymd As String
        Dim strEymd As String

        Dim strSaup As String = Public_Main.com_saup.SelectedValue
        Dim strJinchal As String = com_Jinchal.SelectedValue
        Dim strWeibgu As String
        ' 1 means inpatient only, 2 outpatient only and 9 both; TongList tests these values to
        ' decide which sources it reads.
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            strWeibgu = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            strWeibgu = "2"
        Else
            strWeibgu = "9"
        End If

        strSymd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        strEymd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Dim sGongsang As String = com_GongSang.SelectedValue
        ' Only the listed codes become an it_gongsang or jr_gongsang filter; "0", an unlisted
        ' value or no selection leaves sGongsang empty, which TongList treats as no filter.
        Select Case UCase(sGongsang)
            Case "1", "4", "7", "8", "9", "C", "E", "F", "G", "H"
            Case Else
                sGongsang = ""
        End Select
        ' Rebuilt here as well as in Load so rows from a previous search never mix with this one.
        Call TmpTableCreate()
        ' Site "00" means all sites: the loop skips combo index 0 and, for each other entry,
        ' splits its text on a null character or comma and takes the two characters from position
        ' 2 of the first piece as the site code. Rows from all sites accumulate in the same
        ' scratch tables.
        If strSaup <> "00" Then
            Call TongList(strSymd, strEymd, strSaup, strWeibgu, strJinchal, sGongsang)
        Else
            For intRow As Integer = 1 To Public_Main.com_saup.Items.Count - 1
                Dim ar() As String = Public_Main.com_saup.Items(intRow).ToString.Split(New Char() {Nothing, ","c})
                Dim strSaup2 As String = Mid(ar(0).ToString, 2, 2)
                Call TongList(strSymd, strEymd, strSaup2, strWeibgu, strJinchal, sGongsang)
            Next
        End If
        If chk_List.Checked = True Then
            Call DataList()
        Else
            Call DispCheck()
        End If

        lblInfo.Text = "조회가 완료되었습니다."
        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Fills sheet 1 with one row per chart in TongName, ordered by sido code then sido name; the
    ''' decrypted ID column is aliased tnjumin and decoded again with the row's tn_enctype.
    ''' </summary>
    Private Sub DataList()
        SetTongGraphEnable(False)
        Dim strSql, ID, Jumin, strPost, strSido, strJuboon, strJinryo As String
        Dim Symd, Eymd, strIbymd As String
        Dim dt As New DataTable
        Dim row As Integer = 0

        ID = ""
        strJuboon = ""
        strSql = "" :
        strPost = "" :
        strSido = "" :
        strJuboon = "" :
        strJinryo = "" :
        Eymd = "" :
        Symd = "" :
        strIbymd = "" :
        row = 0

        Symd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Eymd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        strSql = ""
        strSql = strSql & " SELECT *, " & Decryptsql("tn_jumin", "tnjumin")
        strSql = strSql & " FROM " & TongName
        strSql = strSql & " ORDER BY tn_spost, tn_sido "
        dt = My_SELECT(myCon, strSql, "test")

        If dt.Rows.Count > 0 Then
            sprList.Sheets(1).RowCount = 0
            sprList.Sheets(1).RowCount = dt.Rows.Count
            row = 0

            For Each dr As DataRow In dt.Rows
                Application.DoEvents()
                strJuboon = ""
                strPost = ""
                ID = ""
                strSido = ""
                Jumin = ""
                strJinryo = ""

                ' Postal codes longer than five characters are reformatted with the 000-000
                ' pattern, so 123456 shows as 123-456; shorter ones are shown as stored.
                strJuboon = IIf((Trim(dr("tn_post") & "").ToString.Length > 5), Format(myVal(Trim(dr("tn_Post") & "")), "000-000"), Trim(dr("tn_Post") & ""))
                ID = Trim(dr("tn_chart") & "")
                Jumin = DecryptValue(Trim(dr("tnjumin") & ""), Trim(dr("tn_enctype") & ""))

                ' Columns 1, 3 and 5 show the variables handed to injukRead, which are reset to
                ' empty for each row before the call.
                Call injukRead(Symd, ID, "", strSido, "", "", "", strPost, strJinryo)
                '구주소로 입원일자 검색
                Call IbYmdQuery(Symd, Eymd, ID, strIbymd)

                With sprList.Sheets(1)
                    .Cells(row, 0).Value = strJuboon
                    .Cells(row, 1).Value = strPost
                    .Cells(row, 2).Value = ID
                    .Cells(row, 3).Value = strSido
                    ' Only the first seven characters are formatted, as 000000-0, and six
                    ' asterisks replace the rest; for example 1234567 shows as 123456-7******.
                    .Cells(row, 4).Value = Format(myVal(Strings.Left(Jumin, 7)), "000000-0") + "******"
                    .Cells(row, 5).Value = strJinryo
                    .Cells(row, 6).Value = Dtrim(strIbymd)
                End With

                row += 1
            Next
        Else
            sprList.Sheets(1).RowCount = 0
            SetTongGraphEnable(False)
            Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Copies one site's matching visits into TongOld and calls TongSave for each: inpatient stays
    ''' first (sWeibgu 1 or 9), then outpatient rows from monthly tables (2 or 9). The stored
    ''' to_weibgu is sWeibgu itself, so a combined search stores 9 for both kinds.
    ''' </summary>
    Private Sub TongList(Symd As String, Eymd As String, sSaup As String, sWeibgu As String, sJinchal As String, sGongsang As String)
        Dim strSQL, strToday, chartID, Yuhyung, Jinryo, oldtable, strJinchal As String
        Dim Syear, Smonth As Integer
        Dim NowYmd, strSday, strEday As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim Cnt, Row As Integer
        Dim strWorkDir As String
        Dim strTable As String

        strWorkDir = ""
        Cnt = 0
        Row = 0
        strSQL = "" :
        strToday = "" :
        chartID = "" :
        Yuhyung = "" :
        Jinryo = "" :
        oldtable = "" :
        strJinchal = "" :
        Syear = 0 :
        Smonth = 0
        NowYmd = "" : strSday = "" : strEday = ""

        ' The site's kSetup11 setting picks both the table name and the directory passed to
        ' TableExist and My_SELECT for the monthly outpatient tables.
        If WKSREC(sSaup).kSetup11 = "Y" Then
            strTable = "hjinryo"
            strWorkDir = WSREC.MisDir & sSaup
        Else
            strTable = "jinryo"
            strWorkDir = WSREC.JinryoDir & sSaup
        End If

        pnlBar.Visible = True
        lblInfo.Text = "진료자료 생성중..."
        '입원

        If Trim(sWeibgu) = "1" Or Trim(sWeibgu) = "9" Then
            ' opt_Ib selects stays admitted within the period, opt_Je stays overlapping it, and
            ' opt_Te discharges (ch_gubun = 2) within it; the first two record the admission date
            ' as ymd, the last the discharge date.
            If opt_Ib.Checked Then
                strSQL = ""
                strSQL = strSQL & " SELECT DISTINCT ch_saup AS saup, it_jinchal AS jinchal, ch_chart AS chart, ch_yuhyung AS yuhyung, ch_ibymd AS ymd"
                strSQL = strSQL & " FROM it, ich "
                strSQL = strSQL & " WHERE it_chart = ch_chart "
                strSQL = strSQL & "   AND it_ibymd = ch_ibymd "
                strSQL = strSQL & "   AND ch_ibymd >= '" & SqlText(Symd) & "' "
                strSQL = strSQL & "   AND ch_ibymd <= '" & SqlText(Eymd) & "' "
                strSQL = strSQL & "   AND ch_saup = '" & SqlText(sSaup) & "' "
                If Trim(sJinchal) <> "00" Then
                    strSQL = strSQL & "   AND it_jinchal = '" & SqlText(sJinchal) & "' "
                End If
                If Trim(sGongsang) <> "" Then
                    strSQL = strSQL & "   AND it_gongsang = '" & SqlText(sGongsang) & "' "
                End If
            ElseIf opt_Je.Checked Then
                strSQL = ""
                strSQL = strSQL & " SELECT DISTINCT ch_saup AS saup, it_jinchal AS jinchal, ch_chart AS chart, ch_yuhyung AS yuhyung, ch_ibymd AS ymd"
                strSQL = strSQL & " FROM it, ich "
                strSQL = strSQL & " WHERE it_chart = ch_chart "
                strSQL = strSQL & "   AND it_ibymd = ch_ibymd "
                ' A stay overlaps when it began by the end date and either has no end date yet or
                ' ended on or after the start date. This branch filters the site on it_saup, the
                ' others on ch_saup.
                strSQL = strSQL & "   AND (( ch_endymd = '' AND ch_startymd <= '" & SqlText(Eymd) & "' ) "
                strSQL = strSQL & "     OR (ch_startymd <= '" & SqlText(Eymd) & "' AND ch_endymd >= '" & SqlText(Symd) & "' )) "
                strSQL = strSQL & "   AND it_saup = '" & SqlText(sSaup) & "' "
                If Trim(sJinchal) <> "00" And Trim(sJinchal) <> "00" Then
                    strSQL = strSQL & " AND it_jinchal = '" & SqlText(sJinchal) & "' "
                End If
                If Trim(sGongsang) <> "" Then
                    strSQL = strSQL & " AND it_gongsang = '" & SqlText(sGongsang) & "' "
                End If
            ElseIf opt_Te.Checked Then
                strSQL = ""
                strSQL = strSQL & " SELECT DISTINCT ch_saup AS saup, it_jinchal AS jinchal, ch_chart AS chart, ch_yuhyung AS yuhyung, ch_endymd AS ymd"
                strSQL = strSQL & " FROM it, ich "
                strSQL = strSQL & " WHERE it_chart = ch_chart "
                strSQL = strSQL & "   AND it_ibymd = ch_ibymd "
                strSQL = strSQL & "   AND ch_gubun = 2 "
                strSQL = strSQL & "   AND ch_endymd >= '" & SqlText(Symd) & "' "
                strSQL = strSQL & "   AND ch_endymd <= '" & SqlText(Eymd) & "' "
                strSQL = strSQL & "   AND ch_saup = '" & SqlText(sSaup) & "' "
                If Trim(sJinchal) <> "00" Then
                    strSQL = strSQL & " AND it_jinchal = '" & SqlText(sJinchal) & "' "
                End If
                If Trim(sGongsang) <> "" Then
                    strSQL = strSQL & " AND it_gongsang = '" & SqlText(sGongsang) & "' "
                End If
            End If

            ' Inpatient rows are read from WSREC.DBDir, while every scratch-table statement uses
            ' "test".
            dt = My_SELECT(myCon, strSQL, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                Cnt = dt.Rows.Count
                Row = 0

                For Each dr In dt.Rows
                    Application.DoEvents()
                    chartID = Trim(dr("Chart") & "")
                    Yuhyung = Trim(dr("Yuhyung") & "")
                    strJinchal = Trim(dr("Jinchal") & "")
                    strToday = Trim(dr("ymd") & "")
                    ' Dates are yyyyMMdd strings, so string order is date order; a stay admitted
                    ' on 20230115 with a period start of 20230201 is recorded as 20230201, which
                    ' is also the date TongSave uses for the age.
                    If Trim(strToday) < Trim(Symd) Then strToday = Symd
                    Jinryo = ""
                    strSQL = ""
                    strSQL = strSQL & " REPLACE INTO " & TongOld
                    ' to_chojae is written empty for inpatient rows and as a single space for
                    ' outpatient rows.
                    strSQL = strSQL & " VALUES ('" & SqlText(sSaup) & "', '" & SqlText(sWeibgu) & "', '" & SqlText(chartID) & "', '" & SqlText(Yuhyung) & "', '" & SqlText(strJinchal) & "', '" & SqlText(strToday) & "', '' ) "
                    My_EXECUTE(myCon, strSQL, "test")
                    Call TongSave(chartID, Yuhyung, strToday)

                    Row = Row + 1
                    ' Progress is Row / Cnt as a percentage; Cnt is at least 1 inside this branch.
                    cBar.Value = CLng((Row / Cnt) * 100)
                    cBar.ProgressText = CLng((Row / Cnt) * 100) & "%"

                Next
            End If
            dt = Nothing

        End If

        '외래
        If Trim(sWeibgu) = "2" Or Trim(sWeibgu) = "9" Then
            ' Walks month by month from the start month to the end month, reading table jr +
            ' yyyyMM wherever it exists.
            NowYmd = Symd
            Syear = CInt(Strings.Left(NowYmd, 4))
            Smonth = CInt(Mid(NowYmd, 5, 2))
            Do While Strings.Left(NowYmd, 6) <= Strings.Left(Eymd, 6)
                Application.DoEvents()
                oldtable = "jr" & Strings.Left(NowYmd, 6)

                ' Day bounds per month: the first month starts at the start day, the last ends at
                ' the end day, any month between covers 01–31. Example: 20230115–20230310 reads
                ' 202301 days 15–31, 202302 days 01–31 and 202303 days 01–10; when both dates
                ' share a month both bounds apply. jr_dd is compared as text, so two-digit days
                ' are assumed.
                If Strings.Left(NowYmd, 6) = Strings.Left(Symd, 6) Then
                    strSday = Mid(NowYmd, 7, 2)
                    If Strings.Left(NowYmd, 6) = Strings.Left(Eymd, 6) Then
                        strEday = Mid(Eymd, 7, 2)
                    Else
                        strEday = "31"
                    End If
                ElseIf Strings.Left(NowYmd, 6) = Strings.Left(Eymd, 6) Then
                    strSday = "01"
                    strEday = Mid(Eymd, 7, 2)
                Else
                    strSday = "01"
                    strEday = "31"
                End If

                If TableExist(myCon, strTable, strWorkDir, oldtable, False) = True Then
                    strSQL = ""
                    strSQL = strSQL & " SELECT jr_saup AS saup, jr_chart AS chart, jr_yuhyung AS yuhyung, jr_jinchal AS jinchal, jr_dd AS dd, jr_chojae AS chojae "
                    strSQL = strSQL & " FROM " & oldtable & " "
                    strSQL = strSQL & " WHERE jr_saup = '" & SqlText(sSaup) & "' "
                    ' Only outpatient rows (jr_weibgu '2') whose jr_dc is not '1' are taken.
                    strSQL = strSQL & "   AND jr_weibgu = '2' "
                    If Trim(sJinchal) <> "00" Then
                        strSQL = strSQL & "   AND jr_jinchal = '" & SqlText(sJinchal) & "' "
                    End If
                    strSQL = strSQL & "   AND jr_dd >= '" & SqlText(strSday) & "' "
                    strSQL = strSQL & "   AND jr_dd <= '" & SqlText(strEday) & "' "
                    strSQL = strSQL & "   AND jr_dc <> '1' "
                    If Trim(sGongsang) <> "" Then
                        strSQL = strSQL & "   AND jr_gongsang = '" & SqlText(sGongsang) & "' "
                    End If
                    dt = My_SELECT(myCon, strSQL, strWorkDir)
                    If dt.Rows.Count > 0 Then
                        Cnt = dt.Rows.Count
                        Row = 0

                        For Each dr In dt.Rows
                            Application.DoEvents()
                            Row = Row + 1
                            chartID = Trim(dr("Chart") & "")
                            Yuhyung = Trim(dr("Yuhyung") & "")
                            strJinchal = Trim(dr("Jinchal") & "")
                            ' The visit date is rebuilt from the table's month plus the row's day.
                            strToday = Strings.Left(NowYmd, 6) & Trim(dr("dd") & "")
                            Jinryo = Trim(dr("Chojae") & "")
                            strSQL = ""
                            strSQL = strSQL & " REPLACE INTO " & TongOld
                            strSQL = strSQL & " VALUES ( "
                            strSQL = strSQL & "       '" + SqlText(sSaup) + "', '" + SqlText(sWeibgu) + "', '" & SqlText(chartID) & "', '" & SqlText(Yuhyung) & "', '" & SqlText(strJinchal) & "', '" & SqlText(strToday) & "', ' ' ) "
                            My_EXECUTE(myCon, strSQL, "test")
                            Call TongSave(chartID, Yuhyung, strToday)

                            ' The progress bar restarts for each monthly table.
                            cBar.Value = CLng((Row / Cnt) * 100)

                            cBar.ProgressText = CLng((Row / Cnt) * 100) & "%"
                        Next

                    End If
                    dt = Nothing
                End If

                ' Advances to the first of the next month, rolling 12 over to January of the next
                ' year, so 202312 leads to 20240101.
                Smonth = Smonth + 1
                If Smonth > 12 Then
                    Syear = Syear + 1
                    Smonth = 1
                End If

                NowYmd = Format(Syear, "0000") & Format(Smonth, "00") & "01"
            Loop
        End If
        pnlBar.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the chart's demographic row to TongName on its first visit in this search, or raises
    ''' its stored age band on later visits. Sex and age come from the decrypted ID in wj, the
    ''' address levels from PtToJuso when the postal code looks usable.
    ''' </summary>
    Private Sub TongSave(Chart As String, Yuhyung As String, ymd As String)
        Dim strSql, strPost, strGPost, strAge, strJuso, strStrju, strPostb As String
        Dim strSido, strGugun, strDong, strSidoPost, strGugunPost As String
        Dim strNai As Integer
        Dim dt As New DataTable

        strSql = "" : strPost = "" : strGPost = "" : strAge = ""
        strJuso = "" : strStrju = "" : strPostb = ""
        strSido = "" : strGugun = "" : strDong = "" : strSidoPost = "" : strGugunPost = ""
        strNai = 0

        strSql = ""
        strSql = strSql & " SELECT wj_post, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_enctype, wj_juso"
        strSql = strSql & " FROM wj "
        strSql = strSql & " WHERE wj_chart = '" & SqlText(Chart) & "' "
        dt = My_SELECT(myCon, strSql, WSREC.DBDir)
        ' Without a wj row the chart gets no sex flag and band 7, and its empty postal code later
        ' sends it to the 999 / 기   타 address.
        If dt.Rows.Count = 0 Then
            strPostb = ""
            strStrju = ""
            strGPost = ""
            strPost = ""
            strNai = 7
        Else
            strPostb = Trim(dt.Rows(0)("wj_post") & "")
            strStrju = DecryptValue(Trim(dt.Rows(0)("wj_jumin") & ""), Trim(dt.Rows(0)("wj_enctype") & ""))
            strJuso = Trim(dt.Rows(0)("wj_juso") & "")

            ' Sex and age are derived only from a 13-digit numeric ID. An odd seventh digit sets
            ' the male flag (strPost = "1"), an even one the female flag (strGPost = "1"); these
            ' two variables go into tn_male and tn_female. Any other ID gets both flags "0" and
            ' band 7, which the displays count under 기타.
            If IsNumeric(strStrju) And Len(strStrju) = 13 Then
                If CDbl(Mid(strStrju, 7, 1)) Mod 2 = 1 Then
                    strGPost = "0"
                    strPost = "1"
                Else
                    strGPost = "1"
                    strPost = "0"
                End If

                ' The first three characters of NaiGaesan's result are the age at the visit date.
                ' Bands: 0 gives 7, under 10 gives 0, each further decade gives 1 to 5, and 60 or
                ' over gives 6; for example 34 gives 3.
                strAge = Strings.Left(NaiGaesan(ymd, strStrju), 3)
                If Not IsNumeric(strNai) Then strAge = 0
                If CInt(strAge) = 0 Then
                    strNai = 7
                ElseIf CInt(strAge) < 10 Then
                    strNai = 0
                ElseIf CInt(strAge) < 20 Then
                    strNai = 1
                ElseIf CInt(strAge) < 30 Then
                    strNai = 2
                ElseIf CInt(strAge) < 40 Then
                    strNai = 3
                ElseIf CInt(strAge) < 50 Then
                    strNai = 4
                ElseIf CInt(strAge) < 60 Then
                    strNai = 5
                Else
                    strNai = 6
                End If
            Else
                strPost = "0"
                strGPost = "0"
                strNai = 7
            End If
        End If

        dt = Nothing

        strSql = ""
        strSql = strSql & " SELECT tn_chart"
        strSql = strSql & " FROM " & TongName
        strSql = strSql & " WHERE tn_chart = '" & SqlText(Chart) & "' "
        dt = My_SELECT(myCon, strSql, "test")
        ' First visit of this chart in the current search: resolve its address levels and insert
        ' it.
        If dt.Rows.Count = 0 Then
            strSido = ""
            strGugun = ""
            strDong = ""
            ' A numeric postal code of at least five characters is resolved by PtToJuso into sido,
            ' gugun and dong names and grouping codes; anything else is filed under code 999 and 기
            ' 타 at every level.
            If IsNumeric(strPostb) And Len(strPostb) >= 5 Then
                Call PtToJuso(strPostb, strSido, strGugun, strDong, strSidoPost, strGugunPost, strJuso)
            Else
                strPostb = "999"
                strDong = "기   타"
                strSidoPost = "999"
                strSido = "기   타"
                strGugunPost = "999"
                strGugun = "기   타"
            End If

            strSql = ""
            strSql = strSql & " REPLACE INTO " & TongName
            strSql = strSql & " VALUES ( "
            ' The flags and band come from the branches above and are written as built; the ID
            ' goes in through Encryptsql and tn_enctype takes WSREC.Setup237.
            strSql = strSql & "      '" & SqlText(Chart) & "', '" & SqlText(strPostb) & "', '" & strPost & "' , '" & strGPost & "', " & strNai & ", " & Encryptsql(strStrju)
            strSql = strSql & "    , '" & SqlText(strSidoPost) & "', '" & SqlText(strSido) & "', '" & SqlText(strGugunPost) & "', '" & SqlText(strGugun) & "', '" & SqlText(strDong) & "', '" & WSREC.Setup237 & "' ) "
            My_EXECUTE(myCon, strSql, "test")
        Else
            ' Later visits update only tn_nai and only upward, replacing a smaller stored band.
            ' Example: a chart stored at 3 and seen again at a date giving 4 becomes 4; band 7
            ' (unknown age) outranks every real band. Sex and address stay as first stored.
            strSql = ""
            strSql = strSql & " UPDATE " & TongName & " SET "
            strSql = strSql & "        tn_nai = " & strNai & " "
            strSql = strSql & " WHERE tn_chart = '" & SqlText(Chart) & "' "
            strSql = strSql & "   AND tn_nai < " & strNai & " "
            My_EXECUTE(myCon, strSql, "test")
        End If

        dt = Nothing

        ' Progress text: chart, yuhyung, the band padded to three digits and the decoded ID.
        lblInfo.Text = Chart & "-" & Yuhyung & " " & Format(myVal(CStr(strNai)), "000") & " " & strStrju
    End Sub

    ''' <summary>
    ''' Per-visit sex counts for sheet 0: the join of TongOld to TongName yields one row per stored
    ''' visit, grouped by sido (0), gugun (1) or dong postal code (2). Other is total minus male
    ''' minus female, so visits with neither flag land there. A totals row follows the regions, and
    ''' LCList gets one entry per region.
    ''' </summary>
    Private Sub DataDisplay(Gubun As String)
        Dim strSql As String
        Dim strPost, strJuso As String
        Dim postGroup As String
        Dim male, female, Total, SumMale, SumFemale, SumGita, SumTotal As Long
        Dim maxRow As Integer
        Dim dt As New DataTable

        strPost = "" :
        strJuso = "" :
        postGroup = "" :
        male = 0 :
        female = 0 :
        Total = 0 :
        SumMale = 0 :
        SumFemale = 0 :
        SumGita = 0 :
        SumTotal = 0 :
        maxRow = 0 :
        strSql = ""

        If Trim(Gubun) = "0" Then
            strSql = ""
            ' MySQL evaluates tn_male = '1' to 1 or 0, so the sum counts the matching rows.
            strSql = strSql & " SELECT tn_spost AS post, tn_sido AS juso, count(*) as cnt, sum(tn_male = '1' ) as cnt1, sum(tn_female = '1') as cnt2"
            strSql = strSql & " FROM " & TongOld & "," & TongName
            strSql = strSql & " WHERE to_chart = tn_chart "
            strSql = strSql & " GROUP BY tn_spost, tn_sido "
        ElseIf Trim(Gubun) = "1" Then
            strSql = ""
            strSql = strSql & " SELECT tn_gpost AS post, tn_gugun AS juso, count(*) as cnt, sum(tn_male = '1' ) as cnt1, sum(tn_female = '1') as cnt2"
            strSql = strSql & " FROM " & TongOld & "," & TongName
            strSql = strSql & " WHERE to_chart = tn_chart "
            strSql = strSql & " GROUP BY tn_gpost, tn_gugun "
        Else
            strSql = ""
            strSql = strSql & " SELECT tn_post AS post, tn_dong AS juso, count(*) as cnt, sum(tn_male = '1' ) as cnt1, sum(tn_female = '1') as cnt2"
            strSql = strSql & " FROM " & TongOld & "," & TongName
            strSql = strSql & " WHERE to_chart = tn_chart "
            strSql = strSql & " GROUP BY tn_post, tn_dong "
        End If

        dt = My_SELECT(myCon, strSql, "test")

        If dt.Rows.Count > 0 Then
            maxRow = 0
            sprList.Sheets(0).RowCount = 0
            ' One extra row is reserved for the totals written after the loop.
            sprList.Sheets(0).RowCount = dt.Rows.Count + 1

            For Each dr As DataRow In dt.Rows
                Application.DoEvents()
                strPost = dr("Post")
                strJuso = dr("Juso")
                If IsDBNull(dr("Cnt")) Then
                    Total = 0
                Else
                    Total = dr("Cnt")
                End If

                male = dr("cnt1")
                female = dr("cnt2")
                SumTotal += Total
                SumMale += male
                SumFemale += female
                SumGita += Total - male - female
                With sprList.Sheets(0)
                    .Cells(maxRow, 0).Value = strPost
                    .Cells(maxRow, 1).Value = strJuso
                    .Cells(maxRow, 2).Value = male
                    .Cells(maxRow, 3).Value = female
                    '기타
                    .Cells(maxRow, 4).Value = Total - male - female
                    .Cells(maxRow, 5).Value = Total
                End With
                LCList.Add(New LCModel(strJuso, male, female, Nothing, Nothing, Total - male - female, Total))
                maxRow += 1
            Next

            ' The graph option is enabled only at sido level.
            If opt_Gubun1.Checked = True Then
                SetTongGraphEnable(True)
            End If

            With sprList.Sheets(0)
                .Cells(maxRow, 0).Value = " 합 계"
                .Cells(maxRow, 2).Value = SumMale
                .Cells(maxRow, 3).Value = SumFemale
                .Cells(maxRow, 4).Value = SumGita
                .Cells(maxRow, 5).Value = SumTotal
            End With
        Else
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(1).RowCount = 0
            sprList.Sheets(2).RowCount = 0
            Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Same layout, totals and LCList entries as DataDisplay, but reads TongName alone, which holds
    ''' one row per chart, so the figures are people rather than visits; a chart with three visits
    ''' adds 3 to DataDisplay's total and 1 here.
    ''' </summary>
    Private Sub InwenDisplay(Gubun As String)
        Dim strSql As String
        Dim strPost, strJuso As String
        Dim postGroup As String
        Dim male, female, Total, SumMale, SumFemale, SumGita, SumTotal As Long
        Dim maxRow As Integer
        Dim dt As New DataTable

        strPost = "" :
        strJuso = "" :
        postGroup = "" :
        male = 0 :
        female = 0 :
        Total = 0 :
        SumMale = 0 :
        SumFemale = 0 :
        SumGita = 0 :
        SumTotal = 0 :
        maxRow = 0 :
        strSql = ""

        If Trim(Gubun) = "0" Then
            strSql = ""
            strSql = strSql & " SELECT tn_spost AS post, tn_sido AS juso, count(*) as cnt, sum(tn_male = '1' ) as cnt1, sum(tn_female = '1') as cnt2"
            strSql = strSql & " FROM " & TongName
            strSql = strSql & " GROUP BY tn_spost, tn_sido "
        ElseIf Trim(Gubun) = "1" Then
            strSql = ""
            strSql = strSql & " SELECT tn_gpost AS post, tn_gugun AS juso, count(*) as cnt, sum(tn_male = '1' ) as cnt1, sum(tn_female = '1') as cnt2"
            strSql = strSql & " FROM " & TongName
            strSql = strSql & " GROUP BY tn_gpost, tn_gugun "
        Else
            strSql = ""
            strSql = strSql & " SELECT tn_post AS post, tn_dong AS juso, count(*) as cnt, sum(tn_male = '1' ) as cnt1, sum(tn_female = '1') as cnt2"
            strSql = strSql & " FROM " & TongName
            strSql = strSql & " GROUP BY tn_post, tn_dong "
        End If

        dt = My_SELECT(myCon, strSql, "test")

        If dt.Rows.Count > 0 Then
            maxRow = 0
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(0).RowCount = dt.Rows.Count + 1

            For Each dr As DataRow In dt.Rows
                Application.DoEvents()
                strPost = dr("Post")
                strJuso = dr("Juso")
                If IsDBNull(dr("Cnt")) Then
                    Total = 0
                Else
                    Total = dr("Cnt")
                End If

                male = dr("cnt1")
                female = dr("cnt2")
                SumTotal += Total
                SumMale += male
                SumFemale += female
                SumGita += Total - male - female
                With sprList.Sheets(0)
                    .Cells(maxRow, 0).Value = strPost
                    .Cells(maxRow, 1).Value = strJuso
                    .Cells(maxRow, 2).Value = male
                    .Cells(maxRow, 3).Value = female
                    '기타
                    .Cells(maxRow, 4).Value = Total - male - female
                    .Cells(maxRow, 5).Value = Total
                End With
                LCList.Add(New LCModel(strJuso, male, female, Nothing, Nothing, Total - male - female, Total))
                maxRow += 1
            Next

            If opt_Gubun1.Checked = True Then
                SetTongGraphEnable(True)
            End If

            With sprList.Sheets(0)
                .Cells(maxRow, 0).Value = " 합 계"
                .Cells(maxRow, 2).Value = SumMale
                .Cells(maxRow, 3).Value = SumFemale
                .Cells(maxRow, 4).Value = SumGita
                .Cells(maxRow, 5).Value = SumTotal
            End With
        Else
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(1).RowCount = 0
            sprList.Sheets(2).RowCount = 0
            Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Central redraw: hides the graph option, empties LCList and picks one of four routines from
    ''' chk_Old (sex or age sheet) and Opt_Gunsu (visits or people), passing level 0, 1 or 2 from
    ''' opt_Gubun1–3. With no level checked nothing is drawn.
    ''' </summary>
    Private Sub DispCheck()
        SetTongGraphEnable(False)
        LCList.Clear()
        If chk_Old.Checked = False Then
            If opt_Gubun1.Checked Then
                If Opt_Gunsu.Checked Then
                    '개인기준 주소별, 성별 집계 건수 출력
                    Call DataDisplay("0")
                Else
                    '입원환자수 집계 출력
                    Call InwenDisplay("0")
                End If
            ElseIf opt_Gubun2.Checked Then  '시 군 구 
                If Opt_Gunsu.Checked Then
                    '개인기준 주소별, 성별 집계 건수 출력
                    Call DataDisplay("1")
                Else
                    '입원환자수 집계 출력
                    Call InwenDisplay("1")
                End If
            ElseIf opt_Gubun3.Checked Then
                If Opt_Gunsu.Checked Then
                    '개인기준 주소별, 성별 집계 건수 출력
                    Call DataDisplay("2")
                Else
                    '입원환자수 집계 출력
                    Call InwenDisplay("2")
                End If
            End If
        ElseIf chk_Old.Checked = True Then
            If opt_Gubun1.Checked Then
                If Opt_Gunsu.Checked Then
                    '개인기준 주소별, 연령 집계 건수 출력
                    Call OldDisplay("0")
                Else
                    '입원환자수 연령별 집계 출력
                    Call InwenOldDisplay("0")
                End If
            ElseIf opt_Gubun2.Checked Then
                If Opt_Gunsu.Checked Then
                    '개인기준 주소별, 연령 집계 건수 출력
                    Call OldDisplay("1")
                Else
                    '입원환자수 연령별 집계 출력
                    Call InwenOldDisplay("1")
                End If
            ElseIf opt_Gubun3.Checked Then
                If Opt_Gunsu.Checked Then
                    Call OldDisplay("2")
                Else
                    Call InwenOldDisplay("2")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Per-visit age table on sheet 2: an outer query lists the regions with their visit counts,
    ''' and for each region a second query counts visits per tn_nai band. Column 0 holds the sido
    ''' name at level 0 and the postal code otherwise; band n goes to column n + 1 and column 9
    ''' holds the region total.
    ''' </summary>
    Private Sub OldDisplay(Gubun As String)
        Dim strSql As String
        Dim post, Companypost, juso As String
        Dim datacount, agecnt As Long
        Dim Age As Integer
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim maxRow As Integer

        post = "" :
        Companypost = "" :
        juso = "" :
        datacount = 0 :
        Age = 0 :
        agecnt = 0 :
        maxRow = 0 :
        strSql = ""

        If Trim(Gubun) = "0" Then
            strSql = ""
            strSql = strSql & " SELECT tn_spost AS post, tn_sido AS juso, count(*) AS cnt "
            strSql = strSql & " FROM " & TongOld & "," & TongName
            strSql = strSql & " WHERE to_chart = tn_chart "
            strSql = strSql & " GROUP BY tn_spost, tn_sido "
        ElseIf Trim(Gubun) = "1" Then
            strSql = ""
            strSql = strSql & " SELECT tn_gpost AS post, tn_gugun AS juso, count(*) AS cnt "
            strSql = strSql & " FROM " & TongOld & "," & TongName
            strSql = strSql & " WHERE to_chart = tn_chart "
            strSql = strSql & " GROUP BY tn_gpost "
        Else
            strSql = ""
            strSql = strSql & " SELECT tn_post AS post, tn_dong AS juso, count(*) AS cnt "
            strSql = strSql & " FROM " & TongOld & "," & TongName
            strSql = strSql & " WHERE to_chart = tn_chart "
            strSql = strSql & " GROUP BY tn_post, tn_dong "
        End If

        dt = My_SELECT(myCon, strSql, "test")
        If dt.Rows.Count > 0 Then
            sprList.Sheets(2).RowCount = 0
            sprList.Sheets(2).RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                Application.DoEvents()
                post = dr("Post")
                juso = dr("Juso")

                If IsDBNull(dr("Cnt")) Then
                    datacount = 0
                Else
                    datacount = dr("Cnt")
                End If

                With sprList.Sheets(2)
                    If Trim(Gubun) = "0" Then
                        .Cells(maxRow, 0).Value = juso
                    Else
                        .Cells(maxRow, 0).Value = post
                    End If
                    ' Zero-fills columns 1–9 first so bands without visits show 0.
                    For nX As Integer = 1 To 9
                        .Cells(maxRow, nX).Value = 0
                    Next

                    strSql = ""
                    strSql = strSql & " SELECT tn_nai AS nai, COUNT(*) AS naicnt "
                    strSql = strSql & " FROM " & TongOld & "," & TongName
                    strSql = strSql & " WHERE to_chart = tn_chart "
                    If Trim(Gubun) = "0" Then
                        strSql = strSql & " AND tn_spost = '" & SqlText(post) & "'"
                    ElseIf Trim(Gubun) = "1" Then
                        strSql = strSql & " AND tn_gpost = '" & SqlText(post) & "'"
                    Else
                        strSql = strSql & " AND tn_post = '" & SqlText(post) & "'"
                    End If

                    strSql = strSql & " GROUP BY tn_nai "

                    dt2 = My_SELECT(myCon, strSql, "test")

                    If dt2.Rows.Count > 0 Then
                        For Each dr2 As DataRow In dt2.Rows
                            Age = dr2("Nai")
                            If IsDBNull(dr2("NaiCnt")) Then
                                agecnt = 0
                            Else
                                agecnt = dr2("NaiCnt")
                            End If
                            ' Example: band 3 with 12 visits writes 12 to column 4 and adds an
                            ' LCList entry with Age 3 and AgeCnt 12.
                            .Cells(maxRow, Age + 1).Value = agecnt
                            LCList.Add(New LCModel(juso, Nothing, Nothing, Age, agecnt, Nothing, Nothing))
                        Next
                    End If

                    dt2 = Nothing

                    .Cells(maxRow, 9).Value = datacount
                    ' The region total is added as a separate entry with Age and AgeCnt 0;
                    ' SetSvInwonValue finds it for the 합계 series by that zero AgeCnt.
                    LCList.Add(New LCModel(juso, Nothing, Nothing, Nothing, Nothing, Nothing, datacount))
                End With

                maxRow = maxRow + 1
            Next

            If opt_Gubun1.Checked Then SetTongGraphEnable(True)
        Else
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(1).RowCount = 0
            sprList.Sheets(2).RowCount = 0
            Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        End If
        dt = Nothing
    End Sub

    ''' <summary>
    ''' People version of OldDisplay: region counts come from TongName alone, and band counts use a
    ''' subquery grouped by tn_chart so each chart counts once per region before grouping by tn_nai.
    ''' Sheet layout and LCList entries match OldDisplay.
    ''' </summary>
    Private Sub InwenOldDisplay(Gubun As String)
        Dim strSql As String
        Dim post, Companypost, juso As String
        Dim datacount, agecnt As Long
        Dim Age As Integer
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim maxRow As Integer

        post = "" :
        Companypost = "" :
        juso = "" :
        datacount = 0 :
        Age = 0 :
        agecnt = 0 :
        maxRow = 0 :
        strSql = ""

        If Trim(Gubun) = "0" Then
            strSql = ""
            strSql = strSql & " SELECT tn_spost AS post, tn_sido AS juso, count(*) as cnt"
            strSql = strSql & " FROM " & TongName
            strSql = strSql & " GROUP BY tn_spost, tn_sido "
        ElseIf Trim(Gubun) = "1" Then
            strSql = ""
            strSql = strSql & " SELECT tn_gpost AS post, tn_gugun AS juso, count(*) as cnt "
            strSql = strSql & " FROM " & TongName
            strSql = strSql & " GROUP BY tn_gpost"
        Else
            strSql = ""
            strSql = strSql & " SELECT tn_post AS post, tn_dong AS juso, count(*) as cnt "
            strSql = strSql & " FROM " & TongName
            strSql = strSql & " GROUP BY tn_post, tn_dong "
        End If

        dt = My_SELECT(myCon, strSql, "test")

        If dt.Rows.Count > 0 Then
            sprList.Sheets(2).RowCount = 0
            sprList.Sheets(2).RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                Application.DoEvents()
                post = dr("Post")
                juso = dr("Juso")
                If IsDBNull(dr("Cnt")) Then
                    datacount = 0
                Else
                    datacount = dr("Cnt")
                End If

                With sprList.Sheets(2)
                    If Trim(Gubun) = "0" Then
                        .Cells(maxRow, 0).Value = juso
                    Else
                        .Cells(maxRow, 0).Value = post
                    End If

                    For nX As Integer = 1 To 9
                        .Cells(maxRow, nX).Value = 0
                    Next

                    strSql = ""
                    strSql = strSql & " SELECT tn_nai AS nai, COUNT(*) as NaiCnt "
                    ' Without the inner GROUP BY tn_chart the join would count every visit and
                    ' repeat OldDisplay's numbers.
                    strSql = strSql & " FROM (SELECT * FROM " & TongOld & "," & TongName
                    strSql = strSql & " WHERE to_chart = tn_chart "
                    If Trim(Gubun) = "0" Then
                        strSql = strSql & " AND tn_spost = '" & SqlText(post) & "'"
                    ElseIf Trim(Gubun) = "1" Then
                        strSql = strSql & " AND tn_gpost = '" & SqlText(post) & "'"
                    Else
                        strSql = strSql & " AND tn_post = '" & SqlText(post) & "'"
                    End If

                    strSql = strSql & " GROUP BY tn_chart) as A "
                    strSql = strSql & " GROUP BY tn_nai"

                    dt2 = My_SELECT(myCon, strSql, "test")

                    If dt2.Rows.Count > 0 Then
                        For Each dr2 As DataRow In dt2.Rows
                            Age = dr2("Nai")
                            If IsDBNull(dr2("NaiCnt")) Then
                                agecnt = 0
                            Else
                                agecnt = dr2("NaiCnt")
                            End If
                            .Cells(maxRow, Age + 1).Value = agecnt
                            LCList.Add(New LCModel(juso, Nothing, Nothing, Age, agecnt, Nothing, Nothing))
                            Application.DoEvents()
                        Next
                    End If
                    dt2 = Nothing

                    .Cells(maxRow, 9).Value = datacount
                    LCList.Add(New LCModel(juso, Nothing, Nothing, Nothing, Nothing, Nothing, datacount))

                    Application.DoEvents()
                End With

                maxRow = maxRow + 1

            Next

            If opt_Gubun1.Checked = True Then SetTongGraphEnable(True)
        Else
            sprList.Sheets(0).RowCount = 0
            sprList.Sheets(1).RowCount = 0
            sprList.Sheets(2).RowCount = 0
            Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        End If
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Locks (True) or unlocks (False) the level options and the age check, the same toggling
    ''' chk_List_CheckedChanged does inline.
    ''' </summary>
    Private Sub ListSet(ByVal Chk As Boolean)
        If Chk = True Then
            opt_Gubun1.Enabled = False
            opt_Gubun2.Enabled = False
            opt_Gubun3.Enabled = False
            chk_Old.Enabled = False
        Else
            opt_Gubun1.Enabled = True
            opt_Gubun2.Enabled = True
            opt_Gubun3.Enabled = True
            chk_Old.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Public print entry for sheet nSheet; it passes Preview True and ShowPrtDialog False to
    ''' TLCprint.
    ''' </summary>
    Public Sub mPrint(ByVal nSheet As Integer)
        Dim PrintDialog1 As New System.Windows.Forms.PrintDialog() With {.UseEXDialog = True}
        Dim col, row As Integer
        col = 1
        row = sprList.Sheets(nSheet).RowCount - 1
        PrintDialog1.PrinterSettings = printsetting
        TLCprint(nSheet, True, False)
    End Sub

    ''' <summary>
    ''' Refuses an empty sheet, then builds a header from a centred title naming the view (summary,
    ''' list or age table) and the checked level, with the in/out choice appended, followed by site,
    ''' doctor, print date, period and page lines; the sheet prints landscape, scaled to one page
    ''' wide.
    ''' </summary>
    Private Sub TLCprint(nSheet As Integer, Optional Preview As Boolean = False, Optional ShowPrtDialog As Boolean = False)
        Dim pInfo As New PrintInfo
        Dim pMargin As New PrintMargin
        Dim sHead, Msghead, Font01, Font02, strDate, strSaup, strJinchal, strSymd, strEymd, strGubun As String

        sHead = ""
        Msghead = ""
        Font01 = ""
        Font02 = ""
        strDate = ""
        strSaup = ""
        strJinchal = ""
        strSymd = ""
        strEymd = ""
        strGubun = ""

        With sprList.ActiveSheet
            If sprList.Sheets(nSheet).RowCount = 0 Then
                Msg("출력할 자료가 없습니다. 조회 후 출력해 주세요!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End With

        ' These slices assume the date strings begin yyyy, followed by month and day at positions
        ' 6–7 and 9–10; strJinchal drops the first two characters of the doctor text.
        strDate = Mid(Date.Now, 1, 4) + "-" + Mid(Date.Now, 6, 2) + "-" + Mid(Date.Now, 9, 2)
        strSymd = Strings.Left(Public_Main.dt_sYmd.Text, 4) + "." + Mid(Public_Main.dt_sYmd.Text, 6, 2) + "." + Mid(Public_Main.dt_sYmd.Text, 9, 2)
        strEymd = Strings.Left(Public_Main.dt_eYmd.Text, 4) + "." + Mid(Public_Main.dt_eYmd.Text, 6, 2) + "." + Mid(Public_Main.dt_eYmd.Text, 9, 2)
        strJinchal = Trim(Mid(com_Jinchal.Text, 3))

        If Public_Main.opt_Ib.Checked = True Then
            strGubun = "-" + Public_Main.opt_Ib.Text
        ElseIf Public_Main.opt_We.Checked = True Then
            strGubun = "-" + Public_Main.opt_We.Text
        Else
            strGubun = ""
        End If

        ' In the header, /c, /l and /r align the text that follows and /n starts a new line; the
        ' font codes set face and size for each part.
        Font01 = "/fn""돋움""/fz""14""/fb1/fi0/fu1/fk0/fs1"
        Font02 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0"

        If nSheet = 0 Then
            If opt_Gubun1.Checked = True Then
                sHead = "/c" & Font01 & "지역별통계(" & opt_Gubun1.Text & ")" & strGubun & "/n /n"
            ElseIf opt_Gubun2.Checked Then
                sHead = "/c" & Font01 & "지역별통계(" & opt_Gubun2.Text & ")" & strGubun & "/n /n"
            ElseIf opt_Gubun3.Checked Then
                sHead = "/c" & Font01 & "지역별통계(" & opt_Gubun3.Text & ")" & strGubun & "/n /n"
            End If
        ElseIf nSheet = 1 Then
            If opt_Gubun1.Checked Then
                sHead = "/c" & Font01 & "지역별통계 리스트(" & opt_Gubun1.Text & ")" & strGubun & "/n /n"
            ElseIf opt_Gubun2.Checked Then
                sHead = "/c" & Font01 & "지역별통계 리스트(" & opt_Gubun2.Text & ")" & strGubun & "/n /n"
            ElseIf opt_Gubun3.Checked Then
                sHead = "/c" & Font01 & "지역별통계 리스트(" & opt_Gubun3.Text & ")" & strGubun & "/n /n"
            End If
        Else
            If opt_Gubun1.Checked Then
                sHead = "/c" & Font01 & "지역연령별통계(" & opt_Gubun1.Text & ")" & strGubun & "/n /n"
            ElseIf opt_Gubun2.Checked Then
                sHead = "/c" & Font01 & "지역연령별통계(" & opt_Gubun2.Text & ")" & strGubun & "/n /n"
            ElseIf opt_Gubun3.Checked Then
                sHead = "/c" & Font01 & "지역연령별통계(" & opt_Gubun3.Text & ")" & strGubun & "/n /n"
            End If
        End If
        Msghead = "/l" & Font02 & "[" & Public_Main.com_saup.Text & "] 진찰실 : " & strJinchal & "/n"
        ' If with two arguments returns the first unless it is Nothing; the concatenation never
        ' is, so Msghead keeps both lines.
        Msghead = If(Msghead & "/l" & Font02 & "출력일자 : " & strDate & "/c" & Font02 & "기간 : " & strSymd & " ~ " & strEymd & "/r" & Font02 & "Page: /pc///p", "")

        With sprList.Sheets(nSheet).PrintInfo
            .Header = sHead & Msghead
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20

            .Orientation = PrintOrientation.Landscape
            .ShowColor = False

            If Preview Then
                .Preview = True
            Else
                .Preview = False
            End If

            .PrintType = PrintType.All
            .Centering = Centering.Horizontal

            ' The scale rule lets the sheet shrink from 100% to 60% in 1% steps to fit one page
            ' wide, with up to 1000 pages tall allowed.
            Dim sr As New SmartPrintRulesCollection()
            sr.Add(New ScaleRule(ResetOption.All, 1, 0.6, 0.01))
            .SmartPrintRules = sr
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With
        sprList.SafePrint(sprList, nSheet)
    End Sub
    ''' <summary>
    ''' Reads and writes sprList.ActiveSheetIndex directly.
    ''' </summary>
    Private Property svInt As Integer
        Get
            Return sprList.ActiveSheetIndex
        End Get
        Set(value As Integer)
            sprList.ActiveSheetIndex = value
        End Set
    End Property
    ''' <summary>
    ''' Maps the active sheet index to its sheet object: 0 the summary, 1 the list, anything else
    ''' the age sheet.
    ''' </summary>
    Private Function SetSheetViewInt()
        Select Case svInt
            Case 0
                Return sprList_Sheet1
            Case 1
                Return sprList_Sheet2
            Case Else
                Return sprList_Sheet3
        End Select
    End Function

    ''' <summary>
    ''' Creates the graph controller on the first sheet, fills the chart-type choices, hides the
    ''' design panels and starts with the graph option disabled; display routines enable it only at
    ''' sido level.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)
        SetCmbOptionItemAdd()
        '그래프 사용 유무
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        TongGraphSeriesOptionLocation()
        SetTongGraphEnable(False)
    End Sub
    ''' <summary>
    ''' Points the controller at the active sheet, hides its headers and clears the chart.
    ''' </summary>
    Private Sub GraphClear()
        Graph.SetSheetView(SetSheetViewInt())
        Graph.SetSheetHeaderVisible(False)
        Graph.Clear()
    End Sub

    ''' <summary>
    ''' Places the graph control's inner parts at fixed positions.
    ''' </summary>
    Private Sub TongGraphSeriesOptionLocation()
        TongGraph1.SetCmbOptionSeriesLocation(81, 1)
        TongGraph1.SetCmkLocation(3, 29)
        TongGraph1.SetpnlTxt(129, 27)
    End Sub

    Private Sub SetCmbOptionItemAdd()
        TongGraph1.cmbOptionItemAdd({"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub SetTongGraphEnable(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    ''' <summary>
    ''' sender carries the checkbox state. Checking adds the items matching the current sheet and
    ''' shows the design panels; unchecking hides the sheet headers and the panels.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        '혹시 모르니 시트 변경
        Graph.SetSheetView(SetSheetViewInt())
        '체크 유무
        If sender Then
            cmbGraphItemsAdd()
            TongGraph1.SetDesignVisible(TongGraph1, True, False, True, True, False)
        Else
            '차트 Clear
            Graph.SetSheetHeaderVisible(False)
            '그래프 사용 유무
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Items mirror the sheet columns: sex counts without chk_Old, age bands with it; the age
    ''' labels are exactly the names GetAge maps to bands 0–7.
    ''' </summary>
    Private Sub cmbGraphItemsAdd()
        If chk_Old.Checked = False Then
            TongGraph1.cmkGraphItemAdd("남", {"남"})
            TongGraph1.cmkGraphItemAdd("여", {"여"})
            TongGraph1.cmkGraphItemAdd("기타", {"기타"})
            TongGraph1.cmkGraphItemAdd("합계", {"합계"})
        ElseIf chk_Old.Checked = True Then
            TongGraph1.cmkGraphItemAdd("10대 <", {"10대 <"})
            TongGraph1.cmkGraphItemAdd("10대", {"10대"})
            TongGraph1.cmkGraphItemAdd("20대", {"20대"})
            TongGraph1.cmkGraphItemAdd("30대", {"30대"})
            TongGraph1.cmkGraphItemAdd("40대", {"40대"})
            TongGraph1.cmkGraphItemAdd("50대", {"50대"})
            TongGraph1.cmkGraphItemAdd("60대 >", {"60대 >"})
            TongGraph1.cmkGraphItemAdd("기타", {"기타"})
            TongGraph1.cmkGraphItemAdd("합계", {"합계"})
        End If
    End Sub

    ''' <summary>
    ''' sender is the array of checked item names; it is kept in s1Name so later redraws after a key
    ''' press or series change reuse it.
    ''' </summary>
    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        s1Name = sender '그냥 넘김
        GraphValue()
        Graph.SetSheetHeaderVisible(True)
    End Sub

    ''' <summary>
    ''' Redraws on the graph control's key-down event once items have been chosen; GraphValue
    ''' re-reads the row limit from the control's text.
    ''' </summary>
    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        If s1Name Is Nothing Then Return
        GraphValue()
    End Sub


    ''' <summary>
    ''' Rebuilds the chart from LCList for the checked items. The sex view sorts regions by total,
    ''' descending, and plots the chosen fields. The age view sorts entries by band count,
    ''' descending, and groups them by address; GroupBy keeps first-appearance order, so regions
    ''' follow their largest single band. Both then label the Y plot area by address or postal code
    ''' and by 건수 or 인원.
    ''' </summary>
    Private Sub GraphValue()
        Dim ymdText As String = If(Opt_Gunsu.Checked, "건수", "인원")
        Dim addressText As String = ""

        Graph.Clear()
        Graph.SetSheetView(SetSheetViewInt())
        Dim source As Array
        If chk_Old.Checked = False Then
            '주소 카운트
            addressText = "주소"
            source = LCList.OrderByDescending(Function(l) l.Hap).Select(Function(l) New With {l.Address, l.Man, l.Woman, l.Gita, l.Hap}).ToArray()
            '건수
            SetSvGunsuValue(source)
        ElseIf chk_Old.Checked = True Then
            '주소 카운트
            addressText = "우편번호"
            source = LCList.OrderByDescending(Function(l) l.AgeCnt).
                             Select(Function(l) New With {l.Address, l.Age, l.AgeCnt, l.Hap}).ToArray()
            '주소에 연령 묶음
            Dim sv = source.Cast(Of Object).GroupBy(Function(l) l.Address, Function(Address, c) New With {Address, .Group = c})
            '건수
            SetSvInwonValue(sv.ToArray())
        End If
        Graph.YPlotAreaAdd(addressText, ymdText)
        Graph.ChartAdd()

    End Sub

    ''' <summary>
    ''' True when any entry in the group has the band for the label. 합계 maps to 0 and every region
    ''' has a total entry with Age 0, so 합계 always passes.
    ''' </summary>
    Private Function GetAgeCheck(Gubun As IEnumerable, AgeGubun As String) As Boolean
        For Each s In Gubun
            If s.Age = GetAge(AgeGubun) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Maps a chart item label to its tn_nai band; 합계 shares 0 with 10대 &lt;, and an unlisted label
    ''' also gives 0.
    ''' </summary>
    Private Function GetAge(AgeGubun As String) As Integer
        Dim Nai As Integer = 0

        Select Case AgeGubun
            Case "10대 <", "합계"
                Nai = 0
            Case "10대"
                Nai = 1
            Case "20대"
                Nai = 2
            Case "30대"
                Nai = 3
            Case "40대"
                Nai = 4
            Case "50대"
                Nai = 5
            Case "60대 >"
                Nai = 6
            Case "기타"
                Nai = 7
        End Select

        Return Nai
    End Function

    ''' <summary>
    ''' For each region group, adds one value per checked label: the region total for 합계, otherwise
    ''' that band's count, or 0 when the region has no entry for the band. Stops once the row limit
    ''' from GraphValue_Number is reached.
    ''' </summary>
    Private Sub SetSvInwonValue(AddressGroup As Array)
        Dim nLen As Integer = GraphValue_Number(AddressGroup.Length)
        Dim nRowCnt = -1
        For Each addressCollection In AddressGroup
            nRowCnt += 1
            For nCell As Integer = 0 To s1Name.Length - 1
                For Each ca In addressCollection.Group
                    If GetAgeCheck(addressCollection.Group, s1Name(nCell)) Then
                        ' For 합계 the entry with AgeCnt 0 is the region total. For 10대 < the first
                        ' Age 0 entry wins; entries are sorted by count descending, so a real
                        ' band-0 entry comes before the total entry, and without one the total
                        ' entry matches and 0 is plotted.
                        If ca.Age = GetAge(s1Name(nCell)) AndAlso (s1Name(nCell) <> "합계" OrElse ca.AgeCnt = 0) Then
                            Select Case s1Name(nCell)
                                Case "합계"
                                    Graph.YSeriesAdd(ca.Address, ca.Hap, s1Name(nCell))
                                Case Else
                                    Graph.YSeriesAdd(ca.Address, ca.AgeCnt, s1Name(nCell))
                            End Select
                            Exit For
                        End If
                    Else
                        ' No entry for this band: 0 is plotted once, under the address of the
                        ' group's first entry.
                        Graph.YSeriesAdd(ca.Address, 0, s1Name(nCell))
                        Exit For
                    End If
                Next
            Next
            If nLen = nRowCnt Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Adds one value per region and checked label from Man, Woman, Gita or Hap, in the
    ''' descending-total order built by GraphValue, up to the row limit.
    ''' </summary>
    Private Sub SetSvGunsuValue(LCListArr As Array)
        Dim nLen As Integer = GraphValue_Number(LCList.Count)
        Dim nRowCnt As Integer = -1
        For Each lcRow In LCListArr
            nRowCnt += 1
            Dim Cell As Integer = 0
            For nCell As Integer = 0 To s1Name.Length - 1
                Select Case s1Name(nCell)
                    Case "남"
                        Cell = lcRow.Man
                    Case "여"
                        Cell = lcRow.Woman
                    Case "기타"
                        Cell = lcRow.Gita
                    Case "합계"
                        Cell = lcRow.Hap
                End Select
                Graph.YSeriesAdd(lcRow.Address, Cell, s1Name(nCell))
            Next
            If nLen = nRowCnt Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Turns the number typed in the graph control into the last row index to plot: 0 or
    ''' non-numeric text means all rows, and a value above the count is clamped. Callers stop when
    ''' their counter, starting at −1, reaches this index, so typing 5 plots five regions (indices
    ''' 0–4).
    ''' </summary>
    Private Function GraphValue_Number(Count As Integer) As Integer
        Dim nPage As Integer = Val(TongGraph1.GetTxt())
        Dim nLen As Integer = If(nPage = 0, Count - 1, nPage - 1)
        If nLen > Count - 1 Then nLen = Count - 1
        Return nLen
    End Function

    ''' <summary>
    ''' sender is the chosen chart-type name; the series kind is switched and the chart redrawn only
    ''' if items have already been checked.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.ClusterBar)
            Case "Point"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(cspModComSpread.SpreadGraphController.KindOfSeries.Area)
        End Select

        If s1Name Is Nothing Then Return

        GraphValue()
    End Sub

End Class
End Namespace
