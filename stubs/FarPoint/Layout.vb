' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' The stored sheet layout that New FpSpread(LegacyBehaviors, layout) reads (a form's .resx "resource1").
Imports System.Text

Namespace FarPoint.Win.Spread
    ''' <summary>
    ''' The layout is text (a String, or its UTF-8 bytes), one item a line, fields split by "|";
    ''' empty lines and lines starting with ' are skipped. Indexes are 0-based.
    '''   sheet|name|rowCount|columnCount           starts a sheet
    '''   headerrows|count                          column header rows (default 1)
    '''   column|index|tag|label|width[|hidden]     label goes to the last header row
    '''   header|row|column|text                    a column header cell
    '''   headerspan|row|column|rowCount|columnCount
    '''   cell|row|column|text
    '''   span|row|column|rowCount|columnCount
    ''' </summary>
    Friend Module SheetLayout
        Friend Function Read(layout As Object) As List(Of SheetView)
            Dim sheets As New List(Of SheetView)
            Dim text = If(TypeOf layout Is Byte(), Encoding.UTF8.GetString(DirectCast(layout, Byte())), Convert.ToString(layout))
            Dim s As SheetView = Nothing
            For Each raw In text.Split({vbLf}, StringSplitOptions.None)
                Dim line = raw.Trim()
                If line = "" OrElse line.StartsWith("'") Then Continue For
                Dim f = line.Split("|"c)
                Dim n = Function(i As Integer) CInt(f(i))
                Select Case f(0).ToLowerInvariant()
                    Case "sheet"
                        s = New SheetView() With {.SheetName = f(1), .RowCount = n(2), .ColumnCount = n(3)}
                        sheets.Add(s)
                    Case "headerrows" : s.ColumnHeader.RowCount = n(1)
                    Case "column"
                        Dim c = s.Columns(n(1))
                        c.Tag = f(2)
                        c.Label = f(3)
                        If f.Length > 4 AndAlso f(4) <> "" Then c.Width = CSng(Val(f(4)))
                        If f.Length > 5 AndAlso f(5).ToLowerInvariant() = "hidden" Then c.Visible = False
                    Case "header" : s.ColumnHeader.Cells(n(1), n(2)).Value = f(3)
                    Case "headerspan" : s.ColHead.AddSpan(n(1), n(2), n(3), n(4))
                    Case "cell" : s.Cells(n(1), n(2)).Value = f(3)
                    Case "span" : s.AddSpanCell(n(1), n(2), n(3), n(4))
                    Case Else : Throw New FormatException("Unknown sheet layout line: " & line)
                End Select
            Next
            Return sheets
        End Function
    End Module
End Namespace
