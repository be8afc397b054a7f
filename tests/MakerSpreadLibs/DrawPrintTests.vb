' Renders with clsDrawPrint onto an in-memory bitmap used as the page and checks where the ink
' lands. Page maps the bitmap onto a 100 by 150 grid and Ink finds the dark area, so positions
' given in grid units can be checked as pixel ranges.
Imports System.Drawing
Imports System.Drawing.Printing
Imports pelnodexDrawPrint
Imports Xunit

Public Class DrawPrintTests

    ' A 1000 x 1500 pixel page on a 100 x 150 grid: one grid unit is 10 pixels each way.
    Private Shared Function Page(bmp As Bitmap, g As Graphics) As clsDrawPrint
        g.Clear(Color.White)
        Dim p As New clsDrawPrint
        ' The bitmap's full size is passed as the page bounds, so 1000 by 1500 pixels over a 100
        ' by 150 grid gives 10 pixels per unit.
        p.Set_Position(New PrintPageEventArgs(g, Rectangle.Empty, New Rectangle(0, 0, bmp.Width, bmp.Height), Nothing), 100, 150, 0, 0)
        Return p
    End Function

    ' The smallest rectangle holding every dark pixel.
    Private Shared Function Ink(bmp As Bitmap) As Rectangle
        Dim x1 = Integer.MaxValue, y1 = Integer.MaxValue, x2 = -1, y2 = -1
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then
                    x1 = Math.Min(x1, x) : y1 = Math.Min(y1, y) : x2 = Math.Max(x2, x) : y2 = Math.Max(y2, y)
                End If
            Next
        Next
        ' Adding 1 makes Right and Bottom exclusive, as Rectangle expects: a single dark pixel at
        ' x=100 gives Left 100 and Right 101.
        Return Rectangle.FromLTRB(x1, y1, x2 + 1, y2 + 1)
    End Function

    <Theory>
    <InlineData("L")>
    <InlineData("R")>
    Public Sub CellTextTakesTopBottomLeftRightAndAlignment(align As String)
        Using bmp As New Bitmap(1000, 1500), g = Graphics.FromImage(bmp)
            Dim p = Page(bmp, g)
            p.Font("Arial", 20, FontStyle.Bold, GraphicsUnit.Pixel, 1)
            ' Top 20, bottom 30, left 10 and right 90 grid units become pixels 200 to 300 down and
            ' 100 to 900 across, the bounds asserted below.
            p.myCelText_ForVB("WW", 20, 30, 10, 90, align)
            Dim r = Ink(bmp)
            Assert.InRange(r.Top, 200, 300) : Assert.InRange(r.Bottom, 200, 300)
            Assert.InRange(r.Left, 100, 900) : Assert.InRange(r.Right, 100, 900)
            ' Left alignment must start within 30 pixels of the left edge, right alignment must
            ' end within 30 pixels of the right.
            If align = "L" Then Assert.True(r.Left < 130, r.ToString()) Else Assert.True(r.Right > 870, r.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub BoxIsALineWhenItsCornersShareAnEdge()
        Using bmp As New Bitmap(1000, 1500), g = Graphics.FromImage(bmp)
            Dim p = Page(bmp, g)
            p.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
            ' Both corners share x=10, so a 2 pixel pen gives a vertical line at pixel 100 from y
            ' 100 to 500; the ranges allow a pixel or two for pen width.
            p.myDrawBox(10, 10, 10, 50)
            Dim r = Ink(bmp)
            Assert.True(r.Width <= 4, r.ToString())
            Assert.InRange(r.Top, 98, 101) : Assert.InRange(r.Bottom, 499, 502)

            g.Clear(Color.White)
            p.myDrawBox(10, 10, 20, 20)
            ' Pixel (150,100) lies on the top edge of the box spanning 100 to 200, and (150,150)
            ' in its middle, which stays white because the box is only outlined.
            Assert.True(bmp.GetPixel(150, 100).GetBrightness() < 0.5)
            Assert.True(bmp.GetPixel(150, 150).GetBrightness() > 0.5)
        End Using
    End Sub

End Class
