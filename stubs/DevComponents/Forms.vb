' Stand-in for DotNetBar (commercial, not available here): only the members this program uses.
' Forms, labels, buttons and panels on the standard WinForms controls.
Imports System.Drawing

Namespace DevComponents.DotNetBar

    ''' <summary>The program's form base: a Form that runs the keyboard shortcuts of its items.</summary>
    Public Class OfficeForm
        Inherits Form

        Public Property EnableGlass As Boolean

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim run = FindShortcut(Controls, CType(keyData, eShortcut))
            If run IsNot Nothing Then
                run()
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ' Searches this form's own controls (not those of forms nested in it) for an enabled
        ' button that has the shortcut.
        Private Shared Function FindShortcut(controls As Control.ControlCollection, key As eShortcut) As Action
            For Each c As Control In controls
                If TypeOf c Is Form Then Continue For
                Dim bx = TryCast(c, ButtonX)
                If bx IsNot Nothing AndAlso bx.Enabled AndAlso bx.Visible AndAlso bx.Shortcuts.Contains(key) Then Return AddressOf bx.PerformClick
                Dim strip = TryCast(c, ToolStrip)
                If strip IsNot Nothing AndAlso strip.Visible Then
                    Dim item = FindShortcut(strip.Items, key)
                    If item IsNot Nothing Then Return AddressOf item.PerformClick
                End If
                Dim found = FindShortcut(c.Controls, key)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Private Shared Function FindShortcut(items As ToolStripItemCollection, key As eShortcut) As ButtonItem
            For Each it As ToolStripItem In items
                Dim bi = TryCast(it, ButtonItem)
                If bi Is Nothing OrElse Not bi.Enabled OrElse Not bi.Available Then Continue For
                If bi.Shortcuts.Contains(key) Then Return bi
                Dim inner = FindShortcut(bi.DropDownItems, key)
                If inner IsNot Nothing Then Return inner
            Next
            Return Nothing
        End Function
    End Class

    Public Class LabelX
        Inherits Label

        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' Symbol and SymbolSize are only stored in this stub and nothing draws them, unlike
        ''' DotNetBar, which draws the symbol on the label.
        ''' </summary>
        Public Property Symbol As String
        Public Property SymbolSize As Single

        ''' <summary>Horizontal text alignment; the text stays vertically centred.</summary>
        Public Property TextAlignment As StringAlignment
            Get
                Select Case TextAlign
                    Case ContentAlignment.MiddleCenter : Return StringAlignment.Center
                    Case ContentAlignment.MiddleRight : Return StringAlignment.Far
                    Case Else : Return StringAlignment.Near
                End Select
            End Get
            Set(value As StringAlignment)
                TextAlign = If(value = StringAlignment.Center, ContentAlignment.MiddleCenter,
                               If(value = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            End Set
        End Property
    End Class

    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property ButtonStyle As eButtonStyle
        Public Property ItemAlignment As eItemAlignment
        ''' <summary>Keys that click the button; the form runs them.</summary>
        Public ReadOnly Property Shortcuts As New List(Of eShortcut)
    End Class

    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
    End Class

    ''' <summary>A panel with a title bar at its top that shows TitleText.</summary>
    Public Class ExpandablePanel
        Inherits PanelEx

        Private Const TitleHeight As Integer = 26
        Private _titleText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public ReadOnly Property TitleStyle As New ItemStyle
        Public Property HideControlsWhenCollapsed As Boolean
        ''' <summary>
        ''' In this stub the panel has no expand button and never collapses, so this value and
        ''' HideControlsWhenCollapsed change nothing; DotNetBar's ExpandablePanel collapses and
        ''' expands from its title bar.
        ''' </summary>
        Public Property ExpandButtonVisible As Boolean = True

        Public Property TitleText As String
            Get
                Return _titleText
            End Get
            Set(value As String)
                _titleText = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim bar As New Rectangle(0, 0, Width, TitleHeight)
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, bar)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            TextRenderer.DrawText(e.Graphics, _titleText, Font, New Rectangle(6, 0, Width - 12, TitleHeight), ForeColor,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Namespace
