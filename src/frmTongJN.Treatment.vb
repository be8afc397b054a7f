' Builds per-doctor, per-department account statistics for this form and writes each entry to a
' temporary table, in one pass for outpatients and one for inpatient stays. jinryoWereSummary uses
' wereSqlMaking to find each outpatient chart and type with its first and last visit date across
' the monthly tables, then calls statStart. jinryoIbwonSummary picks stay segments from ich by
' statType and passes each to jinryoIbwonStart, which fixes the date span and calls statStart with
' Weibgu "1". statStart reads the visits and their order lines, collects them by day into entries,
' and hands each entry to statRecordSetting, which maps it onto a statTotalRecord for
' tempTableInsert. All of them read the search settings in SelectedRecord and share the myCon
' connection, and both passes report progress on barMain.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient
Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Turns one accumulated entry into a statTotalRecord row: identity fields, counts, column
    ''' sub-totals and account totals, then tempTableInsert writes it. The column layout depends on
    ''' tHanbang: nine columns when True, columns 1 to 12 and 14 to 16 otherwise, with column 13
    ''' left as Initialize set it.
    ''' </summary>
    Private Sub statRecordSetting(ByVal stjR As statJinryoRecord, Optional ByVal tHanbang As Boolean = False, Optional ByVal addTotalGunsu As Boolean = False)
        Dim stR As New statTotalRecord
        stR.Initialize()

        ' Identity fields come from the entry's AccountRecord: the account key in clR, the stay in
        ' itR and the name in wjR; Jinchal and Kwamok are the entry's own.
        stR.Saup = stjR.AccountRecord.clR.Saup
        stR.Weibgu = stjR.AccountRecord.clR.Weibgu
        stR.Chart = stjR.AccountRecord.clR.Chart
        stR.Yuhyung = stjR.AccountRecord.clR.Yuhyung
        stR.Jinchal = stjR.Jinchal
        stR.Kwamok = stjR.Kwamok
        stR.Ibymd = stjR.AccountRecord.itR.Ibymd
        stR.ibJinchal = stjR.AccountRecord.itR.Jinchal
        stR.bsCode = stjR.AccountRecord.itR.Bscode
        stR.Suname = stjR.AccountRecord.wjR.Suname

        ' Gunsu is 1 on every row. Gunsus is set only for an outpatient, to Count (its number of
        ' days), or when addTotalGunsu is True, to 1 for an inpatient entry; an inpatient entry
        ' with addTotalGunsu False keeps what Initialize gave it. E.g. an outpatient entry with
        ' Count 3 gets Gunsus 3.
        stR.Gunsu = 1
        If addTotalGunsu OrElse Trim(stR.Weibgu) = "2" Then
            stR.Gunsus = If(Trim(stR.Weibgu) = "2", stjR.Count, 1)
        End If

        If tHanbang Then
            stR.SubRecords(1) = stjR.AccountRecord.sntR.Jin
            ' Several account sub-records share one report column through snTotalSubRecordJoin;
            ' here the three Ib parts form column 2.
            stR.SubRecords(2) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Ib, stjR.AccountRecord.sntR.Ib1, stjR.AccountRecord.sntR.Ib2)
            stR.SubRecords(3) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Toyak1, stjR.AccountRecord.sntR.Toyak2, stjR.AccountRecord.sntR.hChupyak)
            stR.SubRecords(4) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.hSisul, stjR.AccountRecord.sntR.Jaeryo)
            stR.SubRecords(5) = stjR.AccountRecord.sntR.Lab
            stR.SubRecords(6) = stjR.AccountRecord.sntR.hMulri
            stR.SubRecords(7) = stjR.AccountRecord.sntR.Jong
            stR.SubRecords(8) = stjR.AccountRecord.sntR.Diet
            stR.SubRecords(9) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Kita, stjR.AccountRecord.sntR.Bo, stjR.AccountRecord.sntR.certKumak)
        Else
            stR.SubRecords(1) = stjR.AccountRecord.sntR.Jin
            stR.SubRecords(2) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Ib, stjR.AccountRecord.sntR.Ib1, stjR.AccountRecord.sntR.Ib2)
            stR.SubRecords(3) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Toyak1, stjR.AccountRecord.sntR.Toyak2)
            stR.SubRecords(4) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Jusa1, stjR.AccountRecord.sntR.Jusa2)
            stR.SubRecords(5) = stjR.AccountRecord.sntR.Machi
            stR.SubRecords(6) = stjR.AccountRecord.sntR.Ihak
            stR.SubRecords(7) = stjR.AccountRecord.sntR.Jong
            stR.SubRecords(8) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Susul, stjR.AccountRecord.sntR.Blood, stjR.AccountRecord.sntR.Jaeryo)
            stR.SubRecords(9) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Lab, stjR.AccountRecord.sntR.Sono)
            stR.SubRecords(10) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Xray, stjR.AccountRecord.sntR.XrayChiryo)
            stR.SubRecords(11) = stjR.AccountRecord.sntR.CT
            stR.SubRecords(12) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.MRI, stjR.AccountRecord.sntR.PET)
            stR.SubRecords(14) = stjR.AccountRecord.sntR.ldrgKumak
            stR.SubRecords(15) = snTotalSubRecordJoin(stjR.AccountRecord.sntR.Kita, stjR.AccountRecord.sntR.Bo, stjR.AccountRecord.sntR.certKumak)
            stR.SubRecords(16) = stjR.AccountRecord.sntR.Diet
        End If

        stR.gasanKumak = stjR.AccountRecord.totR.gasanKumak
        stR.chongKumak = stjR.AccountRecord.totR.chongKumak
        stR.bonKumak = stjR.AccountRecord.totR.bonKumak
        stR.chungKumak = stjR.AccountRecord.totR.chungKumak
        stR.jangKumak = stjR.AccountRecord.totR.jangKumak
        ' pregKumak is folded into jiwonKumak, so the row has no column of its own for it.
        stR.jiwonKumak = stjR.AccountRecord.totR.jiwonKumak + stjR.AccountRecord.totR.pregKumak
        stR.all100Kumak = stjR.AccountRecord.totR.Kumak3
        stR.bigupKumak = stjR.AccountRecord.totR.bigupKumak
        stR.achongKumak = stjR.AccountRecord.totR.aChongKumak
        stR.bchongKumak = stjR.AccountRecord.totR.bChongKumak
        stR.allChongKumak = stjR.AccountRecord.totR.allChongKumak
        stR.bchungKumak = stjR.AccountRecord.totR.bChungKumak
        stR.drugMargin = stjR.AccountRecord.totR.drugMargin
        stR.schongKumak = stjR.AccountRecord.totR.sChong
        stR.pchongKumak = stjR.AccountRecord.totR.pChongKumak
        stR.pbonKumak = stjR.AccountRecord.totR.pBonKumak
        stR.pchungKumak = stjR.AccountRecord.totR.pChungKumak
        stR.pbchungKumak = stjR.AccountRecord.totR.pBChungKumak

        tempTableInsert(stR)
    End Sub
    ''' <summary>
    ''' Builds the outpatient search query: for each month from SelectedRecord.Symd to Eymd whose
    ''' table exists, one grouped SELECT of every chart and type with its first and last visit date
    ''' in that month's part of the range, joined by UNION. Returns "" when no month has a table.
    ''' </summary>
    Private Function wereSqlMaking(ByVal Weibgu As String) As String
        Dim tempQry = ""
        Dim yy, mm As Integer
        Dim sql = ""
        Dim tmpSymd1, tmpEymd1, tableName, whereQry As String
        Dim firstF As Boolean = True

        sql = ""
        ' tempQry holds the current month as yyyyMM; the fixed width lets the string comparison in
        ' the While order months correctly.
        tempQry = Strings.Left(SelectedRecord.Symd, 6)
        While Trim(tempQry) <= Strings.Left(SelectedRecord.Eymd, 6)
            yy = myVal(Strings.Left(tempQry, 4))
            mm = myVal(Mid(tempQry, 5, 2))
            ' The first month starts at Symd and the last ends at Eymd; months between run from
            ' day 01 to the day NalsuGaesan2 gives for that year and month. E.g. Symd 20240115 and
            ' Eymd 20240310 give 20240115 to 202401 plus that day, 20240201 to 202402 plus that
            ' day, and 20240301 to 20240310.
            If Trim(tempQry) = Strings.Left(SelectedRecord.Symd, 6) Then
                tmpSymd1 = SelectedRecord.Symd
                If Trim(tempQry) = Strings.Left(SelectedRecord.Eymd, 6) Then
                    tmpEymd1 = SelectedRecord.Eymd
                Else
                    tmpEymd1 = tempQry & NalsuGaesan2(yy, mm)
                End If
            Else
                If Trim(tempQry) = Strings.Left(SelectedRecord.Eymd, 6) Then
                    tmpSymd1 = tempQry & "01"
                    tmpEymd1 = SelectedRecord.Eymd
                Else
                    tmpSymd1 = tempQry & "01"
                    tmpEymd1 = tempQry & NalsuGaesan2(yy, mm)
                End If
            End If

            tableName = "jr" & tempQry
            ' dataGubun "1" reads the cjr tables instead of jr, the same choice statStart makes.
            If Trim(SelectedRecord.dataGubun) = "1" Then
                tableName = "cjr" & tempQry
            End If
            ' A month with no table adds nothing but still goes through nextLoop, so the month
            ' still advances.
            If Not TableExist(myCon, SelectedRecord.jinryoDir, SelectedRecord.dbName, tableName, False) Then
                GoTo nextLoop
            End If

            whereQry = " ( SELECT jr_chart, jr_yuhyung, MIN(jr_ymd) AS jr_symd, MAX(jr_ymd) AS jr_eymd" _
                & " FROM " & tableName & " "
            whereQry &= " WHERE jr_saup = '" & EscapeSqlValue(SelectedRecord.Saup) & "' "
            whereQry &= " AND jr_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
            If Trim(SelectedRecord.sChart) <> "" And Trim(SelectedRecord.eChart) <> "" Then
                whereQry &= " AND jr_chart >= '" & EscapeSqlValue(SelectedRecord.sChart) & "' AND jr_chart <= '" & EscapeSqlValue(SelectedRecord.eChart) & "' "
            End If
            If Trim(SelectedRecord.yuhyungSql) <> "" Then
                whereQry &= " AND jr_yuhyung IN ( " & SelectedRecord.yuhyungSql & " ) "
            End If
            ' Jinchal "00" adds no filter on jr_jinchal.
            If Trim(SelectedRecord.Jinchal) <> "00" Then
                whereQry &= " AND jr_jinchal = '" & EscapeSqlValue(SelectedRecord.Jinchal) & "' "
            End If
            whereQry &= " AND jr_ymd >= '" & EscapeSqlValue(tmpSymd1) & "' "
            whereQry &= " AND jr_ymd <= '" & EscapeSqlValue(tmpEymd1) & "' "
            whereQry &= " GROUP BY jr_chart, jr_yuhyung "
            whereQry &= " ORDER BY jr_chart ASC, jr_yuhyung ASC )"

            ' firstF turns False only when a second part is added, so a single month is returned
            ' as its own SELECT without the outer grouping.
            If Trim(sql) = "" Then
                sql = whereQry
            Else
                sql = sql & " UNION " & whereQry
                firstF = False
            End If
nextLoop:
            ' Month step with year rollover: 202412 becomes 202501.
            mm += 1
            If mm > 12 Then
                mm = 1
                yy += 1
            End If
            tempQry = Format(yy, "0000") & Format(mm, "00")
        End While

        If Not firstF Then
            ' A chart and type seen in several months comes once per month; the outer query merges
            ' them into one row with the earliest start and latest end. UNION also drops identical
            ' rows.
            sql = " SELECT jr_chart, jr_yuhyung, MIN(jr_symd) AS jr_symd, MAX(jr_eymd) AS jr_eymd FROM ( " & sql & " ) a "
            sql &= " GROUP BY jr_chart, jr_yuhyung "
            sql &= " ORDER BY jr_chart ASC, jr_yuhyung ASC "
        End If
        Return sql
    End Function
    ''' <summary>
    ''' Outpatient pass: runs wereSqlMaking("2"), then for each chart and type loads the patient
    ''' into wjR and calls statStart for the row's span. Returns False when the query finds no rows,
    ''' True otherwise.
    ''' </summary>
    Private Function jinryoWereSummary() As Boolean
        Dim dTable As DataTable = Nothing
        Dim tempQry As String = ""
        Dim tmpChart, tmpYuhyung, tmpSymd, tmpEymd As String
        Dim cnt, ndx As Integer

        Dim wjR As New wjtRecord
        Dim itR As New ittRecord

        cnt = 0
        ndx = 0
        barMain.Value = 0

        tempQry = wereSqlMaking("2")
        dTable = My_SELECT(myCon, tempQry, SelectedRecord.dbName)
        If dTable.Rows.Count < 1 Then
            Return False
        End If

        ' xx is a late-bound Object, so injukReadFromChart is resolved at run time; the class is
        ' created once and used for every row.
        Dim xx As Object = DllReflection("cspCalculate.dll", "clsCalculate")
        cnt = dTable.Rows.Count
        For Each ntRow As DataRow In dTable.Rows
            ' DoEvents lets the form repaint the progress bar while the loop runs.
            Application.DoEvents()

            ndx += 1
            tmpChart = Trim(ntRow("jr_chart") & "")
            tmpYuhyung = Trim(ntRow("jr_yuhyung") & "")
            tmpSymd = Trim(ntRow("jr_symd") & "")
            tmpEymd = Trim(ntRow("jr_eymd") & "")

            ' A row whose patient cannot be read is skipped and does not move the bar.
            If xx.injukReadFromChart(wjR, tmpChart, tmpYuhyung, tmpSymd) = False Then
                GoTo nextRow
            End If

            ' itR is reset for each row, so an outpatient account carries no stay data from an
            ' earlier row.
            itR.Initialize()
            statStart(SelectedRecord.Saup, "2", tmpChart, tmpYuhyung, tmpSymd, tmpEymd, wjR, itR)

            ' Percent of rows done, e.g. 2 of 3 rows gives 66.67, stored in Value as a whole
            ' number.
            barMain.Value = (ndx / cnt) * 100
            barMain.Text = barMain.Value & " %"
nextRow:
        Next
        xx = Nothing

        Return True
    End Function
    ''' <summary>
    ''' One patient's account for Symd to Eymd: Weibgu "2" is an outpatient, "1" one inpatient stay
    ''' named by itR. The visits come from the unit's monthly jr (cjr) tables in date order, each
    ''' visit's order lines from the jy (cjy, ji) table of its month. An outpatient visit's lines go
    ''' to the doctor who ordered each; an inpatient day stays whole with the doctor of that day.
    ''' When a day ends, each of its records is added into the entry of its doctor and department,
    ''' and at the end every entry is written to the temporary statistics table.
    ''' </summary>
    Private Sub statStart(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Symd As String, ByVal Eymd As String, ByVal wjR As wjtRecord, ByVal itR As ittRecord)
        Dim clR As New calculateListRecord
        Dim acR As New accountCalculateRecord
        Dim adR As New calculateDateRecord
        Dim adRs() As calculateDateRecord
        Dim stjR() As statJinryoRecord
        Dim dT As DataTable
        Dim tempQry As String = ""
        Dim jrTbl, jyTbl, ym As String
        Dim sx As Integer

        ' clR carries this account's key and span; its Jinchal comes from the stay record itR.
        clR.Saup = Saup
        clR.Weibgu = Weibgu
        clR.Chart = Chart
        clR.Yuhyung = Yuhyung
        clR.Jinchal = itR.Jinchal
        clR.Symd = Symd
        clR.Eymd = Eymd

        ' One SELECT per monthly table that exists, joined by UNION ALL. The parameters repeat in
        ' every part. Cancelled visits (jr_dc "1") are left out.
        ym = Strings.Left(Symd, 6)
        ' The month step uses DateAdd on the first of the month, so December rolls into January of
        ' the next year.
        Do While ym <= Strings.Left(Eymd, 6)
            jrTbl = If(Trim(SelectedRecord.dataGubun) = "1", "cjr", "jr") & ym
            If TableExist(myCon, SelectedRecord.jinryoDir, SelectedRecord.dbName, jrTbl, False) Then
                If tempQry <> "" Then tempQry &= " UNION ALL "
                tempQry &= " ( SELECT *, " & Decryptsql("jr_jumin", "jrjumin") & " FROM `" & SelectedRecord.dbName & "`." & jrTbl & " "
                tempQry &= " WHERE jr_saup = @saup AND jr_weibgu = @weibgu AND jr_chart = @chart AND jr_yuhyung = @yuhyung "
                tempQry &= " AND jr_ymd >= @symd AND jr_ymd <= @eymd AND jr_dc <> '1' "
                If Trim(SelectedRecord.Jinchal) <> "00" Then tempQry &= " AND jr_jinchal = @jinchal "
                tempQry &= " ) "
            End If
            ym = Format(DateAdd(DateInterval.Month, 1, DateSerial(CInt(Strings.Left(ym, 4)), CInt(Mid(ym, 5, 2)), 1)), "yyyyMM")
        Loop
        ' No monthly table in the span: nothing is added for this account.
        If tempQry = "" Then Exit Sub
        ' changeDayCheck compares each row with the next, so the rows must come grouped by date.
        tempQry &= " ORDER BY jr_ymd ASC, jr_auto ASC "
        ' @jinchal is always passed, even when no part of the query uses it.
        dT = paramSelect(tempQry, "@saup", Saup, "@weibgu", Weibgu, "@chart", Chart, "@yuhyung", Yuhyung, "@symd", Symd, "@eymd", Eymd, "@jinchal", SelectedRecord.Jinchal)

        ' stjR and adRs are used from index 1; slot 0 stays empty, so ReDim(0) means no entries
        ' and the loops start at 1.
        ReDim stjR(0)
        ReDim adRs(0)

        ' The account header is the same for every day of this patient and period.
        baseAdRecordSetting(acR, clR)
        acR.wjR = wjR
        acR.itR = itR
        apiRecordSetting(acR.apiR, wjR, clR, itR.Bscode)

        For ix As Integer = 0 To dT.Rows.Count - 1
            ' adR is reused for every row; Initialize resets it before the next visit and its
            ' lines are read.
            adR.Initialize()
            adR.jrR = jrReadFromRs(dT.Rows(ix))
            adR.Kwamok = adR.jrR.Kwamok

            ' Claim data has its own lines; Western inpatient lines are in ji when Setup204 is "Y".
            If Trim(SelectedRecord.dataGubun) = "1" Then
                jyTbl = "cjy"
            ElseIf Trim(Weibgu) = "1" And Trim(WSREC.Setup204) = "Y" And SelectedRecord.Hanbang = False Then
                jyTbl = "ji"
            Else
                jyTbl = "jy"
            End If
            ' The lines table follows the visit's own month, so a span crossing months reads each
            ' month's table.
            jyTbl = jyTbl & Strings.Left(adR.jrR.Ymd, 6)

            ' With 가정간호 checked, only the visits that carry the home-nursing visit fee count.
            If Trim(SelectedRecord.gajungCheck) <> "1" OrElse gajungCodeSeek(SelectedRecord.dbName, jyTbl, adR.jrR) Then
                Using cmd As New MySqlCommand(" SELECT * FROM `" & SelectedRecord.dbName & "`." & jyTbl & " WHERE jy_jrauto = @auto AND jy_chart = @chart AND jy_dc <> '1' ORDER BY jy_auto ASC ", myCon)
                    cmd.Parameters.AddWithValue("@auto", adR.jrR.Auto)
                    cmd.Parameters.AddWithValue("@chart", adR.jrR.Chart)
                    Using dR As MySqlDataReader = cmd.ExecuteReader()
                        Do While dR.Read()
                            ' Each line is appended one slot past the current upper bound.
                            ReDim Preserve adR.jyR(UBound(adR.jyR) + 1)
                            adR.jyR(UBound(adR.jyR)) = jyReadFromRs(dR)
                        Loop
                    End Using
                End Using

                ' adArrayInsert and adArraySeparate only collect into adRs; nothing reaches the
                ' entries until the day ends.
                If Trim(Weibgu) = "1" Then
                    adArrayInsert(adRs, adR)
                Else
                    adArraySeparate(adRs, adR)
                End If
            End If

            ' changeDayCheck runs for every row, including a visit left out by the home-nursing
            ' filter, so a day still closes on its last row.
            If changeDayCheck(dT, ix, Saup, Weibgu, Yuhyung, adR.jrR.Ymd, adR.Kwamok) Then
                For kx As Integer = 1 To UBound(adRs)
                    ' stjRecordSetting gives the index in stjR that this record joins; Count rises
                    ' once for each day record added, so an entry seen on three days ends with
                    ' Count 3.
                    sx = stjRecordSetting(stjR, acR, adRs(kx))
                    stjR(sx).Count += 1
                    statTypeJoin(stjR(sx).AccountRecord, adRs(kx))
                Next
                ' Clearing adRs starts the next day empty.
                ReDim adRs(0)
            End If
        Next

        ' An inpatient stay counts once in the all-department total, on its first entry. An
        ' outpatient entry carries its number of days in Count instead.
        For sx = 1 To UBound(stjR)
            ' Hanbang chooses the column layout used in statRecordSetting.
            statRecordSetting(stjR(sx), SelectedRecord.Hanbang, sx = 1)
        Next
    End Sub
    ''' <summary>
    ''' Inpatient pass: selects stay segments from ich in the WSREC.DBDir database by
    ''' SelectedRecord.statType and sends each to jinryoIbwonStart. Any other statType, or no rows,
    ''' returns False.
    ''' </summary>
    Private Function jinryoIbwonSummary() As Boolean
        Dim dTable As DataTable = Nothing
        Dim tempQry As String = ""
        Dim tmpChart, tmpIbymd, tmpYuhyung, tmpSymd As String
        Dim tmpJabo, tmpEtc3, tmpJabo2 As String
        Dim cnt, ndx As Integer

        cnt = 0
        ndx = 0
        tmpJabo = ""
        tmpEtc3 = ""

        barMain.Value = 0
        Select Case Trim(SelectedRecord.statType)
            ' Type "2": segments with ch_gubun 1 or 2 whose end date lies in the range; ymd is the
            ' segment start.
            Case "2"
                tempQry = " SELECT DISTINCT ch_chart, ch_ibymd, ch_yuhyung, ch_startymd AS ymd, ch_jabo, ch_etc7, ch_etc5 FROM ich "
                tempQry &= " WHERE ( ch_gubun = '1' "
                tempQry &= " OR ch_gubun = 2 ) "
                tempQry = tempQry & " AND ch_saup = '" & EscapeSqlValue(SelectedRecord.Saup) & "' "
                tempQry = tempQry & " AND ch_endymd >= '" & EscapeSqlValue(SelectedRecord.Symd) & "' "
                tempQry = tempQry & " AND ch_endymd <= '" & EscapeSqlValue(SelectedRecord.Eymd) & "' "
                If Trim(SelectedRecord.sChart) <> "" And Trim(SelectedRecord.eChart) <> "" Then
                    tempQry = tempQry & " AND ch_chart >= '" & EscapeSqlValue(SelectedRecord.sChart) & "' AND ch_chart <= '" & EscapeSqlValue(SelectedRecord.eChart) & "' "
                End If
                If Trim(SelectedRecord.yuhyungSql) <> "" Then
                    tempQry = tempQry & " AND ch_yuhyung IN ( " & SelectedRecord.yuhyungSql & " ) "
                End If
                tempQry &= " ORDER BY ch_chart ASC, ch_yuhyung ASC, ch_startymd ASC "
            ' Type "3": segments that overlap the range, an open segment (empty end) counting when
            ' it started by Eymd. E.g. range 20240201-20240229 takes a segment 20240120-20240205
            ' and an open one from 20240210, but not one ending 20240131.
            Case "3"
                tempQry = " SELECT DISTINCT ch_chart, ch_ibymd, ch_yuhyung, ch_startymd AS ymd, ch_jabo, ch_etc7, ch_etc5 FROM ich "
                tempQry &= " WHERE (( ch_endymd = '' "
                tempQry &= " AND ch_startymd <= '" & EscapeSqlValue(SelectedRecord.Eymd) & "' ) "
                tempQry &= " OR (ch_startymd <= '" & EscapeSqlValue(SelectedRecord.Eymd) & "' "
                tempQry &= " AND ch_endymd >= '" & EscapeSqlValue(SelectedRecord.Symd) & "' )) "
                tempQry &= " AND ch_saup = '" & EscapeSqlValue(SelectedRecord.Saup) & "' "
                If Trim(SelectedRecord.sChart) <> "" And Trim(SelectedRecord.eChart) <> "" Then
                    tempQry = tempQry & " AND ch_chart >= '" & EscapeSqlValue(SelectedRecord.sChart) & "' AND ch_chart <= '" & EscapeSqlValue(SelectedRecord.eChart) & "' "
                End If
                If Trim(SelectedRecord.yuhyungSql) <> "" Then
                    tempQry = tempQry & " AND ch_yuhyung IN ( " & SelectedRecord.yuhyungSql & " ) "
                End If
                tempQry &= " ORDER BY ch_chart ASC, ch_yuhyung ASC, ch_startymd ASC "
            ' Type "4": the same overlap test on the admission date, with ymd set to ch_ibymd;
            ' since ch_startymd is not selected, DISTINCT folds the segments of one stay into one
            ' row when their jabo, etc7 and etc5 agree.
            Case "4"
                tempQry = " SELECT DISTINCT DISTINCT ch_chart, ch_ibymd, ch_yuhyung, ch_ibymd AS ymd, ch_jabo, ch_etc7, ch_etc5 FROM ich "
                tempQry &= " WHERE (( ch_endymd = '' "
                tempQry &= " AND ch_ibymd <= '" & EscapeSqlValue(SelectedRecord.Eymd) & "' ) "
                tempQry &= " OR (ch_ibymd <= '" & EscapeSqlValue(SelectedRecord.Eymd) & "' "
                tempQry &= " AND ch_endymd >= '" & EscapeSqlValue(SelectedRecord.Symd) & "' )) "
                tempQry &= " AND ch_saup = '" & EscapeSqlValue(SelectedRecord.Saup) & "' "
                If Trim(SelectedRecord.sChart) <> "" And Trim(SelectedRecord.eChart) <> "" Then
                    tempQry = tempQry & " AND ch_chart >= '" & EscapeSqlValue(SelectedRecord.sChart) & "' AND ch_chart <= '" & EscapeSqlValue(SelectedRecord.eChart) & "' "
                End If
                If Trim(SelectedRecord.yuhyungSql) <> "" Then
                    tempQry = tempQry & " AND ch_yuhyung IN ( " & SelectedRecord.yuhyungSql & " ) "
                End If
                tempQry &= " ORDER BY ch_chart ASC, ch_yuhyung ASC, ch_ibymd ASC "
            Case Else
                Return False
        End Select

        dTable = My_SELECT(myCon, tempQry, WSREC.DBDir)
        If dTable.Rows.Count < 1 Then
            dTable = Nothing
            Return False
        End If

        cnt = dTable.Rows.Count
        For Each ntRow As DataRow In dTable.Rows
            Application.DoEvents()

            ndx += 1
            tmpChart = Trim(ntRow("ch_chart") & "")
            tmpIbymd = Trim(ntRow("ch_ibymd") & "")
            tmpYuhyung = Trim(ntRow("ch_yuhyung") & "")
            tmpSymd = Trim(ntRow("ymd") & "")
            tmpJabo = Trim(ntRow("ch_jabo") & "")
            tmpEtc3 = Trim(ntRow("ch_etc7") & "")
            tmpJabo2 = ""
            ' ch_etc5 is read only when jabo is "3"; otherwise Jabo2 stays empty.
            If Trim(tmpJabo) = "3" Then
                tmpJabo2 = Trim(ntRow("ch_etc5") & "")
            End If

            jinryoIbwonStart(tmpChart, tmpIbymd, tmpYuhyung, tmpSymd, tmpJabo, tmpEtc3, tmpJabo2)

            ' Same percent as the outpatient pass, by segments done.
            barMain.Value = (ndx / cnt) * 100
            barMain.Text = barMain.Value & " %"
        Next
        dTable = Nothing

        Return True
    End Function
    ''' <summary>
    ''' One stay segment of the inpatient pass. 퇴원기준 (statType "2") takes the whole segment, from
    ''' Symd (its start) to its end. 진료기준 and 재원기준 take only its part inside the search range;
    ''' 재원기준 passes the admission date and takes every segment of the stay with this type. The
    ''' patient, the stay's doctor and bed on the first day, then the account as for an outpatient.
    ''' Jabo, Etc3 and Jabo2 enter no figure of this report.
    ''' </summary>
    Private Sub jinryoIbwonStart(ByVal Chart As String, ByVal Ibymd As String, ByVal Yuhyung As String, ByVal Symd As String, ByVal Jabo As String, ByVal Etc3 As String, ByVal Jabo2 As String)
        Dim wjR As New wjtRecord
        Dim itR As New ittRecord
        Dim dT As DataTable
        Dim fromYmd, toYmd As String

        ' The end is "" while a matching segment is still open.
        dT = paramSelect(" SELECT IF(SUM(ch_endymd = '') > 0, '', MAX(ch_endymd)) AS endymd FROM `" & WSREC.DBDir & "`.ich " _
                         & " WHERE ch_saup = @saup AND ch_chart = @chart AND ch_ibymd = @ibymd AND ch_yuhyung = @yuhyung " _
                         & " AND ( @type = '4' OR ch_startymd = @symd ) ",
                         "@saup", SelectedRecord.Saup, "@chart", Chart, "@ibymd", Ibymd, "@yuhyung", Yuhyung, "@type", Trim(SelectedRecord.statType), "@symd", Symd)
        ' fromYmd starts at the row's date: the segment start, or the admission date for type "4".
        fromYmd = Symd
        toYmd = ""
        ' With no matching row the end stays "" and is treated below as an open segment.
        If dT.Rows.Count > 0 Then toYmd = Trim(dT.Rows(0).Item("endymd") & "")

        ' Types other than "2" are clipped to the search range; e.g. a segment 20240120-20240315
        ' searched for 20240201-20240229 gives 20240201 to 20240229. Type "2" keeps its own dates
        ' and uses Eymd only when the end is empty.
        If Trim(SelectedRecord.statType) <> "2" Then
            If fromYmd < SelectedRecord.Symd Then fromYmd = SelectedRecord.Symd
            If toYmd = "" Or toYmd > SelectedRecord.Eymd Then toYmd = SelectedRecord.Eymd
        ElseIf toYmd = "" Then
            toYmd = SelectedRecord.Eymd
        End If

        Dim xx As Object = DllReflection("cspCalculate.dll", "clsCalculate")
        ' No patient for the chart on fromYmd: the segment is left out.
        If xx.injukReadFromChart(wjR, Chart, Yuhyung, fromYmd) = False Then Exit Sub
        xx = Nothing

        itR.Initialize()
        itR.Ibymd = Ibymd
        ' bshJinchalSeek is given fromYmd, the first day actually counted, not the admission date.
        itR.Jinchal = bshJinchalSeek(myCon, Chart, Ibymd, fromYmd, itR.Bscode)

        statStart(SelectedRecord.Saup, "1", Chart, Yuhyung, fromYmd, toYmd, wjR, itR)
    End Sub
    ''' <summary>
    ''' Runs a SELECT on myCon with @name/value pairs as its parameters. The tables in sql name
    ''' their database.
    ''' </summary>
    Private Function paramSelect(ByVal sql As String, ByVal ParamArray nameValues() As Object) As DataTable
        Dim dT As New DataTable
        Using cmd As New MySqlCommand(sql, myCon)
            ' Arguments are read as name then value; a trailing name with no value is left out.
            ' With 14 arguments ix runs 0, 2 … 12, giving 7 parameters; with none the loop does
            ' not run.
            For ix As Integer = 0 To UBound(nameValues) - 1 Step 2
                ' A parameter name may appear several times in the SQL text; it is added once and
                ' serves every place it appears.
                cmd.Parameters.AddWithValue(CStr(nameValues(ix)), nameValues(ix + 1))
            Next
            Using dA As New MySqlDataAdapter(cmd)
                dA.Fill(dT)
            End Using
        End Using
        Return dT
    End Function
    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal; Nothing becomes "" so the built
    ''' query always gets a string.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
End Class
End Namespace
