' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' Laying out and drawing a sheet (headers, spans, cell types), shared by the screen, the printer and PDF.
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Friend Module Axis
        ''' <summary>Sum of the sizes of the visible items from..to-1.</summary>
        Friend Function Total(list As AxisList, from As Integer, [to] As Integer) As Single
            Dim t As Single = 0
            For i = from To [to] - 1
                Dim it = list.Item(i)
                If it.Visible Then t += it.Size
            Next
            Return t
        End Function
    End Module

    ''' <summary>What the layout draws with: the screen and printer (GDI+) or a PDF page.</summary>
    Friend Interface IPainter
        Sub Fill(x As Single, y As Single, w As Single, h As Single, c As Color)
        Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, c As Color)
        Sub Outline(x As Single, y As Single, w As Single, h As Single, c As Color, width As Single)
        Sub Text(s As String, f As Font, c As Color, x As Single, y As Single, w As Single, h As Single, ha As StringAlignment, va As StringAlignment, wrap As Boolean)
        ''' <summary>The width Text takes for s in one line.</summary>
        Function Measure(s As String, f As Font) As Single
        Sub PushTransform(dx As Single, dy As Single, scale As Single)
        Sub PopTransform()
    End Interface

    Friend Class GdiPainter
        Implements IPainter, IDisposable
        Private ReadOnly _g As Graphics

        Friend Sub New(g As Graphics, scale As Single)
            _g = g
        End Sub

        Public Sub Fill(x As Single, y As Single, w As Single, h As Single, c As Color) Implements IPainter.Fill
            Using b As New SolidBrush(c)
                _g.FillRectangle(b, x, y, w, h)
            End Using
        End Sub

        Public Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, c As Color) Implements IPainter.Line
            Using p As New Pen(c)
                _g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub

        Public Sub Outline(x As Single, y As Single, w As Single, h As Single, c As Color, width As Single) Implements IPainter.Outline
            Using p As New Pen(c, width)
                _g.DrawRectangle(p, x, y, w, h)
            End Using
        End Sub

        Public Sub Text(s As String, f As Font, c As Color, x As Single, y As Single, w As Single, h As Single, ha As StringAlignment, va As StringAlignment, wrap As Boolean) Implements IPainter.Text
            Using b As New SolidBrush(c), sf As New StringFormat()
                sf.Alignment = ha
                sf.LineAlignment = va
                If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                sf.Trimming = StringTrimming.None
                _g.DrawString(s, f, b, New RectangleF(x + 2, y, Math.Max(0, w - 4), h), sf)
            End Using
        End Sub

        Public Function Measure(s As String, f As Font) As Single Implements IPainter.Measure
            Return _g.MeasureString(s, f).Width
        End Function

        Private ReadOnly _states As New Stack(Of Drawing2D.GraphicsState)

        Public Sub PushTransform(dx As Single, dy As Single, scale As Single) Implements IPainter.PushTransform
            _states.Push(_g.Save())
            _g.TranslateTransform(dx, dy)
            _g.ScaleTransform(scale, scale)
        End Sub

        Public Sub PopTransform() Implements IPainter.PopTransform
            _g.Restore(_states.Pop())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The rows and columns of a sheet that fit a box, with their positions, and the
    ''' drawing of the header areas and the data area.</summary>
    Friend Class GridLayout
        Friend Sheet As SheetView
        Friend ReadOnly Rows As New List(Of Integer), RowY As New List(Of Single), RowH As New List(Of Single)
        Friend ReadOnly Cols As New List(Of Integer), ColX As New List(Of Single), ColW As New List(Of Single)
        Friend ReadOnly HRows As New List(Of Integer), HRowY As New List(Of Single), HRowH As New List(Of Single)
        Friend ReadOnly HCols As New List(Of Integer), HColX As New List(Of Single), HColW As New List(Of Single)
        Friend DataX As Single, DataY As Single, Width As Single, Height As Single

        Friend ReadOnly Property DataRows As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Friend Function RowPos(r As Integer) As Integer
            Return Rows.IndexOf(r)
        End Function

        Friend Function ColPos(c As Integer) As Integer
            Return Cols.IndexOf(c)
        End Function

        ''' <summary>Rows from row0 and columns from col0 (up to the ends given) that fit within
        ''' maxW by maxH (0 = no limit); at least one of each is taken.</summary>
        Friend Shared Function Build(s As SheetView, row0 As Integer, rowEnd As Integer, col0 As Integer, colEnd As Integer,
                                     colHeader As Boolean, rowHeader As Boolean, maxW As Single, maxH As Single,
                                     Optional widths As Dictionary(Of Integer, Single) = Nothing) As GridLayout
            Dim g As New GridLayout With {.Sheet = s}
            Dim x As Single = 0, y As Single = 0
            If rowHeader Then
                For c = 0 To s.RowHead.Cols.Count - 1
                    Dim it = s.RowHead.Cols.Item(c)
                    If Not it.Visible Then Continue For
                    g.HCols.Add(c) : g.HColX.Add(x) : g.HColW.Add(it.Size) : x += it.Size
                Next
            End If
            If colHeader Then
                For r = 0 To s.ColHead.Rows.Count - 1
                    Dim it = s.ColHead.Rows.Item(r)
                    If Not it.Visible Then Continue For
                    g.HRows.Add(r) : g.HRowY.Add(y) : g.HRowH.Add(it.Size) : y += it.Size
                Next
            End If
            g.DataX = x : g.DataY = y
            For c = col0 To Math.Min(colEnd, s.ColumnCount) - 1
                Dim it = s.ColList.Item(c)
                Dim w = it.Size
                If widths IsNot Nothing AndAlso widths.ContainsKey(c) Then w = widths(c)
                If Not it.Visible OrElse w <= 0 Then Continue For
                If maxW > 0 AndAlso x + w > maxW AndAlso g.Cols.Count > 0 Then Exit For
                g.Cols.Add(c) : g.ColX.Add(x) : g.ColW.Add(w) : x += w
            Next
            For r = row0 To Math.Min(rowEnd, s.RowCount) - 1
                Dim it = s.RowList.Item(r)
                If Not it.Visible OrElse it.Size <= 0 Then Continue For
                If maxH > 0 AndAlso y + it.Size > maxH AndAlso g.Rows.Count > 0 Then Exit For
                g.Rows.Add(r) : g.RowY.Add(y) : g.RowH.Add(it.Size) : y += it.Size
            Next
            g.Width = x : g.Height = y
            Return g
        End Function

        ''' <summary>Index of the last data row / column laid out, or -1.</summary>
        Friend ReadOnly Property LastRow As Integer
            Get
                Return If(Rows.Count = 0, -1, Rows(Rows.Count - 1))
            End Get
        End Property

        Friend ReadOnly Property LastCol As Integer
            Get
                Return If(Cols.Count = 0, -1, Cols(Cols.Count - 1))
            End Get
        End Property

        Friend Shared Function IsTrue(v As Object) As Boolean
            If v Is Nothing OrElse IsDBNull(v) Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Dim d As Double
            If Double.TryParse(Convert.ToString(v), d) Then Return d <> 0
            Return String.Equals(Convert.ToString(v), "True", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Draws headers and cells with the grid's origin at (ox, oy).</summary>
        Friend Sub Paint(p As IPainter, ox As Single, oy As Single, color As Boolean, gridLines As Boolean, baseFont As Font)
            If HCols.Count > 0 AndAlso HRows.Count > 0 Then
                p.Fill(ox, oy, DataX, DataY, SystemColors.Control)
                p.Outline(ox, oy, DataX, DataY, SystemColors.ControlDark, 1)
            End If
            PaintArea(p, Sheet.ColHead, HRows, HRowY, HRowH, Cols, ColX, ColW, ox, oy, 1, color, gridLines, baseFont)
            PaintArea(p, Sheet.RowHead, Rows, RowY, RowH, HCols, HColX, HColW, ox, oy, 2, color, gridLines, baseFont)
            PaintArea(p, Sheet.Data, Rows, RowY, RowH, Cols, ColX, ColW, ox, oy, 0, color, gridLines, baseFont)
        End Sub

        Private Sub PaintArea(p As IPainter, a As Area, rs As List(Of Integer), ry As List(Of Single), rh As List(Of Single),
                              cs As List(Of Integer), cx As List(Of Single), cw As List(Of Single),
                              ox As Single, oy As Single, kind As Integer, color As Boolean, gridLines As Boolean, baseFont As Font)
            If rs.Count = 0 OrElse cs.Count = 0 Then Return
            Dim covered As New HashSet(Of Long)
            For Each b In a.Blocks()
                Dim r1 = -1, r2 = -1, c1 = -1, c2 = -1
                For i = 0 To rs.Count - 1
                    If rs(i) >= b.Top AndAlso rs(i) < b.Bottom Then
                        If r1 < 0 Then r1 = i
                        r2 = i
                    End If
                Next
                For i = 0 To cs.Count - 1
                    If cs(i) >= b.Left AndAlso cs(i) < b.Right Then
                        If c1 < 0 Then c1 = i
                        c2 = i
                    End If
                Next
                If r1 < 0 OrElse c1 < 0 Then Continue For
                For r = b.Top To b.Bottom - 1
                    For c = b.Left To b.Right - 1
                        covered.Add(CLng(r) << 32 Or c)
                    Next
                Next
                PaintCell(p, a, b.Top, b.Left, ox + cx(c1), oy + ry(r1), cx(c2) + cw(c2) - cx(c1), ry(r2) + rh(r2) - ry(r1), kind, color, gridLines, baseFont)
            Next
            For i = 0 To rs.Count - 1
                For j = 0 To cs.Count - 1
                    If covered.Contains(CLng(rs(i)) << 32 Or cs(j)) Then Continue For
                    PaintCell(p, a, rs(i), cs(j), ox + cx(j), oy + ry(i), cw(j), rh(i), kind, color, gridLines, baseFont)
                Next
            Next
        End Sub

        ''' <summary>The text a cell shows; empty header cells show column letters / row numbers.</summary>
        Friend Shared Function ShownText(a As Area, r As Integer, c As Integer, kind As Integer) As String
            Dim t = a.Text(r, c)
            If t <> "" OrElse kind = 0 Then Return t
            If kind = 1 AndAlso r = a.Rows.Count - 1 Then Return ColumnLetter(c)
            If kind = 2 AndAlso c = a.Cols.Count - 1 Then Return (r + 1).ToString()
            Return ""
        End Function

        Friend Shared Function ColumnLetter(c As Integer) As String
            Dim s = ""
            c += 1
            While c > 0
                s = Chr(65 + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            End While
            Return s
        End Function

        Private Sub PaintCell(p As IPainter, a As Area, r As Integer, c As Integer, x As Single, y As Single, w As Single, h As Single,
                              kind As Integer, color As Boolean, gridLines As Boolean, baseFont As Font)
            Dim cell = a.Peek(r, c)
            Dim back = If(kind = 0, Drawing.Color.White, SystemColors.Control)
            Dim fore = Drawing.Color.Black
            Dim font = baseFont
            Dim ha = If(kind = 0, CellHorizontalAlignment.General, CellHorizontalAlignment.Center)
            Dim va = CellVerticalAlignment.Center
            Dim type As BaseCellType = Nothing
            If cell Is Nothing Then cell = New Cell(a, DirectCast(a.Rows.Item(r), Row), DirectCast(a.Cols.Item(c), Column))
            If color AndAlso Not cell.EffBack.IsEmpty Then back = cell.EffBack
            If color AndAlso Not cell.EffFore.IsEmpty Then fore = cell.EffFore
            If cell.EffFont IsNot Nothing Then font = cell.EffFont
            If cell.EffHAlign <> CellHorizontalAlignment.General Then ha = cell.EffHAlign
            If cell.EffVAlign <> CellVerticalAlignment.General Then va = cell.EffVAlign
            type = cell.EffCellType
            p.Fill(x, y, w, h, back)
            If gridLines OrElse kind <> 0 Then p.Outline(x, y, w, h, If(kind = 0, Drawing.Color.LightGray, SystemColors.ControlDark), 1)
            If TypeOf type Is CheckBoxCellType AndAlso kind = 0 Then
                Dim bx = x + (w - 12) / 2, by = y + (h - 12) / 2
                p.Outline(bx, by, 12, 12, fore, 1)
                If IsTrue(cell.Value) Then
                    p.Line(bx + 2, by + 6, bx + 5, by + 10, fore)
                    p.Line(bx + 5, by + 10, bx + 10, by + 2, fore)
                End If
                Return
            End If
            Dim t = ShownText(a, r, c, kind)
            If t = "" Then Return
            If ha = CellHorizontalAlignment.General Then
                Dim v = cell.Value
                ha = If(v IsNot Nothing AndAlso (TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse TypeOf v Is Short), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left)
            End If
            Dim wrap = TypeOf type Is TextCellType AndAlso DirectCast(type, TextCellType).Multiline OrElse t.Contains(vbLf)
            p.Text(t, font, fore, x, y, w, h, ToAlign(ha), ToAlign(va), wrap)
        End Sub

        Private Shared Function ToAlign(a As CellHorizontalAlignment) As StringAlignment
            Select Case a
                Case CellHorizontalAlignment.Center : Return StringAlignment.Center
                Case CellHorizontalAlignment.Right : Return StringAlignment.Far
                Case Else : Return StringAlignment.Near
            End Select
        End Function

        Private Shared Function ToAlign(a As CellVerticalAlignment) As StringAlignment
            Select Case a
                Case CellVerticalAlignment.Top : Return StringAlignment.Near
                Case CellVerticalAlignment.Bottom : Return StringAlignment.Far
                Case Else : Return StringAlignment.Center
            End Select
        End Function

        ''' <summary>Area under (x, y): 0 data, 1 column header, 2 row header, -1 corner or outside;
        ''' row and column are those of the cell (a span's first cell).</summary>
        Friend Function Hit(x As Single, y As Single, ByRef row As Integer, ByRef col As Integer) As Integer
            Dim inColHead = y < DataY, inRowHead = x < DataX
            If inColHead AndAlso inRowHead Then Return -1
            row = Find(If(inColHead, HRows, Rows), If(inColHead, HRowY, RowY), If(inColHead, HRowH, RowH), y)
            col = Find(If(inRowHead, HCols, Cols), If(inRowHead, HColX, ColX), If(inRowHead, HColW, ColW), x)
            If row < 0 OrElse col < 0 Then Return -1
            Dim kind = If(inColHead, 1, If(inRowHead, 2, 0))
            Dim a = If(kind = 1, Sheet.ColHead, If(kind = 2, Sheet.RowHead, Sheet.Data))
            For Each b In a.Blocks()
                If b.Contains(col, row) Then
                    row = b.Top : col = b.Left
                    Exit For
                End If
            Next
            Return kind
        End Function

        Private Shared Function Find(idx As List(Of Integer), pos As List(Of Single), size As List(Of Single), v As Single) As Integer
            For i = 0 To idx.Count - 1
                If v >= pos(i) AndAlso v < pos(i) + size(i) Then Return idx(i)
            Next
            Return -1
        End Function
    End Class
End Namespace
