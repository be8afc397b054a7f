Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Text
Imports ConvenientLib
Imports cspModCommon

Namespace lanraLio
Partial Public Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Adds one unit's totals from tITR into column i of the main grid. Each row reads the cell's
    ''' shown text, drops the commas, adds the unit's figure and writes the sum back as "#,###".
    ''' Calling it for several units on the same column therefore sums them: a cell showing "1,200"
    ''' plus a Cash of 300 becomes "1,500". A zero figure leaves its cell as it was.
    ''' </summary>
    Private Sub SpreadDisplay(tITR() As ilTong, Saup As String, i As Integer)

        ' Saup is the two-digit unit number, so CInt("03") gives index 3 into tITR.
        Dim s As Integer = CInt(Saup)

        With spr_main.Sheets(0)
            ' Rows 0 to 10 hold payment amounts and are filled here only outside the 진료 view. In
            ' that view SpreadDisplay_Jinryo writes its treatment amounts into the same rows.
            If _searchCriteria.Gubun <> "진료" Then
                If Val(tITR(s).SunapChong) <> 0 Then .Cells(0, i).Value = Format(Val(Replace(.Cells(0, i).Value, ",", "")) + Val(tITR(s).SunapChong), "#,###")
                If Val(tITR(s).Cash) <> 0 Then .Cells(1, i).Value = Format(Val(Replace(.Cells(1, i).Value, ",", "")) + Val(tITR(s).Cash), "#,###")
                If Val(tITR(s).Cashyong) <> 0 Then .Cells(2, i).Value = Format(Val(Replace(.Cells(2, i).Value, ",", "")) + Val(tITR(s).Cashyong), "#,###")
                If Val(tITR(s).Card) <> 0 Then .Cells(3, i).Value = Format(Val(Replace(.Cells(3, i).Value, ",", "")) + Val(tITR(s).Card), "#,###")
                If Val(tITR(s).TongSunap) <> 0 Then .Cells(4, i).Value = Format(Val(Replace(.Cells(4, i).Value, ",", "")) + Val(tITR(s).TongSunap), "#,###")
                If Val(tITR(s).WeSunap) <> 0 Then .Cells(5, i).Value = Format(Val(Replace(.Cells(5, i).Value, ",", "")) + Val(tITR(s).WeSunap), "#,###")
                If Val(tITR(s).WeHbSunap) <> 0 Then .Cells(6, i).Value = Format(Val(Replace(.Cells(6, i).Value, ",", "")) + Val(tITR(s).WeHbSunap), "#,###")
                If Val(tITR(s).TeSunp) <> 0 Then .Cells(7, i).Value = Format(Val(Replace(.Cells(7, i).Value, ",", "")) + Val(tITR(s).TeSunp), "#,###")
                If Val(tITR(s).JungSunap) <> 0 Then .Cells(8, i).Value = Format(Val(Replace(.Cells(8, i).Value, ",", "")) + Val(tITR(s).JungSunap), "#,###")
                If Val(tITR(s).IbHbSunap) <> 0 Then .Cells(9, i).Value = Format(Val(Replace(.Cells(9, i).Value, ",", "")) + Val(tITR(s).IbHbSunap), "#,###")
                If Val(tITR(s).MisuSunap) <> 0 Then .Cells(10, i).Value = Format(Val(Replace(.Cells(10, i).Value, ",", "")) + Val(tITR(s).MisuSunap), "#,###")
            End If
            ' Rows 11 to 19 hold counts of visits, patients in hospital and ER visits, and are
            ' filled in every view.
            If Val(tITR(s).WeCnt) <> 0 Then .Cells(11, i).Value = Format(Val(Replace(.Cells(11, i).Value, ",", "")) + Val(tITR(s).WeCnt), "#,###")

            If Val(tITR(s).Chojin) <> 0 Then .Cells(12, i).Value = Format(Val(Replace(.Cells(12, i).Value, ",", "")) + Val(tITR(s).Chojin), "#,###")
            If Val(tITR(s).Jaejin) <> 0 Then .Cells(13, i).Value = Format(Val(Replace(.Cells(13, i).Value, ",", "")) + Val(tITR(s).Jaejin), "#,###")
            If Val(tITR(s).Gajung) <> 0 Then .Cells(14, i).Value = Format(Val(Replace(.Cells(14, i).Value, ",", "")) + Val(tITR(s).Gajung), "#,###")
            If Val(tITR(s).Kita) <> 0 Then .Cells(15, i).Value = Format(Val(Replace(.Cells(15, i).Value, ",", "")) + Val(tITR(s).Kita), "#,###")
            If Val(tITR(s).YesterJae) <> 0 Then .Cells(16, i).Value = Format(Val(Replace(.Cells(16, i).Value, ",", "")) + Val(tITR(s).YesterJae), "#,###")

            ' Row 17 is not summed. It is overwritten with "admitted / discharged" text from the
            ' counts IbteQuery gathered, and it stays as it was when both counts are zero.
            If Val(tITR(s).TodayIb) <> 0 Or Val(tITR(s).TodayTe) <> 0 Then
                .Cells(17, i).Value = Val(tITR(s).TodayIb) & "     /     " & Val(tITR(s).TodayTe)
            End If

            If Val(tITR(s).TodayJae) <> 0 Then .Cells(18, i).Value = Format(Val(Replace(.Cells(18, i).Value, ",", "")) + Val(tITR(s).TodayJae), "#,###")
            If Val(tITR(s).ErWe) <> 0 Then .Cells(19, i).Value = Format(Val(Replace(.Cells(19, i).Value, ",", "")) + Val(tITR(s).ErWe), "#,###")

            ' Row 20 is reset to 0 on every call.
            .Cells(20, i).Value = 0
        End With
    End Sub

    ''' <summary>
    ''' Fills the 양방 and 한방 columns for the 진료 view. Key "Y" goes to 양방 and every other key to 한방.
    ''' Rows 0-4 take the All totals, rows 5-7 the outpatient (We) totals and rows 8-10 the
    ''' inpatient (Ib) totals. Cells are overwritten, not added to, so each key's values replace
    ''' what its column held.
    ''' </summary>
    Private Sub SpreadDisplay_Jinryo(DicTR As Dictionary(Of String, ilTong))

        If _searchCriteria.Gubun <> "진료" Then Exit Sub
        If DicTR.Count = 0 Then Exit Sub

        With spr_main.Sheets(0)
            For Each yu In DicTR.Keys
                Dim colN As Integer = If(yu = "Y", .Columns("양방").Index, .Columns("한방").Index)
                Dim AMT As Func(Of Double, String) = Function(kumak) kumak.ToString("#,###")

                .Cells(0, colN).Value = AMT(DicTR(yu).All.ChongKumak)
                .Cells(1, colN).Value = AMT(DicTR(yu).All.SujinKumak)
                .Cells(2, colN).Value = AMT(DicTR(yu).All.ChungKumak)
                .Cells(3, colN).Value = AMT(DicTR(yu).All.BoninKumak)
                .Cells(4, colN).Value = AMT(DicTR(yu).All.BigupKumak)

                .Cells(5, colN).Value = AMT(DicTR(yu).We.ChongKumak)
                .Cells(6, colN).Value = AMT(DicTR(yu).We.ChungKumak)
                .Cells(7, colN).Value = AMT(DicTR(yu).We.BoninKumak)

                .Cells(8, colN).Value = AMT(DicTR(yu).Ib.ChongKumak)
                .Cells(9, colN).Value = AMT(DicTR(yu).Ib.ChungKumak)
                .Cells(10, colN).Value = AMT(DicTR(yu).Ib.BoninKumak)
            Next
        End With
    End Sub


    Private Sub IbteQuery(ByRef tITR() As ilTong, Saup As String, Symd As String, Eymd As String)
        Dim Str As String
        Dim MyData As DataTable

        Dim JinCode As String = ""
        Dim JinMyung As String = ""
        Dim JinYuHyung As String = ""

        With IbTeSpread.Sheets(0)
            Dim ibttym As String

            ' Pass 1 lists admissions whose it_ibymd lies in Symd..Eymd. Pass 2 lists discharges
            ' (it_gubun = '2') whose it_teymd lies in that range. ibttym names the date column of
            ' the current pass and is used in GROUP BY and ORDER BY, so each chart appears once
            ' per date.
            For i As Integer = 1 To 2
                ibttym = If(i = 1, "it_ibymd", "it_teymd")

                ' it and ich are matched on the stay key and the admission date. Only rows of this
                ' unit with ch_jabo = '0' are taken.
                Str = String.Format("
				SELECT it_ibymd, it_teymd, it_chart, it_bscode, it_suname, it_jinchal, ch_yuhyung
				FROM it, ich   
				WHERE  it_auto = ch_itauto
				AND ch_ibymd = it_ibymd 
				AND ch_saup = '{0}' 
				AND ch_jabo ='0' ", Saup)

                If i = 1 Then
                    Str &= String.Format("
				AND it_ibymd >= '{0}'
				AND it_ibymd <= '{1}' ", Symd, Eymd)
                ElseIf i = 2 Then
                    Str &= String.Format("
				AND  it_teymd >= '{0}' 
				AND  it_teymd <= '{1}' 
				AND  it_gubun = '2' ", Symd, Eymd)
                End If

                Str &= String.Format("
				GROUP BY it_chart, {0}
				ORDER BY {1}, it_gubun ASC, it_bscode ASC", ibttym, ibttym)
                MyData = modCommon.My_SELECT(myCon, Str, WSREC.DBDir)
                If MyData.Rows.Count > 0 Then

                    ' Maps ch_yuhyung to the label shown in 유형. Codes 05 to 09 get their own names
                    ' and any other code shows as 보험, so "07" is shown as "07 자보".
                    Dim Protect_fn As Func(Of String, String) = Function(Yu As String)
                                                                    Select Case Yu
                                                                        Case "05"
                                                                            Return "의급"
                                                                        Case "06"
                                                                            Return "일반"
                                                                        Case "07"
                                                                            Return "자보"
                                                                        Case "08"
                                                                            Return "산재"
                                                                        Case "09"
                                                                            Return "100%"
                                                                        Case Else
                                                                            Return "보험"
                                                                    End Select
                                                                End Function

                    ' New rows are appended after the grid's existing rows. Pass 2 discharges
                    ' therefore follow pass 1 admissions, and rows already in the grid are kept.
                    Dim iRow As Integer = .RowCount
                    .RowCount += MyData.Rows.Count

                    For Each DR As DataRow In MyData.Rows
                        Dim JinYuHyung_Ym As String = Trim(DR.Item("ch_yuhyung") & "")
                        Dim ibYmd As String = Trim(DR.Item("it_ibymd") & "")
                        Dim teymd As String = Trim(DR.Item("it_teymd") & "")
                        ' A stay without a discharge date is looked up as of Eymd, and a
                        ' discharged stay as of its discharge date.
                        Dim mdYmd As String = If(teymd = "", Eymd, teymd)
                        Dim bscode As String = Trim(DR.Item("it_bscode") & "")

                        JinCode = Trim(DR.Item("it_jinchal") & "")
                        JinYuHyung = jinchalMyungSeek(JinCode, mdYmd, JinMyung)

                        ' The per-unit counts TodayIb and TodayTe feed row 17 in SpreadDisplay.
                        ' The row colour tells admissions apart from discharges.
                        If i = 1 Then
                            tITR(Val(Saup)).TodayIb += 1
                            .Cells(iRow, 0, iRow, .ColumnCount - 1).BackColor = Color.FromArgb(&HC0, &HFF, &HE0)
                        ElseIf i = 2 Then
                            tITR(Val(Saup)).TodayTe += 1
                            .Cells(iRow, 0, iRow, .ColumnCount - 1).BackColor = Color.FromArgb(&HA0, &HE0, &HFF)
                        End If


                        .Cells(iRow, .Columns("구분").Index).Value = If(i = 1, "입원", "퇴원")
                        ' sFormat turns "20240315" into "2024-03-15" through Val and the mask. A
                        ' blank date stays blank.
                        .Cells(iRow, .Columns("일자").Index).Value = If(i = 1, sFormat(ibYmd, "0000-00-00"), sFormat(teymd, "0000-00-00"))
                        .Cells(iRow, .Columns("병실").Index).Value = cspModCommon.clsIt.GetBsCodeStr(bscode)
                        .Cells(iRow, .Columns("성명").Index).Value = Trim(DR.Item("it_suname")) & ""
                        .Cells(iRow, .Columns("과목").Index).Value = JinMyung & " " & JinYuHyung
                        .Cells(iRow, .Columns("유형").Index).Value = JinYuHyung_Ym & " " & Protect_fn.Invoke(JinYuHyung_Ym)

                        iRow += 1
                    Next

                End If
                MyData = Nothing
            Next

        End With
    End Sub

    ''' <summary>
    ''' Counts the in-hospital patients of unit Saup at the start and at the end of the range. There
    ''' is one query per date, or a single query when Symd equals Eymd. Each returns every stay
    ''' admitted by that date whose unit period (ch_startymd to ch_endymd, blank meaning open)
    ''' covers it.
    ''' </summary>
    Private Sub IbTewonTong(ByRef tITR() As ilTong, Saup As String, Symd As String, Eymd As String)
        Dim tymd As String

        Dim s As Integer = CInt(Val(Saup))

        Dim startDay As Date = getDate(Symd, Date.MinValue)
        Dim endDay As Date = getDate(Eymd, Date.MinValue)

        Dim QueryString As New StringBuilder
        Dim daysYMD = If(Symd = Eymd, {Symd}, {Symd, Eymd})

        ' UNION ALL keeps each date's rows apart, tagged by the ymd column. The GROUP BY gives one
        ' row per distinct combination of its columns.
        For Each tymd In daysYMD
            If QueryString.ToString <> "" Then QueryString.AppendLine(" UNION ALL ")
            QueryString.AppendLine(
            $"
			SELECT '{tymd}' ymd, it_ibymd, it_teymd
			FROM it 
			INNER JOIN ich
			ON it_chart = ch_chart
			AND it_ibymd = ch_ibymd 
			WHERE it_ibymd <= '{tymd}'
			AND ch_startymd <= '{tymd}'
			AND (ch_endymd = '' OR ch_endymd >= '{tymd}')
			AND ch_jabo = '0' 
			AND ch_saup = '{Saup}'
            GROUP BY it_chart, it_ibymd, ch_saup, ch_yuhyung, it_teymd, ch_etc2")
        Next

        Dim MyData = My_SELECT(myCon, QueryString.ToString, WSREC.DBDir)

        If MyData.Rows.Count > 0 Then
            For Each DR As DataRow In MyData.Rows
                tymd = CStr(DR("ymd"))
                Dim ibYmd = Trim(DR.Item("it_ibymd") & "")
                Dim teymd = Trim(DR.Item("it_teymd") & "")
                Dim startDay_de = Sub(ByRef dr_titr As ilTong)
                                      dr_titr.YesterJae += 1
                                  End Sub
                Dim endDay_de = Sub(ByRef dr_titr As ilTong)
                                    dr_titr.TodayJae += 1
                                End Sub

                ' YesterJae counts stays on Symd that were admitted before Symd, the carried-in
                ' patients. TodayJae counts stays on Eymd that were not discharged that day, the
                ' remaining patients. With Symd = Eymd = "20240315", one row meets both tests. A
                ' stay admitted 0310 and still in adds to both counts. One admitted 0315 adds only
                ' to TodayJae. One admitted 0310 and discharged 0315 adds only to YesterJae.
                If tymd = Symd AndAlso ibYmd < Symd Then startDay_de(tITR(s))
                If tymd = Eymd AndAlso teymd <> Eymd Then endDay_de(tITR(s))

            Next
        End If
        MyData.Dispose()

    End Sub

    ''' <summary>
    ''' Counts ER receptions (jd_er = 'Y', jd_check other than '2') in the range and adds them to
    ''' ErWe of the unit's entry.
    ''' </summary>
    Private Sub ErTong(ByRef tITR() As ilTong, saup As String, Symd As String, Eymd As String)
        Dim Str As String
        Dim MyData As DataTable

        Str = String.Format("
			SELECT jd_saup, COUNT(*) as CNT FROM jd 
			WHERE jd_ymd >= '{0}'
			AND jd_ymd <= '{1}'
			AND jd_check <> '2' 
			AND jd_er = 'Y' ", Symd, Eymd)

        ' Unit "00" takes every unit, and each unit's group count is added into tITR(0). So 3 for
        ' unit 01 and 5 for unit 02 add 8 to the total entry.
        If saup <> "00" Then
            Str &= String.Format("
			AND jd_saup = '{0}'", saup)
        End If

        Str &= "
			GROUP BY jd_saup "
        MyData = My_SELECT(myCon, Str, WSREC.DBDir)
        If MyData.Rows.Count > 0 Then
            For Each DR As DataRow In MyData.Rows
                Dim IpWon As Integer = CInt(DR("cnt"))
                tITR(CInt(Val(saup))).ErWe += IpWon

            Next
        End If
        MyData.Dispose()

    End Sub


    ''' <summary>
    ''' Rebuilds the doctor list and the patient-type list after ByungQuery.
    ''' </summary>
    Private Sub SprInput(Ymd As String)
        Dim proMy As New DataTable
        Dim Str As String
        Dim i As Integer = 0

        ByungQuery()

        Str = ""
        Str &= vbLf & "SELECT doctor_code, doctor_myung"
        Str += vbLf & "FROM doctor "
        ' A doctor is listed when the start date is on or before Ymd. The stop date must also be
        ' blank, or on or after Ymd.
        Str &= vbLf & "WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
        Str &= vbLf & "    OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
        Str &= vbLf & "ORDER BY doctor_code ASC, doctor_ymd DESC "
        proMy = My_SELECT(myCon, Str, WSREC.DBDir)
        ' When no doctor matches, KwaSpread keeps its previous rows.
        If proMy.Rows.Count > 0 Then
            With KwaSpread.Sheets(0)
                .RowCount = 0
                ' There is one grid row per doctor row, with the name in Value and the code in
                ' Tag, plus a tinted 총합계 row at the end.
                .RowCount = proMy.Rows.Count + 1
                i = 0
                For Each DR As DataRow In proMy.Rows
                    .Cells(i, 0).Value = DR("doctor_myung")
                    .Cells(i, 0).Tag = DR("doctor_code")
                    i = i + 1
                Next

                .Cells(i, 0).Value = "총합계"
                .Cells(i, 0, i, .Columns.Count - 1).BackColor = Color.FromArgb(&HFF, &HFF, &HEF)
            End With

        End If
        proMy = Nothing

        ' Holds a fixed list of patient types. The label is the Value and the two-digit type code
        ' is the Tag. The last row, tagged "00", is the total.
        With YuhyungSpread.Sheets(0)
            .RowCount = 0

            .RowCount = 7
            .Cells(0, 0).Value = "보험"
            .Cells(0, 0).Tag = "04"

            .Cells(1, 0).Value = "보호"
            .Cells(1, 0).Tag = "05"

            .Cells(2, 0).Value = "일반"
            .Cells(2, 0).Tag = "06"
            .Cells(3, 0).Value = "자보"
            .Cells(3, 0).Tag = "07"
            .Cells(4, 0).Value = "산재"
            .Cells(4, 0).Tag = "08"
            .Cells(5, 0).Value = "보험100%"
            .Cells(5, 0).Tag = "09"
            .Cells(6, 0).Value = "총합계"
            .Cells(6, 0).Tag = "00"

            .Cells(6, 0, 6, .Columns.Count - 1).BackColor = Color.FromArgb(&HFF, &HFF, &HEF)
        End With
    End Sub

End Class
End Namespace
