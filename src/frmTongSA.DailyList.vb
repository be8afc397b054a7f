' Fills the second sheet of sprList with a daily listing from one SQL query that left-joins
' TSLTABLE to TSATABLE, grouped by whichever code option is checked. Rows arrive sorted by date
' and code. The loop writes a coloured date row whenever the date changes, a subtotal row whenever
' Col1 changes, and one detail row per result row. SaveYmd and SaveHCode/SaveGuSub carry the
' current date and group across iterations. The sheet is oversized before filling and trimmed
' after the grand total, while BarVisible and BarValueDisplay drive the progress bar.
Imports pelnodexModCommon

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Saup picks the WKSREC entry whose kSetup11 flag is read; the default "01" becomes index 1
    ''' through CInt.
    ''' </summary>
    Private Sub IljaListDisplay(Optional ByVal Saup As String = "01")
        Dim AdoRs As DataTable = New DataTable
        Dim strSql As String = ""
        ' i is the next sheet row to write. It starts at 0 and is advanced after every date,
        ' subtotal and detail row.
        Dim i As Long

        ' SaveHCode and SaveGuSub hold Col1 and Col2 of the current group; starting empty makes
        ' the first row open a group without writing a subtotal.
        Dim SaveHCode As String = ""
        Dim SaveHName As String = ""
        Dim SaveMCode As String = ""
        Dim SaveMName As String = ""

        Dim SaveGuSub As String = ""

        Dim RowCount As Long = 0
        Dim ToCount As Long = 0

        Dim KumakSum As Double = 0
        Dim DanGaSum As Double = 0

        ' DanGaGrandSum accumulates Col4 and ToyeoGrandSum accumulates Col6, and the total row
        ' prints them in that order.
        Dim DanGaGrandSum As Double = 0
        Dim ToyeoGrandSum As Double = 0


        Dim ToyeoSum As Double = 0
        Dim ToyeoSum1 As Double = 0
        Dim ToyeoSum2 As Double = 0

        Dim SaveChart As String = ""
        Dim SaveYuhyung As String = ""

        Dim SaveSbName As String = ""
        Dim SaveYougNo As String = ""
        Dim SaveYougSex As String = ""
        Dim SaveYougGogek As String = ""
        Dim SaveYougJuso As String = ""
        Dim SaveYuhyungName As String = ""
        Dim Save_vCode As String = ""
        Dim Save_wCode As String = ""

        Dim SaveGamek As String = ""

        Dim SaveYmd As String = ""

        Dim SaveTel As String = ""
        Dim SaveHPTel As String = ""
        Dim SaveLdrg As String = ""
        Dim SaveGUName As String = ""


        Dim bPrint_Vcode As Boolean

        bPrint_Vcode = (WKSREC(CInt(Saup)).kSetup11 = "Y")

        BarVisible(True, Nothing)

        With sprList.Sheets(1)

            .RowCount = 0
            ' Clearing to 0 drops the previous listing; 99999 rows leave room for any result, and
            ' the excess is trimmed after the total row.
            .RowCount = 99999
        End With

        If bPrint_Vcode = True Then
            ' KtTable becomes WSREC.DBDir plus ".hkt" or ".kt", depending on the kSetup11 flag.
            KtTable = WSREC.DBDir + ".hkt"
        Else
            KtTable = WSREC.DBDir + ".kt"

        End If

        ' Each branch aliases its columns as Col1 to Col8 so the shared loop reads them by name.
        ' Col5 holds a count in the first two branches and ts_danga in the third, so the column
        ' label is switched to match.
        If optHCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"

            strSql = ""
            strSql = strSql & vbLf & "SELECT ts_ymd, ts_hcode AS col1, ts_hcodename AS col2, SUM(ts_toyeo) AS col4 "
            ' Because ts_chart and ts_ymd are both grouping keys, this distinct count covers at
            ' most one pair per group.
            strSql = strSql & vbLf & "     , COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8 "
            strSql = strSql & vbLf & "     , sa_suname, " & modCommon.Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_skmyung, ts_ycode, sa_tel, sa_hptel, ts_ldrg "
            strSql = strSql & vbLf & "FROM " & TSLTABLE & " LEFT JOIN " & TSATABLE & " ON sa_saup = ts_saup AND sa_weibgu = ts_weibgu AND sa_chart = ts_chart AND sa_yuhyung = ts_yuhyung AND sa_jinchal = ts_jinchal AND sa_ymd = ts_ymd "
            strSql = strSql & vbLf & "WHERE ts_ymd IS NOT NULL "
            ' GROUP BY and ORDER BY use the same keys, so rows with equal Col1 arrive next to each
            ' other, which the subtotal break depends on. chkLDrg puts ts_ldrg in front and
            ' chkWard appends sa_bscode.
            strSql = strSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_hcode, ts_hcodename, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
            strSql = strSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_hcode, ts_hcodename, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")

        ElseIf optMCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"

            strSql = ""
            ' Col1 joins ts_hcode and ts_mcode, so a group breaks whenever either part changes.
            strSql = strSql & vbLf & "SELECT ts_ymd, CONCAT(ts_hcode, ts_mcode) AS col1, ts_mcodename  AS col2, SUM(ts_toyeo) AS col4"
            strSql = strSql & vbLf & "     , COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8 "
            strSql = strSql & vbLf & "     , sa_suname, " & modCommon.Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_skmyung, ts_ycode, sa_tel, sa_hptel, ts_ldrg "
            strSql = strSql & vbLf & "FROM " & TSLTABLE & " LEFT JOIN " & TSATABLE & " ON sa_saup = ts_saup AND sa_weibgu = ts_weibgu AND sa_chart = ts_chart AND sa_yuhyung = ts_yuhyung AND sa_jinchal = ts_jinchal AND sa_ymd = ts_ymd "
            strSql = strSql & vbLf & "WHERE ts_ymd IS NOT NULL "
            strSql = strSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_hcode, ts_mcode, ts_mcodename , ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
            strSql = strSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_hcode, ts_mcode, ts_mcodename , ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")

        ElseIf optPCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "단 가"

            strSql = ""
            ' Only this branch returns col3, a per-row ts_danga as Col5, and ts_gu, which the loop
            ' turns into a name with guNameSeek.
            strSql = strSql & vbLf & "SELECT ts_ymd, ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3, SUM(ts_toyeo) AS col4, ts_danga AS col5"
            strSql = strSql & vbLf & "     , SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8, ts_gu "
            strSql = strSql & vbLf & "     , sa_suname, " & modCommon.Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_skmyung, ts_ycode, sa_tel, sa_hptel, ts_ldrg "
            strSql = strSql & vbLf & "FROM " & TSLTABLE & " LEFT JOIN " & TSATABLE & " ON sa_saup = ts_saup AND sa_weibgu = ts_weibgu AND sa_chart = ts_chart AND sa_yuhyung = ts_yuhyung AND sa_jinchal = ts_jinchal AND sa_ymd = ts_ymd "
            strSql = strSql & vbLf & "WHERE ts_ymd IS NOT NULL "

            ' With optHang checked, ts_hcode is grouped and sorted before ts_yscode, while Col1 is
            ' still ts_yscode.
            If optHang.CheckState = CheckState.Checked Then
                strSql = strSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_hcode, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
                strSql = strSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_hcode, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
            Else
                strSql = strSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
                strSql = strSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_ymd, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
            End If

        End If

        AdoRs = My_SELECT(myCon, strSql, "test")

        ' On an empty result no rows are written and the row count set above is cleared.
        If AdoRs.Rows.Count = 0 Then
            AdoRs = Nothing
            sprList.Sheets(1).RowCount = 0

        Else
            ToCount = 0

            ToyeoSum1 = 0
            ToyeoSum2 = 0

            DanGaGrandSum = 0
            ToyeoGrandSum = 0

            RowCount = AdoRs.Rows.Count

            For Each AdoRsRow As DataRow In AdoRs.Rows

                ' ToCount is tested before it is incremented, so the UI pumps messages on rows 0,
                ' 50, 100 and so on while the sheet fills.
                If ToCount Mod 50 = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' The raw date is kept for the detail row's date column, separate from the
                ' formatted date row.
                Dim CurYmd As String = Trim(AdoRsRow("ts_ymd") & "")

                ToCount = ToCount + 1

                ' Cleared on every row so only the first row of a group shows code, name and
                ' ts_ycode, unless chkNotDuplicate repeats them.
                SaveHName = ""
                SaveMName = ""
                Save_wCode = ""

                ' A subtotal is written only if the previous group had a non-empty Col2. A group
                ' whose Col2 is blank gets no subtotal row, but its sums are still reset here.
                If Trim(SaveHCode) <> Trim(AdoRsRow("Col1") & "") Then

                    If Trim(SaveGuSub) <> "" Then

                        SpreadDisplay(i, "", "", "【 소 계 】" & SaveGuSub, " ", " ", Format(Val(ToyeoSum1), "#,##0.00##"), " ", Format(Val(ToyeoSum2), "#,##0.00##"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")

                        With sprList.Sheets(1)
                            ' Only columns 1 to 13 are coloured on subtotal rows, while date rows
                            ' colour from column 0.
                            .Cells(i, 1, i, 13).ForeColor = Color.Blue
                            .Cells(i, 1, i, 13).BackColor = Color.FromArgb(225, 250, 209)
                        End With

                        i = i + 1

                    End If

                    SaveHName = Trim(AdoRsRow("Col1") & "")
                    SaveMName = Trim(AdoRsRow("Col2") & "")
                    Save_wCode = Trim(AdoRsRow("ts_ycode") & "")

                    SaveHCode = Trim(AdoRsRow("Col1") & "")
                    SaveGuSub = Trim(AdoRsRow("Col2") & "")

                    ToyeoSum1 = 0
                    ToyeoSum2 = 0

                Else

                    If chkNotDuplicate.CheckState = CheckState.Checked Then

                        SaveHName = Trim(AdoRsRow("Col1") & "")
                        SaveMName = Trim(AdoRsRow("Col2") & "")
                        Save_wCode = Trim(AdoRsRow("ts_ycode") & "")
                    End If

                End If

                ' This test runs after the group test, so a closing subtotal lands above the new
                ' date row. A date change with the same Col1 does not close the group.
                If Trim(SaveYmd) <> Trim(AdoRsRow("ts_ymd") & "") Then
                    ' Val turns the text into a number, and the custom pattern prints four, two
                    ' and two digits with literal characters between them.
                    SpreadDisplay(i, " ", " ", Format(Val(Trim(AdoRsRow("ts_ymd") & "")), "0000년 00월 00일"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")

                    With sprList.Sheets(1)
                        .Cells(i, 0, i, 13).BackColor = Color.FromArgb(249, 223, 200)
                    End With

                    SaveYmd = Trim(AdoRsRow("ts_ymd") & "")

                    i = i + 1

                End If

                ToyeoSum = 0
                KumakSum = 0
                DanGaSum = 0



                SaveChart = ""
                SaveYuhyung = ""


                SaveSbName = ""
                SaveYougNo = ""
                SaveYougSex = ""
                SaveYougGogek = ""
                SaveYougJuso = ""
                SaveYuhyungName = ""
                Save_vCode = ""

                ' ToyeoSum takes Col4, KumakSum Col5 (count or unit price) and DanGaSum Col6
                ' (summed ts_kumak).
                ToyeoSum = AdoRsRow("Col4")
                KumakSum = AdoRsRow("Col5")
                DanGaSum = AdoRsRow("Col6")

                SaveChart = Trim(AdoRsRow("Col7") & "")
                SaveYuhyung = Trim(AdoRsRow("Col8") & "")

                SaveGUName = ""
                ' ts_gu is selected only by the product-code query, so the lookup is guarded by
                ' the same option.
                If optPCode.CheckState = CheckState.Checked Then
                    SaveGUName = guNameSeek(Trim(AdoRsRow("ts_gu") & ""))
                End If

                SaveSbName = Trim(AdoRsRow("sa_suname") & "")
                SaveYougNo = DecryptValue(Trim(AdoRsRow("sa_jumin") & ""), Trim(AdoRsRow("sa_enctype") & ""))
                SaveYougSex = Trim(AdoRsRow("sa_sex") & "")
                SaveYougGogek = Trim(AdoRsRow("sa_skcode") & "")
                SaveYougJuso = Trim(AdoRsRow("sa_juso") & "")

                SaveYuhyungName = Trim(AdoRsRow("sa_jinchalname") & "")
                Save_vCode = Bstrim(Trim(AdoRsRow("sa_bscode") & ""), 0)

                SaveGamek = Trim(AdoRsRow("sa_skmyung") & "")
                SaveTel = Trim(AdoRsRow("sa_tel") & "")
                SaveHPTel = Trim(AdoRsRow("sa_hptel") & "")
                ' ts_ldrg is shown only when it is also a grouping key.
                SaveLdrg = If(chkLDrg.Checked = True, Trim(AdoRsRow("ts_ldrg") & ""), "")

                ' Numbers use "#,##0.00##", keeping two to four decimals: 1234.5 prints as
                ' "1,234.50" and 2.125 as "2.125".
                SpreadDisplay(i, SaveHName, Save_wCode, SaveMName, SaveMCode, SaveGUName, Format(Val(ToyeoSum), "#,##0.00##"), Format(Val(KumakSum), "##,###,##0.00"), Format(Val(DanGaSum), "#,##0.00##"), SaveChart, SaveYuhyung, SaveSbName, SaveYougNo, SaveYougSex, SaveYougGogek, SaveGamek, " ", SaveYuhyungName, Save_vCode, SaveYougJuso, CurYmd, SaveTel, SaveHPTel, SaveLdrg)

                ' Example: two rows in one group with Col4 values 1.5 and 2 give ToyeoSum1 = 3.5,
                ' printed "3.50" on the subtotal row.
                ToyeoSum1 = ToyeoSum1 + ToyeoSum
                ToyeoSum2 = ToyeoSum2 + DanGaSum
                DanGaGrandSum = DanGaGrandSum + ToyeoSum
                ToyeoGrandSum = ToyeoGrandSum + DanGaSum
                ' ToCount has already been incremented, so the bar reaches RowCount on the last
                ' row.
                BarValueDisplay(ToCount, RowCount)

                i = i + 1

            Next

            AdoRs = Nothing

            With sprList.Sheets(1)
                ' The last group's subtotal is always written here, even when SaveGuSub is empty,
                ' unlike the check inside the loop.
                SpreadDisplay(i, "", "", "【 소 계 】" & SaveGuSub, " ", " ", Format(Val(ToyeoSum1), "#,##0.00##"), " ", Format(Val(ToyeoSum2), "#,##0.00##"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")
                .Cells(i, 1, i, 13).ForeColor = Color.Blue
                .Cells(i, 1, i, 13).BackColor = Color.FromArgb(225, 250, 209)

                i = i + 1
                .RowCount = i
                ' The grand total row sums Col4 and Col6 over every detail row.
                SpreadDisplay(i, "", "", " 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶", " ", " ", Format(Val(DanGaGrandSum), "#,##0.00##"), " ", Format(Val(ToyeoGrandSum), "#,##0.00##"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")

                .Cells(i, 0, i, 13).ForeColor = Color.Blue


                ' The trailing empty rows from the 99999 preallocation are dropped by cutting the
                ' sheet just after the last row holding data.
                .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

            End With
        End If


    End Sub

End Class
End Namespace
