' Fills a spread sheet with rows from a table whose name the caller passes, filtered on one of
' three columns picked by a code, and lets the user narrow the rows to inpatient or outpatient and
' sort by clicking a column header. firstSetting must run first: it stores the table, code and
' value in fields that the option-button handler reuses to reload the list with an extra
' kwa_weibgu filter.
Namespace lanraLio
Public Class frmTongDetail
    ''' <summary>
    ''' These fields are set only by firstSetting, and optIb_CheckedChanged reads them to reload the
    ''' list.
    ''' </summary>
    Private tmpTable As String
    Private kwaGubun As String
    Private Kwamok As String

    ''' <summary>
    ''' Returns listLoad's result: False when the code is not 1, 2 or 3 or no rows match, and True
    ''' once the sheet is filled.
    ''' </summary>
    Public Function firstSetting(ByVal otmpTable As String, ByVal okwaGubun As String, ByVal oKwamok As String) As Boolean
        pelnodexModComSpread.modComSpread.SpreadSetCursor(Me)

        tmpTable = otmpTable
        kwaGubun = okwaGubun
        Kwamok = oKwamok

        firstSetting = listLoad(tmpTable, kwaGubun, Kwamok)
    End Function

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, e.g.
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Function listLoad(tmpTable As String, kwaGubun As String, sKwamok As String, Optional sWeibgu As String = "") As Boolean
        Dim iintRow As Long = -1

        Dim strChart As String
        Dim strYuhyung As String
        Dim strSuname As String
        Dim strWeibgu As String

        Dim strInymd As String
        Dim strIbymd As String
        Dim strStartymd As String
        Dim strEndymd As String

        Dim strKwamok As String
        Dim strKwamyung As String
        Dim strJinchal As String
        Dim strJinmyung As String
        Dim strWard As String
        Dim strWardname As String


        With sprList.ActiveSheet
            ' The sheet is cleared before querying, so an unknown code or an empty result leaves
            ' an empty list rather than the previous rows.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        Dim SQL As String
        SQL = " SELECT * FROM " & tmpTable & " "

        ' The code picks the filter column: 1 is kwa_kwamok, 2 is kwa_jinchal and 3 is kwa_ward.
        Select Case Trim(kwaGubun)
            Case "1"
                SQL = SQL & " WHERE kwa_kwamok = '" & SqlText(sKwamok) & "' "
            Case "2"
                SQL = SQL & " WHERE kwa_jinchal = '" & SqlText(sKwamok) & "' "
            Case "3"
                SQL = SQL & " WHERE kwa_ward = '" & SqlText(sKwamok) & "' "
            Case Else
                Return False
        End Select

        ' A blank sWeibgu adds no filter, so every inpatient and outpatient row is listed.
        If Trim(sWeibgu) <> "" Then SQL = SQL & " AND kwa_weibgu = '" & SqlText(sWeibgu) & "' "
        SQL = SQL & " ORDER BY kwa_chart ASC, kwa_yuhyung ASC, kwa_weibgu ASC "

        Dim dtString As System.Data.DataTable
        dtString = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL, "test")

        If dtString.Rows.Count < 1 Then
            dtString.Dispose()
            dtString = Nothing
            Return False
        End If

        With sprList.ActiveSheet
            ' The row count is set before the loop, and iintRow starts at -1 so the first
            ' increment writes row 0.
            .RowCount = dtString.Rows.Count

            For Each dr As System.Data.DataRow In dtString.Rows
                strChart = Trim(dr.Item("kwa_chart") & "")
                strYuhyung = Trim(dr.Item("kwa_yuhyung") & "")
                strSuname = Trim(dr.Item("kwa_suname") & "")
                strWeibgu = Trim(dr.Item("kwa_weibgu") & "")

                strInymd = Trim(dr.Item("kwa_inymd") & "")
                strIbymd = Trim(dr.Item("kwa_ibymd") & "")
                strStartymd = Trim(dr.Item("kwa_startymd") & "")
                strEndymd = Trim(dr.Item("kwa_endymd") & "")

                strKwamok = Trim(dr.Item("kwa_kwamok") & "")
                strKwamyung = Trim(dr.Item("kwa_kwamyung") & "")
                strJinchal = Trim(dr.Item("kwa_jinchal") & "")
                strJinmyung = Trim(dr.Item("kwa_jinmyung") & "")
                strWard = Trim(dr.Item("kwa_ward") & "")
                strWardname = Trim(dr.Item("kwa_wardname") & "")


                iintRow = iintRow + 1

                .Cells.Item(iintRow, .Columns("차트번호").Index).Value = strChart
                .Cells.Item(iintRow, .Columns("유형").Index).Value = strYuhyung
                .Cells.Item(iintRow, .Columns("수진자명").Index).Value = strSuname
                ' kwa_weibgu "1" is shown as inpatient and any other value, blank included, as
                ' outpatient.
                .Cells.Item(iintRow, .Columns("외/입").Index).Value = IIf(Trim(strWeibgu) = "1", "입원", "외래")

                If Trim(strWeibgu) = "1" Then
                    ' Val and Format split an eight-digit value into 4-2-2 groups with dashes, and
                    ' a blank becomes 0000-00-00. Inpatient rows fill the admission, start and end
                    ' dates, while outpatient rows fill only the visit date.
                    .Cells.Item(iintRow, .Columns("입원일자").Index).Value = Format(Val(strIbymd), "0000-00-00")
                    .Cells.Item(iintRow, .Columns("시작일자").Index).Value = Format(Val(strStartymd), "0000-00-00")
                    .Cells.Item(iintRow, .Columns("종료일자").Index).Value = Format(Val(strEndymd), "0000-00-00")
                Else
                    .Cells.Item(iintRow, .Columns("진료일자").Index).Value = Format(Val(strInymd), "0000-00-00")
                End If

                ' Each code is joined to its name with a space, so a blank name leaves a trailing
                ' space.
                .Cells.Item(iintRow, .Columns("진료과목").Index).Value = strKwamok & " " & strKwamyung
                .Cells.Item(iintRow, .Columns("진료실").Index).Value = strJinchal & " " & strJinmyung
                .Cells.Item(iintRow, .Columns("병동").Index).Value = strWard & " " & strWardname

            Next

        End With

        dtString.Dispose()
        dtString = Nothing

        Return True

    End Function

    Private Sub frmTongDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub frmTongDetail_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        ' Only clicks on a column header sort, and clicks on data cells are ignored.
        If e.ColumnHeader = False Then Exit Sub
        pelnodexModComSpread.modComSpread.SpreadSort(sprList, e)
    End Sub

    Private Sub optIb_CheckedChanged(sender As Object, e As EventArgs) Handles optIb.CheckedChanged, optAll.CheckedChanged, optWe.CheckedChanged
        ' optIb maps to "1", matching the inpatient code listLoad checks, optWe maps to "2", and
        ' optAll maps to blank, which removes the filter.
        Dim strWebue As String = If(optIb.Checked, "1", If(optWe.Checked, "2", ""))
        listLoad(tmpTable, kwaGubun, Kwamok, strWebue)
    End Sub
End Class
End Namespace
