' Sets up a statistics form: on load it fills the doctor combo, builds a working table name for
' this computer and business, and recreates that table so later steps start from an empty table.
' The doctor combo is refilled from the main form's date range and options each time it drops
' down. Option and check box handlers share OpenFlag, which Load clears last, so changes made
' before loading finishes do nothing. Once loading is done, the handlers call jnClear, and the
' list and subject check boxes also reload the selected record and redisplay the data.
' TONGKUMTable holds the table name, and Load must set it before tempTableCreate runs.
Imports ConvenientLib.PelnodexException
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.Models
Imports System.Runtime.Remoting.Contexts
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports pelnodexModComSpread.modComSpread
Imports ConvenientLib
Imports System.Data.SqlTypes

Namespace lanraLio
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to them; chk_List and chkKwamok
    ''' share one handler, and opt_Sn, opt_Te, opt_Jin and opt_Jae share another.
    ''' </summary>
    Public WithEvents chk_List As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_Mid As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Jae As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Jin As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Te As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Sn As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Chung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Jinchal As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_Er As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkAllPrint As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_Gajung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkKwamok As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' Order matters here: the table name is built before tempTableCreate uses it, and OpenFlag is
    ''' cleared only after the table exists, so no handler below reaches jnClear or dataDisplay
    ''' during setup.
    ''' </summary>
    Private Sub frmTongJN_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The first fill uses today's date as the start, an empty end date and
        ' Public_Main.HanBang, unlike the DropDown refill, which reads the main form's controls.
        modTong.MCombox_Doctor(Me.com_Jinchal, Format(Date.Now(), "yyyyMMdd"), True, Public_Main.HanBang, True, "")
        ' The name joins tongkum, COMNAME with hyphens turned into underscores (a hyphen is not
        ' allowed in an unquoted SQL identifier), and the selected business value; for example
        ' COMNAME PC-01 with value 1 gives tongkumPC_011, so each machine and business gets its
        ' own table.
        TONGKUMTable = "tongkum" + Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue

        SpreadSetCursor(Me)

        Call tempTableCreate()
        OpenFlag = False

    End Sub

    ''' <summary>
    ''' Refills the doctor list every time it opens, so it follows the main form's current start and
    ''' end dates, its Hanbang option, and whether the first business entry is selected.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown

        modTong.MCombox_Doctor(Me.com_Jinchal, Format(Public_Main.dt_sYmd.Value, "yyyyMMdd"), False, Public_Main.opt_Hanbang.Checked, Public_Main.com_saup.SelectedIndex = 0, Format(Public_Main.dt_eYmd.Value, "yyyyMMdd"))

    End Sub


    ''' <summary>
    ''' Checking or unchecking any of the four options clears the shown results through jnClear, but
    ''' only after loading has finished.
    ''' </summary>
    Private Sub opt_Sn_CheckValueChanged(sender As Object, e As EventArgs) Handles opt_Sn.CheckValueChanged, opt_Te.CheckValueChanged, opt_Jin.CheckValueChanged, opt_Jae.CheckValueChanged
        If OpenFlag Then
            Exit Sub
        End If
        jnClear()

    End Sub

    ''' <summary>
    ''' Keeps chk_List and chkKwamok mutually exclusive. Unchecking the other box raises this same
    ''' handler again; checkBoxcheked is set first, so that nested call returns at once and the
    ''' clear, reload and display below run only once, from the outer call.
    ''' </summary>
    Private Sub chk_List_CheckValueChanged(sender As Object, e As EventArgs) Handles chk_List.CheckValueChanged, chkKwamok.CheckValueChanged
        If OpenFlag Then
            Exit Sub
        End If
        If checkBoxcheked Then
            Exit Sub
        End If

        ' The box that raised the event is identified by its trimmed caption, so a caption other
        ' than 과목별통계 sends that box down the Else branch.
        If Trim(sender.text) = "과목별통계" Then
            If chk_List.Checked = True Then
                checkBoxcheked = True
                chk_List.Checked = False
            End If
        Else
            If chkKwamok.Checked = True Then
                checkBoxcheked = True
                chkKwamok.Checked = False
            End If
        End If

        ' Runs on both checking and unchecking; if selectRecordSetting returns False, the grid
        ' stays cleared and the guard is reset before leaving, so later clicks are not ignored.
        jnClear()

        If selectRecordSetting(SelectedRecord) = False Then
            checkBoxcheked = False
            Exit Sub
        End If

        dataDisplay()
        ' Reset last so the next user click is processed again.
        checkBoxcheked = False

    End Sub

    ''' <summary>
    ''' Drops any leftover table with this name and creates it again, so each form load starts with
    ''' an empty table in the current column layout.
    ''' </summary>
    Private Sub tempTableCreate()
        ' Dropping only when the table exists keeps the DROP from failing on the first run.
        If TableExist(myCon, "", "test", TONGKUMTable, False) Then
            Dim SqlText = ""
            SqlText = SqlText + vbLf + " DROP TABLE " & TONGKUMTable & " "
            My_EXECUTE(myCon, SqlText, "test")
        End If

        Dim SQLText2 = ""
        ' The seven identifying columns are NOT NULL with no default, so every insert must supply
        ' them; together they form the primary key below.
        SQLText2 = SQLText2 + vbLf + " CREATE TABLE " & TONGKUMTable & " ( "
        SQLText2 = SQLText2 + vbLf + " tk_saup VARCHAR(2) NOT NULL, "
        SQLText2 = SQLText2 + vbLf + " tk_weibgu VARCHAR(1) NOT NULL, "
        SQLText2 = SQLText2 + vbLf + " tk_chart VARCHAR(8) NOT NULL, "
        SQLText2 = SQLText2 + vbLf + " tk_yuhyung VARCHAR(2) NOT NULL, "
        SQLText2 = SQLText2 + vbLf + " tk_jinchal VARCHAR(2) NOT NULL, "
        SQLText2 = SQLText2 + vbLf + " tk_kwamok VARCHAR(2) NOT NULL, "
        SQLText2 = SQLText2 + vbLf + " tk_ibymd VARCHAR(8) NOT NULL, "

        SQLText2 = SQLText2 + vbLf + " tk_ibjinchal VARCHAR(2) DEFAULT '', "
        SQLText2 = SQLText2 + vbLf + " tk_bscode VARCHAR(9) DEFAULT '', "
        SQLText2 = SQLText2 + vbLf + " tk_suname VARCHAR(20) DEFAULT '', "

        ' Sixteen amount groups follow (out, in, med, inj, an, pt, np, op, lab, xray, ct, mri,
        ' vac, ldl, etc, diet). Each has four DOUBLE columns numbered 1 to 4 that default to 0, so
        ' inserts may leave unused ones out.
        SQLText2 = SQLText2 + vbLf + " tk_out_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_out_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_out_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_out_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_in_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_in_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_in_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_in_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_med_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_med_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_med_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_med_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_Inj_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_inj_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_inj_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_inj_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_an_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_an_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_an_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_an_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_pt_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_pt_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_pt_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_pt_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_np_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_np_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_np_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_np_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_op_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_op_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_op_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_op_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_lab_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_lab_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_lab_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_lab_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_xray_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_xray_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_xray_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_xray_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_ct_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_ct_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_ct_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_ct_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_mri_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_mri_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_mri_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_mri_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_vac_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_vac_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_vac_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_vac_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_ldl_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_ldl_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_ldl_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_ldl_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_etc_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_etc_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_etc_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_etc_kumak4 DOUBLE DEFAULT 0, "

        SQLText2 = SQLText2 + vbLf + " tk_diet_kumak1 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_diet_kumak2 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_diet_kumak3 DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_diet_kumak4 DOUBLE DEFAULT 0, "

        ' Summary amounts and the two counts come after the groups; every line, the last column
        ' included, ends with a comma because the PRIMARY KEY clause closes the list.
        SQLText2 = SQLText2 + vbLf + " tk_gasankumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_chongkumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_bonkumak DOUBLE DEFAULT 0, "      '본인금액
        SQLText2 = SQLText2 + vbLf + " tk_chungkumak DOUBLE DEFAULT 0, "    '청구금액
        SQLText2 = SQLText2 + vbLf + " tk_jangkumak DOUBLE DEFAULT 0, "     '장애금액
        SQLText2 = SQLText2 + vbLf + " tk_jiwonkumak DOUBLE DEFAULT 0, "     '지원금액
        SQLText2 = SQLText2 + vbLf + " tk_all100kumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_bigupkumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_achongkumak DOUBLE DEFAULT 0, "    'A형청구총금액
        SQLText2 = SQLText2 + vbLf + " tk_bchongkumak DOUBLE DEFAULT 0, "    'B형청구총금액
        SQLText2 = SQLText2 + vbLf + " tk_allchongkumak DOUBLE DEFAULT 0, " '전체청구총금액
        SQLText2 = SQLText2 + vbLf + " tk_bchungkumak DOUBLE DEFAULT 0, "  'B형제외 청구총금액
        SQLText2 = SQLText2 + vbLf + " tk_drugmargin DOUBLE DEFAULT 0, "    '약제마진
        SQLText2 = SQLText2 + vbLf + " tk_schongkumak DOUBLE DEFAULT 0, "    '선청구총금액
        SQLText2 = SQLText2 + vbLf + " tk_pchongkumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_pbonkumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_pchungkumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_pbchungkumak DOUBLE DEFAULT 0, "    'B형제외 선청구총금액
        SQLText2 = SQLText2 + vbLf + " tk_bokumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_midkumak DOUBLE DEFAULT 0, "      '미수총금액
        SQLText2 = SQLText2 + vbLf + " tk_cardkumak DOUBLE DEFAULT 0, "    '카드총금액
        SQLText2 = SQLText2 + vbLf + " tk_cashyongkumak DOUBLE DEFAULT 0, "      '현금영수증발행총금액
        SQLText2 = SQLText2 + vbLf + " tk_cashkumak DOUBLE DEFAULT 0, "
        SQLText2 = SQLText2 + vbLf + " tk_dckumak DOUBLE DEFAULT 0, "       '할인금액
        SQLText2 = SQLText2 + vbLf + " tk_gunsu INTEGER DEFAULT 0, "     'Number Of Patient
        SQLText2 = SQLText2 + vbLf + " tk_gunsus INTEGER DEFAULT 0, "

        ' The key order differs from the column order; a second row with the same saup, weibgu,
        ' jinchal, kwamok, yuhyung, chart and ibymd values is rejected.
        SQLText2 = SQLText2 + vbLf + " PRIMARY KEY( tk_saup, tk_weibgu, tk_jinchal, tk_kwamok, tk_yuhyung, tk_chart, tk_ibymd )) "
        ' Aria with Transactional=0 is MariaDB table syntax; writes to this table do not take part
        ' in transactions.
        SQLText2 = SQLText2 + vbLf + " ENGINE=Aria, Row_Format=Page, Transactional=0 "

        My_EXECUTE(myCon, SQLText2, "test")

    End Sub

End Class
End Namespace
