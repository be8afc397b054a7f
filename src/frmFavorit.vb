' A form acting as a view. It exposes its inputs through IFavorit properties and turns user
' actions into events, leaving the real work to whoever handles them. Those inputs are the
' business-unit combo, the code and name boxes, the search input and the two spread sheets.
' Keystrokes move focus from Code to Myung to the search input. Sub-sheet rows are hidden on
' Delete, and Save is raised only while that sheet has rows. The isLoaded flag keeps OnSaupChanged
' silent until the form has loaded.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports pelnodexModels.models
Namespace lanraLio
Public Class frmFavorit
    Implements IFavorit

    Event OnYsSearched() Implements IFavorit.OnYsSearched
    Event OnYsSearchEntered() Implements IFavorit.OnYsSearchEntered
    Event OnDelete() Implements IFavorit.OnDelete
    Event OnCancel() Implements IFavorit.OnCancel
    Event OnSave() Implements IFavorit.OnSave
    Event OnSaupChanged() Implements IFavorit.OnSaupChanged
    Event OnCodeSearched() Implements IFavorit.OnCodeSearched

    ''' <summary>
    ''' Stays False until the Load event fires, so selection changes caused while the constructor
    ''' fills the combo raise no OnSaupChanged.
    ''' </summary>
    Private isLoaded As Boolean
    Public Sub New()
        InitializeComponent()
        TableCreate(myCon, "", WSREC.DBDir, "favorit")
        SpreadSetCursor(Me)

        MCombox_Saup(cmbsaup, False, True, True)

        ' Registered only after MCombox_Saup has filled the combo, so that any selection change
        ' made while filling is ignored through isLoaded.
        AddHandler Load, AddressOf FormLoaded
    End Sub

    ReadOnly Property Hanbang() As Boolean Implements IFavorit.Hanbang
        Get
            ' True only when the kSetup11 setting for the currently selected Saup equals "Y".
            Return WKSREC(Saup).kSetup11 = "Y"
        End Get
    End Property
    Property Saup() As String Implements IFavorit.Saup
        Get
            Return cmbsaup.SelectedValue
        End Get
        Set(ByVal value As String)
            cmbsaup.SelectedValue = value
        End Set
    End Property
    ReadOnly Property MainSheet() As SheetView Implements IFavorit.MainSheet
        Get
            Return sprCode.Sheets(0)
        End Get
    End Property
    ReadOnly Property SvSub() As SheetView Implements IFavorit.SvSub
        Get
            Return sprCode1.Sheets(0)
        End Get
    End Property
    Property YsCode() As String Implements IFavorit.YsCode
        Get
            ' Both the getter and the setter run the value through NumFormat, so reads and writes
            ' see the same formatting.
            Return NumFormat(txtInput.Text)
        End Get
        Set(ByVal value As String)
            txtInput.Text = NumFormat(value)
        End Set
    End Property
    Property Code() As String Implements IFavorit.Code
        Get
            ' The value is trimmed on read but stored exactly as given on write.
            Return txtCode.Text.Trim
        End Get
        Set(ByVal value As String)
            txtCode.Text = value
        End Set
    End Property
    Property Myung() As String Implements IFavorit.Myung
        Get
            Return txtMyung.Text.Trim
        End Get
        Set(ByVal value As String)
            txtMyung.Text = value
        End Set
    End Property

    Public Sub FocusYsCode() Implements IFavorit.FocusYsCode
        txtInput.Focus()
    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub txtCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The event is raised before focus moves, so handlers still see the code just
                ' typed.
                RaiseEvent OnCodeSearched()
                txtMyung.Focus()
            Case Keys.Down
                ' Down skips the search and empties the sub sheet instead.
                sprCode1.Sheets(0).RowCount = 0
                txtMyung.Focus()
        End Select
    End Sub
    Private Sub txtMyung_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMyung.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                txtInput.Focus()
            Case Keys.Up
                txtCode.Focus()
        End Select
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        RaiseEvent OnCancel()
    End Sub
    Private Sub txtInput_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput.ButtonCustomClick
        RaiseEvent OnYsSearched()
    End Sub
    Private Sub txtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInput.KeyDown
        ' Only Enter acts here. The input is cleared right after the event, so handlers must read
        ' YsCode while handling it.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        RaiseEvent OnYsSearchEntered()

        YsCode = Nothing
    End Sub
    Private Sub sprCode_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprCode.CellDoubleClick
        ' Clicks on row or column headers are ignored.
        If e.ColumnHeader Or e.RowHeader Then Exit Sub
        Code = Trim(CellX(MainSheet, e.Row, "코드").Value)
        Myung = Trim(CellX(MainSheet, e.Row, "명칭").Value)
        ' A blank code cell clears the name and raises nothing.
        If Code = "" Then
            Myung = ""
        Else
            RaiseEvent OnCodeSearched()
        End If
    End Sub
    Private Sub sprCode1_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode1.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                If SvSub.RowCount <= 0 Then Exit Sub
                ' Rows whose first cell is blank are left alone.
                If Trim(SvSub.Cells(SvSub.ActiveRowIndex, 0).Value) = "" Then Exit Sub
                ' The row is hidden rather than removed, so it still counts in SvSub.RowCount.
                SvSub.Rows(SvSub.ActiveRowIndex).Visible = False
                SvSub.MoveNextRow
        End Select
    End Sub
    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDel.Click
        ' Only Yes goes on; both No and Cancel abort.
        If MsgBox("즐겨찾기 '" & Code & "' 코드를 삭제하시겠습니까?", MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub
        RaiseEvent OnDelete()
    End Sub
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' Hidden rows still count here, so Save can be raised even when every row has been hidden.
        If SvSub.RowCount = 0 Then Exit Sub
        RaiseEvent OnSave()
    End Sub
    Private Sub cmbsaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbsaup.SelectedIndexChanged
        If isLoaded = False Then Exit Sub
        RaiseEvent OnSaupChanged()
    End Sub
    Private Sub FormLoaded()
        isLoaded = True
    End Sub
End Class
End Namespace
