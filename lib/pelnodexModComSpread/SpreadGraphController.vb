Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

Namespace pelnodexModComSpread

    ''' <summary>
    ''' Draws a chart of the series the caller adds over the lower half of the FpSpread that shows
    ''' the bound sheet. Use: Clear, YSeriesAdd for each point, YPlotAreaAdd, ChartAdd, then
    ''' SetSheetHeaderVisible to show or hide it.
    ''' </summary>
    Public Class SpreadGraphController

        ''' <summary>
        ''' Draw treats StackBar and Stackedbar alike, and Point and Points alike. Line and Area
        ''' connect the points, while Point and Points only mark them. ClusterBar, Bar and the two
        ''' stacked kinds draw rectangles.
        ''' </summary>
        Public Enum KindOfSeries
            Bar
            Line
            ClusterBar
            Point
            Area
            StackBar
            Stackedbar
            Points
        End Enum

        Private Sheet As SheetView
        ''' <summary>
        ''' Bar is the default kind. ChartAdd copies this kind into the view, and SetSeries changes
        ''' it afterwards.
        ''' </summary>
        Private Kind As KindOfSeries = KindOfSeries.Bar
        Private AxisFont As Font = New Font("돋움", 9)
        Private Title As String = ""
        Private AxisText As String = ""
        ''' <summary>
        ''' Categories hold one label per index. A label is added only when some series first
        ''' reaches that index, so no series can hold more values than there are categories.
        ''' </summary>
        Private ReadOnly Categories As New List(Of String)
        Private ReadOnly Series As New List(Of ChartSeries)
        ''' <summary>
        ''' ChartAdd creates this view on its first call and then reuses it. It stays Nothing until
        ''' then, which is why SetSeries and SetSheetHeaderVisible check for Nothing.
        ''' </summary>
        Friend View As ChartView

        Public Sub New(ByVal sv As SheetView)
            Sheet = sv
        End Sub

        ''' <summary>Binds the chart to another sheet; the next ChartAdd shows it on that sheet's spread.</summary>
        Public Sub SetSheetView(ByVal sv As SheetView)
            Sheet = sv
        End Sub

        ''' <summary>Drops the series, categories and captions gathered so far.</summary>
        Public Sub Clear()
            ' Clear leaves the view and its current ChartData untouched. The shown chart changes
            ' only at the next ChartAdd.
            Categories.Clear()
            Series.Clear()
            Title = ""
            AxisText = ""
        End Sub

        ''' <summary>
        ''' Adds the next point of the series seriesName (created on first use). The n-th point of
        ''' every series sits on the n-th category, labelled by the first point added there.
        ''' </summary>
        Public Sub YSeriesAdd(ByVal category As String, ByVal value As Single, ByVal seriesName As String)
            ' Series are matched by exact name. The first call with a new name appends that
            ' series, and its order sets its palette colour and legend row.
            Dim s As ChartSeries = Series.Find(Function(x) x.Name = seriesName)
            If s Is Nothing Then
                s = New ChartSeries With {.Name = seriesName}
                Series.Add(s)
            End If
            ' The series that first reaches a new index adds that category. For example,
            ' ("Jan",5,"A") adds Jan, ("Jan",3,"B") adds nothing, and ("Feb",2,"B") adds Feb.
            ' Series A then has no value under Feb, and ValueRange and Draw skip the missing
            ' value.
            If s.Values.Count = Categories.Count Then Categories.Add(category)
            s.Values.Add(value)
        End Sub

        ''' <summary>Sets the chart's title and the caption of its category axis.</summary>
        Public Sub YPlotAreaAdd(ByVal title As String, ByVal axisText As String)
            Me.Title = title
            Me.AxisText = axisText
        End Sub

        ''' <summary>The font of the axis labels.</summary>
        Public Sub YpaFontChange(ByVal font As Font)
            AxisFont = font
        End Sub

        ''' <summary>Switches the chart kind; a chart already shown is redrawn in it.</summary>
        Public Sub SetSeries(ByVal kind As KindOfSeries)
            Me.Kind = kind
            ' Before the first ChartAdd there is no view, so only the stored kind changes.
            If View IsNot Nothing Then
                View.Data.Kind = kind
                View.Invalidate()
            End If
        End Sub

        ''' <summary>Draws the gathered series and shows the chart over the sheet's spread.</summary>
        Public Sub ChartAdd()
            If View Is Nothing Then View = New ChartView()
            ' The lists are copied, so later YSeriesAdd or Clear calls do not change the drawn
            ' chart until ChartAdd runs again.
            View.Data = New ChartData With {
                .Kind = Kind, .Title = Title, .AxisText = AxisText, .AxisFont = AxisFont,
                .Categories = Categories.ToList(),
                .Series = Series.Select(Function(s) New ChartSeries With {.Name = s.Name, .Values = s.Values.ToList()}).ToList()}
            Dim host As FpSpread = FindSpread(Sheet)
            ' The view is added and sized only when its parent is not this spread. Rebinding to a
            ' sheet of another spread moves the view there. When no open form holds the sheet, the
            ' view keeps its current parent, or has none on the first call.
            If host IsNot Nothing AndAlso View.Parent IsNot host Then
                host.Controls.Add(View)
                ' The view takes the lower half of the client area. With a height of 301, h is 150
                ' and the view starts at y 151.
                Dim h As Integer = host.ClientSize.Height \ 2
                View.Bounds = New Rectangle(0, host.ClientSize.Height - h, host.ClientSize.Width, h)
                ' The Bottom, Left and Right anchors keep the view on the spread's bottom edge and
                ' stretch its width. Its height stays as first set.
                View.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
            End If
            View.Visible = True
            View.BringToFront()
            View.Invalidate()
        End Sub

        ''' <summary>Shows or hides the chart.</summary>
        Public Sub SetSheetHeaderVisible(ByVal visible As Boolean)
            If View IsNot Nothing Then View.Visible = visible
        End Sub

        ' The FpSpread holding the sheet, looked up on the open forms.
        Private Shared Function FindSpread(ByVal sv As SheetView) As FpSpread
            ' Open forms are searched in Application.OpenForms order, and the first spread found
            ' that holds the sheet wins.
            For Each f As Form In Application.OpenForms
                Dim found As FpSpread = FindSpread(f, sv)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The search is depth-first through nested containers. A sheet matches only as the same
        ''' SheetView instance, not by name.
        ''' </summary>
        Private Shared Function FindSpread(ByVal parent As Control, ByVal sv As SheetView) As FpSpread
            For Each c As Control In parent.Controls
                Dim spread = TryCast(c, FpSpread)
                If spread IsNot Nothing Then
                    For i As Integer = 0 To spread.Sheets.Count - 1
                        If spread.Sheets(i) Is sv Then Return spread
                    Next
                End If
                Dim found As FpSpread = FindSpread(c, sv)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function
    End Class

    Friend Class ChartSeries
        Friend Name As String
        Friend Values As New List(Of Single)
    End Class

    Friend Class ChartData
        Friend Kind As SpreadGraphController.KindOfSeries
        Friend Title As String
        Friend AxisText As String
        Friend AxisFont As Font
        Friend Categories As List(Of String)
        Friend Series As List(Of ChartSeries)
    End Class

    ''' <summary>Paints a ChartData: title, value axis with grid lines, the series, category labels and a legend.</summary>
    Friend Class ChartView
        Inherits Control

        ''' <summary>
        ''' Series k takes colour k Mod 8, so the legend swatch and the plotted series always share
        ''' a colour. From the ninth series on, colours repeat.
        ''' </summary>
        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.DarkOrange, Color.Teal, Color.SlateGray}
        Friend Data As ChartData

        Public Sub New()
            ' ResizeRedraw repaints the view when its anchors resize it. The double-buffering
            ' styles stop flicker during the full repaint.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Data IsNot Nothing Then Draw(e.Graphics, ClientRectangle, Data)
        End Sub

        Friend Shared Function IsStacked(ByVal kind As SpreadGraphController.KindOfSeries) As Boolean
            Return kind = SpreadGraphController.KindOfSeries.StackBar OrElse kind = SpreadGraphController.KindOfSeries.Stackedbar
        End Function

        ''' <summary>The lowest and highest value the axis must show (0 always included; stacks summed).</summary>
        Friend Shared Sub ValueRange(ByVal d As ChartData, ByRef lo As Single, ByRef hi As Single)
            ' Starting both bounds at 0 keeps the zero line inside the axis even when all values
            ' are positive or all are negative.
            lo = 0 : hi = 0
            For i As Integer = 0 To d.Categories.Count - 1
                Dim up As Single = 0, down As Single = 0
                For Each s In d.Series
                    If i >= s.Values.Count Then Continue For
                    Dim v As Single = s.Values(i)
                    If IsStacked(d.Kind) Then
                        ' For stacked kinds the positives and negatives of a category are summed
                        ' separately, because they stack up and down from zero. Series (10, -3)
                        ' and (4, 7) give hi 14 and lo -3.
                        If v >= 0 Then up += v Else down += v
                    Else
                        ' For the other kinds only the extreme value of each category counts. The
                        ' same series give hi 10 and lo -3.
                        up = Math.Max(up, v) : down = Math.Min(down, v)
                    End If
                Next
                hi = Math.Max(hi, up) : lo = Math.Min(lo, down)
            Next
            ' With no categories, or with all values 0, the range would be empty. Widening it to
            ' 0..1 keeps the divisions in NiceStep and yOf finite.
            If hi = lo Then hi = lo + 1
        End Sub

        ' A step of 1, 2 or 5 times a power of ten giving about five grid lines.
        Private Shared Function NiceStep(ByVal range As Single) As Single
            ' Example: a range of 13 gives raw 2.6, p 1 and m 2.6, so the step is 5. A range of 1
            ' gives raw 0.2, p 0.1 and m 2, so the step is 0.2.
            Dim raw As Double = range / 5
            Dim p As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim m As Double = raw / p
            Return CSng(If(m <= 1, 1, If(m <= 2, 2, If(m <= 5, 5, 10))) * p)
        End Function

        Friend Shared Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal d As ChartData)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim titleFont As New Font(d.AxisFont.FontFamily, d.AxisFont.Size + 3, FontStyle.Bold)
            Dim textBrush As Brush = Brushes.Black

            ' Title
            Dim top As Single = bounds.Top + 4
            ' With a blank title the legend and plot start at the top margin.
            If Trim(d.Title) <> "" Then
                Dim ts As SizeF = g.MeasureString(d.Title.Trim(), titleFont)
                g.DrawString(d.Title.Trim(), titleFont, textBrush, bounds.Left + (bounds.Width - ts.Width) / 2, top)
                top += ts.Height + 4
            End If

            ' Legend on the right
            Dim legendW As Single = 0
            For Each s In d.Series
                ' The extra 22 pixels cover the 12-pixel swatch, the gap to the text at +16, and a
                ' margin.
                legendW = Math.Max(legendW, g.MeasureString(s.Name, d.AxisFont).Width + 22)
            Next
            Dim lineH As Single = d.AxisFont.GetHeight(g) + 2
            For k As Integer = 0 To d.Series.Count - 1
                Dim ly As Single = top + k * lineH
                Using b As New SolidBrush(Palette(k Mod Palette.Length))
                    g.FillRectangle(b, bounds.Right - legendW, ly + 2, 12, lineH - 4)
                End Using
                g.DrawString(d.Series(k).Name, d.AxisFont, textBrush, bounds.Right - legendW + 16, ly)
            Next

            ' Value axis
            Dim lo As Single, hi As Single
            ValueRange(d, lo, hi)
            Dim stp As Single = NiceStep(hi - lo)
            ' The bounds are snapped outward to whole steps. With lo -3, hi 10 and step 5, they
            ' become -5 and 10.
            lo = CSng(Math.Floor(lo / stp) * stp) : hi = CSng(Math.Ceiling(hi / stp) * stp)
            ' Whole steps show integers with thousands separators. Fractional steps show up to two
            ' decimals.
            Dim fmt As String = If(stp >= 1, "#,##0", "#,##0.##")
            ' Room for the widest axis label ("1.5" is wider than "2").
            Dim labelW As Single = 0
            ' The limit is half a step past hi, so rounding drift in the Single additions cannot
            ' drop the top label. The grid loop below uses the same limit.
            For v As Single = lo To hi + stp / 2 Step stp
                labelW = Math.Max(labelW, g.MeasureString(v.ToString(fmt), d.AxisFont).Width)
            Next
            Dim axisCaptionH As Single = If(Trim(d.AxisText) = "", 0, lineH)
            ' The height leaves room for two lines of category labels, the optional axis caption
            ' and the margins. The width leaves room for the value labels and the legend.
            Dim plot As New RectangleF(bounds.Left + labelW + 8, top + 4, bounds.Width - labelW - legendW - 20, bounds.Bottom - top - 12 - 2 * lineH - axisCaptionH)
            ' When the control is too small, only the title and legend are drawn.
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            ' yOf maps lo to the plot's bottom and hi to its top. With lo -5, hi 10 and a height
            ' of 150, the value 0 lands 50 pixels above the bottom.
            Dim yOf = Function(v As Single) plot.Bottom - (v - lo) / (hi - lo) * plot.Height

            Dim v0 As Single = lo
            While v0 <= hi + stp / 2
                Dim y As Single = yOf(v0)
                g.DrawLine(Pens.Gainsboro, plot.Left, y, plot.Right, y)
                Dim s As String = v0.ToString(fmt)
                g.DrawString(s, d.AxisFont, textBrush, plot.Left - 4 - g.MeasureString(s, d.AxisFont).Width, y - lineH / 2)
                v0 += stp
            End While
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            ' The zero line always falls inside the plot, because lo ≤ 0 ≤ hi.
            g.DrawLine(Pens.Black, plot.Left, yOf(0), plot.Right, yOf(0))

            ' Categories and series
            Dim n As Integer = d.Categories.Count
            ' With no categories, the axes are drawn but no series or labels are.
            If n = 0 Then Return
            Dim slot As Single = plot.Width / n
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .Trimming = StringTrimming.Character}
                For i As Integer = 0 To n - 1
                    ' Each label is centred in its slot and may wrap onto two lines. Longer text
                    ' is trimmed by character.
                    g.DrawString(d.Categories(i), d.AxisFont, textBrush, New RectangleF(plot.Left + i * slot, plot.Bottom + 3, slot, 2 * lineH), sf)
                Next
                If axisCaptionH > 0 Then g.DrawString(d.AxisText, d.AxisFont, textBrush, New RectangleF(plot.Left, plot.Bottom + 3 + 2 * lineH, plot.Width, lineH), sf)
            End Using

            Dim sc As Integer = d.Series.Count
            ' These arrays hold running totals per category. Series are stacked in their order k,
            ' positives upward from 0 and negatives downward from 0, each starting where the
            ' previous series ended.
            Dim stackUp(n - 1) As Single, stackDown(n - 1) As Single
            For k As Integer = 0 To sc - 1
                Dim vals As List(Of Single) = d.Series(k).Values
                Dim col As Color = Palette(k Mod Palette.Length)
                Using brush As New SolidBrush(col), pen As New Pen(col, 2)
                    Dim pts As New List(Of PointF)
                    ' Math.Min guards against series shorter than the category list.
                    For i As Integer = 0 To Math.Min(n, vals.Count) - 1
                        Dim v As Single = vals(i)
                        Dim cx As Single = plot.Left + (i + 0.5F) * slot
                        Select Case d.Kind
                            Case SpreadGraphController.KindOfSeries.ClusterBar
                                ' Side by side within the category.
                                Dim w As Single = slot * 0.8F / sc
                                ' The bars share 80% of the slot, leaving 10% margins. With a slot
                                ' of 60 and three series, each bar is 16 wide and series 1 starts
                                ' at slot offset 22.
                                BarRect(g, brush, plot.Left + i * slot + slot * 0.1F + k * w, w, yOf(0), yOf(v))
                            Case SpreadGraphController.KindOfSeries.Bar
                                ' Overlapping: each later series narrower, in front of the ones before.
                                Dim w As Single = slot * 0.8F * (sc - k) / sc
                                ' With three series the widths are 48, 32 and 16. Each is drawn
                                ' after and on top of the wider one before it.
                                BarRect(g, brush, cx - w / 2, w, yOf(0), yOf(v))
                            Case SpreadGraphController.KindOfSeries.StackBar, SpreadGraphController.KindOfSeries.Stackedbar
                                Dim w As Single = slot * 0.6F
                                If v >= 0 Then
                                    BarRect(g, brush, cx - w / 2, w, yOf(stackUp(i)), yOf(stackUp(i) + v))
                                    stackUp(i) += v
                                Else
                                    BarRect(g, brush, cx - w / 2, w, yOf(stackDown(i)), yOf(stackDown(i) + v))
                                    stackDown(i) += v
                                End If
                            Case Else
                                ' Line, Point, Points and Area take the value at the slot centre
                                ' and are drawn after the loop.
                                pts.Add(New PointF(cx, yOf(v)))
                        End Select
                    Next
                    Select Case d.Kind
                        Case SpreadGraphController.KindOfSeries.Line
                            ' DrawLines needs at least two points, so a single-point Line shows
                            ' only its mark.
                            If pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
                            Marks(g, brush, pts)
                        Case SpreadGraphController.KindOfSeries.Point, SpreadGraphController.KindOfSeries.Points
                            Marks(g, brush, pts)
                        Case SpreadGraphController.KindOfSeries.Area
                            If pts.Count > 0 Then
                                Dim poly As New List(Of PointF)(pts)
                                ' The polygon is closed down to the zero line, so negative
                                ' stretches fill below it.
                                poly.Add(New PointF(pts(pts.Count - 1).X, yOf(0)))
                                poly.Add(New PointF(pts(0).X, yOf(0)))
                                ' An alpha of 150 lets earlier series show through later ones.
                                Using fill As New SolidBrush(Color.FromArgb(150, col))
                                    g.FillPolygon(fill, poly.ToArray())
                                End Using
                                g.DrawLines(pen, pts.ToArray())
                            End If
                    End Select
                End Using
            Next
        End Sub

        Private Shared Sub BarRect(ByVal g As Graphics, ByVal brush As Brush, ByVal x As Single, ByVal w As Single, ByVal y1 As Single, ByVal y2 As Single)
            ' Min and Abs let y1 and y2 come in either order, so negative bars and downward stack
            ' segments need no special case.
            g.FillRectangle(brush, x, Math.Min(y1, y2), w, Math.Abs(y2 - y1))
        End Sub

        Private Shared Sub Marks(ByVal g As Graphics, ByVal brush As Brush, ByVal pts As List(Of PointF))
            For Each p In pts
                ' Each mark is an 8-pixel dot centred on its point.
                g.FillEllipse(brush, p.X - 4, p.Y - 4, 8, 8)
            Next
        End Sub
    End Class

End Namespace
