Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace pelnodexDrawPrint

    ''' <summary>
    ''' Draws one printed page on a grid of cells. Set_Position divides the printable area into
    ''' scaleX columns and scaleY rows; every other call takes its coordinates in those grid units.
    ''' </summary>
    Public Class clsDrawPrint
        Private G As Graphics
        Private Area As RectangleF
        Private UnitX As Single
        Private UnitY As Single
        Private OffsetX As Single
        Private OffsetY As Single
        Private CurFont As Font = New Font(FontFamily.GenericSansSerif, 9)
        Private CurPen As Pen = New Pen(Brushes.Black, 1)
        Private TextNoClip As Boolean

        ''' <summary>
        ''' Binds the page being printed. The printable area becomes scaleX grid units across and
        ''' scaleY down; offX and offY shift every coordinate by that many grid units.
        ''' </summary>
        Public Sub Set_Position(ByVal e As PrintPageEventArgs, ByVal scaleX As Single, ByVal scaleY As Single, ByVal offX As Single, ByVal offY As Single)
            G = e.Graphics
            Area = G.VisibleClipBounds
            If Area.IsEmpty Then
                ' Mono's printer graphics: no visible clip, no text laid out in a clipped rectangle
                ' and text placed in points whatever the page unit. The page (hundredths of an
                ' inch) is then laid out in points, its text unclipped.
                TextNoClip = True
                G.PageUnit = GraphicsUnit.Point
                Area = New RectangleF(0, 0, e.PageBounds.Width * 0.72F, e.PageBounds.Height * 0.72F)
            End If
            UnitX = Area.Width / scaleX
            UnitY = Area.Height / scaleY
            OffsetX = offX
            OffsetY = offY
        End Sub

        Private Function X(ByVal gx As Single) As Single
            Return Area.Left + (gx + OffsetX) * UnitX
        End Function

        Private Function Y(ByVal gy As Single) As Single
            Return Area.Top + (gy + OffsetY) * UnitY
        End Function

        ''' <summary>Sets the font for the text that follows.</summary>
        Public Sub Font(ByVal name As String, ByVal size As Single, ByVal style As FontStyle, ByVal unit As GraphicsUnit, ByVal charSet As Byte, Optional ByVal vertical As Boolean = False)
            CurFont = New Font(name, size, style, unit, charSet, vertical)
        End Sub

        ''' <summary>Sets the pen for the boxes and lines that follow.</summary>
        Public Sub Pen(ByVal brush As Brush, ByVal width As Single, ByVal dash As DashStyle)
            CurPen = New Pen(brush, width)
            CurPen.DashStyle = dash
        End Sub

        ''' <summary>
        ''' Draws the box from (x1, y1) to (x2, y2); when the two points share an x or a y it is a
        ''' line.
        ''' </summary>
        Public Sub myDrawBox(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            If x1 = x2 OrElse y1 = y2 Then
                G.DrawLine(CurPen, X(x1), Y(y1), X(x2), Y(y2))
            Else
                G.DrawRectangle(CurPen, Math.Min(X(x1), X(x2)), Math.Min(Y(y1), Y(y2)), Math.Abs(X(x2) - X(x1)), Math.Abs(Y(y2) - Y(y1)))
            End If
        End Sub

        ''' <summary>
        ''' Writes text in the cell bounded by top, bottom, left and right (in that order), centred
        ''' vertically and aligned across by align: "L" left, "C" centre, "R" right. dx and dy move
        ''' the text, margin keeps it that far from the cell's left and right edges (all in grid
        ''' units). font replaces the current font for this text only; color is an RGB value
        ''' (&amp;HBBGGRR), -1 for black; wrap lets long text break into lines inside the cell.
        ''' </summary>
        Public Sub myCelText_ForVB(ByVal text As String, ByVal top As Single, ByVal bottom As Single, ByVal left As Single, ByVal right As Single, ByVal align As String,
                                   Optional ByVal dx As Single = 0, Optional ByVal dy As Single = 0, Optional ByVal font As Font = Nothing,
                                   Optional ByVal color As Integer = -1, Optional ByVal wrap As Boolean = False, Optional ByVal margin As Single = 0)
            Dim cell As New RectangleF(X(left + dx + margin), Y(top + dy), (right - left - 2 * margin) * UnitX, (bottom - top) * UnitY)
            Using fmt As New StringFormat()
                Select Case UCase(Trim(align))
                    Case "C" : fmt.Alignment = StringAlignment.Center
                    Case "R" : fmt.Alignment = StringAlignment.Far
                    Case Else : fmt.Alignment = StringAlignment.Near
                End Select
                fmt.LineAlignment = StringAlignment.Center
                If TextNoClip Then fmt.FormatFlags = StringFormatFlags.NoClip
                If Not wrap Then fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.NoWrap
                Using brush As New SolidBrush(If(color = -1, Drawing.Color.Black, ColorTranslator.FromOle(color)))
                    G.DrawString(text, If(font, CurFont), brush, cell, fmt)
                End Using
            End Using
        End Sub

        ''' <summary>Draws the image stretched into the box from (x1, y1) to (x2, y2).</summary>
        Public Sub myDrawPic(ByVal img As Image, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            G.DrawImage(img, X(x1), Y(y1), X(x2) - X(x1), Y(y2) - Y(y1))
        End Sub
    End Class

End Namespace

' Classes the program imports without using a member of them.
Namespace pelnodexDrawPrint
    Public Class clsPublic
    End Class

    Public Class clsPrintPreview
    End Class
End Namespace
