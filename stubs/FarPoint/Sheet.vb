' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' The sheet model: a SheetView holds its cells, rows, columns, header areas and spans.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    ''' <summary>A style bag (sheet defaults, header defaults, corners). Only DefaultStyle of the
    ''' sheet and of the headers feeds the drawing; the rest is kept as set.</summary>
    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Locked As Boolean
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Font As Font
        Public Property CellType As BaseCellType
        Public Property Parent As String
        Public Property VisualStyles As VisualStyles
        Public Property NoteIndicatorColor As Color
        Public Property Renderer As Object

        Friend Function Copy() As StyleInfo
            Return DirectCast(MemberwiseClone(), StyleInfo)
        End Function
    End Class

    ''' <summary>What rows and columns share: tag, label, visibility, size and the styles their
    ''' cells inherit. A range (Columns(a, b)) passes what is set on to every member.</summary>
    Public MustInherit Class AxisItem
        Friend List As AxisList
        Friend Idx As Integer
        Friend Range As List(Of AxisItem)
        Friend _tag As Object, _label As String, _visible As Boolean = True, _size As Single = -1
        Friend _locked As Boolean?, _font As Font, _fore As Color, _back As Color
        Friend _hAlign As CellHorizontalAlignment?, _vAlign As CellVerticalAlignment?
        Friend _cellType As BaseCellType

        Friend Sub Apply(action As Action(Of AxisItem))
            If Range Is Nothing Then
                action(Me)
            Else
                For Each it In Range
                    action(it)
                Next
            End If
            List?.Owner?.Changed()
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return Idx
            End Get
        End Property

        Public Property Tag As Object
            Get
                Return _tag
            End Get
            Set(value As Object)
                Apply(Sub(x) x._tag = value)
            End Set
        End Property

        ''' <summary>The header text of this row or column (the last header row or column).</summary>
        Public Property Label As String
            Get
                Dim hc = List?.LabelCell(Me, False)
                If hc Is Nothing Then Return _label
                Return hc.Text
            End Get
            Set(value As String)
                Apply(Sub(x)
                          Dim hc = x.List?.LabelCell(x, True)
                          If hc Is Nothing Then x._label = value Else hc.Value = value
                      End Sub)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                Apply(Sub(x) x._visible = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return _locked.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                Apply(Sub(x) x._locked = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                Apply(Sub(x) x._font = value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                Apply(Sub(x) x._fore = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                Apply(Sub(x) x._back = value)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _hAlign.GetValueOrDefault()
            End Get
            Set(value As CellHorizontalAlignment)
                Apply(Sub(x) x._hAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _vAlign.GetValueOrDefault()
            End Get
            Set(value As CellVerticalAlignment)
                Apply(Sub(x) x._vAlign = value)
            End Set
        End Property

        ' Appearance only.
        Public Property VisualStyles As VisualStyles
        Public Property Border As ComplexBorder
        Public Property Resizable As Boolean = True

        ''' <summary>Width or height in pixels; unset items take the collection's default.</summary>
        Friend ReadOnly Property Size As Single
            Get
                If _size >= 0 Then Return _size
                If List IsNot Nothing AndAlso List.DefaultItem IsNot Me Then Return List.DefaultItem.Size
                Return If(TypeOf Me Is Column, 60.0F, 20.0F)
            End Get
        End Property

        Friend Sub CopyFrom(o As AxisItem)
            _tag = o._tag : _label = o._label : _visible = o._visible : _size = o._size
            _locked = o._locked : _font = o._font : _fore = o._fore : _back = o._back
            _hAlign = o._hAlign : _vAlign = o._vAlign : _cellType = o._cellType
            VisualStyles = o.VisualStyles : Border = o.Border : Resizable = o.Resizable
        End Sub
    End Class

    Public Class Column
        Inherits AxisItem

        Public Property Width As Single
            Get
                Return Size
            End Get
            Set(value As Single)
                Apply(Sub(x) x._size = value)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return _cellType
            End Get
            Set(value As BaseCellType)
                Apply(Sub(x) x._cellType = value)
            End Set
        End Property
    End Class

    Public Class Row
        Inherits AxisItem

        Public Property Height As Single
            Get
                Return Size
            End Get
            Set(value As Single)
                Apply(Sub(x) x._size = value)
            End Set
        End Property
    End Class

    ''' <summary>An ordered list of rows or columns with a visible count. Items past the count are
    ''' kept (a designer may write header cells before it sets the header's count).</summary>
    Friend Class AxisList
        Friend ReadOnly Items As New List(Of AxisItem)
        Friend Count As Integer
        Friend ReadOnly IsColumns As Boolean
        Friend ReadOnly Owner As SheetView
        Friend DefaultItem As AxisItem
        ''' <summary>Where Label is stored: the header area that shows this list's labels.</summary>
        Friend LabelArea As Area
        Friend Merge As New Dictionary(Of AxisItem, MergePolicy)

        Friend Sub New(owner As SheetView, isColumns As Boolean, count As Integer)
            Me.Owner = owner
            Me.IsColumns = isColumns
            DefaultItem = NewItem()
            DefaultItem.List = Me
            SetCount(count)
        End Sub

        Private Function NewItem() As AxisItem
            If IsColumns Then Return New Column()
            Return New Row()
        End Function

        Friend Function Item(i As Integer) As AxisItem
            If i < 0 Then Throw New ArgumentOutOfRangeException(NameOf(i))
            While Items.Count <= i
                Dim it = NewItem()
                it.List = Me
                it.Idx = Items.Count
                Items.Add(it)
            End While
            Return Items(i)
        End Function

        Friend Sub SetCount(n As Integer)
            If n < 0 Then n = 0
            If Items.Count > n Then RemoveAt(n, Items.Count - n)
            If n > 0 Then Item(n - 1)
            Count = n
        End Sub

        Friend Sub Insert(index As Integer, n As Integer)
            If index > Items.Count Then Item(index - 1)
            For k = 0 To n - 1
                Dim it = NewItem()
                it.List = Me
                Items.Insert(index, it)
            Next
            Count += n
            Renumber(index)
        End Sub

        Friend Sub RemoveAt(index As Integer, n As Integer)
            n = Math.Min(n, Items.Count - index)
            If n <= 0 Then Return
            Dim gone = Items.GetRange(index, n)
            Items.RemoveRange(index, n)
            Count = Math.Max(0, Count - Math.Min(n, Math.Max(0, Count - index)))
            Owner?.Forget(Me, gone)
            For Each g In gone
                Merge.Remove(g)
            Next
            Renumber(index)
        End Sub

        Private Sub Renumber(from As Integer)
            For i = from To Items.Count - 1
                Items(i).Idx = i
            Next
        End Sub

        ''' <summary>Row or column by tag first, then by header label.</summary>
        Friend Function Find(key As String) As AxisItem
            For i = 0 To Count - 1
                If Items(i)._tag IsNot Nothing AndAlso CStr(Items(i)._tag) = key Then Return Items(i)
            Next
            For i = 0 To Count - 1
                If Items(i).Label = key Then Return Items(i)
            Next
            Return Nothing
        End Function

        ''' <summary>The header cell that carries an item's label, or Nothing where no header shows it.</summary>
        Friend Function LabelCell(it As AxisItem, create As Boolean) As Cell
            If LabelArea Is Nothing OrElse it Is DefaultItem Then Return Nothing
            Dim other = If(IsColumns, LabelArea.Rows, LabelArea.Cols)
            If other.Count = 0 Then Return Nothing
            If IsColumns Then Return LabelArea.GetCell(other.Count - 1, it.Idx, create)
            Return LabelArea.GetCell(it.Idx, other.Count - 1, create)
        End Function

        Friend Sub CopyFrom(o As AxisList, map As Dictionary(Of AxisItem, AxisItem))
            DefaultItem.CopyFrom(o.DefaultItem)
            For i = 0 To o.Items.Count - 1
                Item(i).CopyFrom(o.Items(i))
                map(o.Items(i)) = Items(i)
            Next
            Count = o.Count
            For Each kv In o.Merge
                Merge(map(kv.Key)) = kv.Value
            Next
        End Sub
    End Class

    ''' <summary>A block of cells: the data area or one of the header areas. A header area shares
    ''' one axis with the data area.</summary>
    Friend Class Area
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Rows As AxisList
        Friend ReadOnly Cols As AxisList
        Friend ReadOnly Store As New Dictionary(Of AxisItem, Dictionary(Of AxisItem, Cell))
        Friend ReadOnly Spans As New List(Of Span)
        Friend DefaultStyle As New StyleInfo()

        Friend Sub New(sheet As SheetView, rows As AxisList, cols As AxisList)
            Me.Sheet = sheet
            Me.Rows = rows
            Me.Cols = cols
        End Sub

        Friend Function GetCell(r As Integer, c As Integer, create As Boolean) As Cell
            Dim ro = Rows.Item(r), co = Cols.Item(c)
            Dim line As Dictionary(Of AxisItem, Cell) = Nothing
            If Not Store.TryGetValue(ro, line) Then
                If Not create Then Return Nothing
                line = New Dictionary(Of AxisItem, Cell)
                Store(ro) = line
            End If
            Dim cell As Cell = Nothing
            If Not line.TryGetValue(co, cell) AndAlso create Then
                cell = New Cell(Me, DirectCast(ro, Row), DirectCast(co, Column))
                line(co) = cell
            End If
            Return cell
        End Function

        ''' <summary>A cell object for reading and writing; it joins the store when first written.</summary>
        Friend Function CellAt(r As Integer, c As Integer) As Cell
            Return GetCell(r, c, True)
        End Function

        Friend Function Peek(r As Integer, c As Integer) As Cell
            If r >= Rows.Items.Count OrElse c >= Cols.Items.Count Then Return Nothing
            Return GetCell(r, c, False)
        End Function

        Friend Sub Forget(list As AxisList, gone As List(Of AxisItem))
            Dim g As New HashSet(Of AxisItem)(gone)
            If list Is Rows Then
                For Each it In gone
                    Store.Remove(it)
                Next
                Spans.RemoveAll(Function(s) g.Contains(s.Row))
            ElseIf list Is Cols Then
                For Each line In Store.Values
                    For Each it In gone
                        line.Remove(it)
                    Next
                Next
                Spans.RemoveAll(Function(s) g.Contains(s.Col))
            End If
        End Sub

        Friend Sub AddSpan(r As Integer, c As Integer, rc As Integer, cc As Integer)
            Dim ro = Rows.Item(r), co = Cols.Item(c)
            Spans.RemoveAll(Function(s) s.Row Is ro AndAlso s.Col Is co)
            If rc > 1 OrElse cc > 1 Then Spans.Add(New Span With {.Row = ro, .Col = co, .RowCount = Math.Max(1, rc), .ColCount = Math.Max(1, cc)})
            Sheet.Changed()
        End Sub

        Friend Function SpanAt(ro As AxisItem, co As AxisItem) As Span
            For Each s In Spans
                If s.Row Is ro AndAlso s.Col Is co Then Return s
            Next
            Return Nothing
        End Function

        ''' <summary>Spans in index form: the ones set, plus the runs of equal values in columns
        ''' whose merge policy is Always.</summary>
        Friend Function Blocks() As List(Of Rectangle)
            Dim res As New List(Of Rectangle)
            For Each s In Spans
                If s.Row.Idx < Rows.Count AndAlso s.Col.Idx < Cols.Count Then
                    res.Add(New Rectangle(s.Col.Idx, s.Row.Idx, Math.Min(s.ColCount, Cols.Count - s.Col.Idx), Math.Min(s.RowCount, Rows.Count - s.Row.Idx)))
                End If
            Next
            For Each kv In Cols.Merge
                If kv.Value <> MergePolicy.Always OrElse kv.Key.Idx >= Cols.Count Then Continue For
                Dim c = kv.Key.Idx, r = 0
                While r < Rows.Count
                    Dim t = Text(r, c), n = 1
                    While t <> "" AndAlso r + n < Rows.Count AndAlso Text(r + n, c) = t
                        n += 1
                    End While
                    If n > 1 Then res.Add(New Rectangle(c, r, 1, n))
                    r += n
                End While
            Next
            Return res
        End Function

        Friend Function Text(r As Integer, c As Integer) As String
            Dim cell = Peek(r, c)
            Return If(cell Is Nothing, "", cell.Text)
        End Function

        Friend Sub CopyFrom(o As Area, map As Dictionary(Of AxisItem, AxisItem))
            For Each line In o.Store
                Dim ro = map(line.Key)
                For Each kv In line.Value
                    Dim co = map(kv.Key)
                    Dim nc = GetCell(ro.Idx, co.Idx, True)
                    nc.CopyFrom(kv.Value)
                Next
            Next
            For Each s In o.Spans
                Spans.Add(New Span With {.Row = map(s.Row), .Col = map(s.Col), .RowCount = s.RowCount, .ColCount = s.ColCount})
            Next
        End Sub
    End Class

    Friend Class Span
        Friend Row As AxisItem, Col As AxisItem, RowCount As Integer, ColCount As Integer
    End Class

    ''' <summary>One cell, or a block of cells when taken as Cells(r1, c1, r2, c2): what is set on
    ''' a block goes to each cell in it.</summary>
    Public Class Cell
        Friend ReadOnly Area As Area
        Private ReadOnly _row As Row, _col As Column
        Private ReadOnly _block As List(Of Cell)
        Friend _value As Object, _tag As Object, _locked As Boolean?, _cellType As BaseCellType
        Friend _fore As Color, _back As Color, _font As Font
        Friend _hAlign As CellHorizontalAlignment?, _vAlign As CellVerticalAlignment?

        Friend Sub New(area As Area, row As Row, col As Column)
            Me.Area = area
            _row = row
            _col = col
        End Sub

        Friend Sub New(area As Area, block As List(Of Cell))
            Me.Area = area
            _block = block
            _row = block(0)._row
            _col = block(0)._col
        End Sub

        Private Sub Apply(action As Action(Of Cell))
            If _block Is Nothing Then
                action(Me)
            Else
                For Each c In _block
                    action(c)
                Next
            End If
            Area.Sheet.Changed()
        End Sub

        Private ReadOnly Property First As Cell
            Get
                Return If(_block Is Nothing, Me, _block(0))
            End Get
        End Property

        Public ReadOnly Property Row As Row
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Column As Column
            Get
                Return _col
            End Get
        End Property

        Public Property Value As Object
            Get
                Return First._value
            End Get
            Set(value As Object)
                Apply(Sub(c) c._value = value)
            End Set
        End Property

        ''' <summary>The value as shown.</summary>
        Public Property Text As String
            Get
                ' In this stub, reading Text ignores the cell type and returns Convert.ToString of
                ' the value. Writing Text stores the string itself as the value. Spread formats
                ' and parses text through the cell's cell type.
                Dim v = First._value
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                Return Convert.ToString(v)
            End Get
            Set(value As String)
                Apply(Sub(c) c._value = value)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return First._tag
            End Get
            Set(value As Object)
                Apply(Sub(c) c._tag = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return First.EffLocked
            End Get
            Set(value As Boolean)
                Apply(Sub(c) c._locked = value)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return First.EffCellType
            End Get
            Set(value As BaseCellType)
                Apply(Sub(c) c._cellType = value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return First.EffFore
            End Get
            Set(value As Color)
                Apply(Sub(c) c._fore = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return First.EffBack
            End Get
            Set(value As Color)
                Apply(Sub(c) c._back = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return First.EffFont
            End Get
            Set(value As Font)
                Apply(Sub(c) c._font = value)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return First.EffHAlign
            End Get
            Set(value As CellHorizontalAlignment)
                Apply(Sub(c) c._hAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return First.EffVAlign
            End Get
            Set(value As CellVerticalAlignment)
                Apply(Sub(c) c._vAlign = value)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Dim s = Area.SpanAt(_row, _col)
                Return If(s Is Nothing, 1, s.RowCount)
            End Get
            Set(value As Integer)
                Area.AddSpan(_row.Idx, _col.Idx, value, ColumnSpan)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Dim s = Area.SpanAt(_row, _col)
                Return If(s Is Nothing, 1, s.ColCount)
            End Get
            Set(value As Integer)
                Area.AddSpan(_row.Idx, _col.Idx, RowSpan, value)
            End Set
        End Property

        ' Appearance and input parsing: kept as set, not used.
        Public Property Border As ComplexBorder
        Public Property ParseFormatInfo As IFormatProvider
        Public Property ParseFormatString As String

        ' What the cell shows: its own setting, else its row's, else its column's, else the area's default.
        Friend ReadOnly Property EffLocked As Boolean
            Get
                Return If(_locked, If(_row._locked, If(_col._locked, Area.DefaultStyle.Locked)))
            End Get
        End Property

        Friend ReadOnly Property EffCellType As BaseCellType
            Get
                Return If(_cellType, If(_row._cellType, If(_col._cellType, Area.DefaultStyle.CellType)))
            End Get
        End Property

        Friend ReadOnly Property EffFore As Color
            Get
                For Each c In {_fore, _row._fore, _col._fore, Area.DefaultStyle.ForeColor}
                    If Not c.IsEmpty Then Return c
                Next
                Return Color.Empty
            End Get
        End Property

        Friend ReadOnly Property EffBack As Color
            Get
                For Each c In {_back, _row._back, _col._back, Area.DefaultStyle.BackColor}
                    If Not c.IsEmpty Then Return c
                Next
                Return Color.Empty
            End Get
        End Property

        Friend ReadOnly Property EffFont As Font
            Get
                Return If(_font, If(_row._font, If(_col._font, Area.DefaultStyle.Font)))
            End Get
        End Property

        Friend ReadOnly Property EffHAlign As CellHorizontalAlignment
            Get
                Return If(_hAlign, If(_row._hAlign, If(_col._hAlign, Area.DefaultStyle.HorizontalAlignment)))
            End Get
        End Property

        Friend ReadOnly Property EffVAlign As CellVerticalAlignment
            Get
                Return If(_vAlign, If(_row._vAlign, If(_col._vAlign, Area.DefaultStyle.VerticalAlignment)))
            End Get
        End Property

        Friend Sub CopyFrom(o As Cell)
            _value = o._value : _tag = o._tag : _locked = o._locked : _cellType = o._cellType
            _fore = o._fore : _back = o._back : _font = o._font : _hAlign = o._hAlign : _vAlign = o._vAlign
            Border = o.Border
        End Sub

        Friend Sub Clear(dataOnly As Boolean)
            _value = Nothing
            If Not dataOnly Then
                _tag = Nothing : _locked = Nothing : _cellType = Nothing : _fore = Color.Empty : _back = Color.Empty
                _font = Nothing : _hAlign = Nothing : _vAlign = Nothing : Border = Nothing
            End If
        End Sub
    End Class

    ''' <summary>The cells of an area, by (row, column) or as a block (row, column, row2, column2).</summary>
    Public Class Cells
        Friend ReadOnly Area As Area

        Friend Sub New(area As Area)
            Me.Area = area
        End Sub

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Area.CellAt(row, column)
        End Function

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return Area.CellAt(row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Dim block As New List(Of Cell)
                For r = Math.Min(row, row2) To Math.Max(row, row2)
                    For c = Math.Min(column, column2) To Math.Max(column, column2)
                        block.Add(Area.CellAt(r, c))
                    Next
                Next
                Return New Cell(Area, block)
            End Get
        End Property
    End Class

    Public Class Columns
        Friend ReadOnly List As AxisList

        Friend Sub New(list As AxisList)
            Me.List = list
        End Sub

        Public Function [Get](index As Integer) As Column
            Return DirectCast(List.Item(index), Column)
        End Function

        Public Function [Get](tag As String) As Column
            Return DirectCast(List.Find(tag), Column)
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return DirectCast(List.Item(index), Column)
            End Get
        End Property

        ''' <summary>The column whose Tag (else header label) is the given text; Nothing if none.</summary>
        Default Public ReadOnly Property Item(tag As String) As Column
            Get
                Return DirectCast(List.Find(tag), Column)
            End Get
        End Property

        ''' <summary>Columns index..index2 taken together.</summary>
        Default Public ReadOnly Property Item(index As Integer, index2 As Integer) As Column
            Get
                Dim c As New Column()
                c.List = List
                c.Range = New List(Of AxisItem)
                For i = index To index2
                    c.Range.Add(List.Item(i))
                Next
                Return c
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public ReadOnly Property [Default] As Column
            Get
                Return DirectCast(List.DefaultItem, Column)
            End Get
        End Property
    End Class

    Public Class Rows
        Friend ReadOnly List As AxisList

        Friend Sub New(list As AxisList)
            Me.List = list
        End Sub

        Public Function [Get](index As Integer) As Row
            Return DirectCast(List.Item(index), Row)
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return DirectCast(List.Item(index), Row)
            End Get
        End Property

        ''' <summary>The row whose Tag (else header label) is the given text; Nothing if none.</summary>
        Default Public ReadOnly Property Item(tag As String) As Row
            Get
                Return DirectCast(List.Find(tag), Row)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public ReadOnly Property [Default] As Row
            Get
                Return DirectCast(List.DefaultItem, Row)
            End Get
        End Property
    End Class

    ''' <summary>The column header: its own rows over the sheet's columns.</summary>
    Public Class ColumnHeader
        Friend ReadOnly Area As Area
        Private ReadOnly _sheet As SheetView
        Private _visible As Boolean = True

        Friend Sub New(sheet As SheetView, area As Area)
            _sheet = sheet
            Me.Area = area
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Area)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return _sheet.Columns
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Area.Rows)
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return Area.Rows.Count
            End Get
            Set(value As Integer)
                Area.Rows.SetCount(value)
                _sheet.Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _sheet.Changed()
            End Set
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
        End Property
    End Class

    ''' <summary>The row header: its own columns over the sheet's rows.</summary>
    Public Class RowHeader
        Friend ReadOnly Area As Area
        Private ReadOnly _sheet As SheetView
        Private _visible As Boolean = True

        Friend Sub New(sheet As SheetView, area As Area)
            _sheet = sheet
            Me.Area = area
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Area)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Area.Cols)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return _sheet.Rows
            End Get
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Area.Cols.Count
            End Get
            Set(value As Integer)
                Area.Cols.SetCount(value)
                _sheet.Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _sheet.Changed()
            End Set
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
        End Property
    End Class

    ''' <summary>Column footer and filter bar: not shown; what the designers set is kept.</summary>
    Public Class ColumnFooter
        Public ReadOnly Property DefaultStyle As New StyleInfo()
        Public ReadOnly Property Columns As New Columns(New AxisList(Nothing, True, 0))
        Public ReadOnly Property Rows As New Rows(New AxisList(Nothing, False, 1))
    End Class

    Public Class FilterBar
        Public ReadOnly Property DefaultStyle As New StyleInfo()
    End Class

    ''' <summary>A worksheet: data cells, column header, row header, spans, sizes and print settings.</summary>
    Public Class SheetView
        Inherits Component
        Implements ISupportInitialize

        Friend RowList As AxisList, ColList As AxisList
        Friend Data As Area, ColHead As Area, RowHead As Area
        Private _columnHeader As ColumnHeader, _rowHeader As RowHeader
        Private _sheetName As String = "Sheet1"
        Private _visible As Boolean = True
        Private _dataSource As Object
        Friend Owner As FpSpread

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>Back to an empty sheet of 3 rows and 3 columns (header texts, spans and styles gone).</summary>
        Public Sub Reset()
            RowList = New AxisList(Me, False, 3)
            ColList = New AxisList(Me, True, 3)
            Data = New Area(Me, RowList, ColList)
            ColHead = New Area(Me, New AxisList(Me, False, 1), ColList)
            RowHead = New Area(Me, RowList, New AxisList(Me, True, 1))
            ColList.LabelArea = ColHead
            RowList.LabelArea = RowHead
            RowHead.Cols.DefaultItem._size = 35
            ColHead.DefaultStyle.HorizontalAlignment = CellHorizontalAlignment.Center
            ColHead.DefaultStyle.VerticalAlignment = CellVerticalAlignment.Center
            RowHead.DefaultStyle.HorizontalAlignment = CellHorizontalAlignment.Center
            RowHead.DefaultStyle.VerticalAlignment = CellVerticalAlignment.Center
            _columnHeader = New ColumnHeader(Me, ColHead)
            _rowHeader = New RowHeader(Me, RowHead)
            PrintInfo = New PrintInfo()
            ActiveRowIndex = 0
            ActiveColumnIndex = 0
            Changed()
        End Sub

        Friend Sub Changed()
            Owner?.Invalidate()
        End Sub

        ''' <summary>Drops the cells and spans of removed rows or columns from every area.</summary>
        Friend Sub Forget(list As AxisList, gone As List(Of AxisItem))
            For Each a In {Data, ColHead, RowHead}
                a?.Forget(list, gone)
            Next
        End Sub

        Public Property SheetName As String
            Get
                Return _sheetName
            End Get
            Set(value As String)
                _sheetName = value
                Changed()
            End Set
        End Property

        ''' <summary>Whether the sheet has a tab.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Owner?.SheetVisibilityChanged()
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                RowList.SetCount(value)
                Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColList.Count
            End Get
            Set(value As Integer)
                ColList.SetCount(value)
                Changed()
            End Set
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Data)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(ColList)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(RowList)
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return _columnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return _rowHeader
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Data.DefaultStyle
            End Get
        End Property

        Public Property ActiveRowIndex As Integer
        Public Property ActiveColumnIndex As Integer
        ''' <summary>With Protect on, locked cells cannot be edited.</summary>
        Public Property Protect As Boolean = True
        Public Property OperationMode As OperationMode
        Public Property PrintInfo As PrintInfo

        ''' <summary>The first cell (after <paramref name="start"/>, row by row) whose Tag is the given text.</summary>
        Public Function GetCellFromTag(start As Cell, tag As String) As Cell
            Dim r0 = If(start Is Nothing, 0, start.Row.Index), c0 = If(start Is Nothing, 0, start.Column.Index + 1)
            For r = r0 To RowCount - 1
                For c = If(r = r0, c0, 0) To ColumnCount - 1
                    Dim cell = Data.Peek(r, c)
                    If cell IsNot Nothing AndAlso cell._tag IsNot Nothing AndAlso CStr(cell._tag) = tag Then Return cell
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>Index of the last row holding a value; -1 when none does.</summary>
        Public Function GetLastNonEmptyRow(flag As NonEmptyItemFlag) As Integer
            ' The flag argument is ignored in this stub, and only cell values decide which rows
            ' count. In Spread, the NonEmptyItemFlag chooses which kinds of cell content make a
            ' row non-empty.
            For r = RowCount - 1 To 0 Step -1
                For c = 0 To ColumnCount - 1
                    Dim cell = Data.Peek(r, c)
                    If cell IsNot Nothing AndAlso cell._value IsNot Nothing AndAlso Not IsDBNull(cell._value) AndAlso Not (TypeOf cell._value Is String AndAlso CStr(cell._value) = "") Then Return r
                Next
            Next
            Return -1
        End Function

        Public Sub AddRows(row As Integer, count As Integer)
            RowList.Insert(row, count)
            Changed()
        End Sub

        Public Sub RemoveRows(row As Integer, count As Integer)
            RowList.RemoveAt(row, count)
            If ActiveRowIndex >= RowCount Then ActiveRowIndex = Math.Max(0, RowCount - 1)
            Changed()
        End Sub

        ''' <summary>Clears a block of cells: the values only, or with their formatting too.</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            For r = row To Math.Min(row + rowCount, Data.Rows.Items.Count) - 1
                For c = column To Math.Min(column + columnCount, Data.Cols.Items.Count) - 1
                    Data.Peek(r, c)?.Clear(dataOnly)
                Next
            Next
            Changed()
        End Sub

        Public Sub AddSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Data.AddSpan(row, column, rowCount, columnCount)
        End Sub

        Public Sub AddRowHeaderSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            RowHead.AddSpan(row, column, rowCount, columnCount)
        End Sub

        ''' <summary>Runs of equal values in the column are shown (and exported) as one cell.</summary>
        Public Sub SetColumnMerge(column As Integer, policy As MergePolicy)
            ColList.Merge(ColList.Item(column)) = policy
            Changed()
        End Sub

        ''' <summary>Rows and columns taken from a DataTable: one column per table column (header
        ''' label = column name), one row per table row, values copied in.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                ' Only a DataTable or a DataView is read here, and its values are copied into the
                ' cells once. Any other data source is stored but leaves the sheet unchanged.
                ' Spread instead binds the sheet to the data source itself.
                Dim table = TryCast(value, DataTable)
                If table Is Nothing AndAlso TypeOf value Is DataView Then table = DirectCast(value, DataView).ToTable()
                If table Is Nothing Then Return
                ClearRange(0, 0, RowCount, ColumnCount, True)
                ColumnCount = table.Columns.Count
                RowCount = table.Rows.Count
                For c = 0 To table.Columns.Count - 1
                    ColList.Item(c).Label = table.Columns(c).ColumnName
                Next
                For r = 0 To table.Rows.Count - 1
                    For c = 0 To table.Columns.Count - 1
                        Data.CellAt(r, c)._value = table.Rows(r)(c)
                    Next
                Next
                Changed()
            End Set
        End Property

        ''' <summary>A full copy: cells, headers, spans, sizes and print settings.</summary>
        Public Function Clone() As SheetView
            Dim s As New SheetView()
            Dim map As New Dictionary(Of AxisItem, AxisItem)
            s.RowList.SetCount(0) : s.ColList.SetCount(0)
            s.ColHead.Rows.SetCount(0) : s.RowHead.Cols.SetCount(0)
            s.RowList.CopyFrom(RowList, map)
            s.ColList.CopyFrom(ColList, map)
            s.ColHead.Rows.CopyFrom(ColHead.Rows, map)
            s.RowHead.Cols.CopyFrom(RowHead.Cols, map)
            Dim mine = {s.Data, s.ColHead, s.RowHead}, theirs = {Data, ColHead, RowHead}
            For i = 0 To 2
                mine(i).CopyFrom(theirs(i), map)
                mine(i).DefaultStyle = theirs(i).DefaultStyle.Copy()
            Next
            s._sheetName = _sheetName
            s._visible = _visible
            s.ColumnHeader.Visible = ColumnHeader.Visible
            s.RowHeader.Visible = RowHeader.Visible
            s.Protect = Protect
            s.OperationMode = OperationMode
            s.PrintInfo = PrintInfo.Copy()
            s.ActiveRowIndex = ActiveRowIndex
            s.ActiveColumnIndex = ActiveColumnIndex
            Return s
        End Function

        ' Appearance only: accepted and ignored.
        Public ReadOnly Property ColumnFooter As New ColumnFooter()
        Public ReadOnly Property FilterBar As New FilterBar()
        Public ReadOnly Property SheetCornerStyle As New StyleInfo()
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo()
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo()
        Public Property ReferenceStyle As ReferenceStyle
        Public Property ActiveSkin As SheetSkin
        Public Property SelectionUnit As SelectionUnit
        Public Property GrayAreaBackColor As Color
        Public Property DisplayZero As Boolean = True
        Public Property DataAutoSizeColumns As Boolean
        Public Property SelectionBackColor As Color
        Public Property LockFont As Font
        Public Property NullFont As Font
        Public Property SelectionFont As Font

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class
End Namespace
