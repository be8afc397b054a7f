' Builds a per-company statistics table for the form and fills it from admission records. On load
' the form names the work table and fills com_Sisul from the bo table. mSearch reads the filters
' from Public_Main, recreates the work table, and calls dataToTemp once per business code.
' dataToTemp hands each run to IbDataAdd, WeDataAdd or both. IbDataAdd writes one row per chart,
' type, admission date and key, adding days to any repeat. ListDisplay is called only when at
' least one source row was read, and every step shares SisulTbl and myCon.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Namespace lanraLio
Partial Public Class frmTongCenter
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents picJinryo As System.Windows.Forms.Panel
    Public WithEvents Opt_BiInga As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Inga As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread

    Private Sub frmTongCenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSaup As String = Public_Main.com_saup.SelectedValue

        SpreadSetCursor(Me)

        ' The company name and selected business code become part of the table name, so each
        ' company and business works in its own table. Hyphens become underscores because an
        ' unquoted SQL table name cannot contain them.
        SisulTbl = "sisullist" + Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue

        SisulKihoAdd()

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a single-quoted SQL literal;
    ''' for example O'Ne\ becomes O''Ne\\. Appending "" turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Replace(Value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Reloads com_Sisul from bo, filtered by the two check boxes. Opt_Inga is tested first, so it
    ''' wins when both are ticked; with neither ticked, every row is listed.
    ''' </summary>
    Private Sub SisulKihoAdd()
        Dim DataTemp As New DataTable
        Dim sSql As String = ""
        Dim sKiho As String
        Dim sMyung As String

        com_Sisul.Items.Clear()

        sSql = ""
        sSql += vbLf + "SELECT bo_kiho, bo_myung"
        sSql += vbLf + "FROM bo "

        If Opt_Inga.Checked = True Then
            sSql += vbLf + "WHERE   bo_etc1 = '0'   "
        ElseIf Opt_BiInga.Checked = True Then
            sSql += vbLf + "WHERE   bo_etc1 = '1'  "
        End If

        sSql += vbLf + "ORDER BY bo_kiho ASC "

        DataTemp = My_SELECT(myCon, sSql, WSREC.DBDir)

        If DataTemp.Rows.Count() > 0 Then
            For Each R As DataRow In DataTemp.Rows
                sKiho = Trim(R.Item("bo_kiho") & "")
                sMyung = Trim(R.Item("bo_myung") & "")
                ' The five spaces between code and name matter, because mSearch reads the code
                ' back by splitting this text at the first space.
                com_Sisul.Items.Add(sKiho + Space(5) + sMyung)
            Next
        End If

        DataTemp = Nothing

    End Sub

    ''' <summary>
    ''' Drops and recreates the work table so each search starts empty. Its primary key is the same
    ''' four columns that IbDataAdd looks up before deciding whether to insert or update.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim sSql As String
        Dim IsRecord As Boolean

        If TableExist(myCon, "", "test", SisulTbl, IsRecord) = True Then
            sSql = ""
            sSql += vbLf + "DROP TABLE " + SisulTbl
            Call My_EXECUTE(myCon, sSql, "test")
        End If

        sSql = ""
        sSql += " CREATE TABLE " + SisulTbl + " ( "
        sSql += " sl_chart VARCHAR(8) NOT NULL, "
        sSql += " sl_yuhyung CHAR(2) NOT NULL, "
        sSql += " sl_ibymd VARCHAR(8) NOT NULL, "
        sSql += " sl_teymd VARCHAR(8) DEFAULT '', "
        sSql += " sl_sisulkiho VARCHAR(20) NOT NULL, "
        sSql += " sl_sisulmyung VARCHAR(80) DEFAULT '', "
        sSql += " sl_sisuljuso VARCHAR(120) DEFAULT '', "
        sSql += " sl_suname VARCHAR(20) DEFAULT '', "
        sSql += " sl_sex CHAR(1) DEFAULT '', "
        sSql += " sl_nai CHAR(3) DEFAULT '', "
        sSql += " sl_etc1 CHAR(1) DEFAULT '',  "
        sSql += " sl_ilsu INTEGER DEFAULT 0,  "
        sSql += " sl_misukumak DOUBLE NOT NULL,  "
        sSql += " PRIMARY KEY ( sl_chart, sl_yuhyung, sl_ibymd, sl_sisulkiho ) ) "
        sSql += " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        Call My_EXECUTE(myCon, sSql, "test")
    End Sub

    ''' <summary>
    ''' Runs one whole search: it resets the list and progress display, reads the filters from
    ''' Public_Main, rebuilds the work table, loads data, and shows the result.
    ''' </summary>
    Public Sub mSearch()
        Dim WsSaup As String = ""
        Dim WsWeibgu As String = ""
        Dim WsSymd As String = ""
        Dim WsEymd As String = ""
        Dim sSisulKihoComboBaek As String = ""
        Dim sSisulKiho As String = ""
        Dim bSayes As Boolean = False

        GihoList.Clear()
        TongVisibleEnable(False)

        WsSaup = ""
        WsWeibgu = ""
        WsSymd = ""
        WsEymd = ""
        sSisulKihoComboBaek = ""
        sSisulKiho = ""

        bSayes = False

        sprList.Sheets(0).RowCount = 0

        pnlBar.Visible = True
        pnlBar.Size = New System.Drawing.Size(sprList.Size.Width - 20, 126)
        pnlBar.Location = New Point(2, 400)

        lblInfo.Text = "시설기호별 통계 준비중..."

        WsSaup = Public_Main.com_saup.SelectedValue

        ' "1" and "2" choose one data source and "9" chooses both; dataToTemp reads these codes.
        If Public_Main.opt_Ib.CheckState = CheckState.Checked Then
            WsWeibgu = "1"
        ElseIf Public_Main.opt_We.CheckState = CheckState.Checked Then
            WsWeibgu = "2"
        Else
            WsWeibgu = "9"
        End If

        WsSymd = Format(Public_Main.dt_Symd.Value, "yyyyMMdd")
        WsEymd = Format(Public_Main.dt_Eymd.Value, "yyyyMMdd")

        ' Takes the text before the first space, so "A12     Name" gives "A12", and an empty combo
        ' gives "". Splitting on Nothing also splits at a null character.
        sSisulKiho = com_Sisul.Text.Split(New Char() {Nothing, CChar(Space(5))})(0).ToString

        Call TmpTableCreate()

        ' Code "00" means all businesses. The loop then starts at index 1 and skips item 0, which
        ' is the "00" entry itself if it sits first.
        If WsSaup <> "00" Then
            bSayes = dataToTemp(WsSaup, WsSymd, WsEymd, WsWeibgu, sSisulKiho)
        Else
            For i As Integer = 1 To Public_Main.com_saup.Items.Count - 1
                ' Takes characters 2 and 3 of the item text before its first comma; for example
                ' "x05,..." gives "05".
                sSisulKihoComboBaek = Mid(Public_Main.com_saup.items.item(i).ToString().Split(New Char() {Nothing, ","c})(0).ToString(), 2, 2)
                If dataToTemp(sSisulKihoComboBaek, WsSymd, WsEymd, WsWeibgu, sSisulKiho) = True Then bSayes = True
            Next i
        End If

        ' bSayes is True when any dataToTemp call returned True, so an empty period leaves the
        ' grid with zero rows.
        If bSayes = True Then ListDisplay(sSisulKiho)

        pnlBar.Visible = False

        ListAddChecked = False

    End Sub

    ''' <summary>
    ''' Returns True when either source added data. Code "9" runs both IbDataAdd and WeDataAdd, and
    ''' any other code except "1" or "2" runs neither and returns False.
    ''' </summary>
    Private Function dataToTemp(ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String, ByVal Weibgu As String, ByVal SisulKiho As String) As Boolean

        If Trim(Weibgu) = "9" Or Trim(Weibgu) = "1" Then
            If IbDataAdd(Saup, Symd, Eymd, Weibgu, SisulKiho) = True Then dataToTemp = True
        End If

        If Trim(Weibgu) = "9" Or Trim(Weibgu) = "2" Then
            If WeDataAdd(Saup, Symd, Eymd, Weibgu, SisulKiho) = True Then dataToTemp = True
        End If

    End Function

    ''' <summary>
    ''' Sums the outstanding ms_restkumak for one chart up to Ymd. Rows with ms_gubun '0' are dated
    ''' by ms_ymd and rows with '1' by ms_snymd, and rows with ms_end '1' are left out.
    ''' </summary>
    Private Function misuTotalSeek(ByVal Chart As String, ByVal Ymd As String) As Double
        Dim sSql As String
        Dim ds As DataTable

        ' IFNULL makes the sum 0 when no row matches, so the query always returns one row.
        sSql = $" SELECT IFNULL(SUM(ms_restkumak), 0) AS misutot
            FROM misu
            WHERE ms_chart = '{SqlText(Chart)}' 
            AND (( ms_gubun = '0' AND ms_ymd <= '{SqlText(Ymd)}' )
            OR ( ms_gubun = '1' AND ms_snymd <= '{SqlText(Ymd)}' ))
            AND ms_end <> '1' "

        ds = My_SELECT(myCon, sSql, WSREC.DBDir)

        If ds.Rows.Count() = 0 Then
            misuTotalSeek = 0
        Else
            misuTotalSeek = 0
            ' The alias is misutot, but DataRow column lookup ignores case, so "MisuTot" finds it.
            If IsDBNull(ds.Rows(0).Item("MisuTot")) = False Then misuTotalSeek = CDbl(ds.Rows(0).Item("MisuTot"))
        End If

        ds.Dispose()
        ds = Nothing

    End Function

    ''' <summary>
    ''' Reads admissions for one business whose admission date falls in the range, then merges each
    ''' one into the work table.
    ''' </summary>
    Private Function IbDataAdd(ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String, ByVal Weibgu As String, ByVal sSisulKiho As String) As Boolean
        Dim DataTempMain As New DataTable
        Dim DataTempSub As New DataTable
        Dim DataTempSub0 As New DataTable
        Dim sSql As String
        Dim ipYmd As String = ""
        Dim iRec As Long = 0
        Dim iCount As Long = 0
        Dim isRecord As Boolean = False

        Dim VChart As String = ""
        Dim VYuhyung As String = ""
        Dim VIbymd As String = ""
        Dim VTeymd As String = ""
        Dim VSuname As String = ""
        Dim VJumin As String = ""
        Dim VJuso As String = ""
        Dim VSex As String = ""
        Dim vNai As String = ""

        Dim bSisulAdd As Boolean = False
        Dim vChkYm As String = ""
        Dim vSisulKiho As String = ""
        Dim vSisulMyung As String = ""
        Dim vSisulJuso As String = ""
        Dim vMisuTerm As Integer = 0
        Dim vSqlSymd As String = ""
        Dim vSqlEymd As String = ""
        Dim wSql As String = ""
        Dim vAddSgMisuKumak As Double = 0

        isRecord = False

        ipYmd = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        iRec = 0

        sSql = ""
        ' DISTINCT stops repeated it/bh joins from counting the same stay twice. it_enctype is
        ' selected so each jumin value can be decrypted the way it was stored.
        sSql += vbLf + "SELECT DISTINCT it_chart, it_ibymd, it_teymd, it_suname, " + Decryptsql("it_jumin", "it_jumin") + ", bh_yuhyung, bh_okymd, it_enctype"
        sSql += vbLf + "FROM it, bh "
        sSql += vbLf + "WHERE it_chart = bh_chart "
        sSql += vbLf + "  AND it_saup = '" + SqlText(Saup) + "' "
        sSql += vbLf + "  AND bh_yuhyung <> '07' "
        sSql += vbLf + "  AND bh_yuhyung <> '08' "
        sSql += vbLf + "  AND it_ibymd >= '" + SqlText(Symd) + "' "
        sSql += vbLf + "  AND it_ibymd <= '" + SqlText(Eymd) + "' "
        sSql += vbLf + "  AND bh_chymd <= '" + SqlText(Eymd) + "' "
        sSql += vbLf + "  AND bh_okymd <> '' "
        sSql += vbLf + "ORDER BY it_chart ASC, bh_yuhyung ASC, it_ibymd "

        DataTempMain = My_SELECT(myCon, sSql, WSREC.DBDir)

        If DataTempMain.Rows.Count() > 0 Then
            iCount = DataTempMain.Rows.Count()
            iRec = 0

            For Each Rm As DataRow In DataTempMain.Rows
                ' Lets the form repaint the progress bar while this loop holds the UI thread.
                System.Windows.Forms.Application.DoEvents()
                isRecord = True

                VChart = Trim(Rm.Item("it_chart") & "")
                VYuhyung = Trim(Rm.Item("bh_yuhyung") & "")
                VIbymd = Trim(Rm.Item("it_ibymd") & "")
                VTeymd = Trim(Rm.Item("it_teymd") & "")
                VSuname = Trim(Rm.Item("it_suname") & "")

                VJumin = DecryptValue(Trim(Rm.Item("it_jumin") & ""), Trim(Rm.Item("it_enctype") & ""))

                ' Passes the decrypted number and the period end date to juminSex. VSex and vNai
                ' are the values written to the table afterwards.
                juminSex(VJumin, Eymd, VSex, vNai)
                ' bh_okymd becomes the sl_sisulkiho key value, so records with different values of
                ' it for the same stay stay in separate rows.
                vChkYm = Trim(Rm.Item("bh_okymd") & "")
                vSqlSymd = Trim(VIbymd)
                ' Clips the stay to the search range. A start before Symd is moved up to Symd, and
                ' a missing or later end date becomes Eymd.
                If Trim(vSqlSymd) < Trim(Symd) Then vSqlSymd = Symd

                vSqlEymd = Trim(VTeymd)
                If Trim(vSqlEymd) = "" OrElse (Trim(vSqlEymd) > Trim(Eymd)) Then vSqlEymd = Eymd

                vMisuTerm = 0
                ' Counts days inclusively, after formatting each yyyyMMdd value as yyyy-MM-dd. An
                ' admission on the 5th with no discharge, searched to the 31st of the same month,
                ' gives 31 − 5 + 1 = 27. If either date is invalid, the count stays 0.
                If IsDate(Format(Val(vSqlSymd), "0000-00-00")) = True AndAlso IsDate(Format(Val(vSqlEymd), "0000-00-00")) = True Then
                    vMisuTerm = DateDiff("d", Format(Val(vSqlSymd), "0000-00-00"), Format(Val(vSqlEymd), "0000-00-00"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
                End If

                Call SisulCheck(vChkYm, vSisulKiho, vSisulMyung, vSisulJuso)

                vAddSgMisuKumak = 0
                ' The outstanding total is looked up only when chkMisu is ticked; otherwise 0 is
                ' stored.
                If chkMisu.Checked = True Then vAddSgMisuKumak = misuTotalSeek(VChart, Eymd)

                sSql = ""
                sSql += vbLf + "SELECT * "
                sSql += vbLf + "FROM " + SisulTbl
                sSql += vbLf + "WHERE sl_chart = '" + SqlText(VChart) + "' "
                sSql += vbLf + "  AND sl_yuhyung = '" + SqlText(VYuhyung) + "' "
                sSql += vbLf + "  AND sl_ibymd = '" + SqlText(VIbymd) + "' "
                sSql += vbLf + "  AND sl_sisulkiho = '" + SqlText(vChkYm) + "' "

                DataTempSub = My_SELECT(myCon, sSql, "test")

                ' A new key inserts a full row. A repeated key only adds its days to sl_ilsu and
                ' keeps the first row's other values, including the outstanding amount.
                If DataTempSub.Rows.Count() = 0 Then
                    wSql = ""
                    wSql += vbLf + "REPLACE INTO " + SisulTbl
                    wSql += vbLf + "VALUES ( "
                    wSql += vbLf + "        '" + SqlText(VChart) + "', '" + SqlText(VYuhyung) + "', '" + SqlText(VIbymd) + "', '" + SqlText(VTeymd) + "', '" + SqlText(vChkYm) + "', '" + SqlText(vSisulKiho) + "'"
                    wSql += vbLf + "      , '" + SqlText(vSisulMyung) + "', '" + SqlText(VSuname) + "', '" + SqlText(VSex) + "', '" + SqlText(vNai) + "' , '" + SqlText(vSisulJuso) + "', " & vMisuTerm & ", " & vAddSgMisuKumak & " ) "

                    Call My_EXECUTE(myCon, wSql, "test")
                Else
                    wSql = " UPDATE " + SisulTbl + " SET"
                    wSql += vbLf + " sl_ilsu = sl_ilsu + " & vMisuTerm & " "
                    wSql += vbLf + " WHERE sl_chart = '" + SqlText(VChart) + "' "
                    wSql += vbLf + " AND sl_yuhyung = '" + SqlText(VYuhyung) + "' "
                    wSql += vbLf + " AND sl_ibymd = '" + SqlText(VIbymd) + "' "
                    wSql += vbLf + " AND sl_sisulkiho = '" + SqlText(vChkYm) + "' "

                    Call My_EXECUTE(myCon, wSql, "test")
                End If

                DataTempSub = Nothing

                iRec += 1
                ' Shows the share of rows handled so far; for example 3 of 12 rows gives 25.
                cBar.Value = CLng((iRec / iCount) * 100)
                cBar.ProgressText = CLng((iRec / iCount) * 100) & "%"
            Next
        End If

        DataTempMain = Nothing

        ' isRecord is True once any source row was read, even if its days came to 0.
        IbDataAdd = isRecord Or bSisulAdd

    End Function

End Class
End Namespace
