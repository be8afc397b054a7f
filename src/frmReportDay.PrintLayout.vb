' Lays out one printed page of the daily report through a clsDrawPrint instance: a title and date
' line, an optional five-cell approval box, then a fixed summary grid. The grid's row labels
' switch on the search criteria's Gubun and its value columns switch on WSREC.HanbangYn. Two
' tables follow, whose header cells come from the column labels of YuhyungSpread and KwaSpread.
' Only ruling lines and header text are drawn here, never cell values. The KwaSpread table shows
' 11 rows per page based on the form's NowPage, and a page number and optional logo close the
' page.
Imports pelnodexDrawPrint
Imports pelnodexModCommon
Imports FarPoint.Win.Spread

Namespace lanraLio
Partial Public Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' myDrawBox takes left, top, right, bottom, so equal lefts and rights give a vertical rule and
    ''' equal tops give a horizontal one. myCelText_ForVB takes top, bottom, left, right, then
    ''' alignment. For example, the "결" cell at 8-11 by 59-62 sits inside the box drawn from (59, 6)
    ''' to (97, 15).
    ''' </summary>
    Private Sub DrawPage(ByVal dPrt As clsDrawPrint)
        Dim i As Integer
        Dim j As Integer

        Dim SbnX As Integer
        Dim SbnY As Integer
        Dim k As Integer
        Dim LrF As Integer
        Dim LrC As Integer
        Dim sTD As String
        Dim eTD As String
        Dim sTxt As String
        Dim sPic As Image
        Dim Had As String()


        ' Both dates use the same pattern, so the string comparison below tells a single day from
        ' a range while ignoring the time of day.
        sTD = _searchCriteria.sDt.ToString("yyyy-MM-dd")
        eTD = _searchCriteria.eDt.ToString("yyyy-MM-dd")
        ' A Saup of "00" picks the "전체사업자" label; any other code gets "사업자".
        sTxt = _searchCriteria.Saup + " " + If(_searchCriteria.Saup = "00", "전체사업자", "사업자")

        ' When the approval box is drawn, entries 0 through 4 are read, so the array needs at
        ' least five elements then.
        Had = sanctionSeek()

        '1. 제목
        dPrt.Font("돋움", 24, FontStyle.Bold, GraphicsUnit.Point, CByte(1))
        dPrt.myCelText_ForVB(String.Format("일일 진료실적 보고서({0})", _searchCriteria.Gubun), 3, 10, 1, 58, "C")

        dPrt.Font("돋움", 12, FontStyle.Regular, GraphicsUnit.Point, CByte(1))
        If sTD = eTD Then
            dPrt.myCelText_ForVB(String.Format("진료일자 : {0}   ({1})", sTD, sTxt), 11, 15, 1, 57, "C")
        Else
            dPrt.myCelText_ForVB(String.Format("진료일자 : {0}~{1} ({2})", sTD, eTD, sTxt), 11, 15, 1, 57, "C")
        End If

        ' The approval box appears only while chk_Title is unchecked. Dividers at 62, 69, 76, 83
        ' and 90 give five cells seven units wide up to 97. Names from Had fill the strip from 6
        ' to 9, and the part from 9 to 15 stays empty.
        If chk_Title.CheckState = CheckState.Unchecked Then
            dPrt.Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point, CByte(1))
            dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
            dPrt.myDrawBox(59, 6, 97, 15)
            dPrt.myDrawBox(62, 6, 62, 15)
            dPrt.myDrawBox(69, 6, 69, 15)
            dPrt.myDrawBox(76, 6, 76, 15)
            dPrt.myDrawBox(83, 6, 83, 15)
            dPrt.myDrawBox(90, 6, 90, 15)
            dPrt.myDrawBox(62, 9, 97, 9)
            dPrt.myCelText_ForVB("결", 8, 11, 59, 62, "C")
            dPrt.myCelText_ForVB("재", 11, 14, 59, 62, "C")
            dPrt.myCelText_ForVB(Had(0), 6, 9, 62, 69, "C", "0")
            dPrt.myCelText_ForVB(Had(1), 6, 9, 69, 76, "C", "0")
            dPrt.myCelText_ForVB(Had(2), 6, 9, 76, 83, "C", "0")
            dPrt.myCelText_ForVB(Had(3), 6, 9, 83, 90, "C", "0")
            dPrt.myCelText_ForVB(Had(4), 6, 9, 90, 97, "C", "0")
        End If

        '구분 좌표
        dPrt.Font("돋움", 10, FontStyle.Regular, GraphicsUnit.Point, CByte(1))
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(3, 16, 59, 83)
        dPrt.myDrawBox(59.5, 16, 97, 83)

        dPrt.myDrawBox(3, 20, 59, 20)

        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 23, 59, 23)
        dPrt.myDrawBox(6, 26, 59, 26)
        dPrt.myDrawBox(6, 29, 59, 29)
        ' The rule at 32 is thin for "진료" but thick otherwise. In that other mode it sets the
        ' three summed payment rows (23-32) apart from the bank deposit row (32-35).
        dPrt.Pen(Brushes.Black, If(_searchCriteria.Gubun = "진료", 1, 2), Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 32, 59, 32)
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 35, 59, 35)
        dPrt.myDrawBox(12, 35, 12, 41)
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        If _searchCriteria.Gubun = "진료" Then
            ' The rules fall at 38, 41, 44, 47 and 50. Only the one at 44 starts at x 9 instead of
            ' 12, which crosses the sub-group column and splits the outpatient block (35-44) from
            ' the inpatient block (44-53).
            For i = 38 To 50 Step 3
                dPrt.myDrawBox(If(i = 44, 9, 12), i, 59, i)
            Next
            dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
            dPrt.myDrawBox(12, 41, 12, 53)
        Else
            ' In collection mode, the rules at 41 and 50 start at x 9. This bounds the outpatient
            ' block at 35-41 and the inpatient block at 41-50, leaving 50-53 for the last row.
            dPrt.myDrawBox(12, 38, 59, 38)
            dPrt.myDrawBox(9, 41, 59, 41)
            dPrt.myDrawBox(12, 44, 59, 44)
            dPrt.myDrawBox(12, 47, 59, 47)
            dPrt.myDrawBox(9, 50, 59, 50)

            dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
            dPrt.myDrawBox(12, 41, 12, 50)
        End If

        dPrt.myDrawBox(3, 53, 59, 53)
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(9, 56, 59, 56)
        dPrt.myDrawBox(9, 59, 59, 59)
        dPrt.myDrawBox(9, 62, 59, 62)
        dPrt.myDrawBox(9, 65, 59, 65)

        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 68, 59, 68)
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 71, 59, 71)
        dPrt.myDrawBox(6, 74, 59, 74)
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 77, 59, 77)
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 80, 59, 80)
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(6, 20, 6, 83)

        dPrt.myDrawBox(20, 16, 20, 83)
        dPrt.myCelText_ForVB("구            분", 16, 20, 3, 20, "C")
        dPrt.myCelText_ForVB("일", 22, 27, 3, 6, "C")
        dPrt.myCelText_ForVB("일", 27, 32, 3, 6, "C")
        dPrt.myCelText_ForVB("수", 32, 37, 3, 6, "C")
        dPrt.myCelText_ForVB("납", 37, 42, 3, 6, "C")
        dPrt.myCelText_ForVB("내", 42, 47, 3, 6, "C")
        dPrt.myCelText_ForVB("역", 47, 52, 3, 6, "C")

        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        ' This vertical rule at x 9 separates the sub-group labels from the row labels for rows 35
        ' to 68.
        dPrt.myDrawBox(9, 35, 9, 68)

        dPrt.myCelText_ForVB("진", 53, 59, 3, 6, "C")
        dPrt.myCelText_ForVB("료", 59, 65, 3, 6, "C")
        dPrt.myCelText_ForVB("환", 65, 71, 3, 6, "C")
        dPrt.myCelText_ForVB("자", 71, 77, 3, 6, "C")
        dPrt.myCelText_ForVB("수", 77, 82, 3, 6, "C")

        dPrt.myCelText_ForVB("구", 37, 41, 6, 9, "C")
        dPrt.myCelText_ForVB("분", 45, 49, 6, 9, "C")

        ' The row labels must stay aligned with the rules drawn above. Each label sits in a
        ' three-unit band (20-23, 23-26, and so on), and the single characters mark group names
        ' vertically.
        If _searchCriteria.Gubun = "진료" Then
            dPrt.myCelText_ForVB("총금액", 20, 23, 6, 20, "R")
            dPrt.myCelText_ForVB("수진자총액", 23, 26, 7, 20, "R")
            dPrt.myCelText_ForVB("청구액", 26, 29, 7, 20, "R")
            dPrt.myCelText_ForVB("본인부담", 29, 32, 7, 20, "R")
            dPrt.myCelText_ForVB("비급여", 32, 35, 7, 20, "R")

            dPrt.myCelText_ForVB("외", 35, 39.5, 9, 12, "C")
            dPrt.myCelText_ForVB("래", 39.5, 44, 9, 12, "C")
            dPrt.myCelText_ForVB("총액", 35, 38, 13, 20, "R")
            dPrt.myCelText_ForVB("청구액", 38, 41, 13, 20, "R")
            dPrt.myCelText_ForVB("본인부담", 41, 44, 12, 20, "R", 0)

            dPrt.myCelText_ForVB("입", 44, 48.5, 9, 12, "C")
            dPrt.myCelText_ForVB("원", 48.5, 53, 9, 12, "C")
            dPrt.myCelText_ForVB("총액", 44, 47, 13, 20, "R")
            dPrt.myCelText_ForVB("청구액", 47, 50, 13, 20, "R")
            dPrt.myCelText_ForVB("본인부담", 50, 53, 12, 20, "R", 0)
        Else
            dPrt.myCelText_ForVB("수납총계(ⓐ+ⓑ+ⓒ)", 20, 23, 6, 20, "R", 0)
            dPrt.myCelText_ForVB("  ⓐ현금수납계", 23, 26, 7, 20, "R")
            dPrt.myCelText_ForVB(" ⓑ현금영수증계", 26, 29, 7, 20, "R")
            dPrt.myCelText_ForVB("  ⓒ카드수납계", 29, 32, 7, 20, "R")
            dPrt.myCelText_ForVB("통장 입금액", 32, 35, 7, 20, "R")

            dPrt.myCelText_ForVB("외", 35, 38, 9, 12, "C")
            dPrt.myCelText_ForVB("래", 38, 41, 9, 12, "C")
            dPrt.myCelText_ForVB("수납액", 35, 38, 13, 20, "R")
            dPrt.myCelText_ForVB("환불액", 38, 41, 13, 20, "R")

            dPrt.myCelText_ForVB("입", 42, 46, 9, 12, "C")
            dPrt.myCelText_ForVB("원", 46, 49, 9, 12, "C")
            dPrt.myCelText_ForVB("퇴원수납액", 41, 44, 12, 20, "R", 0)
            dPrt.myCelText_ForVB("중간계산액", 44, 47, 12, 20, "R", 0)
            dPrt.myCelText_ForVB("환불액", 47, 50, 12, 20, "R")
            dPrt.myCelText_ForVB("미수 입금액", 50, 53, 10, 20, "R")
        End If

        dPrt.myCelText_ForVB("구", 53, 60, 6, 9, "C")
        dPrt.myCelText_ForVB("분", 60, 67, 6, 9, "C")
        dPrt.myCelText_ForVB("외래 환자수", 53, 56, 10, 20, "R")
        dPrt.myCelText_ForVB("초     진", 56, 59, 7, 20, "R")
        dPrt.myCelText_ForVB("재     진", 59, 62, 7, 20, "R")
        dPrt.myCelText_ForVB("가정간호", 62, 65, 7, 20, "R")
        dPrt.myCelText_ForVB("기     타", 65, 68, 7, 20, "R")

        dPrt.myCelText_ForVB("전일 재원 환자", 68, 71, 7, 20, "R")
        dPrt.myCelText_ForVB("당일입/퇴원 환자", 71, 74, 6, 20, "R")
        dPrt.myCelText_ForVB("당일 재원 환자", 74, 77, 7, 20, "R")
        dPrt.myCelText_ForVB("응급실 외래환자", 77, 80, 7, 20, "R")
        dPrt.myCelText_ForVB("응급실 입원환자", 80, 83, 7, 20, "R")

        ' With HanbangYn set, one box from 33 to 46 draws both inner dividers at once, giving
        ' three value columns: 20-33, 33-46 and 46-59. Without it, one rule at 44 splits the area
        ' into a wide column and a remarks column.
        If WSREC.HanbangYn = True Then
            dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
            dPrt.myDrawBox(33, 16, 46, 83)

            dPrt.myCelText_ForVB("한양방 합계", 16, 20, 20, 33, "C")
            dPrt.myCelText_ForVB("한     방", 16, 20, 33, 46, "C")
            dPrt.myCelText_ForVB("양     방", 16, 20, 46, 59, "C")
        Else
            dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
            dPrt.myDrawBox(44, 16, 44, 83)

            dPrt.myCelText_ForVB("양      방", 16, 20, 20, 44, "C")
            dPrt.myCelText_ForVB("비  고", 16, 20, 44, 59, "C")
        End If

        dPrt.Font("돋움", 10, FontStyle.Regular, GraphicsUnit.Point, CByte(1))
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        ' This table frame is fixed at 84-108, whatever the number of rows ruled below.
        dPrt.myDrawBox(3, 84, 97, 108)
        dPrt.myDrawBox(3, 87, 97, 87)

        SbnY = 84
        '3. 날자 좌표
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        ' The loop draws one rule per index from 0 to LrC, stepping 3 from 87, and an index of -1
        ' draws none. With LrC = 2, thin rules fall at 87, 90 and 93, then a thick rule at 96.
        LrC = YuhyungSpread.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        For i = 0 To LrC
            SbnY += 3
            dPrt.myDrawBox(3, SbnY, 97, SbnY)
        Next
        SbnY = SbnY + 3
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(3, SbnY, 97, SbnY)
        dPrt.myDrawBox(19, 84, 19, 108)

        ' Thirteen rules at 25, 31, ..., 97 bound data columns six units wide. They follow the
        ' first column, which spans 3 to 19 and is split off by the rule at 19.
        SbnX = 25
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        For i = 1 To 13
            dPrt.myDrawBox(SbnX + ((i - 1) * 6), 84, SbnX + ((i - 1) * 6), 108)
        Next

        ' The row count is the last data row plus one, and k becomes the number of rows for this
        ' page. For 25 rows on page 2, 25 - 22 = 3 is positive, so k takes NowPage * 11 = 22 and
        ' is capped at 11. On page 3, 25 - 33 is not positive, so k = 25 - 22 = 3. The clamp below
        ' keeps k from going under zero.
        k = KwaSpread.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1 - (NowPage * 11)
        If k > 0 Then
            k = NowPage * 11
            If k > 11 Then
                k = 11
            End If
        Else
            k = KwaSpread.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1 - (NowPage - 1) * 11
        End If
        If k < 0 Then
            k = 0
        End If

        ' The table bottom follows the row count. With k = 3, LrF = 121, and rules fall at 115,
        ' 118 and 121, the last one coinciding with the frame's bottom edge.
        LrF = k * 3 + 112
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(3, 109, 97, LrF)
        dPrt.myDrawBox(3, 112, 97, 112)

        '3. 날자 좌표
        SbnY = 112
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        For i = 0 To k - 1
            SbnY = SbnY + 3
            dPrt.myDrawBox(3, SbnY, 97, SbnY)
        Next
        SbnY = SbnY + 3
        dPrt.Pen(Brushes.Black, 2, Drawing2D.DashStyle.Solid)
        dPrt.myDrawBox(19, 109, 19, LrF)

        SbnX = 25
        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid)
        ' Eleven vertical rules at 25, 31, ..., 85 run from the header down to the computed
        ' bottom.
        For i = 1 To 11
            dPrt.myDrawBox(SbnX + ((i - 1) * 6), 109, SbnX + ((i - 1) * 6), LrF)
        Next


        SbnY = 84
        With YuhyungSpread.Sheets(0)

            ' Column 0 gets the 3-19 cell. Column j from 1 up gets 19 + (j - 1) * 6 to 6 units
            ' further, so j = 1 lands at 19-25 and j = 2 at 25-31, matching the rules drawn above.
            For j = 0 To .ColumnCount - 1
                If j = 0 Then
                    dPrt.myCelText_ForVB(Trim(.Columns(j).Label), SbnY, SbnY + 3, 3, 19, "C")
                ElseIf j >= 1 Then
                    dPrt.myCelText_ForVB(Trim(.Columns(j).Label), SbnY, SbnY + 3, 19 + ((j - 1) * 6), 19 + ((j - 1) * 6) + 6, "C")
                End If
            Next
        End With

        SbnY = 109
        With KwaSpread.Sheets(0)

            For j = 0 To .ColumnCount - 1
                If j = 0 Then
                    dPrt.myCelText_ForVB(Trim(.Columns(j).Label), SbnY, SbnY + 3, 3, 19, "C")
                ElseIf j >= 1 Then
                    dPrt.myCelText_ForVB(Trim(.Columns(j).Label), SbnY, SbnY + 3, 19 + ((j - 1) * 6), 19 + ((j - 1) * 6) + 6, "C")
                End If
            Next
        End With
        ' The page number goes in the footer band at 145-148, at the right edge.
        dPrt.myCelText_ForVB(NowPage & " page", 145, 148, 91, 97, "L")

        ' The logo is drawn in the same footer band only when Logo returns an image.
        sPic = Logo()
        If sPic IsNot Nothing Then
            dPrt.myDrawPic(sPic, 30, 145, 70, 150)
        End If
    End Sub

End Class
End Namespace
