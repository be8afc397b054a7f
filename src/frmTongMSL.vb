' Builds a summary table of amounts from the yearly sn tables and shows it in a FarPoint spread,
' either as a per-chart list or as a grouped summary with earlier and closing balances. mSearch
' reads the filters from Public_Main, recreates the table named by tongMSLTable, and calls DataAdd
' for one business or for each business in com_saup. DataAdd walks the date range one year at a
' time and lets MisuAdd add tm_misuout before it adds tm_misuin and tm_dc to the same rows, which
' are keyed on six columns. misuDisplay then picks DataDisplay (sheet 0) or yuhyungDisplay (sheet
' 1) according to CategoryCheckBox, and chk_Ilja_CheckedChanged keeps the two check boxes from
' both being on. yuhyungDisplay folds the table into three tm_sindex groups of six yuhyung slots
' plus subtotals, and asks prevMisuCalculate for each slot's earlier balance. MSLprint prints
' sheet 0 with a header built from the same filters.
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModComSpread
Namespace lanraLio
Public Class frmTongMSL
    ''' <summary>
    ''' Holds one tm_sindex group. Slots 1 to 6 of myR carry one yuhyung each, placed there by
    ''' myIndexSeek, and slot 7 carries the group subtotal.
    ''' </summary>
    Private Structure misuStatRecord
        Public sIndex As Integer
        Public Weibgu As String
        Public myR() As misuYuhyungRecord
        Sub Initialize()
            sIndex = 0
            Weibgu = ""
            myR = Nothing
            ' ReDim on the Nothing array gives bounds 0 to 7. Only indices 1 to 7 are read or
            ' written, by msRecordSetting and yuhyungDisplay.
            ReDim Preserve myR(7)
        End Sub
    End Structure
    ''' <summary>
    ''' One summary line. It holds the three amounts summed from the temp table, the earlier balance
    ''' from prevMisuCalculate, and the closing balance and change that prevMisuCheck derives from
    ''' them.
    ''' </summary>
    Private Structure misuYuhyungRecord
        Public sIndex As Integer
        Public Weibgu As String
        Public Yuhyung As String
        Public prevMisuKumak As Double
        Public misuAddKumak As Double
        Public misuSunapKumak As Double
        Public misuDcKumak As Double
        Public restMisuKumak As Double
        Public addMinusKumak As Double
        Sub Initialize()
            sIndex = 0
            Weibgu = ""
            Yuhyung = ""
            prevMisuKumak = 0
            misuAddKumak = 0
            misuSunapKumak = 0
            misuDcKumak = 0
            restMisuKumak = 0
            addMinusKumak = 0
        End Sub
    End Structure
    ''' <summary>
    ''' Every filter this form reads comes from this instance's controls: dates, business, chart
    ''' range, weibgu and yuhyung options.
    ''' </summary>
    Public Public_Main As New frmStatMain
    ''' <summary>
    ''' Set by TmpTableCreate and read by DataAdd, MisuAdd and both display methods, so
    ''' TmpTableCreate must run first; the Load handler makes sure it does.
    ''' </summary>
    Dim tongMSLTable As String
    ''' <summary>
    ''' Re-entry guard. Unchecking the other box inside chk_Ilja_CheckedChanged raises that handler
    ''' again, and this flag makes the nested call return at once.
    ''' </summary>
    Dim checkBoxChecked As Boolean = False
    Dim printsetting As System.Drawing.Printing.PrinterSettings
    Private Sub frmTongMSL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)

        Dim sysDate As String

        sysDate = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        Call MCombox_Saup(Public_Main.com_saup, False, True, False)
        Call MCombox_Doctor(com_Jinchal, sysDate, True, True, True, "")

        Public_Main.pnlChart.Visible = True
        ' Creating the empty table on load means a display before the first search finds zero rows
        ' and shows the no-data message, rather than using an unset table name.
        Call TmpTableCreate()

    End Sub
    ''' <summary>
    ''' Reloads the doctor list every time it opens, using the main form's current date range,
    ''' hanbang option and whether the first business entry is selected.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim Symd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim Eymd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")

        Call MCombox_Doctor(com_Jinchal, Symd, False, Public_Main.opt_Hanbang.Checked, Public_Main.com_saup.SelectedIndex = 0, Eymd)
    End Sub
    ''' <summary>
    ''' Handles both check boxes. When the category box changes, chk_Ilja is turned off; when
    ''' chk_Ilja changes, the category box is turned off. So at most one stays checked. The visible
    ''' sheet then follows CategoryCheckBox, and the grid is redrawn from the existing table without
    ''' a new search.
    ''' </summary>
    Private Sub chk_Ilja_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Ilja.CheckedChanged, CategoryCheckBox.CheckValueChanged
        If checkBoxChecked = True Then Exit Sub

        If Trim(sender.text) = "유형별통계" Then
            If chk_Ilja.Checked = True Then
                checkBoxChecked = True
                chk_Ilja.Checked = False
            End If
        Else
            If CategoryCheckBox.Checked = True Then
                checkBoxChecked = True
                CategoryCheckBox.Checked = False
            End If
        End If
        With sprList
            If CategoryCheckBox.Checked = True Then
                .Sheets(1).Visible = True
                .Sheets(0).Visible = False
            Else
                .Sheets(0).Visible = True
                .Sheets(1).Visible = False
            End If
        End With
        Call misuDisplay()
        ' Cleared only after the nested event raised by the uncheck above has returned.
        checkBoxChecked = False
    End Sub
    ''' <summary>
    ''' Search entry point. It rebuilds the table from the database on every call, shows the
    ''' progress panel while DataAdd runs, then redraws through misuDisplay.
    ''' </summary>
    Sub mSearch()
        pnlBar.Size = New Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)
        pnlBar.Visible = True
        lblInfo.Text = "미수금 현황 준비중..."

        Dim str() As String
        Dim Saup, Jinchal, Weibgu As String
        Saup = Public_Main.com_saup.SelectedValue
        ' The doctor code is the text before the first null char or space. "00" means every
        ' doctor.
        str = com_Jinchal.Text.Split({vbNullChar, Space(1)}, StringSplitOptions.None)
        Jinchal = str(0).ToString
        ' Weibgu 9 means DataAdd and MisuAdd apply no sn_weibgu filter; 1 or 2 restricts the rows
        ' to that value.
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            Weibgu = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            Weibgu = "2"
        Else
            Weibgu = "9"
        End If
        ' Only the first token of the tag is used. When it is 99, YuhyungChk becomes 0 and the
        ' yuhyung IN filter is left out, even if options below are ticked.
        str = Public_Main.com_Yuhyung.Tag.ToString.Split(ControlChars.NullChar, ",")


        Dim YuhyungList As New List(Of String)
        Dim YuhyungChk As String
        If str(0).ToString = "99" Then
            YuhyungChk = "0"
        Else
            YuhyungChk = "1"
        End If

        ' With opt_Yuhyung0 checked the list stays empty, and an empty list also drops the IN
        ' filter. Otherwise each ticked option adds one code; for example, options 1 and 3 give
        ' ('04','06').
        If Public_Main.opt_Yuhyung0.Checked = False Then
            If Public_Main.opt_Yuhyung1.Checked = True Then
                YuhyungList.Add("04")
            End If
            If Public_Main.opt_Yuhyung2.Checked = True Then
                YuhyungList.Add("05")
            End If
            If Public_Main.opt_Yuhyung3.Checked = True Then
                YuhyungList.Add("06")
            End If
            If Public_Main.opt_Yuhyung4.Checked = True Then
                YuhyungList.Add("07")
            End If
            If Public_Main.opt_Yuhyung5.Checked = True Then
                YuhyungList.Add("08")
            End If
            If Public_Main.opt_Yuhyung6.Checked = True Then
                YuhyungList.Add("09")
            End If
        End If

        Dim sYmd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eYmd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Dim sChart As String = Public_Main.txt_sChart.Text
        Dim eChart As String = Public_Main.txt_eChart.Text
        ' A business code of 00 means every business. The table is rebuilt once, then DataAdd runs
        ' for each combo item after the first, so all businesses accumulate into one table.
        If Not Saup = "00" Then
            Call TmpTableCreate()
            Call DataAdd(Saup, Weibgu, Jinchal, YuhyungList, YuhyungChk, sYmd, eYmd, sChart, eChart)
        Else
            Call TmpTableCreate()
            For ix = 1 To Public_Main.com_saup.Items.Count - 1
                str = Public_Main.com_saup.Items(ix).ToString.Split({vbNullChar, ","}, StringSplitOptions.None)
                ' The business code passed on is characters 2 and 3 of the item text before the
                ' first null or comma.
                Dim sSaup As String = Mid(str(0).ToString, 2, 2)
                Call DataAdd(sSaup, Weibgu, Jinchal, YuhyungList, YuhyungChk, sYmd, eYmd, sChart, eChart)

            Next
        End If
        Call misuDisplay()
        pnlBar.Visible = False
    End Sub
    Private Sub misuDisplay()
        If CategoryCheckBox.Checked = True Then
            Call yuhyungDisplay()
        Else
            Call DataDisplay()
        End If
    End Sub
    ''' <summary>
    ''' Drops any previous table and creates it empty, so each search starts from zero. The table
    ''' name is tongmisu followed by COMNAME.
    ''' </summary>
    Private Sub TmpTableCreate()
        tongMSLTable = "tongmisu" + COMNAME

        If TableExist(myCon, "", "test", tongMSLTable, False) Then
            Dim sql As String = ""
            sql += " DROP TABLE " + tongMSLTable + " "
            Call My_EXECUTE(myCon, sql, "test")
        End If

        Dim sSql As String = ""

        sSql += " CREATE TABLE " + tongMSLTable + " ( "
        sSql += " tm_saup VARCHAR(2) NOT NULL, "
        sSql += " tm_weibgu VARCHAR(1) NOT NULL, "
        sSql += " tm_chart VARCHAR(8) NOT NULL, "
        sSql += " tm_yuhyung VARCHAR(2) NOT NULL, "
        sSql += " tm_jinchal VARCHAR(2) NOT NULL, "
        sSql += " tm_ymd VARCHAR(8) NOT NULL, "
        sSql += " tm_suname VARCHAR(20), "
        sSql += " tm_misuout DOUBLE DEFAULT 0, "
        sSql += " tm_misuin DOUBLE DEFAULT 0, "
        sSql += " tm_dc DOUBLE DEFAULT 0, "
        sSql += " tm_sindex INTEGER NOT NULL, "
        ' The six-column key matches the WHERE clauses in DataAdd and MisuAdd. Each business,
        ' weibgu, chart, yuhyung, jinchal and date combination therefore has at most one row, and
        ' both methods add into that row.
        sSql += " PRIMARY KEY(tm_saup, tm_weibgu, tm_chart, tm_yuhyung, tm_jinchal, tm_ymd )) "
        sSql += " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        Call My_EXECUTE(myCon, sSql, "test")
    End Sub
    ''' <summary>
    ''' True when the chart has an it row whose period covers Ymd: it started on or before Ymd and
    ''' has either no end date or an end on or after Ymd. Dates are yyyyMMdd strings, so string
    ''' order is date order. For example, start 20240301, empty end and Ymd 20240315 give True.
    ''' </summary>
    Private Function ibwonExist(Chart As String, Ymd As String) As Boolean
        Dim rtn As Boolean
        Dim sql As String
        Dim dt As DataTable

        sql = " SELECT it_ibymd FROM it
            WHERE it_chart = '" & MySqlHelper.EscapeString(Chart) & "'
            AND it_ibymd <= '" & MySqlHelper.EscapeString(Ymd) & "' 
            AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & MySqlHelper.EscapeString(Ymd) & "' ) ) "
        ' Reads from the WSREC.DBDir database, while the temp table lives in test.
        dt = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then
            rtn = False
        Else
            rtn = True
        End If
        dt.Dispose()
        dt = Nothing
        Return rtn
    End Function
    ''' <summary>
    ''' Fills the temp table for one business code over Symd..Eymd, one year at a time, because the
    ''' source rows sit in one table per year named sn plus the four-digit year.
    ''' </summary>
    Private Sub DataAdd(sSaup As String, sWeibgu As String, sJinchal As String, sListYuhyung As List(Of String), sYuChk As String, Symd As String, Eymd As String, sChart As String, eChart As String)
        Dim dt, dtJin As New DataTable
        Dim sql As String
        Dim S As String = ""
        Dim Fymd As String = ""
        Dim Lymd As String = ""
        Dim SnTbl As String = ""
        Dim ChartBuf As String = ""
        Dim Saup As String = ""
        Dim Chart As String = ""
        Dim Yuhyung As String = ""
        Dim suname As String = ""
        Dim Jinchal As String = ""
        Dim Weibgu As String = ""
        Dim jinYmd As String = ""
        Dim currIdx As Long = 0
        Dim ReadTotal As Long = 0
        Dim Cash As Double = 0
        Dim Card As Double = 0
        Dim Cashyong As Double = 0
        Dim Dc As Double = 0
        Dim currMisuout As Double
        Dim Idx As Integer = 0
        Dim Idx2 As Integer = 0
        S = Microsoft.VisualBasic.Left(Symd, 4)
        ' Splits the range into year slices. For example, Symd 20230315 and Eymd 20250110 give
        ' 20230315-20231231, 20240101-20241231 and 20250101-20250110. A range within one year
        ' gives a single pass from Symd to Eymd.
        Do While True
            ' Compares four-digit years as strings, which matches numeric order.
            If Trim(S) > Microsoft.VisualBasic.Left(Eymd, 4) Then Exit Do
            If Trim(S) = Microsoft.VisualBasic.Left(Symd, 4) Then
                Fymd = Symd
                If Trim(S) = Microsoft.VisualBasic.Left(Eymd, 4) Then
                    Lymd = Eymd
                Else
                    Lymd = S + "1231"
                End If
            ElseIf Trim(S) = Microsoft.VisualBasic.Left(Eymd, 4) Then
                Fymd = S + "0101"
                Lymd = Eymd
            Else
                Fymd = S + "0101"
                Lymd = S + "1231"
            End If

            SnTbl = "sn" + S
            ' A year with no sn table is skipped, not treated as an error.
            If Not TableExist(myCon, "sunap", WSREC.DBDir, SnTbl, False) Then
                GoTo NextYear
            End If


            ' MisuAdd adds the tm_misuout part for the same year slice before the sunapgu 6 rows
            ' below add tm_misuin and tm_dc.
            Call MisuAdd(sSaup, sWeibgu, sJinchal, sListYuhyung, sYuChk, Fymd, Lymd, sChart, eChart, SnTbl, Eymd)

            sql = ""
            sql += "SELECT sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_sunapgu"
            sql += "     , SUM(sn_cash) AS cash, SUM(sn_card) AS card, SUM(sn_cashyongkumak) AS cashyong,  SUM(sn_misukumak) AS misu, SUM(sn_dckumak) as DC "
            sql += "FROM " + SnTbl + " "
            sql += "WHERE sn_chart <> ''"
            ' Unlike MisuAdd, this query drops the business filter when the code is 00.
            If Not sSaup = "00" Then
                sql += "  AND sn_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
            End If
            If Not Trim(sWeibgu) = "9" Then
                sql += "  AND sn_weibgu = '" & MySqlHelper.EscapeString(sWeibgu) & "' "
            End If
            If Not Trim(sJinchal) = "00" Then
                sql += "  AND sn_jinchal = '" & MySqlHelper.EscapeString(sJinchal) & "' "
            End If
            If sListYuhyung.Count > 0 And Trim(sYuChk) = "1" Then
                sql += " And ( "
                sql += " sn_yuhyung IN ( '" & String.Join("','", sListYuhyung.ToArray()) & "') "
                sql += " ) "
            End If

            ' Checking chk_All on the main form removes the chart range bounds.
            If Not Public_Main.chk_All.Checked Then
                sql += "  AND sn_chart >= '" & MySqlHelper.EscapeString(sChart) & "' "
                sql += "  AND sn_chart <= '" & MySqlHelper.EscapeString(eChart) & "' "
            End If

            ' Only rows with sn_sunapgu 6 are read here. Their summed cash, card and cashyong
            ' become the collected amount.
            sql += "  AND  sn_sunapgu = '6'  "
            sql += "  AND sn_ymd >= '" & Fymd & "' "
            sql += "  AND sn_ymd <= '" & Lymd & "' "
            sql += "GROUP BY sn_saup, sn_chart, sn_yuhyung, sn_ymd, sn_weibgu, sn_jinchal "
            dt = My_SELECT(myCon, sql, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                ReadTotal = dt.Rows.Count
                currIdx = 0
                For Each MyR As DataRow In dt.Rows
                    System.Windows.Forms.Application.DoEvents()
                    Chart = Trim(MyR.Item("sn_chart") & "")
                    ' Looks up wj_suname only when the chart differs from the previous row's
                    ' chart, so consecutive rows for one chart reuse the name.
                    If Not Trim(ChartBuf) = Trim(Chart) Then
                        suname = ""
                        sql = ""
                        sql += " SELECT wj_suname"
                        sql += " FROM wj "
                        sql += " WHERE wj_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
                        dtJin = My_SELECT(myCon, sql, WSREC.DBDir)
                        If dtJin.Rows.Count > 0 Then
                            suname = Trim(dtJin.Rows(0).Item("wj_suname") & "")
                        End If
                        dtJin = Nothing
                        ChartBuf = Trim(Chart)
                    End If
                    Saup = Trim(MyR.Item("sn_saup") & "")
                    Weibgu = Trim(MyR.Item("sn_weibgu") & "")
                    Yuhyung = Trim(MyR.Item("sn_yuhyung") & "")
                    Jinchal = Trim(MyR.Item("sn_jinchal") & "")
                    jinYmd = Trim(MyR.Item("sn_ymd") & "")
                    Cash = MyR.Item("Cash")
                    Card = MyR.Item("Card")
                    Cashyong = MyR.Item("Cashyong")
                    Dc = MyR.Item("Dc")
                    ' Cash + card + cashyong is stored in tm_misuin. The misu sum selected by the
                    ' query is not used here.
                    currMisuout = Cash + Card + Cashyong
                    lblInfo.Text = Dtrim(jinYmd) + " " + Chart + "-" + Yuhyung + " " + suname
                    ' tm_sindex is 1 for weibgu 1 when ibwonExist holds on Eymd (the end of the
                    ' whole range, not the row's date), 2 for weibgu 1 otherwise, and 3 for any
                    ' other weibgu. prevMisuCalculate splits weibgu 1 charts the same way.
                    If Trim(Weibgu) = "1" Then
                        Idx = 1
                        If Not ibwonExist(Chart, Eymd) Then Idx = 2
                    Else
                        Idx = 3
                    End If
                    sql = ""
                    sql += " SELECT * "
                    sql += " FROM " + tongMSLTable + " "
                    ' The key uses the sSaup argument. It equals sn_saup here because the query
                    ' filters on it whenever sSaup is not 00.
                    sql += " WHERE tm_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
                    sql += " AND tm_weibgu = '" & MySqlHelper.EscapeString(Weibgu) & "' "
                    sql += " AND tm_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
                    sql += " AND tm_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' "
                    sql += " AND tm_jinchal = '" & MySqlHelper.EscapeString(Jinchal) & "' "
                    sql += " AND tm_ymd = '" & MySqlHelper.EscapeString(jinYmd) & "' "
                    dtJin = My_SELECT(myCon, sql, "test")
                    ' Read, then write. A new key is inserted with tm_misuout at its default of 0.
                    ' An existing key, possibly written by MisuAdd moments earlier, has the
                    ' amounts added to what is already there.
                    If dtJin.Rows.Count = 0 Then
                        sql = ""
                        sql += " REPLACE INTO " + tongMSLTable + " (tm_saup, tm_weibgu, tm_chart, tm_yuhyung, tm_jinchal, tm_ymd, tm_suname,tm_misuin, tm_dc, tm_sindex ) "
                        sql += " VALUES ( "
                        sql += "     '" & MySqlHelper.EscapeString(sSaup) & "', '" & MySqlHelper.EscapeString(Weibgu) & "', '" & MySqlHelper.EscapeString(Chart) & "', '" & MySqlHelper.EscapeString(Yuhyung) & "', '" & MySqlHelper.EscapeString(Jinchal) & "', '" & MySqlHelper.EscapeString(jinYmd) & "'"
                        sql += "   , '" & MySqlHelper.EscapeString(suname) & "', " & currMisuout & " , " & Dc & ", " & Idx & " ) "
                        Call My_EXECUTE(myCon, sql, "test")
                    Else
                        sql = ""
                        sql += " UPDATE " + tongMSLTable + " SET "
                        sql += "      tm_misuin = tm_misuin + " & currMisuout
                        sql += "     ,tm_DC = tm_dc + " & Dc & " "
                        sql += " WHERE tm_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
                        sql += "  AND tm_weibgu = '" & MySqlHelper.EscapeString(Weibgu) & "' "
                        sql += "  AND tm_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
                        sql += "  AND tm_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' "
                        sql += "  AND tm_jinchal = '" & MySqlHelper.EscapeString(Jinchal) & "' "
                        sql += "  AND tm_ymd = '" & MySqlHelper.EscapeString(jinYmd) & "' "
                        Call My_EXECUTE(myCon, sql, "test")
                    End If
                    dtJin = Nothing
                    currIdx = currIdx + 1

                    ' Percent of this year's rows done, rounded by CLng. For example, 3 of 8 is
                    ' 37.5, which shows as 38.
                    cBar.Value = CLng((currIdx / ReadTotal) * 100)
                    cBar.ProgressText = CLng((currIdx / ReadTotal) * 100) & "%"
                Next
            End If
            dt = Nothing
NextYear:
            ' S is a string. With VB's loose typing, "2023" + 1 evaluates to the number 2024 and
            ' is stored back as "2024".
            S = S + 1
        Loop

    End Sub
    ''' <summary>
    ''' Adds tm_misuout for one year slice: rows with sn_sunapgu below 5 and a positive
    ''' sn_misukumak, summed per key. Its filters mirror DataAdd's, except that the business filter
    ''' is always applied.
    ''' </summary>
    Private Sub MisuAdd(sSaup As String, sWeibgu As String, sJinchal As String, sListYuhyung As List(Of String), sYuChk As String, Fymd As String, Lymd As String, sChart As String, eChart As String, SnTbl As String, Eymd As String)
        Dim dt, dtJin As New DataTable
        Dim sql As String

        Dim Saup As String = ""
        Dim Chart As String = ""
        Dim Yuhyung As String = ""
        Dim suname As String = ""
        Dim Jinchal As String = ""
        Dim Weibgu As String = ""
        Dim jinYmd As String = ""
        Dim ChartBuf As String = ""
        Dim currIdx As Long = 0
        Dim ReadTotal As Long = 0
        Dim Misuout As Double = 0
        Dim Idx As Integer = 0
        Dim Idx2 As Integer = 0
        sql = ""
        sql += " SELECT sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, sn_ymd, sn_sunapgu, SUM(sn_misukumak) AS misu"
        sql += " FROM " + SnTbl + " "
        sql += " WHERE sn_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
        If Not Trim(sWeibgu) = "9" Then
            sql += "  AND sn_weibgu = '" & MySqlHelper.EscapeString(sWeibgu) & "' "
        End If
        If Not Trim(sJinchal) = "00" Then
            sql += "  AND sn_jinchal = '" & MySqlHelper.EscapeString(sJinchal) & "' "
        End If
        If sListYuhyung.Count > 0 And Trim(sYuChk) = "1" Then
            sql += " And ( "
            sql += " sn_yuhyung IN ( '" & String.Join("','", sListYuhyung.ToArray()) & "') "
            sql += " ) "
        End If
        If Not Public_Main.chk_All.Checked Then
            sql += "  AND sn_chart >= '" & MySqlHelper.EscapeString(sChart) & "' "
            sql += "  AND sn_chart <= '" & MySqlHelper.EscapeString(eChart) & "' "
        End If
        ' sn_sunapgu is compared as a string, so codes 5 and above are excluded, including the 6
        ' rows that DataAdd reads.
        sql += "  AND ( sn_sunapgu < '5' "
        sql += "  AND sn_misukumak > 0 ) "
        sql += "  AND sn_ymd >= '" & Fymd & "' "
        sql += "  AND sn_ymd <= '" & Lymd & "' "
        sql += " GROUP BY sn_saup, sn_chart, sn_yuhyung, sn_ymd, sn_weibgu, sn_jinchal "
        dt = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            ReadTotal = dt.Rows.Count
            currIdx = 0
            For Each MyR As DataRow In dt.Rows
                System.Windows.Forms.Application.DoEvents()
                Chart = Trim(MyR.Item("sn_chart") & "")
                If Not Trim(ChartBuf) = Trim(Chart) Then
                    suname = ""
                    sql = ""
                    sql += " SELECT wj_suname"
                    sql += " FROM wj "
                    sql += " WHERE wj_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
                    dtJin = My_SELECT(myCon, sql, WSREC.DBDir)
                    If dtJin.Rows.Count > 0 Then
                        suname = Trim(dtJin.Rows(0).Item("wj_suname") & "")
                    End If
                    dtJin = Nothing
                    ChartBuf = Trim(Chart)
                End If
                Saup = Trim(MyR.Item("sn_saup") & "")
                Weibgu = Trim(MyR.Item("sn_weibgu") & "")
                Yuhyung = Trim(MyR.Item("sn_yuhyung") & "")
                Jinchal = Trim(MyR.Item("sn_jinchal") & "")
                jinYmd = Trim(MyR.Item("sn_ymd") & "")

                Misuout = MyR.Item("Misu")
                If Trim(Weibgu) = "1" Then
                    Idx = 1
                    If Not ibwonExist(Chart, Eymd) Then Idx = 2
                Else
                    Idx = 3
                End If
                lblInfo.Text = Dtrim(jinYmd) + " " + Chart + "-" + Yuhyung + " " + suname

                sql = ""
                sql += " SELECT * "
                sql += " FROM " + tongMSLTable + " "
                sql += " WHERE tm_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
                sql += "  AND tm_weibgu = '" & MySqlHelper.EscapeString(Weibgu) & "' "
                sql += "  AND tm_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
                sql += "  AND tm_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' "
                sql += "  AND tm_jinchal = '" & MySqlHelper.EscapeString(Jinchal) & "' "
                sql += "  AND tm_ymd = '" & MySqlHelper.EscapeString(jinYmd) & "' "
                dtJin = My_SELECT(myCon, sql, "test")
                ' A new key starts with tm_misuin and tm_dc at 0; DataAdd then adds to them for
                ' the same key.
                If dtJin.Rows.Count = 0 Then
                    sql = ""
                    sql += " REPLACE INTO " + tongMSLTable + " (tm_saup, tm_weibgu, tm_chart, tm_yuhyung, tm_jinchal, tm_ymd, tm_suname, tm_misuout, tm_sindex )"
                    sql += " VALUES ( "
                    sql += "      '" & MySqlHelper.EscapeString(sSaup) & "', '" & MySqlHelper.EscapeString(Weibgu) & "', '" & MySqlHelper.EscapeString(Chart) & "', '" & MySqlHelper.EscapeString(Yuhyung) & "', '" & MySqlHelper.EscapeString(Jinchal) & "', '" & MySqlHelper.EscapeString(jinYmd) & "'"
                    sql += "    , '" & MySqlHelper.EscapeString(suname) & "', " & Misuout & ", " & Idx & " ) "
                    Call My_EXECUTE(myCon, sql, "test")
                Else
                    sql = ""
                    sql += " UPDATE " + tongMSLTable + " SET "
                    sql += "      tm_misuout = tm_misuout + " & Misuout & " "
                    sql += " WHERE tm_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
                    sql += "  AND tm_weibgu = '" & MySqlHelper.EscapeString(Weibgu) & "' "
                    sql += "  AND tm_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
                    sql += "  AND tm_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' "
                    sql += "  AND tm_jinchal = '" & MySqlHelper.EscapeString(Jinchal) & "' "
                    sql += "  AND tm_ymd = '" & MySqlHelper.EscapeString(jinYmd) & "' "
                    Call My_EXECUTE(myCon, sql, "test")
                End If
                dtJin = Nothing
                currIdx = currIdx + 1

                cBar.Value = CLng((currIdx / ReadTotal) * 100)
                cBar.ProgressText = CLng((currIdx / ReadTotal) * 100) & "%"
            Next
        End If
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Fills sheet 0 from the temp table. It writes one row per business, chart and yuhyung; with
    ''' chk_Ilja on, those rows sit under a header row for each date. Total rows follow at the end.
    ''' </summary>
    Private Sub DataDisplay()
        Dim dt As New DataTable
        Dim sql As String
        Dim ChartBuf As String = ""
        Dim ymdBuf As String = ""
        Dim Misuout As Double = 0
        Dim Misuin As Double = 0
        Dim DC As Double = 0
        Dim yuhyung As String = ""
        Dim Chart As String = ""
        Dim jinchal As String = ""
        Dim suname As String = ""
        Dim Saup As String = ""
        Dim ReadTotal As Long = 0
        Dim currIdx As Long = 0
        Dim ListIdx As Integer = 0
        Dim misu1 As Double = 0
        Dim misu2 As Double = 0
        Dim misu3 As Double = 0
        Dim misuAr(3) As Double
        Dim misuinAr(3) As Double
        Dim dcAr(3) As Double
        If Not TableExist(myCon, "", "test", tongMSLTable, False) Then
            Msg("미수 집계데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        sql = ""
        ' Weibgu and jinchal are summed away, and so is the date unless chk_Ilja is on.
        If Not chk_Ilja.Checked Then
            sql += " SELECT tm_saup as col0, tm_chart AS col1, tm_yuhyung AS col2, tm_suname AS col3"
            sql += "    , SUM(tm_misuout) AS col4, SUM(tm_misuin) AS col5, SUM(tm_dc) as col6 "
            sql += " FROM " + tongMSLTable + " "
            sql += " GROUP BY tm_saup, tm_chart, tm_yuhyung "
        Else
            sql += " SELECT tm_ymd AS ymd, tm_saup as col0, tm_chart AS col1, tm_yuhyung AS col2, tm_suname AS col3"
            sql += "     , SUM(tm_misuout) AS col4, SUM(tm_misuin) AS col5, SUM(tm_dc) as col6"
            sql += " FROM " + tongMSLTable
            sql += " GROUP BY tm_ymd, tm_saup, tm_chart, tm_yuhyung"
        End If
        dt = My_SELECT(myCon, sql, "test")

        If dt.Rows.Count > 0 Then
            ' One more than the row count, so the bar stops short of 100 inside the loop; with 4
            ' rows it ends at 80.
            ReadTotal = dt.Rows.Count + 1
            sprList.Sheets(0).RowCount = 0
            currIdx = 0
            ListIdx = 0
            ' A blank row is always kept at ListIdx ahead of the next write. After the loop, that
            ' blank row becomes the total row.
            sprList.Sheets(0).AddRows(ListIdx, 1)
            With sprList.Sheets(0)
                For Each MyR As DataRow In dt.Rows
                    If chk_Ilja.Checked Then
                        ymdBuf = Trim(MyR.Item("Ymd") & "")
                        ' ChartBuf holds the last date here. A date header row is added whenever
                        ' tm_ymd changes; for example, 20240315 is shown as 2024년 03월 15일.
                        If Not Trim(ChartBuf) = Trim(ymdBuf) Then
                            .Cells(ListIdx, 0).Value = Format(CInt(ymdBuf), "0000년 00월 00일")
                            .Cells(ListIdx, 0, ListIdx, 6).BackColor = Color.FromArgb(213, 233, 241)
                            ChartBuf = Trim(ymdBuf)
                            ListIdx = ListIdx + 1
                            sprList.Sheets(0).AddRows(ListIdx, 1)
                        End If
                    End If
                    Saup = Trim(MyR.Item("Col0") & "")
                    Chart = Trim(MyR.Item("Col1") & "")
                    yuhyung = Trim(MyR.Item("Col2") & "")
                    suname = Trim(MyR.Item("Col3") & "")
                    Misuout = MyR.Item("Col4")
                    Misuin = MyR.Item("Col5")
                    DC = MyR.Item("Col6")
                    jinchal = ""
                    ' Maps the yuhyung code to its display label; any other code leaves column 2
                    ' blank.
                    Select Case Trim(yuhyung)
                        Case "04"
                            jinchal = "보    험"
                        Case "05"
                            jinchal = "의료급여"
                        Case "06"
                            jinchal = "일    반"
                        Case "07"
                            jinchal = "자    보"
                        Case "08"
                            jinchal = "산    재"
                        Case "09"
                            jinchal = "보험100%"
                    End Select
                    .Cells(ListIdx, 0).Value = Saup + " 사업자 "
                    .Cells(ListIdx, 1).Value = Chart
                    .Cells(ListIdx, 2).Value = jinchal
                    .Cells(ListIdx, 3).Value = suname
                    .Cells(ListIdx, 4).Value = Format(Misuout, "##,###,###,###")
                    .Cells(ListIdx, 5).Value = Format(Misuin, "##,###,###,###")
                    .Cells(ListIdx, 6).Value = Format(DC, "##,###,###,###")
                    ' Business codes 01 to 04 feed slots 0 to 3 of the per-business totals. Other
                    ' codes count only in the grand total.
                    If Saup = "01" Then
                        misuAr(0) = misuAr(0) + Misuout
                        misuinAr(0) = misuinAr(0) + Misuin
                        dcAr(0) = dcAr(0) + DC
                    End If
                    If Saup = "02" Then
                        misuAr(1) = misuAr(1) + Misuout
                        misuinAr(1) = misuinAr(1) + Misuin
                        dcAr(1) = dcAr(1) + DC
                        ' Rows of business 02 and 04 are tinted only when the first business entry
                        ' is selected and rows are not split by date.
                        If Public_Main.com_saup.SelectedIndex = 0 And Not chk_Ilja.Checked Then
                            .Cells(ListIdx, 0, ListIdx, 6).BackColor = Color.FromArgb(255, 233, 233)
                        End If
                    End If
                    If Saup = "03" Then
                        misuAr(2) = misuAr(2) + Misuout
                        misuinAr(2) = misuinAr(2) + Misuin
                        dcAr(2) = dcAr(2) + DC
                    End If
                    If Saup = "04" Then
                        misuAr(3) = misuAr(3) + Misuout
                        misuinAr(3) = misuinAr(3) + Misuin
                        dcAr(3) = dcAr(3) + DC
                        If Public_Main.com_saup.SelectedIndex = 0 And Not chk_Ilja.Checked Then
                            .Cells(ListIdx, 0, ListIdx, 6).BackColor = Color.FromArgb(255, 233, 233)
                        End If
                    End If
                    misu1 = misu1 + Misuout
                    misu2 = misu2 + Misuin
                    misu3 = misu3 + DC
                    currIdx = currIdx + 1
                    ListIdx = ListIdx + 1
                    sprList.Sheets(0).AddRows(ListIdx, 1)
                    cBar.Value = CLng((currIdx / ReadTotal) * 100)
                    cBar.ProgressText = CLng((currIdx / ReadTotal) * 100) & "%"

                Next
                ' When the first business entry is selected, the grand total is written first and
                ' per-business subtotals are inserted above it. Each AddRows at ListIdx pushes the
                ' rows below it down, and ix runs downward. So with four items the rows end up as
                ' 01, 02, 03, then the grand total.
                If Public_Main.com_saup.SelectedIndex = 0 Then
                    .AddSpanCell(ListIdx, 0, 1, 4)
                    .Cells(ListIdx, 0).Value = "전   체   합   계"
                    .Cells(ListIdx, 4).Value = Format(misu1, "##,###,###,###")
                    .Cells(ListIdx, 5).Value = Format(misu2, "##,###,###,###")
                    .Cells(ListIdx, 6).Value = Format(misu3, "##,###,###,###")
                    .Cells(ListIdx, 0, ListIdx, 6).BackColor = Color.FromArgb(255, 242, 195)
                    Select Case Public_Main.com_saup.Items.Count
                        ' Subtotals appear only when the combo holds 1 to 4 items, the size of
                        ' misuAr. With one item the loop runs zero times; with more than four, no
                        ' subtotals are written.
                        Case 1 To 4
                            For ix = Public_Main.com_saup.Items.Count - 1 To 1 Step -1
                                sprList.Sheets(0).AddRows(ListIdx, 1)
                                .AddSpanCell(ListIdx, 0, 1, 4)
                                .Cells(ListIdx, 0).Value = " [ 0" & ix & " 사업자 ]   합   계"
                                .Cells(ListIdx, 4).Value = Format(misuAr(ix - 1), "##,###,###,###")
                                .Cells(ListIdx, 5).Value = Format(misuinAr(ix - 1), "##,###,###,###")
                                .Cells(ListIdx, 6).Value = Format(dcAr(ix - 1), "##,###,###,###")
                                .Cells(ListIdx, 0, ListIdx, 6).BackColor = Color.FromArgb(228, 233, 216)
                            Next

                        Case Else
                    End Select
                Else
                    ' For any other business selection, only the grand total row is written.
                    .AddSpanCell(ListIdx, 0, 1, 4)
                    .Cells(ListIdx, 0).Value = "전   체   합   계"
                    .Cells(ListIdx, 4).Value = Format(misu1, "##,###,###,###")
                    .Cells(ListIdx, 5).Value = Format(misu2, "##,###,###,###")
                    .Cells(ListIdx, 6).Value = Format(misu3, "##,###,###,###")
                    .Cells(ListIdx, 0, ListIdx, 6).BackColor = Color.FromArgb(255, 242, 195)
                End If
            End With
        Else
            ' With no rows, the sheet is emptied before the message is shown.
            sprList.Sheets(0).RowCount = 0
            Msg("미수 집계데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Copies one grouped row from yuhyungDisplay's query into a record. The column names are that
    ''' query's aliases misuout, misuin and misudc.
    ''' </summary>
    Private Function myReadFromDr(dR As DataRow) As misuYuhyungRecord
        myReadFromDr = Nothing
        myReadFromDr.Initialize()
        myReadFromDr.sIndex = dR.Item("tm_sindex")
        myReadFromDr.Weibgu = Trim(dR.Item("tm_weibgu") & "")
        myReadFromDr.Yuhyung = Trim(dR.Item("tm_yuhyung") & "")
        myReadFromDr.misuAddKumak = dR.Item("misuout")
        myReadFromDr.misuSunapKumak = dR.Item("misuin")
        myReadFromDr.misuDcKumak = dR.Item("misudc")
    End Function
    ''' <summary>
    ''' Returns the myR slot for a yuhyung code. Any code other than 04, 05, 07, 08 and 06,
    ''' including 09, lands in slot 6.
    ''' </summary>
    Private Function myIndexSeek(Yuhyung As String)
        Select Case Trim(Yuhyung)
            Case "04"
                Return 1
            Case "05"
                Return 2
            Case "07"
                Return 3
            Case "08"
                Return 4
            Case "06"
                Return 5
            Case Else
                Return 6
        End Select
    End Function
    ''' <summary>
    ''' Inverse of myIndexSeek for slots 1 to 6. Slot 6 maps to 09, so the earlier balance for slot
    ''' 6 is looked up for code 09.
    ''' </summary>
    Private Function indexToYuhyungSeek(Inx As Integer) As String
        Select Case Inx
            Case 1
                Return "04"
            Case 2
                Return "05"
            Case 3
                Return "07"
            Case 4
                Return "08"
            Case 5
                Return "06"
            Case Else
                Return "09"
        End Select
    End Function
    ''' <summary>
    ''' Starts a group with slots 1 to 6 labelled by sIndex, Weibgu and yuhyung code. Slot 7, the
    ''' subtotal, keeps the empty values set by Initialize.
    ''' </summary>
    Private Function msRecordSetting(sIndex As Integer, Weibgu As String) As misuStatRecord
        msRecordSetting = Nothing
        msRecordSetting.Initialize()

        msRecordSetting.sIndex = sIndex
        msRecordSetting.Weibgu = Weibgu
        For ix = 1 To 6
            msRecordSetting.myR(ix).sIndex = sIndex
            msRecordSetting.myR(ix).Weibgu = Weibgu
            msRecordSetting.myR(ix).Yuhyung = indexToYuhyungSeek(ix)
        Next
    End Function
    ''' <summary>
    ''' Fills sheet 1. It sums the temp table per tm_sindex, weibgu and yuhyung, spreads the sums
    ''' over three groups, adds an earlier balance per slot, and writes each slot, each group
    ''' subtotal and a grand total to fixed rows.
    ''' </summary>
    Private Sub yuhyungDisplay()
        Dim dt As New DataTable
        Dim sql As String
        Dim msR() As misuStatRecord
        Dim misuTotR As New misuYuhyungRecord
        Dim currMyR As New misuYuhyungRecord
        Dim ReadTotal As Integer
        Dim readCurr As Integer = 0
        Dim idx As Integer
        Dim Saup As String = Public_Main.com_saup.SelectedValue
        Dim Fymd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim Eymd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        If Not TableExist(myCon, "", "test", tongMSLTable, False) Then
            Msg("미수 집계데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        With sprList.Sheets(1)
            ' Clears data from the third column onward, leaving the first two columns as they are.
            .ClearRange(0, 2, .RowCount, .ColumnCount - 1, True)
        End With
        sql = " SELECT tm_sindex, tm_weibgu, tm_yuhyung, SUM(tm_misuout) AS misuout, SUM(tm_misuin) AS misuin, SUM(tm_dc) AS misudc"
        sql += " FROM " + tongMSLTable + " "
        sql += " GROUP BY tm_sindex, tm_weibgu, tm_yuhyung "
        sql += " ORDER BY tm_sindex, tm_weibgu, tm_yuhyung "
        dt = My_SELECT(myCon, sql, "test")
        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            Msg("미수 집계데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Erase msR
        ' Bounds are 0 to 3; the groups use indices 1 to 3.
        ReDim Preserve msR(3)
        ' Groups 1 and 2 are weibgu 1 and group 3 is weibgu 2, matching the tm_sindex values that
        ' DataAdd and MisuAdd write.
        For ix = 1 To 3
            msR(ix) = msRecordSetting(ix, If(ix = 3, "2", "1"))
        Next
        misuTotR.Initialize()
        ReadTotal = dt.Rows.Count
        For Each dR As DataRow In dt.Rows
            readCurr = readCurr + 1
            currMyR = myReadFromDr(dR)
            idx = myIndexSeek(currMyR.Yuhyung)
            ' tm_sindex selects the group directly, so only values 1 to 3 fit; those are the only
            ' values DataAdd and MisuAdd write.
            msR(currMyR.sIndex).myR(idx) = myRecordAdd(msR(currMyR.sIndex).myR(idx), currMyR)
            ' Amounts go to the slot, to the group subtotal in slot 7, and to the grand total.
            ' Balances are added later, once every row has been read.
            msR(currMyR.sIndex).myR(7) = myRecordAdd(msR(currMyR.sIndex).myR(7), currMyR, 1)
            misuTotR = myRecordAdd(misuTotR, currMyR, 2)
            cBar.Value = CLng((readCurr / ReadTotal) * 100)
            cBar.ProgressText = CLng((readCurr / ReadTotal) * 100) & "%"

        Next
        dt.Dispose()
        dt = Nothing
        ' Earlier balances need one database query per slot, so they are fetched once per slot
        ' here rather than once per row.
        For ix = 1 To UBound(msR)
            For iy = 1 To UBound(msR(ix).myR) - 1
                msR(ix).myR(iy) = prevMisuCheck(msR(ix).myR(iy), Saup, Fymd, Eymd)
                msR(ix).myR(7).prevMisuKumak = msR(ix).myR(7).prevMisuKumak + msR(ix).myR(iy).prevMisuKumak
                msR(ix).myR(7).restMisuKumak = msR(ix).myR(7).restMisuKumak + msR(ix).myR(iy).restMisuKumak
                ' Recomputed on every pass from the running sums, so after slot 6 it equals the
                ' group's closing balance minus its earlier balance.
                msR(ix).myR(7).addMinusKumak = msR(ix).myR(7).restMisuKumak - msR(ix).myR(7).prevMisuKumak
                misuTotR.prevMisuKumak = misuTotR.prevMisuKumak + msR(ix).myR(iy).prevMisuKumak
                misuTotR.restMisuKumak = misuTotR.restMisuKumak + msR(ix).myR(iy).restMisuKumak
                misuTotR.addMinusKumak = misuTotR.restMisuKumak - misuTotR.prevMisuKumak
                ' Group ix uses rows (ix-1)*8+1 through (ix-1)*8+7: group 1 uses rows 1-7, group 2
                ' rows 9-15 and group 3 rows 17-23. For example, group 2 slot 3 goes to row 11.
                ' Row 24 holds the grand total.
                yuhyungSpreadInsert(msR(ix).myR(iy), ((ix - 1) * 8) + iy)
            Next
            yuhyungSpreadInsert(msR(ix).myR(7), ((ix - 1) * 8) + 7)
        Next
        yuhyungSpreadInsert(misuTotR, 24)

    End Sub
    ''' <summary>
    ''' Closing = earlier + added - collected - discount, and change = closing - earlier. For
    ''' example, 100,000 earlier, 30,000 added, 20,000 collected and 5,000 discount give 105,000
    ''' closing and a change of +5,000.
    ''' </summary>
    Private Function prevMisuCheck(omyR As misuYuhyungRecord, sSaup As String, Ymd As String, Eymd As String) As misuYuhyungRecord
        omyR.prevMisuKumak = prevMisuCalculate(sSaup, Ymd, omyR.Weibgu, omyR.Yuhyung, Eymd, omyR.sIndex)
        omyR.restMisuKumak = omyR.prevMisuKumak + omyR.misuAddKumak - omyR.misuSunapKumak - omyR.misuDcKumak
        omyR.addMinusKumak = omyR.restMisuKumak - omyR.prevMisuKumak
        Return omyR
    End Function
    ''' <summary>
    ''' Sums ms_restkumak over misu rows whose ms_end is not 1 and that are dated before Ymd. The
    ''' date used is ms_ymd when ms_gubun is 0 and ms_snymd when it is 1. Business 00 and an empty
    ''' yuhyung drop those two filters.
    ''' </summary>
    Private Function prevMisuCalculate(sSaup As String, Ymd As String, sWeibgu As String, sYuhyung As String, Eymd As String, Optional osIndex As Integer = 0) As Double
        Dim dt As DataTable
        Dim sql As String
        Dim sum As Double
        Dim Chart As String
        Dim Idx As Integer
        sql = " SELECT " & If(Trim(sWeibgu) = "1", "ms_chart,", "") & " IFNULL(SUM(ms_restkumak), 0) AS misukumak FROM misu 
                WHERE ms_weibgu = '" & MySqlHelper.EscapeString(sWeibgu) & "'
                AND ms_end <> '1'
                AND (( ms_gubun = '0' AND ms_ymd < '" & MySqlHelper.EscapeString(Ymd) & "' )
                OR ( ms_gubun = '1' AND ms_snymd < '" & MySqlHelper.EscapeString(Ymd) & "' )) "
        If Not Trim(sSaup) = "00" Then
            sql += " AND ms_saup = '" & MySqlHelper.EscapeString(sSaup) & "' "
        End If
        If Not Trim(sYuhyung) = "" Then
            sql += " AND ms_yuhyung = '" & MySqlHelper.EscapeString(sYuhyung) & "' "
        End If
        ' For weibgu 1 the sum is split per chart so each chart can be placed in group 1 or 2 by
        ' ibwonExist on Eymd, as DataAdd does. Only charts matching osIndex count, and each chart
        ' costs one more query.
        If Trim(sWeibgu) = "1" Then
            sql += " GROUP BY ms_chart "
        End If
        dt = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then
            prevMisuCalculate = 0
        Else
            If Trim(sWeibgu) = "1" Then
                sum = 0
                For Each MyR As DataRow In dt.Rows
                    Chart = Trim(MyR.Item("ms_chart") & "")
                    Idx = 1
                    If Not ibwonExist(Chart, Eymd) Then
                        Idx = 2
                    End If
                    If Idx = osIndex Then
                        sum = sum + MyR.Item("misukumak")
                    End If
                Next
                prevMisuCalculate = sum
            Else
                ' Without GROUP BY the aggregate returns a single row, and IFNULL makes it 0 when
                ' no rows match.
                prevMisuCalculate = dt.Rows(0).Item("misukumak")
            End If
        End If
        dt.Dispose()
        dt = Nothing
    End Function
    ''' <summary>
    ''' Adds only the three amounts; nmyR keeps its own sIndex, Weibgu, Yuhyung and balances.
    ''' </summary>
    Private Function myRecordAdd(nmyR As misuYuhyungRecord, omyR As misuYuhyungRecord, Optional Gubun As Integer = 0)
        nmyR.misuAddKumak = nmyR.misuAddKumak + omyR.misuAddKumak
        nmyR.misuSunapKumak = nmyR.misuSunapKumak + omyR.misuSunapKumak
        nmyR.misuDcKumak = nmyR.misuDcKumak + omyR.misuDcKumak
        Return nmyR
    End Function
    ''' <summary>
    ''' Writes one record's six amounts to the given sheet 1 row, formatted with thousands
    ''' separators.
    ''' </summary>
    Private Sub yuhyungSpreadInsert(omyR As misuYuhyungRecord, Row As Integer)
        With sprList.Sheets(1)
            CellX(sprList.Sheets(1), Row, "이전잔액").Value = Format(omyR.prevMisuKumak, "#,##0")
            CellX(sprList.Sheets(1), Row, "미수발생금액").Value = Format(omyR.misuAddKumak, "#,##0")
            CellX(sprList.Sheets(1), Row, "미수수납금액").Value = Format(omyR.misuSunapKumak, "#,##0")
            CellX(sprList.Sheets(1), Row, "미수할인금액").Value = Format(omyR.misuDcKumak, "#,##0")
            CellX(sprList.Sheets(1), Row, "현재잔액").Value = Format(omyR.restMisuKumak, "#,##0")
            CellX(sprList.Sheets(1), Row, "증감액").Value = Format(omyR.addMinusKumak, "#,##0")
            ' A negative change is shown in blue and a positive one in red; a zero change leaves
            ' the cell colour unchanged.
            If Not omyR.addMinusKumak = 0 Then
                CellX(sprList.Sheets(1), Row, "증감액").ForeColor = If(omyR.addMinusKumak < 0, Color.Blue, Color.Red)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Print entry point. It requires aSelect of 1 on the current user and a Yes on the
    ''' confirmation, then calls MSLprint(True).
    ''' </summary>
    Sub mPrint()
        Dim PrintDialog1 As New PrintDialog() With {.UseEXDialog = True}
        Dim st As Integer = 1
        Dim en As Integer = sprList.Sheets(0).RowCount - 1
        If Not Trim(CurrentUserRecord.aSelect) = "1" Then
            Msg(CurrentUserRecord.Name + "님은 인쇄 권한이 없습니다.!!" + vbCrLf + vbCrLf + "관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim vbChoice As DialogResult
        vbChoice = Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "")
        If vbChoice = DialogResult.No Then
            Msg("취소하였습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        PrintDialog1.PrinterSettings = printsetting
        Call MSLprint(True)
    End Sub
    Public Sub MSLprint(Optional preview As Boolean = False, Optional showPrtDialog As Boolean = False)

        Dim pInfo As New FarPoint.Win.Spread.PrintInfo
        Dim pMargin As New FarPoint.Win.Spread.PrintMargin

        Dim Header As String = ""
        Dim HeadFont As String = ""
        Dim ContFont As String = ""
        Dim TimeDate As String = ""
        Dim SaupName As String = ""
        Dim weibgu As String = ""
        SaupName = Public_Main.com_saup.Text
        If Public_Main.opt_Ib.Checked Then
            weibgu = "입원"
        ElseIf Public_Main.opt_We.Checked Then
            weibgu = "외래"
        ElseIf Public_Main.opt_All.Checked Then
            weibgu = "외래/입원 전체"
        End If


        ' Checks only sheet 0, which is the sheet printed below.
        If sprList.Sheets(0).RowCount = 0 Then
            Msg("인쇄할 데이터가 존재하지 않습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Takes characters 1-4, 6-7 and 9-10 of Date.Now's text. The result is year-month-day only
        ' where the current culture writes dates in the form yyyy?MM?dd; the date pickers' Text
        ' below is sliced the same way.
        TimeDate = (Mid(Date.Now, 1, 4) & "-" & Mid(Date.Now, 6, 2) & "-" & Mid(Date.Now, 9, 2))
        HeadFont = "/fn""돋움""/fz""14""" + "/fb1/fi0/fu1/fk0"
        ContFont = "/fn""돋움""/fz""10""" + "/fb1/fi0/fu0/fk0"

        ' In the Spread header codes, /c, /l and /r align the text that follows, /n starts a new
        ' line, /fn and /fz set the font name and size, /fb, /fi and /fu switch bold, italic and
        ' underline, and /p inserts the page number.
        Header = "/c" + HeadFont + " 미수 발생 및 수금내역 " + "( " + weibgu + " )" + " /n /n"
        Dim sd As String = Microsoft.VisualBasic.Left(Public_Main.dt_sYmd.Text, 4) + "." + Mid(Public_Main.dt_sYmd.Text, 6, 2) + "." + Mid(Public_Main.dt_sYmd.Text, 9, 2)
        Dim ed As String = Microsoft.VisualBasic.Left(Public_Main.dt_eYmd.Text, 4) + "." + Mid(Public_Main.dt_eYmd.Text, 6, 2) + "." + Mid(Public_Main.dt_eYmd.Text, 9, 2)
        Dim Str1 As String = "사 업 자 : [" + SaupName + "] /n"
        Header = Header + "/l" + ContFont + Str1
        Str1 = "출력일자 : " & TimeDate
        Header = Header + "/l" + ContFont + Str1 + "/c" + ContFont + "기간 : " + sd + " ~ " + ed + "/r" + "Page: " + "/pc//" + "/p"

        With Me.sprList.Sheets(0).PrintInfo

            ' Setup printing information
            .Header = Header
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            .ShowColor = False
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            Dim smartPrintRules1 As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' Lets Spread shrink the print from 100% down to 60% in 1% steps. With
            ' SmartPrintPagesWide set to 1, it tries to fit the width on one page while allowing
            ' up to 1000 pages in height.
            smartPrintRules1.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.Current, 1.0!, 0.6!, 0.01!))


            .SmartPrintRules = smartPrintRules1
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With
        Me.sprList.SafePrint(sprList, 0)

    End Sub
    Private Sub CategoryCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CategoryCheckBox.CheckedChanged

    End Sub
End Class
End Namespace
