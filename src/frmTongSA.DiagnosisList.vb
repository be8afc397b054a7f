' Fills the second sheet of sprList with daily listings built from TSATABLE. IljaDisplay groups
' the rows by one of three code levels, chosen by the checked option button. SkListDisplay lists
' rows per chart and type, then runs two lookups for each row: patient details from TSLTABLE and
' diagnoses from TSKTABLE. Both methods write every row through SpreadDisplay, which finds each
' cell by its column label. Both add a shaded header row whenever ts_ymd changes and a shaded
' total row at the end. They first size the sheet to 99999 rows and afterwards trim it to the last
' row that holds data.
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.clsQaCalculate
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.ModComSpread
Imports MySql.Data.MySqlClient


Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Builds one grouped query from the checked option and writes a date header row, one row per
    ''' group and a total row. optHCode joins each ts_hcode to the kt entry whose 3rd–4th characters
    ''' are '00'. optMCode joins on ts_hcode plus ts_mcode. optPCode reads TSATABLE alone and groups
    ''' by ts_yscode, ts_inout and ts_gu. Saup picks the wksRec entry whose kSetup11 flag selects
    ''' the table for the join.
    ''' </summary>
    Private Sub IljaDisplay(Optional Saup As String = "01")

        Dim Table As New DataTable
        Dim strSelect As String = ""
        Dim nTotalCount As Int64 = 0
        Dim nRow As Int64 = 0
        Dim nCurrentCount As Int64 = 0

        Dim fTotKumak As Double = 0
        Dim fTotYulBun As Double = 0
        Dim fTotToyeo As Double = 0


        ' strOldJ is the last date written as a header and strOldK is the last col1 shown under
        ' that date; the others hold the cell values for the row being written.
        Dim strOldI As String = ""
        Dim strOldJ As String = ""
        Dim strOldK As String = ""
        Dim strOldL As String = ""
        Dim strOldM As String = ""
        Dim strOldN As String = ""

        Dim strOuIn As String = ""

        '---- 숨겨진 컬럼의 값들 ( Reset )---- '
        Dim strLDrg As String = ""

        ' Only kSetup11 = "Y" selects the .hkt table; any other value keeps .kt. KtTable is
        ' assigned here for use by the joins below.
        If wksRec(Saup).kSetup11 <> "Y" Then
            KtTable = WSREC.DBDir + ".kt" '---- 기존 방식
        Else
            KtTable = WSREC.DBDir + ".hkt"
        End If

        ' col5 in every branch is a COUNT, and SpreadDisplay writes its Col6 into the "단가" column,
        ' so the header is relabelled. SkListDisplay does not set this label back.
        sprList.Sheets(1).Columns("단가").Label = "인원수"
        If optHCode.CheckState = CheckState.Checked Then
            strSelect = ""
            strSelect += vbLf + "SELECT ts_ymd, ts_hcode As col1, kt_myung As col2, ts_inout As col3"
            ' ts_ymd is also a group key, so COUNT(DISTINCT ts_chart, ts_ymd) gives the number of
            ' distinct charts in each group for that date.
            strSelect += vbLf + "     , SUM(ts_toyeo) As col4, COUNT(DISTINCT ts_chart, ts_ymd) As col5, SUM(ts_kumak) As col6, ts_ycode, ts_ldrg "
            strSelect += vbLf + "FROM " + TSATABLE + ", " + KtTable + " "
            strSelect += vbLf + "WHERE LEFT(kt_code, 2) = ts_hcode "
            strSelect += vbLf + "  And MID(kt_code, 3, 2) = '00' "
            ' With chkLDrg checked, ts_ldrg becomes the leading group and sort key. Because the
            ' header test below compares only consecutive ts_ymd values, the same date can get a
            ' second header under another ts_ldrg value.
            strSelect += vbLf + "GROUP BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_hcode, kt_myung "
            strSelect += vbLf + "ORDER BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_hcode, kt_myung "
        ElseIf optMCode.CheckState = CheckState.Checked Then
            strSelect = ""
            strSelect += vbLf + "SELECT ts_ymd, CONCAT(ts_hcode, ts_mcode) AS col1, kt_myung AS col2"
            strSelect += vbLf + "     , ts_inout AS col3, SUM(ts_toyeo) AS col4, COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_ycode, ts_ldrg "
            strSelect += vbLf + "FROM " + TSATABLE + ", " + KtTable + " "
            strSelect += vbLf + "WHERE LEFT(kt_code, 2) = ts_hcode "
            strSelect += vbLf + "  AND MID(kt_code, 3, 2) = ts_mcode "
            strSelect += vbLf + "GROUP BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_hcode, ts_mcode, kt_myung "
            strSelect += vbLf + "ORDER BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_hcode, ts_mcode, kt_myung "
        ElseIf optPCode.CheckState = CheckState.Checked Then
            strSelect = ""
            strSelect += vbLf + "SELECT ts_ymd, ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3"
            strSelect += vbLf + "     , SUM(ts_toyeo) AS col4, COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_gu, ts_ycode, ts_ldrg "
            strSelect += vbLf + "FROM " + TSATABLE + " "
            ' Grouping also by ts_inout and ts_gu means one ts_yscode can fill several rows on a
            ' date, one per in/out and gu pair.
            strSelect += vbLf + "GROUP BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_yscode, ts_inout, ts_gu "
            strSelect += vbLf + "ORDER BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_yscode, ts_inout, ts_gu "
        End If

        Table = My_SELECT(myCon, strSelect, "test")
        ' With no rows the sheet keeps its previous contents and the progress bar is never shown.
        If Table.Rows.Count = 0 Then
            Table = Nothing
            Exit Sub
        End If

        fTotKumak = 0
        fTotToyeo = 0
        Call BarVisible(True, Nothing)

        nTotalCount = Table.Rows.Count

        ' Clearing first removes old rows; the 99999 rows give room and are trimmed at the end by
        ' GetLastNonEmptyRow.
        With sprList.Sheets(1)
            .RowCount = 0
            .RowCount = 99999
        End With

        For Each DtRow As DataRow In Table.Rows
            Application.DoEvents()

            ' A new date writes a header row and clears strOldK, so the first code under that date
            ' is shown in full.
            If Trim(strOldJ) <> Trim(DtRow!ts_ymd & "") Then
                SpreadDisplay(nCurrentCount, " ", " ", Format(Val(Trim(DtRow!ts_ymd & "")), "0000년 00월 00일"),
                              " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ")
                With sprList.Sheets(1)
                    .Cells(nCurrentCount, 0, nCurrentCount, 13).BackColor = Color.FromArgb(249, 223, 200)
                End With

                strOldJ = Trim(DtRow!ts_ymd & "")
                strOldK = ""
                nCurrentCount += 1
            End If

            ' nRow counts source rows for the progress bar, while nCurrentCount counts sheet rows,
            ' including header rows.
            nRow += 1
            ' These are reset on every row so that a repeated code leaves its code, name and ycode
            ' cells blank.
            strOldL = ""
            strOldM = ""
            strOldI = ""

            ' For consecutive rows with col1 "AB" under one date, the first shows AB, its name and
            ' ts_ycode, and the second shows blanks. When chkNotDuplicate is checked, every row
            ' shows them.
            If Trim(strOldK) <> Trim(DtRow!Col1 & "") Then
                strOldL = Trim(DtRow!Col1 & "")
                strOldM = Trim(DtRow!Col2 & "")
                strOldI = Trim(DtRow!ts_ycode & "")
                strOldK = Trim(DtRow!Col1 & "")
            Else
                If chkNotDuplicate.CheckState = CheckState.Checked Then
                    strOldL = Trim(DtRow!Col1 & "")
                    strOldM = Trim(DtRow!Col2 & "")
                    strOldI = Trim(DtRow!ts_ycode & "")
                End If
            End If

            strOuIn = ""
            strOldN = ""
            ' In/out and gu text are filled only for optPCode, the one query that groups by
            ' ts_inout and selects ts_gu. col3 "1" gives 원내; anything else, including empty, gives
            ' 원외.
            If optPCode.CheckState = CheckState.Checked Then
                strOuIn = IIf(Trim(DtRow!Col3 & "") = "1", "원내", "원외")
                strOldN = guNameSeek(Trim(DtRow!ts_gu & ""))
            End If


            strLDrg = If(chkLDrg.Checked, Trim(DtRow!ts_ldrg & ""), "")
            ' col4 goes to 투여량, col5 (the count) to the relabelled 단가 column and col6 to 금액. The
            ' blank Col8–Col17 arguments clear the patient columns.
            SpreadDisplay(nCurrentCount, strOldL, strOldI, strOldM,
                    strOuIn, strOldN, Format(Val(DtRow!Col4), "#,##0.00##"), Format(Val(DtRow!Col5), "##,###,##0.00"), Format(Val(DtRow!Col6), "#,##0.00##"),
                    " ", " ", " ", " ", " ", " ", " ", " ", " ", " ",
                                "", "", "", "", strLDrg)
            ' The totals add the raw field values, while the cells show Val-formatted text.
            fTotToyeo += DtRow!Col4
            fTotYulBun += DtRow!Col5
            fTotKumak += DtRow!Col6

            BarValueDisplay(nRow, nTotalCount)
            nCurrentCount += 1
        Next
        Table = Nothing

        With sprList.Sheets(1)
            ' RowCount is set to one past the last written row so the total row lands right after
            ' the data. The total row is then shaded across columns 0–13.
            .RowCount = nCurrentCount + 1
            SpreadDisplay(nCurrentCount, "", "", " 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶",
                                " ", " ", Format(Val(fTotToyeo), "#,##0.00##"), Format(fTotYulBun, "###,###,##0.00"), Format(Val(fTotKumak), "#,##0.00##"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ",
                                "", "", "", "")
            .Cells(nCurrentCount, 0, nCurrentCount, 13).BackColor = Color.FromArgb(213, 233, 222)

            nCurrentCount += 1

            ' Drops the unused rows left over from the 99999 pre-size.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
    End Sub


    ''' <summary>
    ''' Lists each date/code/chart/type group from TSATABLE. For every group it looks up the patient
    ''' in TSLTABLE and the diagnoses for that date in TSKTABLE. Each extra diagnosis takes one more
    ''' sheet row under its group.
    ''' </summary>
    Private Sub SkListDisplay()
        Dim Table As New DataTable
        Dim Table2 As New DataTable
        Dim strSelect As String = ""

        Dim nTotalCount As Int64 = 0
        Dim nRow As Int64 = 0
        Dim nCurrentCount As Int64 = 0

        Dim fTotKumak As Double = 0
        Dim fTotToyeo As Double = 0

        Dim fToyeo As Double = 0
        Dim fDanga As Double = 0
        Dim fKumak As Double = 0

        Dim strOldA As String = ""
        Dim strOldB As String = ""
        Dim strOldC As String = ""
        Dim strOldD As String = ""
        Dim strOldE As String = ""
        Dim strOldH As String = ""

        Dim strOldL As String = ""
        Dim strOldM As String = ""
        Dim strOldN As String = ""

        Dim strOldO As String = ""
        Dim strOldP As String = ""
        Dim strOldQ As String = ""
        Dim strOldR As String = ""
        Dim strOldS As String = ""
        Dim strOldT As String = ""
        Dim strOldU As String = ""
        Dim strOldV As String = ""


        '---- 숨겨진 컬럼의 값들 ( Reset )---- '
        Dim bDispOK As Boolean = False

        Dim strOldW As String = ""
        Dim strOuIn As String = ""
        Dim strGuText As String = ""

        Dim strHPTel As String = ""
        Dim strTel As String = ""
        Dim strLDrg As String
        Call BarVisible(True, Nothing)

        With sprList.Sheets(1)
            .RowCount = 0
            .RowCount = 99999
        End With
        ' From here on, a runtime error skips to the next statement instead of ending the method.
        On Error Resume Next

        ' This label is set on Sheets(10), not on the sheet that is filled below.
        sprList.Sheets(10).Columns(12).Label = "상병명칭"

        strSelect = ""
        strSelect += vbLf + "SELECT ts_ymd, ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3, SUM(ts_toyeo) AS col4, ts_danga AS col5"
        strSelect += vbLf + "     , SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8, ts_gu, ts_ycode, ts_ldrg "
        strSelect += vbLf + "FROM " + TSATABLE + " "
        strSelect += vbLf + "GROUP BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung "
        strSelect += vbLf + "ORDER BY " + If(chkLDrg.Checked, "ts_ldrg, ", "") + " ts_ymd, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung "

        Table = My_SELECT(myCon, strSelect, "test")
        ' Unlike IljaDisplay, an empty result clears the sheet to zero rows. The progress bar was
        ' already shown above.
        If Table.Rows.Count = 0 Then
            Table = Nothing
            sprList.Sheets(1).RowCount = 0
            Exit Sub
        End If

        fTotKumak = 0
        fTotToyeo = 0
        nTotalCount = Table.Rows.Count

        strOldM = ""
        For Each DtRow As DataRow In Table.Rows
            Application.DoEvents()
            nRow += 1
            strOldW = Trim(DtRow!ts_ymd & "")

            ' strOldC is the last header date; strOldD is reset so the first code under the new
            ' date is shown.
            If Trim(strOldC) <> Trim(strOldW) Then
                SpreadDisplay(nCurrentCount, " ", " ", Format(Val(Trim(DtRow!ts_ymd & "")), "0000년 00월 00일"),
                              " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ")
                With sprList.Sheets(1)
                    .Cells(nCurrentCount, 0, nCurrentCount, 13).BackColor = Color.FromArgb(249, 223, 200)
                End With

                strOldC = Trim(strOldW)
                strOldD = ""
                nCurrentCount += 1
            End If

            strOldL = ""
            strOldN = ""

            strOldA = Trim(DtRow!Col1 & "")
            strOldB = Trim(DtRow!Col2 & "")
            strOldH = Trim(DtRow!ts_ycode & "")

            ' A new code shows its code and clears strOldM, which forces its name to show too.
            If strOldD <> strOldA Then
                strOldL = strOldA
                strOldM = ""
            End If

            ' The name shows whenever it differs from the previous row's name, even when the code
            ' repeats. For rows (A,x),(A,x),(A,y), the second row is blank in both cells and the
            ' third shows only y.
            If strOldM <> strOldB Then
                strOldN = strOldB
            End If

            strOldM = strOldB
            strOldD = strOldA

            ' chkNotDuplicate repeats the code and name on every row.
            If chkNotDuplicate.Checked = True Then
                strOldL = strOldA
                strOldN = strOldB
            End If


            strOuIn = IIf(Trim(DtRow!Col3 & "") = "1", "원내", "원외")

            fToyeo = 0
            fDanga = 0
            fKumak = 0

            strOldO = ""
            strOldP = ""
            strOldQ = ""
            strOldR = ""
            strOldS = ""
            strOldT = ""
            strOldU = ""
            strOldE = ""
            strOldV = ""
            strTel = ""
            strHPTel = ""


            fToyeo = DtRow!Col4
            fDanga = DtRow!Col5
            fKumak = DtRow!Col6
            strOldO = Trim(DtRow!Col7 & "")
            strOldP = Trim(DtRow!Col8 & "")
            strGuText = guNameSeek(Trim(DtRow!ts_gu & ""))
            strLDrg = If(chkLDrg.Checked, Trim(DtRow!ts_ldrg & ""), "")

            ' Fetches patient details by chart and type, with both values escaped through
            ' MySqlHelper.EscapeString. sa_jumin is wrapped by Decryptsql in the SQL and then
            ' passed to DecryptValue with sa_enctype. Only the first matching row is used.
            strSelect = ""
            strSelect += vbLf + "SELECT sa_suname, " + Decryptsql("sa_jumin", "sa_jumin") + ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_tel, sa_hptel "
            strSelect += vbLf + "FROM " + TSLTABLE + " "
            strSelect += vbLf + "WHERE sa_chart = '" + MySqlHelper.EscapeString(strOldO) + "' "
            strSelect += vbLf + "  AND sa_yuhyung = '" + MySqlHelper.EscapeString(strOldP) + "' "

            Table2 = My_SELECT(myCon, strSelect, "test")
            If Table2.Rows.Count > 0 Then
                strOldQ = Trim(Table2.Rows(0)!sa_suname & "")
                strOldR = DecryptValue(Trim(Table2.Rows(0)!sa_jumin & ""), Trim(Table2.Rows(0)!sa_enctype & ""))
                strOldS = Trim(Table2.Rows(0)!sa_sex & "")
                strOldU = Trim(Table2.Rows(0)!sa_skcode & "")
                strOldT = Trim(Table2.Rows(0)!sa_juso & "")
                strOldE = Trim(Table2.Rows(0)!sa_jinchalname & "")
                strOldV = Bstrim(Trim(Table2.Rows(0)!sa_bscode & ""), 0)

                strTel = Trim(Table2.Rows(0)!sa_tel & "")
                strHPTel = Trim(Table2.Rows(0)!sa_hptel & "")
            End If
            Table2 = Nothing

            ' Diagnoses are matched by chart, type and date and ordered by ss_dup, so the lowest
            ' ss_dup goes on the group's own row.
            bDispOK = False
            strSelect = ""
            strSelect += vbLf + "SELECT ss_skcode, ss_skmyung"
            strSelect += vbLf + "FROM " + TSKTABLE + " "
            strSelect += vbLf + "WHERE ss_chart = '" + MySqlHelper.EscapeString(strOldO) + "' "
            strSelect += vbLf + "  AND ss_yuhyung = '" + MySqlHelper.EscapeString(strOldP) + "' "
            strSelect += vbLf + "  AND ss_ymd = '" + MySqlHelper.EscapeString(strOldW) + "' "
            strSelect += vbLf + "ORDER BY ss_dup ASC "
            Table2 = My_SELECT(myCon, strSelect, "test")

            ' With no diagnosis, one row is written with the diagnosis columns empty. Its row
            ' advance happens later, because bDispOK stays False.
            If Table2.Rows.Count = 0 Then
                SpreadDisplay(nCurrentCount, strOldL, strOldH, strOldN, strOuIn, strGuText,
                            Format(Val(fToyeo), "#,##0.00##"), Format(Val(fDanga), "##,###,##0.00"), Format(Val(fKumak), "#,##0.00##"),
                                strOldO, strOldP, strOldQ, strOldR, strOldS, "", "", "", strOldE, strOldV, "", "", strTel, strHPTel, strLDrg)
            Else
                ' The first diagnosis shares the group's row; each later one gets its own row with
                ' only diagnosis, phone and ts_ldrg filled.
                For Each DtRow2 As DataRow In Table2.Rows
                    If bDispOK = False Then
                        SpreadDisplay(nCurrentCount, strOldL, strOldH, strOldN, strOuIn, strGuText,
                                Format(Val(fToyeo), "#,##0.00##"), Format(Val(fDanga), "##,###,##0.00"), Format(Val(fKumak), "#,##0.00##"),
                                strOldO, strOldP, strOldQ, strOldR, strOldS, Trim(DtRow2!ss_skcode & ""), Trim(DtRow2!ss_skmyung & ""), " ", strOldE, strOldV, "", "", strTel, strHPTel, strLDrg)
                        bDispOK = True
                        nCurrentCount += 1
                    Else
                        SpreadDisplay(nCurrentCount, "", "", "", "", "", "", "", "", "", "", "", "", "", Trim(DtRow2!ss_skcode & ""), Trim(DtRow2!ss_skmyung & ""), " ", "", "", "", "", strTel, strHPTel, strLDrg)
                        nCurrentCount += 1
                    End If
                Next
            End If
            Table2 = Nothing

            ' Totals are added once per group, not once per diagnosis row.
            fTotToyeo += fToyeo
            fTotKumak += fKumak

            BarValueDisplay(nRow, nTotalCount)

            ' This advance covers only the no-diagnosis case; the loop above already advanced once
            ' per diagnosis, so three diagnoses use three rows.
            If bDispOK = False Then
                nCurrentCount += 1
            End If


        Next

        Table = Nothing

        With sprList.Sheets(1)
            .RowCount = nCurrentCount + 1
            ' The 단가 cell of the total row is left blank; only 투여량 and 금액 are summed.
            SpreadDisplay(nCurrentCount, "", "", " 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶",
                                " ", " ", Format(Val(fTotToyeo), "#,##0.00##"), " ", Format(Val(fTotKumak), "#,##0.00##"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ",
                                "", "", "", "")
            .Cells(nCurrentCount, 0, nCurrentCount, 13).BackColor = Color.FromArgb(213, 233, 222)

            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

    End Sub
    ''' <summary>
    ''' Writes one sheet row by column label and grows RowCount when Row is past the end.
    ''' Col18–Col21 and ColLDrg are written only when non-blank, so a blank argument leaves an
    ''' existing cell unchanged. Col15 is not written.
    ''' </summary>
    Private Sub SpreadDisplay(Row As Long, Col1 As String, Col1_1 As String, Col2 As String, Col3 As String, Col4 As String, Col5 As String, Col6 As String, Col7 As String, Col8 As String, Col9 As String, Col10 As String, Col11 As String, Col12 As String, Col13 As String, Col14 As String, Col15 As String, Col16 As String, Col17 As String,
                          Optional Col18 As String = "", Optional Col19 As String = "", Optional Col20 As String = "", Optional Col21 As String = "", Optional ColLDrg As String = "")
        With sprList.Sheets(1)
            If Row >= .RowCount Then .RowCount = Row + 1

            ' ColLDrg "1" shows 정액 and any other non-blank value shows 정율.
            If Trim(ColLDrg) <> "" Then
                .Cells(Row, .Columns("율/액").Index).Value = If(Trim(ColLDrg) = "1", "정액", "정율")
            End If

            .Cells(Row, .Columns("코드").Index).Value = Col1
            .Cells(Row, .Columns("전산코드").Index).Value = Col1_1
            .Cells(Row, .Columns("약수가명칭").Index).Value = Col2
            .Cells(Row, .Columns("구분").Index).Value = Col3
            .Cells(Row, .Columns("급여").Index).Value = Col4
            .Cells(Row, .Columns("투여량").Index).Value = Col5
            .Cells(Row, .Columns("단가").Index).Value = Col6
            .Cells(Row, .Columns("금액").Index).Value = Col7

            ' Col16 and Col17 are written before Col8 even though they come later in the argument
            ' list. In SkListDisplay they carry the sa_jinchalname value and the result of Bstrim
            ' on sa_bscode.
            .Cells(Row, .Columns("진료실").Index).Value = Col16
            .Cells(Row, .Columns("병동").Index).Value = Col17

            .Cells(Row, .Columns("차트번호").Index).Value = Col8
            .Cells(Row, .Columns("유").Index).Value = Col9
            .Cells(Row, .Columns("성명").Index).Value = Col10
            .Cells(Row, .Columns("생년월일").Index).Value = Col11
            ' Masks the 생년월일 value: the first 7 characters are parsed with Val, padded with
            ' "000000-0" and followed by six asterisks. For example, "1234567890123" becomes
            ' "123456-7******". Header rows pass " ", which trims to empty and so is not masked.
            If Trim(Col11) <> "" Then
                .Cells(Row, .Columns("생년월일").Index).Value = Format(Val(Microsoft.VisualBasic.Left(Col11, 7)), "000000-0") + "******"
            End If
            .Cells(Row, .Columns("성").Index).Value = Col12
            .Cells(Row, .Columns("상병").Index).Value = Col13
            .Cells(Row, .Columns("상병명칭").Index).Value = Col14
            ' Only SkListDisplay passes phone values, as Col20 and Col21; it passes "" for 주소 and
            ' 일자, so those cells are never set by these callers.
            If Trim(Col18) <> "" Then
                .Cells(Row, .Columns("주소").Index).Value = Col18
            End If
            If Trim(Col19) <> "" Then
                .Cells(Row, .Columns("일자").Index).Value = Col19
            End If

            If Trim(Col20) <> "" Then
                .Cells(Row, .Columns("전화번호").Index).Value = Col20
            End If
            If Trim(Col21) <> "" Then
                .Cells(Row, .Columns("휴대폰번호").Index).Value = Col21
            End If

        End With
    End Sub
End Class
End Namespace
