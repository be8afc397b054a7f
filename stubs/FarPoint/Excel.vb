' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' SaveExcel: writes what the sheet holds to an Excel file through NPOI.
Imports System.IO
Imports FarPoint.Win.Spread.Model
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel

Namespace FarPoint.Win.Spread
    Friend Module ExcelWriter
        ''' <summary>Every sheet as a worksheet of its name.</summary>
        Friend Sub Save(sheets As IEnumerable(Of SheetView), fileName As String, flags As IncludeHeaders)
            Dim book As IWorkbook = If(fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase), CType(New XSSFWorkbook(), IWorkbook), New HSSFWorkbook())
            For Each s In sheets
                WriteSheet(book, s, flags)
            Next
            Using f As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                book.Write(f)
            End Using
        End Sub

        ''' <summary>Column header rows first (with ColumnHeaders/Both), a row header column first (with
        ''' Both); "CustomOnly": only header text that was set. Hidden rows are left out, hidden columns
        ''' written hidden; rows end at the last one holding data; spans become merged regions; numbers
        ''' stay numbers.</summary>
        Private Sub WriteSheet(book As IWorkbook, s As SheetView, flags As IncludeHeaders)
            Dim ws = book.CreateSheet(If(String.IsNullOrEmpty(s.SheetName), "Sheet" & (book.NumberOfSheets + 1), s.SheetName))
            Dim withCols = flags <> IncludeHeaders.None AndAlso s.ColumnHeader.Visible
            Dim withRows = flags = IncludeHeaders.BothCustomOnly AndAlso s.RowHeader.Visible
            Dim rows = VisibleItems(s.RowList, s.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1), cols = Enumerable.Range(0, s.ColList.Count).ToList()
            Dim hRows = If(withCols, VisibleItems(s.ColHead.Rows), New List(Of Integer))
            Dim hCols = If(withRows, VisibleItems(s.RowHead.Cols), New List(Of Integer))
            Dim x0 = hCols.Count, y0 = hRows.Count
            ' column header, row header, data: each as (area, its rows, its columns, sheet row offset, sheet column offset)
            WriteArea(ws, s.ColHead, hRows, cols, 0, x0)
            WriteArea(ws, s.RowHead, rows, hCols, y0, 0)
            WriteArea(ws, s.Data, rows, cols, y0, x0)
            For j = 0 To cols.Count - 1
                ws.SetColumnWidth(x0 + j, CInt(Math.Min(255, s.ColList.Item(cols(j)).Size / 7.0F + 1) * 256))
                ws.SetColumnHidden(x0 + j, Not s.ColList.Item(cols(j)).Visible)
            Next
        End Sub

        ''' <summary>The visible items among the first count.</summary>
        Private Function VisibleItems(list As AxisList, Optional count As Integer = Integer.MaxValue) As List(Of Integer)
            Dim res As New List(Of Integer)
            For i = 0 To Math.Min(count, list.Count) - 1
                If list.Item(i).Visible Then res.Add(i)
            Next
            Return res
        End Function

        Private Sub WriteArea(ws As ISheet, a As Area, rs As List(Of Integer), cs As List(Of Integer), dy As Integer, dx As Integer)
            If rs.Count = 0 OrElse cs.Count = 0 Then Return
            For i = 0 To rs.Count - 1
                Dim xr = If(ws.GetRow(dy + i), ws.CreateRow(dy + i))
                For j = 0 To cs.Count - 1
                    Dim cell = a.Peek(rs(i), cs(j))
                    If cell Is Nothing Then Continue For
                    Dim v = cell.Value
                    If v Is Nothing OrElse IsDBNull(v) OrElse cell.Text = "" Then Continue For
                    Dim xc = xr.CreateCell(dx + j)
                    If TypeOf v Is Boolean Then
                        xc.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is String OrElse TypeOf v Is Char OrElse TypeOf v Is Date Then
                        xc.SetCellValue(cell.Text)
                    ElseIf IsNumeric(v) Then
                        xc.SetCellValue(Convert.ToDouble(v))
                    Else
                        xc.SetCellValue(cell.Text)
                    End If
                Next
            Next
            For Each b In a.Blocks()
                Dim r1 = rs.IndexOf(b.Top), c1 = cs.IndexOf(b.Left)
                If r1 < 0 OrElse c1 < 0 Then Continue For
                Dim r2 = r1, c2 = c1
                While r2 + 1 < rs.Count AndAlso rs(r2 + 1) < b.Bottom
                    r2 += 1
                End While
                While c2 + 1 < cs.Count AndAlso cs(c2 + 1) < b.Right
                    c2 += 1
                End While
                If r2 > r1 OrElse c2 > c1 Then ws.AddMergedRegion(New CellRangeAddress(dy + r1, dy + r2, dx + c1, dx + c2))
            Next
        End Sub
    End Module
End Namespace
