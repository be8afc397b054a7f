' Event handlers for a code-selection form. On load it fills the doctor combo, builds the SLTABLE
' and SKTABLE names and clears the result grid. Codes come in by typing or through a search
' dialog; both paths uppercase them and pass them to InputSKAdd, which writes into the first sheet
' of sprCode. The form reads its dates and business selection from Public_Main at each call rather
' than caching them.
Imports pelnodexModComSpread.modComSpread

Imports pelnodexModCommon.modCommon

Namespace lanraLio
Partial Public Class frmTongSK
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents opt_sSkcode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_mSkcode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Chung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Jinryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_List As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents chkAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkStartDate As DevComponents.DotNetBar.Controls.CheckBoxX

    Private Sub frmTongSK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mDates As String = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        Call SpreadSetCursor(Me)
        Call MCombox_Doctor(com_Jinchal, mDates, False, Public_Main.HanBang, True, "")

        ' Hyphens in COMNAME become underscores before the selected business value is appended:
        ' "A-B" with "3" gives "sklistA_B3" and "tongskA_B3".
        SLTABLE = "sklist" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        SKTABLE = "tongsk" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        SuperTabControl1.SelectedTabIndex = 0
        sprList.Sheets(0).RowCount = 0
    End Sub

    Private Sub chk_List_CheckedChanged(sender As Object, e As EventArgs) Handles chk_List.CheckedChanged
        ' Checked shows ListDisplay and enables the start-date option; unchecked disables it and
        ' falls back to DataDisplay.
        If chk_List.Checked = True Then
            chkStartDate.Enabled = True
            ListDisplay()
        Else
            chkStartDate.Enabled = False
            DataDisplay()
        End If
    End Sub

    Private Sub txt_Input_ButtonCustomClick(sender As Object, e As EventArgs) Handles txt_Input.ButtonCustomClick
        Dim xME As Object = New Object
        Dim InputSKName As String = "", Code415 As String = ""
        Dim mDates As String = "", mSaup As String = ""

        mDates = Format(Public_Main.dt_pYmd.value, "yyyyMMdd")
        mSaup = Public_Main.com_saup.SelectedValue


        ''검색창 출력
        xME = DllReflection("cspSeek.dll", "clsSeek")
        ' The mode passed is "Y" unless kSetup11 equals "Y", in which case it is "H"; the same
        ' kSetup11 value is also handed to InputSKAdd.
        If WKSREC(mSaup).kSetup11 <> "Y" Then
            Call xME.SkSearch(WSREC, myCon, "Y", InputSKName, Code415, MultiSelect:=True)
        Else
            Call xME.SkSearch(WSREC, myCon, "H", InputSKName, Code415, MultiSelect:=True)
        End If

        ' A cancelled or empty search adds nothing and returns focus to the input box.
        If Trim(InputSKName) = "" Then
            txt_Input.Focus()
            Return
        End If
        ' Multi-select returns names joined by "|", and each piece is added separately: "ab|cd"
        ' adds "AB" and then "CD". The pieces are uppercased but not trimmed.
        Dim Data As String() = InputSKName?.Split("|")
        For Each row As String In Data
            InputSKName = row
            InputSKName = UCase(InputSKName)
            InputSKAdd(InputSKName, mDates, Me.sprCode.Sheets(0), WKSREC(mSaup).kSetup11)
        Next
    End Sub

    Private Sub txt_Input_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_Input.KeyDown
        Dim InputSKName As String = ""
        Dim mDates As String = "", mSaup As String = ""
        mSaup = Public_Main.com_saup.SelectedValue
        mDates = Format(Public_Main.dt_pYmd.value, "yyyyMMdd")
        Select Case e.KeyCode
            Case Keys.Enter
                ' Only Enter acts: the trimmed, uppercased text is added as one code and the box
                ' is cleared for the next entry.
                InputSKName = UCase(Trim(txt_Input.Text))
                If Trim(InputSKName) = "" Then
                    txt_Input.Focus()
                    Return
                End If
                Call InputSKAdd(InputSKName, mDates, Me.sprCode.Sheets(0), WKSREC(mSaup).kSetup11)
                txt_Input.Text = ""
        End Select
    End Sub

    Private Sub chk_All_CheckedChanged(sender As Object, e As EventArgs) Handles chk_All.CheckedChanged
        If chk_All.Checked = False Then
            txt_Input.Enabled = True
            sprCode.Enabled = True
        Else
            ' Selecting all locks manual entry. Setting RowCount to 0 before 15 discards the
            ' existing codes and leaves 15 blank rows.
            txt_Input.Enabled = False
            sprCode.Enabled = False
            txt_Input.Text = ""
            sprCode.Sheets(0).RowCount = 0
            sprCode.Sheets(0).RowCount = 15
        End If
    End Sub

    Private Sub mnuDel_Click(sender As Object, e As EventArgs) Handles mnuDel.Click
        Dim spd As FarPoint.Win.Spread.SheetView

        spd = sprCode.Sheets(0)
        ' Only a row whose first column holds text is removed, so blank padding rows stay.
        If Trim(spd.Cells(spd.ActiveRowIndex, 0).Text) = "" Then
            Exit Sub
        Else
            spd.RemoveRows(spd.ActiveRowIndex, 1)
        End If
    End Sub

    Private Sub sprCode_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellClick
        If e.RowHeader Or e.ColumnHeader = True Then
            Exit Sub
        End If
        If e.Button = MouseButtons.Right Then
            MenuBar.SetContextMenuEx(sprCode, mnuDelete)
        End If
    End Sub


    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        ' Unlike on load, the list here covers the start-to-end date range, and bSaup is True only
        ' when the first business entry is selected.
        Dim mDate As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim eDate As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        Dim bHanbang As Boolean = Public_Main.opt_Hanbang.Checked
        Dim bSaup As Boolean = If(Public_Main.com_saup.SelectedIndex = 0, True, False)

        MCombox_Doctor(com_Jinchal, mDate, False, bHanbang, bSaup, eDate)
    End Sub

End Class
End Namespace
