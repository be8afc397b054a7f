' Stand-in for DotNetBar (commercial, not available here): only the members this program uses.
' The enums and style holders below carry appearance settings that the designers write; they are kept and ignored.
Imports System.Drawing

Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        Office2000
        OfficeXP
        Office2010
        Office2016
        StyleManager
        StyleManagerControlled
    End Enum

    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        BarBackground
        BarBackground2
        BarDockedBorder
        ItemText
    End Enum

    Public Enum eBorderType
        None
        SingleLine
        RaisedInner
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eButtonColor
        Flat
        BlueWithBackground
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    Public Enum eItemAlignment
        Near
        Center
        Far
    End Enum

    Public Enum ImageAlignment
        MiddleLeft
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eDockSide
        None
        Top
    End Enum

    ''' <summary>Keyboard shortcuts of an item, valued as the keys that trigger them.</summary>
    Public Enum eShortcut
        None = 0
        F3 = Keys.F3
        AltDown = Keys.Alt Or Keys.Down
    End Enum

    Public Enum eStyle
        Office2010Blue
    End Enum

    Public Enum eSuperTabStyle
        Office2010BackstageBlue
    End Enum

    Public Enum eTabStripAlignment
        Top
        Left
    End Enum

    Public Enum eTabItemColor
        [Default]
        Blue
        Yellow
        Green
        Red
        Purple
        Cyan
        Orange
        Magenta
        BlueMist
        PurpleMist
        Tan
        Lemon
        Apple
        Teal
        Silver
        Gray
        Brown
        Pink
        Navy
        Olive
        Maroon
        Gold
        Lime
    End Enum

    ''' <summary>Background and border settings of an element (appearance only).</summary>
    Public Class ElementStyle
        Public Property [Class] As String
        Public Property CornerType As eCornerType
        Public Property BackColor As Color
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
    End Class

    ''' <summary>A colour given directly or as a part of the colour scheme.</summary>
    Public Class ColorEx
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>Panel and title style (appearance only).</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
    End Class

    ''' <summary>Padding whose sides can be set one by one.</summary>
    Public Class ItemPadding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    ''' <summary>Application-wide colour style (appearance only).</summary>
    Public Class StyleManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' Setting ManagerStyle, ManagerColorTint or MetroColorParameters here only stores the
        ''' value and changes no colours. In DotNetBar, the StyleManager applies these settings to
        ''' the application's DotNetBar controls.
        ''' </summary>
        Public Property ManagerStyle As eStyle
        Public Property ManagerColorTint As Color
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    Public Class MetroColorGeneratorParameters
        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub
        Public ReadOnly Property CanvasColor As Color
        Public ReadOnly Property BaseColor As Color
    End Class
End Namespace

' Namespaces that files only import.
Namespace DevComponents.AdvTree
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.DotNetBar.SuperGrid
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
Namespace DevComponents.DotNetBar.SuperGrid.Style
    Public NotInheritable Class NamespaceMarker
    End Class
End Namespace
