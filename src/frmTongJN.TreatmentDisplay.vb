' Builds the treatment statistics for a spread grid. One grouped query sums the TONGKUM amount
' columns for each pair of department code and type code. The rows are then folded into an array
' of statDisplayRecord: index 0 is an overall record and each later index is one department. Every
' record has type slots 1 to 6 for fixed type codes, plus slot 7 as the sum over all types. Only
' after every row is added does the array go to jinryoSpreadDisplay, with the target grid and the
' tHanbang flag. The department in SelectedRecord narrows the query unless it is "00".
Imports cspCalculateStructure
Imports cspControls
Imports cspModCommon
Imports cspModels
Imports FarPoint.Win.Chart
Imports FarPoint.Win.Spread
Imports GrapeCity.Spreadsheet.Win
Imports MySql.Data.MySqlClient

Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "G. 부분별 통계표시"

#Region "      1) 통석표시부분 M:01 → call_Jinryo_Display_Main → call_Jinryo_Display"
    Private Sub jinryoDisplay(sprObj As FpSpread, tHanbang As Boolean)
        '// 진료통계를 작성한다.

        Dim wSql As String
        Dim wTable As DataTable

        Dim wYuhyung As String

        ' wRec(0) holds the totals across all departments. wRec(1) to wRec(j) hold one department
        ' each, in the order the query returns them.
        Dim wRec() As statDisplayRecord
        ' The last department code seen. It starts empty, so the first row opens wRec(1).
        Dim wPrevious As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim wJinchal As String

        ' Column aliases follow the pattern kumakN_XX. N (1 to 4) is the kind of amount and XX (01
        ' to 16) is the category, so the loop can rebuild each name with Format(i, "00"). A new
        ' category column must keep this pattern and raise the loop bound.
        wSql = " SELECT tk_jinchal, tk_yuhyung, "
        wSql = wSql & " SUM(tk_out_kumak1) AS kumak1_01, SUM(tk_out_kumak2) AS kumak2_01, SUM(tk_out_kumak3) AS kumak3_01, SUM(tk_out_kumak4) AS kumak4_01, "
        wSql = wSql & " SUM(tk_in_kumak1) AS kumak1_02, SUM(tk_in_kumak2) AS kumak2_02, SUM(tk_in_kumak3) AS kumak3_02, SUM(tk_in_kumak4) AS kumak4_02, "
        wSql = wSql & " SUM(tk_med_kumak1) AS kumak1_03, SUM(tk_med_kumak2) AS kumak2_03, SUM(tk_med_kumak3) AS kumak3_03, SUM(tk_med_kumak4) AS kumak4_03, "
        wSql = wSql & " SUM(tk_inj_kumak1) AS kumak1_04, SUM(tk_inj_kumak2) AS kumak2_04, SUM(tk_inj_kumak3) AS kumak3_04, SUM(tk_inj_kumak4) AS kumak4_04, "
        wSql = wSql & " SUM(tk_an_kumak1) AS kumak1_05, SUM(tk_an_kumak2) AS kumak2_05, SUM(tk_an_kumak3) AS kumak3_05, SUM(tk_an_kumak4) AS kumak4_05, "
        wSql = wSql & " SUM(tk_pt_kumak1) AS kumak1_06, SUM(tk_pt_kumak2) AS kumak2_06, SUM(tk_pt_kumak3) AS kumak3_06, SUM(tk_pt_kumak4) AS kumak4_06, "
        wSql = wSql & " SUM(tk_np_kumak1) AS kumak1_07, SUM(tk_np_kumak2) AS kumak2_07, SUM(tk_np_kumak3) AS kumak3_07, SUM(tk_np_kumak4) AS kumak4_07, "
        wSql = wSql & " SUM(tk_op_kumak1) AS kumak1_08, SUM(tk_op_kumak2) AS kumak2_08, SUM(tk_op_kumak3) AS kumak3_08, SUM(tk_op_kumak4) AS kumak4_08, "
        wSql = wSql & " SUM(tk_lab_kumak1) AS kumak1_09, SUM(tk_lab_kumak2) AS kumak2_09, SUM(tk_lab_kumak3) AS kumak3_09, SUM(tk_lab_kumak4) AS kumak4_09, "
        wSql = wSql & " SUM(tk_xray_kumak1) AS kumak1_10, SUM(tk_xray_kumak2) AS kumak2_10, SUM(tk_xray_kumak3) AS kumak3_10, SUM(tk_xray_kumak4) AS kumak4_10, "
        wSql = wSql & " SUM(tk_ct_kumak1) AS kumak1_11, SUM(tk_ct_kumak2) AS kumak2_11, SUM(tk_ct_kumak3) AS kumak3_11, SUM(tk_ct_kumak4) AS kumak4_11, "
        wSql = wSql & " SUM(tk_mri_kumak1) AS kumak1_12, SUM(tk_mri_kumak2) AS kumak2_12, SUM(tk_mri_kumak3) AS kumak3_12, SUM(tk_mri_kumak4) AS kumak4_12, "
        wSql = wSql & " SUM(tk_vac_kumak1) AS kumak1_13, SUM(tk_vac_kumak2) AS kumak2_13, SUM(tk_vac_kumak3) AS kumak3_13, SUM(tk_vac_kumak4) AS kumak4_13, "
        wSql = wSql & " SUM(tk_ldl_kumak1) AS kumak1_14, SUM(tk_ldl_kumak2) AS kumak2_14, SUM(tk_ldl_kumak3) AS kumak3_14, SUM(tk_ldl_kumak4) AS kumak4_14, "
        wSql = wSql & " SUM(tk_diet_kumak1) AS kumak1_15, SUM(tk_diet_kumak2) AS kumak2_15, SUM(tk_diet_kumak3) AS kumak3_15, SUM(tk_diet_kumak4) AS kumak4_15, "
        wSql = wSql & " SUM(tk_etc_kumak1) AS kumak1_16, SUM(tk_etc_kumak2) AS kumak2_16, SUM(tk_etc_kumak3) AS kumak3_16, SUM(tk_etc_kumak4) AS kumak4_16, "
        wSql = wSql & " SUM(tk_gasankumak) AS gasankumak, SUM(tk_chongkumak) AS chongkumak, SUM(tk_bonkumak) AS bonkumak, SUM(tk_chungkumak) AS chungkumak, "
        wSql = wSql & " SUM(tk_jangkumak) AS jangkumak, SUM(tk_jiwonkumak) AS jiwonkumak, SUM(tk_bigupkumak) AS bigupkumak, SUM(tk_all100kumak) AS all100kumak, "
        wSql = wSql & " SUM(tk_drugmargin) AS drugmargin, SUM(tk_schongkumak) AS schongkumak, SUM(tk_pchongkumak) AS pchongkumak, SUM(tk_pbonkumak) AS pbonkumak, "
        ' Both gunsu and gunsus are summed here. Which one feeds the overall count depends on the
        ' selected department.
        wSql = wSql & " SUM(tk_pchungkumak) AS pchungkumak, SUM(tk_pbchungkumak) AS pbchungkumak, SUM(tk_gunsu) AS gunsu, SUM(tk_gunsus) AS gunsus "
        '// 아래는 항상 마지막에 Field 추가
        wSql = wSql & " FROM " & TONGKUMTable & " "
        ' "00" selects all departments, so no WHERE clause is added. Any other code is escaped
        ' with MySqlHelper.EscapeString before it goes into the text.
        If Trim(SelectedRecord.Jinchal) <> "00" Then wSql = wSql & " WHERE tk_jinchal = '" & MySqlHelper.EscapeString(SelectedRecord.Jinchal & "") & "' "
        wSql = wSql & " GROUP BY tk_jinchal, tk_yuhyung "
        ' The department ordering is required. The loop opens a new record only when the
        ' department changes, so unsorted rows would split one department across several records.
        wSql = wSql & " ORDER BY tk_jinchal ASC, tk_yuhyung ASC "


        wTable = My_SELECT(myCon, wSql, "test")
        ' The array starts with only the overall record. Every element gets Initialize before its
        ' YuhyungTotals and SubRecords are used.
        ReDim wRec(0)
        wRec(0).Initialize()

        ' With no rows only the empty overall record is displayed, so the grid does not keep the
        ' previous figures.
        If wTable.Rows.Count < 1 Then
            Call jinryoSpreadDisplay(wRec, sprObj, tHanbang)
            Exit Sub
        End If

        ' j points at the current department record. Index 0 is reserved for the overall totals.
        j = 0

        For Each dr As DataRow In wTable.Rows
            ' DoEvents runs once per row, so the form keeps repainting during a long result.
            Application.DoEvents()
            '//진료과
            wJinchal = Trim(dr("tk_jinchal") & "")

            ' This opens a record each time the department code changes. For example, rows
            ' (01,04), (01,09), (02,05) set j to 1, keep it at 1, then set it to 2, leaving wRec
            ' with three elements. sheetName joins the code and the name looked up for the
            ' selected end date.
            If Trim(wPrevious) <> Trim(wJinchal) Then
                j = j + 1
                ReDim Preserve wRec(j)
                wRec(j).Initialize()
                With wRec(j)
                    .Jinchal = wJinchal
                    .jinchalName = jinchalNameSeek(.Jinchal, SelectedRecord.Eymd)
                    .sheetName = .Jinchal & "_" & .jinchalName
                End With
                wPrevious = Trim(wJinchal)
            End If

            wYuhyung = Trim(dr("tk_yuhyung") & "")

            Dim stndx As Integer

            ' Maps a type code to a slot: 04→1, 05→2, 06→3, 07→4, 08→5, 09→6. Any other code, such
            ' as "03" or an empty value, is added into slot 3 together with 06.
            Select Case Trim(wYuhyung)
                Case "04"
                    stndx = 1
                Case "05"
                    stndx = 2
                Case "06"
                    stndx = 3
                Case "07"
                    stndx = 4
                Case "08"
                    stndx = 5
                Case "09"
                    stndx = 6
                Case Else
                    stndx = 3 '// 그외 후환으로
            End Select

            ' This adds the row into the department's own type slot. .Yuhyung is overwritten on
            ' every row, so a slot shared by several codes shows the code of the last row added.
            With wRec(j).YuhyungTotals(stndx)
                .Yuhyung = wYuhyung

                For i = 1 To 16
                    ' kumak3 is stored as allKumak and kumak4 as bigupKumak. DataRow lookup by
                    ' name falls back to a case-insensitive match, so names like "gasanKumak"
                    ' below find the lowercase aliases.
                    .SubRecords(i).Kumak1 += dr("kumak1_" & Format(i, "00"))
                    .SubRecords(i).Kumak2 += dr("kumak2_" & Format(i, "00"))
                    .SubRecords(i).allKumak += dr("kumak3_" & Format(i, "00"))
                    .SubRecords(i).bigupKumak += dr("kumak4_" & Format(i, "00"))
                Next
                .gasanKumak += dr("gasanKumak")
                .chongKumak += dr("ChongKumak")
                .bonKumak += dr("BonKumak")
                .chungKumak += dr("ChungKumak")
                .jangKumak += dr("JangKumak")
                .jiwonKumak += dr("JiwonKumak")
                .bigupKumak += dr("Bigupkumak")
                .all100Kumak += dr("all100kumak")
                .drugMargin += dr("drugmargin")
                .schongKumak += dr("schongkumak")
                .pchongKumak += dr("pchongkumak")
                .pbonKumak += dr("pbonkumak")
                .pchungKumak += dr("pchungkumak")
                .pbchungKumak += dr("pbchungkumak")
                .Gunsu += dr("Gunsu")
            End With

            ' Slot 7 of the department record takes every row whatever its type, so it always
            ' equals the sum of slots 1 to 6 for that department.
            With wRec(j).YuhyungTotals(7)
                .Yuhyung = wYuhyung

                For i = 1 To 16
                    .SubRecords(i).Kumak1 += dr("kumak1_" & Format(i, "00"))
                    .SubRecords(i).Kumak2 += dr("kumak2_" & Format(i, "00"))
                    .SubRecords(i).allKumak += dr("kumak3_" & Format(i, "00"))
                    .SubRecords(i).bigupKumak += dr("kumak4_" & Format(i, "00"))
                Next
                .gasanKumak += dr("gasanKumak")
                .chongKumak += dr("ChongKumak")
                .bonKumak += dr("BonKumak")
                .chungKumak += dr("ChungKumak")
                .jangKumak += dr("JangKumak")
                .jiwonKumak += dr("JiwonKumak")
                .bigupKumak += dr("Bigupkumak")
                .all100Kumak += dr("all100kumak")
                .drugMargin += dr("drugmargin")
                .schongKumak += dr("schongkumak")
                .pchongKumak += dr("pchongkumak")
                .pbonKumak += dr("pbonkumak")
                .pchungKumak += dr("pchungkumak")
                .pbchungKumak += dr("pbchungkumak")
                .Gunsu += dr("Gunsu")
            End With

            ' The same row is added into the overall record's type slot. Across all departments
            ' this slot sums every row mapped to it.
            With wRec(0).YuhyungTotals(stndx)
                .Yuhyung = wYuhyung

                For i = 1 To 16
                    .SubRecords(i).Kumak1 += dr("kumak1_" & Format(i, "00"))
                    .SubRecords(i).Kumak2 += dr("kumak2_" & Format(i, "00"))
                    .SubRecords(i).allKumak += dr("kumak3_" & Format(i, "00"))
                    .SubRecords(i).bigupKumak += dr("kumak4_" & Format(i, "00"))
                Next
                .gasanKumak += dr("gasanKumak")
                .chongKumak += dr("ChongKumak")
                .bonKumak += dr("BonKumak")
                .chungKumak += dr("ChungKumak")
                .jangKumak += dr("JangKumak")
                .jiwonKumak += dr("JiwonKumak")
                .bigupKumak += dr("Bigupkumak")
                .all100Kumak += dr("all100kumak")
                .drugMargin += dr("drugmargin")
                .schongKumak += dr("schongkumak")
                .pchongKumak += dr("pchongkumak")
                .pbonKumak += dr("pbonkumak")
                .pchungKumak += dr("pchungkumak")
                .pbchungKumak += dr("pbchungkumak")
                ' When all departments are selected, the overall count takes gunsus instead of
                ' gunsu. The department records above always use gunsu.
                If SelectedRecord.Jinchal = "00" Then
                    .Gunsu += dr("GunsuS")
                Else
                    .Gunsu += dr("Gunsu")
                End If
            End With

            '// 총계
            With wRec(0).YuhyungTotals(7)
                ' This block leaves out Gunsu. The count for the overall slot 7 is added right
                ' after, using the same gunsus or gunsu choice.
                .Yuhyung = wYuhyung

                For i = 1 To 16
                    .SubRecords(i).Kumak1 += dr("kumak1_" & Format(i, "00"))
                    .SubRecords(i).Kumak2 += dr("kumak2_" & Format(i, "00"))
                    .SubRecords(i).allKumak += dr("kumak3_" & Format(i, "00"))
                    .SubRecords(i).bigupKumak += dr("kumak4_" & Format(i, "00"))
                Next
                .gasanKumak += dr("gasanKumak")
                .chongKumak += dr("ChongKumak")
                .bonKumak += dr("BonKumak")
                .chungKumak += dr("ChungKumak")
                .jangKumak += dr("JangKumak")
                .jiwonKumak += dr("JiwonKumak")
                .bigupKumak += dr("Bigupkumak")
                .all100Kumak += dr("all100kumak")
                .drugMargin += dr("drugmargin")
                .schongKumak += dr("schongkumak")
                .pchongKumak += dr("pchongkumak")
                .pbonKumak += dr("pbonkumak")
                .pchungKumak += dr("pchungkumak")
                .pbchungKumak += dr("pbchungkumak")
            End With

            ' The choice mirrors the overall type slot, so slot 7 of wRec(0) stays the sum of its
            ' slots 1 to 6 for the count as well.
            If SelectedRecord.Jinchal = "00" Then
                wRec(0).YuhyungTotals(7).Gunsu += dr("GunsuS")
            Else
                wRec(0).YuhyungTotals(7).Gunsu += dr("Gunsu")
            End If
        Next

        ' The rows have all been copied into wRec by this point, so the table reference is dropped
        ' before the grid is filled.
        wTable = Nothing
        '// 화면에 Display 한다.
        Call jinryoSpreadDisplay(wRec, sprObj, tHanbang)

    End Sub
#End Region

#End Region

End Class
End Namespace
