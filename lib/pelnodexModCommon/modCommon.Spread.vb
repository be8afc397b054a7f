Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread

Namespace pelnodexModCommon

    Partial Public Module modCommon

        ''' <summary>
        ''' Opens a find box for one column over the grid: Enter moves the active row to the next row
        ''' (after the active one, wrapping round) whose cell in that column contains the typed text.
        ''' </summary>
        Public Sub SprSearchShow(spread As FpSpread, sheet As Integer, column As Integer, caption As String)
            Dim sv As SheetView = spread.Sheets(sheet)
            Dim box As New TextBox With {.Dock = DockStyle.Fill}
            Dim frm As New Form With {
                .Text = caption & " 찾기", .FormBorderStyle = FormBorderStyle.FixedToolWindow,
                .StartPosition = FormStartPosition.Manual, .ShowInTaskbar = False,
                .ClientSize = New Size(220, box.PreferredHeight),
                .Location = spread.PointToScreen(New Point(20, 20))}
            frm.Controls.Add(box)
            AddHandler box.KeyDown,
                Sub(s As Object, e As KeyEventArgs)
                    If e.KeyCode = Keys.Escape Then frm.Close()
                    If e.KeyCode <> Keys.Enter OrElse box.Text = "" OrElse sv.RowCount = 0 Then Return
                    e.SuppressKeyPress = True
                    For i As Integer = 1 To sv.RowCount
                        Dim r As Integer = (sv.ActiveRowIndex + i) Mod sv.RowCount
                        If sv.Cells(r, column).Text.IndexOf(box.Text, StringComparison.OrdinalIgnoreCase) >= 0 Then
                            sv.ActiveRowIndex = r
                            sv.ActiveColumnIndex = column
                            spread.Invalidate()
                            Exit For
                        End If
                    Next
                End Sub
            frm.Show(spread.FindForm())
        End Sub

    End Module

End Namespace
