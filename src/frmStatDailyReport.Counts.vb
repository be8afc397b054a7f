' Builds the daily statistics report for this form. mSearch checks the selected business code,
' clears the grids, fills one statDailyReportRecord through dataSummary, displays it and only then
' keeps it as LastReport. Outpatient totals come from the monthly jr table, grouped by date and
' visit code, and are added into two slots of an outSummaryRecord array: one for everything up to
' the date and one for that day alone. The inpatient helpers read bed and admission counts from
' the shared database and grow per-ward and per-doctor arrays on demand, tallying each admission
' by coverage type.
Option Explicit On
Imports pelnodexModCommon
Imports pelnodexCalculateStructure.CalculateStructure
Imports pelnodexControls.clsSpread
Namespace lanraLio
Partial Public Class frmStatDailyReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Summary grids keep their label column and lose the rest, while the ward and doctor grids
    ''' lose every row. LastReport is reset too, so if a later step in mSearch stops early it does
    ''' not still hold the previous search.
    ''' </summary>
    Private Sub formClear()


        With Me.sprOutSummary.ActiveSheet
            ' Starts at column 1 and spans ColumnCount - 1 columns for every row, so column 0 is
            ' left as it was.
            .ClearRange(0, 1, .RowCount, .ColumnCount - 1, True)
        End With

        With Me.sprInSummary.ActiveSheet
            .ClearRange(0, 1, .RowCount, .ColumnCount - 1, True)
        End With

        With Me.sprSunapSummary.ActiveSheet
            .ClearRange(0, 1, .RowCount, .ColumnCount - 1, True)
        End With

        With Me.sprMisuSummary.ActiveSheet
            .ClearRange(0, 1, .RowCount, .ColumnCount - 1, True)
        End With


        With Me.sprWardSummary.ActiveSheet
            ' The guard skips RemoveRows when the grid is already empty; RowCount is then forced
            ' to 0 either way.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        With Me.sprDoctorSummary.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With
        Call Me.LastReport.Initialize()

    End Sub

    Public Sub mSearch()
        Dim Saup As String = CStr(Me.Public_Main.com_saup.SelectedValue)
        Dim Ymd As String

        Dim sdrR As statDailyReportRecord = Nothing

        ' Val("00") is 0, so the all-businesses code "00" is let through explicitly. An empty or
        ' non-numeric value also gives 0, and since it is not "00" the message is shown and the
        ' search stops.
        If Val(Saup) < 1 Then
            If Trim(Saup) <> "00" Then
                modCommon.Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        ' An eight-digit year-month-day string, the same shape the queries compare as text against
        ' stored dates.
        Ymd = Format(Me.Public_Main.dt_sYmd.Value, "yyyyMMdd")

        Call Me.formClear()

        If Me.dataSummary(sdrR, Saup, Ymd) = False Then Exit Sub

        Call Me.dataDisplay(sdrR)

        ' Stored only after dataSummary and dataDisplay have both run.
        Me.LastReport = sdrR
    End Sub

    ''' <summary>
    ''' Resets the record, stamps it with Saup and Ymd, then runs the section routines in order on
    ''' the same record. Their return values are not checked, and the function ends with True.
    ''' </summary>
    Private Function dataSummary(ByRef sdrR As statDailyReportRecord, ByVal Saup As String, ByVal Ymd As String) As Boolean

        Call sdrR.Initialize()

        sdrR.Saup = Saup
        sdrR.Ymd = Ymd

        Call outCountSummary(sdrR, Saup, Ymd)

        Call inCountSummary(sdrR, Saup, Ymd)

        Call sunapCountSummary(sdrR, Saup, Ymd)

        Call kitaSunapCountSummary(sdrR, Saup, Ymd)
        '미수금
        Call misuCountSummary(sdrR, Saup, Ymd)
        dataSummary = True
    End Function

#Region " 외래현황 count관련 루틴 "

    Private Sub chojaeCountCalculate(ByVal osR As outSummaryRecord, ByVal Chojae As String, ByVal jrCount As Integer)
        ' Codes are upper-cased before matching. For example, "b" becomes "B", so slot 3 and slot
        ' 8 each gain jrCount. Unknown or blank codes go to slot 7.
        Select Case UCase(Chojae)
            Case "1", "3", "5"
                osR.chojaeCount(1) += jrCount

            Case "2", "4", "6"
                osR.chojaeCount(2) += jrCount

            Case "B", "C" '방문
                osR.chojaeCount(3) += jrCount

            Case "D" '카드
                osR.chojaeCount(4) += jrCount

            Case "7" '간이영수
                osR.chojaeCount(5) += jrCount

            Case "8" '예약
                osR.chojaeCount(6) += jrCount

            Case Else
                osR.chojaeCount(7) += jrCount

        End Select
        ' Slot 8 gets every count whatever the code, so it equals the sum of slots 1 to 7.
        osR.chojaeCount(8) += jrCount
    End Sub

    Private Function jinryoCountCalculate(ByRef osR() As outSummaryRecord, ByVal sSaup As String, ByVal sYmd As String) As Boolean
        Dim tJincharyo As String

        Dim tChojae As String
        Dim tCount As Integer

        Dim strSql As String
        Dim tDt As DataTable
        Dim sTableName As String

        '진료테이블에서 sYmd(<=)까지 추출
        Dim dbFileName As String = If(UCase(modCommon.WKSREC(CType(sSaup, Integer)).kSetup4) = "Y", modCommon.WSREC.MisDir, modCommon.WSREC.JinryoDir) & sSaup

        ' The table name is "jr" plus the first six characters of sYmd, so only the month that
        ' contains sYmd is read. The database file depends on that business's kSetup4 flag.
        sTableName = "jr" & Microsoft.VisualBasic.Strings.Left(sYmd, 6)
        Try
            ' Counts rows with jr_weibgu '2' and jr_dc other than '1', dated on or before sYmd,
            ' with one row per date and visit code.
            strSql = " SELECT jr_ymd, jr_chojae, IFNULL(COUNT(*), 0) AS count FROM " & sTableName & " 
                    WHERE jr_saup = '" & sSaup & "'
                    AND jr_weibgu = '2'
                    AND jr_ymd <= '" & sYmd & "' 
                    AND jr_dc <> '1'
                    GROUP BY jr_ymd, jr_chojae
                    ORDER BY jr_ymd, jr_chojae "
            tDt = modCommon.My_SELECT(modCommon.myCon, strSql, dbFileName)

            ' With no rows the function returns False and osR is left unchanged.
            If tDt.Rows.Count < 1 Then
                tDt.Dispose()
                tDt = Nothing
                Return False
            End If
            For Each tDr As DataRow In tDt.Rows
                tJincharyo = Trim(tDr("jr_ymd") & "")
                tChojae = Trim(tDr("jr_chojae") & "")
                tCount = CInt(tDr("count"))

                ' Each row feeds the up-to-date slot; rows dated exactly sYmd also feed the
                ' same-day slot. For example, rows (earlier day, "1", 5) and (sYmd, "2", 3) give
                ' the first slot 5 and 3 with a total of 8, and the same-day slot 3 with a total
                ' of 3.
                Call chojaeCountCalculate(osR(eOutCountPart.회계전날까지), tChojae, tCount)
                If Trim(tJincharyo) = Trim(sYmd) Then
                    '당일진료
                    Call chojaeCountCalculate(osR(eOutCountPart.금일진료), tChojae, tCount)
                End If
            Next
        Catch ex As Exception
            ' Rows handled before the exception stay counted, so the totals can be partial for
            ' this business.
            modCommon.Msg("외래 진료 집계 중 오류가 발생하여 외래현황이 불완전합니다. (" & sSaup & ") " & ex.Message, MessageBoxButtons.OK, 1, "")
            Return False
        End Try

        Return True

    End Function

    Private Function outCountSummary(ByRef sdrR As statDailyReportRecord, ByVal sSaup As String, ByVal sYmd As String) As Boolean

        Dim tSaup As String = ""
        ' For "00", each combo item from index 1 onward is read, taking characters 2 to 3 of its
        ' text as the business code. All businesses add into the same osR, and failures are
        ' ignored.
        If Trim(sSaup) = "00" Then
            For i As Integer = 1 To Me.Public_Main.com_saup.Items.Count - 1
                tSaup = Mid(Me.Public_Main.com_saup.Items.Item(i).ToString, 2, 2)
                Call jinryoCountCalculate(sdrR.osR, tSaup, sYmd)
            Next i
        Else
            Call jinryoCountCalculate(sdrR.osR, sSaup, sYmd)
        End If
        Return True
    End Function

#End Region

#Region " 입원현황 count관련 루틴 "

    '병상수DB에서 해당 년월일에 유효한 병상수 합계
    Private Function bedCountSeek(ByVal Ymd As String, Optional ByVal Ward As String = "") As Integer
        Dim strSql As String
        Dim tDt As DataTable

        ' A bed row counts when Ymd falls within bs_symd to bs_eymd, both ends included, compared
        ' as yyyyMMdd text. An empty Ward sums every ward.
        strSql = " SELECT IFNULL(SUM(bs_bed), 0) AS bedcount FROM bs "
        strSql = strSql & " WHERE bs_symd <= '" & Ymd & "' "
        strSql = strSql & " AND bs_eymd >= '" & Ymd & "' "
        If Trim(Ward) <> "" Then
            strSql = strSql & " AND bs_dong = '" & Ward & "' "
        End If

        tDt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)
        If tDt.Rows.Count < 1 Then
            bedCountSeek = 0
        Else
            bedCountSeek = CInt(tDt.Rows(0).Item("bedcount"))
        End If

        tDt.Dispose()
        tDt = Nothing
    End Function

    Private Function prevInCountSeek(ByVal sSaup As String, ByVal Ymd As String) As Integer
        Dim strSql As String
        Dim tDt As DataTable


        ' Counts admissions dated on or before Ymd that have no discharge date or one later than
        ' Ymd; the <> clause removes those discharged on Ymd itself. For example, a patient
        ' discharged on Ymd is excluded, while one discharged the next day is included.
        strSql = " SELECT IFNULL(COUNT(*), 0) AS count FROM it 
                 WHERE it_ibymd <= '" & Ymd & "' 
                 AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & Ymd & "' ) )
                 AND it_teymd <> '" & Ymd & "' "
        ' For "00" no business filter is added, so every business is counted.
        If Trim(sSaup) <> "00" Then
            strSql = strSql & " AND it_saup = '" & sSaup & "' "
        End If

        tDt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)
        If tDt.Rows.Count < 1 Then
            prevInCountSeek = 0
        Else
            prevInCountSeek = CInt(tDt.Rows(0).Item("count"))
        End If

        tDt.Dispose()
        tDt = Nothing

    End Function

    Private Sub inSummaryCalculate(ByRef isR As inSummaryRecord, ByVal inCount As Integer, ByVal isIbwon As Boolean, ByVal isTewon As Boolean)

        ' A discharge adds to teCount and takes one from custCount. For example, with inCount 0
        ' and isTewon True, custCount falls by 1.
        isR.custCount += inCount
        If isIbwon = True Then isR.IbCount += 1
        If isTewon = True Then
            isR.teCount += 1
            isR.custCount -= 1 '전날까지
        End If

    End Sub

    Private Sub yuhyungCountCalculate(ByRef wcR As inCountRecord, ByVal Yuhyung As String, ByVal inCount As Integer)
        ' 계 always gets inCount. Codes 04, 05, 07, 08 and 09 go to their own slots, and any other
        ' code, blank included, counts as 건강보험.
        wcR.inCount(inCountPart.계) += inCount

        Select Case Trim(Yuhyung)
            Case "04"
                wcR.inCount(inCountPart.의료보호) += inCount
            Case "05"
                wcR.inCount(inCountPart.저소득층) += inCount
            Case "07"
                wcR.inCount(inCountPart.무지구) += inCount
            Case "08"
                wcR.inCount(inCountPart.감면) += inCount
            Case "09"
                wcR.inCount(inCountPart.개보험) += inCount
            Case Else
                wcR.inCount(inCountPart.건강보험) += inCount
        End Select
    End Sub

    Private Sub wardCountCalculate(ByRef wcR() As inCountRecord, ByVal Ymd As String, ByVal bsCode As String, ByVal Yuhyung As String)
        Dim found As Boolean = False
        Dim fIdx As Integer = 0
        '기존에 있는지 검토
        For idx As Integer = 1 To UBound(wcR)
            ' The search starts at index 1, so slot 0 is never matched. Wards are matched on the
            ' first three characters of bsCode.
            If Trim(wcR(idx).inCode) = Microsoft.VisualBasic.Strings.Left(bsCode, 3) Then
                found = True
                fIdx = idx
                Exit For
            End If
        Next
        If found = True Then
            '존재했으면..
            yuhyungCountCalculate(wcR(fIdx), Yuhyung, 1)
        Else
            '존재하지 않았으면..
            fIdx = UBound(wcR) + 1
            ' Preserve keeps the earlier entries while the array grows by one for the new ward.
            ReDim Preserve wcR(fIdx)

            Call wcR(fIdx).Initialize()

            With wcR(fIdx)
                .inCode = Microsoft.VisualBasic.Strings.Left(bsCode, 3)
                ' A blank ward code is named "미등록" and gets no bed count; other codes look up
                ' their name and beds as of Ymd.
                If Trim(.inCode) = "" Then
                    .inName = "미등록"
                Else
                    .inName = modCommon.bsBaseNameSeek("0", .inCode)
                    .bedCount = bedCountSeek(Ymd, .inCode)
                End If
            End With

            yuhyungCountCalculate(wcR(fIdx), Yuhyung, 1)
        End If
    End Sub

    Private Sub doctorCountCalculate(ByRef dcR() As inCountRecord, ByVal Ymd As String, ByVal Jinchal As String, ByVal Yuhyung As String)
        Dim found As Boolean = False
        Dim fIdx As Integer = 0
        '기존에 있는지 검토
        For idx As Integer = 1 To UBound(dcR)
            ' Works like wardCountCalculate, but doctors are keyed by the trimmed Jinchal code,
            ' and a new entry's name is looked up as of Ymd.
            If Trim(dcR(idx).inCode) = Trim(Jinchal) Then
                found = True
                fIdx = idx
                Exit For
            End If
        Next
        If found = True Then
            '존재했으면..
            yuhyungCountCalculate(dcR(fIdx), Yuhyung, 1)
        Else
            '존재하지 않았으면..
            fIdx = UBound(dcR) + 1
            ReDim Preserve dcR(fIdx)

            Call dcR(fIdx).Initialize()

            With dcR(fIdx)
                .inCode = Trim(Jinchal)
                .inName = modCommon.jinchalMyungSeek(.inCode, Ymd, "")
            End With

            yuhyungCountCalculate(dcR(fIdx), Yuhyung, 1)
        End If
    End Sub

#End Region

End Class
End Namespace
