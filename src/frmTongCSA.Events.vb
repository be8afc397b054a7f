' The form's event handlers run a code-selection screen. On load it fills the doctor combo, builds
' per-company, per-site temporary table names, creates the tables and shows one of two code
' panels. The same kSetup11 = "Y" test recurs throughout: it picks panel pnlCode1_H, the "hyj"
' column and the "H" search mode, and otherwise pnlCode1_Y, "yj" and the default search. Codes
' reach sprCode by typing and pressing Enter or through a search object loaded at run time. The
' FormLoad flag keeps the option handlers idle until loading has finished.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComSpread

Namespace lanraLio
Partial Public Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents chkHang7_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang3_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang2_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang1_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang0_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optHMCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkAddGasan As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optAek As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optYul As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkLAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkLAdd As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkLMinus As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optTrustAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optTrustNot As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optTrustOnly As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkJy As DevComponents.DotNetBar.Controls.CheckBoxX

    Private Sub frmTongCSA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sdate As String
        Dim jindate As String

        ' The selected date is formatted as an eight-digit year-month-day string before it is
        ' passed on.
        sdate = Format(Public_Main.dt_pYmd.Value, "yyyyMMdd")
        SpreadSetCursor(Me)

        jindate = Public_Main.com_saup.SelectedValue
        ' Both calls differ only in the fourth argument, which is True only when the site's
        ' kSetup11 is "Y".
        If WKSREC(jindate).kSetup11 <> "Y" Then
            MCombox_Doctor(com_Jinchal, sdate, False, False, True, "")
        Else
            MCombox_Doctor(com_Jinchal, sdate, False, True, True, "")
        End If

        txt_Chasu.Text = "0"
        ' Hyphens in COMNAME become underscores, so COMNAME "AB-1" with site "01" gives
        ' "csalistAB_101". Both names are assigned before TmpTableCreate is called.
        clTable = "csalist" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        tcTable = "tongcsa" & Replace(COMNAME, "-", "_") & Public_Main.com_saup.SelectedValue
        TmpTableCreate()

        If WKSREC(jindate).kSetup11 <> "Y" Then
            pnlCode1_Y.Visible = True
            pnlCode1_H.Visible = False
            ' Both panels are moved to the same point, so whichever one is visible sits in the
            ' same place.
            pnlCode1_Y.Location = New Point(397, 30)
        Else
            pnlCode1_H.Visible = True
            pnlCode1_Y.Visible = False
            pnlCode1_H.Location = New Point(397, 30)
        End If
        ' This is set last, so option events raised while the form loads exit at their FormLoad
        ' check.
        FormLoad = True

    End Sub

    ''' <summary>
    ''' Resets the search conditions by checking optHang, showing the panel that matches the site
    ''' and emptying the code sheet and the input box.
    ''' </summary>
    Sub JogunSet()

        Dim sJang As String = Public_Main.com_saup.SelectedValue

        optHang.Checked = True
        If WKSREC(sJang).kSetup11 <> "Y" Then
            pnlCode1_Y.Visible = True
            pnlCode1_H.Visible = False
            pnlCode1_Y.Location = New Point(397, 30)
        Else
            pnlCode1_H.Visible = True
            pnlCode1_Y.Visible = False
            pnlCode1_H.Location = New Point(397, 30)
        End If

        With sprCode.Sheets(0)
            ' Setting the count to 0 first drops every existing row, so the sheet ends up with 100
            ' blank rows.
            .RowCount = 0
            .RowCount = 100
        End With
        txtInput.Text = ""
    End Sub

    ''' <summary>
    ''' When optHang is checked, the site's code panel is shown. When it is unchecked, both code
    ''' panels are hidden, pnlCode2 is shown and chkHang0_Y becomes the default choice.
    ''' </summary>
    Private Sub optHang_CheckValueChanged(sender As Object, e As EventArgs) Handles optHang.CheckValueChanged
        If FormLoad = False Then Exit Sub

        Dim sJang As String = Public_Main.com_saup.SelectedValue
        If optHang.Checked = True Then
            pnlCode2.Visible = False

            If WKSREC(sJang).kSetup11 <> "Y" Then
                pnlCode1_Y.Visible = True
                pnlCode1_H.Visible = False
                pnlCode1_Y.Location = New Point(397, 30)
            Else
                pnlCode1_H.Visible = True
                pnlCode1_Y.Visible = False
                pnlCode1_H.Location = New Point(397, 30)
            End If

        Else
            pnlCode1_Y.Visible = False
            pnlCode1_H.Visible = False

            pnlCode2.Visible = True

            chkHang0_Y.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three code options and simply refreshes the display.
    ''' </summary>
    Private Sub optHCode_CheckValueChanged(sender As Object, e As EventArgs) Handles optPCode.CheckValueChanged, optHCode.CheckValueChanged, optHMCode.CheckValueChanged
        If FormLoad = False Then Exit Sub
        displayStat()
    End Sub

    Private Sub displayStat()
        ' chkList decides whether the list view or the data view is rebuilt.
        If chkList.Checked = True Then
            ListDisplay()
        Else
            DataDisplay()
        End If

    End Sub

    Private Sub mnuDel_Click(sender As Object, e As EventArgs) Handles mnuDel.Click
        With sprCode.Sheets(0)
            ' A row whose first cell is blank is not removed.
            If Trim(.Cells(.ActiveRowIndex, 0).Text) <> "" Then .RemoveRows(.ActiveRowIndex, 1)
        End With

    End Sub

    Private Sub sprCode_CellClick(sender As Object, e As CellClickEventArgs) Handles sprCode.CellClick
        If e.RowHeader Or e.ColumnHeader Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MenuBar.SetContextMenuEx(sprCode, mnuDelete)
        End If

    End Sub

    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                With sprCode.Sheets(0)
                    ' This check on an empty sheet is done only on the key path, not on the menu
                    ' path.
                    If .RowCount <= 0 Then Exit Sub
                    If Trim(.Cells(.ActiveRowIndex, 0).Text) <> "" Then .RemoveRows(.ActiveRowIndex, 1)
                End With

        End Select

    End Sub

    Private Sub txtInput_Enter(sender As Object, e As EventArgs) Handles txtInput.Enter
        ' The whole text is selected on entry, so typing replaces the previous code.
        txtInput.SelectionStart = 0
        txtInput.SelectionLength = Len(txtInput.Text)
    End Sub

    Private Sub txtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInput.KeyDown
        Dim SelectCode As String
        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' If the trimmed input is empty after NumFormat, the box is cleared and nothing is added.
        SelectCode = NumFormat((Trim(txtInput.Text)))
        If Trim(SelectCode) = "" Then
            txtInput.Text = ""
            Exit Sub
        End If
        Dim sJang As String = Public_Main.com_saup.SelectedValue
        Dim cdColName As String
        If WKSREC(sJang).kSetup11 <> "Y" Then
            cdColName = "yj"
        Else
            cdColName = "hyj"
        End If
        ' The box is cleared and refocused only when InputYs returns True; otherwise the text
        ' stays in place for correction.
        If InputYs(SelectCode, sprCode.Sheets(0), cdColName, True) = True Then
            txtInput.Text = ""
            txtInput.Focus()
        End If

    End Sub

    Private Sub txtInput_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtInput.ButtonCustomClick
        Dim sObject As Object
        Dim sKind As String = ""

        ' The object is late-bound, which works here because Option Strict is Off. sKind is read
        ' after the call, and a blank value skips Ysresult.
        sObject = DllReflection("cspSeek.dll", "clsSeek")
        Dim sJang As String = Public_Main.com_saup.SelectedValue
        If WKSREC(sJang).kSetup11 <> "Y" Then
            sObject.YsSearch(WSREC, myCon, "", "", sKind)
        Else
            sObject.YsSearch(WSREC, myCon, "", "", sKind, "H")
        End If

        If Trim(sKind) <> "" Then
            Ysresult(sKind)
        End If

        sObject = Nothing
    End Sub

    ''' <summary>
    ''' The doctor list is rebuilt on every drop-down from the main form's current start and end
    ''' dates. all is True only when the first site entry is selected.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim sdate As String
        Dim edate As String
        Dim han As Boolean
        Dim all As Boolean

        sdate = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        edate = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        han = Public_Main.opt_Hanbang.Checked
        all = Public_Main.com_saup.SelectedIndex = 0

        MCombox_Doctor(com_Jinchal, sdate, False, han, all, edate)
    End Sub

End Class
End Namespace
