' Builds age and sex statistics of patient visits for a chosen period and shows them on three
' spread sheets, with an optional chart. mSearch reads the filters from Public_Main and this form
' and recreates two per-site work tables. TongList then fills the visit table from inpatient data
' or from monthly outpatient tables, and TongSave adds one demographic row per chart. DispCheck
' aggregates the joined work tables for the chosen view: age by sex (SexDisplay), period by age
' (OldDisplay) or period by sex (DataDisplay). The chart reads OldList, which only SexDisplay
' fills, and no option handler queries anything until Load has created the tables and cleared
' OpenFlag.
Imports ConvenientLib
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar
Imports pelnodexControls
Imports pelnodexModComSpread


Namespace lanraLio
Public Class frmTongOld

    ''' <summary>
    ''' Stays True until frmTongOld_Load finishes. Option-button CheckedChanged events raised while
    ''' the form initialises therefore do not run DispCheck against work tables that do not exist
    ''' yet.
    ''' </summary>
    Private OpenFlag As Boolean = True

    ''' <summary>
    ''' Holds the shared filters: site, date range, inpatient/outpatient, the two treatment-type
    ''' options and the print date. Every search, doctor drop-down refresh and print reads its
    ''' controls.
    ''' </summary>
    Public Public_Main As New frmStatMain

    ''' <summary>
    ''' Names of the visit work table and the demographic work table, built in Load from COMNAME and
    ''' the selected site value. Every query in this form targets these two tables in the "test"
    ''' database.
    ''' </summary>
    Private TongOld As String
    Private TongName As String


    ''' <summary>
    ''' Chart helper bound to sprList_Sheet1 in TongGraph1_Load; it is Nothing until that handler
    ''' has run.
    ''' </summary>
    Private Graph As SpreadGraphController
    ''' <summary>
    ''' Value labels checked in the graph control, such as "남성" or "합계". It stays Nothing until the
    ''' user first picks values, and the redraw handlers test for that before calling GraphValue.
    ''' </summary>
    Private s1Name As String()

    ''' <summary>
    ''' One entry per age bucket that returned rows in the last SexDisplay run. It is cleared at the
    ''' start of each SexDisplay, and GraphValue sorts and charts it.
    ''' </summary>
    Private OldList As New List(Of OldModel)

    ''' <summary>
    ''' One age bucket of the age-by-sex result. Nai holds the bucket index (0 to 12) as text; MCnt,
    ''' WCnt and KCnt hold the male, female and other counts; Cnt holds their sum from the query.
    ''' </summary>
    Private Structure OldModel
        Public Nai As String
        Public MCnt As Integer
        Public WCnt As Integer
        Public KCnt As Integer
        Public Cnt As Integer

        Public Sub New(Nai As String, MCnt As Integer, WCnt As Integer, KCnt As Integer, Cnt As Integer)
            Me.Nai = Nai
            Me.MCnt = MCnt
            Me.WCnt = WCnt
            Me.KCnt = KCnt
            Me.Cnt = Cnt
        End Sub
    End Structure

    ''' <summary>
    ''' Fills the doctor and coverage combos, derives the work table names and creates the empty
    ''' tables, then clears OpenFlag so the option handlers start working.
    ''' </summary>
    Private Sub frmTongOld_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim PanedateS As String

        modComSpread.SpreadSetCursor(Me)

        PanedateS = Format(Date.Now, "yyyyMMdd")
        ' Fills the doctor list for today's date. com_Jinchal_DropDown refills it for the chosen
        ' date range each time the list opens.
        MCombox_Doctor(com_Jinchal, PanedateS, True, True, True, "")

        With com_GongSang
            ' Keys are the coverage codes compared with it_gongsang and jr_gongsang; values are
            ' the labels shown. Key "0" is not among the codes mSearch accepts, so choosing it
            ' applies no coverage filter.
            Dim kDic As New Dictionary(Of String, String)()
            kDic.Add("0", "무")
            kDic.Add("1", "공 상 진 료")
            kDic.Add("4", "보훈(수급권자)")
            kDic.Add("7", "보훈(무자격자)")
            kDic.Add("8", "6.25,예비역")
            kDic.Add("9", "군인공무원")
            kDic.Add("C", "차상위1종(희귀질환)")
            kDic.Add("E", "차상위2종(만성질환,18세미만)")
            kDic.Add("F", "차상위2종장애인(만성질환,18세미만)")
            kDic.Add("H", "희귀난치성질환 지원대상자")
            kDic.Add("G", "긴급복지의료 지원대상자")
            ' A Dictionary bound through a BindingSource exposes its KeyValuePair items, hence
            ' DisplayMember "Value" and ValueMember "Key".
            .DataSource = New BindingSource(kDic, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' Starts with nothing selected. SelectedValue is then Nothing, which mSearch turns
            ' into an empty coverage filter.
            .SelectedIndex = -1
        End With

        ' Hyphens in COMNAME are replaced because MySQL does not allow a hyphen in an unquoted
        ' table name. The selected site value is appended, so each COMNAME and site pair gets its
        ' own tables.
        TongOld = "tongold" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        TongName = "tongname" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue

        ' The tables must exist before OpenFlag is cleared, because every option handler ends in
        ' DispCheck, which selects from them.
        Call TmpTableCreate()
        OpenFlag = False
    End Sub

    ''' <summary>
    ''' Toggles between visit counts (Opt_Gunsu) and person counts (Opt_inwon). The graph is hidden
    ''' because OldList is about to be rebuilt, then the current view is re-aggregated from the
    ''' existing work tables.
    ''' </summary>
    Private Sub Opt_Gunsu_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_inwon.CheckedChanged, Opt_Gunsu.CheckedChanged
        If OpenFlag Then
            Return
        End If
        Call chkGraphEnable(False)
        Call DispCheck()
    End Sub

    ''' <summary>
    ''' A period change only regroups the data already in the work tables; no new search runs.
    ''' </summary>
    Private Sub opt_Period1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Period1.CheckedChanged, opt_Period2.CheckedChanged, opt_Period3.CheckedChanged

        If OpenFlag Then
            Return
        End If
        Call DispCheck()
    End Sub

    ''' <summary>
    ''' Picks the sheet for the view: index 0 for age by sex, 1 for period by age, 2 for period by
    ''' sex. Panel1 is disabled for the first view, whose query ignores the period. The graph option
    ''' is offered only there because only SexDisplay fills OldList.
    ''' </summary>
    Private Sub opt_Gubun1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Gubun1.CheckedChanged, opt_Gubun2.CheckedChanged, opt_Gubun3.CheckedChanged
        If OpenFlag Then
            Return
        End If

        If opt_Gubun1.Checked Then
            sprList.ActiveSheetIndex = 0
            Panel1.Enabled = False
            Call chkGraphEnable(True)
        ElseIf opt_Gubun2.Checked Then
            sprList.ActiveSheetIndex = 1
            Call chkGraphEnable(False)
            Panel1.Enabled = True
        ElseIf opt_Gubun3.Checked Then
            sprList.ActiveSheetIndex = 2
            Panel1.Enabled = True
            Call chkGraphEnable(False)
        End If

        Call DispCheck()
    End Sub

    ''' <summary>
    ''' Reloads the doctor list from the current date range each time the combo opens, so the
    ''' choices match the period about to be searched.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim PanedateS, PanedateE As String
        Dim flag As Boolean
        Dim saupFlag As Boolean
        PanedateS = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        PanedateE = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        If Public_Main.opt_Hanbang.Checked = True Then
            flag = True
        Else
            flag = False
        End If

        ' saupFlag is True only while the first entry of the site combo is selected.
        If Public_Main.com_saup.SelectedIndex = 0 Then
            saupFlag = True
        Else
            saupFlag = False
        End If

        Call MCombox_Doctor(com_Jinchal, PanedateS, False, flag, saupFlag, PanedateE)
    End Sub


    ''' <summary>
    ''' Drops and recreates both work tables so every search starts with empty tables. It runs once
    ''' in Load and again at the start of each mSearch.
    ''' </summary>
    Private Sub TmpTableCreate()

        Dim SqlStr As String

        If TableExist(myCon, "", "test", TongOld, False) Then
            SqlStr = ""
            SqlStr &= vbLf & "DROP TABLE " & TongOld
            My_EXECUTE(myCon, SqlStr, "test")
        End If

        SqlStr = ""
        ' Visit table with one row per site, inpatient/outpatient code, chart, type, doctor and
        ' day. Because these six columns form the key, REPLACE INTO collapses repeats: a patient
        ' listed twice on one day with the same type and doctor is stored once.
        SqlStr &= vbLf & "CREATE TABLE " & TongOld & " ( "
        SqlStr &= vbLf & "to_saup VARCHAR(2) NOT NULL, "
        SqlStr &= vbLf & "to_weibgu VARCHAR(2) NOT NULL, "
        SqlStr &= vbLf & "to_chart VARCHAR(8) NOT NULL, "
        SqlStr &= vbLf & "to_yuhyung VARCHAR(2) NOT NULL, "
        SqlStr &= vbLf & "to_jinchal VARCHAR(2) NOT NULL, "
        SqlStr &= vbLf & "to_ymd VARCHAR(8) NOT NULL, "
        SqlStr &= vbLf & "to_chojae VARCHAR(1) DEFAULT '', "
        ' to_ym (yyyyMM), to_yoil (the Weekday number, 1 = Sunday) and to_yoilname are stored
        ' ready-made so the period queries can GROUP BY them directly.
        SqlStr &= vbLf & "to_ym VARCHAR(6) DEFAULT '', "
        SqlStr &= vbLf & "to_yoil VARCHAR(2) DEFAULT '', "
        SqlStr &= vbLf & "to_yoilname VARCHAR(6) DEFAULT '', "
        SqlStr &= vbLf & "PRIMARY KEY ( to_saup, to_weibgu, to_chart, to_yuhyung, to_jinchal, to_ymd)) "
        ' Aria table with transactional logging turned off; its contents are thrown away and
        ' rebuilt by every search.
        SqlStr &= " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        Call My_EXECUTE(myCon, SqlStr, "test")

        If TableExist(myCon, "", "test", TongName, False) Then
            SqlStr = ""
            SqlStr &= vbLf & "DROP TABLE " & TongName
            My_EXECUTE(myCon, SqlStr, "test")
        End If

        SqlStr = ""
        ' Demographic table keyed by chart, so each patient has a single row no matter how many
        ' visits appear in the visit table.
        SqlStr &= vbLf & "CREATE TABLE " & TongName & " ( "
        SqlStr &= vbLf & "tn_chart VARCHAR(8) NOT NULL, "
        SqlStr &= vbLf & "tn_post VARCHAR(6) DEFAULT '', "
        SqlStr &= vbLf & "tn_male VARCHAR(4) DEFAULT '', "
        SqlStr &= vbLf & "tn_female VARCHAR(4) DEFAULT '', "
        ' tn_nai holds the age bucket index 0 to 12 computed by TongSave. SexDisplay matches it
        ' against the Tag values written by SprCol.
        SqlStr &= vbLf & "tn_nai INTEGER, "
        SqlStr &= vbLf & "tn_generation VARCHAR(20) DEFAULT '', "
        SqlStr &= vbLf & "tn_jumin VARCHAR(48) DEFAULT '', "
        SqlStr &= vbLf & "tn_spost VARCHAR(3) DEFAULT '', "
        SqlStr &= vbLf & "tn_sido VARCHAR(20) DEFAULT '', "
        SqlStr &= vbLf & "tn_gpost VARCHAR(3) DEFAULT '', "
        SqlStr &= vbLf & "tn_gugun VARCHAR(40) DEFAULT '', "
        SqlStr &= vbLf & "tn_dong VARCHAR(60) DEFAULT '', "
        SqlStr &= vbLf & "tn_ecntype VARCHAR(1) DEFAULT 'Y', "
        SqlStr &= vbLf & "PRIMARY KEY(tn_chart))"
        SqlStr &= " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        Call My_EXECUTE(myCon, SqlStr, "test")
    End Sub


    ''' <summary>
    ''' Prints the active sheet with a two-part header. The header gives the view and the
    ''' inpatient/outpatient basis, then the site, treatment type, print date, searched range and
    ''' page numbers.
    ''' </summary>
    Public Sub mPrint()

        Dim FontString1 As String
        Dim FontString2 As String

        Dim Header1 As String
        Dim Header2 As String

        ' Spread header font codes: /fn sets the font name, /fz the size, /fb bold and /fu
        ' underline. /fs stores the font under a number that /f later recalls, as /f2 does in
        ' Header2.
        FontString1 = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        FontString2 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"


        Dim MainTitle, printDate, chart As String
        Dim mainGubun, SubGubun As String
        Dim GubunString As String
        MainTitle = ""

        GubunString = ""

        ' The inpatient caption follows this form's admission and discharge options; when neither
        ' is checked, the in-hospital basis caption is used.
        If Public_Main.opt_Ib.CheckState = System.Windows.Forms.CheckState.Checked Then

            If opt_Ib.CheckState = System.Windows.Forms.CheckState.Checked Then
                GubunString = "입원:입원기준"

            ElseIf opt_Te.CheckState = System.Windows.Forms.CheckState.Checked Then
                GubunString = "입원:퇴원기준"
            Else
                GubunString = "입원:재원기준"
            End If

        ElseIf Public_Main.opt_We.CheckState = System.Windows.Forms.CheckState.Checked Then
            GubunString = "외래"
        End If

        ' The view choice sets both the title and mainGubun; SubGubun is set only for the two
        ' period views.
        If opt_Gubun1.CheckState = System.Windows.Forms.CheckState.Checked Then
            mainGubun = "1"
            Header1 = "연령별통계(성별)"
        ElseIf opt_Gubun2.CheckState = System.Windows.Forms.CheckState.Checked Then
            mainGubun = "2"
            Header1 = "연령별통계"
        Else
            mainGubun = "3"
            Header1 = "성별통계"
        End If

        ' The age-by-sex view has no period dimension, so only views 2 and 3 get a daily, monthly
        ' or weekday suffix.
        If Trim(mainGubun) <> "1" Then
            If opt_Period1.CheckState = System.Windows.Forms.CheckState.Checked Then
                Header1 = Header1 & "(일자별)"
                SubGubun = "1"
            ElseIf opt_Period2.CheckState = System.Windows.Forms.CheckState.Checked Then
                Header1 = Header1 & "(월별)"
                SubGubun = "2"
            Else
                SubGubun = "3"
                Header1 = Header1 & "(요일별)"
            End If
        End If

        If Public_Main.opt_Yang.Checked = True Then
            MainTitle = "[양방]"
        ElseIf Public_Main.opt_Hanbang.Checked = True Then
            MainTitle = "[한방]"
        End If


        printDate = Format(Public_Main.dt_pYmd.Value, "yyyy-MM-dd")

        ' Header codes: /c centres, /l left-aligns and /r right-aligns the text that follows. /n
        ' starts a new line, and /p and /pc insert the page number and the page count.
        Header1 = "/c" & FontString1 & Header1 & "-" & GubunString & "/n /n"
        chart = Format(Public_Main.dt_sYmd.Value, "yyyy-MM-dd") & " ~ " & Format(Public_Main.dt_eYmd.Value, "yyyy-MM-dd")

        Header2 = "/l" & FontString2 & Public_Main.com_saup.Text & " " & MainTitle & "/n"
        Header2 = Header2 & FontString2 & "/f2/l출력일자 : " & printDate & "/c 기간: " & chart & "/rPage: /p///pc /n"

        ' The active sheet is cloned into a separate spread, so the print settings below never
        ' change the sheet shown on screen.
        Dim newSpread As New FarPoint.Win.Spread.FpSpread

        newSpread.Sheets.Add(sprList.ActiveSheet.Clone)
        With newSpread.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Inherit
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = False

            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .Centering = FarPoint.Win.Spread.Centering.Horizontal

            Dim smartPrintRules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' The ScaleRule lets SmartPrint shrink the sheet from 100% down to 60% in 1% steps.
            ' Together with SmartPrintPagesWide = 1 it tries to fit all columns on one page width,
            ' while 1000 pages tall leaves the height practically free.
            smartPrintRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.6, 0.01))
            .SmartPrintRules = smartPrintRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            .Header = Header1 & Header2
        End With

        newSpread.SafePrint(newSpread, 0)
    End Sub

    ''' <summary>
    ''' Runs one full search. It reads the filters, resets the work tables, loads visits for one
    ''' site or every site, and then shows the selected view. The progress panel stays visible while
    ''' TongList runs.
    ''' </summary>
    Public Sub mSearch()

        Dim sSaup As String
        Dim sJinchal As String
        Dim sWeibgu As String
        Dim sSymd As String
        Dim sEymd As String
        Dim sGongsang As String

        sSaup = ""
        sJinchal = ""
        sWeibgu = ""

        ' The graph is hidden during the search because OldList still describes the previous
        ' result until DispCheck runs.
        Call chkGraphEnable(False)

        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "연령별 통계 준비중..."

        sSaup = Public_Main.com_saup.SelectedValue
        sJinchal = com_Jinchal.SelectedValue
        ' sWeibgu becomes "1" for inpatient or "2" for outpatient. When neither main option is
        ' checked it becomes "9", and TongList then loads both kinds.
        If Public_Main.opt_Ib.CheckState = System.Windows.Forms.CheckState.Checked Then
            sWeibgu = "1"
        ElseIf Public_Main.opt_We.CheckState = System.Windows.Forms.CheckState.Checked Then
            sWeibgu = "2"
        Else
            sWeibgu = "9"
        End If

        sSymd = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        sEymd = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        sGongsang = com_GongSang.SelectedValue

        ' Only the listed coverage codes become a filter. Anything else becomes an empty string,
        ' and TongList then adds no coverage condition; this includes "0", no selection (UCase of
        ' Nothing gives "") and unknown codes.
        Select Case UCase(sGongsang)
            Case "1", "4", "7", "8", "9", "C", "E", "F", "H", "G"
            Case Else
                sGongsang = ""
        End Select

        ' Clears the results of any previous search; otherwise REPLACE INTO would add to rows left
        ' over from earlier filters.
        Call TmpTableCreate()

        If sSaup <> "00" Then
            Call TongList(sSymd, sEymd, sSaup, sWeibgu, sJinchal, sGongsang)
        Else
            ' Site "00" loops over every other combo entry, starting at index 1. Each item's text
            ' is split on a NUL character or a comma, and characters 2 to 3 of the first piece are
            ' passed to TongList as the site code.
            Dim ArrSaup() As String
            For i As Integer = 1 To Public_Main.com_saup.Items.Count - 1
                ArrSaup = Public_Main.com_saup.Items(i).ToString.Split(New Char() {ChrW(0), ","c})
                Dim saup = Mid(ArrSaup(0).ToString, 2, 2)
                Call TongList(sSymd, sEymd, saup, sWeibgu, sJinchal, sGongsang)
            Next
        End If

        ' Aggregation runs only after all sites are loaded, so rows from several sites end up in
        ' one combined statistic.
        Call DispCheck()

        pnlBar.Visible = False

    End Sub

    ''' <summary>
    ''' Loads the qualifying visits of one site into TongOld and calls TongSave for each one, so
    ''' TongName holds that patient's age bucket and sex. Inpatient data comes from one it/ich
    ''' query. Outpatient data is read month by month from tables named "jr" followed by yyyyMM.
    ''' </summary>
    Private Sub TongList(Symd As String, Eymd As String, sSaup As String, sWeibgu As String, sJinchal As String, sGongsang As String)

        Dim Rs As New DataTable
        Dim mySql As String = ""
        Dim SymdY As Integer
        Dim SymdM As Integer
        Dim SymdD As String = ""
        Dim EymdD As String = ""

        Dim TmpSaup As String = ""
        Dim TmpChart As String = ""
        Dim TmpYuhyung As String = ""
        Dim TmpJinchal As String = ""
        Dim TmpYmd As String = ""

        Dim TmpToChojae As String = ""
        Dim TmpToYoil As String = ""
        Dim ToYoilname As String = ""
        Dim TmpMonth As String = ""

        Dim DataCount As Integer, RecCount As Integer
        Dim TableName As String = ""
        Dim JinDir As String
        DataCount = 0
        RecCount = 0
        JinDir = ""

        ' The site's kSetup11 flag decides which directory, plus the site code, holds that site's
        ' monthly outpatient tables.
        If WKSREC(CInt(sSaup)).kSetup11 = "Y" Then
            TableName = "hjinryo"
            JinDir = WSREC.MisDir & sSaup
        Else
            TableName = "jinryo"
            JinDir = WSREC.JinryoDir & sSaup
        End If


        ' There are three inpatient bases. opt_Ib takes admissions dated in the range, opt_Je
        ' takes stays that overlap the range, and opt_Te takes discharges dated in the range with
        ' ch_gubun = 2.
        If Trim(sWeibgu) = "1" Or Trim(sWeibgu) = "9" Then
            If opt_Ib.Checked = True Then
                mySql = ""
                mySql = mySql & vbLf & "SELECT DISTINCT ch_saup AS saup, it_jinchal AS jinchal, ch_chart AS chart, ch_yuhyung AS yuhyung, ch_ibymd AS ymd"
                mySql = mySql & vbLf & "FROM it, ich "
                mySql = mySql & vbLf & "WHERE it_chart = ch_chart "
                mySql = mySql & vbLf & "  AND it_ibymd = ch_ibymd "
                mySql = mySql & vbLf & "  AND ch_ibymd >= '" & Symd & "' "
                mySql = mySql & vbLf & "  AND ch_ibymd <= '" & Eymd & "' "
                ' For both the site and the doctor, the values "99" and "00" mean no restriction.
                If Trim(sSaup) <> "99" And Trim(sSaup) <> "00" Then
                    mySql = mySql & vbLf & "  AND ch_saup = '" & EscapeSql(sSaup) & "' "
                End If

                If Trim(sJinchal) <> "99" And Trim(sJinchal) <> "00" Then
                    mySql = mySql & vbLf & "  AND it_jinchal = '" & EscapeSql(sJinchal) & "' "
                End If

                If Trim(sGongsang) <> "" Then
                    mySql = mySql & vbLf & "  AND it_gongsang = '" & EscapeSql(sGongsang) & "' "
                End If

            ElseIf opt_Je.Checked = True Then
                mySql = ""
                mySql = mySql & vbLf & "SELECT DISTINCT ch_saup AS saup, it_jinchal AS jinchal, ch_chart AS chart, ch_yuhyung AS yuhyung, ch_ibymd AS ymd"
                mySql = mySql & vbLf & "FROM it, ich "
                mySql = mySql & vbLf & "WHERE it_chart = ch_chart "
                mySql = mySql & vbLf & "  AND it_ibymd = ch_ibymd "
                ' A stay counts if it is still open (empty end date) and began on or before the
                ' end date. It also counts if it began on or before the end date and ended on or
                ' after the start date.
                mySql = mySql & vbLf & "  AND (( ch_endymd = '' AND ch_startymd <= '" & Eymd & "' ) "
                mySql = mySql & vbLf & "   OR (ch_startymd <= '" & Eymd & "' AND ch_endymd >= '" & Symd & "' )) "

                If Trim(sSaup) <> "99" And Trim(sSaup) <> "00" Then
                    mySql = mySql & vbLf & "  AND ch_saup = '" & EscapeSql(sSaup) & "' "
                End If

                If Trim(sJinchal) <> "99" And Trim(sJinchal) <> "00" Then
                    mySql = mySql & vbLf & "  AND it_jinchal = '" & EscapeSql(sJinchal) & "' "
                End If

                If Trim(sGongsang) <> "" Then
                    mySql = mySql & vbLf & "  AND it_gongsang = '" & EscapeSql(sGongsang) & "' "
                End If

            ElseIf opt_Te.Checked = True Then
                mySql = ""
                ' The discharge basis dates each row by ch_endymd instead of the admission date.
                mySql = mySql & vbLf & "SELECT DISTINCT ch_saup AS saup, it_jinchal AS jinchal, ch_chart AS chart, ch_yuhyung AS yuhyung, ch_endymd AS ymd"
                mySql = mySql & vbLf & "FROM it, ich "
                mySql = mySql & vbLf & "WHERE it_chart = ch_chart "
                mySql = mySql & vbLf & "  AND it_ibymd = ch_ibymd "
                mySql = mySql & vbLf & "  AND ch_gubun = 2 "
                mySql = mySql & vbLf & "  AND ch_endymd >= '" & Symd & "' "
                mySql = mySql & vbLf & "  AND ch_endymd <= '" & Eymd & "' "

                If Trim(sSaup) <> "99" And Trim(sSaup) <> "00" Then
                    mySql = mySql & vbLf & "  AND ch_saup = '" & EscapeSql(sSaup) & "' "
                End If

                If Trim(sJinchal) <> "99" And Trim(sJinchal) <> "00" Then
                    mySql = mySql & vbLf & "  AND it_jinchal = '" & EscapeSql(sJinchal) & "' "
                End If

                If Trim(sGongsang) <> "" Then
                    mySql = mySql & vbLf & "  AND it_gongsang = '" & EscapeSql(sGongsang) & "' "
                End If

            End If

            ' Inpatient tables are read through WSREC.DBDir; the monthly outpatient tables below
            ' are read through JinDir.
            Rs = My_SELECT(myCon, mySql, WSREC.DBDir)
            If Rs.Rows.Count > 0 Then
                RecCount = Rs.Rows.Count
                DataCount = 0
                For Each Dr As DataRow In Rs.Rows
                    ' Lets the form repaint and the progress bar move during long loops. Any UI
                    ' events handled here run while the search is still in progress.
                    Application.DoEvents()
                    TmpSaup = Trim(Dr("Saup") & "")
                    TmpChart = Trim(Dr("Chart") & "")
                    TmpYuhyung = Trim(Dr("Yuhyung") & "")
                    TmpJinchal = Trim(Dr("Jinchal") & "")
                    TmpYmd = Trim(Dr("Ymd") & "")

                    ' yyyyMMdd strings compare correctly as text. A stay that began before the
                    ' range is dated at the range's first day, so daily, monthly and weekday
                    ' groupings place it inside the searched period.
                    If Trim(TmpYmd) < Trim(Symd) Then
                        TmpYmd = Symd
                    End If

                    TmpToChojae = ""
                    ' to_ym is the first six characters of the yyyyMMdd date. Weekday returns 1
                    ' for Sunday up to 7 for Saturday, and the Select below turns that number into
                    ' the Korean day name.
                    TmpMonth = Strings.Left(TmpYmd, 6)
                    ToYoilname = Weekday(Dtrim(TmpYmd))
                    Select Case ToYoilname
                        Case 1
                            TmpToYoil = "일요일"
                        Case 2
                            TmpToYoil = "월요일"
                        Case 3
                            TmpToYoil = "화요일"
                        Case 4
                            TmpToYoil = "수요일"
                        Case 5
                            TmpToYoil = "목요일"
                        Case 6
                            TmpToYoil = "금요일"
                        Case 7
                            TmpToYoil = "토요일"
                    End Select

                    ' Values must follow the CREATE TABLE column order. ToYoilname carries the
                    ' weekday number into to_yoil, and TmpToYoil carries the name into
                    ' to_yoilname. Inpatient rows store a single space in to_chojae.
                    mySql = ""
                    mySql = mySql & vbLf & "REPLACE INTO " & TongOld
                    mySql = mySql & vbLf & "VALUES ( "
                    mySql = mySql & vbLf & "    '" & EscapeSql(TmpSaup) & "', '" & EscapeSql(sWeibgu) & "', '" & EscapeSql(TmpChart) & "', '" & EscapeSql(TmpYuhyung) & "', '" & EscapeSql(TmpJinchal) & "', '" & EscapeSql(TmpYmd) & "', ' '"
                    mySql = mySql & vbLf & "  , '" & EscapeSql(TmpMonth) & "', '" & EscapeSql(ToYoilname) & "', '" & EscapeSql(TmpToYoil) & "' ) "

                    My_EXECUTE(myCon, mySql, "test")

                    ' Called for every visit, even for a chart already seen; TongSave then only
                    ' raises the stored age bucket.
                    Call TongSave(TmpChart, TmpYuhyung, TmpYmd)

                    DataCount = DataCount + 1
                    ' Percentage of the current result set: 50 of 200 rows gives 25. DataCount and
                    ' RecCount reset for each query, so in the outpatient loop the bar restarts
                    ' for every month.
                    cBar.Value = CLng((DataCount / RecCount) * 100)
                    cBar.ProgressText = CLng((DataCount / RecCount) * 100) & "%"
                Next

            End If
            Rs = Nothing

        End If


        ' The outpatient part walks month by month from the start month to the end month,
        ' comparing yyyyMM prefixes as text.
        If Trim(sWeibgu) = "2" Or Trim(sWeibgu) = "9" Then
            Dim ChkNalja As String = Symd
            SymdY = Strings.Left(ChkNalja, 4)
            SymdM = Mid(ChkNalja, 5, 2)

            Do Until Strings.Left(ChkNalja, 6) > Strings.Left(Eymd, 6)
                Application.DoEvents()
                TableName = "jr" & Strings.Left(ChkNalja, 6)

                ' Each month gets its own day bounds. The first month starts at the start day, the
                ' last month ends at the end day, and middle months use 01 to 31. For a range from
                ' day 15 of one month to day 10 two months later, the months read days 15–31,
                ' 01–31 and 01–10.
                If Strings.Left(ChkNalja, 6) = Strings.Left(Symd, 6) Then
                    SymdD = Mid(ChkNalja, 7, 2)
                    If Strings.Left(ChkNalja, 6) = Strings.Left(Eymd, 6) Then
                        EymdD = Mid(Eymd, 7, 2)
                    Else
                        EymdD = "31"
                    End If
                ElseIf Strings.Left(ChkNalja, 6) = Strings.Left(Eymd, 6) Then
                    SymdD = "01"
                    EymdD = Mid(Eymd, 7, 2)
                Else
                    SymdD = "01"
                    EymdD = "31"
                End If

                ' A month with no jr table in JinDir is skipped, so gaps in the data do not stop
                ' the loop.
                If TableExist(myCon, "jinryo", JinDir, TableName, False) Then
                    mySql = ""
                    mySql = mySql & vbLf & "SELECT jr_saup AS saup, jr_chart AS chart, jr_yuhyung AS yuhyung, jr_jinchal AS jinchal, jr_dd AS dd, jr_chojae AS chojae "
                    mySql = mySql & vbLf & "FROM " & TableName & " "
                    mySql = mySql & vbLf & "WHERE jr_saup = '" & EscapeSql(sSaup) & "' "
                    ' With "9" both outpatient kinds are read, but the rows are still stored with
                    ' to_weibgu "9".
                    If sWeibgu <> "9" Then
                        mySql = mySql & vbLf & "  AND jr_weibgu = '" & EscapeSql(sWeibgu) & "' "
                    End If

                    ' Here only "00" removes the doctor filter. Rows with jr_dc = '1' are always
                    ' left out.
                    If Trim(sJinchal) <> "00" Then
                        mySql = mySql & vbLf & "  AND jr_jinchal = '" & EscapeSql(sJinchal) & "' "
                    End If
                    mySql = mySql & vbLf & "  AND jr_dd >= '" & SymdD & "' "
                    mySql = mySql & vbLf & "  AND jr_dd <= '" & EymdD & "' "
                    mySql = mySql & vbLf & "  AND jr_dc <> '1' "

                    If Trim(sGongsang) <> "" Then
                        mySql = mySql & vbLf & "  AND jr_gongsang = '" & EscapeSql(sGongsang) & "' "
                    End If

                    Rs = My_SELECT(myCon, mySql, JinDir)
                    If Rs.Rows.Count > 0 Then
                        RecCount = Rs.Rows.Count
                        DataCount = 0
                        For Each Dr As DataRow In Rs.Rows
                            Application.DoEvents()
                            TmpSaup = Trim(Dr("Saup") & "")
                            TmpChart = Trim(Dr("Chart") & "")
                            TmpYuhyung = Trim(Dr("Yuhyung") & "")
                            TmpJinchal = Trim(Dr("Jinchal") & "")
                            ' The monthly tables keep only the day, so the full yyyyMMdd date is
                            ' rebuilt from the loop month plus jr_dd. to_chojae receives the row's
                            ' jr_chojae value.
                            TmpYmd = Strings.Left(ChkNalja, 6) & Trim(Dr("Dd") & "")
                            TmpToChojae = Trim(Dr("Chojae") & "")

                            TmpMonth = Strings.Left(ChkNalja, 6)
                            ToYoilname = Weekday(Dtrim(TmpYmd))

                            Select Case ToYoilname
                                Case 1
                                    TmpToYoil = "일요일"
                                Case 2
                                    TmpToYoil = "월요일"
                                Case 3
                                    TmpToYoil = "화요일"
                                Case 4
                                    TmpToYoil = "수요일"
                                Case 5
                                    TmpToYoil = "목요일"
                                Case 6
                                    TmpToYoil = "금요일"
                                Case 7
                                    TmpToYoil = "토요일"
                            End Select

                            mySql = ""
                            mySql = mySql & vbLf & "REPLACE INTO " & TongOld
                            mySql = mySql & vbLf & "VALUES ("
                            mySql = mySql & vbLf & "     '" & EscapeSql(TmpSaup) & "', '" & EscapeSql(sWeibgu) & "', '" & EscapeSql(TmpChart) & "', '" & EscapeSql(TmpYuhyung) & "', '" & EscapeSql(TmpJinchal) & "', '" & EscapeSql(TmpYmd) & "', '" & EscapeSql(TmpToChojae) & "'"
                            mySql = mySql & vbLf & "   , '" & EscapeSql(TmpMonth) & "', '" & EscapeSql(ToYoilname) & "', '" & EscapeSql(TmpToYoil) & "' ) "

                            My_EXECUTE(myCon, mySql, "test")

                            Call TongSave(TmpChart, TmpYuhyung, TmpYmd)

                            DataCount = DataCount + 1
                            cBar.Value = CLng((DataCount / RecCount) * 100)
                            cBar.ProgressText = CLng((DataCount / RecCount) * 100) & "%"
                        Next
                    End If
                    Rs = Nothing
                End If

                ' Moves to the first day of the next month, rolling month 12 over to month 1 of
                ' the next year. ChkNalja becomes yyyyMM01, so only the first month uses the real
                ' start day.
                SymdM = SymdM + 1
                If SymdM > 12 Then
                    SymdY = SymdY + 1
                    SymdM = 1
                End If
                ChkNalja = Format(SymdY, "0000") & Format(SymdM, "00") & "01"
            Loop

        End If


    End Sub

    ''' <summary>
    ''' Records one patient's sex, age bucket and address group in TongName. The first visit of a
    ''' chart inserts its row; later visits only raise the age bucket when the new index is higher.
    ''' </summary>
    Private Sub TongSave(Chart As String, Yuhyung As String, Ymd As String)

        Dim Rs As New DataTable
        Dim mySql As String
        Dim TmpPost As String = ""
        Dim TmpMale As String = ""
        Dim TmpFemale As String = ""
        Dim TmpNaiText As String = ""

        Dim TmpNai As Integer = 0
        Dim NaiStr As String = ""
        Dim TmpJumin As String = ""
        Dim NaiYear As String = ""
        Dim NaiMonth As String = ""
        Dim TmpSpost As String = ""
        Dim TmpGpost As String = ""
        Dim Juso As String = ""

        mySql = ""
        ' Decryptsql supplies the column expression for wj_jumin in the SELECT. DecryptValue below
        ' uses wj_enctype to decode the returned value.
        mySql = mySql & vbLf & "SELECT wj_post, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_enctype, wj_juso"
        mySql = mySql & vbLf & "FROM wj "
        mySql = mySql & vbLf & "WHERE wj_chart = '" & EscapeSql(Chart) & "' "

        Rs = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' A chart missing from wj is still counted, with an empty tn_female (the "other" sex
        ' group) and bucket 12.
        If Rs.Rows.Count = 0 Then
            TmpPost = ""
            TmpJumin = ""
            TmpFemale = ""
            TmpMale = ""
            TmpNai = 12
            NaiStr = "기타"
        Else
            TmpPost = Trim(Rs.Rows(0)("wj_post") & "")
            TmpJumin = DecryptValue(Trim(Rs.Rows(0)("wj_jumin") & ""), Trim(Rs.Rows(0)("wj_enctype") & ""))
            Juso = Trim(Rs.Rows(0)("wj_juso"))

            ' Only a 13-digit numeric value is used. An odd seventh digit gives tn_female "0" with
            ' the label "남", and an even one gives "1" with "여". Any other value goes to the final
            ' branch: "기타" and bucket 12.
            If IsNumeric(TmpJumin) And Len(TmpJumin) = 13 Then
                If (CType(Mid(TmpJumin, 7, 1), Double) Mod 2) = 1 Then
                    TmpFemale = "0"
                    TmpMale = "남"
                Else
                    TmpFemale = "1"
                    TmpMale = "여"
                End If

                ' NaiGaesan's result is split by position. The first three characters are read as
                ' years, and the text from the fifth character on as months.
                TmpNaiText = NaiGaesan(Ymd, TmpJumin)
                NaiYear = Strings.Left(TmpNaiText, 3)
                NaiMonth = Trim(Mid(TmpNaiText, 5))
                If Not IsNumeric(TmpNai) Then
                    NaiYear = 0
                End If

                ' Buckets by whole years: 0 years and 0 months gives 12, 1 or less gives 0, 2–3
                ' gives 1 and 4–7 gives 2. Then 8–19 gives 3, each later decade one more index up
                ' to the 80s at 10, and 90 or more gives 11. Example: 25 years gives index 4,
                ' "20대"; 0 years with some months gives index 0.
                If CType(NaiYear, Integer) = 0 And CType(NaiMonth, Integer) = 0 Then
                    TmpNai = 12
                    NaiStr = "기타"
                ElseIf CType(NaiYear, Integer) <= 1 Then
                    NaiStr = "1세이하"
                    TmpNai = 0
                ElseIf CType(NaiYear, Integer) <= 3 Then
                    NaiStr = "3세이하"
                    TmpNai = 1
                ElseIf CType(NaiYear, Integer) <= 7 Then
                    NaiStr = "7세이하"
                    TmpNai = 2
                ElseIf CType(NaiYear, Integer) < 20 Then
                    NaiStr = "10대"
                    TmpNai = 3
                ElseIf CType(NaiYear, Integer) < 30 Then
                    NaiStr = "20대"
                    TmpNai = 4
                ElseIf CType(NaiYear, Integer) < 40 Then
                    NaiStr = "30대"
                    TmpNai = 5
                ElseIf CType(NaiYear, Integer) < 50 Then
                    NaiStr = "40대"
                    TmpNai = 6
                ElseIf CType(NaiYear, Integer) < 60 Then
                    NaiStr = "50대"
                    TmpNai = 7
                ElseIf CType(NaiYear, Integer) < 70 Then
                    NaiStr = "60대"
                    TmpNai = 8
                ElseIf CType(NaiYear, Integer) < 80 Then
                    NaiStr = "70대"
                    TmpNai = 9
                ElseIf CType(NaiYear, Integer) < 90 Then
                    NaiStr = "80대"
                    TmpNai = 10
                Else
                    NaiStr = "90대이상"
                    TmpNai = 11
                End If
            Else
                TmpMale = "기타"
                TmpFemale = ""
                TmpNai = 12
                NaiStr = "기타"
            End If
        End If

        Rs = Nothing

        mySql = ""
        mySql = mySql & vbLf & "SELECT tn_chart"
        mySql = mySql & vbLf & "FROM " & TongName
        mySql = mySql & vbLf & "WHERE tn_chart = '" & EscapeSql(Chart) & "' "

        Rs = My_SELECT(myCon, mySql, "test")

        ' The address lookup runs only for the first visit of a chart; later visits keep the
        ' stored postcode and area.
        If Rs.Rows.Count = 0 Then
            Dim sido As String = ""
            Dim gugun As String = ""
            Dim dong As String = ""

            ' A numeric postcode of five or more digits is resolved by PtToJuso into sido, gugun,
            ' dong and the short codes. Any other postcode is grouped under "999" with the label
            ' "기   타".
            If IsNumeric(TmpPost) And Len(TmpPost) >= 5 Then
                Call PtToJuso(TmpPost, sido, gugun, dong, TmpSpost, TmpGpost, Juso)
            Else
                TmpPost = "999"
                dong = "기   타"
                TmpSpost = "999"
                sido = "기   타"
                TmpGpost = "999"
                gugun = "기   타"
            End If

            mySql = ""
            mySql = mySql & vbLf & "REPLACE INTO " & TongName
            mySql = mySql & vbLf & "VALUES ( "
            ' TmpNai goes unquoted into the integer column. Encryptsql supplies an SQL expression,
            ' so its result is not wrapped in quotes here. The values must follow the CREATE TABLE
            ' column order.
            mySql = mySql & vbLf & "       '" & EscapeSql(Chart) & "', '" & EscapeSql(TmpPost) & "', '" & EscapeSql(TmpMale) & "' , '" & EscapeSql(TmpFemale) & "', " & TmpNai & ", '" & EscapeSql(NaiStr) & "', " & Encryptsql(TmpJumin)
            mySql = mySql & vbLf & "     , '" & EscapeSql(TmpSpost) & "', '" & EscapeSql(sido) & "', '" & EscapeSql(TmpGpost) & "', '" & EscapeSql(gugun) & "', '" & EscapeSql(dong) & "', '" & EscapeSql(WSREC.Setup237) & "' ) "
            My_EXECUTE(myCon, mySql, "test")

        Else
            mySql = ""
            mySql = mySql & vbLf & "UPDATE " & TongName & " SET "
            mySql = mySql & vbLf & "      tn_nai = " & TmpNai
            mySql = mySql & vbLf & "    , tn_generation = '" & EscapeSql(NaiStr) & "' "
            mySql = mySql & vbLf & "WHERE tn_chart = '" & EscapeSql(Chart) & "' "
            ' The tn_nai < condition keeps the largest bucket index seen across a chart's visits,
            ' so a patient who crosses an age boundary during the period lands in the older group.
            ' Bucket 12 is the largest index, so a chart once stored as unknown keeps that bucket.
            mySql = mySql & vbLf & "  AND tn_nai < " & TmpNai & " "
            My_EXECUTE(myCon, mySql, "test")
        End If


        Rs = Nothing

        ' Progress text showing the chart, the type and the bucket padded to three digits (bucket
        ' 4 shows as 004).
        lblInfo.Text = Chart & "-" & Yuhyung & " " & Format(TmpNai, "000") & " " & TmpJumin

    End Sub


    ''' <summary>
    ''' A null value becomes an empty string. MySqlHelper.EscapeString then escapes quotes and
    ''' backslashes so the value can sit inside a single-quoted SQL literal.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Reads the view and period options and calls the matching display routine. It only reads the
    ''' work tables, so the option handlers can call it repeatedly without a new search.
    ''' </summary>
    Private Sub DispCheck()
        Dim Gubun As Integer

        Dim Period As String


        If opt_Gubun1.Checked Then
            Gubun = 1
        ElseIf opt_Gubun2.Checked Then
            Gubun = 2
        Else
            Gubun = 3
        End If

        If opt_Period1.Checked Then
            ' Period is a String, so 1, 2 and 3 become "1", "2" and "3", the form OldDisplay and
            ' DataDisplay compare against after Trim.
            Period = 1
        ElseIf opt_Period2.Checked Then
            Period = 2
        Else
            Period = 3
        End If

        If Gubun = 1 Then

            Call SexDisplay()

        ElseIf Gubun = 2 Then

            Call OldDisplay(Period)

        Else

            Call DataDisplay(Period)

        End If

    End Sub

    ''' <summary>
    ''' Labels the 13 fixed rows of the age-by-sex sheet. Each row's Tag equals the tn_nai bucket
    ''' index that SexDisplay uses to place query results.
    ''' </summary>
    Private Sub SprCol()

        With sprList.Sheets(0)
            .Cells(0, 0).Value = "1세 이하"
            .Cells(0, 0).Tag = 0
            .Cells(1, 0).Value = "3세 이하"
            .Cells(1, 0).Tag = 1
            .Cells(2, 0).Value = "7세 이하"
            .Cells(2, 0).Tag = 2
            .Cells(3, 0).Value = "1 0   대"
            .Cells(3, 0).Tag = 3
            .Cells(4, 0).Value = "2 0   대"
            .Cells(4, 0).Tag = 4
            .Cells(5, 0).Value = "3 0   대"
            .Cells(5, 0).Tag = 5
            .Cells(6, 0).Value = "4 0   대"
            .Cells(6, 0).Tag = 6
            .Cells(7, 0).Value = "5 0   대"
            .Cells(7, 0).Tag = 7
            .Cells(8, 0).Value = "6 0   대"
            .Cells(8, 0).Tag = 8
            .Cells(9, 0).Value = "7 0   대"
            .Cells(9, 0).Tag = 9
            .Cells(10, 0).Value = "8 0   대"
            .Cells(10, 0).Tag = 10
            .Cells(11, 0).Value = "90대이상"
            .Cells(11, 0).Tag = 11
            .Cells(12, 0).Value = "기    타"
            .Cells(12, 0).Tag = 12

        End With

    End Sub

    ''' <summary>
    ''' Fills sheet 0 with one row per age bucket and four columns: male, female, other and total.
    ''' It rebuilds OldList from the same rows for the chart.
    ''' </summary>
    Private Sub SexDisplay()

        Dim Rs As New DataTable
        Dim mySql As String
        Dim TmpMcnt, TmpWcnt, TmpKcnt, TmpTotcnt As Long
        Dim ir As Integer
        Dim SumTmpN(4) As Long

        OldList.Clear()

        ' Setting RowCount to 0 and then 13 drops the previous totals row and clears old counts
        ' before the fixed labels are written again.
        sprList.Sheets(0).RowCount = 0
        sprList.Sheets(0).RowCount = 13    ' 0 기타 자료 제외

        Call SprCol()

        mySql = ""
        ' Visit mode counts joined rows with COUNT(*); person mode counts distinct charts. Each of
        ' the three UNIONed subqueries fills one sex column and leaves zeros in the others, and
        ' the outer GROUP BY adds them into one row per bucket. Example: bucket 4 with 3 male and
        ' 2 female rows yields (4,3,0,0) and (4,0,2,0), summed to (4,3,2,0,5).
        If Opt_Gunsu.Checked Then
            mySql = mySql & vbLf & "SELECT nai, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
            mySql = mySql & vbLf & "FROM( SELECT tn_nai AS nai, COUNT(*) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
            mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
            mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
            mySql = mySql & vbLf & "        AND tn_female = '0'"
            mySql = mySql & vbLf & "      GROUP BY tn_nai"
            mySql = mySql & vbLf & "      UNION"
            mySql = mySql & vbLf & "      SELECT tn_nai AS nai, 0 AS mCnt, COUNT(*) AS wCnt, 0 AS kCnt "
            mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
            mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
            mySql = mySql & vbLf & "        AND tn_female = '1'"
            mySql = mySql & vbLf & "     GROUP BY tn_nai"
            mySql = mySql & vbLf & "      UNION"
            mySql = mySql & vbLf & "     SELECT tn_nai AS nai, 0 AS mCnt, 0 wCnt, COUNT(*) AS kCnt "
            mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
            mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
            mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
            mySql = mySql & vbLf & "     GROUP BY tn_nai) AS A"
            mySql = mySql & vbLf & "GROUP BY nai"


        Else
            mySql = mySql & vbLf & "SELECT nai, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
            mySql = mySql & vbLf & "FROM( SELECT tn_nai AS nai, COUNT(DISTINCT to_chart) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
            mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
            mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
            mySql = mySql & vbLf & "        AND tn_female = '0'"
            mySql = mySql & vbLf & "      GROUP BY tn_nai"
            mySql = mySql & vbLf & "      UNION"
            mySql = mySql & vbLf & "      SELECT tn_nai AS nai, 0 AS mCnt, COUNT(DISTINCT to_chart) AS wCnt, 0 AS kCnt "
            mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
            mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
            mySql = mySql & vbLf & "        AND tn_female = '1'"
            mySql = mySql & vbLf & "     GROUP BY tn_nai"
            mySql = mySql & vbLf & "      UNION"
            mySql = mySql & vbLf & "     SELECT tn_nai AS nai, 0 AS mCnt, 0 wCnt, COUNT(DISTINCT to_chart) AS kCnt "
            mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
            mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
            mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
            mySql = mySql & vbLf & "     GROUP BY tn_nai) AS A"
            mySql = mySql & vbLf & "GROUP BY nai"

        End If

        Rs = My_SELECT(myCon, mySql, "test")
        If Rs.Rows.Count > 0 Then
            With sprList.Sheets(0)
                For Each Dr As DataRow In Rs.Rows
                    ' Each result row goes to the sheet row whose Tag equals its nai. A bucket
                    ' with no visits keeps blank cells and gets no OldList entry.
                    For ir = 0 To .RowCount - 1
                        Application.DoEvents()
                        If .Cells(ir, 0).Tag = Dr("nai") Then
                            TmpMcnt = 0
                            TmpWcnt = 0
                            TmpKcnt = 0
                            TmpMcnt = CType(Dr("mCnt"), Long)
                            TmpWcnt = CType(Dr("wCnt"), Long)
                            TmpKcnt = CType(Dr("kCnt"), Long)
                            TmpTotcnt = CType(Dr("Cnt"), Long)
                            .Cells(ir, 1).Value = TmpMcnt
                            .Cells(ir, 2).Value = TmpWcnt
                            .Cells(ir, 3).Value = TmpKcnt
                            .Cells(ir, 4).Value = TmpTotcnt

                            OldList.Add(New OldModel(Dr("nai"), TmpMcnt, TmpWcnt, TmpKcnt, TmpTotcnt))
                            SumTmpN(1) = SumTmpN(1) + TmpMcnt
                            SumTmpN(2) = SumTmpN(2) + TmpWcnt
                            SumTmpN(3) = SumTmpN(3) + TmpKcnt
                            SumTmpN(4) = SumTmpN(4) + TmpTotcnt

                        End If
                    Next
                Next
                ' The graph option is enabled whenever the query returned rows, before the totals
                ' check below.
                Call chkGraphEnable(True)
                ' A totals row is appended only when the grand total is above zero; columns 1 to 4
                ' take SumTmpN(1) to SumTmpN(4).
                If SumTmpN(4) > 0 Then
                    .RowCount = .RowCount + 1
                    .Cells(.RowCount - 1, 0).Value = "총합계"
                    For ir = 1 To 4
                        .Cells(.RowCount - 1, ir).Value = SumTmpN(ir)
                    Next
                    .Cells(.RowCount - 1, 0, .RowCount - 1, 4).BackColor = Color.FromArgb(111, 53, 32)
                    .Cells(.RowCount - 1, 0, .RowCount - 1, 4).ForeColor = Color.White
                End If
            End With

        Else
            Call chkGraphEnable(False)
        End If
        Rs = Nothing

    End Sub

    ''' <summary>
    ''' Fills sheet 1 with one row per day, month or weekday and one column per age bucket. The
    ''' parameter is the period code "1", "2" or "3" passed from DispCheck.
    ''' </summary>
    Private Sub OldDisplay(Gubun As String)

        Dim Rs As New DataTable
        Dim mySql As String
        Dim TmpData As String
        Dim nowMonth As String = ""
        Dim RecCnt As Integer
        Dim sprRow As Integer
        Dim SumTmpN(13) As Long
        Dim jr As Integer

        nowMonth = ""

        mySql = ""

        If Trim(Gubun) = "1" Then
            If Opt_Gunsu.Checked Then

                mySql = mySql & vbLf & "SELECT to_ymd as Ymd"
                ' Each CASE sum counts the rows of one bucket: Cnt0 to Cnt11 cover the age groups,
                ' Cnt12 the higher index used for unknown age, and Cnt13 all rows. Visit mode
                ' joins every visit row.
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '0' then '1' else '0' end ) as Cnt0"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '1' then '1' else '0' end ) as Cnt1"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '2' then '1' else '0' end ) as Cnt2"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '3' then '1' else '0' end ) as Cnt3"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '4' then '1' else '0' end ) as Cnt4"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '5' then '1' else '0' end ) as Cnt5"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '6' then '1' else '0' end ) as Cnt6"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '7' then '1' else '0' end ) as Cnt7"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '8' then '1' else '0' end ) as Cnt8"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '9' then '1' else '0' end ) as Cnt9"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '10' then '1' else '0' end ) as Cnt10"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '11' then '1' else '0' end ) as Cnt11"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai > '11' then '1' else '0' end ) as Cnt12"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai >= '0' then '1' else '0' end ) as Cnt13"
                mySql = mySql & vbLf & "FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "GROUP BY to_ymd"
            Else

                mySql = mySql & vbLf & "Select to_ymd as Ymd"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '0' then '1' else '0' end ) as Cnt0"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '1' then '1' else '0' end ) as Cnt1"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '2' then '1' else '0' end ) as Cnt2"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '3' then '1' else '0' end ) as Cnt3"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '4' then '1' else '0' end ) as Cnt4"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '5' then '1' else '0' end ) as Cnt5"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '6' then '1' else '0' end ) as Cnt6"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '7' then '1' else '0' end ) as Cnt7"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '8' then '1' else '0' end ) as Cnt8"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '9' then '1' else '0' end ) as Cnt9"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '10' then '1' else '0' end ) as Cnt10"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '11' then '1' else '0' end ) as Cnt11"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai > '11' then '1' else '0' end ) as Cnt12"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai >= '0' then '1' else '0' end ) as Cnt13"
                ' Person mode first reduces the visit table to distinct chart and day pairs, so a
                ' patient with several visits on one day counts once for that day.
                mySql = mySql & vbLf & "FROM  (Select DISTINCT to_chart, to_ymd from " & TongOld & ") a, " & TongName
                mySql = mySql & vbLf & "WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "GROUP BY to_ymd"
            End If

        ElseIf Trim(Gubun) = "2" Then
            If Opt_Gunsu.Checked Then

                mySql = mySql & vbLf & "SELECT to_ym as Ymd"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '0' then '1' else '0' end ) as Cnt0"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '1' then '1' else '0' end ) as Cnt1"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '2' then '1' else '0' end ) as Cnt2"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '3' then '1' else '0' end ) as Cnt3"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '4' then '1' else '0' end ) as Cnt4"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '5' then '1' else '0' end ) as Cnt5"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '6' then '1' else '0' end ) as Cnt6"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '7' then '1' else '0' end ) as Cnt7"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '8' then '1' else '0' end ) as Cnt8"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '9' then '1' else '0' end ) as Cnt9"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '10' then '1' else '0' end ) as Cnt10"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '11' then '1' else '0' end ) as Cnt11"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai > '11' then '1' else '0' end ) as Cnt12"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai >= '0' then '1' else '0' end ) as Cnt13"
                mySql = mySql & vbLf & "FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "GROUP BY to_ym"
            Else

                mySql = mySql & vbLf & "Select to_ym as Ymd"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '0' then '1' else '0' end ) as Cnt0"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '1' then '1' else '0' end ) as Cnt1"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '2' then '1' else '0' end ) as Cnt2"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '3' then '1' else '0' end ) as Cnt3"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '4' then '1' else '0' end ) as Cnt4"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '5' then '1' else '0' end ) as Cnt5"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '6' then '1' else '0' end ) as Cnt6"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '7' then '1' else '0' end ) as Cnt7"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '8' then '1' else '0' end ) as Cnt8"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '9' then '1' else '0' end ) as Cnt9"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '10' then '1' else '0' end ) as Cnt10"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '11' then '1' else '0' end ) as Cnt11"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai > '11' then '1' else '0' end ) as Cnt12"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai >= '0' then '1' else '0' end ) as Cnt13"
                ' Distinct chart and month pairs, so a patient seen on several days of one month
                ' counts once in that month.
                mySql = mySql & vbLf & "FROM  (Select DISTINCT to_chart,  to_ym from " & TongOld & ") a, " & TongName
                mySql = mySql & vbLf & "WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "GROUP BY to_ym"
            End If

        Else

            If Opt_Gunsu.Checked Then

                mySql = mySql & vbLf & "SELECT to_yoil as Ymd"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '0' then '1' else '0' end ) as Cnt0"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '1' then '1' else '0' end ) as Cnt1"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '2' then '1' else '0' end ) as Cnt2"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '3' then '1' else '0' end ) as Cnt3"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '4' then '1' else '0' end ) as Cnt4"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '5' then '1' else '0' end ) as Cnt5"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '6' then '1' else '0' end ) as Cnt6"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '7' then '1' else '0' end ) as Cnt7"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '8' then '1' else '0' end ) as Cnt8"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '9' then '1' else '0' end ) as Cnt9"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '10' then '1' else '0' end ) as Cnt10"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai = '11' then '1' else '0' end ) as Cnt11"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai > '11' then '1' else '0' end ) as Cnt12"
                mySql = mySql & vbLf & "   , SUM(case when tn_nai >= '0' then '1' else '0' end ) as Cnt13"
                mySql = mySql & vbLf & "FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "GROUP BY to_yoil"
            Else

                mySql = mySql & vbLf & "Select to_yoil as Ymd"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '0' then '1' else '0' end ) as Cnt0"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '1' then '1' else '0' end ) as Cnt1"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '2' then '1' else '0' end ) as Cnt2"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '3' then '1' else '0' end ) as Cnt3"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '4' then '1' else '0' end ) as Cnt4"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '5' then '1' else '0' end ) as Cnt5"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '6' then '1' else '0' end ) as Cnt6"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '7' then '1' else '0' end ) as Cnt7"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '8' then '1' else '0' end ) as Cnt8"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '9' then '1' else '0' end ) as Cnt9"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '10' then '1' else '0' end ) as Cnt10"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai = '11' then '1' else '0' end ) as Cnt11"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai > '11' then '1' else '0' end ) as Cnt12"
                mySql = mySql & vbLf & "    , SUM(case when tn_nai >= '0' then '1' else '0' end ) as Cnt13"
                ' Distinct chart and weekday pairs over the whole range, so a patient seen on
                ' several Mondays counts once for Monday.
                mySql = mySql & vbLf & "FROM  (Select DISTINCT to_chart, to_yoil from " & TongOld & ") a, " & TongName
                mySql = mySql & vbLf & "WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "GROUP BY to_yoil"
            End If
        End If

        Rs = My_SELECT(myCon, mySql, "test")

        ' With no rows, the sheet keeps its previous contents and a no-data message is shown.
        If Rs.Rows.Count = 0 Then
            Call Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        Else

            sprRow = 0

            sprList.Sheets(1).RowCount = 0
            ' One extra row is reserved for totals; it stays blank if the grand total is zero.
            sprList.Sheets(1).RowCount = Rs.Rows.Count + 1

            With sprList.Sheets(1)

                For Each Dr As DataRow In Rs.Rows
                    Application.DoEvents()
                    If Trim(Gubun) = "1" Then
                        ' Period labels: days are passed through Dtrim, six-digit yyyyMM numbers
                        ' are formatted as year and month, and weekday numbers become Korean day
                        ' names.
                        .Cells(sprRow, 0).Value = Dtrim(Dr("ymd"))
                    ElseIf Trim(Gubun) = "2" Then
                        .Cells(sprRow, 0).Value = Format(myVal(Dr("ymd")), "0000년 00월")
                    ElseIf Trim(Gubun) = "3" Then

                        TmpData = Trim(Dr("ymd"))

                        Select Case TmpData
                            Case "1"
                                .Cells(sprRow, 0).Value = "일요일"
                            Case "2"
                                .Cells(sprRow, 0).Value = "월요일"
                            Case "3"
                                .Cells(sprRow, 0).Value = "화요일"
                            Case "4"
                                .Cells(sprRow, 0).Value = "수요일"
                            Case "5"
                                .Cells(sprRow, 0).Value = "목요일"
                            Case "6"
                                .Cells(sprRow, 0).Value = "금요일"
                            Case "7"
                                .Cells(sprRow, 0).Value = "토요일"
                        End Select
                    End If

                    ' Sheet column j+1 holds Cnt j, so columns 1 to 13 are buckets 0 to 12 and
                    ' column 14 is the row total.
                    .Cells(sprRow, 1).Value = Dr("Cnt0")
                    .Cells(sprRow, 2).Value = Dr("Cnt1")
                    .Cells(sprRow, 3).Value = Dr("Cnt2")
                    .Cells(sprRow, 4).Value = Dr("Cnt3")
                    .Cells(sprRow, 5).Value = Dr("Cnt4")
                    .Cells(sprRow, 6).Value = Dr("Cnt5")
                    .Cells(sprRow, 7).Value = Dr("Cnt6")
                    .Cells(sprRow, 8).Value = Dr("Cnt7")
                    .Cells(sprRow, 9).Value = Dr("Cnt8")
                    .Cells(sprRow, 10).Value = Dr("Cnt9")
                    .Cells(sprRow, 11).Value = Dr("Cnt10")
                    .Cells(sprRow, 12).Value = Dr("Cnt11")
                    .Cells(sprRow, 13).Value = Dr("Cnt12")
                    .Cells(sprRow, 14).Value = Dr("Cnt13")

                    ' Column totals accumulate per bucket; SumTmpN(13) is the grand total that
                    ' decides whether the totals row is written.
                    SumTmpN(0) = SumTmpN(0) + Dr("Cnt0")
                    SumTmpN(1) = SumTmpN(1) + Dr("Cnt1")
                    SumTmpN(2) = SumTmpN(2) + Dr("Cnt2")
                    SumTmpN(3) = SumTmpN(3) + Dr("Cnt3")
                    SumTmpN(4) = SumTmpN(4) + Dr("Cnt4")
                    SumTmpN(5) = SumTmpN(5) + Dr("Cnt5")
                    SumTmpN(6) = SumTmpN(6) + Dr("Cnt6")
                    SumTmpN(7) = SumTmpN(7) + Dr("Cnt7")
                    SumTmpN(8) = SumTmpN(8) + Dr("Cnt8")
                    SumTmpN(9) = SumTmpN(9) + Dr("Cnt9")
                    SumTmpN(10) = SumTmpN(10) + Dr("Cnt10")
                    SumTmpN(11) = SumTmpN(11) + Dr("Cnt11")
                    SumTmpN(12) = SumTmpN(12) + Dr("Cnt12")
                    SumTmpN(13) = SumTmpN(13) + Dr("Cnt13")

                    sprRow = sprRow + 1
                Next
                If SumTmpN(13) > 0 Then
                    .Cells(sprRow, 0).Value = "총합계"
                    For jr = 0 To 13
                        .Cells(sprRow, jr + 1).Value = SumTmpN(jr)
                    Next
                    .Cells(sprRow, 0, sprRow, 14).BackColor = Color.FromArgb(111, 53, 45)
                    .Cells(sprRow, 0, sprRow, 14).ForeColor = Color.White
                End If
            End With
        End If


        Rs = Nothing

    End Sub

    ''' <summary>
    ''' Fills sheet 2 with one row per day, month or weekday and four columns: male, female, other
    ''' and total. It uses the same three-subquery pattern as SexDisplay but groups by period
    ''' instead of age bucket.
    ''' </summary>
    Private Sub DataDisplay(Gubun As String)

        Dim Rs As New DataTable
        Dim mySql As String
        Dim TmpMcnt, TmpWcnt, TmpKcnt, TmpTotcnt As Long
        Dim sprRow As Integer
        Dim SumTmpN(4) As Long
        Dim ir As Integer
        Dim TmpData As String

        mySql = ""

        If Trim(Gubun) = "1" Then
            ' Visit and person modes work as in SexDisplay. Person mode counts distinct charts per
            ' period, so a patient seen in two different months counts once in each.
            If Opt_Gunsu.Checked Then
                mySql = mySql & vbLf & "SELECT ymd, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
                mySql = mySql & vbLf & "FROM( SELECT to_ymd AS ymd, COUNT(*) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '0'"
                mySql = mySql & vbLf & "      GROUP BY to_ymd"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "      SELECT to_ymd AS ymd, 0 AS mCnt, COUNT(*) AS wCnt, 0 AS kCnt "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '1'"
                mySql = mySql & vbLf & "     GROUP BY to_ymd"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "     SELECT to_ymd AS ymd, 0 AS mCnt, 0 wCnt, COUNT(*) AS kCnt "
                mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
                mySql = mySql & vbLf & "     GROUP BY to_ymd) AS A"
                mySql = mySql & vbLf & "GROUP BY ymd"
            Else
                mySql = mySql & vbLf & "SELECT ymd, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
                mySql = mySql & vbLf & "FROM( SELECT to_ymd AS ymd, COUNT(DISTINCT to_chart) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '0'"
                mySql = mySql & vbLf & "      GROUP BY to_ymd"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "      SELECT to_ymd AS ymd, 0 AS mCnt, COUNT(DISTINCT to_chart) AS wCnt, 0 AS kCnt "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '1'"
                mySql = mySql & vbLf & "     GROUP BY to_ymd"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "     SELECT to_ymd AS ymd, 0 AS mCnt, 0 wCnt, COUNT(DISTINCT to_chart) AS kCnt "
                mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
                mySql = mySql & vbLf & "     GROUP BY to_ymd) AS A"
                mySql = mySql & vbLf & "GROUP BY ymd"
            End If
        ElseIf Trim(Gubun) = "2" Then
            If Opt_Gunsu.Checked Then
                mySql = mySql & vbLf & "SELECT ymd, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
                mySql = mySql & vbLf & "FROM( SELECT to_ym AS ymd, COUNT(*) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '0'"
                mySql = mySql & vbLf & "      GROUP BY to_ym"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "      SELECT to_ym AS ymd, 0 AS mCnt, COUNT(*) AS wCnt, 0 AS kCnt "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '1'"
                mySql = mySql & vbLf & "     GROUP BY to_ym"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "     SELECT to_ym AS ymd, 0 AS mCnt, 0 wCnt, COUNT(*) AS kCnt "
                mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
                mySql = mySql & vbLf & "     GROUP BY to_ym) AS A"
                mySql = mySql & vbLf & "GROUP BY ymd"
            Else
                mySql = mySql & vbLf & "SELECT ymd, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
                mySql = mySql & vbLf & "FROM( SELECT to_ym AS ymd, COUNT(DISTINCT to_chart) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '0'"
                mySql = mySql & vbLf & "      GROUP BY to_ym"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "      SELECT to_ym AS ymd, 0 AS mCnt, COUNT(DISTINCT to_chart) AS wCnt, 0 AS kCnt "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '1'"
                mySql = mySql & vbLf & "     GROUP BY to_ym"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "     SELECT to_ym AS ymd, 0 AS mCnt, 0 wCnt, COUNT(DISTINCT to_chart) AS kCnt "
                mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
                mySql = mySql & vbLf & "     GROUP BY to_ym) AS A"
                mySql = mySql & vbLf & "GROUP BY ymd"
            End If
        Else
            If Opt_Gunsu.Checked Then
                mySql = mySql & vbLf & "SELECT ymd, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
                mySql = mySql & vbLf & "FROM( SELECT to_yoil AS ymd, COUNT(*) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '0'"
                mySql = mySql & vbLf & "      GROUP BY to_yoil"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "      SELECT to_yoil AS ymd, 0 AS mCnt, COUNT(*) AS wCnt, 0 AS kCnt "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '1'"
                mySql = mySql & vbLf & "     GROUP BY to_yoil"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "     SELECT to_yoil AS ymd, 0 AS mCnt, 0 wCnt, COUNT(*) AS kCnt "
                mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
                mySql = mySql & vbLf & "     GROUP BY to_yoil) AS A"
                mySql = mySql & vbLf & "GROUP BY ymd"
            Else
                mySql = mySql & vbLf & "SELECT ymd, SUM(mCnt) as mCnt, SUM(wCnt) as wCnt, SUM(kCnt) as kCnt, SUM(mCnt + wCnt + kCnt) as Cnt"
                mySql = mySql & vbLf & "FROM( SELECT to_yoil AS ymd, COUNT(DISTINCT to_chart) AS mCnt, 0 AS wCnt, 0 AS kCnt  "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '0'"
                mySql = mySql & vbLf & "      GROUP BY to_yoil"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "      SELECT to_yoil AS ymd, 0 AS mCnt, COUNT(DISTINCT to_chart) AS wCnt, 0 AS kCnt "
                mySql = mySql & vbLf & "      FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "      WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "        AND tn_female = '1'"
                mySql = mySql & vbLf & "     GROUP BY to_yoil"
                mySql = mySql & vbLf & "      UNION"
                mySql = mySql & vbLf & "     SELECT to_yoil AS ymd, 0 AS mCnt, 0 wCnt, COUNT(DISTINCT to_chart) AS kCnt "
                mySql = mySql & vbLf & "     FROM " & TongOld & ", " & TongName
                mySql = mySql & vbLf & "     WHERE to_chart = tn_chart"
                mySql = mySql & vbLf & "     AND (tn_female <> '0' and tn_female <> '1')"
                mySql = mySql & vbLf & "     GROUP BY to_yoil) AS A"
                mySql = mySql & vbLf & "GROUP BY ymd"
            End If
        End If

        Rs = My_SELECT(myCon, mySql, "test")

        If Rs.Rows.Count > 0 Then

            sprRow = 0

            ' Reset first, then sized for the result rows plus one totals row.
            sprList.Sheets(2).RowCount = 0
            sprList.Sheets(2).RowCount = Rs.Rows.Count + 1

            With sprList.Sheets(2)

                For Each Dr As DataRow In Rs.Rows
                    Application.DoEvents()
                    TmpMcnt = 0
                    TmpWcnt = 0
                    TmpKcnt = 0
                    TmpTotcnt = 0

                    ' Same period labelling as OldDisplay; weekday numbers outside 1 to 7 leave
                    ' the label cell empty.
                    If Trim(Gubun) = "1" Then
                        .Cells(sprRow, 0).Value = Dtrim(Dr("ymd"))
                    ElseIf Trim(Gubun) = "2" Then
                        .Cells(sprRow, 0).Value = Format(myVal(Dr("ymd")), "0000년 00월")
                    Else
                        TmpData = Trim(Dr("ymd"))

                        Select Case TmpData
                            Case "1"
                                .Cells(sprRow, 0).Value = "일요일"
                            Case "2"
                                .Cells(sprRow, 0).Value = "월요일"
                            Case "3"
                                .Cells(sprRow, 0).Value = "화요일"
                            Case "4"
                                .Cells(sprRow, 0).Value = "수요일"
                            Case "5"
                                .Cells(sprRow, 0).Value = "목요일"
                            Case "6"
                                .Cells(sprRow, 0).Value = "금요일"
                            Case "7"
                                .Cells(sprRow, 0).Value = "토요일"
                        End Select
                    End If

                    .Cells(sprRow, 1).Value = Dr("mCnt")
                    .Cells(sprRow, 2).Value = Dr("wCnt")
                    .Cells(sprRow, 3).Value = Dr("kCnt")
                    .Cells(sprRow, 4).Value = Dr("Cnt")


                    SumTmpN(1) = SumTmpN(1) + Dr("mCnt")
                    SumTmpN(2) = SumTmpN(2) + Dr("wCnt")
                    SumTmpN(3) = SumTmpN(3) + Dr("kCnt")
                    SumTmpN(4) = SumTmpN(4) + Dr("Cnt")

                    sprRow = sprRow + 1
                Next
                ' The totals row is written only when the grand total is above zero; otherwise the
                ' spare row stays empty.
                If SumTmpN(4) > 0 Then
                    .Cells(sprRow, 0).Value = "총합계"
                    For ir = 1 To 4
                        .Cells(sprRow, ir).Value = SumTmpN(ir)
                    Next
                    .Cells(sprRow, 0, sprRow, 4).BackColor = Color.FromArgb(111, 53, 45)
                    .Cells(sprRow, 0, sprRow, 4).ForeColor = Color.White
                End If
            End With
        Else
            Call Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
        End If
        Rs = Nothing

    End Sub

    ''' <summary>
    ''' Gets or sets the active sheet index: 0 for age by sex, 1 for period by age, 2 for period by
    ''' sex.
    ''' </summary>
    Private Property svInt As Integer
        Get
            Return sprList.ActiveSheetIndex
        End Get
        Set(ByVal value As Integer)
            sprList.ActiveSheetIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the active sheet index to its sheet object; any index other than 0 or 1 returns the
    ''' third sheet.
    ''' </summary>
    Private Function SetSheetViewInt() As Object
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
    ''' Passes the flag to TongGraph1.chkGraphVisible. This form passes True only when the
    ''' age-by-sex view is selected or has just been filled with rows.
    ''' </summary>
    Private Sub chkGraphEnable(notbool As Boolean)
        TongGraph1.chkGraphVisible(notbool)
    End Sub

    ''' <summary>
    ''' Binds the chart controller to sprList_Sheet1, the age-by-sex sheet that OldList describes.
    ''' It then hides the design parts, loads the chart-type choices, positions the controls and
    ''' starts with the graph option off.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        Graph = New SpreadGraphController(sprList_Sheet1)

        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        SetCmbOptionItemAdd()
        GraphDesignLocation()
        chkGraphEnable(False)
    End Sub
    ''' <summary>
    ''' Fixed pixel positions of the graph control's checkbox, count box and chart-type combo.
    ''' </summary>
    Private Sub GraphDesignLocation()

        TongGraph1.SetCmkLocation(3, 29)
        TongGraph1.SetpnlTxt(129, 27)
        TongGraph1.SetCmbOptionSeriesLocation(81, 1)
    End Sub

    Private Sub SetCmbOptionItemAdd()
        ' These strings must match the cases in TongGraph1_cmbOptionSeries; "bar" is the initial
        ' choice.
        TongGraph1.cmbOptionItemAdd(New String() {"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    ''' <summary>
    ''' The control passes the checkbox state as sender. Checking adds the four value choices and
    ''' shows the design parts; unchecking hides the chart header and all design parts.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked
        Dim Checked = sender
        If Checked Then
            cmkGraphItemAdd()
            TongGraph1.SetDesignVisible(TongGraph1, True, False, True, True, False)
        Else
            Graph.SetSheetHeaderVisible(False)
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)

        End If
    End Sub

    ''' <summary>
    ''' The control passes the checked value labels as a string array in sender. They are kept in
    ''' s1Name so later key presses and chart-type changes can redraw with the same selection.
    ''' </summary>
    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        s1Name = sender
        GraphValue()
        Graph.SetSheetHeaderVisible(True)
    End Sub
    ''' <summary>
    ''' Redraws after typing in the control's count box, but only once values have been chosen.
    ''' </summary>
    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        If s1Name Is Nothing Then Return
        GraphValue()
    End Sub
    ''' <summary>
    ''' The labels must match the cases in GetCheckItemValue; otherwise the chosen series would plot
    ''' zeros.
    ''' </summary>
    Private Sub cmkGraphItemAdd()
        TongGraph1.cmkGraphItemAdd("남성", New String() {"남성"})
        TongGraph1.cmkGraphItemAdd("여성", New String() {"여성"})
        TongGraph1.cmkGraphItemAdd("기타", New String() {"기타"})
        TongGraph1.cmkGraphItemAdd("합계", New String() {"합계"})

    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch. OldList is sorted by total, largest first, the leading
    ''' entries become points, and the axis title shows whether the counts are visits or persons.
    ''' </summary>
    Private Sub GraphValue()
        Graph.Clear()

        Dim op = If(Opt_Gunsu.Checked, "건수별", "인원별")
        ' Copies each entry into an anonymous type; SetGraphValue and GetCheckItemValue read its
        ' members late-bound.
        Dim T = (From i In OldList Order By i.Cnt Descending Select New With {.Nai = i.Nai, .MCnt = i.MCnt, .WCnt = i.WCnt, .KCnt = i.KCnt, .Cnt = i.Cnt}).ToArray
        SetGraphValue(T)
        Graph.YPlotAreaAdd("연령별 통계", op)

        Graph.ChartAdd()

    End Sub

    ''' <summary>
    ''' For each bucket, adds one point per checked value label, with the bucket name as category.
    ''' It stops after the entry whose position equals GraphValue_Number.
    ''' </summary>
    Private Sub SetGraphValue(OldListArr As Array)
        Dim Nai As Integer
        Dim tGraphProvider As String
        Dim tTmpDataCount As Integer

        Dim tNumber As Integer = GraphValue_Number()
        tTmpDataCount = -1
        For Each i In OldListArr

            tTmpDataCount += 1
            Nai = 0
            ' GetSeriesName returns an empty string for bucket 12, so that group is plotted under
            ' an empty category name.
            tGraphProvider = GetSeriesName(i.Nai)
            For k = 0 To s1Name.Length - 1
                Nai = GetCheckItemValue(i, s1Name(k))
                Graph.YSeriesAdd(tGraphProvider, Nai, s1Name(k))
            Next

            ' Example: a count of 5 gives tNumber 4, so the loop stops after the fifth entry
            ' (index 4).
            If tNumber = tTmpDataCount Then
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Turns the count box text into the last index to chart. Blank or 0 means all entries, and a
    ''' value N becomes N−1, capped at the last index. With 13 entries, "20" gives 12 and "5" gives
    ''' 4; with OldList empty the result is −1 and nothing is drawn.
    ''' </summary>
    Private Function GraphValue_Number() As Integer
        Dim tmp = CInt(Val(TongGraph1.GetTxt))
        Dim rtn = If(tmp = 0, OldList.Count - 1, tmp - 1)
        If rtn > OldList.Count - 1 Then rtn = OldList.Count - 1
        Return rtn
    End Function
    ''' <summary>
    ''' Returns the count for one value label from an OldList copy; an unknown label gives 0.
    ''' </summary>
    Private Function GetCheckItemValue(o As Object, Item As String) As Integer
        Dim rtn As Integer = 0
        Select Case Item
            Case "남성"
                rtn = o.MCnt
            Case "여성"
                rtn = o.WCnt
            Case "기타"
                rtn = o.KCnt
            Case "합계"
                rtn = o.Cnt
        End Select
        Return rtn
    End Function
    ''' <summary>
    ''' Names for buckets 0 to 11, matching the NaiStr text TongSave stores; any other value,
    ''' including 12, gives an empty string.
    ''' </summary>
    Private Function GetSeriesName(Nai As Integer) As String
        Dim rtn As String = ""
        Select Case Nai
            Case 0
                rtn = "1세이하"
            Case 1
                rtn = "3세이하"
            Case 2
                rtn = "7세이하"
            Case 3
                rtn = "10대"
            Case 4
                rtn = "20대"
            Case 5
                rtn = "30대"
            Case 6
                rtn = "40대"
            Case 7
                rtn = "50대"
            Case 8
                rtn = "60대"
            Case 9
                rtn = "70대"
            Case 10
                rtn = "80대"
            Case 11
                rtn = "90대이상"
        End Select
        Return rtn
    End Function

    ''' <summary>
    ''' The control passes the chosen chart-type text as sender. The type is always applied, but the
    ''' chart is redrawn only if values have already been chosen.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar" : Graph.SetSeries(SpreadGraphController.KindOfSeries.bar)
            Case "line" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar" : Graph.SetSeries(SpreadGraphController.KindOfSeries.clusterbar)
            Case "Point" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Point)
            Case "Area" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End Select
        If s1Name Is Nothing Then Return
        GraphValue()
    End Sub

End Class
End Namespace
