' Accumulates amount totals per key into a statistics table and prints the form's spreadsheets
' with a composed title and header lines. tempTableInsert takes one statTotalRecord and looks up a
' row by seven key columns. It inserts a full row when none is found; otherwise it adds each
' incoming amount onto the stored columns. mPrint first fills SelectedRecord through
' selectRecordSetting, builds the header texts, and gets the title from titleMaking, which reads
' the same SelectedRecord. It then picks one spreadsheet from statType, listCheck, kwamokCheck and
' Hanbang, and spreadPrint prints either one sheet or all of them.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread

Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Repeated calls with the same seven key values accumulate into one row rather than creating
    ''' new rows. For example, calls carrying chongKumak 1000 and then 500 leave tk_chongkumak at
    ''' 1500, and tk_gunsu grows by each call's Gunsu.
    ''' </summary>
    Private Sub tempTableInsert(ByVal statR As statTotalRecord)
        Dim sqlCmd As String
        Dim dbTable As DataTable

        ' The seven key columns here must stay identical to the WHERE clause of the UPDATE below.
        ' If they differ, an existing row can go unseen and be inserted again, or the update can
        ' match nothing.
        sqlCmd = " Select * FROM " & TONGKUMTable & " "
        sqlCmd = sqlCmd + " WHERE tk_saup = '" & SqlText(statR.Saup) & "' "
        sqlCmd = sqlCmd + " AND tk_weibgu = '" & SqlText(statR.Weibgu) & "' "
        sqlCmd = sqlCmd + " AND tk_chart = '" & SqlText(statR.Chart) & "' "
        sqlCmd = sqlCmd + " AND tk_yuhyung = '" & SqlText(statR.Yuhyung) & "' "
        sqlCmd = sqlCmd + " AND tk_jinchal = '" & SqlText(statR.Jinchal) & "' "
        sqlCmd = sqlCmd + " AND tk_kwamok = '" & SqlText(statR.Kwamok) & "' "
        sqlCmd = sqlCmd + " AND tk_ibymd = '" & SqlText(statR.Ibymd) & "' "

        ' Only the row count of this result is used, to choose between the insert and update
        ' branches.
        dbTable = My_SELECT(myCon, sqlCmd, "test")

        If dbTable.Rows.Count < 1 Then

            ' This insert is reached only when the lookup returned no rows. The column list has
            ' 100 entries: ten text columns, 64 sub-record amounts (16 groups of four), 24 total
            ' amounts and two counts. The values appended below must follow exactly this order.
            sqlCmd = " REPLACE INTO " & TONGKUMTable & " ( "
            sqlCmd = sqlCmd & " tk_saup, tk_weibgu, tk_chart, tk_yuhyung, tk_jinchal, tk_kwamok, tk_ibymd, tk_ibjinchal, tk_bscode, tk_suname, tk_out_kumak1, tk_out_kumak2, tk_out_kumak3, tk_out_kumak4, "
            sqlCmd = sqlCmd & " tk_in_kumak1, tk_in_kumak2, tk_in_kumak3, tk_in_kumak4, tk_med_kumak1, tk_med_kumak2, tk_med_kumak3, tk_med_kumak4, tk_Inj_kumak1, tk_inj_kumak2, tk_inj_kumak3, "
            sqlCmd = sqlCmd & " tk_inj_kumak4, tk_an_kumak1, tk_an_kumak2, tk_an_kumak3, tk_an_kumak4, tk_pt_kumak1, tk_pt_kumak2, tk_pt_kumak3, tk_pt_kumak4, tk_np_kumak1, tk_np_kumak2, tk_np_kumak3, "
            sqlCmd = sqlCmd & " tk_np_kumak4, tk_op_kumak1, tk_op_kumak2, tk_op_kumak3, tk_op_kumak4, tk_lab_kumak1, tk_lab_kumak2, tk_lab_kumak3, tk_lab_kumak4, tk_xray_kumak1, tk_xray_kumak2, "
            sqlCmd = sqlCmd & " tk_xray_kumak3, tk_xray_kumak4, tk_ct_kumak1, tk_ct_kumak2, tk_ct_kumak3, tk_ct_kumak4, tk_mri_kumak1, tk_mri_kumak2, tk_mri_kumak3, tk_mri_kumak4, tk_vac_kumak1, "
            sqlCmd = sqlCmd & " tk_vac_kumak2, tk_vac_kumak3, tk_vac_kumak4, tk_ldl_kumak1, tk_ldl_kumak2, tk_ldl_kumak3, tk_ldl_kumak4, tk_etc_kumak1, tk_etc_kumak2, tk_etc_kumak3, tk_etc_kumak4, "
            sqlCmd = sqlCmd & " tk_diet_kumak1, tk_diet_kumak2, tk_diet_kumak3, tk_diet_kumak4, tk_gasankumak, tk_chongkumak, tk_bonkumak, tk_chungkumak, tk_jangkumak, tk_jiwonkumak, tk_all100kumak, "
            sqlCmd = sqlCmd & " tk_bigupkumak, tk_achongkumak, tk_bchongkumak, tk_allchongkumak, tk_bchungkumak, tk_drugmargin, tk_schongkumak, tk_pchongkumak, tk_pbonkumak, tk_pchungkumak, "
            sqlCmd = sqlCmd & " tk_pbchungkumak, tk_bokumak, tk_midkumak, tk_cardkumak, tk_cashyongkumak, tk_cashkumak, tk_dckumak, tk_gunsu, tk_gunsus ) "
            sqlCmd = sqlCmd & " VALUES ( "

            ' The ten text values go through SqlText and are wrapped in single quotes. All later
            ' values are numeric and appended unquoted.
            sqlCmd = sqlCmd & " '" & SqlText(statR.Saup) & "', '" & SqlText(statR.Weibgu) & "', '" & SqlText(statR.Chart) & "', '" & SqlText(statR.Yuhyung) & "', '" & SqlText(statR.Jinchal) & "', '" & SqlText(statR.Kwamok) & "', '" & SqlText(statR.Ibymd) & "', '" & SqlText(statR.ibJinchal) & "', '" & SqlText(statR.bsCode) & "', '" & SqlText(statR.Suname) & "', "

            ' Each pass appends four values in the order Kumak1, Kumak2, allKumak, bigupKumak,
            ' which match column suffixes 1 to 4. Index 1 lands in the tk_out_* columns and index
            ' 16 in tk_diet_*, so SubRecords must hold entries 1 through 16. Every pass ends with
            ' a comma that the next line continues from.
            For ii As Integer = 1 To 16
                sqlCmd = sqlCmd & " " & statR.SubRecords(ii).Kumak1 & ", " & statR.SubRecords(ii).Kumak2 & ", " & statR.SubRecords(ii).allKumak & ", " & statR.SubRecords(ii).bigupKumak & ", "
            Next

            ' This line supplies the 24 total amounts, continued over the next lines. It starts
            ' with the eight from gasanKumak to bigupKumak, in the same order as the column list.
            sqlCmd = sqlCmd & " " & statR.gasanKumak & ", " & statR.chongKumak & ", " & statR.bonKumak & ", " & statR.chungKumak & ", " & statR.jangKumak & ", " & statR.jiwonKumak & ", " & statR.all100Kumak & ", " & statR.bigupKumak & ", "
            sqlCmd = sqlCmd & " " & statR.achongKumak & ", " & statR.bchongKumak & ", " & statR.allChongKumak & ", " & statR.bchungKumak & ", " & statR.drugMargin & ", " & statR.schongKumak & ", " & statR.pchongKumak & ", "
            sqlCmd = sqlCmd & " " & statR.pbonKumak & ", " & statR.pchungKumak & ", " & statR.pbchungKumak & ",  " & statR.boKumak & ", " & statR.midKumak & ", " & statR.cardKumak & ", " & statR.cashYongKumak & ", " & statR.cashKumak & ", "
            ' The last three values close the list: dcKumak, then the two counts Gunsu and Gunsus,
            ' giving 10 + 64 + 24 + 2 = 100 values.
            sqlCmd = sqlCmd & " " & statR.dcKumak & ", " & statR.Gunsu & ", " & statR.Gunsus & " ) "


            My_EXECUTE(myCon, sqlCmd, "test")


        Else
            ' When the key already exists, every amount is added to its stored value instead of
            ' overwriting it. SubRecords(1) to (16) map to the same column groups as the insert
            ' loop, written out one by one.
            sqlCmd = " UPDATE " & TONGKUMTable & " SET "
            sqlCmd = sqlCmd & " tk_out_kumak1 = tk_out_kumak1 + " & statR.SubRecords(1).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_out_kumak2 = tk_out_kumak2 + " & statR.SubRecords(1).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_out_kumak3 = tk_out_kumak3 + " & statR.SubRecords(1).allKumak & ", "
            sqlCmd = sqlCmd & " tk_out_kumak4 = tk_out_kumak4 + " & statR.SubRecords(1).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_in_kumak1 = tk_in_kumak1 + " & statR.SubRecords(2).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_in_kumak2 = tk_in_kumak2 + " & statR.SubRecords(2).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_in_kumak3 = tk_in_kumak3 + " & statR.SubRecords(2).allKumak & ", "
            sqlCmd = sqlCmd & " tk_in_kumak4 = tk_in_kumak4 + " & statR.SubRecords(2).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_med_kumak1 = tk_med_kumak1 + " & statR.SubRecords(3).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_med_kumak2 = tk_med_kumak2 + " & statR.SubRecords(3).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_med_kumak3 = tk_med_kumak3 + " & statR.SubRecords(3).allKumak & ", "
            sqlCmd = sqlCmd & " tk_med_kumak4 = tk_med_kumak4 + " & statR.SubRecords(3).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_inj_kumak1 = tk_inj_kumak1 + " & statR.SubRecords(4).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_inj_kumak2 = tk_inj_kumak2 + " & statR.SubRecords(4).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_inj_kumak3 = tk_inj_kumak3 + " & statR.SubRecords(4).allKumak & ", "
            sqlCmd = sqlCmd & " tk_inj_kumak4 = tk_inj_kumak4 + " & statR.SubRecords(4).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_an_kumak1 = tk_an_kumak1 + " & statR.SubRecords(5).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_an_kumak2 = tk_an_kumak2 + " & statR.SubRecords(5).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_an_kumak3 = tk_an_kumak3 + " & statR.SubRecords(5).allKumak & ", "
            sqlCmd = sqlCmd & " tk_an_kumak4 = tk_an_kumak4 + " & statR.SubRecords(5).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_pt_kumak1 = tk_pt_kumak1 + " & statR.SubRecords(6).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_pt_kumak2 = tk_pt_kumak2 + " & statR.SubRecords(6).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_pt_kumak3 = tk_pt_kumak3 + " & statR.SubRecords(6).allKumak & ", "
            sqlCmd = sqlCmd & " tk_pt_kumak4 = tk_pt_kumak4 + " & statR.SubRecords(6).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_np_kumak1 = tk_np_kumak1 + " & statR.SubRecords(7).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_np_kumak2 = tk_np_kumak2 + " & statR.SubRecords(7).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_np_kumak3 = tk_np_kumak3 + " & statR.SubRecords(7).allKumak & ", "
            sqlCmd = sqlCmd & " tk_np_kumak4 = tk_np_kumak4 + " & statR.SubRecords(7).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_op_kumak1 = tk_op_kumak1 + " & statR.SubRecords(8).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_op_kumak2 = tk_op_kumak2 + " & statR.SubRecords(8).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_op_kumak3 = tk_op_kumak3 + " & statR.SubRecords(8).allKumak & ", "
            sqlCmd = sqlCmd & " tk_op_kumak4 = tk_op_kumak4 + " & statR.SubRecords(8).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_lab_kumak1 = tk_lab_kumak1 + " & statR.SubRecords(9).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_lab_kumak2 = tk_lab_kumak2 + " & statR.SubRecords(9).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_lab_kumak3 = tk_lab_kumak3 + " & statR.SubRecords(9).allKumak & ", "
            sqlCmd = sqlCmd & " tk_lab_kumak4 = tk_lab_kumak4 + " & statR.SubRecords(9).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_xray_kumak1 = tk_xray_kumak1 + " & statR.SubRecords(10).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_xray_kumak2 = tk_xray_kumak2 + " & statR.SubRecords(10).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_xray_kumak3 = tk_xray_kumak3 + " & statR.SubRecords(10).allKumak & ", "
            sqlCmd = sqlCmd & " tk_xray_kumak4 = tk_xray_kumak4 + " & statR.SubRecords(10).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_ct_kumak1 = tk_ct_kumak1 + " & statR.SubRecords(11).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_ct_kumak2 = tk_ct_kumak2 + " & statR.SubRecords(11).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_ct_kumak3 = tk_ct_kumak3 + " & statR.SubRecords(11).allKumak & ", "
            sqlCmd = sqlCmd & " tk_ct_kumak4 = tk_ct_kumak4 + " & statR.SubRecords(11).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_mri_kumak1 = tk_mri_kumak1 + " & statR.SubRecords(12).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_mri_kumak2 = tk_mri_kumak2 + " & statR.SubRecords(12).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_mri_kumak3 = tk_mri_kumak3 + " & statR.SubRecords(12).allKumak & ", "
            sqlCmd = sqlCmd & " tk_mri_kumak4 = tk_mri_kumak4 + " & statR.SubRecords(12).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_vac_kumak1 = tk_vac_kumak1 + " & statR.SubRecords(13).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_vac_kumak2 = tk_vac_kumak2 + " & statR.SubRecords(13).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_vac_kumak3 = tk_vac_kumak3 + " & statR.SubRecords(13).allKumak & ", "
            sqlCmd = sqlCmd & " tk_vac_kumak4 = tk_vac_kumak4 + " & statR.SubRecords(13).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_ldl_kumak1 = tk_ldl_kumak1 + " & statR.SubRecords(14).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_ldl_kumak2 = tk_ldl_kumak2 + " & statR.SubRecords(14).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_ldl_kumak3 = tk_ldl_kumak3 + " & statR.SubRecords(14).allKumak & ", "
            sqlCmd = sqlCmd & " tk_ldl_kumak4 = tk_ldl_kumak4 + " & statR.SubRecords(14).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_etc_kumak1 = tk_etc_kumak1 + " & statR.SubRecords(15).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_etc_kumak2 = tk_etc_kumak2 + " & statR.SubRecords(15).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_etc_kumak3 = tk_etc_kumak3 + " & statR.SubRecords(15).allKumak & ", "
            sqlCmd = sqlCmd & " tk_etc_kumak4 = tk_etc_kumak4 + " & statR.SubRecords(15).bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_diet_kumak1 = tk_diet_kumak1 + " & statR.SubRecords(16).Kumak1 & ", "
            sqlCmd = sqlCmd & " tk_diet_kumak2 = tk_diet_kumak2 + " & statR.SubRecords(16).Kumak2 & ", "
            sqlCmd = sqlCmd & " tk_diet_kumak3 = tk_diet_kumak3 + " & statR.SubRecords(16).allKumak & ", "
            sqlCmd = sqlCmd & " tk_diet_kumak4 = tk_diet_kumak4 + " & statR.SubRecords(16).bigupKumak & ", "

            ' The 24 record-level totals are incremented here in the same order as in the insert,
            ' so a new column must be added in both branches.
            sqlCmd = sqlCmd & " tk_gasankumak = tk_gasankumak + " & statR.gasanKumak & ", "
            sqlCmd = sqlCmd & " tk_chongkumak = tk_chongkumak + " & statR.chongKumak & ", "
            sqlCmd = sqlCmd & " tk_bonkumak = tk_bonkumak + " & statR.bonKumak & ", "
            sqlCmd = sqlCmd & " tk_chungkumak = tk_chungkumak + " & statR.chungKumak & ", "
            sqlCmd = sqlCmd & " tk_jangkumak = tk_jangkumak + " & statR.jangKumak & ", "
            sqlCmd = sqlCmd & " tk_jiwonkumak = tk_jiwonkumak + " & statR.jiwonKumak & ", "
            sqlCmd = sqlCmd & " tk_all100kumak = tk_all100kumak + " & statR.all100Kumak & ", "
            sqlCmd = sqlCmd & " tk_bigupkumak = tk_bigupkumak + " & statR.bigupKumak & ", "
            sqlCmd = sqlCmd & " tk_achongkumak = tk_achongkumak + " & statR.achongKumak & ", "
            sqlCmd = sqlCmd & " tk_bchongkumak = tk_bchongkumak + " & statR.bchongKumak & ", "
            sqlCmd = sqlCmd & " tk_allchongkumak = tk_allchongkumak + " & statR.allChongKumak & ", "
            sqlCmd = sqlCmd & " tk_bchungkumak = tk_bchungkumak + " & statR.bchungKumak & ", "
            sqlCmd = sqlCmd & " tk_drugmargin = tk_drugmargin + " & statR.drugMargin & ", "
            sqlCmd = sqlCmd & " tk_schongkumak = tk_schongkumak + " & statR.schongKumak & ", "
            sqlCmd = sqlCmd & " tk_pchongkumak = tk_pchongkumak + " & statR.pchongKumak & ", "
            sqlCmd = sqlCmd & " tk_pbonkumak = tk_pbonkumak + " & statR.pbonKumak & ", "
            sqlCmd = sqlCmd & " tk_pchungkumak = tk_pchungkumak + " & statR.pchungKumak & ", "
            sqlCmd = sqlCmd & " tk_pbchungkumak = tk_pbchungkumak + " & statR.pbchungKumak & ", "
            sqlCmd = sqlCmd & " tk_bokumak = tk_bokumak + " & statR.boKumak & ", "
            sqlCmd = sqlCmd & " tk_midkumak = tk_midkumak + " & statR.midKumak & ", "
            sqlCmd = sqlCmd & " tk_cardkumak = tk_cardkumak + " & statR.cardKumak & ", "
            sqlCmd = sqlCmd & " tk_cashyongkumak = tk_cashyongkumak + " & statR.cashYongKumak & ", "
            sqlCmd = sqlCmd & " tk_cashkumak = tk_cashkumak + " & statR.cashKumak & ", "
            sqlCmd = sqlCmd & " tk_dckumak = tk_dckumak + " & statR.dcKumak & ", "


            ' The final assignment has no trailing comma because the WHERE clause follows
            ' directly.
            sqlCmd = sqlCmd & " tk_gunsu = tk_gunsu + " & statR.Gunsu & ", "
            sqlCmd = sqlCmd & " tk_gunsus = tk_gunsus + " & statR.Gunsus & " "

            ' This must match the lookup's seven key conditions, so the row found there is the one
            ' incremented here.
            sqlCmd = sqlCmd & " WHERE tk_saup = '" & SqlText(statR.Saup) & "' "
            sqlCmd = sqlCmd & " AND tk_weibgu = '" & SqlText(statR.Weibgu) & "' "
            sqlCmd = sqlCmd & " AND tk_chart = '" & SqlText(statR.Chart) & "' "
            sqlCmd = sqlCmd & " AND tk_yuhyung = '" & SqlText(statR.Yuhyung) & "' "
            sqlCmd = sqlCmd & " AND tk_jinchal = '" & SqlText(statR.Jinchal) & "' "
            sqlCmd = sqlCmd & " AND tk_kwamok = '" & SqlText(statR.Kwamok) & "' "
            sqlCmd = sqlCmd & " AND tk_ibymd = '" & SqlText(statR.Ibymd) & "' "

            My_EXECUTE(myCon, sqlCmd, "test")

        End If

        ' Drops the reference to the lookup result; the table is not used after the branch.
        dbTable = Nothing

    End Sub

    ''' <summary>
    ''' Builds the report title from SelectedRecord, so it relies on mPrint having already filled
    ''' that record. For example, Hanbang True, kwamokCheck True, statType "2" and dataGubun "1"
    ''' give "한방 과 목 별_ 진 료 비 현 황 ( 퇴원기준 ) - 청구자료".
    ''' </summary>
    Private Function titleMaking() As String
        Dim Title As String = ""
        Dim statType As String = ""
        Dim hanbangStr As String = ""
        Dim weibgu As String = ""
        Dim dataGubun As String = ""
        Dim kwamokStr As String = ""

        With SelectedRecord
            hanbangStr = ""
            If .Hanbang = True Then hanbangStr = "한방"
            weibgu = "전체"
            ' A Weibgu other than "1" or "2", including blank, keeps the default "전체".
            If Trim(.Weibgu) = "1" Then
                weibgu = "입원"
            Else
                If Trim(.Weibgu) = "2" Then weibgu = "외래"
            End If

            ' Any dataGubun other than "1", including blank, is shown as "진료자료".
            dataGubun = "진료자료"
            If Trim(.dataGubun) = "1" Then dataGubun = "청구자료"

            ' The underscore is part of the fixed text, so with Hanbang true the title begins "한방
            ' 과 목 별_".
            kwamokStr = If(.kwamokCheck = True, " 과 목 별" & "_", "")
            ' A statType outside "1" to "4" leaves statType empty, so the parentheses in the title
            ' end up holding only spaces.
            Select Case Trim(SelectedRecord.statType)
                Case "1"
                    statType = "수납기준"
                Case "2"
                    statType = "퇴원기준"
                Case "3"
                    statType = "진료기준"
                Case "4"
                    statType = "재원기준"
            End Select

            ' Only statType "1" omits the "- dataGubun" suffix; every other value, including
            ' unmatched ones, gets it.
            Select Case Trim(SelectedRecord.statType)
                Case "1"
                    Title = hanbangStr & kwamokStr & " 진 료 비 현 황 ( " & statType & " ) "
                Case Else
                    Title = hanbangStr & kwamokStr & " 진 료 비 현 황 ( " & statType & " ) " & "- " & dataGubun
            End Select
            titleMaking = Title

        End With


    End Function

    ''' <summary>
    ''' Exits without printing or any message when selectRecordSetting returns False. Otherwise it
    ''' prints exactly one spreadsheet or sheet, chosen in a fixed order of precedence: statType
    ''' "1", then listCheck, then kwamokCheck, then Hanbang.
    ''' </summary>
    Public Sub mPrint()
        Dim Title As String = ""
        Dim saupMsg As String = ""
        Dim weibMsg As String = ""
        Dim yuhyungMsg As String = ""
        Dim giganMsg As String = ""
        Dim pymd As String = ""

        If selectRecordSetting(SelectedRecord) = False Then Exit Sub

        With SelectedRecord

            ' The header texts are built once here and passed unchanged to every print path below.
            saupMsg = .Saup & " 사업자"

            weibMsg = "전체"
            If Trim(.Weibgu) = "1" Then
                weibMsg = "입원"
            Else
                If Trim(.Weibgu) = "2" Then weibMsg = "외래"
            End If

            ' gajungCheck "1" replaces weibMsg whatever Weibgu says, so the label becomes
            ' "외래(가정간호)" even when Weibgu is "1".
            If Trim(SelectedRecord.gajungCheck) = "1" Then weibMsg = "외래(가정간호)"

            yuhyungMsg = .yuhyungName
            ' An empty yuhyungSql is shown as "전체" and overrides yuhyungName.
            If Trim(.yuhyungSql) = "" Then yuhyungMsg = "전체"

            ' myVal turns the stored text into a number, and the "0000-00-00" pattern inserts
            ' dashes. An eight-digit value abcdefgh prints as abcd-ef-gh, and a shorter value is
            ' left-padded with zeros.
            giganMsg = Format(myVal(.Symd), "0000-00-00") & " ~ " & Format(myVal(.Eymd), "0000-00-00")
            pymd = Format(myVal(.Pymd), "0000-00-00")
        End With


        ' The title is computed after SelectedRecord has been filled, so it reflects the same
        ' selection as the header lines.
        Title = titleMaking()

        ' statType "1" is decided here and returns. listCheck and the Hanbang sheet choice below
        ' never apply to it, and Hanbang appears only in its title.
        Select Case Trim(SelectedRecord.statType)
            Case "1"
                If SelectedRecord.kwamokCheck = True Then
                    ' The subject-split view goes through clsSpreadPrint.EasyPrint with labelled
                    ' header lines. The two print-header arguments are both set to Show.
                    clsSpreadPrint.EasyPrint(sprKwamok, 0, Title, "사업자 :" & saupMsg, "외래/입원 :" & weibMsg & Space(15) & _
                                    "유형 :" & yuhyungMsg & Space(15) & _
                                    "기간 :" & giganMsg, "출력일자 :" & pymd, _
                                    FarPoint.Win.Spread.PrintOrientation.Auto, FarPoint.Win.Spread.PrintHeader.Show, FarPoint.Win.Spread.PrintHeader.Show, False, False)
                Else
                    ' Without the subject split, the payment view is printed through spreadPrint,
                    ' so allPrint decides between one sheet and all sheets.
                    spreadPrint(sprSunap, Title, saupMsg, weibMsg, yuhyungMsg, giganMsg, pymd)
                End If
                Exit Sub
        End Select


        ' List mode prints a single fixed sheet: index 1 when Hanbang is set, index 0 otherwise.
        ' allPrint is ignored here, and sprList must have at least two sheets for the Hanbang
        ' case.
        If Trim(SelectedRecord.listCheck) = "1" Then
            If SelectedRecord.Hanbang = True Then
                spreadSheetPrint(sprList.Sheets(1), Title, saupMsg, weibMsg, yuhyungMsg, giganMsg, pymd)
            Else
                spreadSheetPrint(sprList.Sheets(0), Title, saupMsg, weibMsg, yuhyungMsg, giganMsg, pymd)
            End If
            Exit Sub
        End If

        ' Reached only when statType is not "1" and listCheck is not "1". The header arguments are
        ' the same as for the statType "1" subject view above.
        If SelectedRecord.kwamokCheck = True Then
            clsSpreadPrint.EasyPrint(sprKwamok, 0, Title, "사업자 :" & saupMsg, "외래/입원 :" & weibMsg & Space(15) & _
                                    "유형 :" & yuhyungMsg & Space(15) & _
                                    "기간 :" & giganMsg, "출력일자 :" & pymd, _
                                    FarPoint.Win.Spread.PrintOrientation.Auto, FarPoint.Win.Spread.PrintHeader.Show, FarPoint.Win.Spread.PrintHeader.Show, False, False)


            Exit Sub
        End If

        ' This fallback prints the Hanbang treatment sheet set or the regular one, and allPrint is
        ' honoured through spreadPrint.
        If SelectedRecord.Hanbang = True Then
            spreadPrint(HanbangJinryoSheet, Title, saupMsg, weibMsg, yuhyungMsg, giganMsg, pymd)
        Else
            spreadPrint(JinryoSheet, Title, saupMsg, weibMsg, yuhyungMsg, giganMsg, pymd)
        End If

    End Sub

    ''' <summary>
    ''' When allPrint is "1", every sheet of sprObj is printed in index order with the same title
    ''' and headers. Otherwise only the sheet that is currently active is printed. With zero sheets
    ''' the loop prints nothing.
    ''' </summary>
    Private Sub spreadPrint(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Title As String, ByVal saupMsg As String, ByVal weibMsg As String, ByVal yuhyungMsg As String, ByVal pGigan As String, ByVal pDate As String)
        Dim ix As Integer = 0

        If Trim(SelectedRecord.allPrint) = "1" Then
            For ix = 0 To sprObj.Sheets.Count - 1

                spreadSheetPrint(sprObj.Sheets(ix), Title, saupMsg, weibMsg, yuhyungMsg, pGigan, pDate)

            Next
        Else
            spreadSheetPrint(sprObj.ActiveSheet, Title, saupMsg, weibMsg, yuhyungMsg, pGigan, pDate)
        End If


    End Sub

End Class
End Namespace
