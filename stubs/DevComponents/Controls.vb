' Stand-in for DotNetBar (commercial, not available here): only the members this program uses.
' Input and progress controls on the standard WinForms controls.
Imports System.Drawing

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A check box that can also act as a radio button among its siblings.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Private _checkBoxStyle As eCheckBoxStyle

        ''' <summary>Raised whenever Checked changes.</summary>
        Public Event CheckValueChanged As EventHandler

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle

        ''' <summary>RadioButton: a click only checks, and checking clears the sibling radio boxes.</summary>
        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return _checkBoxStyle
            End Get
            Set(value As eCheckBoxStyle)
                _checkBoxStyle = value
                AutoCheck = value <> eCheckBoxStyle.RadioButton
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        ''' <summary>"Y" when checked, "N" when not.</summary>
        Public Property CheckValue As Object
            Get
                Return If(Checked, "Y", "N")
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso CStr(value) = "Y"
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            If _checkBoxStyle = eCheckBoxStyle.RadioButton AndAlso Not Checked Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If Checked AndAlso _checkBoxStyle = eCheckBoxStyle.RadioButton AndAlso Parent IsNot Nothing Then
                For Each other In Parent.Controls.OfType(Of CheckBoxX)()
                    If other IsNot Me AndAlso other._checkBoxStyle = eCheckBoxStyle.RadioButton Then other.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckValueChanged(Me, e)
        End Sub
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        ''' <summary>Accepted and ignored: the items are drawn by the standard combo box.</summary>
        Public Shadows Property DrawMode As System.Windows.Forms.DrawMode
    End Class

    ''' <summary>Settings of a button of an input control. For text boxes it is a real button over
    ''' the box's right edge (slot 0 rightmost), shown while Visible and enabled with the box.</summary>
    Public Class InputButtonSettings
        Private ReadOnly _owner As Control
        Private ReadOnly _button As Button
        Private ReadOnly _slot As Integer
        Private _visible As Boolean

        Public Sub New()
        End Sub

        Friend Sub New(owner As Control, caption As String, slot As Integer, onClick As EventHandler)
            _owner = owner
            _slot = slot
            _button = New Button With {.Text = caption, .Visible = False, .TabStop = False, .Cursor = Cursors.Default,
                                       .Font = New Font(SystemFonts.DefaultFont.FontFamily, 7)}
            AddHandler _button.Click, onClick
            AddHandler owner.ParentChanged, AddressOf Place
            AddHandler owner.LocationChanged, AddressOf Place
            AddHandler owner.SizeChanged, AddressOf Place
            AddHandler owner.VisibleChanged, AddressOf Place
            AddHandler owner.EnabledChanged, AddressOf Place
        End Sub

        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property Shortcut As eShortcut

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _button IsNot Nothing Then Place(Nothing, EventArgs.Empty)
            End Set
        End Property

        ' The button sits over the box in the box's parent: a text box does not show child
        ' controls on every platform.
        Private Sub Place(sender As Object, e As EventArgs)
            Dim host = _owner.Parent
            If _button.Parent IsNot host Then
                If _button.Parent IsNot Nothing Then _button.Parent.Controls.Remove(_button)
                If host IsNot Nothing Then host.Controls.Add(_button)
            End If
            If host Is Nothing Then Return
            Dim w = Math.Min(22, _owner.Height)
            _button.SetBounds(_owner.Right - w * (_slot + 1), _owner.Top, w, _owner.Height)
            _button.Enabled = _owner.Enabled
            _button.Visible = _visible AndAlso (_owner.Visible OrElse Not host.Visible)
            If _button.Visible Then _button.BringToFront()
        End Sub
    End Class

    ''' <summary>A text box with up to two custom buttons that raise ButtonCustomClick and ButtonCustom2Click.</summary>
    Public Class TextBoxX
        Inherits TextBox

        Public Event ButtonCustomClick As EventHandler
        Public Event ButtonCustom2Click As EventHandler

        Public Sub New()
            ButtonCustom = New InputButtonSettings(Me, "…", 0, Sub(s, e) RaiseEvent ButtonCustomClick(Me, e))
            ButtonCustom2 = New InputButtonSettings(Me, "…", 1, Sub(s, e) RaiseEvent ButtonCustom2Click(Me, e))
        End Sub

        Public ReadOnly Property ButtonCustom As InputButtonSettings
        Public ReadOnly Property ButtonCustom2 As InputButtonSettings
        Public ReadOnly Property Border As New ElementStyle
        Public Property PreventEnterBeep As Boolean
    End Class

    ''' <summary>A text box with a drop-down button that raises ButtonDropDownClick.</summary>
    Public Class TextBoxDropDown
        Inherits TextBox

        Public Event ButtonDropDownClick As EventHandler

        Public Sub New()
            ButtonDropDown = New InputButtonSettings(Me, "▼", 0, Sub(s, e) RaiseEvent ButtonDropDownClick(Me, e))
        End Sub

        Public ReadOnly Property ButtonDropDown As InputButtonSettings
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>A progress bar that can write its Text over the bar.</summary>
    Public Class ProgressBarX
        Inherits ProgressBar

        Private Const WM_PAINT As Integer = &HF

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Shadows Property Style As eDotNetBarStyle
        Public Property TextVisible As Boolean

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso TextVisible AndAlso Not String.IsNullOrEmpty(Text) Then
                Using g = CreateGraphics()
                    TextRenderer.DrawText(g, Text, Font, ClientRectangle, ForeColor,
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>A round progress indicator: an arc for Value (0 to 100) and ProgressText in its middle.</summary>
    Public Class CircularProgress
        Inherits Control

        Private _value As Integer
        Private _progressText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        Public Property ProgressColor As Color = Color.DarkSlateGray
        Public Property ProgressTextVisible As Boolean

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = value
                Redraw()
            End Set
        End Property

        Public Property ProgressText As String
            Get
                Return _progressText
            End Get
            Set(value As String)
                _progressText = value
                Redraw()
            End Set
        End Property

        ' Progress is set from long loops on the UI thread, so it is painted at once.
        Private Sub Redraw()
            Invalidate()
            Update()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim size = Math.Min(ClientSize.Width, ClientSize.Height) - 6
            If size <= 0 Then Return
            Dim box As New Rectangle((ClientSize.Width - size) \ 2, (ClientSize.Height - size) \ 2, size, size)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using track As New Pen(Color.Gainsboro, 4), arc As New Pen(ProgressColor, 4)
                e.Graphics.DrawEllipse(track, box)
                Dim sweep = Math.Max(0, Math.Min(100, _value)) * 3.6F
                If sweep > 0 Then e.Graphics.DrawArc(arc, box, -90, sweep)
            End Using
            If ProgressTextVisible Then
                TextRenderer.DrawText(e.Graphics, _progressText, Font, box, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    ''' <summary>A panel that shows itself at OpenBounds while IsOpen and hides while closed.</summary>
    Public Class SlidePanel
        Inherits Panel

        Private _isOpen As Boolean = True

        Public Property OpenBounds As Rectangle
        Public Property SlideOutButtonVisible As Boolean
        Public Property UsesBlockingAnimation As Boolean

        Public Property IsOpen As Boolean
            Get
                Return _isOpen
            End Get
            Set(value As Boolean)
                _isOpen = value
                If value Then
                    If Not OpenBounds.IsEmpty Then Bounds = OpenBounds
                    Visible = True
                    BringToFront()
                Else
                    Visible = False
                End If
            End Set
        End Property
    End Class

End Namespace
