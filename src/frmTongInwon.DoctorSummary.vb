' Builds two count tables, one per 구분 code, and drives a graph panel. summaryDisplayYuhyung and
' summaryDisplayKwamok each query the form's working table. They fold every grouped row into a
' doctorYuhyungCountRecord keyed by its 구분 code through dyStructureAdd, dyIndexSeek and
' dyStructureJoin, and add the same row to a grand total. The matching SpreadInsert routine then
' writes one spread row per code, followed by a shaded total row. On the graph side, TongGraph1
' events keep the chosen series names in s1Name, and GraphValue redraws from InwonList whenever
' the series, chart type or item limit changes.
Option Explicit On

Imports DevExpress.XtraPrinting
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Drawing.Printing
Imports cspModCommon
Imports cspModComSpread

Namespace lanraLio
Partial Public Class frmTongInwon
    Inherits System.Windows.Forms.Form

#Region " 통계 "

    ''' <summary>
    ''' 통계현황 - 의사별(구분별,유형별)
    ''' </summary>
    Private Sub summaryDisplayYuhyung(Days As Integer)
        Dim AdoRes As DataTable
        Dim SQL As String

        ' dyR is reused for every row, but Initialize gives it a fresh 11-slot ycR array each
        ' time. Records already stored in ar therefore keep their own counts instead of sharing an
        ' array with later rows.
        Dim dyR As New doctorYuhyungCountRecord
        Dim Total As New doctorYuhyungCountRecord
        Dim nRow As Integer = -1

        Dim Rowcount As Integer = 0
        Dim CurRow As Integer = 0

        Bar.Value = 0
        ' Slot 0 of ar stays empty because dyIndexSeek returns 0 for "not found". Real records
        ' start at index 1, so UBound(ar) equals the number of distinct codes.
        Dim ar() As doctorYuhyungCountRecord = Nothing
        ReDim Preserve ar(0)

        ' The query returns one row per jinchal, yuhyung and weibgu combination. A single code can
        ' therefore arrive in several rows, and dyStructureAdd sums them.
        SQL = " SELECT is_jinchal AS gubun, is_jinchalname AS gubunname, is_yuhyung, is_weibgu, SUM(is_ibcount) AS ibcount, SUM(is_tecount) AS tecount , SUM(is_indays) AS yearcount FROM " & Me.isTable & " " & vbCrLf & _
               "                GROUP BY is_jinchal, is_yuhyung, is_weibgu " & vbCrLf & _
               "                ORDER BY is_jinchal ASC, is_weibgu ASC "

        AdoRes = modCommon.My_SELECT(modCommon.myCon, SQL, "test")

        ' With no rows, the sheet is left untouched and no total row is written.
        If AdoRes.Rows.Count < 1 Then
            AdoRes.Dispose()
            AdoRes = Nothing
        Else
            With Total
                .Initialize()
            End With

            Rowcount = AdoRes.Rows.Count

            For Each Dr As DataRow In AdoRes.Rows
                ' 쓰래드 체크
                System.Windows.Forms.Application.DoEvents()
                CurRow += 1

                With dyR
                    .Initialize()
                    .Gubun = Trim(Dr.Item("gubun") & "")
                    .gubunName = Trim(Dr.Item("gubunname") & "")
                    .Weibgu = Trim(Dr.Item("is_weibgu") & "")
                    .Yuhyung = Trim(Dr.Item("is_yuhyung") & "")

                    ' Rows with weibgu "1" carry the ib/te/in sums; any other row carries only
                    ' yearcount, which is stored as weCount. Each value goes both to the slot
                    ' numbered Val(Yuhyung) and to slot 0, the all-types column. For example,
                    ' yuhyung "4" with ibcount 3 gives ycR(4).ibCount = 3 and ycR(0).ibCount = 3.
                    ' An empty Yuhyung gives Val 0, so the value lands only in slot 0. ycR only
                    ' has slots 0 to 10.
                    If Trim(Dr.Item("is_weibgu") & "") = "1" Then
                        .ycR(Val(.Yuhyung)).ibCount = CDbl(Dr.Item("ibcount"))
                        .ycR(Val(.Yuhyung)).teCount = CDbl(Dr.Item("tecount"))
                        .ycR(Val(.Yuhyung)).inCount = CDbl(Dr.Item("yearcount"))

                        .ycR(0).ibCount = CDbl(Dr.Item("ibcount"))
                        .ycR(0).teCount = CDbl(Dr.Item("tecount"))
                        .ycR(0).inCount = CDbl(Dr.Item("yearcount"))
                    Else
                        .ycR(Val(.Yuhyung)).weCount = CInt(Dr.Item("yearcount"))
                        .ycR(0).weCount = CInt(Dr.Item("yearcount"))
                    End If

                    ' Example: code A with yuhyung 4 and ibcount 3, then with yuhyung 5 and
                    ' ibcount 2, ends as ycR(4)=3, ycR(5)=2, ycR(0)=5. The total gains the same
                    ' amounts.
                    dyStructureAdd(ar, dyR)
                    dyStructureJoin(Total, dyR)
                End With

                ' Rowcount is at least 1 in this branch, so the division is defined. With 3 rows
                ' the bar reads 33, 67, 100, because CInt rounds 66.67 up.
                Bar.Value = CInt(CurRow / Rowcount * 100)
                Bar.Text = Bar.Value & " %"
            Next

            AdoRes.Dispose()
            AdoRes = Nothing

            ' One sheet row per code (slots 1 to UBound) plus one row for the total.
            sprList.ActiveSheet.RowCount = UBound(ar) + 1

            ' Codes fill rows 0 to n-1 in the order they were first seen, which follows the
            ' query's ORDER BY.
            For ii = 1 To UBound(ar)
                nRow += 1
                summaryYuhyungSpreadInsert(nRow, ar(ii), False)
            Next

            With Total
                .Gubun = ""
                .gubunName = "합계"
            End With

            ' The total lands at row n, the last row sized above.
            nRow += 1
            summaryYuhyungSpreadInsert(nRow, Total, True)

        End If

    End Sub

    ''' <summary>
    ''' Writes one record into sheet index 1, finding each cell by a column name built from the slot
    ''' number, so slot 4 maps to "04_외래". Only slots 0 and 4 to 9 have columns. Slots 1 to 3 and 10
    ''' still feed slot 0 and the total but get no columns of their own. Format "#,###" shows 1234
    ''' as "1,234" and shows zero as an empty cell.
    ''' </summary>
    Private Sub summaryYuhyungSpreadInsert(Row As Integer, ndyR As doctorYuhyungCountRecord, Optional isTotal As Boolean = False)
        With sprList.Sheets(1)

            .Cells(Row, .Columns("구분").Index).Value = ndyR.Gubun & " " & ndyR.gubunName
            For ii As Integer = 0 To 9

                Select Case ii
                    Case 0, 4, 5, 6, 7, 8, 9
                        .Cells(Row, .Columns(Format(ii, "00") & "_외래").Index).Value = Format(ndyR.ycR(ii).weCount, "#,###")
                        .Cells(Row, .Columns(Format(ii, "00") & "_입원").Index).Value = Format(ndyR.ycR(ii).ibCount, "#,###")
                        .Cells(Row, .Columns(Format(ii, "00") & "_퇴원").Index).Value = Format(ndyR.ycR(ii).teCount, "#,###")
                        .Cells(Row, .Columns(Format(ii, "00") & "_재원").Index).Value = Format(ndyR.ycR(ii).inCount, "#,###")
                End Select
            Next

            ' Shades the total row across every column so it stands out from the code rows.
            If isTotal Then .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.LightSteelBlue

        End With
    End Sub

    ''' <summary>
    ''' 통계현황 - 의사별(과목별)
    ''' </summary>
    Private Sub summaryDisplayKwamok()
        Dim AdoRes As DataTable
        Dim SQL As String

        Dim dyR As New doctorYuhyungCountRecord
        Dim Total As New doctorYuhyungCountRecord
        Dim nRow As Integer = -1

        Dim Rowcount As Integer = 0
        Dim CurRow As Integer = 0

        Bar.Value = 0

        Dim ar() As doctorYuhyungCountRecord = Nothing
        ReDim Preserve ar(0)

        ' count is the number of distinct is_key values within one kwamok/weibgu/yuhyung group.
        ' Slot 0 and the total add these per-group counts together rather than recounting distinct
        ' keys.
        SQL = " SELECT is_kwamok AS gubun, is_kwamokname AS gubunname, is_weibgu, is_yuhyung, SUM(is_firstcount) AS firstcount, COUNT(DISTINCT is_key) AS count, SUM(is_days) AS yearcount FROM " & Me.isTable & " "
        SQL &= " GROUP BY is_kwamok, is_weibgu, is_yuhyung "
        SQL &= " ORDER BY is_kwamok ASC, is_weibgu ASC, is_yuhyung "

        AdoRes = modCommon.My_SELECT(modCommon.myCon, SQL, "test")

        If AdoRes.Rows.Count < 1 Then
            AdoRes.Dispose()
            AdoRes = Nothing
        Else
            With Total
                .Initialize()
            End With

            Rowcount = AdoRes.Rows.Count

            For Each Dr As DataRow In AdoRes.Rows
                ' 쓰래드 체크
                System.Windows.Forms.Application.DoEvents()
                CurRow += 1


                With dyR
                    .Initialize()
                    .Gubun = Trim(Dr.Item("gubun") & "")
                    .gubunName = Trim(Dr.Item("gubunname") & "")
                    .Weibgu = Trim(Dr.Item("is_weibgu") & "")
                    .Yuhyung = Trim(Dr.Item("is_yuhyung") & "")

                    ' Rows with weibgu "1" fill ibCount (distinct keys) and inCount (sum of
                    ' is_days). Other rows fill firstCount and weCount. As above, each value goes
                    ' to both its yuhyung slot and slot 0.
                    If Trim(Dr.Item("is_weibgu") & "") = "1" Then
                        .ycR(Val(.Yuhyung)).ibCount = CDbl(Dr.Item("count"))
                        .ycR(Val(.Yuhyung)).inCount = CDbl(Dr.Item("yearcount"))

                        .ycR(0).ibCount = CDbl(Dr.Item("count"))
                        .ycR(0).inCount = CDbl(Dr.Item("yearcount"))
                    Else
                        ' firstCount and weCount are Integer fields, so CInt rounds the summed
                        ' values.
                        .ycR(Val(.Yuhyung)).firstCount = CInt(Dr.Item("firstcount"))
                        .ycR(Val(.Yuhyung)).weCount = CInt(Dr.Item("yearcount"))

                        .ycR(0).firstCount = CInt(Dr.Item("firstcount"))
                        .ycR(0).weCount = CInt(Dr.Item("yearcount"))
                    End If

                    dyStructureAdd(ar, dyR)
                    dyStructureJoin(Total, dyR)
                End With

                Bar.Value = CInt(CurRow / Rowcount * 100)
                Bar.Text = Bar.Value & " %"
            Next

            AdoRes.Dispose()
            AdoRes = Nothing

            ' Sized the same way as the other summary: one row per code plus the total row.
            sprList.ActiveSheet.RowCount = UBound(ar) + 1

            For ii = 1 To UBound(ar)
                nRow += 1
                summaryKwamokSpreadInsert(nRow, ar(ii))
            Next

            With Total
                .Gubun = ""
                .gubunName = "합계"
            End With

            nRow += 1
            summaryKwamokSpreadInsert(nRow, Total, True)

        End If

    End Sub

    ''' <summary>
    ''' Writes to sheet index 2 using four columns per shown slot, for example "05_외래_초진" for slot
    ''' 5. The same slot selection, zero-as-blank formatting and total shading apply as in
    ''' summaryYuhyungSpreadInsert.
    ''' </summary>
    Private Sub summaryKwamokSpreadInsert(Row As Integer, ndyR As doctorYuhyungCountRecord, Optional isTotal As Boolean = False)
        With sprList.Sheets(2)
            .Cells(Row, .Columns("구분").Index).Value = ndyR.Gubun & " " & ndyR.gubunName
            For ii As Integer = 0 To 9
                Select Case ii
                    Case 0, 4, 5, 6, 7, 8, 9
                        .Cells(Row, .Columns(Format(ii, "00") & "_외래_초진").Index).Value = Format(ndyR.ycR(ii).firstCount, "#,###")
                        .Cells(Row, .Columns(Format(ii, "00") & "_외래_건수").Index).Value = Format(ndyR.ycR(ii).weCount, "#,###")
                        .Cells(Row, .Columns(Format(ii, "00") & "_입원_실인원").Index).Value = Format(ndyR.ycR(ii).ibCount, "#,###")
                        .Cells(Row, .Columns(Format(ii, "00") & "_입원_연인원").Index).Value = Format(ndyR.ycR(ii).inCount, "#,###")
                End Select
            Next
            If isTotal Then .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.LightSteelBlue
        End With
    End Sub

    ''' <summary>
    ''' Linear search from index 1 that ignores case through UCase. The double negative is plain
    ''' equality. It returns the first matching index, or 0 when nothing matches, which is why slot
    ''' 0 of the array is never used for data.
    ''' </summary>
    Private Function dyIndexSeek(dyR() As doctorYuhyungCountRecord, Gubun As String) As Integer
        Dim nReturn As Integer = 0

        For ii As Integer = 1 To UBound(dyR)
            If Not UCase(dyR(ii).Gubun) <> UCase(Gubun) Then
                nReturn = ii
                Exit For
            End If
        Next

        Return nReturn

    End Function

    ''' <summary>
    ''' Adds all five counters of every one of the 11 slots from odyR into ndyR. Code and name
    ''' fields are left alone, so the target keeps its own identity. ndyR.ycR must already be
    ''' allocated, which holds for Total after Initialize and for records copied from an initialized
    ''' dyR.
    ''' </summary>
    Private Sub dyStructureJoin(ByRef ndyR As doctorYuhyungCountRecord, odyR As doctorYuhyungCountRecord)
        For ii As Integer = 0 To 10
            With ndyR.ycR(ii)
                .firstCount += odyR.ycR(ii).firstCount
                .weCount += odyR.ycR(ii).weCount
                .ibCount += odyR.ycR(ii).ibCount
                .teCount += odyR.ycR(ii).teCount
                .inCount += odyR.ycR(ii).inCount
            End With
        Next
    End Sub

    ''' <summary>
    ''' dyR is passed ByRef so that the ReDim Preserve resize reaches the caller's array. A code
    ''' already present is merged into its record; a new code is appended one past the end.
    ''' </summary>
    Private Sub dyStructureAdd(ByRef dyR() As doctorYuhyungCountRecord, odyR As doctorYuhyungCountRecord)
        Dim idx As Integer = dyIndexSeek(dyR, odyR.Gubun)

        If idx > 0 Then
            dyStructureJoin(dyR(idx), odyR)
        Else
            idx = UBound(dyR) + 1
            ReDim Preserve dyR(idx)
            ' The structure is copied, but its ycR array stays shared with the caller's dyR until
            ' that record is initialized again.
            dyR(idx) = odyR
        End If

    End Sub

#End Region

#Region " Graph "

#Region " Graph Setting "
    ''' <summary>
    ''' On load, the graph controls are hidden and the controller is bound to sprList_Sheet1. Graph
    ''' is created here, so it must exist before any of the handlers below call it.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        SetTongGraphEnable(False)

        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)

        SetCmbOptionItemAdd()
        SetGraphDesignLocation()
    End Sub

    Private Sub SetCmbOptionItemAdd()
        ' These strings must match the Case labels in TongGraph1_cmbOptionSeries. "bar" is
        ' preselected.
        TongGraph1.cmbOptionItemAdd(New String() {"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub SetTongGraphEnable(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub SetGraphDesignLocation()
        TongGraph1.SetCmkLocation(81, 1)
        TongGraph1.SetpnlTxt(208, 1)
        TongGraph1.SetCmbOptionSeriesLocation(350, 1)
    End Sub

#End Region

#Region " tongGraph1Control.vb "
    ''' <summary>
    ''' sender carries the checkbox state as a Boolean. Checking fills the series list and shows the
    ''' design parts; unchecking hides the sheet header and all parts.
    ''' </summary>
    Private Sub TongGraph1_chkGraphChecked(sender As Object, e As EventArgs) Handles TongGraph1.chkGraphChecked

        If sender Then
            cmbGraphItemsAdd()
            TongGraph1.SetDesignVisible(TongGraph1, True, False, True, True, False)
        Else
            Graph.SetSheetHeaderVisible(False)
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Each item's text and series name are identical and must match the Case labels in
    ''' SetGraphValue.
    ''' </summary>
    Private Sub cmbGraphItemsAdd()

        TongGraph1.cmkGraphItemAdd("실인원(입원)", New String() {"실인원(입원)"})
        TongGraph1.cmkGraphItemAdd("연인원(입원)", New String() {"연인원(입원)"})

        TongGraph1.cmkGraphItemAdd("실인원(외래)", New String() {"실인원(외래)"})
        TongGraph1.cmkGraphItemAdd("연인원(외래)", New String() {"연인원(외래)"})

        TongGraph1.cmkGraphItemAdd("실인원합계", New String() {"실인원합계"})
        TongGraph1.cmkGraphItemAdd("연인원합계", New String() {"연인원합계"})
    End Sub

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        ' sender is the array of checked series names. It is kept in s1Name so that later redraws
        ' reuse it, and it stays Nothing until the first selection, which the other handlers test.
        s1Name = CType(sender, String())
        GraphValue()

        Graph.SetSheetHeaderVisible(True)
    End Sub

    Private Sub TongGraph1_KeyDownValue(sender As Object) Handles TongGraph1.KeyDownValue
        If s1Name IsNot Nothing Then
            GraphValue()
        End If
    End Sub
#End Region

#Region " GraphValue "

    Private Sub GraphValue()
        ' The plot-area label depends on which option button is checked.
        Dim Bunggi As String = If(Opt_Jinryo.Checked, "진료실별", "유형별")

        ' Items are sorted by Yall, largest first, so the item limit keeps the biggest ones. The
        ' anonymous type is read late-bound in SetGraphValue.
        Dim InwonListArr = InwonList.OrderByDescending(Function(i) i.Yall).Select(Function(i) New With {.Myung = i.Myung, .SilIbInwon = i.SilIbInwon,
                                                                                                         .YeonIbInwon = i.YeonIbInwon, .SilWeInwon = i.SilWeInwon,
                                                                                                         .YeonWeInwon = i.YeonWeInwon, .Sall = i.Sall, .Yall = i.Yall}).ToArray() ' 연도합계기준으로 OrderBy
        ' The order matters: old series are cleared first, new ones are added, and ChartAdd runs
        ' last, after the plot area is set.
        Graph.Clear()

        SetGraphValue(InwonListArr)

        Graph.YpaFontChange(New Font("regular", 6))
        Graph.YPlotAreaAdd("기간별 인원건수", Bunggi)

        Graph.ChartAdd()
    End Sub


    '##################################################################################
    ' data 별 그래프에 그려질 sheet의 열을 결정
    '##################################################################################
    Private Sub SetGraphValue(InwonListArr As Array)
        ' Number is the last zero-based item index to plot. The loop exits after that item, so
        ' Number+1 items are drawn.
        Dim Number As Integer = GraphValue_Number()
        Dim aa As Integer = -1
        For Each i In InwonListArr
            aa += 1
            Dim y_value As Integer = 0

            ' Adds one point per selected series for each item. A name matching no Case gives a
            ' value of 0.
            For stringCount As Integer = 0 To s1Name.Length - 1
                Select Case s1Name(stringCount)
                    Case "실인원(입원)"
                        y_value = CInt(i.SilIbInwon)
                    Case "연인원(입원)"
                        y_value = CInt(i.YeonIbInwon)
                    Case "실인원(외래)"
                        y_value = CInt(i.SilWeInwon)
                    Case "연인원(외래)"
                        y_value = CInt(i.YeonWeInwon)
                    Case "실인원합계"
                        y_value = CInt(i.Sall)
                    Case "연인원합계"
                        y_value = CInt(i.Yall)
                End Select

                Graph.YSeriesAdd(CStr(i.Myung), y_value, s1Name(stringCount))
            Next

            ' Number 에 맞춰 for 문 종료
            If (Number = aa) Then Exit For
        Next
    End Sub

    Private Function GraphValue_Number() As Integer
        ' Blank or non-numeric text gives Val 0, which means all items. For example, "5" with 12
        ' items returns 4 (the top five), and "20" is capped at 11.
        Dim Number As Integer = CInt(Val(TongGraph1.GetTxt()))
        Dim Value As Integer = If(Number = 0, InwonList.Count - 1, Number - 1)
        If (Value > InwonList.Count - 1) Then Value = InwonList.Count - 1
        Return Value
    End Function
#End Region


    ''' <summary>
    ''' sender is the chosen chart-type string; an unknown string leaves the series kind unchanged.
    ''' The chart is redrawn only once series have been picked.
    ''' </summary>
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        Select Case sender
            Case "bar" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Bar)
            Case "line" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Line)
            Case "Clusterbar" : Graph.SetSeries(SpreadGraphController.KindOfSeries.clusterBar)
            Case "Point" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Point)
            Case "Area" : Graph.SetSeries(SpreadGraphController.KindOfSeries.Area)
        End Select

        If s1Name IsNot Nothing Then
            GraphValue()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Holds the flat fields of one statistics row. Initialize resets strings to "" and numbers to
    ''' 0, so a reused instance carries nothing over.
    ''' </summary>
    Private Structure inwonStatRecord
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Kwamok As String
        Public Ibymd As String
        Public Teymd As String
        Public Ymd As String
        Public yuhyungName As String
        Public jinchalName As String
        Public kwamokName As String
        Public Suname As String
        Public Sex As String
        Public Age As String
        Public birthDay As String
        Public Tel As String
        Public bsCode As String
        Public wardName As String
        Public Symd As String
        Public Eymd As String
        Public Days As Integer
        Public inDays As Integer
        Public Key As String
        Public inCount As Integer
        Public teCount As Integer
        Public firstCount As Integer
        Public moreExist As Boolean

        Public Sub Initialize()
            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Kwamok = ""
            Ibymd = ""
            Teymd = ""
            Ymd = ""
            yuhyungName = ""
            jinchalName = ""
            kwamokName = ""
            Suname = ""
            Sex = ""
            Age = ""
            birthDay = ""
            Tel = ""
            bsCode = ""
            wardName = ""
            Symd = ""
            Eymd = ""
            Days = 0
            inDays = 0
            Key = ""
            inCount = 0
            teCount = 0
            firstCount = 0
            moreExist = False
        End Sub
    End Structure

    ''' <summary>
    ''' Holds counts, yearly counts, averages and a bed count for one code; Initialize sets all of
    ''' them to zero.
    ''' </summary>
    Private Structure gubunCountRecord
        Public Gubun As String
        Public gubunName As String
        Public ibCount As Double
        Public ibYearCount As Double
        Public ibAver As Double
        Public ibYearAver As Double
        Public weCount As Double
        Public weYearCount As Double
        Public weAver As Double
        Public weYearAver As Double
        Public totCount As Double
        Public totYearCount As Double
        Public totAver As Double
        Public totYearAver As Double
        Public bedCount As Double

        Public Sub Initialize()
            Gubun = ""
            gubunName = ""
            ibCount = 0
            ibYearCount = 0
            ibAver = 0
            ibYearAver = 0
            weCount = 0
            weYearCount = 0
            weAver = 0
            weYearAver = 0
            totCount = 0
            totYearCount = 0
            totAver = 0
            totYearAver = 0
            bedCount = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the counters for one yuhyung slot, which dyStructureJoin adds field by field.
    ''' </summary>
    Private Structure yuhyungCountRecord
        Public firstCount As Integer
        Public weCount As Integer
        Public ibCount As Double
        Public teCount As Double
        Public inCount As Double

        Public Sub Initialize()
            firstCount = 0
            weCount = 0
            ibCount = 0
            teCount = 0
            inCount = 0
            weCount = 0
        End Sub
    End Structure

    ''' <summary>
    ''' ycR holds slots 0 to 10: slot 0 collects every type, and the other slots are indexed by
    ''' Val(Yuhyung).
    ''' </summary>
    Private Structure doctorYuhyungCountRecord
        Public Gubun As String
        Public gubunName As String
        Public Weibgu As String
        Public Yuhyung As String
        Public ycR() As yuhyungCountRecord

        Public Sub Initialize()
            Gubun = ""
            gubunName = ""
            Weibgu = ""
            Yuhyung = ""
            ycR = Nothing
            ' ReDim Preserve on Nothing allocates a new 11-element array of zeroed counters.
            ' Without it, a record made with New has no ycR, and the indexing done by the
            ' summaries and by dyStructureJoin fails.
            ReDim Preserve ycR(10)
        End Sub
    End Structure

    ''' <summary>
    ''' Holds one graph item. Sall and Yall come from the caller rather than being computed here.
    ''' </summary>
    Private Structure InwonModel
        Public Myung As String
        Public SilIbInwon As Integer
        Public YeonIbInwon As Integer
        Public SilWeInwon As Integer
        Public YeonWeInwon As Integer
        Public Sall As Integer
        Public Yall As Integer

        Public Sub New(Myung As String, SilIbInwon As Integer, YeonIbInwon As Integer, SilWeInwon As Integer, YeonWeInwon As Integer, Sall As Integer, Yall As Integer)
            Me.Myung = Myung
            Me.SilIbInwon = SilIbInwon
            Me.YeonIbInwon = YeonIbInwon
            Me.SilWeInwon = SilWeInwon
            Me.YeonWeInwon = YeonWeInwon
            Me.Sall = Sall
            Me.Yall = Yall
        End Sub
    End Structure

End Class
End Namespace
