' Fills the second sheet of sprList with aggregated rows from one of three SQL queries, chosen by
' optPCode, optHCode or the remaining option, and ends the list with a light-green totals row.
' ListDisplay joins tcTable with clTable, so each aggregate is split per chart, yuhyung, name and
' jumin, and it shows a masked form of the decrypted jumin. DataDisplay aggregates tcTable alone
' and also rebuilds CList with one CSAmodel per row. Both read chkJy, which adds tc_yulaek to the
' select, grouping and ordering and fills the 율/액 column. Both disable controls through
' TongChkEnabled(False) first and advance cBar as a percentage while rows are written.
Option Strict Off
Option Explicit On

Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Windows.Forms
Imports ConvenientLib
Imports cspModCommon
Imports cspControls

Namespace lanraLio
Partial Public Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Per-person listing with the same three query modes as DataDisplay, except that each
    ''' aggregate row carries csa_chart, csa_yuhyung, csa_suname and the decrypted jumin, and code
    ''' and name cells are blanked when a row repeats the previous row's key.
    ''' </summary>
    Private Sub ListDisplay()
        Dim tmpAdapter As New DataTable()
        Dim sMsg As String
        Dim RowCnt As Long, i As Long = 0
        ' SangB holds the key of the last row whose code and name cells were written; it starts
        ' empty, so the first row writes them unless its own key is blank.
        Dim SangB As String = "", SangP As String = ""

        Dim TotToyeo As Double = 0
        Dim TotDanga As Double = 0
        Dim TotKeum As Double = 0

        Dim sCode As String, sTcode As String = ""
        Dim sTPre As String = ""
        Call TongChkEnabled(False)

        ' Both methods write to sheet index 1, which is made active and emptied with its row count
        ' reset to zero before the query runs; an empty result therefore leaves a blank sheet with
        ' no totals row.
        sprList.ActiveSheetIndex = 1
        Dim Sp As FarPoint.Win.Spread.SheetView = sprList.Sheets(1)
        With Sp
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount - 1, .ColumnCount - 1, True)
            .RowCount = 0
        End With

        ' In this mode col5 is tc_danga, so column 5 is headed "단 가"; the other two modes put
        ' COUNT(DISTINCT tc_weibgu, tc_chart) there and head it "인원수".
        If optPCode.Checked = True Then
            sprList.Sheets(1).Columns(5).Label = "단 가"
            sMsg = ""
            ' tc rows are matched to csa rows on saup, weibgu, chart and yuhyung; Decryptsql
            ' supplies the col10 expression for csa_jumin, and csa_enctype is fetched so
            ' DecryptValue can use it later. Grouping on tc_hcode and csa_jumin gives one output
            ' row per item per person.
            sMsg = "" & vbLf & _
                   "SELECT tc_yscode AS col1, tc_ycode AS col2, tc_myung AS col3, IFNULL(SUM(tc_toyeo),0) AS col4, tc_danga AS col5, IFNULL(SUM(tc_kumak1 + tc_kumak2), 0) AS col6" & vbLf & _
                   "     , csa_chart AS col7, csa_yuhyung AS col8, csa_suname AS col9, " & Decryptsql("csa_jumin", "col10") & ", csa_enctype " & If(chkJy.Checked = True, ", tc_yulaek ", "") & vbLf & _
                   "FROM " & tcTable & ", " & clTable & " " & vbLf & _
                   "WHERE tc_saup = csa_saup " & vbLf & _
                   "  AND tc_weibgu = csa_weibgu " & vbLf & _
                   "  AND tc_chart = csa_chart " & vbLf & _
                   "  AND tc_yuhyung = csa_yuhyung " & vbLf & _
                   "GROUP BY tc_yscode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", tc_ycode, tc_myung, tc_danga, tc_hcode, csa_chart, csa_yuhyung, csa_suname, csa_jumin " & vbLf & _
                   "ORDER BY csa_chart, csa_yuhyung, csa_suname, csa_jumin, tc_yscode, tc_ycode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", tc_myung, tc_danga, tc_hcode "
        Else
            ' Header-code mode names each tc_hcode from the kt row whose first two code characters
            ' equal tc_hcode and whose characters 3–4 are '00'; for example, a kt_code starting
            ' "AB00" names hcode "AB".
            If optHCode.Checked = True Then
                Dim kselRtn1 As String = Public_Main.com_saup.SelectedValue
                ' The name table depends on the selected business: if the WKSREC entry indexed by
                ' com_saup's SelectedValue has kSetup11 = "Y", the query reads DBDir.hkt,
                ' otherwise DBDir.kt. SelectedValue must convert to an integer for CInt.
                If WKSREC(CInt(kselRtn1)).kSetup11 <> "Y" Then sTPre = WSREC.DBDir & ".kt" Else sTPre = WSREC.DBDir & ".hkt"
                sprList.Sheets(1).Columns(5).Label = "인원수"
                sMsg = ""
                sMsg = "" & vbLf & _
                       "SELECT tc_hcode AS col1, tc_hcode AS col2, kt_myung AS col3, IFNULL( SUM(tc_toyeo), 0) AS col4, COUNT(DISTINCT tc_weibgu, tc_chart) AS col5" & vbLf & _
                       "     , IFNULL(SUM(tc_kumak1 + tc_kumak2), 0) AS col6, csa_chart AS col7, csa_yuhyung AS col8, csa_suname AS col9, " & Decryptsql("csa_jumin", "col10") & ", csa_enctype " & If(chkJy.Checked = True, ", tc_yulaek ", "") & vbLf & _
                       "FROM " & tcTable & ", " & clTable & ", " & sTPre & vbLf & _
                       "WHERE tc_saup = csa_saup " & vbLf & _
                       "  AND tc_weibgu = csa_weibgu " & vbLf & _
                       "  AND tc_chart = csa_chart " & vbLf & _
                       "  AND tc_yuhyung = csa_yuhyung " & vbLf & _
                       "  AND LEFT(kt_code, 2) = tc_hcode " & vbLf & _
                       "  AND MID(kt_code, 3, 2) = '00' " & vbLf & _
                       "GROUP BY tc_hcode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", kt_myung, csa_chart, csa_yuhyung, csa_suname, csa_jumin " & vbLf & _
                       "ORDER BY csa_chart, csa_yuhyung, csa_suname, csa_jumin, tc_yscode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", tc_ycode, tc_myung, tc_danga, tc_hcode "
            Else
                ' Remaining mode: kt_code characters 3–4 must equal tc_mcode, so names come from
                ' sub-code rows rather than '00' rows, and col2 carries tc_mcode.
                Dim kselRtn2 As String = Public_Main.com_saup.SelectedValue
                If WKSREC(CInt(kselRtn2)).kSetup11 <> "Y" Then sTPre = WSREC.DBDir & ".kt" Else sTPre = WSREC.DBDir & ".hkt"
                sprList.Sheets(1).Columns(5).Label = "인원수"
                sMsg = ""
                sMsg = "" & vbLf & _
                       "SELECT tc_hcode AS col1, tc_mcode AS col2, kt_myung AS col3, IFNULL( SUM(tc_toyeo), 0) AS col4, COUNT(DISTINCT tc_weibgu, tc_chart) AS col5" & vbLf & _
                       "     , IFNULL(SUM(tc_kumak1 + tc_kumak2), 0) AS col6, csa_chart AS col7, csa_yuhyung AS col8, csa_suname AS col9, " & Decryptsql("csa_jumin", "col10") & ", csa_enctype " & If(chkJy.Checked = True, ", tc_yulaek ", "") & vbLf & _
                       "FROM " & tcTable & ", " & clTable & ", " & sTPre & vbLf & _
                       "WHERE tc_saup = csa_saup " & vbLf & _
                       "  AND tc_weibgu = csa_weibgu " & vbLf & _
                       "  AND tc_chart = csa_chart " & vbLf & _
                       "  AND tc_yuhyung = csa_yuhyung " & vbLf & _
                       "  AND LEFT(kt_code, 2) = tc_hcode " & vbLf & _
                       "  AND MID(kt_code, 3, 2) = tc_mcode " & vbLf & _
                       "GROUP BY tc_hcode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", kt_myung, csa_chart, csa_yuhyung, csa_suname, csa_jumin " & vbLf & _
                       "ORDER BY csa_chart, csa_yuhyung, csa_suname, csa_jumin, tc_yscode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", tc_ycode, tc_myung, tc_danga, tc_hcode "
            End If
        End If

        ' Result columns are read back by their aliases col1–col10, csa_enctype and tc_yulaek.
        ' DataRow name lookup falls back to a case-insensitive match, so "Col1" finds "col1".
        tmpAdapter = My_SELECT(myCon, sMsg, "test")

        If tmpAdapter.Rows.Count > 0 Then
            ' One extra row is reserved for the totals row, written after the loop at index i,
            ' which by then equals the data row count; for example, 3 rows give RowCnt 4 and
            ' totals on row 3.
            RowCnt = tmpAdapter.Rows.Count + 1
            sprList.Sheets(1).RowCount = RowCnt

            For Each row As DataRow In tmpAdapter.Rows
                ' DoEvents lets the form repaint cBar and handle input between rows.
                Application.DoEvents()
                With sprList.Sheets(1)
                    ' The key is chart number + Col1 + Col2, plus tc_yulaek when chkJy is checked.
                    ' It is compared only with the previous written key, so 율/액, 코드, 전산코드 and
                    ' 약수가명칭 are filled only where it changes; keys "100AB", "100AB", "101AB" fill
                    ' those cells on rows 0 and 2.
                    sCode = Trim(row("col7") & "") & Trim(row("Col1") & "") & Trim(row("Col2") & "") & If(chkJy.Checked = True, Trim(row("tc_yulaek") & ""), "")
                    If Trim(SangB) <> Trim(sCode) Then
                        If chkJy.Checked = True Then
                            ' A tc_yulaek of "0" shows as 정액; any other value, including empty,
                            ' shows as 정율.
                            .Cells(i, .Columns.get("율/액").Index).Value = If(Trim(row("tc_yulaek") & "") = "0", "정액", "정율")
                        End If
                        .Cells(i, .Columns.get("코드").Index).Value = Trim(row("Col1") & "")
                        .Cells(i, .Columns.get("전산코드").Index).Value = Trim(row("Col2") & "")
                        .Cells(i, .Columns.get("약수가명칭").Index).Value = Trim(row("Col3") & "")
                        SangB = Trim(sCode)
                    End If
                    .Cells(i, .Columns.get("투여량").Index).Value = Format(Val(row("Col4")), "#,##0.00##")
                    .Cells(i, .Columns.get("단가").Index).Value = Trim(row("Col5") & "")
                    .Cells(i, .Columns.get("금액").Index).Value = Format(Val(row("Col6")), "#,##0")
                    .Cells(i, .Columns.get("차트번호").Index).Value = Trim(row("Col7") & "")
                    .Cells(i, .Columns.get("유").Index).Value = Trim(row("Col8") & "")
                    .Cells(i, .Columns.get("성명").Index).Value = Trim(row("Col9") & "")
                    ' The first 7 characters of the decrypted value go through Val and are printed
                    ' as "000000-0" followed by "******", so "1234567" becomes "123456-7******";
                    ' characters after the seventh are never shown.
                    .Cells(i, .Columns.get("생년월일").Index).Value = Format(Val(Microsoft.VisualBasic.Left(DecryptValue(Trim(row("Col10") & ""), Trim(row("csa_enctype") & "")), 7)), "000000-0") & "******"
                End With

                '-- 합계
                TotToyeo += row("Col4")
                ' In optPCode mode col5 is a unit price and is not summed, so the totals row shows
                ' 0 under 단가; in the other modes the distinct counts are added, so counts 2 and 3
                ' give 5.
                If Not optPCode.Checked Then TotDanga += row("Col5")
                TotKeum += row("Col6")
                '--

                i = i + 1
                ' Progress is i out of RowCnt, which includes the totals row, so it stops below
                ' 100%; with 3 rows it shows 25, 50, 75.
                cBar.Value = CInt(i / RowCnt * 100)
                cBar.ProgressText = CLng(i / RowCnt * 100) & "%"
            Next

            tmpAdapter = Nothing

            ' In the totals row the code, chart and person cells are blanked and the label goes
            ' into 약수가명칭.
            With sprList.Sheets(1)
                .Cells(i, .Columns.get("코드").Index).Value = ""                                    '// 코드
                .Cells(i, .Columns.get("전산코드").Index).Value = ""                                    '// 전산코드
                .Cells(i, .Columns.get("약수가명칭").Index).Value = " 【 합 계 】‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥▶"    '// 명칭
                .Cells(i, .Columns.get("투여량").Index).Value = Format(myVal(CStr(TotToyeo)), "#,##0.00##")       '// 투여량
                .Cells(i, .Columns.get("단가").Index).Value = Format(myVal(CStr(TotDanga)), "#,##0")              '// 단가
                .Cells(i, .Columns.get("금액").Index).Value = Format(myVal(CStr(TotKeum)), "#,##0")               '// 금액
                .Cells(i, .Columns.get("차트번호").Index).Value = ""                       '// 차트번호
                .Cells(i, .Columns.get("유").Index).Value = ""                                      '// 유
                .Cells(i, .Columns.get("성명").Index).Value = ""                                     '// 성명
                .Cells(i, .Columns.get("생년월일").Index).Value = ""                                 '// 생년월일

                '배경 칼라
                .Cells(i, .Columns.get("코드").Index, i, .Columns.get("생년월일").Index).BackColor = Color.FromArgb(221, 235, 211)
            End With
        End If


    End Sub


    ''' <summary>
    ''' Summary listing from tcTable alone, with no person join. It fills the same sheet, rebuilds
    ''' CList in row order, and re-enables controls only when at least one row comes back.
    ''' </summary>
    Private Sub DataDisplay()

        '-- 데이터 출력
        Dim tmpAdapter As New DataTable()
        Dim sMsg As String = ""
        Dim RowCnt As Long, i As Long = 0

        Dim TotToyeo As Double = 0
        Dim TotDanga As Double = 0
        Dim TotKeum As Double = 0

        Dim sTPre As String = ""

        Call TongChkEnabled(False)

        ' CList is emptied before the query, so it never keeps rows from an earlier run, even when
        ' this run finds nothing.
        CList.Clear()

        Dim Sp As FarPoint.Win.Spread.SheetView
        sprList.ActiveSheetIndex = 1
        Sp = sprList.Sheets(1)
        With Sp
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount - 1, .ColumnCount - 1, True)
            .RowCount = 0
        End With

        ' Item mode groups by yscode, tc_yulaek when chkJy is checked, ycode, name and unit price,
        ' so one item at two prices gives two rows.
        If optPCode.Checked = True Then
            sprList.Sheets(1).Columns(5).Label = "단 가"
            sMsg = ""
            sMsg = sMsg & vbLf & _
                   "SELECT tc_yscode AS col1, tc_ycode AS col2, tc_myung AS col3, IFNULL(SUM(tc_toyeo), 0) AS col4, tc_danga AS col5, IFNULL(SUM(tc_kumak1 + tc_kumak2), 0) AS col6 " & If(chkJy.Checked = True, ", tc_yulaek ", "") & vbLf & _
                   "FROM " & tcTable & " " & vbLf & _
                   "GROUP BY tc_yscode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", tc_ycode, tc_myung, tc_danga "
        Else
            ' Header-code mode uses the '00' kt rows as in ListDisplay but without a csa join; 인원수
            ' is the number of distinct (weibgu, chart) pairs per hcode.
            If optHCode.Checked = True Then
                sprList.Sheets(1).Columns(5).Label = "인원수"
                Dim kselRtn1 As String = Public_Main.com_saup.SelectedValue
                If WKSREC(CInt(kselRtn1)).kSetup11 <> "Y" Then sTPre = WSREC.DBDir & ".kt" Else sTPre = WSREC.DBDir & ".hkt"
                sMsg = ""
                sMsg = "" & vbLf & _
                       "SELECT tc_hcode AS col1, tc_hcode AS col2, kt_myung AS col3, IFNULL(SUM(tc_toyeo), 0) AS col4, COUNT(DISTINCT tc_weibgu, tc_chart) AS col5" & vbLf & _
                       "     , IFNULL(SUM(tc_kumak1 + tc_kumak2),0) AS col6 " & If(chkJy.Checked = True, ", tc_yulaek ", "") & vbLf & _
                       "FROM " & tcTable & ", " & sTPre & vbLf & _
                       "WHERE LEFT(kt_code, 2) = tc_hcode " & vbLf & _
                       "  AND MID(kt_code, 3, 2) = '00' " & vbLf & _
                       "GROUP BY tc_hcode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", kt_myung  "
            Else
                sprList.Sheets(1).Columns(5).Label = "인원수"
                Dim kselRtn2 As String = Public_Main.com_saup.SelectedValue
                If WKSREC(CInt(kselRtn2)).kSetup11 <> "Y" Then sTPre = WSREC.DBDir & ".kt" Else sTPre = WSREC.DBDir & ".hkt"
                sMsg = ""
                ' The remaining mode groups by both tc_hcode and tc_mcode, giving one row per
                ' sub-code.
                sMsg = "" & vbLf & _
                       "SELECT tc_hcode AS col1, tc_mcode AS col2, kt_myung AS col3, IFNULL(SUM(tc_toyeo), 0) AS col4, COUNT(DISTINCT tc_weibgu, tc_chart) AS col5" & vbLf & _
                       "     , IFNULL(SUM(tc_kumak1 + tc_kumak2),0) AS col6 " & If(chkJy.Checked = True, ", tc_yulaek ", "") & vbLf & _
                       "FROM " & tcTable & ", " & sTPre & vbLf & _
                       "WHERE LEFT(kt_code, 2) = tc_hcode " & vbLf & _
                       "  AND MID(kt_code, 3, 2) = tc_mcode " & vbLf & _
                       "GROUP BY tc_hcode, tc_mcode" & If(chkJy.Checked = True, ", tc_yulaek", "") & ", kt_myung  "
            End If
        End If

        tmpAdapter = My_SELECT(myCon, sMsg, "test")

        If tmpAdapter.Rows.Count > 0 Then
            RowCnt = tmpAdapter.Rows.Count + 1
            sprList.Sheets(1).RowCount = 0
            sprList.Sheets(1).RowCount = RowCnt
            For Each row As DataRow In tmpAdapter.Rows
                Application.DoEvents()
                Dim slCode As String = Trim(row("Col1") & "")
                ' Every mode below replaces this default value of slScode.
                Dim slScode As String = Microsoft.VisualBasic.Left(Trim(row("Col3") & ""), 7)
                Dim ilToyeo As Single = Val(row("Col4"))
                ' Col5 goes into iiJaengsu in every mode; in optPCode it is the unit price,
                ' converted to Integer under Option Strict Off, and an empty or non-numeric Col5
                ' makes this conversion fail.
                Dim iiJaengsu As Integer = Trim(row("Col5") & "")
                Dim ilKeum As Single = Val(row("Col6"))

                With sprList.Sheets(1)
                    If chkJy.Checked = True Then
                        .Cells(i, .Columns.get("율/액").Index).Value = If(Trim(row("tc_yulaek") & "") = "0", "정액", "정율")
                    End If
                    .Cells(i, .Columns.get("코드").Index).Value = Trim(row("Col1") & "")
                    ' 전산코드 is written only in optPCode and optHMCode modes; in optHCode col2 just
                    ' repeats col1.
                    If optPCode.Checked = True Then
                        .Cells(i, .Columns.get("전산코드").Index).Value = Trim(row("Col2") & "")
                        slScode = Trim(row("Col2") & "")
                    ElseIf optHMCode.Checked = True Then
                        .Cells(i, .Columns.get("전산코드").Index).Value = Trim(row("Col2") & "")
                        slScode = Trim(row("Col2") & "")
                    End If

                    ' The slScode stored in CSAmodel depends on the mode. optHCode uses the first
                    ' 7 characters of the name; optPCode uses col2, CrLf, then the first 5
                    ' characters; otherwise col2, CrLf, then the first 7. With col2 "X1" and name
                    ' "ABCDEFGH", optPCode gives "X1" + CrLf + "ABCDE".
                    If optHCode.Checked = True Then
                        slScode = Microsoft.VisualBasic.Left(Trim(row("Col3") & ""), 7)
                    Else
                        If optPCode.Checked = True Then
                            slScode = slScode & vbCrLf & Microsoft.VisualBasic.Left(Trim(row("Col3") & ""), 5)
                        Else
                            slScode = slScode & vbCrLf & Microsoft.VisualBasic.Left(Trim(row("Col3") & ""), 7)
                        End If
                    End If
                    .Cells(i, .Columns.get("약수가명칭").Index).Value = Trim(row("Col3") & "")
                    .Cells(i, .Columns.get("투여량").Index).Value = Format(Val(row("Col4")), "#,##0.00##")
                    .Cells(i, .Columns.get("단가").Index).Value = Trim(row("Col5") & "")
                    .Cells(i, .Columns.get("금액").Index).Value = Format(Val(row("Col6")), "#,##0")
                End With
                ' One CSAmodel is added per data row, in sheet order; the totals row is never
                ' added to CList.
                CList.Add(New CSAmodel(slCode, slScode, ilToyeo, iiJaengsu, ilKeum))

                '-- 합계
                TotToyeo += row("Col4")
                ' Same rule as in ListDisplay: unit prices in optPCode mode stay out of the 단가
                ' total.
                If Not optPCode.Checked Then TotDanga += row("Col5")
                TotKeum += row("Col6")
                '--

                i = i + 1
                ' Same progress arithmetic as ListDisplay: i out of data rows plus one.
                cBar.Value = CInt(i / RowCnt * 100)
                cBar.ProgressText = CLng(i / RowCnt * 100) & "%"
            Next
            With sprList.Sheets(1)
                .Cells(i, .Columns.get("코드").Index).Value = ""                                    '// 코드
                .Cells(i, .Columns.get("전산코드").Index).Value = ""                                    '// 전산코드
                .Cells(i, .Columns.get("약수가명칭").Index).Value = " 【 합 계 】‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥‥▶"    '// 명칭
                .Cells(i, .Columns.get("투여량").Index).Value = Format(myVal(CStr(TotToyeo)), "#,##0.00##")       '// 투여량
                .Cells(i, .Columns.get("단가").Index).Value = Format(myVal(CStr(TotDanga)), "#,##0")              '// 단가
                .Cells(i, .Columns.get("금액").Index).Value = Format(myVal(CStr(TotKeum)), "#,##0")               '// 금액
                .Cells(i, .Columns.get("차트번호").Index).Value = ""                       '// 차트번호
                .Cells(i, .Columns.get("유").Index).Value = ""                                      '// 유
                .Cells(i, .Columns.get("성명").Index).Value = ""                                     '// 성명
                .Cells(i, .Columns.get("생년월일").Index).Value = ""                                 '// 생년월일

                '배경 칼라
                .Cells(i, 0, i, 9).BackColor = Color.FromArgb(221, 235, 211)
            End With

            ' Controls are re-enabled only here, so they stay disabled when the query returns no
            ' rows.
            Call TongChkEnabled(True)

        End If
        tmpAdapter = Nothing
    End Sub

End Class
End Namespace
