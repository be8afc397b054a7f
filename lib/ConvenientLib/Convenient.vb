Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace ConvenientLib

    ''' <summary>
    ''' Saves and restores the layout of a form: the position and size of every control in it,
    ''' nested controls included, kept in a setting as one line per control.
    ''' </summary>
    Public Module Convenient

        ' A line is "path|left|top|width|height". The path names the control from the form down,
        ' separated by "/"; a control without a Name is named by its index in its parent. A
        ' SplitContainer adds a line "path|splitterDistance", since it places its panels from that.
        Private Const Sep As Char = "|"c

        ''' <summary>
        ''' Replaces saved with the current layout of frm. The caller stores the setting.
        ''' </summary>
        Public Sub ControlsSize_MakeCollection(ByVal frm As Form, ByRef saved As StringCollection)
            Dim lines As New StringCollection
            AddLayout(frm, "", lines)
            saved = lines
        End Sub

        ''' <summary>
        ''' Moves and sizes the controls of frm as saved. Controls not in saved keep their place;
        ''' a Nothing setting changes nothing.
        ''' </summary>
        Public Sub ControlsSize_Load(ByVal frm As Form, ByVal saved As StringCollection)
            If saved Is Nothing Then Exit Sub

            Dim bounds As New Dictionary(Of String, Rectangle)
            Dim splitters As New Dictionary(Of String, Integer)
            For Each line As String In saved
                Dim p As String() = line.Split(Sep)
                If p.Length = 2 Then splitters(p(0)) = Integer.Parse(p(1), CultureInfo.InvariantCulture)
                If p.Length <> 5 Then Continue For
                bounds(p(0)) = New Rectangle(Integer.Parse(p(1), CultureInfo.InvariantCulture),
                                             Integer.Parse(p(2), CultureInfo.InvariantCulture),
                                             Integer.Parse(p(3), CultureInfo.InvariantCulture),
                                             Integer.Parse(p(4), CultureInfo.InvariantCulture))
            Next
            LoadLayout(frm, "", bounds, splitters)
        End Sub

        Private Function ControlPath(ByVal parentPath As String, ByVal c As Control, ByVal index As Integer) As String
            Dim name As String = If(String.IsNullOrEmpty(c.Name), "#" & index.ToString(CultureInfo.InvariantCulture), c.Name)
            Return If(parentPath = "", name, parentPath & "/" & name)
        End Function

        Private Sub AddLayout(ByVal parent As Control, ByVal parentPath As String, ByVal lines As StringCollection)
            For i As Integer = 0 To parent.Controls.Count - 1
                Dim c As Control = parent.Controls(i)
                Dim path As String = ControlPath(parentPath, c, i)
                lines.Add(String.Join(Sep, path,
                                      c.Left.ToString(CultureInfo.InvariantCulture),
                                      c.Top.ToString(CultureInfo.InvariantCulture),
                                      c.Width.ToString(CultureInfo.InvariantCulture),
                                      c.Height.ToString(CultureInfo.InvariantCulture)))
                If TypeOf c Is SplitContainer Then lines.Add(path & Sep & CType(c, SplitContainer).SplitterDistance.ToString(CultureInfo.InvariantCulture))
                AddLayout(c, path, lines)
            Next
        End Sub

        ' A parent is placed before its children, so anchoring does not move them afterwards.
        Private Sub LoadLayout(ByVal parent As Control, ByVal parentPath As String, ByVal bounds As Dictionary(Of String, Rectangle), ByVal splitters As Dictionary(Of String, Integer))
            For i As Integer = 0 To parent.Controls.Count - 1
                Dim c As Control = parent.Controls(i)
                Dim path As String = ControlPath(parentPath, c, i)
                Dim r As Rectangle
                Dim d As Integer
                If bounds.TryGetValue(path, r) Then c.Bounds = r
                If TypeOf c Is SplitContainer AndAlso splitters.TryGetValue(path, d) Then CType(c, SplitContainer).SplitterDistance = d
                LoadLayout(c, path, bounds, splitters)
            Next
        End Sub

    End Module

End Namespace
