Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms

Namespace cspSeek

    ''' <summary>
    ''' The modal pick-list behind every clsSeek search: a search box, a list filled by the query
    ''' the caller hands in, and 확인/취소. Enter in the box or 검색 runs the query with the box's text;
    ''' a double-click, Enter in the list or 확인 accepts the selected rows, Esc or 취소 closes with
    ''' nothing picked.
    ''' </summary>
    Friend Class frmSeek
        Inherits Form

        Private ReadOnly txtFind As New TextBox With {.Name = "txtFind", .Location = New Point(8, 10), .Width = 380}
        Private ReadOnly btnFind As New Button With {.Name = "btnFind", .Text = "검색", .Location = New Point(396, 8), .Width = 80}
        Private ReadOnly lvList As New ListView With {.Name = "lvList", .Location = New Point(8, 40), .Size = New Size(468, 330),
                                                      .View = View.Details, .FullRowSelect = True, .GridLines = True, .HideSelection = False,
                                                      .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        Private ReadOnly btnOk As New Button With {.Name = "btnOk", .Text = "확인", .Location = New Point(316, 378), .Width = 76,
                                                   .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
        Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .Text = "취소", .Location = New Point(400, 378), .Width = 76,
                                                       .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .DialogResult = DialogResult.Cancel}

        Private ReadOnly Query As Func(Of String, DataTable)
        Private ReadOnly StartText As String
        Private ReadOnly Title As String

        ''' <summary>The rows accepted with 확인, in list order; empty when cancelled.</summary>
        Friend ReadOnly Picked As New List(Of DataRow)

        ''' <param name="headers">One column header per column of the query's result, in order.</param>
        ''' <param name="query">Runs the search for the given text and returns the rows to list.</param>
        ''' <param name="findText">Put into the search box; a non-blank text is searched at once.</param>
        Friend Sub New(title As String, headers() As String, query As Func(Of String, DataTable),
                       Optional multiSelect As Boolean = False, Optional findText As String = "")
            Me.Name = "frmSeek"
            Me.Title = title
            Me.Text = title
            Me.ClientSize = New Size(484, 410)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.KeyPreview = True
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.CancelButton = btnCancel
            Me.Query = query
            Me.StartText = Trim(findText & "")

            lvList.MultiSelect = multiSelect
            ' The code column 100 wide, the rest share what is left of the list's width.
            For Each h As String In headers
                lvList.Columns.Add(h, If(lvList.Columns.Count = 0, 100, Math.Max(60, (lvList.Width - 124) \ Math.Max(1, headers.Length - 1))))
            Next

            Me.Controls.AddRange(New Control() {txtFind, btnFind, lvList, btnOk, btnCancel})

            AddHandler btnFind.Click, Sub() Search()
            AddHandler txtFind.KeyDown, AddressOf txtFind_KeyDown
            AddHandler lvList.DoubleClick, Sub() Accept()
            AddHandler lvList.KeyDown, AddressOf lvList_KeyDown
            AddHandler btnOk.Click, Sub() Accept()
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            txtFind.Text = StartText
            If StartText <> "" Then Search()
            txtFind.Select()
        End Sub

        Private Sub txtFind_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Search()
            End If
        End Sub

        Private Sub lvList_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Accept()
            End If
        End Sub

        ''' <summary>Lists the rows the query gives for the box's text; the first row is selected.</summary>
        Private Sub Search()
            Dim dt As DataTable = Query(Trim(txtFind.Text))

            lvList.BeginUpdate()
            lvList.Items.Clear()
            For Each row As DataRow In dt.Rows
                Dim item As New ListViewItem(Trim(row(0) & ""))
                For c As Integer = 1 To dt.Columns.Count - 1
                    item.SubItems.Add(Trim(row(c) & ""))
                Next
                item.Tag = row
                lvList.Items.Add(item)
            Next
            lvList.EndUpdate()

            If lvList.Items.Count = 0 Then
                Me.Text = Title & " (검색 결과 없음)"
                txtFind.SelectAll()
                Exit Sub
            End If
            Me.Text = Title & " (" & lvList.Items.Count & "건)"
            lvList.Items(0).Selected = True
            lvList.Items(0).Focused = True
            lvList.Select()
        End Sub

        ''' <summary>Closes with the selected rows; with nothing selected the dialog stays open.</summary>
        Private Sub Accept()
            If lvList.SelectedItems.Count = 0 Then Exit Sub
            Picked.Clear()
            For Each item As ListViewItem In lvList.SelectedItems
                Picked.Add(DirectCast(item.Tag, DataRow))
            Next
            Me.DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
