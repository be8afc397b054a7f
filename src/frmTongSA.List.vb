' Fills the second sheet of the sprList grid with a grouped listing from a LEFT JOIN of TSLTABLE
' rows onto TSATABLE rows. The grouping level (hcode, hcode+mcode, or item code) comes from the
' option buttons. Rows arrive ordered by the group key col1, and the loop writes one detail row
' per result row through SpreadDisplay. It inserts a coloured subtotal row whenever col1 changes
' and ends with a grand total row. Group and grand sums live in locals for the length of the call,
' and BarVisible and BarValueDisplay drive a progress bar for the loop.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ConvenientLib
Imports cspModCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Saup selects the WKSREC entry whose kSetup11 flag decides whether KtTable gets the ".hkt" or
    ''' ".kt" suffix on DBDir.
    ''' </summary>
    Private Sub ListDisplay(Optional ByVal Saup As String = "01")
        Dim sREad As New DataTable
        Dim sqlText As String = ""

        Dim i As Long = 0
        Dim Lrow As Long = 0
        Dim nRow As Long = 0

        ' Starts empty, so the first row opens a group unless its col1 is itself blank; in that
        ' case the Else branch runs and no subtotal name is ever set for those rows.
        Dim strBefCode As String = "" '이전 Ycode를 비교하기 위한 것
        Dim strBefName As String = ""

        Dim fndSum As Double = 0
        Dim fndGSum As Double = 0
        Dim rYoyang As String = ""

        ' GSUMMARY1 carries the current group's name (col2) into its subtotal row, while GFNDSUM1
        ' and GFNDSUM2 hold that group's running sums of col4 and col6.
        Dim GSUMMARY1 As String = "" '그룹용
        Dim GFNDSUM1 As Double = 0
        Dim GFNDSUM2 As Double = 0

        Dim R1AMT As Double = 0
        Dim R2AMT As Double = 0
        Dim R3AMT As Double = 0
        Dim R1CHRT As String = ""
        Dim R2CHRT As String = ""
        Dim GCHART As String = ""
        Dim GYUHYUNG As String = ""

        Dim GAMT1 As String = ""
        Dim GAMT2 As String = ""
        Dim GAMT3 As String = ""
        Dim GAMT4 As String = ""
        Dim GAMT5 As String = ""
        Dim GAMT6 As String = ""
        Dim GAMT7 As String = ""
        Dim GAMT8 As String = ""

        Dim GTEL As String = ""
        Dim GHPTEL As String = ""

        Dim gJinchalname As String = ""
        Dim gLDrg As String = ""

        Dim IsMediYY As Boolean = WKSREC(Saup).kSetup11 = "Y"
        Dim ISTHIRD As String = ""

        KtTable = If(IsMediYY, WSREC.DBDir & ".hkt", WSREC.DBDir & ".kt")

        BarVisible(True, Nothing)

        '하단에 깔리는 FOXPRO 합계라인을 지우는 부분-----------------------------------------------------------------
        With sprList.Sheets(1)
            ' Zeroing the row count first clears any earlier listing. The grid is then sized
            ' generously, and the trailing rows are trimmed after the last data row at the end.
            .RowCount = 0
            .RowCount = 99999
        End With

        ' Exactly one of the three branches builds the query. Each returns the same aliases
        ' col1–col8 plus the patient fields, so the loop below can read rows without knowing the
        ' mode.
        If optHCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"

            sqlText = ""
            sqlText &= vbLf & "SELECT ts_hcode AS col1, ts_hcodename AS col2, SUM(ts_toyeo) AS col4"
            ' Here col5 counts distinct chart/date pairs, not a price, which is why the header
            ' above is relabelled.
            sqlText &= vbLf & "     , COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8 "
            sqlText &= vbLf & "     , sa_suname, " & Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_skmyung, ts_ycode, sa_tel, sa_hptel, ts_ldrg "
            sqlText &= vbLf & "FROM " & TSLTABLE & " LEFT JOIN " & TSATABLE & " ON sa_saup = ts_saup AND sa_weibgu = ts_weibgu AND sa_chart = ts_chart AND sa_yuhyung = ts_yuhyung AND sa_jinchal = ts_jinchal AND sa_ymd = ts_ymd "
            sqlText &= vbLf & "WHERE ts_ymd IS NOT NULL "
            ' Grouping includes ts_chart and ts_yuhyung, so each result row is one chart per code.
            ' With chkLDrg, ts_ldrg leads the ORDER BY, so one hcode can appear in several
            ' separate runs, and each run gets its own subtotal.
            sqlText &= vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_hcodename, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
            sqlText &= vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_hcodename, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")

        ElseIf optMCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "인원수"

            sqlText = ""
            ' Concatenating hcode and mcode makes the group key unique per pair, so an mcode that
            ' repeats under different hcodes still breaks into separate groups.
            sqlText &= vbLf & "SELECT CONCAT(ts_hcode, ts_mcode) AS col1, ts_mcodename AS col2, SUM(ts_toyeo) AS col4"
            sqlText &= vbLf & "     , COUNT(DISTINCT ts_chart, ts_ymd) AS col5, SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8 "
            sqlText &= vbLf & "     , sa_suname, " & Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_skmyung, ts_ycode, sa_tel, sa_hptel, ts_ldrg "
            sqlText &= vbLf & "FROM " & TSLTABLE & " LEFT JOIN " & TSATABLE & " ON sa_saup = ts_saup AND sa_weibgu = ts_weibgu AND sa_chart = ts_chart AND sa_yuhyung = ts_yuhyung AND sa_jinchal = ts_jinchal AND sa_ymd = ts_ymd "
            sqlText &= vbLf & "WHERE ts_ymd IS NOT NULL "
            sqlText &= vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_mcode, ts_mcodename, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
            sqlText &= vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_mcode, ts_mcodename, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")

        ElseIf optPCode.CheckState = CheckState.Checked Then
            sprList.Sheets(1).Columns("단가").Label = "단 가"

            sqlText = ""
            ' In item mode col3 is the in/out flag and col5 is the unit price, grouped as part of
            ' the key, so one item at two prices yields two rows.
            sqlText &= vbLf & "SELECT ts_yscode AS col1, ts_myung AS col2, ts_inout AS col3, SUM(ts_toyeo) AS col4, ts_danga AS col5 "
            sqlText &= vbLf & "     , SUM(ts_kumak) AS col6, ts_chart as col7, ts_yuhyung as col8, ts_gu "
            sqlText &= vbLf & "     , sa_suname, " & Decryptsql("sa_jumin", "sa_jumin") & ", sa_sex, sa_skcode, sa_juso, sa_enctype, sa_jinchal, sa_jinchalname, sa_bscode, sa_skmyung, ts_ycode, sa_tel, sa_hptel, ts_ldrg "
            sqlText &= vbLf & "FROM " & TSLTABLE & " LEFT JOIN " & TSATABLE & " ON sa_saup = ts_saup AND sa_weibgu = ts_weibgu AND sa_chart = ts_chart AND sa_yuhyung = ts_yuhyung AND sa_jinchal = ts_jinchal AND sa_ymd = ts_ymd "
            sqlText &= vbLf & "WHERE ts_ymd IS NOT NULL "
            ' With optHang, ts_hcode is prepended to the grouping and ordering, so items sort
            ' under their hcode instead of purely by item code.
            If optHang.CheckState = CheckState.Checked Then
                sqlText &= vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
                sqlText &= vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_hcode, ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")

            Else
                sqlText &= vbLf & "GROUP BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")
                sqlText &= vbLf & "ORDER BY " & If(chkLDrg.Checked, "ts_ldrg, ", "") & " ts_yscode, ts_myung, ts_inout, ts_gu, ts_danga, ts_chart, ts_yuhyung " & If(chkWard.Checked, ", sa_bscode", "")

            End If
        End If

        sREad = My_Select(myCon, sqlText, "test")

        ' No rows clears the grid entirely and skips the totals, so no empty total line is shown.
        If sREad.Rows.Count = 0 Then
            sREad = Nothing
            sprList.Sheets(1).RowCount = 0
            Exit Sub
        End If

        '-------------------------구분에 따른 변수선언 및 초기화
        i = 0
        fndSum = 0
        fndGSum = 0
        Lrow = sREad.Rows.Count

        For Each dr As DataRow In sREad.Rows
            DoEvents(50)
            i += 1

            '----------------------------------------------------------------------------------------------------------------------------------------
            R1CHRT = ""
            R2CHRT = ""
            ISTHIRD = ""
            '----------------------------------------------------------------------------------------------------------------------------------------

            If Trim(strBefCode) <> Trim(dr("Col1") & "") Then
                ' Skipped before the first group, because GSUMMARY1 is still empty there.
                If Trim(GSUMMARY1) <> "" Then

                    ' Subtotal rows carry only the col4 and col6 sums; col5 stays blank because it
                    ' is a price or a count, not summed.
                    Call SpreadDisplay(nRow, "", "", "【 소 계 】" & GSUMMARY1, " ", " " _
                                        , Format(Val(GFNDSUM1), "#,##0.00##"), " ", Format(Val(GFNDSUM2), "#,##0.00##") _
                                        , " ", " ", " ", " ", " ", " ", " ", " ", " ", " " _
                                        , "", "", "", "", "")

                    With sprList.Sheets(1)
                        .Cells(nRow, 1, nRow, 13).ForeColor = Color.Blue
                        .Cells(nRow, 1, nRow, 13).BackColor = Color.FromArgb(225, 250, 209)

                    End With
                    nRow += 1
                End If

                R1CHRT = Trim(dr("Col1") & "")
                R2CHRT = Trim(dr("Col2") & "")
                ISTHIRD = Trim(dr("ts_ycode") & "")

                strBefCode = Trim(dr("Col1") & "")

                ' Sums reset after the previous subtotal is written, so the current row's amounts
                ' are added to the new group below.
                GSUMMARY1 = Trim(dr("Col2") & "")
                GFNDSUM1 = 0
                GFNDSUM2 = 0

            Else
                If chkNotDuplicate.CheckState = CheckState.Checked Then
                    R1CHRT = Trim(dr("Col1") & "")
                    R2CHRT = Trim(dr("Col2") & "")
                    ISTHIRD = Trim(dr("ts_ycode") & "")
                End If
            End If

            rYoyang = ""
            gJinchalname = ""

            If optPCode.CheckState = CheckState.Checked Then
                ' Only "1" maps to 원내; any other value, including blank, shows 원외.
                rYoyang = IIf(Trim(dr("Col3") & "") = "1", "원내", "원외")
                gJinchalname = guNameSeek(Trim(dr("ts_gu") & ""))
            End If

            R1AMT = 0
            R2AMT = 0
            R3AMT = 0
            GCHART = ""
            GYUHYUNG = ""
            GAMT1 = ""
            GAMT2 = ""
            GAMT3 = ""
            GAMT6 = ""
            GAMT7 = ""

            'OUTPUT TO WDATA FIELDS (하필요한것만)
            R1AMT = dr("Col4")
            R2AMT = dr("Col5")
            R3AMT = dr("Col6")
            GCHART = Trim(dr("Col7") & "")
            GYUHYUNG = Trim(dr("Col8") & "")

            GAMT1 = Trim(dr("sa_suname") & "")
            ' The jumin value is passed with its sa_enctype so DecryptValue can pick the matching
            ' decoding.
            GAMT2 = DecryptValue(Trim(dr("sa_jumin") & ""), Trim(dr("sa_enctype") & ""))
            GAMT3 = Trim(dr("sa_sex") & "")
            GAMT7 = Trim(dr("sa_skcode") & "")
            GAMT6 = Trim(dr("sa_juso") & "")
            GAMT4 = Trim(dr("sa_jinchal") & "") + Space(1) + Trim(dr("sa_jinchalname") & "")
            GAMT5 = Bstrim(Trim(dr("sa_bscode") & ""), 0)
            GAMT8 = Trim(dr("sa_skmyung") & "")
            GTEL = Trim(dr("sa_tel") & "")
            GHPTEL = Trim(dr("sa_hptel") & "")
            gLDrg = If(chkLDrg.Checked, Trim(dr("ts_ldrg") & ""), "")

            ' The position of each argument decides the grid column, so adding a field means
            ' matching SpreadDisplay's parameter order. Col5 uses a different format from col4 and
            ' col6.
            Call SpreadDisplay(nRow, R1CHRT, ISTHIRD, R2CHRT, rYoyang, gJinchalname _
                                , Format(Val(R1AMT), "#,##0.00##"), Format(Val(R2AMT), "##,###,##0.00"), Format(Val(R3AMT), "#,##0.00##") _
                                , GCHART, GYUHYUNG, GAMT1, GAMT2, GAMT3, GAMT7, GAMT8, " " _
                                , GAMT4, GAMT5, GAMT6, "", GTEL, GHPTEL, gLDrg)

            ' Each detail row feeds both the group sums and the grand sums; col5 is never
            ' accumulated.
            GFNDSUM1 += R1AMT
            GFNDSUM2 += R3AMT

            fndSum += R1AMT
            fndGSum += R3AMT

            Call BarValueDisplay(i, Lrow)

            nRow += 1
        Next

        sREad = Nothing

        With sprList.Sheets(1)
            ' The loop emits a subtotal only on a key change, so the last group's subtotal must be
            ' written here.
            If Trim(GSUMMARY1) <> "" Then

                Call SpreadDisplay(nRow, "", "", "【 소 계 】" & GSUMMARY1, " ", " " _
                                      , Format(Val(GFNDSUM1), "#,##0.00##"), " ", Format(Val(GFNDSUM2), "#,##0.00##") _
                                      , " ", " ", " ", " ", " ", " ", " ", " ", " ", " " _
                                      , "", "", "", "", "")

                .Cells(nRow, 1, nRow, 13).ForeColor = Color.Blue
                .Cells(nRow, 1, nRow, 13).BackColor = Color.FromArgb(225, 250, 209)

                nRow += 1
            End If
            ' Guarantees a row exists for the grand total at nRow.
            .RowCount = nRow + 1

            Call SpreadDisplay(nRow, "", "", " 【 합 계 】‥‥‥‥‥‥‥‥‥‥▶", " ", " " _
                                  , Format(Val(fndSum), "#,##0.00##"), " ", Format(Val(fndGSum), "#,##0.00##") _
                                  , " ", " ", " ", " ", " ", " ", " ", " ", " ", " " _
                                  , "", "", "", "", "")

            ' Unlike subtotals, the total row is coloured from column 0 and uses a different
            ' background.
            .Cells(nRow, 0, nRow, 13).ForeColor = Color.Blue
            .Cells(nRow, 0, nRow, 13).BackColor = Color.FromArgb(213, 233, 222)

            ' Shrinks the oversized sheet to end at the total row, dropping the unused rows set up
            ' at the start.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

    End Sub
End Class
End Namespace
