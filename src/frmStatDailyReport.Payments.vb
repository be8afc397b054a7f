Imports ConvenientLib.ConvUtil
Imports cspCalculateStructure.CalculateStructureM
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModels.Stat
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModCommon.Report

Namespace lanraLio
Partial Public Class frmStatDailyReport
    Inherits Form

    ''' <summary>
    ''' 입원환자 계산
    ''' </summary>
    ''' <remarks>
    ''' 조건 :
    ''' 1. 퇴원일이 없으면(퇴원환자가 아니면)
    '''    입원일과 통계마감일비교
    '''    통계마감일자 >= 입원일
    ''' 2. 퇴원환자
    '''    입원일 &lt;= 통계마감일 &lt;= 퇴원일
    ''' </remarks>
    Private Function inCountSummary(ByRef sdrR As statDailyReportRecord, ByVal sSaup As String, ByVal Eymd As String) As Boolean
        Dim ds As DataTable
        Dim Sql, Chart, iYmd, tYmd, Weibgu, Gwa, Doctor As String
        Dim dr, fv As Boolean
        Dim diffd As Integer
        Dim iYmd2 As String

        Dim iDay As Integer
        Dim sym2 As String

        Weibgu = ""
        Gwa = ""
        Doctor = ""

        ' iDay is the day-of-month part of Eymd, which is read as yyyyMMdd. For an Eymd ending in
        ' "15", iDay is 15, so the month-to-date row spans 15 days.
        iDay = Val(Mid(Eymd, 7, 2))

        ' sym2 is the first day of Eymd's month. It is the lower clamp for each stay and the
        ' cutoff for discharges in the query.
        sym2 = Strings.Left(Eymd, 6) + "01"

        dr = False
        fv = False

        ' Eymd is reshaped to yyyy-MM-dd so DateAdd can parse it. One day is subtracted, and the
        ' result is formatted back to yyyyMMdd. The carried-over inpatient count is read as of
        ' that previous day.
        iYmd2 = Format(DateAdd("d", -1, Format(Val(Eymd), "0000-00-00")), "yyyyMMdd")

        ' isR(1) is the single-day row and isR(2) is the month-to-date row. Both bed counts are
        ' added with +=, so the record is expected to arrive with its bed counts at zero.
        sdrR.isR(1).Days = 1

        sdrR.isR(1).prevCount = prevInCountSeek(sSaup, iYmd2)
        sdrR.isR(1).bedCount += bedCountSeek(Eymd, "")

        sdrR.isR(2).Days = iDay

        Dim j As Integer
        ' Bed-days for the month are the sum of each day's bed count from day 1 to iDay. For
        ' example, 10 beds on each of 15 days gives 150.
        For j = 1 To sdrR.isR(2).Days
            tYmd = Strings.Left(Eymd, 6) + Format(j, "00")
            sdrR.isR(2).bedCount += bedCountSeek(tYmd, "")
        Next


        ' Selects every stay admitted on or before Eymd that is either still open or was
        ' discharged on or after the month start. That covers anyone in hospital at some point in
        ' the month so far. The comparisons are plain string comparisons, which order correctly
        ' because the dates are yyyyMMdd.
        Sql = " SELECT * FROM it "
        Sql += " WHERE it_ibymd <= '" + Eymd + "' "
        Sql += " AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" + sym2 + "' ) ) "


        ' A clinic code of "00" means all clinics, so no clinic filter is added.
        If Trim(sSaup) <> "00" Then
            Sql += " AND it_saup = '" + sSaup + "' "
        End If

        ds = My_SELECT(myCon, Sql, WSREC.DBDir)

        ' With no rows, the method returns before sorting and before any occupancy rate is
        ' computed. The bed counts already added stay in the record.
        If ds.Rows.Count < 1 Then
            ds.Dispose()
            ds = Nothing
            Return False
        End If

        For Each od As DataRow In ds.Rows

            Chart = Trim(od("it_chart") + "")
            iYmd = Trim(od("it_ibymd") + "")
            tYmd = Trim(od("it_teymd") + "")

            ' The stay is clamped to the window from the month start to Eymd. A patient admitted
            ' last month and not yet discharged gets first_date = sym2 and end_date = Eymd.
            Dim first_date = iYmd

            If Trim(first_date) < Trim(sym2) Then
                first_date = Trim(sym2)
            End If

            Dim end_date = tYmd
            If (Trim(end_date) = "") Or (Trim(end_date) > Trim(Eymd)) Then
                end_date = Trim(Eymd)
            End If

            ' end_date is never later than Eymd, and the query keeps iYmd on or before Eymd. So
            ' this holds exactly when the patient was not discharged before Eymd, meaning still
            ' admitted, discharged later, or discharged on Eymd itself.
            If Trim(Eymd) >= Trim(first_date) And Trim(Eymd) <= Trim(end_date) Then
                Weibgu = bsCodeSeek(myCon, Chart, iYmd, Eymd, Gwa)
                Doctor = IchModel.GetYuhyung(Chart, iYmd, Eymd)


                '입원환자 중 당일입원여부
                dr = If(Trim(iYmd) = Trim(Eymd), 1, 0)

                '입원환자 중 당일퇴원여부
                fv = If(Trim(tYmd) = Trim(Eymd), 1, 0)

                ' The day row gets one patient, with the same-day admission and discharge flags.
                ' Ward and doctor tallies are updated only for patients present on Eymd.
                inSummaryCalculate(sdrR.isR(1), 1, dr, fv)

                wardCountCalculate(sdrR.wcR, Eymd, Weibgu, Doctor)

                doctorCountCalculate(sdrR.dcR, Eymd, Gwa, Doctor)
            End If

            '입원환자 중 당월입원여부
            dr = If(Trim(iYmd) >= Trim(first_date) And Trim(iYmd) <= Trim(end_date), 1, 0)

            '입원환자 중 당월퇴원여부
            fv = If(Trim(tYmd) >= Trim(first_date) And Trim(tYmd) <= Trim(end_date), 1, 0)

            ' Patient-days in the month are counted inclusively. A stay clamped to days 01 through
            ' 15 gives 15. A discharge on day 10 gives 10, because the discharge day counts.
            diffd = dateDiffSeek(first_date, end_date)

            ' The month row gets this patient's day count, not 1, along with the month-window
            ' admission and discharge flags.
            inSummaryCalculate(sdrR.isR(2), diffd, dr, fv)

            If Trim(Eymd) >= Trim(first_date) And Trim(Eymd) <= Trim(end_date) Then
                diffd -= 1
            End If

        Next

        ds.Dispose()
        ds = Nothing
        ' Ward and doctor rows are put in code order before the rates below are filled in.
        inCountSort(sdrR.wcR)
        inCountSort(sdrR.dcR)
        ' Runs exactly twice, for isR(1) and isR(2). The rate is custCount divided by bedCount,
        ' times 100, rounded to 2 places. For example, 45 over 50 gives 90. With a bed count of 0,
        ' bedWorkPer keeps its previous value.
        Dim cnt As Integer = 1
        Do
            With sdrR.isR(cnt)
                If .bedCount <> 0 Then .bedWorkPer = RoundD(.custCount / .bedCount * 100, 2)
            End With

            cnt += 1

            If cnt > 2 Then
                Exit Do
            End If
        Loop

        ' Starts at index 1 and skips rows without a ward code. Each ward's rate uses its
        ' inCount(7) tally over its bed count.
        For i As Integer = 1 To UBound(sdrR.wcR)
            With sdrR.wcR(i)
                If Trim(.inCode) <> "" Then
                    If .bedCount <> 0 Then .bedWorkPer = RoundD(.inCount(7) / .bedCount * 100, 2) '가동율
                End If
            End With
        Next

        Return True
    End Function

    ''' <summary>
    ''' Exchange sort, ascending by trimmed inCode, over indices 1 to UBound. Index 0 is never
    ''' moved. Blank codes sort ahead of all others.
    ''' </summary>
    Private Sub inCountSort(ByRef icR() As inCountRecord)
        Dim max As Integer
        Dim As0 As New inCountRecord

        max = UBound(icR)

        ' An array with nothing beyond index 0 (UBound 0) or an empty array (UBound -1) is left as
        ' is.
        If max < 1 Then
            Exit Sub
        End If

        For i As Integer = 1 To max - 1
            For j As Integer = i + 1 To max
                If Trim(icR(i).inCode) > Trim(icR(j).inCode) Then
                    As0 = icR(i)
                    icR(i) = icR(j)
                    icR(j) = As0
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Inclusive day count between two yyyyMMdd strings. Day 01 to day 15 gives 15, and the same
    ''' day gives 1. If either value does not form a valid date once shaped as 0000-00-00, the
    ''' result is 0. An empty string becomes "0000-00-00", which is such a case.
    ''' </summary>
    Private Function dateDiffSeek(ByVal Symd As String, ByVal Eymd As String) As Integer
        If IsDate(Format(Val(Symd), "0000-00-00")) = False Then
            Return 0
        End If

        If IsDate(Format(Val(Eymd), "0000-00-00")) = False Then
            Return 0
        End If

        Return DateDiff("d", Format(Val(Symd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
    End Function

    ''' <summary>
    ''' Adds one payment row into a summary record. sunapKumak totals cash, cash receipt, card and
    ''' account amounts, but not discount or 비급여 amounts. For example, 10000 cash, 5000 card and a
    ''' 2000 discount add 15000.
    ''' </summary>
    Private Sub sunapSummaryCalculate(ByRef ssR As sunapSummaryRecord, ByVal snCount As Integer, ByVal cashKumak As Double, ByVal cashYongKumak As Double, ByVal cardKumak As Double, ByVal acctKumak As Double, Optional ByVal dcKumak As Double = 0, Optional ByVal bigupKumak As Double = 0)
        ssR.Count += snCount
        ssR.cashKumak += cashKumak
        ssR.cashYongKumak += cashYongKumak
        ssR.cardKumak += cardKumak
        ssR.acctKumak += acctKumak
        ssR.dcKumak += dcKumak
        ssR.bigupKumak += bigupKumak
        ssR.sunapKumak += (cashKumak + cashYongKumak + cardKumak + acctKumak)
    End Sub

    Private Function sunapCountSummary(ByRef sdrR As statDailyReportRecord, ByVal sSaup As String, ByVal Eymd As String) As Boolean
        Dim Sql, tableName, sYmd As String

        ' Payment rows live in a table per year named "sn" plus the four-digit year of Eymd. A
        ' month-to-date query therefore stays within one table.
        tableName = "sn" + Strings.Left(Eymd, 4)

        sYmd = Strings.Left(Eymd, 6) + "01"

        Sql = " SELECT * FROM " + tableName + " "
        Sql += " WHERE sn_ymd >= '" + sYmd + "' "
        Sql += " AND sn_ymd <= '" + Eymd + "'"
        ' Rows with sn_sunapgu "5" are left out of every payment total here.
        Sql += " AND sn_sunapgu <> '5' "

        If Trim(sSaup) <> "00" Then
            Sql += " AND sn_saup = '" + sSaup + "' "
        End If


        Sql += " ORDER BY sn_ymd ASC, sn_weibgu ASC, sn_chart ASC, sn_yuhyung ASC "

        Dim ds As DataTable = My_SELECT(myCon, Sql, WSREC.DBDir)

        If ds.Rows.Count < 1 Then
            ds.Dispose()
            ds = Nothing
            Return False
        End If

        Dim tWeibgu, tSaupgu, tSnymd, tTongyn As String
        Dim tCash, tCashYongkumak, tCard, tDCKumak, tBigupKumak, tMisuSunapKumak As Double

        Dim kitaYn As Integer

        For Each od As DataRow In ds.Rows
            tWeibgu = Trim(od("sn_weibgu") + "")
            tSaupgu = Trim(od("sn_sunapgu") + "")
            tSnymd = Trim(od("sn_ymd") + "")
            tTongyn = Trim(od("sn_tongyn") + "")
            tCash = od("sn_cash")
            tCashYongkumak = od("sn_cashyongkumak")
            tCard = od("sn_card")
            tDCKumak = od("sn_dckumak")
            tBigupKumak = od("sn_bigupkumak")

            '지역통합찬조회시 미수금 금액을 합하여 합계를 구함
            tMisuSunapKumak = 0
            ' For 통합 rows, cash and cash-receipt amounts move into the account column. For
            ' example, cash 3000 plus cash receipt 2000 becomes account 5000 with cash 0. The
            ' amount still counts in sunapKumak but not in the cash columns.
            If UCase(tTongyn) = "Y" Then
                tMisuSunapKumak = tCash + tCashYongkumak
                tCash = 0
                tCashYongkumak = 0
            End If


            ' kitaYn is the count added per row. It is 1 when sn_etc6 is "0" and 0 otherwise, so
            ' other rows add money without adding to Count.
            kitaYn = If(Trim(od("sn_etc6") + "") <> "0", 0, 1)

            ' Month-to-date rows all go into ssR(8) for weibgu "2" or ssR(9) for the rest, and all
            ' of them go into ssR(10), regardless of sunapgu.
            If Trim(tWeibgu) = "2" Then '외래
                sunapSummaryCalculate(sdrR.ssR(8), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)
            Else
                sunapSummaryCalculate(sdrR.ssR(9), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)
            End If
            sunapSummaryCalculate(sdrR.ssR(10), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)


            ' Only rows dated Eymd reach the day rows, routed by sunapgu. Any unlisted code skips
            ' the day total ssR(7) through Continue For. Its month totals above have already been
            ' added.
            If Trim(tSnymd) = Trim(Eymd) Then
                Select Case Trim(tSaupgu)
                    Case "1"  '당일수납
                        sunapSummaryCalculate(sdrR.ssR(1), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)

                    Case "2"  '환자미수금수납
                        sunapSummaryCalculate(sdrR.ssR(3), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)

                    Case "3", "4" '미불금수납
                        sunapSummaryCalculate(sdrR.ssR(2), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)

                    Case "6" '건진
                        If Trim(tWeibgu) = "2" Then '외래건진
                            sunapSummaryCalculate(sdrR.ssR(4), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)
                        Else
                            sunapSummaryCalculate(sdrR.ssR(5), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)
                        End If

                    Case Else
                        Continue For

                End Select
                sunapSummaryCalculate(sdrR.ssR(7), kitaYn, tCash, tCashYongkumak, tCard, tMisuSunapKumak, tDCKumak, tBigupKumak)

            End If

        Next

        ds.Dispose()
        ds = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Reads the gb table for the month so far and adds each row with a count of 1. ssR(7) through
    ''' ssR(10) are also filled by sunapCountSummary, so those totals combine both sources.
    ''' </summary>
    Private Function kitaSunapCountSummary(ByRef sdrR As statDailyReportRecord, ByVal sSaup As String, ByVal Eymd As String) As Boolean
        Dim Sql, sYmd As String

        sYmd = Strings.Left(Eymd, 6) + "01"

        Sql = " SELECT * FROM gb "
        Sql += " WHERE gb_ymd >= '" + sYmd + "' "
        Sql += " AND gb_ymd <= '" + Eymd + "'"

        If Trim(sSaup) <> "00" Then
            Sql += " AND gb_saup = @saup "
        End If

        Dim ds As DataTable = My_SELECT(myCon, Sql, WSREC.DBDir, New With {.saup = sSaup})

        If ds.Rows.Count < 1 Then
            ds.Dispose()
            ds = Nothing
            Return False
        End If

        Dim tIOGbn, tSnymd As String
        Dim tCash, tCashYongkumak, tCard, tDCKumak As Double

        For Each od As DataRow In ds.Rows
            tIOGbn = Trim(od("gb_etc2") + "")
            ' Any gb_etc2 other than "2" is treated as "1", so it lands in the ssR(9) row.
            If Trim(tIOGbn) <> "2" Then
                tIOGbn = "1"
            End If

            tSnymd = Trim(od("gb_ymd") + "")
            tCash = od("gb_inkumak")
            tCashYongkumak = 0
            tCard = od("gb_inkumakcard")
            ' Val turns a non-numeric gb_etc1 into 0.
            tDCKumak = Val(od("gb_etc1"))

            ' Rows dated Eymd go into ssR(6) and the day total ssR(7). The month rows below
            ' receive every row.
            If Trim(tSnymd) = Trim(Eymd) Then '당일수납
                sunapSummaryCalculate(sdrR.ssR(6), 1, tCash, tCashYongkumak, tCard, 0, tDCKumak, 0)
                sunapSummaryCalculate(sdrR.ssR(7), 1, tCash, tCashYongkumak, tCard, 0, tDCKumak, 0)
            End If

            If Trim(tIOGbn) = "2" Then '외래
                sunapSummaryCalculate(sdrR.ssR(8), 1, tCash, tCashYongkumak, tCard, 0, tDCKumak, 0)
            Else
                sunapSummaryCalculate(sdrR.ssR(9), 1, tCash, tCashYongkumak, tCard, 0, tDCKumak, 0)
            End If

            sunapSummaryCalculate(sdrR.ssR(10), 1, tCash, tCashYongkumak, tCard, 0, tDCKumak, 0) '전합계

        Next


        ds.Dispose()
        ds = Nothing
        Return True
    End Function


    ''' <summary>
    ''' Sums the remaining balance of unfinished 미수 rows for one weibgu dated before Ymd. IFNULL
    ''' makes an empty match return 0 instead of NULL.
    ''' </summary>
    Private Function prevMisuCalculate(ByVal sSaup As String, ByVal Ymd As String, ByVal Weibgu As String) As Double
        Dim ds As DataTable
        Dim Sql As String

        Sql = " SELECT IFNULL(SUM(ms_restkumak), 0) AS misukumak FROM misu "
        Sql += " WHERE ms_weibgu = '" + Weibgu + "'"
        Sql += " AND ms_end <> '1'"
        Sql += " AND ms_ymd < '" + Ymd + "' "

        If Trim(sSaup) <> "00" Then
            Sql += " AND ms_saup = '" + sSaup + "' "
        End If


        ds = My_SELECT(myCon, Sql, WSREC.DBDir)

        If ds.Rows.Count < 1 Then
            prevMisuCalculate = 0
        Else
            prevMisuCalculate = ds.Rows(0)("misukumak")
        End If

        ds.Dispose()
        ds = Nothing
        Return prevMisuCalculate
    End Function

    ''' <summary>
    ''' Same pattern for batch rows: the unchecked remaining amounts dated before Ymd, giving 0 when
    ''' none match.
    ''' </summary>
    Private Function prevBatchMisuCalculate(ByVal sSaup As String, ByVal Ymd As String) As Double
        Dim ds As DataTable
        Dim Sql As String

        Sql = " SELECT IFNULL(SUM(snb_restkumak), 0) AS misukumak FROM snbatch "
        Sql += " WHERE snb_check <> '1' "
        Sql += " AND snb_ymd < '" + Ymd + "' "

        If Trim(sSaup) <> "00" Then
            Sql += " AND snb_saup = '" + sSaup + "' "
        End If
        ds = My_SELECT(myCon, Sql, WSREC.DBDir)

        If ds.Rows.Count < 1 Then
            prevBatchMisuCalculate = 0
        Else
            prevBatchMisuCalculate = ds.Rows(0)("misukumak")
        End If

        ds.Dispose()
        ds = Nothing
        Return prevBatchMisuCalculate
    End Function

    ''' <summary>
    ''' Total batch amount dated exactly Ymd. Used by misuSummaryCalculate when Setup199 is "Y".
    ''' </summary>
    Private Function batchMisuKumakSeek(ByVal sSaup As String, ByVal Ymd As String) As Double
        Dim ds As DataTable
        Dim Sql As String

        Sql = " SELECT IFNULL(SUM(snb_snkumak), 0) AS misukumak FROM snbatch "
        Sql += " WHERE snb_ymd = '" + Ymd + "' "

        If Trim(sSaup) <> "00" Then
            Sql += " AND snb_saup = '" + sSaup + "' "
        End If
        ds = My_SELECT(myCon, Sql, WSREC.DBDir)

        If ds.Rows.Count < 1 Then
            batchMisuKumakSeek = 0
        Else
            batchMisuKumakSeek = ds.Rows(0)("misukumak")
        End If

        ds.Dispose()
        ds = Nothing
        Return batchMisuKumakSeek
    End Function

    Private Function batchMisuSunapKumakSeek(ByVal sSaup As String, ByVal Ymd As String) As Double
        Dim ds As DataTable
        Dim Sql As String

        ' Each column's SUM is wrapped in IFNULL separately, so an empty match yields 0 rather
        ' than NULL for the whole expression.
        Sql = " SELECT IFNULL(SUM(snbl_cashkumak), 0) + IFNULL(SUM(snbl_cashyongkumak), 0) + IFNULL(SUM(snbl_cardkumak), 0) AS snkumak FROM snbatchlist "
        Sql += " WHERE snbl_section = '0'"
        Sql += " AND snbl_snymd = '" + Ymd + "' "

        If Trim(sSaup) <> "00" Then
            Sql += " AND snb_saup = '" + sSaup + "' "
        End If
        ds = My_SELECT(myCon, Sql, WSREC.DBDir)

        If ds.Rows.Count < 1 Then
            batchMisuSunapKumakSeek = 0
        Else
            batchMisuSunapKumakSeek = ds.Rows(0)("snkumak")
        End If

        ds.Dispose()
        ds = Nothing
        Return batchMisuSunapKumakSeek

    End Function

    ''' <summary>
    ''' Takes 미수 rows created on Ymd or paid on Ymd. msR(1) holds outpatient, msR(2) non-outpatient
    ''' and msR(3) both. custMisuKumak grows by new balance minus payments. For example, 50000 new
    ''' and 20000 paid adds 30000.
    ''' </summary>
    Private Sub misuSummaryCalculate(ByRef msR() As misuSummaryRecord, ByVal sSaup As String, ByVal Ymd As String)
        Dim ds As DataTable
        Dim Sql, mGubun, mWeibgu As String

        Dim misuKumak, misuSunapKumak As Double

        misuKumak = 0
        misuSunapKumak = 0

        Sql = " SELECT * FROM misu "
        Sql += " WHERE ( ms_ymd = '" + Ymd + "'"
        Sql += " OR ms_snymd = '" + Ymd + "' ) "

        If Trim(sSaup) <> "00" Then
            Sql += " AND ms_saup = '" + sSaup + "' "
        End If

        If Trim(sSaup) <> "00" Then
            Sql += " ORDER BY ms_gubun ASC, ms_weibgu ASC, ms_chart ASC "
        End If


        ds = My_SELECT(myCon, Sql, WSREC.DBDir)

        If ds.Rows.Count < 1 Then
            ds.Dispose()
            ds = Nothing
            Exit Sub
        End If

        For Each od As DataRow In ds.Rows
            mGubun = Trim(od("ms_gubun") + "")
            mWeibgu = Trim(od("ms_weibgu") + "")

            ' Reset on each row so a row contributes only its new balance (ms_gubun "0") or only
            ' its payment (cash + cash receipt + card), never both.
            misuKumak = 0
            misuSunapKumak = 0

            Select Case Trim(mGubun)
                Case "0" '전잔금
                    misuKumak = od("ms_misukumak")
                Case Else
                    misuSunapKumak = od("ms_cash") + od("ms_cashyong") + od("ms_card")
            End Select

            If Trim(mWeibgu) = "2" Then '외래
                msR(1).misuKumak += misuKumak
                msR(1).misuSunapKumak += misuSunapKumak
                msR(1).custMisuKumak += (misuKumak - misuSunapKumak)

                msR(3).misuKumak += misuKumak
                msR(3).misuSunapKumak += misuSunapKumak
                msR(3).custMisuKumak += (misuKumak - misuSunapKumak)
            Else
                ' With Setup199 set to "Y", non-outpatient rows from misu are skipped. Their
                ' figures come from the batch tables after the loop.
                If UCase(WSREC.Setup199) <> "Y" Then
                    msR(2).misuKumak += misuKumak
                    msR(2).misuSunapKumak += misuSunapKumak
                    msR(2).custMisuKumak += (misuKumak - misuSunapKumak)

                    msR(3).misuKumak += misuKumak
                    msR(3).misuSunapKumak += misuSunapKumak
                    msR(3).custMisuKumak += (misuKumak - misuSunapKumak)
                End If
            End If

        Next

        ds.Dispose()
        ds = Nothing

        '지역통합차수이면
        If UCase(WSREC.Setup199) = "Y" Then
            ' The batch amount and the batch payments for Ymd feed msR(2) and msR(3) in place of
            ' the skipped misu rows.
            misuKumak = batchMisuKumakSeek(sSaup, Ymd)
            misuSunapKumak = batchMisuSunapKumakSeek(sSaup, Ymd)

            msR(2).misuKumak += misuKumak
            msR(2).misuSunapKumak += misuSunapKumak
            msR(2).custMisuKumak += (misuKumak - misuSunapKumak)

            msR(3).misuKumak += misuKumak
            msR(3).misuSunapKumak += misuSunapKumak
            msR(3).custMisuKumak += (misuKumak - misuSunapKumak)
        End If

    End Sub

End Class
End Namespace
