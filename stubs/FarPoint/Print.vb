' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' Print settings and printing: to the default printer through System.Drawing.Printing, or to a PDF file.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace FarPoint.Win.Spread

    ''' <summary>Page margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    Public MustInherit Class SmartPrintRule
        Public ReadOnly Property ResetOption As ResetOption

        Protected Sub New(option1 As ResetOption)
            ResetOption = option1
        End Sub
    End Class

    ''' <summary>Turn the page to landscape when the sheet does not fit across a portrait page.</summary>
    Public Class LandscapeRule
        Inherits SmartPrintRule

        Public Sub New(option1 As ResetOption)
            MyBase.New(option1)
        End Sub
    End Class

    ''' <summary>Shrink from StartFactor to EndFactor by Interval until the sheet fits the page box.</summary>
    Public Class ScaleRule
        Inherits SmartPrintRule
        Friend ReadOnly StartFactor As Single, EndFactor As Single, Interval As Single

        Public Sub New(option1 As ResetOption, startFactor As Single, endFactor As Single, interval As Single)
            MyBase.New(option1)
            Me.StartFactor = startFactor
            Me.EndFactor = endFactor
            Me.Interval = interval
        End Sub
    End Class

    ''' <summary>Widen columns to their widest text before the page is laid out.</summary>
    Public Class BestFitColumnRule
        Inherits SmartPrintRule

        Public Sub New(option1 As ResetOption)
            MyBase.New(option1)
        End Sub
    End Class

    Public Class SmartPrintRulesCollection
        Friend ReadOnly List As New List(Of SmartPrintRule)

        Public Sub Add(rule As SmartPrintRule)
            List.Add(rule)
        End Sub
    End Class

    Public Class PrintInfo
        Public Property Header As String
        Public Property Footer As String
        Public Property Orientation As PrintOrientation
        Public Property Margin As New PrintMargin With {.Top = 50, .Left = 50, .Right = 50, .Bottom = 50}
        Public Property PrintType As PrintType
        Public Property ShowColor As Boolean = True
        Public Property ShowGrid As Boolean = True
        Public Property ShowBorder As Boolean = True
        Public Property ShowShadows As Boolean
        Public Property ShowColumnHeader As PrintHeader
        Public Property ShowRowHeader As PrintHeader
        Public Property Centering As Centering
        Public Property SmartPrintRules As SmartPrintRulesCollection
        Public Property SmartPrintPagesWide As Integer = 1
        Public Property SmartPrintPagesTall As Integer = 1
        Public Property UseSmartPrint As Boolean
        Public Property UseMax As Boolean = True
        Public Property Preview As Boolean
        Public Property PrintToPdf As Boolean
        Public Property PdfFileName As String

        Friend Function Copy() As PrintInfo
            Dim c = DirectCast(MemberwiseClone(), PrintInfo)
            c.Margin = New PrintMargin With {.Top = Margin.Top, .Left = Margin.Left, .Right = Margin.Right, .Bottom = Margin.Bottom}
            Return c
        End Function
    End Class

    ''' <summary>Lays a sheet out on pages (headers repeated, smart print rules applied) and sends the
    ''' pages to the default printer, a print preview, or a PDF file.</summary>
    Friend Class SheetPrinter
        Private Const PxPerHundredth As Single = 0.96F
        Private ReadOnly _s As SheetView, _pi As PrintInfo
        Private _landscape As Boolean, _zoom As Single = 1
        Private _colHeader As Boolean, _rowHeader As Boolean
        Private ReadOnly _widths As New Dictionary(Of Integer, Single)
        Private ReadOnly _pages As New List(Of GridLayout)
        Private _header As List(Of HeaderLine), _footer As List(Of HeaderLine)
        Private ReadOnly _font As Font

        Private Sub New(s As SheetView)
            _s = s
            _pi = s.PrintInfo
            _font = If(s.DefaultStyle.Font, New Font(FontFamily.GenericSansSerif, 9.0F))
            ' Hide does not take off a header that the sheet shows, because only Show forces a
            ' header on and otherwise the sheet's own visibility decides. In Spread,
            ' PrintHeader.Hide leaves the header off the printout and Auto follows the sheet.
            _colHeader = _pi.ShowColumnHeader = PrintHeader.Show OrElse s.ColumnHeader.Visible
            _rowHeader = _pi.ShowRowHeader = PrintHeader.Show OrElse s.RowHeader.Visible
            _landscape = _pi.Orientation = PrintOrientation.Landscape
            _header = HeaderLine.Parse(_pi.Header)
            _footer = HeaderLine.Parse(_pi.Footer)
        End Sub

        Friend Shared Sub Print(s As SheetView)
            Dim p As New SheetPrinter(s)
            If s.PrintInfo.PrintToPdf Then
                p.WritePdf(s.PrintInfo.PdfFileName)
            Else
                p.SendToPrinter()
            End If
        End Sub

        '--- page plan -----------------------------------------------------------------------

        ''' <summary>Page size in sheet pixels (1/96 inch), for A4 or the given paper.</summary>
        Private Function PageSize(paperW As Single, paperH As Single) As SizeF
            Return If(_landscape, New SizeF(Math.Max(paperW, paperH), Math.Min(paperW, paperH)), New SizeF(Math.Min(paperW, paperH), Math.Max(paperW, paperH)))
        End Function

        Private Function GridBox(page As SizeF) As SizeF
            Dim m = _pi.Margin
            Return New SizeF(page.Width - (m.Left + m.Right) * PxPerHundredth,
                             page.Height - (m.Top + m.Bottom) * PxPerHundredth - HeaderLine.Height(_header) - HeaderLine.Height(_footer))
        End Function

        ''' <summary>Splits the sheet into pages: down the rows, then across the columns.</summary>
        Private Function Paginate(box As SizeF) As List(Of GridLayout)
            Dim res As New List(Of GridLayout)
            Dim c0 = 0
            Do
                Dim r0 = 0, lastCol = -1
                Do
                    Dim g = GridLayout.Build(_s, r0, _s.RowCount, c0, _s.ColumnCount, _colHeader, _rowHeader, box.Width / _zoom, box.Height / _zoom, _widths)
                    If g.LastCol < 0 AndAlso res.Count > 0 Then Exit Do   ' the columns left are hidden: they take no page
                    res.Add(g)
                    lastCol = g.LastCol
                    If g.LastRow < 0 Then Exit Do
                    r0 = g.LastRow + 1
                Loop While r0 < _s.RowCount AndAlso res.Count < 10000
                If lastCol < 0 Then Exit Do
                c0 = lastCol + 1
            Loop While c0 < _s.ColumnCount
            Return res
        End Function

        Private Function Fits(paperW As Single, paperH As Single) As Boolean
            Dim box = GridBox(PageSize(paperW, paperH))
            Dim g = GridLayout.Build(_s, 0, _s.RowCount, 0, _s.ColumnCount, _colHeader, _rowHeader, 0, 0, _widths)
            Dim dataW = g.Width - g.DataX, dataH = g.Height - g.DataY
            Dim wide = Math.Ceiling(dataW * _zoom / Math.Max(1, box.Width - g.DataX * _zoom))
            Dim tall = Math.Ceiling(dataH * _zoom / Math.Max(1, box.Height - g.DataY * _zoom))
            Return wide <= Math.Max(1, _pi.SmartPrintPagesWide) AndAlso tall <= Math.Max(1, _pi.SmartPrintPagesTall)
        End Function

        ''' <summary>Smart print: each rule in turn until the sheet fits the pages wide/tall asked for.</summary>
        Private Sub Plan(paperW As Single, paperH As Single)
            If _pi.UseSmartPrint AndAlso _pi.SmartPrintRules IsNot Nothing Then
                For Each rule In _pi.SmartPrintRules.List
                    If Fits(paperW, paperH) Then Exit For
                    If TypeOf rule Is LandscapeRule Then
                        _landscape = True
                    ElseIf TypeOf rule Is BestFitColumnRule Then
                        BestFit()
                    ElseIf TypeOf rule Is ScaleRule Then
                        Dim sr = DirectCast(rule, ScaleRule)
                        _zoom = sr.StartFactor
                        While Not Fits(paperW, paperH) AndAlso _zoom - sr.Interval >= sr.EndFactor - 0.0001F AndAlso sr.Interval > 0
                            _zoom -= sr.Interval
                        End While
                    End If
                Next
            End If
            _pages.Clear()
            _pages.AddRange(Paginate(GridBox(PageSize(paperW, paperH))))
        End Sub

        ''' <summary>Each column as wide as its widest text (header included).</summary>
        Private Sub BestFit()
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For c = 0 To _s.ColumnCount - 1
                    Dim w As Single = 10
                    For r = 0 To _s.RowCount - 1
                        w = Math.Max(w, g.MeasureString(_s.Data.Text(r, c), If(_s.Data.Peek(r, c)?.EffFont, _font)).Width + 6)
                    Next
                    For r = 0 To _s.ColHead.Rows.Count - 1
                        w = Math.Max(w, g.MeasureString(_s.ColHead.Text(r, c), _font).Width + 6)
                    Next
                    _widths(c) = w
                Next
            End Using
        End Sub

        ''' <summary>Draws page i (0-based) in sheet pixels, page corner at (0, 0).</summary>
        Private Sub DrawPage(p As IPainter, i As Integer, page As SizeF)
            Dim m = _pi.Margin
            Dim left = m.Left * PxPerHundredth, top = m.Top * PxPerHundredth, w = page.Width - (m.Left + m.Right) * PxPerHundredth
            HeaderLine.Draw(p, _header, left, top, w, i + 1, _pages.Count)
            Dim fh = HeaderLine.Height(_footer)
            HeaderLine.Draw(p, _footer, left, page.Height - m.Bottom * PxPerHundredth - fh, w, i + 1, _pages.Count)
            Dim g = _pages(i)
            Dim x = left
            ' Only Centering.Horizontal moves the grid. Vertical and Both leave it at the top left
            ' of the page box, unlike Spread, which centres it down the page for Vertical and both
            ' ways for Both.
            If _pi.Centering = Centering.Horizontal Then x += Math.Max(0, (w - g.Width * _zoom) / 2)
            p.PushTransform(x, top + HeaderLine.Height(_header), _zoom)
            g.Paint(p, 0, 0, _pi.ShowColor, _pi.ShowGrid, _font)
            If _pi.ShowBorder Then p.Outline(0, 0, g.Width, g.Height, Color.Black, 1)
            p.PopTransform()
        End Sub

        '--- printer -------------------------------------------------------------------------

        Private Sub SendToPrinter()
            Using doc As New PrintDocument()
                Dim paper = doc.DefaultPageSettings.PaperSize
                Dim pw = paper.Width * PxPerHundredth, ph = paper.Height * PxPerHundredth
                Plan(pw, ph)
                doc.DefaultPageSettings.Landscape = _landscape
                doc.DocumentName = _s.SheetName
                Dim index = 0
                AddHandler doc.BeginPrint, Sub() index = 0
                AddHandler doc.PrintPage,
                    Sub(sender, e)
                        ' The page is drawn at 192 dpi into a picture that goes onto the printer's page
                        ' (1/100 inch units); text comes out the same as on the screen.
                        Dim size = PageSize(pw, ph)
                        Using bmp As New Bitmap(CInt(size.Width * 2), CInt(size.Height * 2)), g = Graphics.FromImage(bmp)
                            g.Clear(Color.White)
                            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                            g.ScaleTransform(2, 2)
                            Using p As New GdiPainter(g, 1)
                                DrawPage(p, index, size)
                            End Using
                            Dim hx = If(doc.PrintController.IsPreview, 0, e.PageSettings.HardMarginX)
                            Dim hy = If(doc.PrintController.IsPreview, 0, e.PageSettings.HardMarginY)
                            e.Graphics.DrawImage(bmp, -hx, -hy, size.Width / PxPerHundredth, size.Height / PxPerHundredth)
                        End Using
                        index += 1
                        e.HasMorePages = index < _pages.Count
                    End Sub
                If _pi.Preview Then
                    Using dlg As New PrintPreviewDialog() With {.Document = doc}
                        ' Mono's preview window leaves its print button (tag 0) without action, and the
                        ' document on its preview controller: it prints here, to the printer.
                        For Each bar In dlg.Controls.OfType(Of ToolBar)()
                            AddHandler bar.ButtonClick,
                                Sub(s, e)
                                    If Not Equals(e.Button.Tag, 0) Then Return
                                    doc.PrintController = New StandardPrintController()
                                    doc.Print()
                                End Sub
                        Next
                        dlg.ShowDialog()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
        End Sub

        '--- PDF -----------------------------------------------------------------------------

        Private Sub WritePdf(fileName As String)
            KoreanFontResolver.Install()
            Dim pw = 827 * PxPerHundredth, ph = 1169 * PxPerHundredth   ' A4
            Plan(pw, ph)
            Dim size = PageSize(pw, ph)
            Using doc As New PdfDocument()
                For i = 0 To _pages.Count - 1
                    Dim page = doc.AddPage()
                    page.Width = XUnit.FromPoint(size.Width * 0.75)
                    page.Height = XUnit.FromPoint(size.Height * 0.75)
                    Using gfx = XGraphics.FromPdfPage(page)
                        gfx.ScaleTransform(0.75)
                        DrawPage(New PdfPainter(gfx), i, size)
                    End Using
                Next
                doc.Save(fileName)
            End Using
        End Sub
    End Class

    ''' <summary>One line of page header/footer text: left, centre and right parts. The text uses
    ''' the control codes /l /c /r (part), /n (new line), /p and /pc (page number and count),
    ''' // (a slash), /fn"name" /fz"size" /fb1 /fi1 /fu1 /fk1 (font), /fsN (keep the font as N) and
    ''' /fN (take font N; one never kept is the default font).</summary>
    Friend Class HeaderLine
        ''' <summary>Each part (left, centre, right) as runs of text in one font.</summary>
        Friend ReadOnly Parts() As List(Of (Text As String, Font As Font)) = {New List(Of (Text As String, Font As Font)), New List(Of (Text As String, Font As Font)), New List(Of (Text As String, Font As Font))}

        Friend Shared Function Parse(text As String) As List(Of HeaderLine)
            Dim lines As New List(Of HeaderLine)
            If String.IsNullOrEmpty(text) Then Return lines
            Dim name = "", size = 10.0F, style = FontStyle.Regular
            Dim saved As New Dictionary(Of String, Font)
            Dim cur As Font = Nothing
            Dim line As New HeaderLine(), part = 0
            lines.Add(line)
            Dim i = 0
            While i < text.Length
                Dim ch = text(i)
                If ch = "/"c AndAlso i + 1 < text.Length Then
                    Dim rest = text.Substring(i + 1)
                    Dim quoted = Function(prefix As String) As String
                                     Dim q = rest.IndexOf(""""c, prefix.Length + 1)
                                     Dim v = rest.Substring(prefix.Length + 1, q - prefix.Length - 1)
                                     i += 1 + q + 1
                                     Return v
                                 End Function
                    If rest.StartsWith("/") Then
                        line.Add(part, "/", cur) : i += 2 : Continue While
                    ElseIf rest.StartsWith("fn""") AndAlso rest.IndexOf(""""c, 3) > 0 Then
                        name = quoted("fn") : cur = Nothing : Continue While
                    ElseIf rest.StartsWith("fz""") AndAlso rest.IndexOf(""""c, 3) > 0 Then
                        Single.TryParse(quoted("fz"), size) : cur = Nothing : Continue While
                    ElseIf rest.Length >= 3 AndAlso "biuk".Contains(rest(1)) AndAlso rest(0) = "f"c AndAlso Char.IsDigit(rest(2)) Then
                        Dim flag = If(rest(1) = "b"c, FontStyle.Bold, If(rest(1) = "i"c, FontStyle.Italic, If(rest(1) = "u"c, FontStyle.Underline, FontStyle.Strikeout)))
                        style = If(rest(2) = "0"c, style And Not flag, style Or flag)
                        cur = Nothing : i += 4 : Continue While
                    ElseIf rest.Length >= 3 AndAlso rest.StartsWith("fs") AndAlso Char.IsDigit(rest(2)) Then
                        saved(rest(2)) = MakeFont(name, size, style) : i += 4 : Continue While
                    ElseIf rest.Length >= 2 AndAlso rest(0) = "f"c AndAlso Char.IsDigit(rest(1)) Then
                        cur = If(saved.ContainsKey(rest(1)), saved(rest(1)), MakeFont("", 10.0F, FontStyle.Regular))
                        i += 3 : Continue While
                    ElseIf rest.StartsWith("pc") Then
                        line.Add(part, ChrW(2), cur) : i += 3 : Continue While
                    ElseIf rest.StartsWith("p") Then
                        line.Add(part, ChrW(1), cur) : i += 2 : Continue While
                    ElseIf rest.StartsWith("n") Then
                        line = New HeaderLine() : part = 0 : lines.Add(line) : i += 2 : Continue While
                    ElseIf rest.StartsWith("l") OrElse rest.StartsWith("c") OrElse rest.StartsWith("r") Then
                        ' Any other slash code is printed as literal text, and all header text is
                        ' drawn in black. This includes Spread's /ds, /dl, /ts and /tl date and
                        ' time codes, its /g picture code and its /cl colour code, which Spread
                        ' replaces or applies. A /cl code is caught by the /c test above, so it
                        ' switches to the centre part and leaves the rest of the code as text.
                        part = "lcr".IndexOf(rest(0)) : i += 2 : Continue While
                    End If
                End If
                If cur Is Nothing Then cur = MakeFont(name, size, style)
                line.Add(part, ch, cur)
                i += 1
            End While
            Return lines
        End Function

        Private Shared Function MakeFont(name As String, size As Single, style As FontStyle) As Font
            Return New Font(If(name = "", FontFamily.GenericSansSerif.Name, name), size, style, GraphicsUnit.Point)
        End Function

        Private Sub Add(part As Integer, s As String, f As Font)
            Dim runs = Parts(part)
            f = If(f, MakeFont("", 10, FontStyle.Regular))
            If runs.Count > 0 AndAlso runs.Last().Font.Equals(f) Then runs(runs.Count - 1) = (runs.Last().Text & s, f) Else runs.Add((s, f))
        End Sub

        Private ReadOnly Property LineHeight As Single
            Get
                Dim h As Single = 0
                For k = 0 To 2
                    h = Math.Max(h, If(Parts(k).Count = 0, 10, Parts(k).Max(Function(r) r.Font.SizeInPoints)) * 96 / 72 * 1.3F)
                Next
                Return h
            End Get
        End Property

        Friend Shared Function Height(lines As List(Of HeaderLine)) As Single
            Dim h As Single = 0
            For Each l In lines
                h += l.LineHeight
            Next
            Return h
        End Function

        Friend Shared Sub Draw(p As IPainter, lines As List(Of HeaderLine), x As Single, y As Single, w As Single, page As Integer, pages As Integer)
            For Each l In lines
                Dim h = l.LineHeight
                For k = 0 To 2
                    ' The part's runs side by side, placed as a whole at the left, centre or right.
                    Dim runs = l.Parts(k)
                    Dim texts = runs.Select(Function(r) r.Text.Replace(ChrW(1), page.ToString()).Replace(ChrW(2), pages.ToString())).ToList()
                    Dim widths = texts.Select(Function(t, j) p.Measure(t, runs(j).Font)).ToList()
                    Dim rx = x + (w - 4 - widths.Sum()) * k / 2
                    For j = 0 To texts.Count - 1
                        p.Text(texts(j), runs(j).Font, Color.Black, rx, y, widths(j) + 5, h, StringAlignment.Near, StringAlignment.Center, False)
                        rx += widths(j)
                    Next
                Next
                y += h
            Next
        End Sub
    End Class

    Friend Class PdfPainter
        Implements IPainter
        Private ReadOnly _g As XGraphics
        Private ReadOnly _states As New Stack(Of XGraphicsState)

        Friend Sub New(g As XGraphics)
            _g = g
        End Sub

        Public Sub Fill(x As Single, y As Single, w As Single, h As Single, c As Color) Implements IPainter.Fill
            _g.DrawRectangle(New XSolidBrush(XColor.FromArgb(c.ToArgb())), x, y, w, h)
        End Sub

        Public Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, c As Color) Implements IPainter.Line
            _g.DrawLine(New XPen(XColor.FromArgb(c.ToArgb()), 0.75), x1, y1, x2, y2)
        End Sub

        Public Sub Outline(x As Single, y As Single, w As Single, h As Single, c As Color, width As Single) Implements IPainter.Outline
            _g.DrawRectangle(New XPen(XColor.FromArgb(c.ToArgb()), width * 0.75), x, y, w, h)
        End Sub

        Public Sub Text(s As String, f As Font, c As Color, x As Single, y As Single, w As Single, h As Single, ha As StringAlignment, va As StringAlignment, wrap As Boolean) Implements IPainter.Text
            Dim xf = PdfFont(f)
            Dim lines = s.Replace(vbCr, "").Split(ChrW(10))
            Dim lh = xf.GetHeight()
            Dim top = y + If(va = StringAlignment.Near, 0, If(va = StringAlignment.Far, h - lh * lines.Length, (h - lh * lines.Length) / 2))
            Dim fmt As New XStringFormat With {.Alignment = CType(ha, XStringAlignment), .LineAlignment = XLineAlignment.Near}
            Dim brush As New XSolidBrush(XColor.FromArgb(c.ToArgb()))
            For Each l In lines
                _g.DrawString(l, xf, brush, New XRect(x + 2, top, Math.Max(0, w - 4), lh), fmt)
                top += lh
            Next
        End Sub

        Public Function Measure(s As String, f As Font) As Single Implements IPainter.Measure
            Return CSng(_g.MeasureString(s, PdfFont(f)).Width)
        End Function

        Private Shared Function PdfFont(f As Font) As XFont
            Dim style = If(f.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(f.Italic, XFontStyleEx.Italic, XFontStyleEx.Regular)
            Return New XFont(f.Name, f.SizeInPoints / 0.75, style, New XPdfFontOptions(PdfFontEncoding.Unicode))
        End Function

        Public Sub PushTransform(dx As Single, dy As Single, scale As Single) Implements IPainter.PushTransform
            _states.Push(_g.Save())
            _g.TranslateTransform(dx, dy)
            _g.ScaleTransform(scale)
        End Sub

        Public Sub PopTransform() Implements IPainter.PopTransform
            _g.Restore(_states.Pop())
        End Sub
    End Class

    ''' <summary>Fonts for PDF output: every face is drawn with a TrueType font that has Korean
    ''' glyphs (found with fontconfig, or Malgun Gothic on Windows).</summary>
    Friend Class KoreanFontResolver
        Implements IFontResolver

        Private Shared _installed As Boolean

        Friend Shared Sub Install()
            If _installed Then Return
            _installed = True
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New KoreanFontResolver()
        End Sub

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim file = FindFile(isBold)
            Dim boldFile = isBold AndAlso file <> FindFile(False)
            Return New FontResolverInfo(file, isBold AndAlso Not boldFile, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(faceName)
        End Function

        Private Shared ReadOnly Found As New Dictionary(Of Boolean, String)

        Private Shared Function FindFile(bold As Boolean) As String
            If Found.ContainsKey(bold) Then Return Found(bold)
            Dim files As New List(Of String)
            Dim win = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
            If win <> "" Then
                For Each n In If(bold, {"malgunbd.ttf", "malgun.ttf"}, {"malgun.ttf"})
                    If File.Exists(Path.Combine(win, n)) Then files.Add(Path.Combine(win, n))
                Next
            End If
            Try
                Dim psi As New ProcessStartInfo("fc-list", ":lang=ko file style") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Using pr = Process.Start(psi)
                    Dim all = pr.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    pr.WaitForExit()
                    Dim ttf = all.Where(Function(l) l.Split(":"c)(0).EndsWith(".ttf", StringComparison.OrdinalIgnoreCase)) _
                                 .OrderBy(Function(l) If(l.Contains("Gothic") AndAlso Not l.Contains("Coding"), 0, 1)).ThenBy(Function(l) l).ToList()
                    files.AddRange(ttf.Where(Function(l) l.Contains("Bold") = bold).Select(Function(l) l.Split(":"c)(0)))
                    files.AddRange(ttf.Select(Function(l) l.Split(":"c)(0)))
                End Using
            Catch ex As System.ComponentModel.Win32Exception
            End Try
            If files.Count = 0 Then Throw New FileNotFoundException("No TrueType font with Korean glyphs was found for the PDF.")
            Found(bold) = files(0)
            Return files(0)
        End Function
    End Class
End Namespace
