' Prepares a query form. The constructor hides the date column. The Load handler builds per-site
' table names, fills the doctor and ward combos and two filter combos, shows one of two code
' panels and creates temporary tables. JogunSet resets the search conditions. Load and JogunSet
' share the same panel swap at (397,30) and the same chkLDrg rule, but they choose the panel from
' different inputs.
Imports System.Windows.Forms
Imports pelnodexControls.clsControls
Imports pelnodexDrawPrint
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports MySqlX.XDevAPI.Relational

Namespace lanraLio
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents chkJiwon As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkSk As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents OptInOutAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optOut As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optIn As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents chkHang6_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang4_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang8_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang7_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang5_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang3_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang2_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang1_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang0_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkWard As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optOutLabAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optOutLabNot As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optOutLabOnly As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkLDrg As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' Declared As Object, so member access through it, such as dt_pYmd or com_saup, is late-bound
    ''' and resolved at run time. Because VB names are case-insensitive, PUBLIC_MAIN in the methods
    ''' below refers to this field.
    ''' </summary>
    Public Public_Main As Object = New Object
    Dim FormLoad As Boolean = False
    ''' <summary>
    ''' Each table-name field is filled in the Load handler from a prefix, the company name and the
    ''' selected site value.
    ''' </summary>
    Dim TSLTABLE As String = ""
    Dim TSATABLE As String = ""
    Dim TSKTABLE As String = ""
    Dim TJRTABLE As String = ""
    Dim TJYTABLE As String = ""
    Dim KtTable As String = ""
    Dim TNameTable As String = ""
    Dim SAList As New List(Of SAModel)
    Dim JinchalList As New List(Of SAModel)
    ''' <summary>
    ''' Passing False hides the date column from the start, whatever the checkboxes hold.
    ''' </summary>
    Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.ColumnsVisible(False)
    End Sub

    Private Sub ColumnsVisible(ByVal bool As Boolean)
        With Me.sprList.Sheets(1)
            ' The column is shown only when bool is True and all three checkboxes are checked. Any
            ' one of them being False hides it.
            .Columns("일자").Visible = bool AndAlso chkNotDuplicate.Checked AndAlso chkIlja.Checked AndAlso chkList.Checked
        End With
    End Sub
    Private Sub frmTongSA_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Gives an eight-digit year-month-day string, which is passed to the doctor combo loader.
        Dim FrCode As String = Format(PUBLIC_MAIN.dt_pYmd.Value, "yyyyMMdd")
        pelnodexModComSpread.SpreadSetCursor(Me)
        ' Hyphens become underscores so the name stays a plain identifier. For example, COMNAME
        ' "ab-c" with site "1" gives "tslab_c1".
        TSLTABLE = "tsl" & Replace(COMNAME, "-", "_") & PUBLIC_MAIN.com_saup.SelectedValue
        TSATABLE = "tsa" & Replace(COMNAME, "-", "_") & PUBLIC_MAIN.com_saup.SelectedValue
        TSKTABLE = "tsk" & Replace(COMNAME, "-", "_") & PUBLIC_MAIN.com_saup.SelectedValue
        TJRTABLE = "tjr" & Replace(COMNAME, "-", "_") & PUBLIC_MAIN.com_saup.SelectedValue
        TJYTABLE = "tjy" & Replace(COMNAME, "-", "_") & PUBLIC_MAIN.com_saup.SelectedValue
        TNameTable = "tname" & Replace(COMNAME, "-", "_") & PUBLIC_MAIN.com_saup.SelectedValue
        If UCase(WSREC.Setup4) = "Y" Then PanelJinryo.Visible = True
        modTong.MCombox_Doctor(com_Jinchal, FrCode, False, PUBLIC_MAIN.HanBang, True, "")
        modTong.comboFromStation(Me.cmbWard)
        Dim hyangList = New Dictionary(Of String, String)()
        hyangList.Add("0", "0 전체")
        hyangList.Add("1", "1 향정")
        hyangList.Add("2", "2 마약")
        ' A BindingSource over a dictionary lists KeyValuePair items. The combo shows Value, uses
        ' Key as the selected value, and index 0 selects key "0".
        Me.cmbHyang.DataSource = New BindingSource(hyangList, Nothing)
        Me.cmbHyang.DisplayMember = "Value"
        Me.cmbHyang.ValueMember = "Key"
        Me.cmbHyang.SelectedIndex = 0

        Dim bigup As New Dictionary(Of String, String)()
        bigup.Add("0", "0 전체")
        bigup.Add("1", "1 비급여")
        bigup.Add("2", "2 Self,위탁진료제외")
        Me.cmbBigup.DataSource = New BindingSource(bigup, Nothing)
        Me.cmbBigup.DisplayMember = "Value"
        Me.cmbBigup.ValueMember = "Key"
        Me.cmbBigup.SelectedIndex = 0

        PUBLIC_MAIN.pnlChart.Visible = True
        If PUBLIC_MAIN.HANBANG = True Then
            ' Both panels sit at the same point and only one is visible, so they swap in place.
            Me.pnlCode1_H.Visible = True : Me.pnlCode1_Y.Visible = False : Me.pnlCode1_H.Location = New Point(397, 30)
        Else
            Me.pnlCode1_Y.Visible = True : Me.pnlCode1_H.Visible = False : Me.pnlCode1_Y.Location = New Point(397, 30)
        End If

        ' FormLoad is set only after the temporary tables are created. Anything that reads the
        ' flag therefore finds those tables already in place.
        TmpTableCreate()
        FormLoad = True
        optHang.Checked = True

        If PUBLIC_MAIN.HanBang = False Then
            Dim tmpSaup As String = PUBLIC_MAIN.com_saup.SelectedValue
            ' Val returns 0 for an empty or non-numeric value, so an unselected site returns here
            ' before the WKSREC lookup and leaves chkLDrg as it is.
            If Val(tmpSaup) < 1 Then Return
            If UCase(WKSREC(tmpSaup).kSetup4) = "Y" Then Me.chkLDrg.Visible = True '약제 사용안함
        End If
    End Sub

    Sub JogunSet()
        Dim tSaup As String = PUBLIC_MAIN.com_saup.SelectedValue
        optHang.Checked = True
        ' Here the panel follows the site's kSetup11 rather than HanBang as in Load. OrElse skips
        ' the WKSREC lookup when the site value is below 1.
        If Val(tSaup) < 1 OrElse WKSREC(tSaup).kSetup11 <> "Y" Then
            Me.pnlCode1_Y.Visible = True : Me.pnlCode1_H.Visible = False : Me.pnlCode1_Y.Location = New Point(397, 30)
        Else
            Me.pnlCode1_H.Visible = True : Me.pnlCode1_Y.Visible = False : Me.pnlCode1_H.Location = New Point(397, 30)
        End If
        With Me.sprCode.Sheets(0)
            ' Setting the count to 0 and then 100 discards existing rows and leaves 100 empty
            ' ones.
            .RowCount = 0 : .RowCount = 100
        End With
        Me.txtInput.Text = ""
        ' It is hidden first, so in HanBang mode or with no valid site it stays hidden.
        Me.chkLDrg.Visible = False
        If PUBLIC_MAIN.HanBang = False Then
            If Val(tSaup) < 1 Then Return
            Me.chkLDrg.Visible = UCase(WKSREC(tSaup).kSetup4) = "Y" '약제 사용안함
        End If

    End Sub


End Class
End Namespace
