' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' The control: shows the active sheet with its headers and sheet tabs, raises the cell and tab events.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public ReadOnly Property Button As MouseButtons

        Friend Sub New(row As Integer, column As Integer, columnHeader As Boolean, rowHeader As Boolean, button As MouseButtons)
            Me.Row = row
            Me.Column = column
            Me.ColumnHeader = columnHeader
            Me.RowHeader = rowHeader
            Me.Button = button
        End Sub
    End Class

    ''' <summary>The program reads nothing from it.</summary>
    Public Class SheetTabClickEventArgs
        Inherits EventArgs
    End Class

    Public Class SheetViewCollection
        Private ReadOnly _owner As FpSpread
        Friend ReadOnly List As New List(Of SheetView)

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As SheetView
            Get
                Return List(index)
            End Get
        End Property

        ''' <summary>The sheet of that name; Nothing if none.</summary>
        Default Public ReadOnly Property Item(name As String) As SheetView
            Get
                Return List.Find(Function(s) s.SheetName = name)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Add(sheet As SheetView) As Integer
            sheet.Owner = _owner
            List.Add(sheet)
            _owner.SheetsChanged()
            Return List.Count - 1
        End Function

        Public Sub AddRange(sheets() As SheetView)
            For Each s In sheets
                s.Owner = _owner
                List.Add(s)
            Next
            _owner.SheetsChanged()
        End Sub

        Public Sub Remove(sheet As SheetView)
            If List.Remove(sheet) Then
                sheet.Owner = Nothing
                _owner.SheetsChanged()
            End If
        End Sub
    End Class

    ''' <summary>The spreadsheet control.</summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _sheets As SheetViewCollection
        Private _active As Integer
        Private _topRow As Integer, _leftCol As Integer
        Private ReadOnly _vBar As New VScrollBar(), _hBar As New HScrollBar()
        Private _hPolicy As ScrollBarPolicy, _vPolicy As ScrollBarPolicy, _tabPolicy As TabStripPolicy
        Private Const TabHeight As Integer = 20

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event SheetTabClick As EventHandler(Of SheetTabClickEventArgs)
        Public Event ActiveSheetChanged As EventHandler

        Public Sub New()
            _sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Controls.Add(_vBar)
            Controls.Add(_hBar)
            AddHandler _vBar.Scroll, Sub() ScrollTo(_vBar.Value, _leftCol)
            AddHandler _hBar.Scroll, Sub() ScrollTo(_topRow, _hBar.Value)
        End Sub

        ''' <summary>A spread built from a stored sheet layout (see Layout.vb for its format).</summary>
        Public Sub New(legacy As LegacyBehaviors, layout As Object)
            ' The legacy argument is ignored in this stub, and only the layout is read; in
            ' FarPoint Spread, that argument chooses which older Spread behaviours the control
            ' keeps.
            Me.New()
            For Each s In SheetLayout.Read(layout)
                _sheets.Add(s)
            Next
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        Public Function GetSheet(index As Integer) As SheetView
            Return _sheets(index)
        End Function

        Public Property ActiveSheetIndex As Integer
            Get
                Return _active
            End Get
            Set(value As Integer)
                If value = _active Then Return
                _active = value
                _topRow = 0 : _leftCol = 0
                Invalidate()
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                If _active < 0 OrElse _active >= _sheets.Count Then Return Nothing
                Return _sheets(_active)
            End Get
            Set(value As SheetView)
                ActiveSheetIndex = _sheets.List.IndexOf(value)
            End Set
        End Property

        Friend Sub SheetsChanged()
            If _active >= _sheets.Count Then _active = Math.Max(0, _sheets.Count - 1)
            Invalidate()
        End Sub

        Friend Sub SheetVisibilityChanged()
            Dim a = ActiveSheet
            If a IsNot Nothing AndAlso Not a.Visible Then
                Dim nxt = _sheets.List.FindIndex(Function(s) s.Visible)
                If nxt >= 0 Then ActiveSheetIndex = nxt
            End If
            Invalidate()
        End Sub

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _hPolicy = value
                Invalidate()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _vPolicy = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Always shows the sheet tabs, Never hides them, AsNeeded shows them for more than one visible sheet.</summary>
        Public Property TabStripPolicy As TabStripPolicy
            Get
                Return _tabPolicy
            End Get
            Set(value As TabStripPolicy)
                _tabPolicy = value
                Invalidate()
            End Set
        End Property

        ' Appearance only: accepted and ignored.
        Public ReadOnly Property HorizontalScrollBar As New FpScrollBar()
        Public ReadOnly Property VerticalScrollBar As New FpScrollBar()
        Public ReadOnly Property TabStrip As New TabStrip()
        Public Property TabStripInsertTab As Boolean
        Public Property TabStripRatio As Double
        Public Property Skin As DefaultSpreadSkins
        Public Property RangeDragFillMode As DragFillMode
        Public Property DragFillDataOnly As Boolean
        Public Property BorderStyle As BorderStyle
        Public Property EditModeReplace As Boolean

        ''' <summary>
        ''' This stub has an empty body, so the call changes neither the active cell nor the scroll
        ''' position; in FarPoint Spread it makes the given viewport active and moves it to the
        ''' given row and column.
        ''' </summary>
        Public Sub SetActiveViewport(viewport As Integer, row As Integer, column As Integer)
        End Sub

        ''' <summary>Scrolls so that the given column is the first one shown.</summary>
        Public Sub SetViewportLeftColumn(rowViewport As Integer, columnViewport As Integer, column As Integer)
            ' This stub has a single view, so both viewport arguments are ignored and only the
            ' left column of the whole grid moves; in FarPoint Spread the column goes to the named
            ' column viewport.
            _leftCol = Math.Max(0, column)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        '--- screen layout -------------------------------------------------------------------

        Private ReadOnly Property ShowTabs As Boolean
            Get
                Select Case _tabPolicy
                    Case TabStripPolicy.Always : Return True
                    Case TabStripPolicy.Never : Return False
                    Case Else : Return _sheets.List.FindAll(Function(s) s.Visible).Count > 1
                End Select
            End Get
        End Property

        Private Function HeaderWidth(s As SheetView) As Single
            If Not s.RowHeader.Visible Then Return 0
            Return Axis.Total(s.RowHead.Cols, 0, s.RowHead.Cols.Count)
        End Function

        Private Function HeaderHeight(s As SheetView) As Single
            If Not s.ColumnHeader.Visible Then Return 0
            Return Axis.Total(s.ColHead.Rows, 0, s.ColHead.Rows.Count)
        End Function

        ''' <summary>The cell grid's rectangle (without scroll bars and tabs).</summary>
        Private Function GridBounds() As Rectangle
            Dim r = ClientRectangle
            If ShowTabs Then r.Height -= TabHeight
            If _vBar.Visible Then r.Width -= _vBar.Width
            If _hBar.Visible AndAlso Not ShowTabs Then r.Height -= _hBar.Height
            Return r
        End Function

        Private Sub ArrangeBars()
            Dim s = ActiveSheet
            Dim needV = False, needH = False
            If s IsNot Nothing Then
                needV = HeaderHeight(s) + Axis.Total(s.RowList, 0, s.RowCount) > ClientSize.Height - If(ShowTabs, TabHeight, 0)
                needH = HeaderWidth(s) + Axis.Total(s.ColList, 0, s.ColumnCount) > ClientSize.Width
            End If
            _vBar.Visible = needV AndAlso _vPolicy <> ScrollBarPolicy.Never
            _hBar.Visible = needH AndAlso _hPolicy <> ScrollBarPolicy.Never
            Dim bottom = ClientSize.Height - If(ShowTabs, TabHeight, 0)
            If _hBar.Visible Then
                If ShowTabs Then
                    _hBar.SetBounds(ClientSize.Width \ 2, bottom, ClientSize.Width - ClientSize.Width \ 2 - If(_vBar.Visible, _vBar.Width, 0), TabHeight)
                Else
                    _hBar.SetBounds(0, bottom - _hBar.Height, ClientSize.Width - If(_vBar.Visible, _vBar.Width, 0), _hBar.Height)
                End If
                _hBar.Maximum = Math.Max(0, s.ColumnCount - 1)
                _hBar.Value = Math.Min(_leftCol, _hBar.Maximum)
            End If
            If _vBar.Visible Then
                _vBar.SetBounds(ClientSize.Width - _vBar.Width, 0, _vBar.Width, bottom - If(_hBar.Visible AndAlso Not ShowTabs, _hBar.Height, 0))
                _vBar.Maximum = Math.Max(0, s.RowCount - 1)
                _vBar.Value = Math.Min(_topRow, _vBar.Maximum)
            End If
        End Sub

        Private Sub ScrollTo(top As Integer, left As Integer)
            Dim s = ActiveSheet
            If s Is Nothing Then Return
            _topRow = Math.Max(0, Math.Min(top, s.RowCount - 1))
            _leftCol = Math.Max(0, Math.Min(left, s.ColumnCount - 1))
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollTo(_topRow - Math.Sign(e.Delta) * 3, _leftCol)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        ''' <summary>The on-screen grid of the active sheet, from the current scroll position.</summary>
        Private Function ScreenGrid() As GridLayout
            Dim s = ActiveSheet
            Dim g = GridBounds()
            Return GridLayout.Build(s, _topRow, s.RowCount, _leftCol, s.ColumnCount, s.ColumnHeader.Visible, s.RowHeader.Visible, g.Width, g.Height)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ArrangeBars()
            e.Graphics.Clear(SystemColors.AppWorkspace)
            Dim s = ActiveSheet
            If s Is Nothing Then Return
            Dim grid = ScreenGrid()
            Using p As New GdiPainter(e.Graphics, 1.0F)
                grid.Paint(p, 0, 0, True, True, Font)
                ' the active cell, or the active row in row mode
                Dim ri = grid.RowPos(s.ActiveRowIndex), ci = grid.ColPos(s.ActiveColumnIndex)
                If ri >= 0 Then
                    Dim y = grid.RowY(ri), h = grid.RowH(ri)
                    If s.OperationMode = OperationMode.RowMode OrElse s.OperationMode = OperationMode.ReadOnly Then
                        If s.OperationMode = OperationMode.RowMode Then p.Outline(grid.DataX, y, grid.Width - grid.DataX, h, Color.RoyalBlue, 2)
                    ElseIf ci >= 0 Then
                        p.Outline(grid.ColX(ci), y, grid.ColW(ci), h, Color.RoyalBlue, 2)
                    End If
                End If
            End Using
            If ShowTabs Then PaintTabs(e.Graphics)
        End Sub

        Private Function TabRects(g As Graphics) As List(Of KeyValuePair(Of Integer, Rectangle))
            Dim res As New List(Of KeyValuePair(Of Integer, Rectangle))
            Dim x = 2, y = ClientSize.Height - TabHeight
            For i = 0 To _sheets.Count - 1
                If Not _sheets(i).Visible Then Continue For
                Dim w = CInt(g.MeasureString(_sheets(i).SheetName, Font).Width) + 16
                res.Add(New KeyValuePair(Of Integer, Rectangle)(i, New Rectangle(x, y, w, TabHeight - 1)))
                x += w
            Next
            Return res
        End Function

        Private Sub PaintTabs(g As Graphics)
            g.FillRectangle(SystemBrushes.Control, 0, ClientSize.Height - TabHeight, ClientSize.Width, TabHeight)
            For Each t In TabRects(g)
                g.FillRectangle(If(t.Key = _active, Brushes.White, SystemBrushes.ControlLight), t.Value)
                g.DrawRectangle(SystemPens.ControlDark, t.Value)
                TextRenderer.DrawText(g, _sheets(t.Key).SheetName, Font, t.Value, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        '--- mouse and keys ------------------------------------------------------------------

        ''' <summary>What is under a point: area (0 data, 1 column header, 2 row header, -1 none), row, column.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Integer
            Dim s = ActiveSheet
            If s Is Nothing OrElse Not GridBounds().Contains(pt) Then Return -1
            Return ScreenGrid().Hit(pt.X, pt.Y, row, col)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If ShowTabs AndAlso e.Y >= ClientSize.Height - TabHeight Then
                Using g = CreateGraphics()
                    For Each t In TabRects(g)
                        If t.Value.Contains(e.Location) Then
                            RaiseEvent SheetTabClick(Me, New SheetTabClickEventArgs())
                            ActiveSheetIndex = t.Key
                        End If
                    Next
                End Using
                Return
            End If
            EndEdit(True)
            Dim r, c As Integer
            Dim area = HitTest(e.Location, r, c)
            If area < 0 Then Return
            Dim s = ActiveSheet
            If area = 0 Then
                s.ActiveRowIndex = r
                s.ActiveColumnIndex = c
                If e.Button = MouseButtons.Left Then ToggleCheck(s, r, c)
                Invalidate()
            End If
            RaiseEvent CellClick(Me, New CellClickEventArgs(r, c, area = 1, area = 2, e.Button))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer
            Dim area = HitTest(e.Location, r, c)
            If area >= 0 Then RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(r, c, area = 1, area = 2, e.Button))
            If area = 0 AndAlso e.Button = MouseButtons.Left Then StartEdit(Nothing)
        End Sub

        '--- editing: a text box over the active cell -----------------------------------------

        Private _editor As TextBox

        ''' <summary>Whether the active cell takes typing: normal mode, not a locked cell of a
        ''' protected sheet, not a check box or read-only text cell.</summary>
        Private Function CanEdit(s As SheetView) As Boolean
            If s Is Nothing OrElse s.OperationMode <> OperationMode.Normal Then Return False
            If s.ActiveRowIndex >= s.RowCount OrElse s.ActiveColumnIndex >= s.ColumnCount Then Return False
            Dim cell = s.Cells(s.ActiveRowIndex, s.ActiveColumnIndex)
            If s.Protect AndAlso cell.Locked Then Return False
            If TypeOf cell.CellType Is CheckBoxCellType Then Return False
            Return Not (TypeOf cell.CellType Is TextCellType AndAlso DirectCast(cell.CellType, TextCellType).ReadOnly)
        End Function

        Private Sub StartEdit(typed As String)
            Dim s = ActiveSheet
            If Not CanEdit(s) Then Return
            Dim grid = ScreenGrid()
            Dim ri = grid.RowPos(s.ActiveRowIndex), ci = grid.ColPos(s.ActiveColumnIndex)
            If ri < 0 OrElse ci < 0 Then Return
            EndEdit(True)
            _editor = New TextBox() With {.BorderStyle = Windows.Forms.BorderStyle.None, .Font = Font}
            _editor.SetBounds(CInt(grid.ColX(ci)) + 1, CInt(grid.RowY(ri)) + 1, CInt(grid.ColW(ci)) - 2, CInt(grid.RowH(ri)) - 2)
            _editor.Text = If(typed, s.Cells(s.ActiveRowIndex, s.ActiveColumnIndex).Text)
            _editor.Tag = s.Cells(s.ActiveRowIndex, s.ActiveColumnIndex)
            AddHandler _editor.KeyDown, Sub(o, k)
                                            If k.KeyCode = Keys.Enter Then EndEdit(True) : Focus()
                                            If k.KeyCode = Keys.Escape Then EndEdit(False) : Focus()
                                        End Sub
            AddHandler _editor.LostFocus, Sub() EndEdit(True)
            Controls.Add(_editor)
            _editor.Focus()
            _editor.SelectionStart = _editor.Text.Length
        End Sub

        Private Sub EndEdit(commit As Boolean)
            Dim ed = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            If commit Then DirectCast(ed.Tag, Cell).Value = ed.Text
            Controls.Remove(ed)
            ed.Dispose()
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) Then StartEdit(e.KeyChar.ToString())
        End Sub

        ''' <summary>A click on an editable check box cell flips its value.</summary>
        Private Sub ToggleCheck(s As SheetView, r As Integer, c As Integer)
            Dim cell = s.Cells(r, c)
            If Not TypeOf cell.CellType Is CheckBoxCellType OrElse s.OperationMode <> OperationMode.Normal Then Return
            If s.Protect AndAlso cell.Locked Then Return
            cell.Value = Not GridLayout.IsTrue(cell.Value)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim s = ActiveSheet
            If s Is Nothing OrElse e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Up : s.ActiveRowIndex = Math.Max(0, s.ActiveRowIndex - 1)
                Case Keys.Down : s.ActiveRowIndex = Math.Min(Math.Max(0, s.RowCount - 1), s.ActiveRowIndex + 1)
                Case Keys.Left : s.ActiveColumnIndex = Math.Max(0, s.ActiveColumnIndex - 1)
                Case Keys.Right : s.ActiveColumnIndex = Math.Min(Math.Max(0, s.ColumnCount - 1), s.ActiveColumnIndex + 1)
                Case Keys.Space : ToggleCheck(s, s.ActiveRowIndex, s.ActiveColumnIndex)
                Case Keys.F2 : StartEdit(Nothing) : Return
                Case Else : Return
            End Select
            If s.ActiveRowIndex < _topRow Then _topRow = s.ActiveRowIndex
            If s.ActiveRowIndex >= _topRow + ScreenGrid().DataRows Then _topRow = s.ActiveRowIndex - Math.Max(1, ScreenGrid().DataRows) + 1
            Invalidate()
        End Sub

        '--- export and print ----------------------------------------------------------------

        ''' <summary>Writes every sheet to an Excel file (.xlsx by extension, else .xls).</summary>
        Public Function SaveExcel(fileName As String, flags As IncludeHeaders) As Boolean
            ExcelWriter.Save(_sheets.List, fileName, flags)
            ' This stub returns True whenever ExcelWriter.Save comes back without throwing, and
            ' any exception reaches the caller; in FarPoint Spread this result reports whether the
            ' save succeeded.
            Return True
        End Function

        ''' <summary>Prints a sheet (by index) following its PrintInfo; a negative index prints every sheet.</summary>
        Public Sub PrintSheet(sheet As Integer)
            If sheet < 0 Then
                For Each s In _sheets.List
                    SheetPrinter.Print(s)
                Next
            Else
                SheetPrinter.Print(_sheets(sheet))
            End If
        End Sub
    End Class
End Namespace
