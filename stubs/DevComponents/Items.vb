' Stand-in for DotNetBar (commercial, not available here): only the members this program uses.
' Items are ToolStrip menu items, so a Bar or ItemPanel shows them as clickable buttons and
' their SubItems as a drop-down; tab controls and strips are built on TabControl and ToolStrip.
Imports System.Drawing

Namespace DevComponents.DotNetBar

    ''' <summary>An item of a bar, panel, menu or tab strip.</summary>
    Public Class BaseItem
        Inherits ToolStripMenuItem

        Public Property Symbol As String
        Public Property SymbolSize As Single
        Public Property ItemAlignment As eItemAlignment
        Public Property GlobalItem As Boolean

        ''' <summary>The items shown in this item's drop-down.</summary>
        Public ReadOnly Property SubItems As ToolStripItemCollection
            Get
                Return DropDownItems
            End Get
        End Property
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Public Property AutoExpandOnClick As Boolean
        Public Property BeginGroup As Boolean
        Public Property ButtonStyle As eButtonStyle
        Public Property SymbolColor As Color
        Public Property ImagePaddingHorizontal As Integer
        Public Property ImagePaddingVertical As Integer
        ''' <summary>Keys that click the item; the OfficeForm holding it runs them.</summary>
        Public ReadOnly Property Shortcuts As New List(Of eShortcut)

        Public Sub Focus()
            [Select]()
        End Sub

        ' On a bar, a button with shown SubItems is split: its arrow part opens them and the rest
        ' clicks the button (종료 with 화면저장/화면초기화, 출력 with PDF출력).
        Private Const ArrowWidth As Integer = 14
        Private onArrow As Boolean

        Private ReadOnly Property IsSplit As Boolean
            Get
                Return Not IsOnDropDown AndAlso Not AutoExpandOnClick AndAlso
                    DropDownItems.Cast(Of ToolStripItem).Any(Function(i) i.Available)
            End Get
        End Property

        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Dim s As Size = MyBase.GetPreferredSize(constrainingSize)
            Return If(IsSplit, New Size(s.Width + ArrowWidth, s.Height), s)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            onArrow = IsSplit AndAlso Owner.PointToClient(Control.MousePosition).X >= Bounds.Right - ArrowWidth
            If onArrow OrElse Not IsSplit Then MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If Not (IsSplit AndAlso onArrow) Then MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not IsSplit Then Return
            Dim x As Integer = Width - ArrowWidth \ 2, y As Integer = Height \ 2
            e.Graphics.FillPolygon(SystemBrushes.ControlText, {New Point(x - 4, y - 2), New Point(x + 4, y - 2), New Point(x, y + 2)})
        End Sub
    End Class

    ''' <summary>A tool bar showing its Items as buttons.</summary>
    Public Class Bar
        Inherits ToolStrip
        Implements ISupportInitialize

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            GripStyle = ToolStripGripStyle.Hidden
        End Sub

        Public Property AntiAlias As Boolean
        Public Property IsMaximized As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Holds pop-up menus (the SubItems of its items); it is not shown itself.</summary>
    Public Class ContextMenuBar
        Inherits Bar

        Public Sub New()
            Visible = False
        End Sub

        Public Property DockSide As eDockSide

        ''' <summary>Makes the item's SubItems the control's right-click menu.</summary>
        Public Sub SetContextMenuEx(ctrl As Control, item As BaseItem)
            If ctrl.ContextMenuStrip IsNot Nothing AndAlso ctrl.ContextMenuStrip.Tag Is item Then Return
            ' The right click opens this placeholder menu, which shows the item's own drop-down instead.
            Dim menu As New ContextMenuStrip With {.Tag = item}
            AddHandler menu.Opening, Sub(s, e)
                                         e.Cancel = True
                                         item.DropDown.Show(Cursor.Position)
                                     End Sub
            ctrl.ContextMenuStrip = menu
        End Sub
    End Class

    ''' <summary>A panel listing its Items (added at run time) as a vertical column of buttons.
    ''' It takes the focus itself, so Leave tells when the user has gone elsewhere.</summary>
    Public Class ItemPanel
        Inherits Panel

        Private ReadOnly _strip As New ToolStrip With {
            .Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden,
            .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow}

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
            TabStop = True
            Controls.Add(_strip)
        End Sub

        Public ReadOnly Property Items As ToolStripItemCollection
            Get
                Return _strip.Items
            End Get
        End Property

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        Public Property LayoutOrientation As eOrientation
        Public Property LicenseKey As String

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub
    End Class

    ''' <summary>A tab: its AttachedControl is the page that shows when it is selected.</summary>
    Public Class SuperTabItem
        Inherits BaseItem

        Private _attached As Control

        Public Property ImageAlignment As ImageAlignment
        Public ReadOnly Property ImagePadding As New ItemPadding
        Public Property SelectedTabFont As Font
        Public Property TextAlignment As eItemAlignment
        Public Property PredefinedColor As eTabItemColor

        Public Property AttachedControl As Control
            Get
                Return _attached
            End Get
            Set(value As Control)
                _attached = value
                If value IsNot Nothing Then value.Text = Text
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If _attached IsNot Nothing Then _attached.Text = Text
        End Sub
    End Class

    ''' <summary>The page of a tab.</summary>
    Public Class SuperTabControlPanel
        Inherits TabPage

        Public Property TabItem As SuperTabItem
    End Class

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
        ''' <summary>The tab that was selected before, or Nothing.</summary>
        Public Property OldValue As BaseItem
    End Class

    ''' <summary>The menu and close boxes of a tab control. The close box is hidden unless made visible.</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem
        Public ReadOnly Property MenuBox As New ButtonItem
        Public ReadOnly Property CloseBox As New ButtonItem With {.Visible = False}
    End Class

    ''' <summary>The tabs of a SuperTabControl, in order.</summary>
    Public Class SuperTabItemCollection
        Inherits Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly _owner As SuperTabControl

        Friend Sub New(owner As SuperTabControl)
            _owner = owner
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            _owner.SyncPages()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim page = TryCast(CType(Me(index), SuperTabItem).AttachedControl, TabPage)
            MyBase.RemoveItem(index)
            If page IsNot Nothing Then _owner.TabPages.Remove(page)
        End Sub
    End Class

    ''' <summary>Tabs with a page each; a report form is shown in SelectedPanel. With a visible
    ''' close box, a button at the top right closes the selected tab and disposes its page.</summary>
    Public Class SuperTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _initializing As Boolean
        Private _lastTab As SuperTabItem
        Private ReadOnly _closeButton As New Button With {.Text = "×", .Size = New Size(20, 20), .Visible = False, .TabStop = False,
                                                          .Font = New Font(SystemFonts.DefaultFont.FontFamily, 7)}

        Public Sub New()
            Tabs = New SuperTabItemCollection(Me)
            AddHandler _closeButton.Click, AddressOf CloseSelectedTab
            AddHandler ParentChanged, AddressOf PlaceCloseBox
            AddHandler LocationChanged, AddressOf PlaceCloseBox
            AddHandler SizeChanged, AddressOf PlaceCloseBox
            AddHandler ControlAdded, AddressOf PlaceCloseBox
            AddHandler ControlRemoved, AddressOf PlaceCloseBox
        End Sub

        Private Sub CloseSelectedTab(sender As Object, e As EventArgs)
            Dim item = SelectedTab
            If item Is Nothing Then Return
            Tabs.Remove(item)
            item.AttachedControl.Dispose()
        End Sub

        ' The button sits over the tab row in this control's parent (a tab control holds pages only).
        Private Sub PlaceCloseBox(sender As Object, e As EventArgs)
            If _closeButton.Parent IsNot Parent Then
                If _closeButton.Parent IsNot Nothing Then _closeButton.Parent.Controls.Remove(_closeButton)
                If Parent IsNot Nothing Then Parent.Controls.Add(_closeButton)
            End If
            _closeButton.Location = New Point(Right - _closeButton.Width - 2, Top + 1)
            _closeButton.Visible = ControlBox.CloseBox.Available AndAlso TabPages.Count > 0
            If _closeButton.Visible Then _closeButton.BringToFront()
        End Sub

        Public ReadOnly Property Tabs As SuperTabItemCollection
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public Property ReorderTabsEnabled As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabFont As Font

        Public Event SelectedTabChanged As EventHandler(Of SuperTabStripSelectedTabChangedEventArgs)

        ''' <summary>Adds a tab with its own page at index (at most the end) and selects it.</summary>
        Public Function CreateTab(text As String, index As Integer) As SuperTabItem
            Dim item As New SuperTabItem With {.Text = text}
            Dim shown = MyBase.SelectedTab
            Tabs.Insert(Math.Min(Math.Max(index, 0), Tabs.Count), item)
            ' Inserted at the selected index, the new page takes that index while the shown page
            ' stays shown (Mono switches pages only on an index change): step to the shown page first.
            If shown IsNot Nothing Then MyBase.SelectedTab = shown
            ' The page is named after its tab, so a layout saved (화면저장) for the report shown in it
            ' is found again wherever its tab is placed.
            item.AttachedControl.Name = text
            SelectedTab = item
            Return item
        End Function

        Public Shadows Property SelectedTab As SuperTabItem
            Get
                Dim page = TryCast(MyBase.SelectedTab, SuperTabControlPanel)
                Return If(page Is Nothing, Nothing, page.TabItem)
            End Get
            Set(value As SuperTabItem)
                If value IsNot Nothing Then MyBase.SelectedTab = TryCast(value.AttachedControl, TabPage)
            End Set
        End Property

        Public ReadOnly Property SelectedPanel As SuperTabControlPanel
            Get
                Return TryCast(MyBase.SelectedTab, SuperTabControlPanel)
            End Get
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedIndex = value
            End Set
        End Property

        ' Gives every tab a page, in the order of Tabs. While the designer initializes, the tabs
        ' and their pages are linked only at EndInit.
        Friend Sub SyncPages()
            If _initializing Then Return
            For i = 0 To Tabs.Count - 1
                Dim item = CType(Tabs(i), SuperTabItem)
                If item.AttachedControl Is Nothing Then item.AttachedControl = New SuperTabControlPanel With {.TabItem = item}
                Dim page = CType(item.AttachedControl, TabPage)
                If Not TabPages.Contains(page) Then TabPages.Insert(Math.Min(i, TabPages.Count), page)
            Next
        End Sub

        ' Raised only when a tab is selected (not when the last tab has gone).
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedTab IsNot Nothing Then RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs With {.OldValue = _lastTab})
            _lastTab = SelectedTab
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            SyncPages()
        End Sub
    End Class

    ''' <summary>A strip of tabs used as buttons: a click selects the tab and raises ItemClick.</summary>
    Public Class SuperTabStrip
        Inherits ToolStrip
        Implements ISupportInitialize

        Private _selected As SuperTabItem

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            GripStyle = ToolStripGripStyle.Hidden
            LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
        End Sub

        Public Event ItemClick As EventHandler

        Public ReadOnly Property Tabs As ToolStripItemCollection
            Get
                Return Items
            End Get
        End Property

        Public Property SelectedTab As SuperTabItem
            Get
                Return _selected
            End Get
            Set(value As SuperTabItem)
                _selected = value
                For Each it In Items.OfType(Of SuperTabItem)()
                    it.Checked = it Is value
                Next
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return If(_selected Is Nothing, -1, Items.IndexOf(_selected))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Items.Count Then SelectedTab = TryCast(Items(value), SuperTabItem)
            End Set
        End Property

        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property AutoSelectAttachedControl As Boolean
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property ReorderTabsEnabled As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabFont As Font
        Public Property TabCloseButtonHot As Image
        Public Property TabStyle As eSuperTabStyle

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return If(LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow, eTabStripAlignment.Top, eTabStripAlignment.Left)
            End Get
            Set(value As eTabStripAlignment)
                LayoutStyle = If(value = eTabStripAlignment.Top, ToolStripLayoutStyle.HorizontalStackWithOverflow, ToolStripLayoutStyle.VerticalStackWithOverflow)
            End Set
        End Property

        Protected Overrides Sub OnItemAdded(e As ToolStripItemEventArgs)
            MyBase.OnItemAdded(e)
            AddHandler e.Item.Click, AddressOf Tab_Click
        End Sub

        Private Sub Tab_Click(sender As Object, e As EventArgs)
            Dim tab = TryCast(sender, SuperTabItem)
            If tab Is Nothing Then Return
            SelectedTab = tab
            RaiseEvent ItemClick(tab, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
