Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

<Assembly: InternalsVisibleTo("Tests")>

Namespace pelnodexModComSpread

    ''' <summary>The maker's helpers for FpSpread sheets.</summary>
    Public Module modComSpread

        ' Last header-click sort of each sheet: the column and whether it ran descending.
        Private ReadOnly LastSort As New Dictionary(Of SheetView, KeyValuePair(Of Integer, Boolean))

#Region "Cells"
        ''' <summary>
        ''' The cell at row and col, each given as an index or as its header label (the column
        ''' header's text for col, the row header's text for row). An unknown label throws.
        ''' </summary>
        <Extension()>
        Public Function CellX(ByVal sv As SheetView, ByVal row As Object, ByVal col As Object) As Cell
            Return sv.Cells(RowIndex(sv, row), ColumnIndex(sv, col))
        End Function

        ''' <summary>The block of cells from (row, col) to (row2, col2), indexes or header labels.</summary>
        <Extension()>
        Public Function CellX(ByVal sv As SheetView, ByVal row As Object, ByVal col As Object, ByVal row2 As Object, ByVal col2 As Object) As Cell
            Return sv.Cells(RowIndex(sv, row), ColumnIndex(sv, col), RowIndex(sv, row2), ColumnIndex(sv, col2))
        End Function

        Private Function ColumnIndex(ByVal sv As SheetView, ByVal col As Object) As Integer
            If Not TypeOf col Is String Then Return CInt(col)
            For i As Integer = 0 To sv.ColumnCount - 1
                If sv.Columns(i).Label = CStr(col) Then Return i
            Next
            Throw New ArgumentException("No column labelled """ & CStr(col) & """ in sheet " & sv.SheetName & ".", "col")
        End Function

        Private Function RowIndex(ByVal sv As SheetView, ByVal row As Object) As Integer
            If Not TypeOf row Is String Then Return CInt(row)
            For i As Integer = 0 To sv.RowCount - 1
                If sv.Rows(i).Label = CStr(row) Then Return i
            Next
            Throw New ArgumentException("No row labelled """ & CStr(row) & """ in sheet " & sv.SheetName & ".", "row")
        End Function

        ''' <summary>Moves the active row down to the next visible row.</summary>
        <Extension()>
        Public Sub MoveNextRow(ByVal sv As SheetView)
            For r As Integer = sv.ActiveRowIndex + 1 To sv.RowCount - 1
                If sv.Rows(r).Visible Then
                    sv.ActiveRowIndex = r
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>Spans the block, writes text into it and aligns it; font Nothing keeps the cell's font.</summary>
        Public Sub AddSpanSet(ByVal sv As SheetView, ByVal row As Integer, ByVal col As Integer, ByVal rowCount As Integer, ByVal colCount As Integer,
                              ByVal text As String, ByVal font As Font, ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment)
            sv.AddSpanCell(row, col, rowCount, colCount)
            With sv.Cells(row, col)
                .Value = text
                If font IsNot Nothing Then .Font = font
                .HorizontalAlignment = hAlign
                .VerticalAlignment = vAlign
            End With
        End Sub
#End Region

#Region "Behaviour"
        ''' <summary>Gives every FpSpread on the form (at any depth) the arrow cursor.</summary>
        Public Sub SpreadSetCursor(ByVal form As Control)
            For Each c As Control In form.Controls
                If TypeOf c Is FpSpread Then c.Cursor = Cursors.Default
                SpreadSetCursor(c)
            Next
        End Sub

        ''' <summary>
        ''' A column-header click sorts the rows of the spread's active sheet (down to its last row
        ''' holding data) by that column: ascending first, then the other way on each further click
        ''' of the same column. Numbers (also "1,234") compare as numbers, the rest as text.
        ''' </summary>
        Public Sub SpreadSort(ByVal sender As Object, ByVal e As CellClickEventArgs)
            If e.ColumnHeader Then SortSheet(CType(sender, FpSpread).ActiveSheet, e.Column)
        End Sub

        Friend Sub SortSheet(ByVal sv As SheetView, ByVal column As Integer)
            Dim desc As Boolean = False
            Dim last As KeyValuePair(Of Integer, Boolean)
            If LastSort.TryGetValue(sv, last) AndAlso last.Key = column Then desc = Not last.Value
            LastSort(sv) = New KeyValuePair(Of Integer, Boolean)(column, desc)

            Dim rowCount As Integer = sv.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            Dim rows As New List(Of Object()())
            For r As Integer = 0 To rowCount - 1
                Dim cells(sv.ColumnCount - 1)() As Object
                For c As Integer = 0 To sv.ColumnCount - 1
                    With sv.Cells(r, c)
                        cells(c) = New Object() {.Value, .Tag, .ForeColor, .BackColor, .Font}
                    End With
                Next
                rows.Add(cells)
            Next

            ' Ties keep their order.
            Dim order As List(Of Integer) = Enumerable.Range(0, rowCount).ToList()
            order.Sort(Function(i, j)
                           Dim k As Integer = CompareValues(rows(i)(column)(0), rows(j)(column)(0))
                           If desc Then k = -k
                           Return If(k <> 0, k, i.CompareTo(j))
                       End Function)

            For r As Integer = 0 To rowCount - 1
                For c As Integer = 0 To sv.ColumnCount - 1
                    Dim src As Object() = rows(order(r))(c)
                    With sv.Cells(r, c)
                        .Value = src(0)
                        .Tag = src(1)
                        .ForeColor = CType(src(2), Color)
                        .BackColor = CType(src(3), Color)
                        .Font = CType(src(4), Font)
                    End With
                Next
            Next
        End Sub

        Friend Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            Dim sa As String = If(a Is Nothing, "", a.ToString().Trim())
            Dim sb As String = If(b Is Nothing, "", b.ToString().Trim())
            Dim na As Double, nb As Double
            If Double.TryParse(sa.Replace(",", ""), na) AndAlso Double.TryParse(sb.Replace(",", ""), nb) Then Return na.CompareTo(nb)
            Return String.Compare(sa, sb, StringComparison.CurrentCulture)
        End Function
#End Region

#Region "Printing"
        ''' <summary>
        ''' Prints the sheet of spread with its PrintInfo. A printing failure (no printer, a bad
        ''' PDF path) is shown to the user instead of ending the program.
        ''' </summary>
        <Extension()>
        Public Sub SafePrint(ByVal self As FpSpread, ByVal spread As FpSpread, ByVal sheetIndex As Integer)
            Try
                spread.PrintSheet(sheetIndex)
            Catch ex As Exception
                MessageBox.Show("출력 중 오류가 발생했습니다." & vbCrLf & ex.Message, "출력", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' One-call print: title on top, header on the left and headerRight on the right of the line
        ''' under it, footer at the foot. With headEdit the header and footer are the caller's own
        ''' print codes and are used as they are.
        ''' </summary>
        Public Sub SpreadEasyPrint(ByVal spread As FpSpread, ByVal sheetIndex As Integer, ByVal title As String, ByVal header As String, ByVal footer As String,
                                   ByVal headerRight As String, ByVal headEdit As Boolean, ByVal columnHeader As PrintHeader, ByVal rowHeader As PrintHeader, ByVal preview As Boolean)
            clsSpreadPrint.Print(spread, sheetIndex, title, header, headerRight, footer, PrintOrientation.Auto, columnHeader, rowHeader, preview, False, headEdit)
        End Sub
#End Region

    End Module

    ''' <summary>Easy printing of a sheet with a title, two header texts and a footer.</summary>
    Public Class clsSpreadPrint
        Friend Const TitleFont As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Friend Const TextFont As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        ''' <summary>
        ''' Prints sheet of spread: the title centred on top (as given when it carries its own print
        ''' codes), header1 on the left and header2 on the right under it, footer centred at the foot.
        ''' preview shows the preview first; blackWhite prints without cell colours.
        ''' </summary>
        Public Shared Sub EasyPrint(ByVal spread As FpSpread, ByVal sheet As Integer, ByVal title As String, ByVal header1 As String, ByVal header2 As String, ByVal footer As String,
                                    ByVal orientation As PrintOrientation, ByVal columnHeader As PrintHeader, ByVal rowHeader As PrintHeader, ByVal preview As Boolean, ByVal blackWhite As Boolean)
            Print(spread, sheet, title, header1, header2, footer, orientation, columnHeader, rowHeader, preview, blackWhite, False)
        End Sub

        Friend Shared Sub Print(ByVal spread As FpSpread, ByVal sheet As Integer, ByVal title As String, ByVal header1 As String, ByVal header2 As String, ByVal footer As String,
                                ByVal orientation As PrintOrientation, ByVal columnHeader As PrintHeader, ByVal rowHeader As PrintHeader, ByVal preview As Boolean, ByVal blackWhite As Boolean, ByVal verbatim As Boolean)
            ' The sheet's own PrintInfo is kept (callers set PrintToPdf and PdfFileName on it first).
            With spread.Sheets(sheet).PrintInfo
                .Header = HeaderCodes(title, header1, header2, verbatim)
                .Footer = If(verbatim, footer, TextFont & "/f2/c" & footer)
                .Orientation = orientation
                .ShowColumnHeader = columnHeader
                .ShowRowHeader = rowHeader
                .ShowGrid = True
                .ShowBorder = True
                .ShowColor = Not blackWhite
                .Preview = preview
                .PrintType = PrintType.All
                Dim rules As New SmartPrintRulesCollection()
                rules.Add(New LandscapeRule(ResetOption.None))
                rules.Add(New ScaleRule(ResetOption.All, 1, 0.3F, 0.01F))
                .SmartPrintRules = rules
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = 1000
                .UseSmartPrint = True
                .Centering = Centering.Horizontal
            End With
            spread.SafePrint(spread, sheet)
        End Sub

        Friend Shared Function HeaderCodes(ByVal title As String, ByVal header1 As String, ByVal header2 As String, ByVal verbatim As Boolean) As String
            Dim s As String = If(title.Contains("/f"), title, TitleFont & "/f1/c" & title & "/n /n")
            If verbatim Then Return s & header1 & header2
            Return s & TextFont & "/f2/l" & header1 & "/r" & header2 & "/n"
        End Function
    End Class

    ' Classes and modules the program imports without using a member of them.
    Public Module modSpread
    End Module

    Public Class SpreadGraph
    End Class

    Public Class ComSpreadClass
    End Class

End Namespace
