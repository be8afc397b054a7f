' Builds a per-department revenue summary grid. kwamokDisplay resets the department sheet and sums
' tk_allchongkumak from the TONGKUM table, grouped by department code and insurance-type code. It
' folds each group into one record per display department, plus a grand-total record.
' fiscalKwamokSeek turns a raw department code into a display number, kwamokIndexSeek finds or
' appends the record for that number, kwamokRecordAdd adds the amount to an insurance bucket and
' to the record's total, and kwamokSpreadSheetDisplay writes each record into row number minus
' one. WSREC.HanLocalYn picks either the 12-row oriental-medicine layout or the 31-row general
' layout, and the row labels and the code mapping must both follow the same choice.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.ViewPreferences
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexCalculateStructure.modStructure
Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' 과목 SEEK
    ''' </summary>
    Private Function fiscalKwamokSeek(Kwamok As String, Optional ByRef kwamokName As String = "") As Integer
        ' Maps a department code to the display number that decides the grid row (row = number -
        ' 1) and returns the label through kwamokName. In the oriental-medicine layout, codes 80
        ' to 88 map to 1 to 10 out of code order; for example, 81 gives 4 and 82 gives 2. Any
        ' other code, blank included, falls to 11.
        If WSREC.HanLocalYn Then
            Select Case Trim(Kwamok)
                Case "80"
                    kwamokName = "1.  한방 내과"
                    fiscalKwamokSeek = 1
                Case "81"
                    kwamokName = "4.  한방 부인과"
                    fiscalKwamokSeek = 4
                Case "82"
                    kwamokName = "2.  한방 소아과"
                    fiscalKwamokSeek = 2
                Case "83"
                    kwamokName = "5.  한방 안이비인후과"
                    fiscalKwamokSeek = 5
                Case "84"
                    kwamokName = "3.  한방 신경정신과"
                    fiscalKwamokSeek = 3
                Case "85"
                    kwamokName = "6.  침구과"
                    fiscalKwamokSeek = 6
                Case "86"
                    kwamokName = "8.  한방재활의학과"
                    fiscalKwamokSeek = 8
                Case "87"
                    kwamokName = "9.  사상체질과"
                    fiscalKwamokSeek = 9
                Case "88"
                    kwamokName = "10. 한방 응급실"
                    fiscalKwamokSeek = 10
                Case Else
                    kwamokName = "11. 기타 진료과"
                    fiscalKwamokSeek = 11
            End Select
        Else
            ' In the general layout the numbers also differ from code order (09 gives 20, 11 gives
            ' 19), so the mapping, not the code itself, decides where an amount lands. Unmatched
            ' codes go to 29, and number 30 is not produced here.
            Select Case Trim(Kwamok)
                Case "01"
                    kwamokName = "1.  내과"
                    fiscalKwamokSeek = 1
                Case "02"
                    kwamokName = "2.  신경과"
                    fiscalKwamokSeek = 2
                Case "03"
                    kwamokName = "3.  정신과"
                    fiscalKwamokSeek = 3
                Case "04"
                    kwamokName = "4.  외과"
                    fiscalKwamokSeek = 4
                Case "05"
                    kwamokName = "5.  정형외과"
                    fiscalKwamokSeek = 5
                Case "06"
                    kwamokName = "6.  신경외과"
                    fiscalKwamokSeek = 6
                Case "07"
                    kwamokName = "7.  흉부외과"
                    fiscalKwamokSeek = 7
                Case "08"
                    kwamokName = "8.  성형외과"
                    fiscalKwamokSeek = 8
                Case "09"
                    kwamokName = "20. 마취통증의학과"
                    fiscalKwamokSeek = 20
                Case "10"
                    kwamokName = "9.  산부인과"
                    fiscalKwamokSeek = 9
                Case "11"
                    kwamokName = "19. 소아청소년과"
                    fiscalKwamokSeek = 19
                Case "12"
                    kwamokName = "10. 안과"
                    fiscalKwamokSeek = 10
                Case "13"
                    kwamokName = "11. 이비인후과"
                    fiscalKwamokSeek = 11
                Case "14"
                    kwamokName = "12. 피부과"
                    fiscalKwamokSeek = 12
                Case "15"
                    kwamokName = "13. 비뇨기과"
                    fiscalKwamokSeek = 13
                Case "16"
                    kwamokName = "23. 영상의학과"
                    fiscalKwamokSeek = 23
                Case "17"
                    kwamokName = "21. 방사선종양학과"
                    fiscalKwamokSeek = 21
                Case "18"
                    kwamokName = "22. 병리과"
                    fiscalKwamokSeek = 22
                Case "19"
                    kwamokName = "14. 진단검사의학과"
                    fiscalKwamokSeek = 14
                Case "20"
                    kwamokName = "15. 결핵과"
                    fiscalKwamokSeek = 15
                Case "21"
                    kwamokName = "16. 재활의학과"
                    fiscalKwamokSeek = 16
                Case "22"
                    kwamokName = "18. 핵의학과"
                    fiscalKwamokSeek = 18
                Case "23"
                    kwamokName = "17. 가정의학과"
                    fiscalKwamokSeek = 17
                Case "24"
                    kwamokName = "25. 응급의학과"
                    fiscalKwamokSeek = 25
                Case "25"
                    kwamokName = "26. 산업의학과"
                    fiscalKwamokSeek = 26
                Case "26"
                    kwamokName = "24. 예방의학과"
                    fiscalKwamokSeek = 24
                ' These ranges compare strings, not numbers, so any code that sorts between 49 and
                ' 61 as text, such as 52, gives 28. The 80 to 88 range folds every
                ' oriental-medicine code into the single row 27.
                Case "49" To "61"
                    kwamokName = "28. 치과"
                    fiscalKwamokSeek = 28
                Case "80" To "88"
                    kwamokName = "27. 한방과"
                    fiscalKwamokSeek = 27
                Case Else
                    kwamokName = "29. 기타진료과"
                    fiscalKwamokSeek = 29
            End Select
        End If
    End Function
    ''' <summary>
    ''' 과목 스프레드 설정
    ''' </summary>
    Private Sub kwamokSrpeadSetting()
        '데이터 표시
        With sprKwamok.Sheets(0)
            ' The last row of each layout (the 12th or the 31st) is kept for the grand total that
            ' kwamokSpreadSheetDisplay writes when isTotal is set.
            .RowCount = If(WSREC.HanLocalYn, 12, 31)

            ' Row i must carry the label numbered i+1 so it matches the numbers fiscalKwamokSeek
            ' returns, because amounts are placed by number and never matched against label text.
            If WSREC.HanLocalYn Then
                CellX(sprKwamok.Sheets(0), 0, "진료과").Value = "1.  한방 내과"
                CellX(sprKwamok.Sheets(0), 1, "진료과").Value = "2.  한방 소아과"
                CellX(sprKwamok.Sheets(0), 2, "진료과").Value = "3.  한방 신경정신과"
                CellX(sprKwamok.Sheets(0), 3, "진료과").Value = "4.  한방 부인과"
                CellX(sprKwamok.Sheets(0), 4, "진료과").Value = "5.  한방 안이비인후과"
                CellX(sprKwamok.Sheets(0), 5, "진료과").Value = "6.  한방 침구과"
                CellX(sprKwamok.Sheets(0), 6, "진료과").Value = "7.  한방 피부과"
                CellX(sprKwamok.Sheets(0), 7, "진료과").Value = "8.  한방 재활의학과"
                CellX(sprKwamok.Sheets(0), 8, "진료과").Value = "9.  사상체질과"
                CellX(sprKwamok.Sheets(0), 9, "진료과").Value = "10. 한방 응급실"
                CellX(sprKwamok.Sheets(0), 10, "진료과").Value = "11. 기타 진료과"
                CellX(sprKwamok.Sheets(0), 11, "진료과").Value = "         한방병원 계"

            Else
                CellX(sprKwamok.Sheets(0), 0, "진료과").Value = "1.  내과"
                CellX(sprKwamok.Sheets(0), 1, "진료과").Value = "2.  신경과"
                CellX(sprKwamok.Sheets(0), 2, "진료과").Value = "3.  정신과"
                CellX(sprKwamok.Sheets(0), 3, "진료과").Value = "4.  외과"
                CellX(sprKwamok.Sheets(0), 4, "진료과").Value = "5.  정형외과"
                CellX(sprKwamok.Sheets(0), 5, "진료과").Value = "6.  신경외과"
                CellX(sprKwamok.Sheets(0), 6, "진료과").Value = "7.  흉부외과"
                CellX(sprKwamok.Sheets(0), 7, "진료과").Value = "8.  성형외과"
                CellX(sprKwamok.Sheets(0), 8, "진료과").Value = "9.  산부인과"
                CellX(sprKwamok.Sheets(0), 9, "진료과").Value = "10. 안과"
                CellX(sprKwamok.Sheets(0), 10, "진료과").Value = "11. 이비인후과"
                CellX(sprKwamok.Sheets(0), 11, "진료과").Value = "12. 피부과"
                CellX(sprKwamok.Sheets(0), 12, "진료과").Value = "13. 비뇨기과"
                CellX(sprKwamok.Sheets(0), 13, "진료과").Value = "14. 진단검사의학과"
                CellX(sprKwamok.Sheets(0), 14, "진료과").Value = "15. 결핵과"
                CellX(sprKwamok.Sheets(0), 15, "진료과").Value = "16. 재활의학과"
                CellX(sprKwamok.Sheets(0), 16, "진료과").Value = "17. 가정의학과"
                CellX(sprKwamok.Sheets(0), 17, "진료과").Value = "18. 핵의학"
                CellX(sprKwamok.Sheets(0), 18, "진료과").Value = "19. 소아청소년과"
                CellX(sprKwamok.Sheets(0), 19, "진료과").Value = "20. 마취통증의학과"
                CellX(sprKwamok.Sheets(0), 20, "진료과").Value = "21. 방사선종양학과"
                CellX(sprKwamok.Sheets(0), 21, "진료과").Value = "22. 병리과"
                CellX(sprKwamok.Sheets(0), 22, "진료과").Value = "23. 영상의학과"
                CellX(sprKwamok.Sheets(0), 23, "진료과").Value = "24. 예방의학과"
                CellX(sprKwamok.Sheets(0), 24, "진료과").Value = "25. 응급의학과"
                CellX(sprKwamok.Sheets(0), 25, "진료과").Value = "26. 산업의학과"
                CellX(sprKwamok.Sheets(0), 26, "진료과").Value = "27. 한방과"
                CellX(sprKwamok.Sheets(0), 27, "진료과").Value = "28. 치과"
                CellX(sprKwamok.Sheets(0), 28, "진료과").Value = "29. 기타진료과"
                CellX(sprKwamok.Sheets(0), 29, "진료과").Value = "30. 청구차액"
                CellX(sprKwamok.Sheets(0), 30, "진료과").Value = "         일반병원 계"
            End If
        End With
    End Sub
    ''' <summary>
    ''' 과목 표시
    ''' </summary>
    Private Sub kwamokDisplay()
        '과목별 건수 RECORD
        Dim kwaR() As statKwamokRecord
        Dim sql As String
        Dim myDt As DataTable
        Dim r As Integer = 0
        Dim cnt As Integer
        Dim allR As statKwamokRecord = New statKwamokRecord
        Dim Kwamok As String
        Dim Yuhyung As String
        Dim allChongKumak As Double

        ' Drops every row before re-labelling, so no amounts from an earlier run survive into this
        ' one.
        With sprKwamok.Sheets(0)
            If (.RowCount > 0) Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        kwamokSrpeadSetting()

        ' Summing per department and insurance type lets the loop below add whole groups instead
        ' of single rows. Several codes can still share one display department, so records are
        ' merged again after mapping.
        sql = " SELECT tk_kwamok, tk_yuhyung, SUM(tk_allchongkumak) AS allchongkumak "
        sql = sql & " FROM " & TONGKUMTable & " "
        sql = sql & " GROUP BY tk_kwamok, tk_yuhyung "
        sql = sql & " ORDER BY tk_kwamok ASC, tk_yuhyung ASC "

        myDt = My_SELECT(myCon, sql, "test")

        ' With no data, the labels set above stay on screen with empty amounts and the total row
        ' is not written.
        If myDt.Rows.Count < 1 Then
            myDt = Nothing
            Exit Sub
        End If

        ' Element 0 is a placeholder and real records start at index 1, so UBound equals the
        ' number of display departments found.
        Erase kwaR
        ReDim Preserve kwaR(0 To 0)

        ' The list sheet is emptied as well, so it does not show rows left from another view while
        ' this summary is built.
        With sprList.Sheets(0)

            If (.RowCount > 0) Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        ' allR collects every amount regardless of department and becomes the total row.
        allR.Initialize()

        For Each dr As DataRow In myDt.Rows
            Kwamok = Trim(dr!tk_kwamok & "")
            Yuhyung = Trim(dr!tk_yuhyung & "")
            allChongKumak = CDbl(dr!allchongKumak)

            ' Each amount goes both to its department record and to the grand total, so per column
            ' the total row matches the sum of the department rows.
            Call kwamokRecordSetting(kwaR, Kwamok, Yuhyung, allChongKumak)
            allR = kwamokRecordAdd(allR, Yuhyung, allChongKumak)

            ' Lets the form handle its messages once per row, so it keeps painting while a long
            ' result is processed.
            Application.DoEvents()
        Next

        myDt.Dispose()
        myDt = Nothing

        cnt = UBound(kwaR)

        ' Reports an empty result when no department record was created.
        If cnt < 1 Then
            Call Msg("과목별 조회 내역이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Records sit in first-seen order, but each one is placed by its own number, so the order
        ' of this loop does not change the layout.
        For r = 1 To UBound(kwaR)
            Call kwamokSpreadSheetDisplay(kwaR(r))
        Next

        ' The grand total is drawn last, into the reserved bottom row.
        Call kwamokSpreadSheetDisplay(allR, True)

    End Sub
    ''' <summary>
    ''' 과목표시용 배열내 INDEX 찾기 및 Return, 없으면 추가
    ''' </summary>
    Private Function kwamokIndexSeek(ByRef kwaR() As statKwamokRecord, sKwamok As Integer, kwamokName As String) As Integer
        Dim cnt As Integer

        cnt = UBound(kwaR)

        ' Linear search that skips the placeholder. A hit returns the existing slot, so amounts
        ' from codes that share a display number (for example 52 and 55, both 28) pile into one
        ' record.
        For r As Integer = 1 To cnt
            If kwaR(r).sKwamok = sKwamok Then
                kwamokIndexSeek = r
                Exit Function
            End If
        Next

        cnt = cnt + 1

        ' Grows the array by one and keeps earlier records; the caller sees the larger array
        ' because kwaR is ByRef. The new slot is initialised before its number and name are set,
        ' and its index is returned.
        ReDim Preserve kwaR(0 To cnt)

        With kwaR(cnt)

            .Initialize()
            .sKwamok = sKwamok
            .kwamokName = kwamokName

        End With

        kwamokIndexSeek = cnt
    End Function
    Private Sub kwamokRecordSetting(ByRef kwaR() As statKwamokRecord, Kwamok As String, Yuhyung As String, allChongKumak As Double)
        Dim f As Integer
        Dim kwamokName As String = ""
        Dim kwamokIndex As Integer

        ' The display number, not the raw code, is the key for finding the record, so all codes in
        ' one display department share a record.
        f = fiscalKwamokSeek(Kwamok, kwamokName)
        kwamokIndex = kwamokIndexSeek(kwaR, f, kwamokName)
        kwaR(kwamokIndex) = kwamokRecordAdd(kwaR(kwamokIndex), Yuhyung, allChongKumak)
    End Sub
    Private Function kwamokRecordAdd(okwaR As statKwamokRecord, Yuhyung As String, allChongKumak As Double) As statKwamokRecord

        Dim bohumIndex As Integer

        ' Insurance-type codes 04, 05, 06, 07 and 08 each pick their own bucket. Anything else,
        ' blank included, goes to 기타.
        Select Case Trim(Yuhyung)
            Case "04"
                bohumIndex = BOHUMYU.건강보험
            Case "05"
                bohumIndex = BOHUMYU.의료급여
            Case "07"
                bohumIndex = BOHUMYU.자동차보험
            Case "08"
                bohumIndex = BOHUMYU.산재보험
            Case "06"
                bohumIndex = BOHUMYU.일반
            Case Else
                bohumIndex = BOHUMYU.기타
        End Select

        ' Example: type 07 with 1,000 adds 1,000 to 자동차보험 and 1,000 to 합계, so 합계 keeps pace with
        ' the sum of the six buckets.
        okwaR.yuKumak(bohumIndex) += allChongKumak

        '합계 금액 추가
        okwaR.yuKumak(BOHUMYU.합계) += allChongKumak

        ' The updated record is returned, and callers store the result back (kwaR(kwamokIndex) =
        ' ..., allR = ...) instead of relying on changes to the argument.
        Return okwaR
    End Function
    ''' <summary>
    ''' 과목별 건수 스프레드 표시
    ''' </summary>
    Private Sub kwamokSpreadSheetDisplay(okwaR As statKwamokRecord, Optional isTotal As Boolean = False)
        Dim mainRow As Integer = 0
        Dim baebun As Integer = 0
        Dim ipwon As Integer = 0
        Dim rowIndex As Integer = 0
        Dim cIndex As Integer = 0

        With sprKwamok.Sheets(0)

            ' The total record has no department number of its own, so it goes to the fixed bottom
            ' row of the current layout.
            If isTotal Then
                '맨 아래줄
                rowIndex = If(WSREC.HanLocalYn, 11, 30)
            Else
                ' Display number N goes to row N-1; for example, 정형외과 (number 5) goes to row 4.
                ' The "#,###" format shows 1234567 as 1,234,567 and shows zero as empty text.
                rowIndex = okwaR.sKwamok - 1
            End If

            '건강보험 [1]
            CellX(sprKwamok.Sheets(0), rowIndex, "건강보험").Value = Format(okwaR.yuKumak(BOHUMYU.건강보험), "#,###")

            '의료급여 [2]
            CellX(sprKwamok.Sheets(0), rowIndex, "의료급여").Value = Format(okwaR.yuKumak(BOHUMYU.의료급여), "#,###")

            '자동차보험 [3]
            CellX(sprKwamok.Sheets(0), rowIndex, "자동차보험").Value = Format(okwaR.yuKumak(BOHUMYU.자동차보험), "#,###")

            '산재보험 [4]
            CellX(sprKwamok.Sheets(0), rowIndex, "산재보험").Value = Format(okwaR.yuKumak(BOHUMYU.산재보험), "#,###")

            '일반 [5]
            CellX(sprKwamok.Sheets(0), rowIndex, "일반").Value = Format(okwaR.yuKumak(BOHUMYU.일반), "#,###")

            '기타 [6]
            CellX(sprKwamok.Sheets(0), rowIndex, "기타").Value = Format(okwaR.yuKumak(BOHUMYU.기타), "#,###")

            '계 [7]
            CellX(sprKwamok.Sheets(0), rowIndex, "합계").Value = Format(okwaR.yuKumak(BOHUMYU.합계), "#,###")

            If isTotal Then
                ' Shades the whole total row, across every column, to set it apart from the
                ' department rows.
                .Cells(rowIndex, 0, rowIndex, .ColumnCount - 1).BackColor = Color.LightBlue
            End If
        End With

    End Sub

End Class
End Namespace
