' Fills a temporary statistics table with one row per claim record for one site, inpatient or
' outpatient type, payer type and period. tmpDataAdd reads claim rows joined to their subject code
' and subject name. For each row it picks a doctor code, a diagnosis code and their display names,
' then writes the row into tmpTable with REPLACE INTO. jinchalMyungSeekFromStat turns a doctor
' code into a name valid for a date range, and FirstNaewon finds the first visit day in a per-day
' string. SqlStr escapes each text value placed between quotes. The form-level fields myCon,
' tmpTable, WSREC, WKSREC and cBar are shared by all of this.
Imports cspModCommon.clsCalcModule
Imports cspModCommon.modCommon

Namespace lanraLio
Partial Public Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds the period's claim and subject table names from Sde, dbGubun, Chasu and Ym. A
    ''' tYuhyung of "99" means every payer type and "04" means types up to 04. A coronaIndex of "1"
    ''' keeps only the gi_etc20 codes listed below. Each result row is executed as its own REPLACE
    ''' statement, and the progress bar is advanced after each one.
    ''' </summary>
    Private Sub tmpDataAdd(ByVal Saup As String, ByVal WeibGu As String, ByVal tYuhyung As String, ByVal Sde As String, ByVal dbGubun As String, ByVal Chasu As String, ByVal Ym As String, Optional ByVal coronaIndex As String = "0")
        Dim nRow As Long = 0
        Dim nRead As Long = 0
        Dim ConBun As String = ""
        Dim Gubun As String
        Dim IChart As String
        Dim TableNo As String
        Dim Query As String
        Dim myTable As New DataTable
        Dim myTable2 As New DataTable
        Dim iCardTable As String = ""
        Dim iJinryoTable As String = ""
        Dim iJinryoDB As String
        Dim n As Long
        Dim DY As String
        Dim iJinchal As String
        Dim kWeek As String = ""
        Dim kSection As String = ""
        Dim kChart As String = ""
        Dim kYuhyung As String = ""
        Dim kInymd As String = ""
        Dim kGubun As String = ""
        Dim kDup As Integer = 0
        Dim kNaewonil As String = ""
        Dim kIbymd As String = ""
        Dim kChymd As String = ""
        Dim kTeymd As String = ""
        Dim kChong As String = ""
        Dim kChung As String = ""
        Dim kBon As String = ""
        Dim kGigi As String = ""
        Dim kJangki As String = ""
        Dim kJiwon As String = ""
        Dim kDrugmargin As String = ""
        Dim kSchong As String = ""
        Dim kChongkumak As String = ""
        Dim kBhchongkumak As String = ""
        Dim kACHong As String = ""
        Dim kBCHong As String = ""
        Dim kPBChungkumak As String = ""
        Dim kJinchal As String = ""
        Dim kNegAmt As Long = 0
        Dim I, j As Long
        Dim kJyContent As String = ""
        Dim kUpche As String = ""
        Dim kBunhu As String = ""
        Dim kJinryo As String = ""
        Dim kYoyangName As String = ""
        Dim kIbwonDate As String = ""
        Dim kChulwonDate As String = ""
        Dim kChojae As String = ""
        Dim kEtcAmt As String = ""
        Dim kSameChart As String = ""
        Dim kSuname As String = ""
        Dim kIlsu As String = ""
        Dim kJulNumb As String = ""
        Dim kJuksu As String = ""
        Dim kFirstNaewon As String = ""
        Dim kFirstIlsu As String = ""
        Dim kPrevJinchal As String = ""
        Dim kLastJinchal As String = ""
        Dim kNaewonPreJinchalYN As Boolean = False
        Dim kNaewonTableName As String = ""
        Dim kNumb As String = ""
        Dim kName As String = ""
        Dim kDoctor As String = ""
        Dim kDoctorName As String = ""
        Dim kJinryoType As String = ""
        Dim kWonchong As String = ""
        Dim kBonin As String = ""
        Dim kKwamok As String = ""
        Dim kKwamokName As String = ""
        Dim sQuery As String
        Dim TNaewonil As String = ""
        Dim kAckGubun As String = ""
        Dim kSangbyung As String = ""
        Dim kSangbyung1 As String = ""
        Dim kSangbyung2 As String = ""
        Dim kSangbyung3 As String = ""
        Dim kSangbyung4 As String = ""
        Dim ctlText As ComponentModel.IComponent
        Dim isHanbang90prcnt As Boolean = False
        Dim kVisitPath As String = ""
        Dim tsTrim As String

        ' CInt(Saup) indexes WKSREC, so Saup must be numeric. The flag picks the code table, the
        ' visit-record directory and the card database. The two branches test different WeibGu
        ' values, so a value other than "1" or "2" is treated as inpatient in the first branch and
        ' as outpatient in the second.
        Dim isHanbangSetup As Boolean = UCase(WKSREC(CInt(Saup)).kSetup11) = "Y"
        If isHanbangSetup Then
            iJinryoDB = "hkt"
            iJinryoTable = WSREC.MisDir & Saup
            If Trim(WeibGu) = "2" Then
                iCardTable = WSREC.Setup38 & Saup
                kWonchong = "외래"
            Else
                iCardTable = WSREC.Setup39 & Saup
                kWonchong = "입원"
            End If
        Else
            iJinryoDB = "kt"
            iJinryoTable = WSREC.JinryoDir & Saup
            If Trim(WeibGu) = "1" Then
                iCardTable = LCase(Trim(WSREC.DiskDir)) & Saup
                kWonchong = "입원"
            Else
                iCardTable = LCase(Trim(WSREC.GdiskDir)) & Saup
                kWonchong = "외래"
            End If
        End If

        ' REPLACE INTO has no column list, so the tuple built for each row must follow tmpTable's
        ' column order exactly. A later row with the same key overwrites an earlier one.
        ConBun = ConBun & vbLf & "REPLACE INTO " & tmpTable & " VALUES "

        ' For example, Sde "S", dbGubun "D", Chasu "C" and Ym "YM" give the tables giSDCYM (claim
        ' rows) and gsSDCYM (subject rows).
        Gubun = "gi" & Sde & dbGubun & Chasu & Ym
        TableNo = "gs" & Sde & dbGubun & Chasu & Ym

        ' This is only a default; it is recomputed for each row from that row's chosen date before
        ' it is used.
        If Trim(WSREC.Setup4) = "Y" Then kJinryoType = "cjr" & Ym Else kJinryoType = "jr" & Ym

        ' If either table is missing from the card database, the method returns without writing
        ' rows or moving the progress bar.
        If TableExist(myCon, "gumsaek", iCardTable, Gubun, False) = False Then Return
        If TableExist(myCon, "gumsaek", iCardTable, TableNo, False) = False Then Return

        Query = ""
        ' IFNULL yields 99 when no gs row matched. The join requires gs_dup = 1, so at most the
        ' first subject row of each claim is joined.
        Query = Query & vbLf & "SELECT gi_week, gi_section, gi_chart, gi_yuhyung, gi_inymd, gi_ackgubun, gi_dup, gi_naewonil, gi_ibymd, gi_chymd, gi_teymd, gi_chong, gi_chung, gi_bon, gi_jangkikum, gi_daebulkum, gi_ilsu, gi_bchung " & vbLf _
                      & "    , gi_jiwon, gi_drugmargin, gi_schong, gi_chongkumak, gi_bhbonkumak, gi_achong, gi_bchong, gi_achongkumak, gi_etc1, gi_suname, gi_pchongkumak, gi_pbonkumak, gi_pchungkumak, gi_pbchungkumak, gi_etc18 " & vbLf _
                      & "    , IFNULL(gs_kwamok , 99) as gs_kwamok " & vbLf _
                      & "    , kt_myung  "

        Query = Query & vbLf & "FROM " & Gubun & " "
        Query = Query & vbLf & " LEFT OUTER JOIN  " & TableNo & "  " & vbLf _
                & "  ON gs_saup = gi_saup AND gs_weibgu = gi_weibgu  AND gs_chart = gi_chart AND gs_yuhyung = gi_yuhyung AND gs_ackgubun =gi_ackgubun  AND gs_gidup = gi_dup  AND gs_dup = 1 "
        ' Subject names come from code rows whose kt_code starts with "16" and whose third and
        ' fourth characters equal the subject code.
        Query = Query & vbLf & " LEFT OUTER JOIN  " & WSREC.DBDir & "." & iJinryoDB & "  " & vbLf _
                & " ON  LEFT(kt_code, 2) = '16'  AND MID(kt_code, 3, 2) = gs_kwamok "
        Query = Query & vbLf & "WHERE gi_saup = '" & SqlStr(Saup) & "' "
        Query = Query & vbLf & "  AND gi_weibgu = '" & SqlStr(WeibGu) & "' "
        ' "04" selects every payer type up to 04, which matches the four types that share the
        ' insurance label below.
        If tYuhyung <> "99" Then
            If Trim(tYuhyung) = "04" Then
                Query = Query & vbLf & "  AND gi_yuhyung <= '" & SqlStr(tYuhyung) & "' "
            Else
                Query = Query & vbLf & "  AND gi_yuhyung = '" & SqlStr(tYuhyung) & "' "
            End If
        End If
        ' Inpatient and outpatient rows are filtered by different gi_etc20 code lists.
        If Trim(coronaIndex) = "1" Then
            If Trim(WeibGu) = "1" Then
                Query = Query & vbLf & "  AND gi_etc20 IN ( '110000', '110001', '110002', '110003', '110004', '110010', '110020' ) "
            Else
                Query = Query & vbLf & "  AND gi_etc20 IN ( '210000', '210021', '210031', '210032', '210033', '210034', '210041', '210042', '210051', '210061' ) "
            End If
        End If
        ' The sort by chart, payer type and dup fixes the order in which rows are written and
        ' counted for progress.
        Query = Query & vbLf & "ORDER BY gi_chart, gi_yuhyung, gi_dup "

        myTable = My_SELECT(myCon, Query, iCardTable)
        nRead = 0
        If myTable.Rows.Count > 0 Then
            nRow = myTable.Rows.Count
            For Each MyRow As DataRow In myTable.Rows
                ' DoEvents lets the form repaint the progress bar while the loop runs on the UI
                ' thread.
                Application.DoEvents()

                kWeek = Trim(MyRow("gi_week") & "")
                kSection = Trim(MyRow("gi_section") & "")
                kChart = Trim(MyRow("gi_chart") & "")
                kYuhyung = Trim(MyRow("gi_yuhyung") & "")
                kInymd = Trim(MyRow("gi_inymd") & "")
                kAckGubun = Trim(MyRow("gi_ackgubun") & "")
                kDup = MyRow("gi_dup")
                kNaewonil = Trim(MyRow("gi_naewonil") & "")
                kSuname = Trim(MyRow("gi_suname") & "")
                kIbymd = Trim(MyRow("gi_ibymd") & "")
                kChymd = Trim(MyRow("gi_chymd") & "")
                kTeymd = Trim(MyRow("gi_teymd") & "")

                ' Payer codes 01 to 04 share one label. kJyContent is declared outside the loop
                ' and is not reset, so a code not listed here keeps the label from the row before
                ' it.
                Select Case Trim(MyRow("gi_yuhyung") & "")
                    Case "01", "02", "03", "04"
                        kJyContent = "보    험"
                    Case "05"
                        kJyContent = "의료급여"
                    Case "06"
                        kJyContent = "일    반"
                    Case "07"
                        kJyContent = "자    보"
                    Case "08"
                        kJyContent = "산    재"
                    Case "09"
                        kJyContent = "보험100%"
                End Select
                kSangbyung4 = Trim(MyRow("gi_etc18") & "")
                kKwamok = Trim(MyRow("gs_kwamok") & "")
                ' Subject "00" is shown as 기타. Any other code takes the joined name, which is
                ' empty when the join found no code row (including the 99 fallback).
                If Trim(kKwamok) = "00" Then
                    kKwamokName = "기타"
                Else
                    kKwamokName = Trim(MyRow("kt_myung") & "")
                End If
                kVisitPath = Trim(MyRow("gi_etc1") & "")

                ' Only inpatient rows can take the first doctor lookup path. Visit paths 1, 3 and
                ' 5 take it when getHanbangFromIbwon matches the site setup flag. Paths 2 and 4
                ' never take it, and any other path, including empty, always does. Outpatient rows
                ' always use the visit-record query instead.
                isHanbang90prcnt = False
                If Trim(WeibGu) = "1" Then
                    Select Case Trim(kVisitPath)
                        Case "1", "3", "5"
                            isHanbang90prcnt = (getHanbangFromIbwon(kChart, kIbymd, kChymd) = isHanbangSetup)
                        Case "2", "4"
                            isHanbang90prcnt = False
                        Case Else
                            isHanbang90prcnt = True
                    End Select
                End If

                kJuksu = ""
                kSangbyung = ""
                kFirstNaewon = ""
                If isHanbang90prcnt = True Then
                    kSangbyung1 = ""
                    ' kSangbyung1 is cleared before the call, and its first three characters are
                    ' read below as the diagnosis code.
                    iJinchal = bshJinchalSeek(myCon, kChart, kIbymd, kChymd, kSangbyung1)
                    If Trim(iJinchal) = "" Then iJinchal = "00"
                Else
                    ' iCardTable is reused here as the date whose first six characters choose the
                    ' month's visit-record table. Inpatient rows with a visit path of "1" or above
                    ' (a string comparison, so empty is below "1") use the discharge date. Payer
                    ' 08, and outpatient rows with no week, use Ym plus the first visit day; for
                    ' example, FirstNaewon returning "03" gives Ym & "03". All other rows use
                    ' gi_inymd. The displayed start and end dates follow the same choice.
                    iCardTable = ""
                    If Trim(WeibGu) = "1" And Trim(kVisitPath) >= "1" Then
                        iCardTable = kChymd
                        kTeymd = kChymd
                    Else
                        If Trim(kYuhyung) = "08" Or (Trim(WeibGu) = "2" AndAlso Trim(kWeek) = "") Then
                            kFirstNaewon = FirstNaewon(kNaewonil)
                            kChymd = Ym & kFirstNaewon
                            kTeymd = kChymd
                            iCardTable = kChymd
                        Else
                            iCardTable = kInymd
                            kChymd = kInymd
                            kTeymd = kInymd
                        End If
                    End If
                    If Trim(WSREC.Setup4) = "Y" Then kJinryoType = "cjr" & Strings.Left(iCardTable, 6) Else kJinryoType = "jr" & Strings.Left(iCardTable, 6)

                    sQuery = ""
                    sQuery = sQuery & vbLf & "SELECT jr_jinchal FROM " & kJinryoType & " "
                    sQuery = sQuery & vbLf & "WHERE jr_saup = '" & SqlStr(Saup) & "' "
                    sQuery = sQuery & vbLf & " AND jr_weibgu = '" & SqlStr(WeibGu) & "' "
                    sQuery = sQuery & vbLf & " AND jr_chart = '" & SqlStr(kChart) & "' "
                    sQuery = sQuery & vbLf & " AND jr_yuhyung = '" & SqlStr(kYuhyung) & "' "
                    ' Outpatient rows are limited to the chosen day only when a first visit day
                    ' was found. Visit records with chojae 8 or E are excluded.
                    If Trim(WeibGu) = "2" Then
                        If Trim(kFirstNaewon) <> "" Then
                            sQuery = sQuery & vbLf & "  AND jr_ymd = '" & SqlStr(iCardTable) & "' "
                        End If
                        sQuery = sQuery & vbLf & " AND jr_chojae NOT IN ( '8', 'E' ) "
                    End If
                    ' Sorting by day in ascending order makes row 0 the earliest matching visit,
                    ' so that visit's doctor code is taken.
                    sQuery = sQuery & vbLf & " ORDER BY jr_dd ASC "

                    myTable2 = My_SELECT(myCon, sQuery, iJinryoTable)

                    If myTable2.Rows.Count = 0 Then
                        iJinchal = "00"
                    Else
                        iJinchal = Trim(myTable2.Rows(0)("jr_jinchal") & "")
                    End If
                    myTable2.Dispose()
                    myTable2 = Nothing
                    kSangbyung1 = ""
                    ' Inpatient visit path 4 calls the lookup only to fill kSangbyung1. Its
                    ' returned doctor code is discarded.
                    If Trim(WeibGu) = "1" And Trim(kVisitPath) = "4" Then
                        bshJinchalSeek(myCon, kChart, kIbymd, kChymd, kSangbyung1)
                    End If
                End If

                ' Only inpatient rows get a diagnosis. With no code, it is written as "000" with
                ' the label 미등록. Outpatient rows keep the empty values set at the top of the loop.
                If (Trim(WeibGu) = "1") Then
                    kJuksu = Strings.Left(kSangbyung1, 3)
                    If Trim(kJuksu) = "" Then
                        kJuksu = "000"
                        kSangbyung = "미등록"
                    Else
                        kSangbyung = bsBaseNameSeek("0", kJuksu)
                    End If
                End If
                ' When no doctor code was found, the claim's gi_etc18 value is used instead. A
                ' code with no doctor valid for the row's dates falls back to "00" and 기타.
                If Trim(iJinchal) = "00" AndAlso Trim(kSangbyung4) <> "" Then iJinchal = kSangbyung4
                If Trim(iJinchal) = "00" Then
                    kPrevJinchal = "기타"
                Else
                    kPrevJinchal = jinchalMyungSeekFromStat(iJinchal, kChymd, kTeymd)
                    If Trim(kPrevJinchal) = "" Then
                        iJinchal = "00"
                        kPrevJinchal = "기타"
                    End If
                End If

                ' Text values are escaped and quoted. Numeric columns from the claim row are
                ' concatenated as they come. The tuple order must match tmpTable's columns.
                kNumb = " ( '" & SqlStr(Ym) & "', '" & SqlStr(dbGubun) & "', '" & SqlStr(Chasu) & "', '" & SqlStr(kWeek) & "', '" & SqlStr(kSection) & "', '" & SqlStr(Saup) & "', '" & SqlStr(WeibGu) & "', '" & SqlStr(Trim(MyRow("gi_chart") & "")) & "', "
                kNumb = kNumb & vbLf & " '" & SqlStr(Trim(MyRow("gi_yuhyung") & "")) & "', '" & SqlStr(kAckGubun) & "', '" & SqlStr(kInymd) & "', " & kDup & ", '" & SqlStr(kWonchong) & "', '" & SqlStr(kJyContent) & "', "
                kNumb = kNumb & vbLf & " '" & SqlStr(kKwamok) & "', '" & SqlStr(iJinchal) & "', '" & SqlStr(kJuksu) & "', '" & SqlStr(kKwamokName) & "', '" & SqlStr(kPrevJinchal) & "', '" & SqlStr(kSangbyung) & "', '" & SqlStr(kSuname) & "', '" & SqlStr(kIbymd) & "', '" & SqlStr(kChymd) & "', "
                kNumb = kNumb & vbLf _
                        & " '" & SqlStr(kTeymd) & "', " & MyRow("gi_ilsu") & ", " & MyRow("gi_chong") & ", " & MyRow("gi_chung") & ", " & MyRow("gi_bon") & ", " & MyRow("gi_jangkikum") & ", "
                kNumb = kNumb & vbLf _
                        & " " & MyRow("gi_daebulkum") & " , " & MyRow("gi_jiwon") & ", " & MyRow("gi_bchung") & ", " & MyRow("gi_drugmargin") & ", " & MyRow("gi_schong") & ", "
                kNumb = kNumb & vbLf _
                        & " " & MyRow("gi_chongkumak") & ", " & MyRow("gi_bchong") & ", " & MyRow("gi_achong") & ", " & MyRow("gi_bhbonkumak") & ", " & MyRow("gi_achongkumak") & ", "
                kNumb = kNumb & vbLf _
                        & " " & MyRow("gi_pchongkumak") & ", " & MyRow("gi_pbonkumak") & ", " & MyRow("gi_pchungkumak") & ", " & MyRow("gi_pbchungkumak") & ") " & Space(1)

                ' kNumb is always non-empty at this point, so one REPLACE runs for every claim
                ' row.
                If kNumb <> "" Then My_EXECUTE(myCon, ConBun & kNumb, "test")

                nRead = nRead + 1
                ' For example, 3 of 8 rows gives 37.5, which CLng rounds to 38. The bar reaches
                ' 100 on the last row.
                cBar.Value = CLng((nRead / nRow) * 100)
                cBar.ProgressText = CLng((nRead / nRow) * 100) & "%"
            Next MyRow
        End If

        myTable.Dispose()
        myTable = Nothing

    End Sub
    ''' <summary>
    ''' Returns the name of the doctor with the given code who was valid during Symd to Eymd. A
    ''' doctor with no stop date qualifies if they started on or before Eymd. A doctor with a stop
    ''' date also needs that stop date on or after Symd, so their period overlaps the range. The row
    ''' with the latest start date is preferred. The result is an empty string when no row
    ''' qualifies, which callers treat as an unknown code.
    ''' </summary>
    Public Function jinchalMyungSeekFromStat(ByVal Jinchal As String, ByVal Symd As String, ByVal Eymd As String) As String
        Dim QueryString As String
        Dim myTable As DataTable
        Dim kName As String = ""

        QueryString = " SELECT doctor_myung, doctor_kwamok, doctor_kind, doctor_meonheo FROM doctor "
        QueryString = QueryString & " WHERE doctor_code = '" & SqlStr(Jinchal) & "' "
        QueryString = QueryString & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlStr(Eymd) & "' ) "
        QueryString = QueryString & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlStr(Eymd) & "' AND doctor_jungji >= '" & SqlStr(Symd) & "' ))"
        QueryString = QueryString & " ORDER BY doctor_ymd DESC "

        myTable = My_SELECT(myCon, QueryString, WSREC.DBDir)
        If myTable.Rows.Count = 0 Then
            jinchalMyungSeekFromStat = ""
        Else
            kName = Trim(myTable.Rows(0)("doctor_myung") & "")
            jinchalMyungSeekFromStat = kName
        End If
        myTable.Dispose()
        myTable = Nothing
    End Function
    ''' <summary>
    ''' Scans characters 1 to 31 of the per-day string and returns the first position holding "9" or
    ''' "1" as a two-digit day. For example, "0091…" gives "03". A string with no such character, or
    ''' one that is too short, gives an empty string, because Mid returns an empty string past the
    ''' end.
    ''' </summary>
    Private Function FirstNaewon(ByVal Naewonil As String) As String
        Dim I As Integer

        FirstNaewon = ""

        For I = 1 To 31
            If Mid(Naewonil, I, 1) = "9" Or Mid(Naewonil, I, 1) = "1" Then
                FirstNaewon = Format(I, "00")
                Exit For
            End If
        Next I
    End Function
    ''' <summary>
    ''' Nothing becomes an empty string. Other values are escaped with MySqlHelper.EscapeString for
    ''' use inside single-quoted SQL literals; the callers supply the quotes.
    ''' </summary>
    Private Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

End Class
End Namespace
