' Builds a per-facility patient statistics list for the form. WeDataAdd walks monthly visit tables
' named "jr" plus year and month over a date range, counts distinct visit days per chart and type,
' and merges the counts into the work table named by SisulTbl. ListDisplay later reads that table
' back and fills sprList with one row per patient, a subtotal row per facility code and a final
' grand total. Both methods drive the shared cBar progress bar and read chkMisu, so WeDataAdd must
' fill SisulTbl before ListDisplay can show anything. ListDisplay builds GihoList only while
' ListAddChecked is False and sets that flag at its end.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Namespace lanraLio
Partial Public Class frmTongCenter
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Turns Nothing into an empty string, so a quoted literal becomes '' instead of failing. Other
    ''' values go through MySqlHelper.EscapeString, so quotes inside a value cannot close the SQL
    ''' literal it is placed in.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Fills SisulTbl for one business unit over Symd..Eymd (yyyyMMdd strings). It runs one query
    ''' per month and inserts or adds to one work row per chart, type and facility code. The result
    ''' is True when at least one month's query returned a row.
    ''' </summary>
    Private Function WeDataAdd(Saup As String, Symd As String, Eymd As String, Weibgu As String, sSisulKiho As String) As Boolean

        Dim ds As New DataTable, ds2 As New DataTable, ds3 As New DataTable, AqSql As String

        Dim Dat_Ymd As String = "", ToJinymd, ToJinIpymd, ToJinTeymd As String

        Dim dRow As Long = 0, dpRow As Long = 0

        Dim ijaID As String, ijaSexi As String, ijaNai As String, sToIpymd As String, sToTeymd As String

        Dim ijaJumin As String, ijaSuname As String, ijaJacode As String, ijaOkymdPt As String, ijaSugaExec As String

        Dim SisulObject As String, tbName As String = "", OKtbname As String

        Dim units As String, yyyy1 As String, yyyy2 As String

        Dim OkymdPt As String, ibymdPt As String, teymdPt As String

        Dim OkymdPt1 As String, ibymdPt1 As String, teymdPt1 As String

        Dim ijaSex As String, ijaNai1 As String

        Dim Spyymm As String, Epyymm As String

        Dim YYYY As Integer, mm As Integer

        Dim ijaSql As String, SisulGiho As String

        Dim iCheck As Boolean, ToCheck As Boolean

        Dim preWeibgu As String, gubun1 As String, ilsu As Integer

        Dim SisulKey As String, SisulTable As String, SisulMyung As String, SisulJuso As String

        Dim Misudb As String, ibTable As String, SisulOccur As Boolean, misu As Double

        Dim tmpYmd As String, OkYmd1 As String, OkYmd2 As String, OkYmd3 As String, Misukumak As String = ""

        Dim OkChk1 As Boolean, ChartTe As Boolean, DataAddSql As String

        Dim DataConditions As Boolean, MisuPlusMinus As Boolean

        Dim Misusum As Double, OKSql As String

        Dim SgMisubunstr As String, SgMisuOkymnstr As String, Mstr As String

        Dim SgMisutoJinrjymdstr As String, SgMisubunNostr As String, GongdandbJin As String

        Dim ijaJinIpymd As String = "", sToJinTeymd As String = ""

        Dim SgSaupgu As String, SgSaupgu1 As String, dbgu As String

        WeDataAdd = False

        ' kSetup11 = "Y" selects the hjinryo schema and the MisDir-based location; any other value
        ' selects jinryo and JinryoDir. The same pair is passed to TableExist and My_SELECT.
        dbgu = pelnodexModCommon.modCommon.WKSREC(Saup).kSetup11

        If dbgu = "Y" Then '여기는 의사진료
            SgSaupgu = "hjinryo"
            SgSaupgu1 = pelnodexModCommon.modCommon.WSREC.MisDir & Saup
        Else
            SgSaupgu = "jinryo"
            SgSaupgu1 = pelnodexModCommon.modCommon.WSREC.JinryoDir & Saup
        End If

        ijaJacode = Trim(WSREC.DBDir) & ".wj"

        GongdandbJin = Trim(WSREC.DBDir) & ".bh"

        iCheck = False

        ToJinymd = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")

        ' Spyymm is the current yyyyMM cursor. Its string comparison with Left(Eymd, 6) works
        ' because both are always six zero-padded digits, and if Symd is later than Eymd the loop
        ' never runs.
        Spyymm = Strings.Left(Symd, 6)

        Do While Trim(Spyymm) <= Strings.Left(Eymd, 6)

            YYYY = Strings.Left(Spyymm, 4)
            mm = Mid(Spyymm, 5, 2)

            ' Clips each month to the range. For Symd 20240115 and Eymd 20240310, January runs
            ' from 20240115 to the day NalsuGaesan2 gives, February runs from 20240201 to its own
            ' month end, and March runs from 20240301 to 20240310.
            If Trim(Spyymm) = Strings.Left(Symd, 6) Then
                ToJinIpymd = Trim(Symd)
                If Trim(Spyymm) = Strings.Left(Eymd, 6) Then
                    ToJinTeymd = Trim(Eymd)
                Else
                    ToJinTeymd = Trim(Spyymm) & NalsuGaesan2(Strings.Left(Spyymm, 4), Mid(Spyymm, 5, 2))
                End If
            ElseIf Trim(Spyymm) = Strings.Left(Eymd, 6) Then '종료년월과 일치
                ToJinIpymd = Trim(Spyymm) & "01"
                ToJinTeymd = Trim(Eymd)
            Else
                ToJinIpymd = Trim(Spyymm) & "01"
                ToJinTeymd = Trim(Spyymm) & NalsuGaesan2(Strings.Left(Spyymm, 4), Mid(Spyymm, 5, 2))
            End If

            tbName = "jr" & Trim(Spyymm)

            ' A month with no jr table is skipped through NextMonth, so the cursor still advances
            ' and the loop ends.
            If TableExist(myCon, SgSaupgu, SgSaupgu1, tbName, False) = False Then GoTo NextMonth

            dRow = 0

            ijaSql = ""
            ' Groups by chart and type, and ilsu counts distinct jr_ymd values, so several records
            ' on the same day count as one day. The joins require a matching wj row and a bh row
            ' with the same type and a non-empty bh_okymd.
            ijaSql = ijaSql & vbLf & "SELECT jr_chart, jr_yuhyung, wj_suname, " & pelnodexModCommon.modCommon.Decryptsql("wj_jumin", "wj_jumin") & ", bh_okymd, wj_enctype, IFNULL(COUNT(DISTINCT jr_ymd), 0) AS ilsu "
            ijaSql = ijaSql & vbLf & "FROM " & tbName & ", " & ijaJacode & ", " & GongdandbJin & " "
            ijaSql = ijaSql & vbLf & "WHERE jr_chart = wj_chart "
            ijaSql = ijaSql & vbLf & "  AND wj_chart = bh_chart "
            ijaSql = ijaSql & vbLf & "  AND jr_yuhyung = bh_yuhyung "
            ijaSql = ijaSql & vbLf & "  AND jr_saup = '" & EscapeSql(Saup) & "' "
            ijaSql = ijaSql & vbLf & "  AND jr_weibgu = '2' "
            ijaSql = ijaSql & vbLf & "  AND bh_yuhyung <> '07' "
            ijaSql = ijaSql & vbLf & "  AND bh_yuhyung <> '08' "
            ' Days are compared as two-character strings taken from positions 7-8 of the clipped
            ' dates. This matches numeric order only while jr_dd is stored zero-padded.
            ijaSql = ijaSql & vbLf & "  AND jr_dd >= '" & EscapeSql(Mid(ToJinIpymd, 7, 2)) & "' "
            ijaSql = ijaSql & vbLf & "  AND jr_dd <= '" & EscapeSql(Mid(ToJinTeymd, 7, 2)) & "' "
            ' bh_chymd is bounded by the end of the whole range, not by the end of the current
            ' month.
            ijaSql = ijaSql & vbLf & "  AND bh_chymd <= '" & EscapeSql(Eymd) & "' "
            ijaSql = ijaSql & vbLf & "  AND bh_okymd <> '' "
            ijaSql = ijaSql & vbLf & "  AND jr_dc <> '1' "
            ijaSql = ijaSql & vbLf & "GROUP BY jr_chart , jr_yuhyung "
            ijaSql = ijaSql & vbLf & "ORDER BY jr_chart ASC, bh_yuhyung ASC "

            ds = pelnodexModCommon.modCommon.My_SELECT(myCon, ijaSql, SgSaupgu1)

            With ds

                If .Rows.Count > 0 Then

                    ' dRow is at least 1 inside this branch, so the progress division below cannot
                    ' divide by zero.
                    dRow = ds.Rows.Count
                    dpRow = 0

                    For Each dr As DataRow In ds.Rows

                        Application.DoEvents()

                        iCheck = True

                        ijaID = Trim(dr("jr_chart") & "")
                        ijaSugaExec = Trim(dr("jr_yuhyung") & "")
                        ' These two dates are reset to empty for every row, and that empty value
                        ' is part of the key used to find and write the work row.
                        ibymdPt = ""
                        teymdPt = ""
                        ijaSuname = Trim(dr("wj_suname") & "")
                        ijaJumin = pelnodexModCommon.modCommon.DecryptValue(Trim(dr("wj_jumin") & ""), Trim(dr("wj_enctype") & ""))
                        ' Sex and age are taken at Eymd, the end of the whole range, so every
                        ' month gives the same values for a patient.
                        juminSex(ijaJumin, Eymd, ijaSex, ijaNai1)
                        ijaOkymdPt = Trim(dr("bh_okymd") & "")
                        ilsu = dr("ilsu")

                        ' bh_okymd is used both as the key for SisulCheck, which supplies the
                        ' facility name, address and code written below, and as sl_sisulkiho.
                        SisulCheck(ijaOkymdPt, SisulMyung, SisulJuso, SisulGiho)

                        misu = 0

                        ' With the unpaid option off, misu stays 0 and 0 is stored.
                        If chkMisu.Checked = True Then
                            misu = misuTotalSeek(ijaID, Eymd)
                        End If

                        ' Looks for an existing work row with the same chart, type, empty
                        ' admission date and facility code, for example one written in an earlier
                        ' month.
                        ijaSql = ""
                        ijaSql = ijaSql & vbLf & "SELECT * "
                        ijaSql = ijaSql & vbLf & "FROM " & SisulTbl
                        ijaSql = ijaSql & vbLf & "WHERE sl_chart = '" & EscapeSql(ijaID) & "' "
                        ijaSql = ijaSql & vbLf & "  AND sl_yuhyung = '" & EscapeSql(ijaSugaExec) & "' "
                        ijaSql = ijaSql & vbLf & "  AND sl_ibymd = '" & EscapeSql(ibymdPt) & "' "
                        ijaSql = ijaSql & vbLf & "  AND sl_sisulkiho = '" & EscapeSql(ijaOkymdPt) & "' "

                        ds2 = pelnodexModCommon.modCommon.My_SELECT(myCon, ijaSql, "test")

                        ' The first month a key appears inserts the row. Later months only add
                        ' days: 3 days in January and 2 in February leave sl_ilsu = 5. The misu
                        ' stored at insert is never changed by the UPDATE.
                        If ds2.Rows.Count = 0 Then

                            DataAddSql = ""
                            ' VALUES is positional, so the 13 values must follow the column order
                            ' of SisulTbl. ilsu and misu are appended unquoted as numbers.
                            DataAddSql = DataAddSql & vbLf & "REPLACE INTO " & SisulTbl
                            DataAddSql = DataAddSql & vbLf & "VALUES ( "
                            DataAddSql = DataAddSql & vbLf & "     '" & EscapeSql(ijaID) & "', '" & EscapeSql(ijaSugaExec) & "', '" & EscapeSql(ibymdPt) & "', '" & EscapeSql(teymdPt) & "', '" & EscapeSql(ijaOkymdPt) & "', '" & EscapeSql(SisulMyung) & "', '" & EscapeSql(SisulJuso) & "'"
                            DataAddSql = DataAddSql & vbLf & "   , '" & EscapeSql(ijaSuname) & "', '" & EscapeSql(ijaSex) & "', '" & EscapeSql(ijaNai1) & "'  , '" & EscapeSql(SisulGiho) & "', " & ilsu & ", " & misu & " ) "

                            My_EXECUTE(myCon, DataAddSql, "test")

                        Else

                            DataAddSql = " UPDATE " & SisulTbl & " SET"
                            DataAddSql = DataAddSql & vbLf & " sl_ilsu = sl_ilsu + " & ilsu & " "
                            DataAddSql = DataAddSql & vbLf & " WHERE sl_chart = '" & EscapeSql(ijaID) & "' "
                            DataAddSql = DataAddSql & vbLf & " AND sl_yuhyung = '" & EscapeSql(ijaSugaExec) & "' "
                            DataAddSql = DataAddSql & vbLf & " AND sl_ibymd = '" & EscapeSql(ibymdPt) & "' "
                            DataAddSql = DataAddSql & vbLf & " AND sl_sisulkiho = '" & EscapeSql(ijaOkymdPt) & "' "

                            My_EXECUTE(myCon, DataAddSql, "test")

                        End If

                        ds2 = Nothing

                        dpRow = dpRow + 1

                        ' Progress is measured within the current month's rows, so the bar
                        ' restarts at each month.
                        cBar.Value = CLng(dpRow / dRow * 100)
                        cBar.ProgressText = CLng(dpRow / dRow * 100) & "%"

                    Next

                End If

                ds = Nothing

            End With

NextMonth:

            ' Advances the cursor with year rollover: 202412 becomes 202501, re-padded by Format
            ' so the loop comparison stays valid.
            mm = mm + 1

            If mm > 12 Then
                YYYY = YYYY + 1
                mm = 1
            End If

            Spyymm = Format(YYYY, "0000") & Format(mm, "00")

        Loop

        WeDataAdd = (iCheck Or MisuPlusMinus)

    End Function

    ''' <summary>
    ''' Derives sex and age from the ID number for WeDataAdd. Sex and Nai are outputs, and Ymd is
    ''' the reference date for the age.
    ''' </summary>
    Private Sub juminSex(ByRef Jumin As String, ByRef Ymd As String, ByRef Sex As String, ByRef Nai As String)

        ' The 7th character decides: 1, 3, 5, 7 or 9 gives "M", and anything else, including an
        ' empty or short value, gives "F".
        Sex = Mid(Jumin, 7, 1)

        Select Case Trim(Sex)
            Case "1", "3", "5", "7", "9"
                Sex = "M"
            Case Else
                Sex = "F"
        End Select

        ' Keeps at most three characters of NaiGaesan's result. One leading zero is stripped, so
        ' "045" becomes "45". Other values pass through Val, so "102" stays "102".
        Nai = Strings.Left(pelnodexModCommon.modCommon.NaiGaesan(Ymd, Jumin), 3)

        If Strings.Left(Nai, 1) = 0 Then
            Nai = Mid(Nai, 2)
        Else
            Nai = Val(Nai)
        End If

    End Sub

    ''' <summary>
    ''' Renders SisulTbl into sprList, optionally limited to one facility code. Rows are ordered by
    ''' facility so the loop can detect each change of facility code and close the previous group
    ''' with a subtotal row.
    ''' </summary>
    Private Sub ListDisplay(ByVal sSisulKiho As String)

        Dim ds As New DataTable, qrySql As String
        Dim rowCnt As Integer = 0, spRowCnt As Integer = 0, rowSum As Integer = 0
        Dim SisulGiho As String = "", SisulMyung As String = "", SisulJuso As String = ""
        Dim ID As String = "", SugaExec As String = "", ibymd As String = "", teymd As String = ""
        Dim suname As String = "", sex As String = "", nai As String = "", fromDate As String = ""
        Dim toDate As String = "", gubun1 As String = ""
        Dim rowChartSum As Integer = 0, rowSisulSum As Integer = 0, gigwan As Integer = 0, SisulJuma As Integer = 0
        Dim preSisulKiho As String = "", preSisulMyeong As String = ""
        Dim totalIlsu As Integer = 0, totalSiKmcCount As Integer = 0, Ilsu As Integer = 0, TotMisusum As Double = 0

        Dim totalChartSum As Integer = 0
        Dim totalMisusum As Double = 0
        Dim ChartMisusum As Double = 0
        Dim sisulMisusum As Double = 0

        ' With the unpaid option on, rows are grouped per facility and chart, so each chart
        ' appears once with its days summed across types and one sl_misukumak value for the group.
        ' Otherwise every work row is listed.
        If chkMisu.Checked = True Then
            qrySql = " SELECT sl_chart, sl_yuhyung, sl_ibymd, sl_teymd, sl_sisulkiho, sl_sisulmyung, sl_sisuljuso, sl_suname, sl_sex, sl_nai, SUM(sl_ilsu) AS sl_ilsu, sl_misukumak FROM " & SisulTbl & " "
        Else
            qrySql = " SELECT sl_chart, sl_yuhyung, sl_ibymd, sl_teymd, sl_sisulkiho, sl_sisulmyung, sl_sisuljuso, sl_suname, sl_sex, sl_nai, sl_ilsu, sl_misukumak FROM " & SisulTbl & " "
        End If

        qrySql = qrySql & vbLf & " WHERE sl_chart <> '' "

        If Trim(sSisulKiho) <> "" Then
            qrySql = qrySql & vbLf & " AND sl_sisulkiho = '" & EscapeSql(sSisulKiho) & "' "
        End If

        ' The two radio options filter on sl_etc1 = '0' or '1'. With neither checked, both kinds
        ' are listed.
        If Opt_Inga.Checked = True Then
            qrySql = qrySql & vbLf & " AND sl_etc1 =  '0' "
        ElseIf Opt_BiInga.Checked = True Then
            qrySql = qrySql & vbLf & " AND sl_etc1 = '1' "
        End If

        If chkMisu.Checked = True Then
            qrySql = qrySql & vbLf & " GROUP BY sl_sisulkiho ASC, sl_chart ASC "
            qrySql = qrySql & vbLf & " ORDER BY sl_sisulkiho ASC, sl_chart ASC, sl_yuhyung ASC "
        Else
            qrySql = qrySql & vbLf & " ORDER BY sl_sisulkiho ASC, sl_chart ASC, sl_yuhyung ASC "
        End If

        ds = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, qrySql, "test")

        If ds.Rows.Count > 0 Then

            TongVisibleEnable(True)

            ' Clears the sheet and seeds one empty row. The loop always writes into the row at
            ' spRowCnt and appends the next one afterwards.
            sprList.Sheets(0).RowCount = 0

            rowCnt = ds.Rows.Count
            rowChartSum = 0
            rowSisulSum = 0
            spRowCnt = 0

            sprList.Sheets(0).AddRows(spRowCnt, 1)

            For Each dr As DataRow In ds.Rows

                ID = Trim(dr("sl_chart") & "")
                SugaExec = Trim(dr("sl_yuhyung") & "")
                fromDate = Trim(dr("sl_ibymd") & "")
                toDate = Trim(dr("sl_teymd") & "")
                SisulGiho = Trim(dr("sl_sisulkiho") & "")
                SisulMyung = Trim(dr("sl_sisulmyung") & "")
                SisulJuso = Trim(dr("sl_sisuljuso") & "")
                suname = Trim(dr("sl_suname") & "")
                sex = Trim(dr("sl_sex") & "")
                nai = Trim(dr("sl_nai") & "")

                ' A non-empty admission date marks the row as inpatient (입원); otherwise it is
                ' outpatient (외래).
                If fromDate <> "" Then
                    gubun1 = "입원"
                Else
                    gubun1 = "외래"
                End If

                Ilsu = dr("sl_ilsu")
                ChartMisusum = dr("sl_misukumak")

                With sprList.ActiveSheet

                    ' A new facility code closes the previous group first. preSisulKiho is empty
                    ' only before the first row, so no subtotal precedes the first group.
                    If Trim(preSisulKiho) <> Trim(SisulGiho) Then

                        If Trim(preSisulKiho) <> "" Then

                            ' Inserts the subtotal row at spRowCnt. This pushes the already-added
                            ' empty row down, and that row receives the new group's first patient
                            ' after spRowCnt advances.
                            sprList.Sheets(0).AddRows(spRowCnt, 1)

                            ' Merges columns 0-1 and 4-10 of the total row so the label has room.
                            .AddSpanCell(spRowCnt, 0, 1, 2)
                            .AddSpanCell(spRowCnt, 4, 1, 7)

                            .CellX(spRowCnt, "시설주소").Font = New Font("굴림", 9, FontStyle.Bold)
                            .CellX(spRowCnt, "차트번호").Font = New Font("굴림", 9, FontStyle.Bold)

                            .CellX(spRowCnt, "시설주소").Value = preSisulMyeong & " 계 =====================> "
                            .CellX(spRowCnt, "차트번호").Value = Format(rowChartSum, "#,##0")
                            .CellX(spRowCnt, "일수").Value = Format(totalIlsu, "#,##0")

                            If chkMisu.Checked = True Then
                                .CellX(spRowCnt, "미수금액").Value = Format(totalMisusum, "#,##0")
                            End If

                            ' Shades the row from the facility-code column through the
                            ' unpaid-amount column, or through the days column when amounts are
                            ' hidden.
                            .CellX(spRowCnt, "시설기호", spRowCnt, If(chkMisu.Checked, "미수금액", "일수")).BackColor = Color.FromArgb(254, 253, 218)

                            spRowCnt = spRowCnt + 1

                            ' GihoList gets one FacilityCount per facility, with its row count,
                            ' only on the first display, because ListAddChecked is set to True at
                            ' the end.
                            If ListAddChecked = False Then
                                GihoList.Add(New FacilityCount(preSisulKiho, preSisulMyeong, rowChartSum))
                            End If

                        End If

                        .CellX(spRowCnt, "시설기호").Value = Trim(SisulGiho)
                        .CellX(spRowCnt, "명칭").Value = Trim(SisulMyung)
                        .CellX(spRowCnt, "시설주소").Value = Trim(SisulJuso)

                        preSisulKiho = Trim(SisulGiho)
                        preSisulMyeong = Trim(SisulMyung)

                        ' Per-facility counters restart here, while rowSisulSum, totalChartSum and
                        ' sisulMisusum keep running for the grand total.
                        rowChartSum = 0

                        totalIlsu = 0
                        totalMisusum = 0

                    Else

                        ' Facility code, name and address are printed on the first row of each
                        ' group. They are repeated on later rows only when chkDuplicate is
                        ' checked.
                        If chkDuplicate.Checked = True Then
                            .CellX(spRowCnt, "시설기호").Value = Trim(SisulGiho)
                            .CellX(spRowCnt, "명칭").Value = Trim(SisulMyung)
                            .CellX(spRowCnt, "시설주소").Value = Trim(SisulJuso)
                        End If

                    End If

                    .CellX(spRowCnt, "차트번호").Value = Trim(ID)
                    .CellX(spRowCnt, "수진자명").Value = Trim(suname)
                    .CellX(spRowCnt, "유형").Value = Trim(SugaExec)
                    .CellX(spRowCnt, "성").Value = Trim(sex)
                    .CellX(spRowCnt, "나이").Value = Trim(nai)

                    .CellX(spRowCnt, "입원일자").Value = Dtrim(fromDate)
                    .CellX(spRowCnt, "퇴원일자").Value = Dtrim(toDate)
                    .CellX(spRowCnt, "입원/외래").Value = Trim(gubun1)

                    .CellX(spRowCnt, "일수").Value = Format(Ilsu, "#,##0")

                    If chkMisu.Checked = True Then
                        .CellX(spRowCnt, "미수금액").Value = Format(ChartMisusum, "#,##0")
                    End If

                    ' rowChartSum and rowSisulSum count listed rows, not distinct patients.
                    ' totalChartSum accumulates days despite its name.
                    rowChartSum = rowChartSum + 1
                    rowSisulSum = rowSisulSum + 1

                    totalIlsu = totalIlsu + Ilsu
                    totalChartSum = totalChartSum + Ilsu
                    totalMisusum = totalMisusum + ChartMisusum
                    sisulMisusum = sisulMisusum + ChartMisusum

                    rowSum = rowSum + 1
                    spRowCnt = spRowCnt + 1

                    ' Appends the empty row that the next record, or a closing total row, will
                    ' use.
                    sprList.Sheets(0).AddRows(spRowCnt, 1)

                    cBar.Value = CLng(rowSum / rowCnt * 100)
                    cBar.ProgressText = CLng(rowSum / rowCnt * 100) & "%"

                End With

            Next

            With sprList.Sheets(0)

                ' The last group is never closed inside the loop, so its subtotal is written here.
                ' The current SisulGiho and SisulMyung still belong to that group.
                If rowChartSum > 0 Then

                    .AddSpanCell(spRowCnt, 0, 1, 2)
                    .AddSpanCell(spRowCnt, 4, 1, 7)

                    .CellX(spRowCnt, "시설주소").Font = New Font("굴림", 9, FontStyle.Bold)
                    .CellX(spRowCnt, "차트번호").Font = New Font("굴림", 9, FontStyle.Bold)

                    .CellX(spRowCnt, "시설주소").Value = preSisulMyeong & " 계 =====================> "
                    .CellX(spRowCnt, "차트번호").Value = Format(rowChartSum, "###,###,##0")
                    .CellX(spRowCnt, "일수").Value = Format(totalIlsu, "#,##0")

                    If chkMisu.Checked = True Then
                        .CellX(spRowCnt, "미수금액").Value = Format(totalMisusum, "#,##0")
                    End If

                    .CellX(spRowCnt, "시설기호", spRowCnt, If(chkMisu.Checked, "미수금액", "일수")).BackColor = Color.FromArgb(254, 253, 218)

                    spRowCnt = spRowCnt + 1

                    sprList.Sheets(0).AddRows(spRowCnt, 1)

                    If ListAddChecked = False Then
                        GihoList.Add(New FacilityCount(SisulGiho, SisulMyung, rowChartSum))
                    End If

                End If

                ' Marks that a search has produced a list.
                mSearchChecked = True

                ' The grand total row uses the running totals of all rows and is drawn in white on
                ' dark red to stand apart from the pale facility subtotals.
                If rowSisulSum > 0 Then

                    .AddSpanCell(spRowCnt, 0, 1, 2)
                    .AddSpanCell(spRowCnt, 4, 1, 7)

                    .CellX(spRowCnt, "시설주소").Font = New Font("굴림", 9, FontStyle.Bold)
                    .CellX(spRowCnt, "차트번호").Font = New Font("굴림", 9, FontStyle.Bold)

                    .CellX(spRowCnt, "시설주소").Value = " 총 합 계 ===========================>"
                    .CellX(spRowCnt, "차트번호").Value = Format(rowSisulSum, "###,###,##0")
                    .CellX(spRowCnt, "일수").Value = Format(totalChartSum, "#,##0")
                    If chkMisu.Checked = True Then
                        .CellX(spRowCnt, "미수금액").Value = Format(sisulMisusum, "#,##0")
                    End If

                    .CellX(spRowCnt, "시설기호", spRowCnt, If(chkMisu.Checked, "미수금액", "일수")).BackColor = Color.FromArgb(64, 0, 0)
                    .CellX(spRowCnt, "시설기호", spRowCnt, If(chkMisu.Checked, "미수금액", "일수")).ForeColor = Color.White

                End If

            End With

        Else

            ' An empty result leaves the sheet untouched and only calls TongVisibleEnable(False).
            TongVisibleEnable(False)

        End If


        ds = Nothing

        ' Set after every call, including empty results, so later calls never add to GihoList
        ' again.
        ListAddChecked = True

    End Sub

    ''' <summary>
    ''' Configures an extended print dialog with the form's printsetting, then calls TCPshow(True,
    ''' False).
    ''' </summary>
    Public Sub mPrint()

        Dim Prdlg As New PrintDialog()
        Dim Printsft As Integer = 1

        Dim printRows As Integer = 0


        Prdlg.UseEXDialog = True

        printRows = sprList.Sheets(0).RowCount - 1

        Prdlg.PrinterSettings = printsetting

        TCPshow(True, False)

    End Sub
End Class
End Namespace
