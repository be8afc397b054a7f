' Handles the events of a statistics form's option buttons, check boxes, code grid (sprCode) and
' code input box. The option handlers set which of the chkList and chkIlja filters can be used and
' then call saDisplay to refresh. optHang and optCode switch between the item check-box panels and
' the code-entry panel. The kSetup11 setting of the business selected in the main form's com_saup
' chooses the fifteen "_Y" item boxes or the eight "_H" ones, and the "yj" or "hyj" code table.
' Many handlers exit while FormLoad is False, so setting controls during load triggers no refresh.
Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "옵션단추OR체크박스 클릭"
    ''' <summary>
    ''' cmbHyang can be used only while HCheckBox is checked, and a gray back color marks it as
    ''' disabled.
    ''' </summary>
    Private Sub chkH_CheckValueChanged(sender As Object, e As EventArgs) Handles HCheckBox.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If HCheckBox.CheckState = CheckState.Checked Then
            cmbHyang.Enabled = True
            cmbHyang.BackColor = Color.White
        Else
            cmbHyang.Enabled = False
            cmbHyang.BackColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Returns a 1-based array of the fifteen item boxes with slot 0 left as Nothing, so loop
    ''' counters 1 To 15 map straight to chkHang1_Y..chkHang15_Y. Each call builds a new array, so
    ''' indexing it inside a loop rebuilds it on every pass.
    ''' </summary>
    Friend Function chkHang_Y() As DevComponents.DotNetBar.Controls.CheckBoxX()
        Dim chks As DevComponents.DotNetBar.Controls.CheckBoxX() = Nothing
        ReDim chks(15)
        chks(0) = Nothing
        chks(1) = chkHang1_Y : chks(2) = chkHang2_Y : chks(3) = chkHang3_Y : chks(4) = chkHang4_Y : chks(5) = chkHang5_Y : chks(6) = chkHang6_Y : chks(7) = chkHang7_Y
        chks(8) = chkHang8_Y : chks(9) = chkHang9_Y : chks(10) = chkHang10_Y : chks(11) = chkHang11_Y : chks(12) = chkHang12_Y : chks(13) = chkHang13_Y
        chks(14) = chkHang14_Y : chks(15) = chkHang15_Y
        Return chks
    End Function
    ''' <summary>
    ''' Same 1-based layout for the eight "_H" item boxes: slot 0 is Nothing, slots 1 to 8 are
    ''' chkHang1_H..chkHang8_H.
    ''' </summary>
    Friend Function chkHang_H() As DevComponents.DotNetBar.Controls.CheckBoxX()
        Dim chks As DevComponents.DotNetBar.Controls.CheckBoxX() = Nothing
        ReDim chks(8)
        chks(0) = Nothing
        chks(1) = chkHang1_H : chks(2) = chkHang2_H : chks(3) = chkHang3_H : chks(4) = chkHang4_H : chks(5) = chkHang5_H : chks(6) = chkHang6_H : chks(7) = chkHang7_H
        chks(8) = chkHang8_H
        Return chks
    End Function

    ''' <summary>
    ''' chkHang0 works as an "all items" switch. When checked, the individual boxes are disabled,
    ''' grayed and cleared; when unchecked, they are enabled again. The set that changes depends on
    ''' the selected business's kSetup11, not on which of the two boxes raised the event.
    ''' </summary>
    Private Sub chkHang0_CheckValueChanged(sender As Object, e As EventArgs) Handles chkHang0_Y.CheckValueChanged, chkHang0_H.CheckValueChanged
        Dim I As Integer
        If FormLoad = False Then Exit Sub
        Dim Saup As String = Me.Public_Main.com_saup.SelectedValue
        If WKSREC(Saup).kSetup11 <> "Y" Then
            If chkHang0_Y.CheckState = CheckState.Unchecked Then
                For I = 1 To 15
                    chkHang_Y(I).Enabled = True
                    chkHang_Y(I).TextColor = Color.Black
                    ' Refresh and DoEvents on each pass repaint the form so every box's change
                    ' shows as the loop runs. DoEvents can also run other queued events in the
                    ' middle of the loop.
                    Me.Refresh()
                    Application.DoEvents()
                Next I
            Else
                For I = 1 To 15
                    chkHang_Y(I).Enabled = False
                    chkHang_Y(I).TextColor = Color.Gray
                    ' Clearing the individual boxes leaves the all box as the only selection while
                    ' it is checked.
                    chkHang_Y(I).Checked = False
                    Me.Refresh()
                    Application.DoEvents()
                Next I
            End If
        Else
            If chkHang0_H.CheckState = CheckState.Unchecked Then
                For I = 1 To 8
                    chkHang_H(I).Enabled = True
                    chkHang_H(I).TextColor = Color.Black
                    Me.Refresh()
                    Application.DoEvents()
                Next I
            Else
                For I = 1 To 8
                    chkHang_H(I).Enabled = False
                    chkHang_H(I).TextColor = Color.Gray
                    ' Same clearing for the "_H" set, so no single item stays selected under the
                    ' all switch.
                    chkHang_H(I).Checked = False
                    Me.Refresh()
                    Application.DoEvents()
                Next I
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats the enable/disable of the "_Y" boxes on a click, but only when the clicked box's Tag
    ''' equals 0. It does not clear Checked and does not check FormLoad.
    ''' </summary>
    Private Sub chkHang_Click(sender As Object, e As EventArgs) Handles chkHang0_Y.Click, chkHang15_Y.Click, chkHang14_Y.Click, chkHang13_Y.Click, chkHang12_Y.Click, chkHang11_Y.Click _
                , chkHang10_Y.Click, chkHang9_Y.Click, chkHang8_Y.Click, chkHang7_Y.Click, chkHang6_Y.Click, chkHang5_Y.Click _
                , chkHang3_Y.Click, chkHang4_Y.Click, chkHang2_Y.Click, chkHang1_Y.Click
        Dim I As Integer
        Dim Gubun = sender.Tag
        If Gubun = 0 Then
            If chkHang0_Y.CheckState = CheckState.Unchecked Then
                For I = 1 To 15
                    chkHang_Y(I).Enabled = True
                    chkHang_Y(I).TextColor = Color.Black
                Next I
            Else
                For I = 1 To 15
                    chkHang_Y(I).Enabled = False
                    chkHang_Y(I).TextColor = Color.Gray
                Next I
            End If
        End If
    End Sub

#End Region
#Region "컨트롤,콤보박스 클릭"
    ''' <summary>
    ''' Any of the four display options rebuilds the columns and the grid. chkWard is shown only
    ''' while chkList is checked. The name is compared in upper case, so the case of the control
    ''' name has no effect.
    ''' </summary>
    Private Sub chkIlja_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotDuplicate.CheckedChanged, chkList.CheckedChanged, chkIlja.CheckedChanged, chkWard.CheckedChanged
        Select Case UCase(sender.name)
            Case "CHKLIST"
                chkWard.Visible = chkList.Checked
        End Select
        Call ColumnsVisible(True)
        Call saDisplay()
    End Sub
    ''' <summary>
    ''' Refills the code grid with every code whose ys_etc1 matches the first character of the
    ''' chosen category. A leading "0" takes categories '1' and '2' together. For example, the text
    ''' "2 ..." gives WHERE ys_etc1 = '2'.
    ''' </summary>
    Private Sub cmbHyang_DropDownClosed(sender As Object, e As EventArgs) Handles cmbHyang.DropDownClosed
        Dim dtbYs As New DataTable
        Dim strQuery As String, strGubun As String
        Dim Row As Integer

        With sprCode.Sheets(0)
            ' Setting RowCount to 0 and then 9999 drops the old rows and leaves an empty sheet
            ' before the query runs.
            .RowCount = 0
            .RowCount = 9999
        End With

        strGubun = Strings.Left(cmbHyang.Text, 1)
        strQuery = ""
        strQuery &= vbLf & "SELECT ys_code, jk_kormyung, ys_hcode"
        strQuery &= vbLf & "FROM yj  "
        If strGubun = "0" Then
            strQuery &= vbLf & "WHERE ys_etc1 in ( '1','2')  "
        Else
            ' EscapeString escapes the character before it is placed inside the quoted SQL
            ' literal.
            strQuery &= vbLf & "WHERE ys_etc1 = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strGubun) & "'"
        End If

        dtbYs = My_SELECT(myCon, strQuery, WSREC.DBDir)
        If dtbYs.Rows.Count > 0 Then
            With sprCode.Sheets(0)
                ' Raises the row count to leave room for the results, which are written one per
                ' row starting after the last row that holds data.
                .RowCount = 99999
                Row = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
                For Each dtrYs As DataRow In dtbYs.Rows
                    .Cells(Row, 0).Text = dtrYs("ys_code")
                    .Cells(Row, 1).Text = dtrYs("jk_kormyung")
                    .Cells(Row, 2).Text = dtrYs("ys_hcode")
                    Row += 1
                Next
            End With
        End If
        dtbYs = Nothing
    End Sub
    ''' <summary>
    ''' Deletes the active row from the context menu only when its first (code) column is not blank,
    ''' so empty filler rows are never removed.
    ''' </summary>
    Private Sub mnuDel_Click(sender As Object, e As EventArgs) Handles mnuDel.Click
        Dim ShSt = sprCode.Sheets(0)
        If ShSt.RowCount = 0 Then Exit Sub
        If Trim(ShSt.Cells(ShSt.ActiveRowIndex, 0).Text) = "" Then Exit Sub
        ShSt.RemoveRows(ShSt.ActiveRowIndex, 1)
        ShSt = Nothing
    End Sub
    ''' <summary>
    ''' Both buttons of a radio pair raise this event, so the unchecked one is ignored and only the
    ''' newly chosen mode acts. Chart mode allows the date option but not the list option.
    ''' </summary>
    Private Sub optChart_CheckValueChanged(sender As Object, e As EventArgs) Handles optChart.CheckValueChanged
        If FormLoad = False Then Exit Sub

        If optChart.CheckState = CheckState.Unchecked Then Exit Sub
        chkIlja.Enabled = True
        chkIlja.TextColor = Color.Navy
        chkList.Enabled = False
        chkList.TextColor = Color.Gray
        Call saDisplay()
    End Sub
    ''' <summary>
    ''' Switches to typed code entry: hides both item panels, shows the entry panel, empties the
    ''' grid and puts the cursor in the input box.
    ''' </summary>
    Private Sub optCode_CheckValueChanged(sender As Object, e As EventArgs) Handles optCode.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If optCode.CheckState = CheckState.Unchecked Then Exit Sub
        pnlCode1_Y.Visible = False
        pnlCode1_H.Visible = False
        pnlCode2.Visible = True
        With sprCode.Sheets(0)
            .RowCount = 0
        End With
        txtInput.Focus()
    End Sub
    ''' <summary>
    ''' Reacts to both checking and unchecking. When checked, only the item panel that matches
    ''' kSetup11 is shown, at a fixed position. Setting chkHang0_Y (and chkHang0_H) to True fires
    ''' chkHang0_CheckValueChanged when the state changes, which disables the single item boxes.
    ''' </summary>
    Private Sub optHang_CheckValueChanged(sender As Object, e As EventArgs) Handles optHang.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If optHang.Checked = True Then
            Dim Saup As String = Me.Public_Main.com_saup.SelectedValue
            If WKSREC(Saup).kSetup11 <> "Y" Then
                pnlCode1_Y.Visible = True
                pnlCode1_H.Visible = False
                pnlCode1_Y.Location = New System.Drawing.Point(397, 30)
            Else
                pnlCode1_H.Visible = True
                pnlCode1_Y.Visible = False
                pnlCode1_H.Location = New System.Drawing.Point(397, 30)
                chkHang0_H.Checked = True
            End If
            pnlCode2.Visible = False
            chkHang0_Y.Checked = True
        Else
            pnlCode1_Y.Visible = False
            pnlCode1_H.Visible = False
            pnlCode2.Visible = True
            chkHang0_Y.Checked = True
        End If
    End Sub
    Private Sub optHCode_CheckValueChanged(sender As Object, e As EventArgs) Handles optHCode.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If optHCode.CheckState = CheckState.Unchecked Then Exit Sub
        chkList.Enabled = True
        chkList.TextColor = Color.Navy
        chkIlja.Enabled = True
        chkIlja.TextColor = Color.Navy
        Call saDisplay()
    End Sub
    ''' <summary>
    ''' Unchecks the list and date options as well as disabling them, so neither stays in effect in
    ''' this mode.
    ''' </summary>
    Private Sub optJinchal_CheckValueChanged(sender As Object, e As EventArgs) Handles optJinchal.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If optJinchal.CheckState = CheckState.Unchecked Then Exit Sub
        chkList.Enabled = False : chkList.Checked = False : chkList.TextColor = Color.Gray
        chkIlja.Enabled = False : chkIlja.Checked = False : chkIlja.TextColor = Color.Gray
        Call saDisplay()
    End Sub
    Private Sub optMCode_CheckValueChanged(sender As Object, e As EventArgs) Handles optMCode.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If optMCode.CheckState = CheckState.Unchecked Then Exit Sub
        chkList.Enabled = True
        chkList.TextColor = Color.Navy
        chkIlja.Enabled = True
        chkIlja.TextColor = Color.Navy
        Call saDisplay()
    End Sub
    Private Sub optPCode_CheckValueChanged(sender As Object, e As EventArgs) Handles optPCode.CheckValueChanged
        If FormLoad = False Then Exit Sub
        If optPCode.CheckState = CheckState.Unchecked Then Exit Sub
        chkList.Enabled = True
        chkList.TextColor = Color.Navy
        chkIlja.Enabled = True
        chkIlja.TextColor = Color.Navy
        Call saDisplay()
    End Sub
    ''' <summary>
    ''' The graph is hidden before the FormLoad and unchecked guards, so this runs on every state
    ''' change of optSk, including during load.
    ''' </summary>
    Private Sub optSk_CheckValueChanged(sender As Object, e As EventArgs) Handles optSk.CheckValueChanged
        TongGraph1.chkGraphVisible(False)
        If FormLoad = False Then Exit Sub
        If optSk.CheckState = CheckState.Unchecked Then Exit Sub
        chkList.Enabled = False : chkList.TextColor = Color.Gray
        chkIlja.Enabled = False : chkIlja.TextColor = Color.Gray
        Call saDisplay()
    End Sub
    ''' <summary>
    ''' A right click on a data cell attaches mnuDelete as the grid's context menu. Clicks on header
    ''' cells are ignored.
    ''' </summary>
    Private Sub sprCode_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellClick
        If e.RowHeader = True Or e.ColumnHeader = True Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            MenuBar.SetContextMenuEx(sprCode, mnuDelete)
        End If
    End Sub
    ''' <summary>
    ''' The Delete key follows the same rule as mnuDel: the active row is removed only when its code
    ''' cell is not blank.
    ''' </summary>
    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                Dim ShSt = sprCode.Sheets(0)
                Debug.Print(ShSt.RowCount)
                If ShSt.RowCount > 0 Then
                    If Trim(ShSt.Cells(ShSt.ActiveRowIndex, 0).Text) = "" Then Exit Sub
                    ShSt.RemoveRows(ShSt.ActiveRowIndex, 1)
                End If
                ShSt = Nothing
        End Select
    End Sub
    ''' <summary>
    ''' Selects all of the text when the box gets focus, so typing replaces the previous code.
    ''' </summary>
    Private Sub txtInput_Enter(sender As Object, e As EventArgs) Handles txtInput.Enter
        txtInput.SelectionStart = 0
        txtInput.SelectionLength = Len(txtInput.Text)
    End Sub
    ''' <summary>
    ''' Acts only on Enter (key code 13). The input is normalised by NumFormat, and blank input is
    ''' cleared. The box is emptied only when InputYs returns True, so rejected text stays for
    ''' correction.
    ''' </summary>
    Private Sub txtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInput.KeyDown
        Dim sYs As String

        If e.KeyCode <> 13 Then Exit Sub
        Dim InputStr As String = NumFormat(Trim(txtInput.Text))
        If Trim(InputStr) = "" Then txtInput.Text = "" : Exit Sub

        Dim Saup As String = Me.Public_Main.com_saup.SelectedValue
        If WKSREC(Saup).kSetup11 <> "Y" Then
            sYs = "yj"
        Else
            sYs = "hyj"
        End If
        If InputYs(InputStr, sprCode.Sheets(0), sYs, True) = True Then
            txtInput.Text = ""
            txtInput.Focus()
        End If
    End Sub
    Private Sub txtInput_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtInput.ButtonCustomClick
        Dim Cn As Object
        Dim Gubun As String = ""

        ' The search class is loaded at run time and called late-bound. When kSetup11 is "Y", an
        ' extra "H" argument is passed. If Gubun is not blank after the call, it is handed to
        ' Ysresult.
        Cn = DllReflection("cspSeek.dll", "clsSeek")
        Dim Saup As String = Me.Public_Main.com_saup.SelectedValue
        If WKSREC(Saup).kSetup11 <> "Y" Then
            Cn.YsSearch(WSREC, myCon, "", "", Gubun)
        Else
            Cn.YsSearch(WSREC, myCon, "", "", Gubun, "H")
        End If

        If Trim(Gubun) <> "" Then
            Call Ysresult(Gubun)
        End If
        Cn = Nothing
    End Sub
    ''' <summary>
    ''' Opens the favourites picker at the mouse position with Gubun "1", which matches fv_gubun =
    ''' '1' in the query below. A blank pick disposes the form and exits.
    ''' </summary>
    Private Sub txtInput_ButtonCustom2Click(sender As Object, e As EventArgs) Handles txtInput.ButtonCustom2Click
        Dim ofrmFavorit As New frmFavoritSeek
        Dim strSaup As String = Me.Public_Main.com_saup.SelectedValue
        ofrmFavorit.Gubun = "1"
        ofrmFavorit.Saup = strSaup
        ofrmFavorit.Location = New System.Drawing.Point(System.Windows.Forms.Cursor.Position)
        ofrmFavorit.ShowDialog()
        If Trim(ofrmFavorit.RECODE) = "" Then ofrmFavorit.Dispose() : Exit Sub

        If Not (ofrmFavorit.RECODE.Trim Is Nothing) AndAlso ofrmFavorit.RECODE.Trim <> "" Then

            ' Loads every favourite row for this business and the picked code, except rows with
            ' fv_dc = '1'. Each row's fv_code1 is then added to the grid through InputYs.
            Dim strQuery As String = " SELECT * FROM favorit "
            strQuery &= vbLf & " WHERE fv_gubun = '1' "
            strQuery &= vbLf & " AND fv_saup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strSaup) & "' "
            strQuery &= vbLf & " AND fv_code = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ofrmFavorit.RECODE.Trim) & "' "
            strQuery &= vbLf & " AND fv_dc <> '1' "

            Dim dtbFavorit As DataTable = My_SELECT(myCon, strQuery, "")
            If dtbFavorit.Rows.Count > 0 Then
                Dim sYs As String
                ' The table is chosen from the first row's fv_saup, which the WHERE clause makes
                ' equal to strSaup.
                If WKSREC(dtbFavorit.Rows(0).Item("fv_saup")).kSetup11 <> "Y" Then
                    sYs = "yj"
                Else
                    sYs = "hyj"
                End If
                For Each dtrFavorit As DataRow In dtbFavorit.Rows
                    InputYs(Trim(dtrFavorit.Item("fv_code1")), sprCode.Sheets(0), sYs, True)
                Next
            End If

        End If
        ofrmFavorit.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the doctor list each time it opens, using the main form's date range. AllView is
    ''' True when the first business entry is selected.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        Dim Date1 As String = Format(Public_Main.dt_sYmd.Value, "yyyyMMdd")
        Dim Date2 As String = Format(Public_Main.dt_eYmd.Value, "yyyyMMdd")
        ' The If gives 1 or 0, which converts to True or False for the Boolean.
        Dim IsHanbang As Boolean = If(Public_Main.opt_Hanbang.Checked, 1, 0) '한방
        Dim AllView As Boolean = If(Me.Public_Main.com_saup.SelectedIndex = 0, 1, 0)
        MCombox_Doctor(com_Jinchal, Date1, False, IsHanbang, AllView, Date2)
    End Sub
#End Region

End Class
End Namespace
