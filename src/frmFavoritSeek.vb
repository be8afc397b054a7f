' Form that lists the live favorit rows for the Gubun and Saup set by the caller, and hands back
' the group code of a double-clicked row in RECODE. Callers must set Gubun and Saup before the
' form loads, because ListLoad reads them once from the Load handler. The code and name columns
' merge adjacent equal cells, so each group's member rows show under one header block.
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread

Namespace lanraLio
Public Class frmFavoritSeek

    Public Gubun As String
    Public Saup As String
    ''' <summary>
    ''' Stays Nothing unless a data row is double-clicked.
    ''' </summary>
    Public RECODE As String

    Private Sub frmFavoritSeek_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modComSpread.SpreadSetCursor(Me)
        modCommon.TableCreate(modCommon.myCon, "", modCommon.WSREC.DBDir, "favorit")

        ListLoad()
    End Sub

    Private Sub ListLoad()
        Dim Query As String = " SELECT fv_code, fv_myung, fv_code1, fv_myung1 FROM favorit "
        Query &= vbLf & " WHERE fv_gubun = '" & MySqlHelper.EscapeString(If(Gubun, "")) & "' "
        Query &= vbLf & " AND fv_saup = '" & MySqlHelper.EscapeString(If(Saup, "")) & "' "
        Query &= vbLf & " AND fv_dc <> '1' "
        Query &= vbLf & " ORDER BY fv_code, fv_myung "

        Dim dt As DataTable = My_SELECT(myCon, Query, "")
        ' cnt starts at 0 and follows the query's ORDER BY, keeping each group's rows adjacent so
        ' the merge can join them.
        Dim cnt As Integer
        ' With no rows the sheet is cleared to zero rows.
        If dt.Rows.Count > 0 Then
            With SprList.Sheets(0)
                .RowCount = dt.Rows.Count
                .SetColumnMerge(.Columns("코드").Index, FarPoint.Win.Spread.Model.MergePolicy.Always)
                .SetColumnMerge(.Columns("명칭").Index, FarPoint.Win.Spread.Model.MergePolicy.Always)
                For Each dr As DataRow In dt.Rows
                    .Cells(cnt, .Columns("코드").Index).Value = Trim(dr("fv_code") & "")
                    .Cells(cnt, .Columns("명칭").Index).Value = Trim(dr("fv_myung") & "")
                    .Cells(cnt, .Columns("약품코드").Index).Value = Trim(dr("fv_code1") & "")
                    .Cells(cnt, .Columns("약품명칭").Index).Value = Trim(dr("fv_myung1") & "")
                    cnt += 1
                Next
            End With
        Else
            SprList.Sheets(0).RowCount = 0
        End If
    End Sub

    Private Sub SprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles SprList.CellClick
        ' A left click on a column header opens the column search, passing that column's header
        ' text.
        If e.Button = Windows.Forms.MouseButtons.Left And e.ColumnHeader Then
            modCommon.SprSearchShow(SprList, 0, e.Column, SprList.Sheets(0).ColumnHeader.Cells(0, e.Column).Text)
        End If
    End Sub

    Private Sub SprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles SprList.CellDoubleClick
        If e.ColumnHeader = True Then Exit Sub

        With SprList.Sheets(0)
            ' Double-clicking an empty list closes the form with RECODE unset; otherwise the code
            ' in the active row is taken before the form closes.
            If .RowCount = 0 Then
                Me.Close()
            Else
                RECODE = .Cells(.ActiveRowIndex, .Columns("코드").Index).Value
                Me.Close()
            End If
        End With
    End Sub

End Class
End Namespace
