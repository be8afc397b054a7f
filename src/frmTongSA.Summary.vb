' Builds the summary grid on the second sheet of sprList from aggregated rows of TSATABLE, in a
' grouping mode chosen by the option buttons. ChartListDisplay breaks each code group down by
' chart and yuhyung and, for every aggregated row, runs a second query on TSLTABLE to fill the
' patient columns. DataDisplay shows one row per code, optionally split by ts_ldrg, and in the
' jinchal mode adds a header and a subtotal row around each jinchal group. Both write rows through
' SpreadDisplay at a running row index, add a grand-total row, and then trim the sheet to its last
' non-empty data row.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rec counts source rows for the progress bar, while Rec1 is the next grid row to write, so
    ''' the grand total lands directly after the last data row. KtTable is used as already set; this
    ''' method does not choose it.
    ''' </summary>
    Private Sub ChartListDisplay()
        Dim Load_DataSet As New DataTable
        Dim Load_DataSet2 As New DataTable

        Dim LoadSql As String = "", cYmd As String
        Dim TotalRecord As Long = 0
        Dim Rec As Long = 0

        Dim Rec1 As Long = 0
        Dim sCodeName As String = ""
        Dim dTotsik As Double = 0
        Dim dAmount As Double = 0

        Dim Code1 As String = ""
        Dim DJang As String = ""
        Dim dToyeo As Double = 0
        Dim dCount As Double = 0
        Dim dTamount As Double = 0


        Dim sRowNo As String = ""
        Dim sChartNo As String = ""
        Dim sYuhyung As String = ""

        Dim sMyung As String = ""
        Dim sSex As String = ""
        Dim sSkCode As String = ""
        Dim sJumin As String = ""
        Dim sJuso As String = ""
        Dim sJinchalMyung As String = ""
        Dim sBSCode As String = ""
        Dim sGu As String = ""

        ' In the item-code mode one row is produced per chart, yuhyung, item code, name, in/out
        ' flag, gu and unit price; with optHang checked ts_hcode is also grouped, so the same item
        ' under two hcodes yields two rows.
        If optPCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "단 가"

            LoadSql = ""
            LoadSql = LoadSql & vbLf & "SELECT ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3, SUM(ts_toyeo) AS col4, ts_danga AS col5"
            LoadSql = LoadSql & vbLf & "     , SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8, ts_gu, ts_ycode "
            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & " "
            If optHang.CheckState = CheckState.Checked Then
                LoadSql = LoadSql & vbLf & "GROUP BY  ts_chart, ts_yuhyung, ts_hcode, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
            Else
                LoadSql = LoadSql & vbLf & "GROUP BY  ts_chart, ts_yuhyung, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga"
            End If
            LoadSql = LoadSql & vbLf & "ORDER BY col1, col7, col8 "

        ElseIf optHCode.CheckState = CheckState.Checked Then
            ' In the code-level modes col5 holds a count rather than a unit price, so the column
            ' header is relabelled to match.
            sprList.Sheets(1).Columns("단가").Label = "인원수"

            LoadSql = ""
            LoadSql = LoadSql & vbLf & "SELECT ts_hcode AS col1, kt_myung AS col2, SUM(ts_toyeo) AS col4"
            ' The distinct count is over chart and date pairs: one chart seen on two dates counts
            ' 2, while two entries for the same chart on the same date count 1.
            LoadSql = LoadSql & vbLf & "     , COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8, ts_ycode "
            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & ", " & KtTable & " "
            ' The join picks the kt entry whose first two characters equal ts_hcode and whose
            ' third and fourth characters are '00', which supplies the name for the top-level
            ' code.
            LoadSql = LoadSql & vbLf & "WHERE LEFT(kt_code, 2) = ts_hcode "
            LoadSql = LoadSql & vbLf & "AND MID(kt_code, 3, 2) = '00' "
            LoadSql = LoadSql & vbLf & "GROUP BY ts_chart, ts_yuhyung  , ts_hcode, kt_myung"
            LoadSql = LoadSql & vbLf & "ORDER BY col1, col7, col8 "
        ElseIf optMCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"

            LoadSql = ""
            ' col1 joins the two codes, so hcode "12" and mcode "34" give "1234"; the kt entry is
            ' matched on both two-character parts.
            LoadSql = LoadSql & vbLf & "SELECT CONCAT(ts_hcode, ts_mcode) AS col1, kt_myung AS col2, SUM(ts_toyeo) AS col4"
            LoadSql = LoadSql & vbLf & "     , COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8, ts_ycode "
            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & ", " & KtTable & " "
            LoadSql = LoadSql & vbLf & "WHERE LEFT(kt_code, 2) = ts_hcode "
            LoadSql = LoadSql & vbLf & "AND MID(kt_code, 3, 2) = ts_mcode "
            LoadSql = LoadSql & vbLf & "GROUP BY ts_chart, ts_yuhyung  , ts_hcode, kt_myung "
            LoadSql = LoadSql & vbLf & "ORDER BY col1, col7, col8 "
        End If

        ' With no rows the method returns before the grid is cleared or the progress bar is shown,
        ' so the previous contents stay on screen.
        Load_DataSet = modCommon.My_SELECT(modCommon.myCon, LoadSql, "test")
        If Load_DataSet.Rows.Count = 0 Then
            Load_DataSet = Nothing
            Exit Sub
        End If

        dTotsik = 0
        dAmount = 0

        BarVisible(True, Nothing)

        TotalRecord = Load_DataSet.Rows.Count
        With sprList.Sheets(1)
            ' Setting the count to zero first drops any cells left from an earlier run before the
            ' new size is applied.
            .RowCount = 0
            .RowCount = TotalRecord
        End With

        For Each Dr As DataRow In Load_DataSet.Rows
            Application.DoEvents()
            Rec += 1
            Dim sYcode As String = Trim(Dr("ts_ycode") & "")
            sRowNo = ""
            sCodeName = ""

            ' Rows arrive ordered by col1, so each code forms a contiguous run; Code1 remembers
            ' the last code shown and only the first row of a run gets the code and name. For
            ' codes A, A, B the first column reads A, blank, B.
            If Trim(Code1) <> Trim(Dr("Col1") & "") Then
                sRowNo = Trim(Dr("Col1") & "")
                sCodeName = Trim(Dr("Col2") & "")
                Code1 = Trim(Dr("Col1") & "")
            End If

            DJang = ""
            If optPCode.CheckState = CheckState.Checked Then
                ' A col3 value of "1" maps to 원내; any other value, including empty, maps to 원외.
                DJang = IIf(Trim(Dr("Col3") & "") = "1", "원내", "원외")

                sGu = guNameSeek(Trim(Dr("ts_gu") & ""))
            End If

            dToyeo = 0
            dCount = 0
            dTamount = 0

            sChartNo = ""
            sYuhyung = ""
            sMyung = ""
            sSex = ""
            sSkCode = ""
            sJumin = ""
            sJuso = ""
            sJinchalMyung = ""
            sBSCode = ""

            dToyeo = CDbl(Dr("Col4"))
            dCount = CDbl(Dr("Col5"))
            dTamount = CDbl(Dr("Col6"))

            sChartNo = Trim(Dr("Col7") & "")
            sYuhyung = Trim(Dr("Col8") & "")

            Dim sSkMyung As String = ""

            LoadSql = ""
            ' One extra query per aggregated row fetches the patient record for that chart and
            ' yuhyung; Decryptsql builds the select expression for sa_jumin under the same alias
            ' so the value can be read back by that name.
            LoadSql = LoadSql & vbLf & "SELECT sa_saup, sa_ymd, sa_suname, " & Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode FROM " & TSLTABLE & " "
            LoadSql = LoadSql & vbLf & "WHERE sa_chart = '" & MySqlHelper.EscapeString(sChartNo) & "' "
            LoadSql = LoadSql & vbLf & "AND sa_yuhyung = '" & MySqlHelper.EscapeString(sYuhyung) & "' "

            Load_DataSet2 = My_SELECT(myCon, LoadSql, "test")
            ' Only the first matching record is used; when none matches, the patient columns stay
            ' blank and the row is still written.
            If Load_DataSet2.Rows.Count > 0 Then
                ' The kSetup11 flag of the record's own saup decides which name table skNameSeek
                ' consults, together with sa_ymd as the reference date.
                Dim cOldGojepan As Boolean = (WKSREC(Trim(Load_DataSet2.Rows(0).Item("sa_saup") & "")).kSetup11 = "Y")
                sMyung = Trim(Load_DataSet2.Rows(0).Item("sa_suname") & "")
                ' The stored value is passed to DecryptValue with the record's sa_enctype, so
                ' records written under different encryption types can share one listing.
                sJumin = DecryptValue(Trim(Load_DataSet2.Rows(0).Item("sa_jumin") & ""), Trim(Load_DataSet2.Rows(0).Item("sa_enctype") & ""))
                sSex = Trim(Load_DataSet2.Rows(0).Item("sa_sex") & "")
                sSkCode = Trim(Load_DataSet2.Rows(0).Item("sa_skcode") & "")
                sJuso = Trim(Load_DataSet2.Rows(0).Item("sa_juso") & "")

                sJinchalMyung = Trim(Load_DataSet2.Rows(0).Item("sa_jinchalname") & "")

                sBSCode = Bstrim(Trim(Load_DataSet2.Rows(0).Item("sa_bscode") & ""), 0)

                cYmd = Trim(Load_DataSet2.Rows(0).Item("sa_ymd") & "")
                If sSkCode <> "" Then
                    sSkMyung = skNameSeek(sSkCode, cYmd, cOldGojepan)
                End If

            End If
            Load_DataSet2 = Nothing

            ' Formats show at least two decimals: 1234.5 becomes "1,234.50" and 3.125 stays
            ' "3.125", while the count format turns 3 into "3.00".
            SpreadDisplay(Rec1, sRowNo, sYcode, sCodeName, DJang, sGu, Format(Val(dToyeo), "#,##0.00##") _
                          , Format(Val(dCount), "##,###,##0.00"), Format(Val(dTamount), "#,##0.00##") _
                          , sChartNo, sYuhyung, sMyung, sJumin, sSex, sSkCode, sSkMyung, " " _
                          , sJinchalMyung, sBSCode, sJuso, "", "", "", "")

            ' Totals accumulate the unformatted doubles, so rounding in the displayed strings does
            ' not affect the sums.
            dTotsik += dToyeo
            dAmount += dTamount

            BarValueDisplay(Rec, TotalRecord)
            Rec1 += 1
        Next
        Load_DataSet = Nothing

        With sprList.Sheets(1)
            ' One row is added for the total, written at Rec1, the index right after the last data
            ' row.
            .RowCount = Rec1 + 1
            SpreadDisplay(Rec1, "", "", " 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶", " ", " ", Format$(Val(dTotsik), "#,##0.00##"), " ", Format$(Val(dAmount), "#,##0.00##") _
                          , " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")
            .Cells(Rec1, 0, Rec1, 13).BackColor = Color.FromArgb(213, 233, 222)

            ' The sheet is cut back to the last row holding data so no empty rows remain below the
            ' total.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

    End Sub
    ''' <summary>
    ''' Saup selects whose kSetup11 setting decides the kt table; callers that pass nothing use
    ''' "01".
    ''' </summary>
    Private Sub DataDisplay(Optional Saup As String = "01")
        Dim Load_DataSet As New DataTable
        Dim LoadSql As String = ""
        Dim TotalRecord As Long = 0
        Dim Rec As Long = 0
        Dim Rec1 As Long = 0

        Dim Tot1 As Double = 0
        Dim Tot2 As Double = 0
        Dim Tot3 As Double = 0
        Dim Tot4 As Double = 0

        Dim sCodeName As String = ""
        Dim sJinchal As String = ""
        Dim sJinchalMyung As String = ""
        Dim Code As String = ""
        Dim Name As String = ""

        Dim sGuName As String = ""
        Dim ycode As String = ""
        Dim ldrg As String = ""

        ' The end date loses its dashes, e.g. a YYYY-MM-DD text becomes YYYYMMDD, and is passed to
        ' jinchalMyungSeek to resolve the jinchal names.
        Name = Replace(Public_Main.dt_Eymd.Text, "-", "")

        With sprList.Sheets(1)
            .RowCount = 0
            ' A large row count is reserved up front so rows can be written by index; the final
            ' trim removes what is not used.
            .RowCount = 99999
        End With

        LoadSql = " "

        ' kSetup11 equal to "Y" switches the code table to hkt; any other value keeps kt.
        If WKSREC(Saup).kSetup11 <> "Y" Then
            KtTable = WSREC.DBDir & ".kt"
        Else
            KtTable = WSREC.DBDir & ".hkt"
        End If

        If optPCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "단 가"
            LoadSql = ""
            LoadSql = LoadSql & vbLf & "SELECT ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3, SUM(ts_toyeo) AS col4, ts_danga AS col5, SUM(ts_kumak) AS col6, ts_gu, ts_ycode, ts_ldrg "
            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & " "
            If optHang.CheckState = CheckState.Checked Then
                ' With chkLDrg checked, ts_ldrg leads both the grouping and the ordering, so every
                ' code is split and listed by its ldrg value first.
                LoadSql = LoadSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
                LoadSql = LoadSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
            Else
                LoadSql = LoadSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
                LoadSql = LoadSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
            End If

        ElseIf optHCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"
            LoadSql = ""
            LoadSql = LoadSql & vbLf & "SELECT ts_hcode AS col1, kt_myung AS col2, SUM(ts_toyeo) AS col4, COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_ycode, ts_ldrg "

            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & ", " & KtTable & " "
            LoadSql = LoadSql & vbLf & "WHERE LEFT(kt_code, 2) = ts_hcode "
            LoadSql = LoadSql & vbLf & "AND MID(kt_code, 3, 2) = '00' "

            LoadSql = LoadSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, kt_myung"
            LoadSql = LoadSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, kt_myung"
        ElseIf optMCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"
            LoadSql = ""
            LoadSql = LoadSql & vbLf & "SELECT CONCAT(ts_hcode, ts_mcode) AS col1, kt_myung AS col2, SUM(ts_toyeo) AS col4, COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_ycode, ts_ldrg "
            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & ", " & KtTable & " "
            LoadSql = LoadSql & vbLf & "WHERE LEFT(kt_code, 2) = ts_hcode "
            LoadSql = LoadSql & vbLf & "AND MID(kt_code, 3, 2) = ts_mcode "

            LoadSql = LoadSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_mcode, kt_myung "
            LoadSql = LoadSql & vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_mcode, kt_myung "
        ElseIf optJinchal.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "단 가"
            LoadSql = ""
            ' ts_jinchal comes first in the ORDER BY so that each jinchal value forms one
            ' contiguous block, which the subtotal logic in the loop depends on.
            LoadSql = LoadSql & vbLf & "SELECT ts_jinchal, ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3, SUM(ts_toyeo) AS col4, ts_danga AS col5, SUM(ts_kumak) AS col6, ts_gu, ts_ycode, ts_ldrg "
            LoadSql = LoadSql & vbLf & "FROM " & TSATABLE & " "

            LoadSql = LoadSql & vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_jinchal, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
            LoadSql = LoadSql & vbLf & "ORDER BY ts_jinchal, " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga "
        End If

        Load_DataSet = modCommon.My_SELECT(modCommon.myCon, LoadSql, "test")
        ' Unlike ChartListDisplay, an empty result here also clears the grid.
        If Load_DataSet.Rows.Count = 0 Then
            Load_DataSet = Nothing
            sprList.Sheets(1).RowCount = 0
            Exit Sub
        End If

        Tot3 = 0
        Tot4 = 0

        Tot1 = 0
        Tot2 = 0

        BarVisible(True, Nothing)

        TotalRecord = Load_DataSet.Rows.Count
        Rec = 0

        With sprList.Sheets(1)
            For Each Dr As DataRow In Load_DataSet.Rows
                Application.DoEvents()
                Rec += 1

                If optJinchal.CheckState = CheckState.Checked Then
                    sJinchal = Trim(Dr("ts_jinchal") & "")
                    ' A change of jinchal closes the previous group with a subtotal row (skipped
                    ' for the very first group, when Code is still empty) and opens a header row
                    ' for the new one. For values X, X, Y the grid gets header X, two rows,
                    ' subtotal X, header Y, one row, then subtotal Y after the loop.
                    If Trim(Code) <> Trim(sJinchal) Then
                        If Trim(Code) <> "" Then
                            .RowCount = Rec1 + 1
                            SpreadDisplay(Rec1, "", "", " 【 소 계 】‥‥‥‥‥‥‥‥‥‥▶", " ", " ", Format$(Val(Tot1), "#,##0.00##"), " ", Format$(Val(Tot2), "#,##0.00##") _
                                      , " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")
                            ' JinchalList gets one entry per jinchal group, carrying its code,
                            ' name and the two group totals.
                            JinchalList.Add(New SAModel(Code, sJinchalMyung, Tot1, Tot2))
                            .Cells(Rec1, 1, Rec1, 13).BackColor = Color.FromArgb(195, 252, 195)
                            Rec1 += 1
                        End If
                        ' Tot1 and Tot2 restart for each group, while Tot3 and Tot4 are never
                        ' reset and carry the grand total.
                        Tot1 = 0
                        Tot2 = 0

                        sJinchalMyung = jinchalMyungSeek(sJinchal, Name, "")
                        .RowCount = Rec1 + 1
                        SpreadDisplay(Rec1, sJinchal, "", sJinchalMyung, "", "", "", "", "" _
                                      , " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")

                        .Cells(Rec1, 0, Rec1, 13).BackColor = Color.FromArgb(252, 223, 195)
                        Rec1 += 1
                        Code = Trim(sJinchal)
                    End If
                End If

                sGuName = ""
                sCodeName = ""
                ' Only the item-code and jinchal modes return col3 and a meaningful ts_gu, so the
                ' in/out label and gu name are filled just there.
                If optPCode.CheckState = CheckState.Checked Or optJinchal.CheckState = CheckState.Checked Then

                    sGuName = IIf(Trim(Dr("Col3") & "") = "1", "원내", "원외")
                    sCodeName = guNameSeek(Trim(Dr("ts_gu") & ""))
                End If
                ycode = Trim(Dr("ts_ycode") & "")
                ' The ldrg value goes to the last grid column only when chkLDrg is checked, since
                ' otherwise rows are not split by it.
                ldrg = If(chkLDrg.Checked, Trim(Dr("ts_ldrg") & ""), "")
                SpreadDisplay(Rec1, Trim(Dr("Col1") & ""), ycode, Trim(Dr("Col2") & ""), sGuName, sCodeName, Format(Val(Dr("Col4")), "#,##0.00##") _
                              , Format(Val(Dr("Col5")), "##,###,##0.00"), Format(Val(Dr("Col6")), "#,##0.00##") _
                              , " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", ldrg)

                ' SAList receives one entry per data row with the code, name and the unformatted
                ' col4 and col5 values.
                SAList.Add(New SAModel(Trim(Dr("Col1") & ""), Trim(Dr("Col2") & ""), Format(Val(Dr("Col4")), ""), Format(Val(Dr("Col5")), "")))

                Tot1 += Dr("Col4")
                Tot2 += Dr("Col6")
                Tot3 += Dr("Col4")
                Tot4 += Dr("Col6")

                BarValueDisplay(Rec, TotalRecord)
                Rec1 += 1
            Next
            TongGraphVisbile(True)

            ' The last group has no later change of jinchal to close it, so its subtotal and
            ' JinchalList entry are written here after the loop.
            If optJinchal.CheckState = CheckState.Checked Then
                SpreadDisplay(Rec1, "", "", " 【 소 계 】‥‥‥‥‥‥‥‥‥‥▶", " ", " ", Format$(Tot1, "#,##0.00##"), " " _
                                      , Format$(Tot2, "#,##0.00##"), " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")
                .Cells(Rec1, 1, Rec1, 13).BackColor = Color.FromArgb(195, 252, 195)

                JinchalList.Add(New SAModel(Code, sJinchalMyung, Tot1, Tot2))
                Rec1 += 1
            End If

            ' The grand total follows any final subtotal and sums every data row across all
            ' groups.
            SpreadDisplay(Rec1, "", "", " 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶", " ", " ", Format$(Val(Tot3), "#,##0.00##"), " ", Format$(Val(Tot4), "#,##0.00##") _
                          , " ", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", "", "", "", "")

            .Cells(Rec1, 0, Rec1, 13).BackColor = Color.FromArgb(213, 233, 222)
            Rec1 += 1
            ' Trimming to the last non-empty data row removes the unused part of the rows reserved
            ' at the start.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

        Load_DataSet = Nothing
    End Sub

End Class
End Namespace
