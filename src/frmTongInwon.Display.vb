' Fills the sprList sheet with patient headcount statistics read from the work table named by
' isTable, and prints that sheet. mSearch clears the sheet, has tmpDataSummary build the data, and
' stops if that fails. The option buttons then pick one display routine. The summary routines fold
' grouped query rows into a gubunCountRecord array through gcStructureAdd, average them over the
' number of days in the range, and append a highlighted total row. IbwonJinchal is a separate
' lookup of the latest bsh row for an admission.
Option Strict Off
Option Explicit On

Imports pelnodexDrawPrint.clsPublic
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModComSpread.clsSpreadPrint
Imports MySql.Data.MySqlClient

Namespace lanraLio
Partial Public Class frmTongInwon
    Inherits System.Windows.Forms.Form

    Public Sub mSearch()
        ' Both end dates are counted, so a range from the 1st to the 3rd gives DateDiff 2 + 1 = 3.
        ' This day count is the divisor for every average.
        Dim isDays As Integer = DateDiff("d", Public_Main.dt_sYmd.Value, Public_Main.dt_eYmd.Value) + 1

        ' Old rows are removed first so that a search that finds nothing leaves an empty sheet,
        ' not the previous result.
        With Me.sprList.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        ' Every display routine reads isTable, so it must be filled before any of them runs.
        If tmpDataSummary() = False Then
            Exit Sub
        End If

        ' The two cross-tab options are checked before the list checkbox, and these branches leave
        ' the graph setting unchanged.
        If Me.optKwamokYuhyung.Checked = True Then
            summaryDisplayKwamok()
        ElseIf Me.opt_JinryoYuhyung.Checked = True Then
            summaryDisplayYuhyung(isDays)
        Else

            ' Only the plain summary branch turns the graph on.
            If Me.chk_List.Checked = True Then
                SetTongGraphEnable(False)
                listDisplay()
            ElseIf Me.optLastRoom.Checked = True Then
                SetTongGraphEnable(False)
                summaryDisplayLastRoom(isDays)
            Else
                SetTongGraphEnable(True)
                summaryDisplay(isDays)
            End If
        End If

    End Sub

    Private Sub listDisplay()
        Dim dt As DataTable
        Dim SQL As String
        Dim isR As inwonStatRecord

        '/ 변수 초기화
        isR = New inwonStatRecord
        Dim Rows As Integer = -1
        Dim Max As Integer = 0
        Dim N As Integer = 0

        Bar.Value = 0

        ' Rows are grouped per chart, in/out flag, admission date and care date, and is_days is
        ' summed into isdays. The remaining SELECT * columns come from one row of each group.
        SQL = " SELECT *, SUM(is_days) AS isdays FROM " & isTable & " "
        SQL = SQL & " GROUP BY is_chart, is_weibgu, is_ibymd, is_ymd "
        SQL = SQL & " ORDER BY is_ymd ASC, is_chart ASC, is_yuhyung ASC, is_ibymd ASC "
        dt = My_SELECT(myCon, SQL, "test")

        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Max = dt.Rows.Count
        With Me.sprList.ActiveSheet
            ' Rows are allocated up front so listSpreadInsert only writes cells. Rows starts at
            ' -1, so the first record lands in row 0.
            .RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows

                ' DoEvents lets the form repaint the progress bar during a long loop.
                Application.DoEvents()
                N = N + 1

                isR = isReadFromDr(dr)
                ' The summed day count of the group replaces whatever Days isDataFromDr read from
                ' the single row.
                isR.Days = CInt(dr("isdays"))

                Rows = Rows + 1
                Call listSpreadInsert(Rows, isR)

                ' Progress in percent: record 3 of 12 gives CInt(0.25 * 100) = 25.
                Bar.Value = CInt((N / Max) * 100)
                Bar.Text = Bar.Value & " %"
            Next
        End With

        dt.Dispose()
        dt = Nothing
    End Sub

    Private Sub listSpreadInsert(Row As Integer, isR As inwonStatRecord)
        With Me.sprList.ActiveSheet

            ' Each column is located by its key name, so the column order of the sheet does not
            ' matter here.
            .Cells(Row, .Columns("차트번호").Index).Value = isR.Chart
            .Cells(Row, .Columns("유형").Index).Value = isR.yuhyungName
            .Cells(Row, .Columns("이름").Index).Value = isR.Suname
            .Cells(Row, .Columns("성").Index).Value = isR.Sex
            .Cells(Row, .Columns("나이").Index).Value = isR.Age
            ' Blank values are skipped so the cell stays empty instead of showing a zero mask. An
            ' 8-digit yyyyMMdd value is split 4-2-2 with hyphens.
            If Trim(isR.birthDay) <> "" Then .Cells(Row, .Columns("생년월일").Index).Value = Format(Val(isR.birthDay), "0000-00-00")
            .Cells(Row, .Columns("연락처").Index).Value = isR.Tel
            ' The room code is shown as 3/4/2 digit groups. The first three digits are the same
            ' prefix that summaryDisplay uses as the ward key.
            If Trim(isR.bsCode) <> "" Then .Cells(Row, .Columns("병실").Index).Value = Format(Val(isR.bsCode), "000/0000/00")
            If Trim(isR.Ibymd) <> "" Then .Cells(Row, .Columns("입원일자").Index).Value = Format(Val(isR.Ibymd), "0000-00-00")
            If Trim(isR.Ymd) <> "" Then .Cells(Row, .Columns("진료일자").Index).Value = Format(Val(isR.Ymd), "0000-00-00")
            .Cells(Row, .Columns("일수").Index).Value = isR.Days

        End With
    End Sub


    ''' <summary>
    ''' Slot 0 of the array is never used, so the search starts at 1 and 0 means "not found". The
    ''' match ignores case.
    ''' </summary>
    Private Function gcIndexSeek(ByVal gcR() As gubunCountRecord, ByVal Gubun As String) As Integer
        Dim i As Integer

        gcIndexSeek = 0

        For i = 1 To UBound(gcR)
            If UCase(gcR(i).Gubun) = UCase(Gubun) Then
                gcIndexSeek = i
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Only the six counters are added. Names and averages stay as they are, and gcStructureAdd
    ''' recalculates the averages after the merge.
    ''' </summary>
    Private Sub gcStructureJoin(ByRef gcR As gubunCountRecord, ByVal ogcR As gubunCountRecord)
        gcR.weCount += ogcR.weCount
        gcR.weYearCount += ogcR.weYearCount
        gcR.ibCount += ogcR.ibCount
        gcR.ibYearCount += ogcR.ibYearCount
        gcR.totCount += ogcR.totCount
        gcR.totYearCount += ogcR.totYearCount
    End Sub

    ''' <summary>
    ''' Query rows with the same gubun are merged into one record. For example, gubun A with an
    ''' inpatient row of 5 followed by an outpatient row of 3 becomes ibCount 5, weCount 3, totCount
    ''' 8. A gubun that is not found is appended by growing the array by one.
    ''' </summary>
    Private Sub gcStructureAdd(ByRef gcR() As gubunCountRecord, ByVal ogcR As gubunCountRecord, Days As Integer)
        Dim Rows As Integer = gcIndexSeek(gcR, ogcR.Gubun)
        If Rows > 0 Then
            Call gcStructureJoin(gcR(Rows), ogcR)
        Else
            Rows = UBound(gcR) + 1
            ReDim Preserve gcR(Rows)
            gcR(Rows) = ogcR
        End If

        ' Averages are recomputed after every merge, so they always reflect the current totals.
        Call averCalcuate(gcR(Rows), Days)

    End Sub

    ''' <summary>
    ''' Each counter is divided by the day count and passed to RoundD with 2 as the precision
    ''' argument. For example, totCount 10 over 3 days gives 3.333… before rounding.
    ''' </summary>
    Private Sub averCalcuate(ByRef ogcR As gubunCountRecord, Days As Integer)
        ogcR.weAver = RoundD(ogcR.weCount / Days, 2, False, "")
        ogcR.weYearAver = RoundD(ogcR.weYearCount / Days, 2, False, "")
        ogcR.ibAver = RoundD(ogcR.ibCount / Days, 2, False, "")
        ogcR.ibYearAver = RoundD(ogcR.ibYearCount / Days, 2, False, "")
        ogcR.totAver = RoundD(ogcR.totCount / Days, 2, False, "")
        ogcR.totYearAver = RoundD(ogcR.totYearCount / Days, 2, False, "")
    End Sub

    ''' <summary>
    ''' The total is taken from its own query instead of by adding the displayed rows. A key that
    ''' appears under several gubun values is therefore counted once per in/out flag here.
    ''' </summary>
    Private Function summaryTotalCalculate() As gubunCountRecord
        Dim dt As DataTable
        Dim SQL As String
        Dim gcR As New gubunCountRecord: gcR.Initialize()

        SQL = " SELECT is_weibgu, COUNT(DISTINCT is_key) AS count, SUM(is_days) AS yearcount FROM " & isTable & " "
        SQL = SQL & " GROUP BY is_weibgu "
        dt = My_SELECT(myCon, SQL, "test")

        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            Return gcR
        End If

        For Each dr As DataRow In dt.Rows

            ' Flag "1" feeds the inpatient counters and every other value feeds the outpatient
            ' ones. The overall totals include both, so a key seen as both is counted twice in
            ' totCount.
            If Trim("" & dr("is_weibgu")) = "1" Then
                gcR.ibCount += dr("count")
                gcR.ibYearCount += dr("yearcount")
            Else
                gcR.weCount += dr("count")
                gcR.weYearCount += dr("yearcount")
            End If
            gcR.totCount += dr("count")
            gcR.totYearCount += dr("yearcount")
        Next

        dt.Dispose()
        dt = Nothing

        Return gcR

    End Function

    Private Sub summaryDisplay(ByVal Days As Integer)
        Dim dt As DataTable
        Dim SQL As String

        '/ 변수 초기화
        Dim isR As New inwonStatRecord
        ' gcR(0) is a placeholder that keeps slot 0 free for the "not found" result of
        ' gcIndexSeek.
        Dim gcR(0) As gubunCountRecord
        Dim nlgcR As New gubunCountRecord
        Dim Rows As Integer = -1
        Dim totgcR As New gubunCountRecord
        Dim Max As Integer = 0
        Dim N As Integer = 0

        Bar.Value = 0

        If Opt_Jinryo.Checked = True Then

            SQL = " SELECT is_jinchal AS gubun, is_jinchalname AS gubunname, is_weibgu, COUNT(DISTINCT is_key) AS count, SUM(is_days) AS yearcount FROM " & isTable & " "
            SQL = SQL & " GROUP BY is_jinchal, is_weibgu "
            SQL = SQL & " ORDER BY is_jinchal ASC, is_weibgu ASC "
        ElseIf optWard.Checked Then
            ' The ward query groups by the full room code but reports only its first three
            ' characters as gubun. gcStructureAdd then merges rooms that share that prefix into
            ' one ward row.
            SQL = " SELECT LEFT(is_bscode, 3) AS gubun, is_wardname AS gubunname, is_weibgu, COUNT(DISTINCT is_key) AS count, SUM(is_days) AS yearcount FROM " & isTable & " "
            SQL = SQL & " GROUP BY is_bscode, is_weibgu "
            SQL = SQL & " ORDER BY is_bscode ASC, is_weibgu ASC "
        Else
            SQL = " SELECT is_yuhyung AS gubun, is_yuhyungname AS gubunname, is_weibgu, COUNT(DISTINCT is_key) AS count, SUM(is_days) AS yearcount FROM " & isTable & " "
            SQL = SQL & " GROUP BY is_yuhyung, is_weibgu "
            SQL = SQL & " ORDER BY is_yuhyung ASC, is_weibgu ASC "
        End If


        dt = My_SELECT(myCon, SQL, "test")

        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If


        Max = dt.Rows.Count
        For Each dr As DataRow In dt.Rows

            Application.DoEvents()
            N = N + 1

            With nlgcR
                .Initialize()
                .Gubun = Trim("" & dr("gubun"))
                .gubunName = Trim("" & dr("gubunname"))

                ' Each grouped row carries one in/out flag, so only one side is filled and the
                ' total equals that side.
                If Trim("" & dr("is_weibgu")) = "1" Then
                    .ibCount = dr("count")
                    .ibYearCount = dr("yearcount")
                Else
                    .weCount = dr("count")
                    .weYearCount = dr("yearcount")
                End If


                .totCount = .ibCount + .weCount
                .totYearCount = .ibYearCount + .weYearCount

            End With

            Call gcStructureAdd(gcR, nlgcR, Days)

            Bar.Value = CInt((N / Max) * 100)
            Bar.Text = Bar.Value & " %"
        Next

        dt.Dispose()
        dt = Nothing

        With Me.sprList.ActiveSheet
            ' UBound(gcR) equals the number of data records, and the extra row holds the total.
            .RowCount = UBound(gcR) + 1
        End With

        For i As Integer = 1 To UBound(gcR)
            Rows += 1
            Call summarySpreadInsert(Rows, gcR(i))
        Next

        ' The total row gets the same day count as the data rows, so its averages are comparable.
        totgcR = summaryTotalCalculate()
        averCalcuate(totgcR, Days)

        totgcR.Gubun = ""
        totgcR.gubunName = "합계"
        Rows += 1
        Call summarySpreadInsert(Rows, totgcR, True)

    End Sub

    Private Sub summarySpreadInsert(Row As Integer, gcR As gubunCountRecord, Optional isTotal As Boolean = False)
        With Me.sprList.ActiveSheet

            ' The total row has an empty gubun, so its label starts with a space before the total
            ' caption.
            .Cells(Row, .Columns("구분").Index).Value = gcR.Gubun & " " & gcR.gubunName
            .Cells(Row, .Columns("실인원(입원)").Index).Value = gcR.ibCount
            .Cells(Row, .Columns("실인원(입원)").Index).Value = gcR.ibCount
            .Cells(Row, .Columns("연인원(입원)").Index).Value = gcR.ibYearCount

            .Cells(Row, .Columns("실인원평균(입원)").Index).Value = gcR.ibAver
            .Cells(Row, .Columns("연인원평균(입원)").Index).Value = gcR.ibYearAver

            .Cells(Row, .Columns("실인원(외래)").Index).Value = gcR.weCount
            .Cells(Row, .Columns("연인원(외래)").Index).Value = gcR.weYearCount
            .Cells(Row, .Columns("실인원평균(외래)").Index).Value = gcR.weAver
            .Cells(Row, .Columns("연인원평균(외래)").Index).Value = gcR.weYearAver

            .Cells(Row, .Columns("실인원").Index).Value = gcR.totCount
            .Cells(Row, .Columns("연인원").Index).Value = gcR.totYearCount

            .Cells(Row, .Columns("실인원평균").Index).Value = gcR.totAver
            .Cells(Row, .Columns("연인원평균").Index).Value = gcR.totYearAver

            If isTotal = True Then
                ' The whole row, from the first to the last column, is tinted to mark the total.
                .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightSteelBlue
            End If

        End With
    End Sub

    ''' <summary>
    ''' Counts, for each month of care, the distinct chart and admission-date pairs, then adds a
    ''' total row.
    ''' </summary>
    Private Sub summaryDisplayLastRoom(ByVal Days As Integer)
        Dim dt As DataTable
        Dim SQL As String

        '/ 변수 초기화
        Dim Rows As Integer = -1
        Dim nlgcR As New gubunCountRecord
        Dim totgcR As New gubunCountRecord
        Dim Max As Integer = 0
        Dim N As Integer = 0

        Bar.Value = 0

        ' The month key is the first six characters of is_ymd (yyyyMM).
        SQL = String.Format(" 
      SELECT LEFT(is_ymd, 6) AS ym, COUNT(DISTINCT is_chart, is_ibymd) AS count FROM {0}
      GROUP BY ym
      ORDER BY ym ", isTable)

        dt = My_SELECT(myCon, SQL, "test")

        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        Max = dt.Rows.Count

        With Me.sprList.ActiveSheet
            ' One extra row is reserved for the total.
            .RowCount = Max + 1
        End With

        totgcR.Initialize()
        For Each dr As DataRow In dt.Rows

            Application.DoEvents()
            N = N + 1

            With nlgcR
                .Initialize()
                .Gubun = Trim("" & dr("ym"))
                ' A key in yyyyMM form is shown as four year digits and two month digits with the
                ' Korean year and month suffixes.
                .gubunName = Format(Val(.Gubun), "0000년 00월")
                .totCount = dr("count")

                '/ 허가병상수를 날자로 파악
                Dim Ym As String = .Gubun & NalsuGaesan2(Val(Strings.Left(.Gubun, 4)), Val(Mid(.Gubun, 5, 2)))
                .bedCount = bedCountSeek(Ym, "")
            End With

            Rows += 1
            summarySpreadInsertLastRoom(Rows, nlgcR)

            ' The total adds the monthly counts, so a pair seen in two months is counted in both.
            ' The total row is never assigned a bed count.
            totgcR.totCount += nlgcR.totCount

            Bar.Value = CInt((N / Max) * 100)
            Bar.Text = Bar.Value & " %"
        Next

        dt.Dispose()
        dt = Nothing

        With totgcR
            .Gubun = ""
            .gubunName = "합계"

        End With

        Rows += 1
        Call summarySpreadInsertLastRoom(Rows, totgcR, True)

    End Sub
    Private Sub summarySpreadInsertLastRoom(Row As Integer, gcR As gubunCountRecord, Optional isTotal As Boolean = False)
        With Me.sprList.ActiveSheet

            ' CellX finds each cell by its column key name, like the Columns lookups in the other
            ' insert routines.
            CellX(Me.sprList.ActiveSheet, Row, "진료년월").Value = gcR.gubunName
            CellX(Me.sprList.ActiveSheet, Row, "허가병상수").Value = gcR.bedCount
            CellX(Me.sprList.ActiveSheet, Row, "임종실이용환자수").Value = gcR.totCount

            If isTotal = True Then
                .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.LightSteelBlue
            End If

        End With
    End Sub

    Friend Sub mPrint()

        Dim GubunName As String
        Dim isHeadEdit As Boolean = False
        Dim isFooterEdit As Boolean = False

        ' The two cross-tab modes set both edit flags. The remaining options only change the title
        ' suffix.
        If optKwamokYuhyung.Checked = True Then
            GubunName = "과목별 유형"
            isHeadEdit = True
            isFooterEdit = True
        ElseIf Me.opt_JinryoYuhyung.Checked = True Then
            GubunName = "진료실별 유형"
            isHeadEdit = True
            isFooterEdit = True
        ElseIf Opt_Jinryo.Checked = True Then
            GubunName = "진료실별"
        ElseIf optWard.Checked = True Then
            GubunName = "병동별"
        ElseIf optLastRoom.Checked = True Then
            GubunName = "임종실"
        Else
            GubunName = "유형별"
        End If

        Dim sYmd As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eYmd As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Dim Gubun As String = cmbMore1.Text
        ' A header with the selected cmbMore1 text is printed only when isFooterEdit is False,
        ' that is, outside the cross-tab modes.
        Dim Header As String = If(isFooterEdit = False, " 구분 : " & Gubun, "")
        ' The footer shows the searched period, with each yyyyMMdd date formatted with the Korean
        ' year, month and day suffixes.
        Dim Footer As String = " 기간 : " + Format(Val(sYmd), "0000년 00월 00일") & " ~ " & Format(Val(eYmd), "0000년 00월 00일")

        SpreadEasyPrint(sprList, sprList.ActiveSheetIndex, "기간별인원건수-" & GubunName, Header, Footer, "", isHeadEdit, FarPoint.Win.Spread.PrintHeader.Show, FarPoint.Win.Spread.PrintHeader.Show, False)


    End Sub


    ''' <summary>
    ''' Returns bsh_jinchal from the latest bsh row for this chart and admission date whose bsh_ymd
    ''' is the admission date or not later than Ymd, and passes bsh_bscode back through bsCode.
    ''' </summary>
    Public Function IbwonJinchal(ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String, Optional ByRef bsCode As String = "", Optional ByVal Symd As String = "", Optional ByRef moreExist As Boolean = False) As String
        IbwonJinchal = ""

        ' bsCode is cleared first, so a search with no match hands back an empty room code.
        bsCode = ""
        Dim sSQL As String = " SELECT bsh_ymd, bsh_jinchal, bsh_bscode FROM bsh "
        ' Each value is escaped with MySqlHelper.EscapeString before it is placed inside the
        ' quoted literal.
        sSQL = sSQL + " WHERE bsh_chart = '" & MySqlHelper.EscapeString("" & Chart) & "' "
        sSQL = sSQL + " AND bsh_ibymd = '" & MySqlHelper.EscapeString("" & Ibymd) & "' "
        sSQL = sSQL + " AND (bsh_ymd = '" & MySqlHelper.EscapeString("" & Ibymd) & "' Or bsh_ymd <= '" & MySqlHelper.EscapeString("" & Ymd) & "' )"
        ' Descending date with LIMIT 1 picks the most recent qualifying row.
        sSQL = sSQL & " ORDER BY bsh_ymd DESC "
        sSQL = sSQL & " LIMIT 1 "

        Dim dt As DataTable = My_SELECT(myCon, sSQL, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            ' Ymd is passed ByVal, so reusing it for the found date only affects the comparison
            ' below.
            Ymd = Trim("" & dt.Rows(0)("bsh_ymd"))
            bsCode = Trim("" & dt.Rows(0)("bsh_bscode"))
            IbwonJinchal = Trim("" & dt.Rows(0)("bsh_jinchal"))
            If Trim(Symd) <> "" Then
                ' The dates are compared as strings. For digit strings of equal length, such as
                ' yyyyMMdd, that order matches the calendar order.
                If Trim(Ymd) > Trim(Symd) Then
                    ' moreExist is only ever set to True here. When the condition fails, the
                    ' caller's value is left unchanged.
                    moreExist = True
                End If
            End If
        End If

        dt.Dispose()
        dt = Nothing

    End Function

End Class
End Namespace
