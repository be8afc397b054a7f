' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' Appearance-only types the designers set (borders, skins, scroll bars, tab strip): accepted and ignored.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FarPoint.Win
    Public Class ComplexBorderSide
        Public Sub New(style As ComplexBorderSideStyle)
        End Sub
    End Class

    Public Class ComplexBorder
        ''' <summary>
        ''' The sides passed to either constructor are dropped, so this ComplexBorder holds no
        ''' border. In Spread, a ComplexBorder keeps its sides and they are drawn as the cell
        ''' border.
        ''' </summary>
        Public Sub New(side As ComplexBorderSide)
        End Sub

        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide,
                       diagonal As ComplexBorderSide, diagonalUp As Boolean, diagonalDown As Boolean)
        End Sub
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    Public Class SheetSkin
        Public Sub New(name As String, ParamArray settings() As Object)
        End Sub
    End Class

    Public Class DefaultSkins
        Public Shared ReadOnly Property [Default] As New SheetSkin("Default")
    End Class

    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
        End Sub
    End Class

    Public Class FlatScrollBarRenderer
        Public Property BackColor As Color
        Public Property ArrowColor As Color
        Public Property BorderActiveColor As Color
        Public Property TrackBarBackColor As Color
    End Class

    Public Class FpScrollBar
        Inherits Control
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As FlatScrollBarRenderer
    End Class

    Public Class TabStrip
        Public Property ButtonPolicy As TabStripButtonPolicy
    End Class
End Namespace

Namespace FarPoint.Win.Spread.Chart
    ''' <summary>Declared by frmTongCenter; never shown.</summary>
    Public Class SpreadChart
        Inherits Control
    End Class

    Public Class SpreadChartContextMenuStrip
        Inherits ContextMenuStrip
    End Class
End Namespace
