Imports System.Drawing
Imports System.Windows.Forms

<Assembly: Runtime.CompilerServices.InternalsVisibleTo("Tests")>

Namespace pelnodexControls

    ''' <summary>
    ''' The graph-options strip of the report forms: a "그래프" switch, the chart-kind list, the
    ''' name pick-list, a pick-list for a second grouping (구분), a check-list of value series and
    ''' the "top N" number box. It holds no chart: the forms answer its events and draw the chart
    ''' themselves. Each event passes the chosen value as sender.
    ''' </summary>
    Public Class TongGraph
        Inherits UserControl

        Private Const CmbPlaceholder As String = "명칭 선택"
        Private Const CmkPlaceholder As String = "값 선택"

        ''' <summary>sender is the new checked state (Boolean).</summary>
        Public Event chkGraphChecked(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>sender is the chosen chart kind text ("bar", "line", ...).</summary>
        Public Event cmbOptionSeries(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>sender is the String() of the values of the checked series.</summary>
        Public Event cmkGraphValueCheckList(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>sender is the chosen name text.</summary>
        Public Event cmbGraphMyungSelect(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>sender is the chosen 구분 text.</summary>
        Public Event cmbGubunSelect(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>Enter in the number box; sender is its text.</summary>
        Public Event KeyDownValue(ByVal sender As Object)

        Friend WithEvents chkGraph As New CheckBox With {.Text = "그래프", .Location = New Point(3, 3), .Size = New Size(72, 20), .BackColor = Color.Transparent}
        Friend WithEvents cmbOption As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(81, 1), .Width = 90}
        Friend WithEvents cmbGubun As New ComboBox With {.Location = New Point(177, 1), .Width = 120}
        Friend WithEvents cmbGraph As New ComboBox With {.Location = New Point(3, 29), .Width = 120, .Text = CmbPlaceholder}
        Friend WithEvents cmk As New Button With {.Location = New Point(129, 28), .Size = New Size(116, 23), .Text = CmkPlaceholder, .TextAlign = ContentAlignment.MiddleLeft, .FlatStyle = FlatStyle.Popup}
        Friend WithEvents cmkMenu As New ContextMenuStrip
        Friend pnlTxt As New Panel With {.Location = New Point(251, 27), .Size = New Size(125, 25)}
        Friend WithEvents txtValue As New TextBox With {.Location = New Point(38, 2), .Width = 50, .TextAlign = HorizontalAlignment.Right}

        Public Sub New()
            pnlTxt.Controls.Add(New Label With {.Text = "상위", .Location = New Point(2, 5), .AutoSize = True})
            pnlTxt.Controls.Add(txtValue)
            pnlTxt.Controls.Add(New Label With {.Text = "건", .Location = New Point(92, 5), .AutoSize = True})
            Controls.AddRange(New Control() {chkGraph, cmbOption, cmbGubun, cmbGraph, cmk, pnlTxt})
            Size = New Size(384, 58)
        End Sub

#Region "Designer properties"
        Public Property SharedChkChecked As Boolean
            Get
                Return chkGraph.Checked
            End Get
            Set(value As Boolean)
                chkGraph.Checked = value
            End Set
        End Property

        Public Property SharedCmbGubun As String
            Get
                Return cmbGubun.Text
            End Get
            Set(value As String)
                cmbGubun.Text = value
            End Set
        End Property

        Public Property SharedCmbTxt As String
            Get
                Return cmbGraph.Text
            End Get
            Set(value As String)
                cmbGraph.Text = value
            End Set
        End Property

        Public Property SharedCmbOptionTxt As String
            Get
                Return cmbOption.Text
            End Get
            Set(value As String)
                SetCmbOptionTxt(value)
            End Set
        End Property

        Public Property SharedCmkTxt As String
            Get
                Return cmk.Text
            End Get
            Set(value As String)
                cmk.Text = value
            End Set
        End Property

        Public Property SharedTxt As String
            Get
                Return txtValue.Text
            End Get
            Set(value As String)
                txtValue.Text = value
            End Set
        End Property

        Public Property SharedCmbGubunVisible As Boolean
            Get
                Return cmbGubun.Visible
            End Get
            Set(value As Boolean)
                cmbGubun.Visible = value
            End Set
        End Property

        Public Property SharedCmbOptionVisible As Boolean
            Get
                Return cmbOption.Visible
            End Get
            Set(value As Boolean)
                cmbOption.Visible = value
            End Set
        End Property

        Public Property SharedCmkVisible As Boolean
            Get
                Return cmk.Visible
            End Get
            Set(value As Boolean)
                cmk.Visible = value
            End Set
        End Property
#End Region

#Region "Layout"
        ''' <summary>
        ''' Shows or hides the parts of ctl: the chart-kind list, the name list, the value
        ''' check-list, the number box and the 구분 list. The "그래프" switch always stays.
        ''' </summary>
        Public Sub SetDesignVisible(ByVal ctl As TongGraph, ByVal opt As Boolean, ByVal cmb As Boolean, ByVal cmkList As Boolean, ByVal txt As Boolean, ByVal gubun As Boolean)
            ctl.cmbOption.Visible = opt
            ctl.cmbGraph.Visible = cmb
            ctl.cmk.Visible = cmkList
            ctl.pnlTxt.Visible = txt
            ctl.cmbGubun.Visible = gubun
        End Sub

        ''' <summary>
        ''' Enables the "그래프" switch; disabling it (while a search runs) also switches the graph
        ''' off, which raises chkGraphChecked(False) when it was on.
        ''' </summary>
        Public Sub chkGraphVisible(ByVal enable As Boolean)
            chkGraph.Enabled = enable
            If Not enable Then chkGraph.Checked = False
        End Sub

        Public Sub SetCmbOptionSeriesLocation(ByVal x As Integer, ByVal y As Integer)
            cmbOption.Location = New Point(x, y)
        End Sub

        Public Sub SetCmbLocation(ByVal x As Integer, ByVal y As Integer)
            cmbGraph.Location = New Point(x, y)
        End Sub

        Public Sub SetCmkLocation(ByVal x As Integer, ByVal y As Integer)
            cmk.Location = New Point(x, y)
        End Sub

        Public Sub SetpnlTxt(ByVal x As Integer, ByVal y As Integer)
            pnlTxt.Location = New Point(x, y)
        End Sub
#End Region

#Region "Items"
        ' An item already in a list is not added again: the forms add their lists each time the
        ' graph is switched on.
        Private Shared Sub AddNew(ByVal cmb As ComboBox, ByVal items() As String)
            For Each item As String In items
                If Not cmb.Items.Contains(item) Then cmb.Items.Add(item)
            Next
        End Sub

        Public Sub cmbOptionItemAdd(ByVal ParamArray items() As String)
            AddNew(cmbOption, items)
        End Sub

        Public Sub cmbGraphItemsAdd(ByVal ParamArray items() As String)
            AddNew(cmbGraph, items)
        End Sub

        Public Sub cmbGubunItemAdd(ByVal ParamArray items() As String)
            AddNew(cmbGubun, items)
        End Sub

        ''' <summary>Empties the name list and shows its placeholder again.</summary>
        Public Sub cmbMyungItemClear()
            cmbGraph.Items.Clear()
            cmbGraph.Text = CmbPlaceholder
        End Sub

        ''' <summary>
        ''' Adds a series to the value check-list: text is shown, values are what
        ''' cmkGraphValueCheckList reports while it is checked.
        ''' </summary>
        Public Sub cmkGraphItemAdd(ByVal text As String, ByVal ParamArray values() As String)
            For Each existing As ToolStripMenuItem In cmkMenu.Items
                If existing.Text = text Then Return
            Next
            Dim item As New ToolStripMenuItem(text) With {.CheckOnClick = True, .Tag = values}
            AddHandler item.CheckedChanged, AddressOf cmkItem_CheckedChanged
            cmkMenu.Items.Add(item)
        End Sub
#End Region

#Region "Texts"
        Public Sub SetCmbOptionTxt(ByVal s As String)
            cmbOption.SelectedItem = s
        End Sub

        Public Sub SetCmbTxt(ByVal s As String)
            cmbGraph.Text = s
        End Sub

        Public Sub SetCmbGubunTxt(ByVal s As String)
            cmbGubun.Text = s
        End Sub

        ''' <summary>The "top N" number box.</summary>
        Public Function GetTxt() As String
            Return txtValue.Text
        End Function

        ''' <summary>The chosen name, or the placeholder ("명칭 선택" or the one set) until a pick.</summary>
        Public Function GetCmbTXT() As String
            Return cmbGraph.Text
        End Function

        ''' <summary>The checked series, comma-separated, or "값 선택" while none is checked.</summary>
        Public Function GetCmkTxt() As String
            Return cmk.Text
        End Function

        Public Function GetCmbGubunTxt() As String
            Return cmbGubun.Text
        End Function
#End Region

#Region "Events of the parts"
        Private Sub chkGraph_CheckedChanged(sender As Object, e As EventArgs) Handles chkGraph.CheckedChanged
            RaiseEvent chkGraphChecked(chkGraph.Checked, e)
        End Sub

        Private Sub cmbOption_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbOption.SelectionChangeCommitted
            RaiseEvent cmbOptionSeries(CStr(cmbOption.SelectedItem), e)
        End Sub

        ' The pick is copied into Text before the event, so GetCmbTXT already returns it.
        Private Sub cmbGraph_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbGraph.SelectionChangeCommitted
            cmbGraph.Text = CStr(cmbGraph.SelectedItem)
            RaiseEvent cmbGraphMyungSelect(cmbGraph.Text, e)
        End Sub

        Private Sub cmbGubun_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbGubun.SelectionChangeCommitted
            cmbGubun.Text = CStr(cmbGubun.SelectedItem)
            RaiseEvent cmbGubunSelect(cmbGubun.Text, e)
        End Sub

        ' The name and 구분 lists are pick-only: typing is refused.
        Private Sub cmb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbGraph.KeyPress, cmbGubun.KeyPress
            e.Handled = True
        End Sub

        Private Sub cmk_Click(sender As Object, e As EventArgs) Handles cmk.Click
            cmkMenu.Show(cmk, 0, cmk.Height)
        End Sub

        ' The check-list stays open while series are ticked.
        Private Sub cmkMenu_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles cmkMenu.Closing
            If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then e.Cancel = True
        End Sub

        Private Sub cmkItem_CheckedChanged(sender As Object, e As EventArgs)
            Dim texts As New List(Of String)
            Dim values As New List(Of String)
            For Each item As ToolStripMenuItem In cmkMenu.Items
                If item.Checked Then
                    texts.Add(item.Text)
                    values.AddRange(CType(item.Tag, String()))
                End If
            Next
            cmk.Text = If(texts.Count = 0, CmkPlaceholder, String.Join(",", texts))
            RaiseEvent cmkGraphValueCheckList(values.ToArray(), e)
        End Sub

        Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                RaiseEvent KeyDownValue(txtValue.Text)
            End If
        End Sub
#End Region
    End Class

    ' Classes the program imports without using a member of them.
    Public Class clsSpread
    End Class

    Public Class clsMultiCombo
    End Class

    Public Class clsControls
    End Class

End Namespace
