' Fills the statistics grids on this form with billing totals. jinryoSpreadDisplay clones the
' first sheet once per display record and writes seven fixed row blocks of per-type amounts into
' each copy. listDisplay queries a summary table grouped by chart, type and admission date, and
' writes each group as a two-row entry followed by a highlighted grand-total pair. A Boolean flag
' switches between a 16-category layout and a 9-category one, which changes the columns written
' and, in the list, the target sheet. SelectedRecord.Jinchal filters and picks sheets, with "00"
' meaning no filter.
Imports ConvenientLib
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure.clsCalStruc

Namespace lanraLio
Partial Public Class frmTongJN
    Inherits OfficeForm

    ''' <summary>
    ''' Sheet i shows record i, so sdR and the sheets must stay index-aligned. Sheet 0 must already
    ''' exist as the template that the other sheets are copied from.
    ''' </summary>
    Private Sub jinryoSpreadDisplay(ByVal sdR() As statDisplayRecord, ByVal sprObj As FpSpread, ByVal tHanbang As Boolean)
        Dim nCount As Integer = 0

        ' UBound gives the last index, so a three-element array yields 2: two copies are made
        ' (sheets 1 and 2) and three sheets are filled.
        nCount = UBound(sdR)

        With sprObj
            For i As Integer = 1 To nCount
                ' Every copy is taken from sheet 0 before any sheet is filled, so all of them
                ' start from the same blank layout.
                If i > 0 Then spreadSheetCopy(sprObj, 0, i, sdR(i).sheetName)
            Next
        End With

        For i As Integer = 0 To nCount
            jinryoSpreadSheetDisplay(sprObj.Sheets(i), sdR(i), tHanbang)
        Next

        ' With a specific code selected, the first sheet whose name begins with those two
        ' characters becomes active. With "00", or with no matching name, the active sheet is left
        ' unchanged.
        If SelectedRecord.Jinchal <> "00" Then
            With sprObj
                For i As Integer = 0 To .Sheets.Count - 1
                    If Mid(.Sheets(i).SheetName, 1, 2) = SelectedRecord.Jinchal Then .ActiveSheetIndex = i : Exit For
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes one record into a sheet laid out as seven blocks of three rows, one per type, plus a
    ''' count row at 22. spreadDisplay receives a main amount and a second amount for each cell.
    ''' </summary>
    Private Sub jinryoSpreadSheetDisplay(ByRef sV As SheetView, ByVal osdR As statDisplayRecord, ByVal tHanbang As Boolean)
        Dim nRow As Integer = 0
        Dim nCol As Integer = 0
        Dim nMok As Integer = 0
        Dim nLimit As Integer = 0

        ' The 9-category layout only has room for categories 1 to 9, so the rest of SubRecords is
        ' ignored in that mode.
        nLimit = 16
        If tHanbang = True Then nLimit = 9

        With sV
            For i As Integer = 1 To 7
                ' Type 1 starts at row 0 and type 7 at row 18, so the blocks never overlap and row
                ' 22 stays free for the counts.
                nRow = (i - 1) * 3
                For j As Integer = 1 To nLimit
                    ' Category j goes to column j. Its main figure is Kumak1 + Kumak2 + allKumak,
                    ' and bigupKumak is passed alongside it.
                    spreadDisplay(sV, nRow, j, osdR.YuhyungTotals(i).SubRecords(j).Kumak1 + osdR.YuhyungTotals(i).SubRecords(j).Kumak2 + osdR.YuhyungTotals(i).SubRecords(j).allKumak, osdR.YuhyungTotals(i).SubRecords(j).bigupKumak)
                Next
                spreadDisplay(sV, nRow, .Columns("가산금").Index, osdR.YuhyungTotals(i).gasanKumak, 0)
                ' all100Kumak is added into both the total and the patient-share figures, and
                ' bigupKumak is passed as the second amount.
                spreadDisplay(sV, nRow, .Columns("총금액").Index, osdR.YuhyungTotals(i).chongKumak + osdR.YuhyungTotals(i).all100Kumak, osdR.YuhyungTotals(i).bigupKumak)
                spreadDisplay(sV, nRow, .Columns("본인부담").Index, osdR.YuhyungTotals(i).bonKumak + osdR.YuhyungTotals(i).all100Kumak, osdR.YuhyungTotals(i).bigupKumak)
                spreadDisplay(sV, nRow, .Columns("청구액").Index, osdR.YuhyungTotals(i).chungKumak, 0)
                spreadDisplay(sV, nRow, .Columns("장애인의료").Index, osdR.YuhyungTotals(i).jangKumak, 0)
                spreadDisplay(sV, nRow, .Columns("지원금액").Index, osdR.YuhyungTotals(i).jiwonKumak, 0)
                spreadDisplay(sV, nRow, .Columns("100/100").Index, osdR.YuhyungTotals(i).all100Kumak, 0)
                ' These six columns exist only in the 16-category layout, so writing them in the
                ' 9-category mode could fail the name lookup.
                If tHanbang = False Then
                    spreadDisplay(sV, nRow, .Columns("상한차액").Index, osdR.YuhyungTotals(i).drugMargin, 0)
                    spreadDisplay(sV, nRow, .Columns("수진자총액").Index, osdR.YuhyungTotals(i).schongKumak, 0)
                    spreadDisplay(sV, nRow, .Columns("100미만총액").Index, osdR.YuhyungTotals(i).pchongKumak, 0)
                    spreadDisplay(sV, nRow, .Columns("100미만본인부담액").Index, osdR.YuhyungTotals(i).pbonKumak, 0)
                    spreadDisplay(sV, nRow, .Columns("100미만청구액").Index, osdR.YuhyungTotals(i).pchungKumak, 0)
                    spreadDisplay(sV, nRow, .Columns("100미만보훈청구액").Index, osdR.YuhyungTotals(i).pbchungKumak, 0)
                End If
            Next
            ' The count row takes its columns from the type order: type 7's count goes under 명칭,
            ' and types 1 to 6 go under the next six headers. "#,###" leaves zero counts blank and
            ' shows 1234 as "1,234".
            .Cells(22, .Columns("명칭").Index).Text = Format(osdR.YuhyungTotals(7).Gunsu, "#,###")
            .Cells(22, .Columns("진찰료").Index).Text = Format(osdR.YuhyungTotals(1).Gunsu, "#,###")
            .Cells(22, .Columns("입원료").Index).Text = Format(osdR.YuhyungTotals(2).Gunsu, "#,###")
            .Cells(22, .Columns("투약료").Index).Text = Format(osdR.YuhyungTotals(3).Gunsu, "#,###")
            ' Types 4 to 6 are placed under different column names in each layout, so the lookup
            ' must match the active layout.
            If tHanbang = True Then
                .Cells(22, .Columns("시술료").Index).Text = Format(osdR.YuhyungTotals(4).Gunsu, "#,###")
                .Cells(22, .Columns("검사료").Index).Text = Format(osdR.YuhyungTotals(5).Gunsu, "#,###")
                .Cells(22, .Columns("물리요법").Index).Text = Format(osdR.YuhyungTotals(6).Gunsu, "#,###")
            Else
                .Cells(22, .Columns("주사료").Index).Text = Format(osdR.YuhyungTotals(4).Gunsu, "#,###")
                .Cells(22, .Columns("마취료").Index).Text = Format(osdR.YuhyungTotals(5).Gunsu, "#,###")
                .Cells(22, .Columns("이학요법").Index).Text = Format(osdR.YuhyungTotals(6).Gunsu, "#,###")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds one list sheet from the database, where sheet 1 is used in the 9-category mode and
    ''' sheet 0 otherwise. The sheet is cleared first, so an empty result leaves it blank.
    ''' </summary>
    Private Sub listDisplay(ByVal tHanbang As Boolean)
        Dim dt As DataTable
        Dim sSql As String
        Dim tstatR As statTotalRecord = Nothing
        Dim ntstatR As statTotalRecord = Nothing
        Dim nTotal As Integer = 0
        Dim nRow As Integer = 0
        Dim nSheet As Integer = 0

        If tHanbang Then nSheet = 1
        With sprList.Sheets(nSheet)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        sSql = ""
        ' For each of the 16 categories, four amount columns are summed under aliases kumak1_NN to
        ' kumak4_NN, where NN is the two-digit category number. The loop below relies on that
        ' naming.
        sSql += " SELECT tk_chart, tk_yuhyung, tk_suname, tk_ibymd, "
        sSql += " SUM(tk_out_kumak1) AS kumak1_01, SUM(tk_out_kumak2) AS kumak2_01, SUM(tk_out_kumak3) AS kumak3_01, SUM(tk_out_kumak4) AS kumak4_01, "
        sSql += " SUM(tk_in_kumak1) AS kumak1_02, SUM(tk_in_kumak2) AS kumak2_02, SUM(tk_in_kumak3) AS kumak3_02, SUM(tk_in_kumak4) AS kumak4_02, "
        sSql += " SUM(tk_med_kumak1) AS kumak1_03, SUM(tk_med_kumak2) AS kumak2_03, SUM(tk_med_kumak3) AS kumak3_03, SUM(tk_med_kumak4) AS kumak4_03, "
        sSql += " SUM(tk_inj_kumak1) AS kumak1_04, SUM(tk_inj_kumak2) AS kumak2_04, SUM(tk_inj_kumak3) AS kumak3_04, SUM(tk_inj_kumak4) AS kumak4_04, "
        sSql += " SUM(tk_an_kumak1) AS kumak1_05, SUM(tk_an_kumak2) AS kumak2_05, SUM(tk_an_kumak3) AS kumak3_05, SUM(tk_an_kumak4) AS kumak4_05, "
        sSql += " SUM(tk_pt_kumak1) AS kumak1_06, SUM(tk_pt_kumak2) AS kumak2_06, SUM(tk_pt_kumak3) AS kumak3_06, SUM(tk_pt_kumak4) AS kumak4_06, "
        sSql += " SUM(tk_np_kumak1) AS kumak1_07, SUM(tk_np_kumak2) AS kumak2_07, SUM(tk_np_kumak3) AS kumak3_07, SUM(tk_np_kumak4) AS kumak4_07, "
        sSql += " SUM(tk_op_kumak1) AS kumak1_08, SUM(tk_op_kumak2) AS kumak2_08, SUM(tk_op_kumak3) AS kumak3_08, SUM(tk_op_kumak4) AS kumak4_08, "
        sSql += " SUM(tk_lab_kumak1) AS kumak1_09, SUM(tk_lab_kumak2) AS kumak2_09, SUM(tk_lab_kumak3) AS kumak3_09, SUM(tk_lab_kumak4) AS kumak4_09, "
        sSql += " SUM(tk_xray_kumak1) AS kumak1_10, SUM(tk_xray_kumak2) AS kumak2_10, SUM(tk_xray_kumak3) AS kumak3_10, SUM(tk_xray_kumak4) AS kumak4_10, "
        sSql += " SUM(tk_ct_kumak1) AS kumak1_11, SUM(tk_ct_kumak2) AS kumak2_11, SUM(tk_ct_kumak3) AS kumak3_11, SUM(tk_ct_kumak4) AS kumak4_11, "
        sSql += " SUM(tk_mri_kumak1) AS kumak1_12, SUM(tk_mri_kumak2) AS kumak2_12, SUM(tk_mri_kumak3) AS kumak3_12, SUM(tk_mri_kumak4) AS kumak4_12, "
        sSql += " SUM(tk_vac_kumak1) AS kumak1_13, SUM(tk_vac_kumak2) AS kumak2_13, SUM(tk_vac_kumak3) AS kumak3_13, SUM(tk_vac_kumak4) AS kumak4_13, "
        sSql += " SUM(tk_ldl_kumak1) AS kumak1_14, SUM(tk_ldl_kumak2) AS kumak2_14, SUM(tk_ldl_kumak3) AS kumak3_14, SUM(tk_ldl_kumak4) AS kumak4_14, "
        sSql += " SUM(tk_diet_kumak1) AS kumak1_15, SUM(tk_diet_kumak2) AS kumak2_15, SUM(tk_diet_kumak3) AS kumak3_15, SUM(tk_diet_kumak4) AS kumak4_15, "
        sSql += " SUM(tk_etc_kumak1) AS kumak1_16, SUM(tk_etc_kumak2) AS kumak2_16, SUM(tk_etc_kumak3) AS kumak3_16, SUM(tk_etc_kumak4) AS kumak4_16, "
        sSql += " SUM(tk_gasankumak) AS gasankumak, SUM(tk_chongkumak) AS chongkumak, SUM(tk_bonkumak) AS bonkumak, SUM(tk_chungkumak) AS chungkumak, "
        sSql += " SUM(tk_jangkumak) AS jangkumak, SUM(tk_jiwonkumak) AS jiwonkumak, SUM(tk_bigupkumak) AS bigupkumak, SUM(tk_all100kumak) AS all100kumak, "
        sSql += " SUM(tk_drugmargin) AS drugmargin, SUM(tk_schongkumak) AS schongkumak, SUM(tk_pchongkumak) AS pchongkumak, SUM(tk_pbonkumak) AS pbonkumak, "
        sSql += " SUM(tk_pchungkumak) AS pchungkumak, SUM(tk_pbchungkumak) AS pbchungkumak, SUM(tk_gunsu) AS gunsu, SUM(tk_gunsus) AS gunsus "
        sSql += " FROM " & TONGKUMTable & " "
        ' The filter value has backslashes doubled and single quotes doubled before being placed
        ' inside the quoted literal.
        If Trim(SelectedRecord.Jinchal) <> "00" Then sSql += " WHERE tk_jinchal = '" & Replace(Replace(SelectedRecord.Jinchal, "\", "\\"), "'", "''") & "' "
        ' Grouping by chart, type and admission date gives one list entry per combination. The
        ' ORDER BY fixes the display order.
        sSql += " GROUP BY tk_chart, tk_yuhyung, tk_ibymd "
        sSql += " ORDER BY tk_chart ASC, tk_yuhyung ASC, tk_ibymd ASC "

        dt = My_SELECT(myCon, sSql, "test")
        ' No rows means nothing to draw, and the sheet has already been emptied above.
        If dt.Rows.Count < 1 Then dt = Nothing : Exit Sub

        With sprList.Sheets(nSheet)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        ' ntstatR gathers the grand total across every group and is drawn last with the total
        ' styling.
        ntstatR.Initialize()
        ' Row is shared ByRef with listSpreadSheetDisplay, which advances it by two per entry.
        ' Starting at -1 puts the first entry on rows 0 and 1.
        Dim Row As Integer = -1
        For Each drTemp As DataRow In dt.Rows
            ' DoEvents keeps the form responsive while a large result is being drawn.
            System.Windows.Forms.Application.DoEvents()

            ' tstatR is reset for every group so that its += accumulations only hold that row's
            ' values.
            tstatR.Initialize()
            tstatR.Chart = Trim(drTemp("tk_chart") & "")
            tstatR.Yuhyung = Trim(drTemp("tk_yuhyung") & "")
            tstatR.Suname = Trim(drTemp("tk_suname") & "")
            tstatR.Ibymd = Trim(drTemp("tk_ibymd") & "")
            For i As Integer = 1 To 16
                ' The four amount columns of each category collapse into SubRecords(i).Kumak1. For
                ' i = 3 this adds kumak1_03 + kumak2_03 + kumak3_03 + kumak4_03.
                tstatR.SubRecords(i).Kumak1 += drTemp("kumak1_" & Format(i, "00")) + drTemp("kumak2_" & Format(i, "00")) + drTemp("kumak3_" & Format(i, "00")) + drTemp("kumak4_" & Format(i, "00"))
            Next
            tstatR.gasanKumak += drTemp("gasanKumak")
            tstatR.chongKumak += drTemp("ChongKumak")
            tstatR.bonKumak += drTemp("BonKumak")
            tstatR.chungKumak += drTemp("ChungKumak")
            tstatR.jangKumak += drTemp("JangKumak")
            tstatR.jiwonKumak += drTemp("JiwonKumak")
            tstatR.bigupKumak += drTemp("Bigupkumak")
            tstatR.all100Kumak += drTemp("all100kumak")
            tstatR.drugMargin += drTemp("drugmargin")
            tstatR.schongKumak += drTemp("schongkumak")
            tstatR.pchongKumak += drTemp("pchongkumak")
            tstatR.pbonKumak += drTemp("pbonkumak")
            tstatR.pchungKumak += drTemp("pchungkumak")
            tstatR.pbchungKumak += drTemp("pbchungkumak")
            ' The unfiltered main sheet takes its count from gunsus. Filtered views and the other
            ' sheet use gunsu.
            If SelectedRecord.Jinchal = "00" And nSheet = 0 Then
                tstatR.Gunsu += drTemp("Gunsus")
            Else
                tstatR.Gunsu += drTemp("Gunsu")
            End If
            ' statRecordJoin returns the summed record, so its result must be assigned back to
            ' keep the running total.
            ntstatR = statRecordJoin(ntstatR, tstatR)
            listSpreadSheetDisplay(nSheet, Row, tstatR, tHanbang, False)
        Next
        dt = Nothing

        ' The total entry is passed isTotal = True, so both of its rows are coloured.
        listSpreadSheetDisplay(nSheet, Row, ntstatR, tHanbang, True)
    End Sub

    ''' <summary>
    ''' Adds each amount, the category sums and both counts from statR into tstatR and returns it.
    ''' Text fields such as Chart and Suname are not combined.
    ''' </summary>
    Private Function statRecordJoin(ByVal tstatR As statTotalRecord, ByVal statR As statTotalRecord) As statTotalRecord
        For i As Integer = 1 To 16
            tstatR.SubRecords(i).Kumak1 += statR.SubRecords(i).Kumak1
        Next
        tstatR.gasanKumak += statR.gasanKumak
        tstatR.chongKumak += statR.chongKumak
        tstatR.bonKumak += statR.bonKumak
        tstatR.chungKumak += statR.chungKumak
        tstatR.jangKumak += statR.jangKumak
        tstatR.jiwonKumak += statR.jiwonKumak
        tstatR.bigupKumak += statR.bigupKumak
        tstatR.all100Kumak += statR.all100Kumak
        tstatR.allChongKumak += statR.allChongKumak
        tstatR.drugMargin += statR.drugMargin
        tstatR.schongKumak += statR.schongKumak
        tstatR.pchongKumak += statR.pchongKumak
        tstatR.pbonKumak += statR.pbonKumak
        tstatR.pchungKumak += statR.pchungKumak
        tstatR.pbchungKumak += statR.pbchungKumak
        tstatR.Gunsu += statR.Gunsu
        tstatR.Gunsus += statR.Gunsus
        Return tstatR
    End Function

    ''' <summary>
    ''' Appends one two-row entry at Row + 1 and leaves Row on the entry's second row, ready for the
    ''' next call.
    ''' </summary>
    Private Sub listSpreadSheetDisplay(ByVal nSheet As Integer, ByRef Row As Integer, ByVal ostatR As statTotalRecord, Optional ByVal tHanbang As Boolean = False, Optional ByVal isTotal As Boolean = False)
        Dim nCol As Integer = 0
        Dim nRow As Integer = 0
        Dim nMok As Integer = 0
        Dim nLimit As Integer = 0

        nLimit = 16
        If tHanbang = True Then nLimit = 9

        With sprList.Sheets(nSheet)
            ' Two rows are added before any cell is written, so the indexes Row and Row + 1 always
            ' exist.
            .RowCount += 2
            Row += 1
            .Cells(Row, .Columns("차트번호").Index).Text = ostatR.Chart
            .Cells(Row, .Columns("유형").Index).Text = ostatR.Yuhyung
            .Cells(Row, .Columns("수진자명").Index).Text = ostatR.Suname
            If Trim(ostatR.Ibymd) <> "" Then
                ' The stored value is turned into a number and split by the mask, so 12345678
                ' displays as "1234-56-78". A blank value leaves the cell empty.
                .Cells(Row, .Columns("입원일자").Index).Text = Format(myVal(ostatR.Ibymd), "0000-00-00")
            End If
            .Cells(Row, .Columns("건수").Index).Text = Format$(ostatR.Gunsu, "#,###")
            .Cells(Row, .Columns("진찰료").Index).Text = Format$(ostatR.chongKumak, "#,###")
            ' On the first row, the summary amounts are written in a fixed order into the cells
            ' looked up by these category names. This cell holds bonKumak plus all100Kumak.
            .Cells(Row, .Columns("입원료").Index).Text = Format$(ostatR.bonKumak + ostatR.all100Kumak, "#,###")
            .Cells(Row, .Columns("투약료").Index).Text = Format$(ostatR.chungKumak, "#,###")
            If tHanbang = True Then
                .Cells(Row, .Columns("시술료").Index).Text = Format$(ostatR.jangKumak, "#,###")
                .Cells(Row, .Columns("검사료").Index).Text = Format$(ostatR.jiwonKumak, "#,###")
                .Cells(Row, .Columns("물리요법").Index).Text = Format$(ostatR.bigupKumak, "#,###")
                .Cells(Row, .Columns("한방요법").Index).Text = Format$(ostatR.all100Kumak, "#,###")
            Else
                .Cells(Row, .Columns("주사료").Index).Text = Format$(ostatR.jangKumak, "#,###")
                .Cells(Row, .Columns("마취료").Index).Text = Format$(ostatR.jiwonKumak, "#,###")
                .Cells(Row, .Columns("이학요법").Index).Text = Format$(ostatR.bigupKumak, "#,###")
                .Cells(Row, .Columns("정신요법").Index).Text = Format$(ostatR.drugMargin, "#,###")
                .Cells(Row, .Columns("처치수술").Index).Text = Format$(ostatR.schongKumak, "#,###")
                .Cells(Row, .Columns("검사료").Index).Text = Format$(ostatR.all100Kumak, "#,###")
                .Cells(Row, .Columns("방사선료").Index).Text = Format$(ostatR.pchongKumak, "#,###")
                .Cells(Row, .Columns("CT료").Index).Text = Format$(ostatR.pbonKumak, "#,###")
                .Cells(Row, .Columns("MRI료").Index).Text = Format$(ostatR.pchungKumak, "#,###")
                .Cells(Row, .Columns("예방접종").Index).Text = Format$(ostatR.pbchungKumak, "#,###")
            End If
            ' The colour covers every column of the row, from 0 to ColumnCount - 1.
            If isTotal = True Then .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.LightBlue
            Row += 1
            For i As Integer = 1 To nLimit
                ' Category i goes to column i + 4. With 16 categories that fills columns 5 to 20,
                ' and with 9 it fills columns 5 to 13.
                nCol = i + 4
                .Cells(Row, nCol).Text = Format$(ostatR.SubRecords(i).Kumak1, "#,###")
            Next
            ' The three trailing amounts start right after the last category column: column 21 in
            ' the 16-category layout and column 14 in the 9-category one.
            nCol = 21
            If tHanbang = True Then nCol = 14
            .Cells(Row, nCol).Text = Format$(ostatR.achongKumak, "#,###")
            .Cells(Row, nCol + 1).Text = Format$(ostatR.bchongKumak, "#,###")
            .Cells(Row, nCol + 2).Text = Format$(ostatR.gasanKumak, "#,###")
            If isTotal = True Then .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.LightBlue
        End With
    End Sub
End Class
End Namespace
