' Lays out two FarPoint grids for a daily report with one column per ward, fills them with counts
' of current patients from MySQL, and prints the report page by page. ByungQuery must run before
' Jogun, because Jogun places each count by matching a grid row's Tag in column 0 and a column's
' Label against the query results. mPrint stores the page total in AllPage and resets NowPage, and
' ReportPrint reads both on every page. TableCopy stands apart: it rebuilds a table's index
' definitions and recreates the table under a prefixed name in the test schema.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports cspModCommon.modCommon
Imports cspModCommon
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.Charts
Imports FarPoint.Win.Spread.Charts.Rendering


Namespace lanraLio
Partial Public Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds the column headers that Jogun later matches against. Columns 0 and 1 are fixed, then
    ''' there is one column per distinct ward name, then one catch-all column. For example, 4 wards
    ''' give 7 columns: 0 and 1 fixed, wards in 2 to 5, and the catch-all in 6.
    ''' </summary>
    Private Sub ByungQuery()
        Dim dt As New DataTable
        Dim SQL As String
        Dim i As Integer
        ' Both grids get the same locked header columns. Only columns are set here; the rows and
        ' their Tags are not created by this method.
        With KwaSpread.Sheets(0)
            .Columns(0).Label = "진료실명"
            .Columns(1).Label = "합계"
            .Columns(0).Locked = True
            .Columns(1).Locked = True
        End With
        With YuhyungSpread.Sheets(0)
            .Columns(0).Locked = True
            .Columns(1).Locked = True
            .Columns(0).Label = "보험종별"
            .Columns(1).Label = "합계"
        End With
        ' Ward names come from bsbase rows with bsb_index '2', the same filter Jogun uses when it
        ' joins ward names.
        SQL = ""
        SQL = SQL & vbLf & "SELECT DISTINCT bsb_wardname"
        SQL = SQL & vbLf & "FROM bsbase "
        SQL = SQL & vbLf & "WHERE bsb_index = '2' "
        SQL = SQL & vbLf & "ORDER BY bsb_ward ASC "
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            ' The extra 3 columns are the two fixed ones plus the catch-all. This keeps the column
            ' at index i valid after the loop.
            KwaSpread.Sheets(0).ColumnCount = dt.Rows.Count + 3
            YuhyungSpread.Sheets(0).ColumnCount = dt.Rows.Count + 3
            ' Ward columns start at 2 and i ends one past the last ward, which is where the
            ' catch-all goes.
            i = 2
            For Each dr As DataRow In dt.Rows
                With KwaSpread.Sheets(0)
                    .Columns(i).Label = dr!bsb_wardname
                    .Columns(i).Locked = True
                    .Columns(i).Font = New Font("돋움", 10, FontStyle.Bold)
                End With
                With YuhyungSpread.Sheets(0)
                    .Columns(i).Label = dr!bsb_wardname
                    .Columns(i).Locked = True
                    .Columns(i).Font = New Font("돋움", 10, FontStyle.Bold)
                End With
                i = i + 1
            Next
        Else
            i = 2
            ' With no wards the grids get 12 columns and the catch-all lands in column 2. Columns
            ' 3 to 11 stay without labels, so Jogun never matches them.
            KwaSpread.Sheets(0).ColumnCount = 12
            YuhyungSpread.Sheets(0).ColumnCount = 12
        End If
        dt = Nothing
        With KwaSpread.Sheets(0)
            ' This label is the same text Jogun's queries put in place of a null ward name, so
            ' unmatched patients are counted in this column.
            .Columns(i).Label = "기타"
            .Columns(i).Locked = True
            .Columns(i).Font = New Font("돋움", 10, FontStyle.Bold)
        End With
        With YuhyungSpread.Sheets(0)
            .Columns(i).Label = "기타"
            .Columns(i).Locked = True
            .Columns(i).Font = New Font("돋움", 10, FontStyle.Bold)
        End With
    End Sub

    ''' <summary>
    ''' Reads copyTbl's indexes with SHOW INDEX and turns them into a key clause. It then drops and
    ''' recreates test.&lt;COMNAME with '-' replaced by '_'&gt;&lt;copyTbl&gt;, putting that clause
    ''' before tSql. tSql follows the clause directly, so it must be text MySQL accepts there, such
    ''' as a SELECT that supplies the columns and rows.
    ''' </summary>
    Public Sub TableCopy(ByVal tSql As String, copyTbl As String)
        Dim dt As New DataTable
        Dim IndexStr As String = ""
        Dim KeyName As String = ""
        Dim ColumnStr As String = ""
        Dim SQL As String = ""
        Dim Ln As Integer

        SQL = ""
        SQL = SQL & vbLf & "SHOW index FROM " & copyTbl
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        Dim ColumnName As String
        Dim KeyStr As String

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                KeyName = Trim(dr("key_name") & "")
                ColumnName = Trim(dr("column_name") & "")
                ' SHOW INDEX returns one row per indexed column, so a change of key_name starts a
                ' new key. The old key's trailing comma is cut and its column list closed.
                If Trim(KeyName) <> Trim(IndexStr) Then
                    If IndexStr <> "" Then
                        Ln = Len(ColumnStr)
                        ColumnStr = Mid(ColumnStr, 1, Ln - 1) & " )  "
                    End If
                    ' Only PRIMARY opens the outer parenthesis, as " (PRIMARY  KEY  ( col,". The
                    ' final " ) ) " closes that parenthesis together with the last key's column
                    ' list.
                    If KeyName = "PRIMARY" Then
                        KeyStr = "  KEY "
                    Else
                        KeyStr = ""
                    End If
                    If KeyName <> "PRIMARY" Then
                        ' Example: PRIMARY on (a, b) and index ix on c gives " (PRIMARY  KEY  (
                        ' a,b )  , KEY ix ( c ) ) " once the end of the method has trimmed and
                        ' closed it.
                        ColumnStr = ColumnStr & ", KEY " & KeyName & " ( " & ColumnName & ","
                    Else
                        ColumnStr = ColumnStr & " (" & KeyName & KeyStr & " ( " & ColumnName & ","
                    End If
                Else
                    ColumnStr = ColumnStr & ColumnName & ","
                End If
                IndexStr = KeyName
            Next
        End If
        dt = Nothing

        Ln = Len(ColumnStr)
        ' When there is at least one index row, the last character is cut off and both the key list and
        ' the column list are closed.
        If Ln > 0 Then
            ColumnStr = Mid(ColumnStr, 1, Ln - 1) & " ) ) "
        End If

        ' Any earlier copy is dropped first so that CREATE TABLE does not fail on an existing
        ' name. The existence check and the DROP both work against the test schema.
        If TableExist(myCon, "", "test", Replace(COMNAME, "-", "_") & copyTbl, False) = True Then
            SQL = ""
            SQL = SQL & vbLf & "DROP TABLE " & Replace(COMNAME, "-", "_") & copyTbl
            My_EXECUTE(myCon, SQL, "test")
        End If

        SQL = ""
        ' With no index rows ColumnStr is empty and the table is created from tSql alone.
        SQL = SQL & vbLf & "CREATE TABLE test." & Replace(COMNAME, "-", "_") & copyTbl & ColumnStr & tSql
        My_EXECUTE(myCon, SQL, "test")
    End Sub

    ''' <summary>
    ''' Counts current patients for date Ymd in two ways, by bsh_jinchal and by ch_yuhyung, each
    ''' split by ward. It adds the counts into KwaSpread and YuhyungSpread. A tSaup of "00" means
    ''' all values of ch_saup.
    ''' </summary>
    Private Sub Jogun(tSaup As String, Ymd As String)
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim SQL As String
        Dim Protect As String = ""
        Dim Method As String = ""
        Dim ChartNo As String = ""
        Dim David As String = ""
        Dim JogunStr As String = ""
        Dim Yuhyung As String = ""
        Dim Suname As String = ""
        Dim Teym As String = ""

        ' Backslashes and single quotes are doubled so that each value stays inside its quoted SQL
        ' literal.
        Ymd = Replace(Replace(Ymd, "\", "\\"), "'", "''")
        tSaup = Replace(Replace(tSaup, "\", "\\"), "'", "''")

        SQL = ""
        SQL = SQL & vbLf & "SELECT bsh_jinchal, bsb_wardname, count(*) AS Cnt"
        SQL = SQL & vbLf & "FROM ("
        SQL = SQL & vbLf & "      SELECT DISTINCT it_chart, ch_yuhyung, it_ibymd, ch_saup, it_suname, it_teymd, ch_etc2,  it_jinchal, it_bscode , bsh_jinchal, bsh_bscode"
        SQL = SQL & vbLf & "           , IFNULL(bsb_wardname, '기타') AS bsb_wardname"
        SQL = SQL & vbLf & "      FROM it a"
        SQL = SQL & vbLf & "           LEFT OUTER JOIN ich b ON it_auto = ch_itauto "
        ' Joins only the bsh record with the latest bsh_ymd on or before Ymd. A patient's ward is
        ' therefore the one in effect on that day, not a later one.
        SQL = SQL & vbLf & "           LEFT OUTER JOIN bsh c ON it_chart = bsh_chart AND it_ibymd = bsh_ibymd and bsh_ymd = (SELECT Max(bsh_ymd)"
        SQL = SQL & vbLf & "                                                                                                 FROM bsh"
        SQL = SQL & vbLf & "                                                                                                 WHERE bsh_chart = a.it_chart"
        SQL = SQL & vbLf & "                                                                                                   AND bsh_ibymd = a.it_ibymd"
        SQL = SQL & vbLf & "                                                                                                   AND bsh_ymd <= '" & Ymd & "')"
        ' The ward code is the first three characters of bsh_bscode. When no ward matches, the
        ' IFNULL above supplies the catch-all label.
        SQL = SQL & vbLf & "           LEFT OUTER JOIN bsbase d ON bsb_ward = MID(c.bsh_bscode,1,3) AND bsb_index = '2'                                                                                                 "
        ' Keeps stays not yet ended by Ymd, where an empty it_teymd means still open. The
        ' comparisons are on strings, so Ymd must use the same format as the stored dates.
        SQL = SQL & vbLf & "      WHERE (a.it_teymd > '" & Ymd & "'  OR a.it_teymd = '')"
        ' Because these conditions test ich columns in WHERE, rows from it with no matching ich
        ' row are dropped despite the LEFT JOIN. ch_gubun '0' needs only a start date; '1' and '2'
        ' need Ymd to fall between the start and end dates.
        SQL = SQL & vbLf & "        AND ((b.ch_gubun = '0' AND b.ch_startymd <= '" & Ymd & "' ) OR ( b.ch_gubun = '1' AND b.ch_startymd <= '" & Ymd & "' AND b.ch_endymd >= '" & Ymd & "' )"
        SQL = SQL & vbLf & "          OR (b.ch_gubun = '2' AND b.ch_startymd <= '" & Ymd & "' AND b.ch_endymd >= '" & Ymd & "' )) "
        If Trim(tSaup) <> "00" Then
            SQL = SQL & vbLf & "        AND b.ch_saup = '" & tSaup & "' "
        End If
        SQL = SQL & vbLf & "        AND b.ch_jabo = '0' "
        SQL = SQL & vbLf & "     ) a"
        ' DISTINCT in the inner query removes duplicates before counting, so each distinct
        ' combination of selected columns counts once.
        SQL = SQL & vbLf & "GROUP BY bsh_jinchal, bsb_wardname"
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                With KwaSpread.Sheets(0)
                    ' The last grid row is not scanned and column 1 is not written. A count goes
                    ' only to the cell whose row Tag equals the group key and whose column Label
                    ' equals the ward name. It is added to the value already in that cell.
                    For r As Integer = 0 To .RowCount - 2
                        Dim Found As Integer = 0
                        For c As Integer = 2 To .ColumnCount - 1
                            If .Cells(r, 0).Tag = dr("bsh_jinchal") Then
                                If .Columns(c).Label = dr("bsb_wardname") Then
                                    .Cells(r, c).Value += dr("Cnt")
                                End If
                            End If
                        Next
                    Next
                End With
            Next
        End If
        dt = Nothing
        SQL = ""
        ' Same filters as the first query, grouped by ch_yuhyung instead. The counts go into
        ' YuhyungSpread, whose column 0 Tags must hold ch_yuhyung values.
        SQL = SQL & vbLf & "SELECT ch_yuhyung, bsb_wardname, count(*) AS Cnt"
        SQL = SQL & vbLf & "FROM ("
        SQL = SQL & vbLf & "      SELECT DISTINCT it_chart, ch_yuhyung, it_ibymd, ch_saup, it_suname, it_teymd, ch_etc2,  it_jinchal, it_bscode , bsh_jinchal, bsh_bscode"
        SQL = SQL & vbLf & "           , IFNULL(bsb_wardname, '기타') AS bsb_wardname"
        SQL = SQL & vbLf & "      FROM it a"
        SQL = SQL & vbLf & "           LEFT OUTER JOIN ich b ON it_auto = ch_itauto "
        SQL = SQL & vbLf & "           LEFT OUTER JOIN bsh c ON it_chart = bsh_chart AND it_ibymd = bsh_ibymd and bsh_ymd = (SELECT Max(bsh_ymd)"
        SQL = SQL & vbLf & "                                                                                                 FROM bsh"
        SQL = SQL & vbLf & "                                                                                                 WHERE bsh_chart = a.it_chart"
        SQL = SQL & vbLf & "                                                                                                   AND bsh_ibymd = a.it_ibymd"
        SQL = SQL & vbLf & "                                                                                                   AND bsh_ymd <= '" & Ymd & "')"
        SQL = SQL & vbLf & "           LEFT OUTER JOIN bsbase d ON bsb_ward = MID(c.bsh_bscode,1,3) AND bsb_index = '2'                                                                                                 "
        SQL = SQL & vbLf & "      WHERE (a.it_teymd > '" & Ymd & "'  OR a.it_teymd = '')"
        SQL = SQL & vbLf & "        AND ((b.ch_gubun = '0' AND b.ch_startymd <= '" & Ymd & "' ) OR ( b.ch_gubun = '1' AND b.ch_startymd <= '" & Ymd & "' AND b.ch_endymd >= '" & Ymd & "' )"
        SQL = SQL & vbLf & "          OR (b.ch_gubun = '2' AND b.ch_startymd <= '" & Ymd & "' AND b.ch_endymd >= '" & Ymd & "' )) "
        If Trim(tSaup) <> "00" Then
            SQL = SQL & vbLf & "        AND b.ch_saup = '" & tSaup & "' "
        End If
        SQL = SQL & vbLf & "        AND b.ch_jabo = '0' "
        SQL = SQL & vbLf & "     ) a"
        SQL = SQL & vbLf & "GROUP BY ch_yuhyung, bsb_wardname"
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                With YuhyungSpread.Sheets(0)
                    For r As Integer = 0 To .RowCount - 2
                        For c As Integer = 2 To .ColumnCount - 1
                            If .Cells(r, 0).Tag = dr("ch_yuhyung") Then
                                If .Columns(c).Label = dr("bsb_wardname") Then
                                    .Cells(r, c).Value += dr("Cnt")
                                End If
                            End If
                        Next
                    Next
                End With
            Next
        End If
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then works out the page total and prints straight to the default
    ''' printer through ReportPrint.
    ''' </summary>
    Public Sub mPrint()
        If Msg("자료를 출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        Dim Pn As Integer
        Dim IbTeLine As Integer
        Dim JogunLine As Integer
        Pn = 1

        ' KwaSpread's last data row sets one page count and IbTeSpread's sets the other.
        IbTeLine = KwaSpread.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)

        JogunLine = IbTeSpread.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        ' Pages hold 11 and 22 rows respectively. For example, a last row of 23 gives 23 \ 11 + 1
        ' = 3 pages and a last row of 10 gives 1 page. The larger count becomes AllPage.
        Dim One As Integer = (IbTeLine \ 11) + 1
        Dim Two As Integer = (JogunLine \ 22) + 1

        AllPage = One
        If One < Two Then
            AllPage = Two
        End If
        NowPage = 1

        Dim pd As New System.Drawing.Printing.PrintDocument
        ' StandardPrintController prints without the status dialog of the default controller.
        pd.PrintController = New System.Drawing.Printing.StandardPrintController
        With pd
            AddHandler .PrintPage, AddressOf ReportPrint
            .Print()
        End With

    End Sub

    ''' <summary>
    ''' Called once per page by PrintDocument. It positions a fresh drawing helper on this page's
    ''' graphics, then draws the layout and the data.
    ''' </summary>
    Private Sub ReportPrint(ByVal Sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim pg As New cspDrawPrint.clsDrawPrint
        Call pg.Set_Position(e, 100, 150, 0, 0)

        Call DrawPage(pg)
        Call InputData(pg)
        ' Another page follows while NowPage has not passed AllPage. This handler never changes
        ' NowPage, so DrawPage or InputData has to advance it for printing to end.
        If AllPage < NowPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

    End Sub

End Class
End Namespace
