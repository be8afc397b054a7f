' Fills the third sheet of the sprList grid with a per-patient report of summed dosage and amount
' for each code, taken from a join of TSLTABLE and TSATABLE over the chart range typed on the main
' form. chkIlja adds the date to the grouping, and chkNotDuplicate repeats the patient and date
' cells on every row. Subtotal rows are inserted between groups and each subtotal is also appended
' to SAList as an SAModel. A grand total row closes the sheet, while BarVisible, BarValueDisplay
' and Application.DoEvents keep a progress bar moving during the loop.
Imports System.Windows.Forms.ToolStripComboBox
Imports pelnodexCalculateStructure.suRef
Imports DevExpress.Utils.StateController
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ComboBox
Imports DevComponents.Editors.DateTimeAdv
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Chart
Imports FarPoint.CalcEngine
Imports System.IO.File
Imports GrapeCity.Spreadsheet
Imports pelnodexCalculateStructure.clsCalculate
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds sheet 2 from scratch on each call and returns early, leaving it empty, when the
    ''' query finds no rows.
    ''' </summary>
    Private Sub chartDisplay()
        Dim myData As New DataTable
        Dim SqlStr, tmpChart, tmpChartE, tmpIlja, tmpGiho, tmpSName, tmpYoung, tmpName, tmpSunap As String
        Dim myToyeo, myDanga, myKumak As Double
        Dim sumToyeo, sumKumak As Double
        Dim myCnt, myRow, myRowT As Integer
        Dim tmpIlja2 As String

        Dim tmpIlja0 As String = ""
        Dim tmpIlja1 As String = ""
        Dim tmpGBName As String = ""
        Dim tmpYCode As String = ""

        ' Both bounds are compared as strings and are inclusive, so "100" to "200" also matches
        ' "1050".
        tmpChart = Public_Main.Txt_SChart.Text
        tmpChartE = Public_Main.Txt_EChart.Text
        Dim spr = sprList.Sheets(2)

        If spr.RowCount > 0 Then spr.RemoveRows(0, spr.RowCount)

        spr.RowCount = 0
        spr = Nothing


        ' The progress bar is shown before the query runs.
        Call BarVisible(True, Nothing)
        SqlStr = ""
        SqlStr = SqlStr & vbLf & "SELECT ts_chart, sa_suname, ts_yuhyung, ts_ymd, ts_yscode, ts_myung, ts_gu, ts_inout, ts_danga, SUM(ts_toyeo ) AS toyeo, SUM(ts_Kumak) AS kumak, ts_ycode "
        SqlStr = SqlStr & vbLf & "FROM " & TSLTABLE & ", " & TSATABLE & " "
        SqlStr = SqlStr & vbLf & "WHERE sa_saup = ts_saup "
        SqlStr = SqlStr & vbLf & "AND sa_weibgu = ts_weibgu "
        SqlStr = SqlStr & vbLf & "AND sa_chart = ts_chart "
        SqlStr = SqlStr & vbLf & "AND sa_yuhyung = ts_yuhyung "
        SqlStr = SqlStr & vbLf & "AND sa_jinchal = ts_jinchal "
        SqlStr = SqlStr & vbLf & "AND sa_ymd = ts_ymd "
        SqlStr = SqlStr & vbLf & "AND ts_chart >= '" & MySqlHelper.EscapeString(tmpChart & "") & "' "
        SqlStr = SqlStr & vbLf & "AND ts_chart <= '" & MySqlHelper.EscapeString(tmpChartE & "") & "' "
        ' With chkIlja checked, ts_ymd joins the grouping, so one code given on two dates yields
        ' two rows instead of one summed row.
        If chkIlja.CheckState Then
            SqlStr = SqlStr & vbLf & "GROUP BY ts_chart, ts_yuhyung, ts_ymd, ts_yscode, ts_inout, ts_gu,  ts_danga "
            SqlStr = SqlStr & vbLf & "ORDER BY ts_chart ASC, ts_ymd ASC, ts_yuhyung ASC, ts_yscode ASC, ts_inout ASC "
        Else
            SqlStr = SqlStr & vbLf & "GROUP BY ts_chart, ts_yuhyung, ts_yscode, ts_inout, ts_gu, ts_danga "
            SqlStr = SqlStr & vbLf & "ORDER BY ts_chart ASC, ts_yuhyung ASC, ts_yscode ASC, ts_inout ASC "
        End If


        myData = My_SELECT(myCon, SqlStr, "test")
        If myData.Rows.Count = 0 Then
            myData = Nothing
            Exit Sub
        End If


        sumToyeo = 0
        sumKumak = 0
        myCnt = 0
        myRow = 0
        myRowT = myData.Rows.Count
        spr = sprList.Sheets(2)
        ' Sized for the data rows only; each subtotal below grows the count as it is written.
        spr.RowCount = myRowT
        Dim spChangeName As String = ""
        Dim changeToyeo_Sum As Double = 0
        Dim changeKumak_Sum As Double = 0
        For Each myRs As DataRow In myData.Rows
            Call TongGraphVisbile(True)
            ' Yields to the UI at counts 0, 50, 100 and so on, because myCnt is tested before it
            ' is incremented.
            If myCnt Mod 50 = 0 Then Application.DoEvents()
            myCnt = myCnt + 1
            tmpChart = Trim(myRs!ts_chart & "")
            tmpYoung = Trim(myRs!ts_yuhyung & "")
            tmpSName = Trim(myRs!sa_suname & "")
            tmpGiho = Trim(myRs!ts_yscode & "")
            tmpName = Trim(myRs!ts_myung & "")
            tmpGBName = Trim(myRs!ts_gu & "")
            tmpSunap = Trim(myRs!ts_inout & "")
            myToyeo = CDbl(myRs!Toyeo)
            myDanga = CDbl(myRs!ts_danga)
            myKumak = CDbl(myRs!Kumak)
            tmpYCode = Trim(myRs!ts_ycode & "")

            ' Group key is chart plus type, e.g. "123" and "A" give "123A".
            tmpIlja = tmpChart & tmpYoung
            If Trim(tmpIlja0) <> Trim(tmpIlja) Then
                ' A subtotal is written only when the patient name also differs from the previous
                ' row's. Two keys with the same name share one subtotal and one SAList entry, and
                ' that entry uses the earlier key. On the first row myRow is 0, so no subtotal
                ' appears above the data.
                If spChangeName <> Trim(tmpSName) And myRow <> 0 Then
                    spr.RowCount += 1
                    spr.Cells(myRow, spr.Columns("약수가명칭").Index).Value = "【 합 계 】‥‥‥‥‥▶"
                    spr.Cells(myRow, spr.Columns("투여량").Index).Value = Format(Val(changeToyeo_Sum), "#,##0.00##")
                    spr.Cells(myRow, spr.Columns("금액").Index).Value = Format(Val(changeKumak_Sum), "#,##0.00##")

                    SAList.Add(New SAModel(tmpIlja0, spChangeName, changeToyeo_Sum, changeKumak_Sum))
                    changeToyeo_Sum = 0
                    changeKumak_Sum = 0

                    ' The count grows by two while myRow advances by one, which leaves a spare row
                    ' that the final trim removes.
                    spr.RowCount += 1

                    myRow += 1
                End If

                spr.Cells(myRow, spr.Columns("차트번호").Index).Value = Trim(tmpChart)
                spr.Cells(myRow, spr.Columns("유형").Index).Value = Trim(tmpYoung)
                spr.Cells(myRow, spr.Columns("성명").Index).Value = Trim(tmpSName)
                tmpIlja0 = Trim(tmpIlja)
                ' Clearing the last date forces the first row of each new group to print its date.
                tmpIlja1 = ""
            Else
                ' Otherwise continuation rows leave chart, type and name blank so the group reads
                ' as one block.
                If chkNotDuplicate.CheckState = CheckState.Checked Then
                    spr.Cells(myRow, spr.Columns("차트번호").Index).Value = Trim(tmpChart)
                    spr.Cells(myRow, spr.Columns("유형").Index).Value = Trim(tmpYoung)
                    spr.Cells(myRow, spr.Columns("성명").Index).Value = Trim(tmpSName)
                End If
            End If

            If chkIlja.CheckState Then
                tmpIlja2 = Trim(myRs!ts_ymd & "")
                If Trim(tmpIlja1) <> Trim(tmpIlja2) Then
                    ' Val turns an 8-digit string into a number and the mask inserts hyphens, e.g.
                    ' 12345678 becomes "1234-56-78".
                    spr.Cells(myRow, spr.Columns("일자").Index).Value = Format(Val(tmpIlja2), "0000-00-00")
                    tmpIlja1 = Trim(tmpIlja2)
                Else
                    If chkNotDuplicate.CheckState = CheckState.Checked Then
                        spr.Cells(myRow, spr.Columns("일자").Index).Value = Format(Val(tmpIlja2), "0000-00-00")
                    End If
                End If
            End If
            spr.Cells(myRow, spr.Columns("코드").Index).Value = Trim(tmpGiho)
            spr.Cells(myRow, spr.Columns("전산코드").Index).Value = Trim(tmpYCode)
            spr.Cells(myRow, spr.Columns("약수가명칭").Index).Value = Trim(tmpName)
            ' Only the value "1" maps to 원내; every other value, empty included, shows 원외.
            spr.Cells(myRow, spr.Columns("구분").Index).Value = IIf(Trim(tmpSunap) = "1", "원내", "원외")
            spr.Cells(myRow, spr.Columns("급여").Index).Value = guNameSeek(tmpGBName)
            ' "#,##0.00##" keeps two to four decimals, e.g. 1234.5 shows "1,234.50" and 2.125
            ' shows "2.125".
            spr.Cells(myRow, spr.Columns("투여량").Index).Value = Format(Val(myToyeo), "#,##0.00##")
            spr.Cells(myRow, spr.Columns("단가").Index).Value = Format(Val(myDanga), "#,##0.00")
            spr.Cells(myRow, spr.Columns("금액").Index).Value = Format(Val(myKumak), "#,##0.00##")


            ' Group sums feed the subtotal rows and SAList, while the overall sums feed the grand
            ' total.
            changeToyeo_Sum += myToyeo
            changeKumak_Sum += myKumak
            sumToyeo += myToyeo
            sumKumak += myKumak
            myRow = myRow + 1

            ' Stored after the row is written, so the next row's name test in the change check
            ' compares against this row.
            spChangeName = Trim(tmpSName)

            Call BarValueDisplay(myCnt, myRowT)
        Next

        ' Closes the last group, which the loop itself never totals because no later key change
        ' follows it.
        spr.RowCount += 1
        spr.Cells(myRow, spr.Columns("약수가명칭").Index).Value = "【 합 계 】‥‥‥‥‥▶"
        spr.Cells(myRow, spr.Columns("투여량").Index).Value = Format(Val(changeToyeo_Sum), "#,##0.00##")
        spr.Cells(myRow, spr.Columns("금액").Index).Value = Format(Val(changeKumak_Sum), "#,##0.00##")

        spr.RowCount += 1

        SAList.Add(New SAModel(tmpIlja0, spChangeName, changeToyeo_Sum, changeKumak_Sum))
        changeToyeo_Sum = 0
        changeKumak_Sum = 0

        myRow = myRow + 1

        myData = Nothing

        ' Resetting the count drops the spare rows added above and puts the grand total on the row
        ' right after the last subtotal. After these cells are written, the count is trimmed to
        ' the last row holding data.
        spr.RowCount = myRow + 1
        spr.Cells.Item(myRow, spr.Columns.Item("약수가명칭").Index).Value = "【전 체 합 계 】‥‥‥‥‥▶"
        spr.Cells.Item(myRow, spr.Columns.Item("투여량").Index).Value = Format(Val(sumToyeo), "#,##0.00##")
        spr.Cells.Item(myRow, spr.Columns.Item("금액").Index).Value = Format(Val(sumKumak), "#,##0.00##")

        '전체 적용
        spr.RowCount = spr.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        spr = Nothing

    End Sub
End Class
End Namespace
