' Reads sums of payment amounts from the TONGKUM table, grouped by jinchal and yuhyung, and shows
' them as a spreadsheet report. sunapDisplay folds the query rows into a statDisplayRecord array:
' element 0 is the grand total and each later element is one jinchal. sunapSpreadDisplay then
' clones sheet 0 of sprSunap once per jinchal through spreadSheetCopy. It fills every sheet
' through sunapSpreadSheetDisplay, which writes each amount with spreadDisplay. Sheet ji is paired
' with record ji, so the control must start with only the template sheet for the two to line up.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Math
Imports pelnodexCalculateStructure
Imports pelnodexModels
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds, fills and displays the record array in one pass over the query result, which arrives
    ''' already sorted by jinchal.
    ''' </summary>
    Private Sub sunapDisplay()

        '보험자별 통합징수 내역 출력
        Dim sdR() As statDisplayRecord, ki As Integer

        Dim SelectQuery As String
        Dim dTable As DataTable
        Dim PreJinchal As String = "", CurJinchal As String

        ' Each result row is one jinchal and yuhyung pair with every amount summed, so the loop
        ' below only has to spread the rows into slots.
        SelectQuery = " SELECT tk_jinchal, tk_yuhyung, SUM(tk_chongkumak) AS chongkumak, SUM(tk_bonkumak) AS bonkumak, SUM(tk_chungkumak) AS chungkumak, SUM(tk_jangkumak) AS jangkumak, "
        SelectQuery += " SUM(tk_jiwonkumak) AS jiwonkumak, SUM(tk_all100kumak ) AS all100kumak, SUM(tk_bigupkumak) AS bigupkumak, SUM(tk_drugmargin) AS drugmargin, SUM(tk_schongkumak) AS schongkumak, "
        SelectQuery += " SUM(tk_bokumak) AS bokumak, SUM(tk_midkumak) AS midkumak, SUM(tk_cardkumak) AS cardkumak, SUM(tk_cashyongkumak) AS cashyongkumak, SUM(tk_cashkumak) AS cashkumak, "
        SelectQuery += " SUM(tk_dckumak) AS dckumak, SUM(tk_gunsu) AS gunsu "

        SelectQuery += " FROM " & TONGKUMTable & " "
        ' A code of "00" means every jinchal; any other code filters to one. Backslashes and
        ' quotes are doubled so the value cannot end the string literal.
        If Trim(SelectedRecord.Jinchal) <> "00" Then SelectQuery += " WHERE tk_jinchal = '" & Replace(Replace(SelectedRecord.Jinchal, "\", "\\"), "'", "''") & "' "

        SelectQuery += " GROUP BY tk_jinchal, tk_yuhyung "
        SelectQuery += " ORDER BY tk_jinchal ASC, tk_yuhyung ASC "


        dTable = My_SELECT(myCon, SelectQuery, "test")
        ' With no rows only the empty grand total is displayed, so the sheet does not keep the
        ' previous figures.
        If dTable.Rows.Count < 1 Then
            dTable = Nothing
            ReDim sdR(0)
            sdR(0).Initialize()
            sunapSpreadDisplay(sdR)

        Else
            ' ReDim Preserve on a Nothing array creates a fresh one-element array, and element 0
            ' becomes the grand-total record.
            sdR = CType(Nothing, statDisplayRecord())
            ReDim Preserve sdR(0)
            sdR(0).Initialize()


            ' ki indexes the current jinchal record; it starts at 0 so that the first jinchal
            ' becomes element 1.
            ki = 0
            For Each sRow As DataRow In dTable.Rows
                System.Windows.Forms.Application.DoEvents()

                CurJinchal = Trim(sRow("tk_jinchal") & "")

                ' A new record opens whenever the trimmed code changes. This groups rows correctly
                ' only because the ORDER BY puts each jinchal's rows next to each other.
                If Trim(PreJinchal) <> Trim(CurJinchal) Then
                    ki += 1
                    ReDim Preserve sdR(ki)   ' 0~ki
                    sdR(ki).Initialize()

                    With sdR(ki)
                        .Jinchal = CurJinchal
                        .jinchalName = jinchalNameSeek(.Jinchal, SelectedRecord.Eymd)
                        ' The sheet name starts with the jinchal code, and sunapSpreadDisplay
                        ' later matches its first two characters to choose the active sheet.
                        .sheetName = .Jinchal & "_" & .jinchalName
                        PreJinchal = Trim(CurJinchal)
                    End With

                End If


                Dim Yuhyung = Trim(sRow("tk_yuhyung") & "")
                Dim ji2 As Integer
                ' Maps the yuhyung code to a slot from 1 to 6. Slot 7 is the all-types total, and
                ' slot 0 is never filled here.
                Select Case Trim(Yuhyung)
                    Case "04"                           '차상위
                        ji2 = 1
                    Case "05"                           '의료급여
                        ji2 = 2
                    Case "06"                           '자동차보험
                        ji2 = 3
                    Case "07"                           '산재보험
                        ji2 = 4
                    Case "08"                           '업무상재해
                        ji2 = 5
                    Case "09"                           '시설보험
                        ji2 = 6

                    ' Any code not listed, including blank, shares slot 3 with "06".
                    Case Else                           '건강보험
                        ji2 = 3
                End Select

                ' Each row is added four times: to its slot and to slot 7 of its own jinchal
                ' record, then to the same two slots of the grand total. For example, rows
                ' (01,"05",1000), (01,"07",500) and (02,"05",200) give sdR(1) slots 2/4/7 =
                ' 1000/500/1500, sdR(2) slots 2/7 = 200/200, and sdR(0) slots 2/4/7 =
                ' 1200/500/1700.
                With sdR(ki).YuhyungTotals(ji2)
                    .Yuhyung = Yuhyung
                    .chongKumak += sRow("ChongKumak")

                    .bonKumak += sRow("BonKumak")
                    .chungKumak += sRow("ChungKumak")
                    .jangKumak += sRow("JangKumak")
                    .jiwonKumak += sRow("JiwonKumak")

                    '더한금액에서 빼는것이 환자부담금
                    .bigupKumak += sRow("Bigupkumak")
                    .all100Kumak += sRow("all100kumak")

                    .drugMargin += sRow("drugmargin")

                    .schongKumak += sRow("schongkumak")

                    .boKumak += sRow("BoKumak")

                    .midKumak += sRow("MidKumak")
                    .cardKumak += sRow("CardKumak")
                    .cashYongKumak += sRow("CashyongKumak")
                    .cashKumak += sRow("CashKumak")
                    .dcKumak += sRow("DcKumak")
                    .Gunsu += sRow("Gunsu")
                End With

                '공통으로 한번 더 작업 2020-06-28
                With sdR(ki).YuhyungTotals(7)
                    .Yuhyung = Yuhyung
                    .chongKumak += sRow("ChongKumak")
                    .bonKumak += sRow("BonKumak")
                    .chungKumak += sRow("ChungKumak")
                    .jangKumak += sRow("JangKumak")
                    .jiwonKumak += sRow("JiwonKumak")
                    '더한금액에서 빼는것이 환자부담금
                    .bigupKumak += sRow("Bigupkumak")
                    .all100Kumak += sRow("all100kumak")
                    .drugMargin += sRow("drugmargin")
                    .schongKumak += sRow("schongkumak")
                    .boKumak += sRow("BoKumak")
                    .midKumak += sRow("MidKumak")
                    .cardKumak += sRow("CardKumak")
                    .cashYongKumak += sRow("CashyongKumak")
                    .cashKumak += sRow("CashKumak")
                    .dcKumak += sRow("DcKumak")
                    .Gunsu += sRow("Gunsu")
                End With

                '총계 넣기
                With sdR(0).YuhyungTotals(ji2)
                    ' Yuhyung is overwritten on every row, so a shared slot keeps the code of the
                    ' last row added to it.
                    .Yuhyung = Yuhyung
                    .chongKumak += sRow("ChongKumak")
                    .bonKumak += sRow("BonKumak")
                    .chungKumak += sRow("ChungKumak")
                    .jangKumak += sRow("JangKumak")
                    .jiwonKumak += sRow("JiwonKumak")
                    '더한금액에서 빼는것이 환자부담금
                    .bigupKumak += sRow("Bigupkumak")
                    .all100Kumak += sRow("all100kumak")
                    .drugMargin += sRow("drugmargin")
                    .schongKumak += sRow("schongkumak")
                    .boKumak += sRow("BoKumak")
                    .midKumak += sRow("MidKumak")
                    .cardKumak += sRow("CardKumak")
                    .cashYongKumak += sRow("CashyongKumak")
                    .cashKumak += sRow("CashKumak")
                    .dcKumak += sRow("DcKumak")
                    .Gunsu += sRow("Gunsu")
                End With

                '총계에 공통 넣기
                With sdR(0).YuhyungTotals(7)
                    .Yuhyung = Yuhyung
                    .chongKumak += sRow("ChongKumak")
                    .bonKumak += sRow("BonKumak")
                    .chungKumak += sRow("ChungKumak")
                    .jangKumak += sRow("JangKumak")
                    .jiwonKumak += sRow("JiwonKumak")
                    '더한금액에서 빼는것이 환자부담금
                    .bigupKumak += sRow("Bigupkumak")
                    .all100Kumak += sRow("all100kumak")

                    .drugMargin += sRow("drugmargin")

                    .schongKumak += sRow("schongkumak")

                    .boKumak += sRow("BoKumak")

                    .midKumak += sRow("MidKumak")
                    .cardKumak += sRow("CardKumak")
                    .cashYongKumak += sRow("CashyongKumak")
                    .cashKumak += sRow("CashKumak")
                    .dcKumak += sRow("DcKumak")
                    .Gunsu += sRow("Gunsu")
                End With

            Next sRow

            dTable = Nothing

            ' The array now holds ki+1 records, one per distinct jinchal plus the grand total.
            sunapSpreadDisplay(sdR)

        End If


    End Sub
    ''' <summary>
    ''' Appends a deep copy of the given sheet under a new name. The copy always goes to the end of
    ''' the collection, so its index is the sheet count before the call.
    ''' </summary>
    Private Sub spreadSheetCopy(ByRef sprObj As FpSpread, oldSheet As Integer, newSheet As Integer, newSheetName As String)
        Dim newSV As New SheetView

        newSV = CType(sprObj.Sheets(oldSheet).Clone(), SheetView)
        newSV.SheetName = newSheetName
        With sprObj
            .Sheets.Add(newSV)
        End With

    End Sub
    ''' <summary>
    ''' The copies are made before any sheet is filled, so each one inherits the blank layout of
    ''' sheet 0 and not the grand-total figures.
    ''' </summary>
    Private Sub sunapSpreadDisplay(ByVal sdR() As statDisplayRecord)
        Dim jiMax, ji As Integer
        jiMax = 0

        jiMax = UBound(sdR)

        With sprSunap
            ' With jiMax = 2, sheet 0 is copied twice, giving sheets 1 and 2 for records 1 and 2.
            For ji = 1 To jiMax Step +1
                If ji > 0 Then
                    spreadSheetCopy(sprSunap, 0, ji, sdR(ji).sheetName)
                End If
            Next
        End With

        ' Sheet 0 receives the grand total, and every later sheet receives its jinchal record.
        For ji = 0 To jiMax
            sunapSpreadSheetDisplay(sprSunap.Sheets(ji), sdR(ji))

        Next

        ' When one jinchal was requested, the sheet whose name begins with that code is made
        ' active; otherwise the grand-total sheet stays active.
        If SelectedRecord.Jinchal <> "00" Then
            With sprSunap
                Dim sheetCount = .Sheets.Count
                For j = 0 To sheetCount - 1
                    If Mid(.Sheets(j).SheetName, 1, 2) = SelectedRecord.Jinchal Then
                        .ActiveSheetIndex = j
                        Exit For
                    End If
                Next
            End With

        End If

    End Sub
    ''' <summary>
    ''' Writes three stacked cells in one column: the base amount, the additional amount, and their
    ''' sum.
    ''' </summary>
    Private Sub spreadDisplay(ByRef sV As SheetView, ByVal Row As Integer, ByVal Col As Integer, ByVal gKumak As Double, ByVal bKumak As Double)
        Dim tKumak As Double

        tKumak = gKumak + bKumak

        With sV

            ' "#,###" groups thousands and rounds away decimals. It has no zero placeholder, so a
            ' zero shows as an empty cell; for example, 1500 and 200 appear as "1,500", "200" and
            ' "1,700".
            .Cells(Row, Col).Text = Format(gKumak, "#,###")
            .Cells(Row + 1, Col).Text = Format(bKumak, "#,###")
            .Cells(Row + 2, Col).Text = Format(tKumak, "#,###")

        End With

    End Sub
    ''' <summary>
    ''' Columns are looked up by name, so renaming a header in the sheet template breaks these
    ''' lookups.
    ''' </summary>
    Private Sub sunapSpreadSheetDisplay(ByRef sV As SheetView, ByVal osdR As statDisplayRecord)
        Dim Row As Integer = 0, ti As Integer = 0

        With sV

            For ti = 1 To 4 + 3
                ' Each of the seven slots takes a block of three rows: slot 1 uses rows 0–2, slot
                ' 2 uses rows 3–5, and slot 7 (all types) uses rows 18–20.
                Row = (ti - 1) * 3

                ' Only these two columns add the non-covered amount as the second row. The others
                ' pass 0, so their second row is blank and their third row repeats the first.
                spreadDisplay(sV, Row, .Columns("총금액").Index, osdR.YuhyungTotals(ti).chongKumak, osdR.YuhyungTotals(ti).bigupKumak)
                spreadDisplay(sV, Row, .Columns("본인부담").Index, osdR.YuhyungTotals(ti).bonKumak, osdR.YuhyungTotals(ti).bigupKumak)

                spreadDisplay(sV, Row, .Columns("청구액").Index, osdR.YuhyungTotals(ti).chungKumak, 0)

                spreadDisplay(sV, Row, .Columns("장애인의료비").Index, osdR.YuhyungTotals(ti).jangKumak, 0)
                spreadDisplay(sV, Row, .Columns("지원금").Index, osdR.YuhyungTotals(ti).jiwonKumak, 0)
                spreadDisplay(sV, Row, .Columns("약제차액").Index, osdR.YuhyungTotals(ti).drugMargin, 0)
                spreadDisplay(sV, Row, .Columns("100/100").Index, osdR.YuhyungTotals(ti).all100Kumak, 0)

                spreadDisplay(sV, Row, .Columns("수진자총액").Index, osdR.YuhyungTotals(ti).schongKumak, 0)

                spreadDisplay(sV, Row, .Columns("보증금").Index, osdR.YuhyungTotals(ti).boKumak, 0)

                spreadDisplay(sV, Row, .Columns("중간수납").Index, osdR.YuhyungTotals(ti).midKumak, 0)
                spreadDisplay(sV, Row, .Columns("카드수납").Index, osdR.YuhyungTotals(ti).cardKumak, 0)
                spreadDisplay(sV, Row, .Columns("현금영수증").Index, osdR.YuhyungTotals(ti).cashYongKumak, 0)
                spreadDisplay(sV, Row, .Columns("현금수납").Index, osdR.YuhyungTotals(ti).cashKumak, 0)
                spreadDisplay(sV, Row, .Columns("할인금액").Index, osdR.YuhyungTotals(ti).dcKumak, 0)

            Next

            ' Row 22 holds case counts across one row: the name column gets the all-types count,
            ' and slots 1 to 6 go into the next six columns in order.
            .Cells(22, .Columns("명칭").Index).Text = Format(osdR.YuhyungTotals(7).Gunsu, "#,###")
            .Cells(22, .Columns("총금액").Index).Text = Format(osdR.YuhyungTotals(1).Gunsu, "#,###")
            .Cells(22, .Columns("본인부담").Index).Text = Format(osdR.YuhyungTotals(2).Gunsu, "#,###")
            .Cells(22, .Columns("청구액").Index).Text = Format(osdR.YuhyungTotals(3).Gunsu, "#,###")
            .Cells(22, .Columns("장애인의료비").Index).Text = Format(osdR.YuhyungTotals(4).Gunsu, "#,###")
            .Cells(22, .Columns("지원금").Index).Text = Format(osdR.YuhyungTotals(5).Gunsu, "#,###")
            .Cells(22, .Columns("약제차액").Index).Text = Format(osdR.YuhyungTotals(6).Gunsu, "#,###")

        End With

    End Sub


End Class
End Namespace
