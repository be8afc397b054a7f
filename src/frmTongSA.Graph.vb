' Draws the statistics chart from the form's current result lists. GraphValue picks the source
' list and captions from the checked option button and sorts rows by Tuyeo, largest first. It
' passes them to SetsvGraphValue, or to GraphValue_YaksuCode for the remaining option, then adds
' the plot area and chart. The series names in s1Name come from the TongGraph1 check-list event
' and choose which values become points. Option Strict Off lets the anonymous rows, passed as
' Array and Object, be read late-bound.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports pelnodexModels.CodeInfo
Imports pelnodexModCommon.CommonModule
Imports pelnodexModels
Imports pelnodexModels.CodeInfo.TO21
Imports pelnodexModels.StatSQL
Imports pelnodexModComSpread.SpreadGraphController
Imports pelnodexModComSpread.SpreadGraphController.KindOfSeries
Imports GrapeCity.FormulaEngine

Namespace lanraLio
Partial Public Class frmTongSA
	Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' One result row: a code, a name, the Tuyeo amount and the Inwon value.
    ''' </summary>
    Private Structure SAModel
        Public Code As String
        Public Myung As String
        Public Tuyeo As Double
        Public Inwon As Double
        Public Sub New(Code As String, Myung As String, Tuyeo As Double, Inwon As Double)
            Me.Code = Code
            Me.Myung = Myung
            Me.Tuyeo = Tuyeo
            Me.Inwon = Inwon
        End Sub
    End Structure

    Private Sub GraphValue()
        Dim ArrList As Array
        Dim sGraphCaption As String = ""
        Dim sGraphYTitle As String = ""
        ' Clearing first makes every redraw replace the previous series rather than add to them.
        Graph.Clear()

        If optJinchal.Checked Then
            ' The descending sort puts the largest rows first, so the row cut-off in
            ' SetsvGraphValue keeps the top entries.
            ArrList = JinchalList.OrderByDescending(Function(s) s.Tuyeo).Select(Function(s) New With {.Code = s.Code, .Myung = s.Myung, .Tuyeo = s.Tuyeo, .Inwon = s.Inwon}).ToArray
            SetsvGraphValue(ArrList)
            sGraphCaption = vbCrLf & "진료실별"
            sGraphYTitle = "진료실명"
        ElseIf optChart.Checked Then
            ArrList = SAList.OrderByDescending(Function(s) s.Tuyeo).Select(Function(s) New With {.Code = s.Code, .Myung = s.Myung, .Tuyeo = s.Tuyeo, .Inwon = s.Inwon}).ToArray
            SetsvGraphValue(ArrList)
            sGraphCaption = vbCrLf & "차트번호별"
            sGraphYTitle = "성명"
        ElseIf (optHCode.Checked Or optMCode.Checked) Then
            ArrList = SAList.OrderByDescending(Function(s) s.Tuyeo).Select(Function(s) New With {.Code = s.Code, .Myung = s.Myung, .Tuyeo = s.Tuyeo, .Inwon = s.Inwon}).ToArray
            SetsvGraphValue(ArrList)
            sGraphCaption = vbCrLf & If(optHCode.Checked, "항코드별", "항목코드별")
            sGraphYTitle = TongGraph1.GetCmbTXT
        Else

            ' This branch projects only Code and Tuyeo, because GraphValue_YaksuCode plots just
            ' the amount.
            ArrList = SAList.OrderByDescending(Function(s) s.Tuyeo).Select(Function(s) New With {.Code = s.Code, .Tuyeo = s.Tuyeo}).ToArray
            GraphValue_YaksuCode(ArrList)
            sGraphCaption = vbCrLf & "약수가코드별"
            sGraphYTitle = "투여량"
        End If
        Graph.YPlotAreaAdd(sGraphCaption, sGraphYTitle)
        Graph.ChartAdd()
        Graph.SetSheetHeaderVisible(True)

    End Sub


    Private Sub SetsvGraphValue(SAListArr As Array)
        Dim ColTag As String = TongGraph1.GetCmbTXT
        Dim seriesName As String = ""
        ' The loop below stops once the row index equals this value. For example, 9 plots rows 0
        ' through 9, ten rows in all. A value that no index reaches plots every row.
        Dim ArrNumber As Integer = If(optJinchal.Checked, GraphValue_Number(JinchalList), GraphValue_Number(SAList))
        ' Starting at -1 makes the first row's index 0 after the increment.
        Dim Number As Integer = -1
        Dim erHeader As String = ""
        For Each s In SAListArr
            Number += 1


            If (optJinchal.Checked) Then
                ' Room names are cut to six characters to keep series labels short.
                seriesName = Strings.Left(s.Myung, 6)
                erHeader = "금액"
            ElseIf (optChart.Checked) Then
                seriesName = s.Myung
                erHeader = "금액"

            ElseIf (optHCode.Checked Or optMCode.Checked) Then

                seriesName = GetoptHMcodeValue(s, ColTag)
                erHeader = "인원수"

            End If

            Dim sGraphValue As String = ""
            Dim dGraphValue As Double = 0
            ' Each selected series name is checked in turn. Only "투여량" and the option's erHeader
            ' make a point, so a row adds at most two points.
            For i As Integer = 0 To s1Name.Length - 1
                Select Case s1Name(i)
                    Case "투여량"
                        dGraphValue = s.Tuyeo
                        sGraphValue = "투여량"
                    ' erHeader is "금액" for room and chart options but "인원수" for code options, and
                    ' in every case it plots Inwon.
                    Case erHeader
                        dGraphValue = s.Inwon
                        sGraphValue = erHeader
                    Case Else
                        Continue For
                End Select
                Graph.YSeriesAdd(seriesName, dGraphValue, sGraphValue)
            Next
            If ArrNumber = Number Then Exit For
        Next
    End Sub
    Private Function GetoptHMcodeValue(s As Object, coltag As String) As String

        GetoptHMcodeValue = ""

        ' The combo text picks the label field; any other text leaves the series name empty.
        Select Case coltag

            Case "코드"

                GetoptHMcodeValue = s.Code

            Case "약수가명칭"

                GetoptHMcodeValue = s.Myung

        End Select

    End Function

    Private Sub TongGraph1_cmkGraphValueCheckList(sender As Object, e As EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        ' The event sender carries the checked series names as a string array.
        s1Name = CType(sender, String())

        GraphValue()

    End Sub
    Private Sub TongGraph1_cmbOptionSeries(sender As Object, e As EventArgs) Handles TongGraph1.cmbOptionSeries
        ' A sender value outside these five leaves the series kind unchanged, but the chart is
        ' still redrawn below.
        Select Case sender
            Case "bar"
                Graph.SetSeries(KindOfSeries.Bar)
            Case "line"
                Graph.SetSeries(KindOfSeries.Line)
            Case "Clusterbar"
                Graph.SetSeries(KindOfSeries.ClusterBar)
            Case "Point"
                Graph.SetSeries(KindOfSeries.Point)
            Case "Area"
                Graph.SetSeries(KindOfSeries.Area)
        End Select
        ' The redraw is skipped until series names have been chosen, except when optPCode is
        ' checked.
        If s1Name Is Nothing And optPCode.Checked = False Then Exit Sub
        GraphValue()
    End Sub

    Private Sub TongGraphVisbile(bool As Boolean)
        TongGraph1.chkGraphVisible(bool)
    End Sub

    Private Sub chkLDrg_CheckedChanged(sender As Object, e As EventArgs) Handles chkLDrg.CheckedChanged
        saDisplay()
    End Sub
End Class
End Namespace
