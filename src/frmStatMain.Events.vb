' Builds the statistics menu from the pronew table, opens reports as tabs, and keeps the shared
' search criteria in step with the selected tab. ProgramMenuMake creates one button per menu row
' and routes its Click to BtnStat_Click, which passes the row's code, sequence and title to
' displayValue. FormShow embeds a report form in a new tab whose Tag is "code,gubun". The other
' handlers split that Tag to choose which child form's JogunSet to call, which title to show, or
' which controls to lock. OpenFlag mutes the checkbox handlers, SaupBol limits the business-unit
' handler to changes made after the dropdown opens, and HanBang is shared state written by several
' handlers.
Imports System
Imports Devcomponents.DotNetBar
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient

Imports MySql.Data.MySqlClient

Imports System.Drawing.Printing


Imports pelnodexModCommon.modCommon
Imports lanraLio.frmStatMain

Namespace lanraLio
Partial Public Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Runs a single query whose menu filter depends on the mix of business units in com_saup. It
    ''' then turns each returned row into a button in one of three item panels.
    ''' </summary>
    Private Sub ProgramMenuMake()
        Dim sSql As String
        Dim ds As DataTable
        Dim iGroup As String

        Dim hanb As Boolean = False
        Dim yang As Boolean = False
        For ix As Integer = 0 To com_saup.Items.Count - 1
            ' Characters 2 and 3 of the item text give the WKSREC index; for example "X05..."
            ' gives "05", which is index 5.
            iGroup = Mid(com_saup.Items(ix).ToString, 2, 2)
            ' hanb becomes True if any unit has kSetup11 = "Y", and yang becomes True if any unit
            ' has a different value, so both can be True together.
            If WKSREC(CInt(iGroup)).kSetup11 = "Y" Then hanb = True
            If WKSREC(CInt(iGroup)).kSetup11 <> "Y" Then yang = True
        Next

        sSql = " Select * FROM pronew "
        sSql += vbCrLf + " WHERE pro_group ='통계업무' "
        sSql += vbCrLf + " AND pro_index ='2' "
        ' The pro_hanbang filter is added only when exactly one kind of unit is present. When both
        ' kinds are present, or the combo is empty and neither flag is set, every kind of menu row
        ' is returned.
        If yang = True And hanb = False Then
            sSql += vbCrLf + " AND pro_hanbang <>  '2' "
        ElseIf yang = False And hanb = True Then
            sSql += vbCrLf + " AND pro_hanbang =  '2' "
        End If

        sSql += vbCrLf + " AND pro_dismenu <> '1' "
        sSql += vbCrLf + " AND pro_etc1 <> 'N' "
        sSql += vbCrLf + " AND pro_groupseq <> '0' "
        sSql += vbCrLf + " AND pro_subgroupseq <> '0' "
        sSql += vbCrLf + " ORDER BY pro_subgroup, pro_groupseq, pro_subgroupseq "

        ds = My_SELECT(myCon, sSql, "")

        ' With no rows the user is told to check the base menu, and no buttons are built.
        If ds.Rows.Count = 0 Then
            ds = Nothing
            Msg("기본메뉴를 확인하세요!" & vbCrLf & vbCrLf & "AS문의하시기 바랍니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        For Each dr As DataRow In ds.Rows
            Dim ilist As New DevComponents.DotNetBar.ButtonItem
            ' Create new instance.

            ilist.ImagePaddingHorizontal = 8
            ilist.ImagePaddingVertical = 20
            ilist.Name = CType(dr("pro_code"), String)
            ilist.Text = CType(dr("pro_myung"), String)
            ' The Tag carries pro_groupseq, which BtnStat_Click later hands to displayValue.
            ilist.Tag = dr("pro_groupseq")
            ' A row whose pro_subgroup matches none of these three names still gets a button and a
            ' Click handler, but the button is never placed on a panel.
            Select Case dr("pro_subgroup")
                Case "청구내역통계" : iPnl_sChungGu.Items.Add(ilist)
                Case "진료내역통계" : JinryoItemPanel.Items.Add(ilist)
                Case "수납통계" : iPnl_sSunap.Items.Add(ilist)
            End Select

            AddHandler ilist.Click, AddressOf BtnStat_Click
        Next

    End Sub

    ''' <summary>
    ''' sender is late-bound here, so Name, Tag and Text are resolved at run time. This works for
    ''' the ButtonItem objects built in ProgramMenuMake.
    ''' </summary>
    Public Sub BtnStat_Click(sender As Object, e As EventArgs)

        _proCode = sender.Name

        ' HanBang is True only when the last two characters of pName are "한방".
        HanBang = If(Strings.Right(pName.ToString, 2) = "한방", True, False)
        ' Passes the pro_code, pro_groupseq and pro_myung values stored on the button by
        ' ProgramMenuMake.
        displayValue("생성", sender.Name, sender.Tag, sender.Text)
        ' The layout saved for this report (화면저장) comes back when it is opened.
        ControlsSizeLoad()

    End Sub

    ''' <summary>
    ''' Embeds a form inside a new tab. Formname is late-bound, so it must expose Public_Main.
    ''' TopLevel has to be False before the form can be added to a panel's Controls.
    ''' </summary>
    Private Sub FormShow(Formname As Object, Name As String, Code As String, Gubun As String, Optional Han As Boolean = False)

        Formname.TopLevel = False
        Formname.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Formname.Dock = DockStyle.Fill
        ' HanBang is reset on every call and is set only when Han is passed as True.
        HanBang = False
        If Han Then HanBang = True
        Formname.Public_Main = Me
        Formname.Show()
        ' The form goes into whatever panel is selected right after CreateTab, so these two lines
        ' must stay in this order.
        Tab_Main.CreateTab(Name, 1)
        Tab_Main.SelectedPanel.Controls.Add(Formname)
        ' The "code,gubun" Tag written here is what the other handlers split: index 0 is the
        ' report code and index 1 is the gubun.
        Tab_Main.SelectedTab.Tag = Code & "," & Gubun

    End Sub

    ''' <summary>
    ''' Toggles the sliding panel that belongs to the clicked menu tab. Opening one panel closes the
    ''' other two, so at most one is open at a time. Each opens 170 wide and as tall as pnl_List.
    ''' </summary>
    Private Sub Tab_sMenu_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_sMenu.ItemClick

        If Tab_sMenu.SelectedTab.Name = "btn_sChungGu" Then
            If Not sPnl_sChungGu.IsOpen Then
                sPnl_sChungGu.OpenBounds = New Rectangle(0, 0, 170, pnl_List.Height)
                sPnl_sChungGu.IsOpen = True
                iPnl_sChungGu.Focus()

                sPnl_sJinryo.IsOpen = False
                sPnl_sSunap.IsOpen = False
            Else
                sPnl_sChungGu.IsOpen = False
            End If
        ElseIf Tab_sMenu.SelectedTab.Name = "btn_sJinryo" Then
            If Not sPnl_sJinryo.IsOpen Then
                sPnl_sJinryo.OpenBounds = New Rectangle(0, 0, 170, pnl_List.Height)
                sPnl_sJinryo.IsOpen = True
                JinryoItemPanel.Focus()

                sPnl_sChungGu.IsOpen = False
                sPnl_sSunap.IsOpen = False
            Else
                sPnl_sJinryo.IsOpen = False
            End If
        ElseIf Tab_sMenu.SelectedTab.Name = "btn_sSunap" Then
            If Not sPnl_sSunap.IsOpen Then
                sPnl_sSunap.OpenBounds = New Rectangle(0, 0, 170, pnl_List.Height)
                sPnl_sSunap.IsOpen = True
                iPnl_sSunap.Focus()

                sPnl_sChungGu.IsOpen = False
                sPnl_sJinryo.IsOpen = False
            Else
                sPnl_sSunap.IsOpen = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows or hides the patient-type checkbox panel. Yuhyung_Display is filled only when the
    ''' panel is being shown.
    ''' </summary>
    Private Sub com_Yuhyung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles com_Yuhyung.ButtonDropDownClick

        Dim Gubun() As String
        If Tab_Main.Tabs.Count = 0 Then Exit Sub
        If Tab_Main.SelectedTab Is Nothing Then Exit Sub
        ' The Tag splits on both the null character and the comma. A Tag without a comma leaves no
        ' Gubun(1) to read.
        Gubun = Tab_Main.SelectedTab.Tag.ToString.Split(ControlChars.NullChar, ","c)

        If Pnl_Yuhyung.Visible = False Then
            Pnl_Yuhyung.Visible = True

            Call Yuhyung_Display(Gubun(1).ToString)
        Else
            Pnl_Yuhyung.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' opt_Yuhyung0 acts as the "all" box: checking it clears and disables boxes 1 to 20. Otherwise
    ''' the boxes are enabled, and the Text and Tag of every checked box are joined with commas in
    ''' box order. For example, checked boxes 2 and 5 with texts A and B give "A,B".
    ''' </summary>
    Private Sub opt_Yuhyung1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_Yuhyung0.CheckedChanged, opt_Yuhyung1.CheckedChanged, _
    opt_Yuhyung2.CheckedChanged, opt_Yuhyung3.CheckedChanged, _
    opt_Yuhyung4.CheckedChanged, opt_Yuhyung5.CheckedChanged, opt_Yuhyung6.CheckedChanged, _
    opt_Yuhyung7.CheckedChanged, opt_Yuhyung8.CheckedChanged, opt_Yuhyung9.CheckedChanged, opt_Yuhyung10.CheckedChanged, opt_Yuhyung11.CheckedChanged, opt_Yuhyung12.CheckedChanged, opt_Yuhyung13.CheckedChanged, opt_Yuhyung14.CheckedChanged, opt_Yuhyung15.CheckedChanged, opt_Yuhyung16.CheckedChanged, opt_Yuhyung17.CheckedChanged, opt_Yuhyung18.CheckedChanged, opt_Yuhyung19.CheckedChanged, opt_Yuhyung20.CheckedChanged

        Dim msg As String = ""
        Dim msgTag As String = ""
        ' OpenFlag suppresses this handler while it is set.
        If OpenFlag Then Exit Sub

        If opt_Yuhyung0.Checked = True Then
            For i As Integer = 1 To 20
                CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False
                CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Enabled = False
            Next
        Else
            For i As Integer = 1 To 20
                CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Enabled = True
            Next

            Dim ss As String
            For i As Integer = 1 To 20
                ss = CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Text
                If CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = True Then
                    opt_Yuhyung0.Checked = False
                    If (msg = "") Then
                        msg = CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Text
                        msgTag = CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), Control).Tag
                        com_Yuhyung.Text = msg
                    Else
                        msg = msg + "," + CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), DevComponents.DotNetBar.Controls.CheckBoxX).Text
                        msgTag = msgTag + "," & CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), Control).Tag
                        com_Yuhyung.Text = msg
                    End If
                End If
            Next
        End If

        ' A newly checked box closes the panel. If its text is "전체", the Tag becomes "99,z"
        ' instead of the joined list. An uncheck keeps the panel open and only refreshes the
        ' lists.
        If sender.checked = True Then
            If sender.text <> "전체" Then
                com_Yuhyung.Text = msg
                com_Yuhyung.Tag = msgTag
                Pnl_Yuhyung.Visible = False
            Else
                com_Yuhyung.Text = "전체"
                com_Yuhyung.Tag = "99,z"
                Pnl_Yuhyung.Visible = False
            End If
        Else
            com_Yuhyung.Text = msg
            com_Yuhyung.Tag = msgTag
        End If

        If Tab_Main.SelectedTab Is Nothing Then Exit Sub
        Dim LineCode As String = Trim(Tab_Main.SelectedTab.Tag)
        Dim LineCodes() As String
        LineCodes = LineCode.Split(vbNullChar, ","c)

        ' Only the subject report codes reload their conditions through frmTongKwamok.JogunSet.
        ' Every other code does nothing here.
        Select Case LineCodes(0).ToString.ToUpper ' 항목의 그룹에 따라 처리
            Case "J0J1000004", "J0J1000010"
                frmTongKwamok.JogunSet()
            Case Else

        End Select

    End Sub

    Private Sub txt_sChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_sChart.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter pads the chart number to 8 digits, for example "123" becomes "00000123". Empty
            ' or non-numeric text is left as typed.
            If IsNumeric(txt_sChart.Text) Then txt_sChart.Text = Format(CInt(txt_sChart.Text), "00000000")
            txt_eChart.Focus()
        End If

    End Sub

    Private Sub txt_eChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_eChart.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Same eight-digit padding as the start box, but focus stays in this box.
            If IsNumeric(txt_eChart.Text) Then txt_eChart.Text = Format(CInt(txt_eChart.Text), "00000000")
        End If

    End Sub

    Private Sub com_saup_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles com_saup.DropDown

        ' This flag lets com_saup_SelectedValueChanged act only after the user has opened the
        ' list, so value changes made in code are ignored.
        SaupBol = True

    End Sub

    ''' <summary>
    ''' Clears the flag first, then picks the all, western or oriental option for the chosen unit.
    ''' It then retitles the open tab or adjusts its grid according to the report code.
    ''' </summary>
    Private Sub com_saup_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles com_saup.SelectedValueChanged

        Dim Gubun As String

        Dim LineCodes() As String
        If SaupBol Then
            SaupBol = False

            Gubun = CType(com_saup.SelectedValue, String)
            ' "00" picks opt_YHAll. Any other value is looked up in WKSREC, where kSetup11 "Y"
            ' selects opt_Hanbang and anything else selects opt_Yang.
            If Gubun = "00" Then
                opt_YHAll.Checked = True
            Else
                If WKSREC(CInt(Gubun)).kSetup11 <> "Y" Then
                    opt_Yang.Checked = True

                Else
                    opt_Hanbang.Checked = True
                End If
            End If

            If Tab_Main.SelectedTab Is Nothing Then
                Exit Sub
            End If
            Dim LineCode As String = Trim(Tab_Main.SelectedTab.Tag)
            LineCodes = LineCode.Split(vbNullChar, ","c)

            Select Case LineCodes(0).ToString.ToUpper ' 항목의 그룹에 따라 처리
                ' When "00" is chosen, CInt("00") makes the title lookups below read WKSREC(0).
                Case "J0J1000003", "J0J1000009"

                    frmTongCSA.JogunSet()
                    If WKSREC(CInt(Gubun)).kSetup11 <> "Y" Then
                        Me.Tab_Main.SelectedTab.Text = "청구행위별통계"
                    Else
                        Me.Tab_Main.SelectedTab.Text = "한방 청구행위별 통계"
                    End If

                Case "J0J1000004", "J0J1000010"
                    frmTongKwamok.JogunSet()
                Case "J0J2000003", "J0J2000021"
                    frmTongSA.JogunSet()
                    If WKSREC(CInt(Gubun)).kSetup11 <> "Y" Then
                        Me.Tab_Main.SelectedTab.Text = "약수가통계"
                    Else
                        Me.Tab_Main.SelectedTab.Text = "한방약수가통계"
                    End If
                Case "J0J2000005", "J0J2000023"
                    ' This lookup uses com_saup.SelectedValue directly, which gives the same index
                    ' as Gubun.
                    If WKSREC(CInt(com_saup.SelectedValue)).kSetup11 <> "Y" Then
                        Me.Tab_Main.SelectedTab.Text = "지역별통계"
                    Else
                        Me.Tab_Main.SelectedTab.Text = "한방지역별통계"
                    End If
                Case "J0J2000006", "J0J2000024"
                    If WKSREC(CInt(com_saup.SelectedValue)).kSetup11 <> "Y" Then
                        Me.Tab_Main.SelectedTab.Text = "연령별통계"
                    Else
                        Me.Tab_Main.SelectedTab.Text = "한방연령별통계"
                    End If
                Case "J0J2000009", "J0J2000027"
                    If WKSREC(CInt(Gubun)).kSetup11 <> "Y" Then
                        Me.Tab_Main.SelectedTab.Text = "시설기호별통계"
                    Else
                        Me.Tab_Main.SelectedTab.Text = "한방시설기호별통계"
                    End If
                Case "J0J2000008", "J0J2000026"
                    If WKSREC(CInt(Gubun)).kSetup11 <> "Y" Then
                        Me.Tab_Main.SelectedTab.Text = "외래진료현황"
                    Else
                        Me.Tab_Main.SelectedTab.Text = "한방외래진료현황"
                    End If
                ' For the payment report, the first grid column is hidden when "00" (all units) is
                ' chosen and shown otherwise.
                Case "J0J3000002"
                    If Gubun = "00" Then
                        Me.frmTongSunap.sprList.Sheets(0).Columns(0).Visible = False
                    Else
                        Me.frmTongSunap.sprList.Sheets(0).Columns(0).Visible = True
                    End If
            End Select

        End If

    End Sub

    Private Sub Tab_Main_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles Tab_Main.SelectedTabChanged

        ' Every tab first gets the criteria back as they are by default; a matched tab then
        ' changes what it needs and exits early.
        Panel1.Enabled = True
        dt_sYmd.Enabled = True
        LabelX5.Visible = True
        txt_sChart.Enabled = True
        txt_eChart.Enabled = True
        chk_All.Enabled = True
        com_Yuhyung.Enabled = True
        btn_mExcel.Visible = True
        pnlWeibgu.Enabled = True : opt_All.Visible = True
        pnlWeibgu.Width = 156 : opt_Ib.Location = New Point(4, 2) : opt_We.Location = New Point(53, 2)
        ' The in/out choice that the daily report hides comes back when its tab is left.
        If e.OldValue IsNot Nothing AndAlso e.OldValue.Text = "일일진료실적보고서" Then lblWeibgu.Visible = True : pnlWeibgu.Visible = True

        ' The daily report disables the chart range, type choice and Excel button, leaving the
        ' start date usable.
        If Me.Tab_Main.SelectedTab.Text = "일일진료실적보고서" Then
            btn_mExcel.Visible = False
            Panel1.Enabled = False
            dt_sYmd.Enabled = True
            lblWeibgu.Visible = False : pnlWeibgu.Visible = False
            LabelX5.Visible = False
            txt_sChart.Enabled = False
            txt_eChart.Enabled = False
            chk_All.Enabled = False
            com_Yuhyung.Enabled = False
            Exit Sub
        End If
        ' The payment tab clears the type selection and enables all twenty boxes without checking
        ' the "all" box.
        If Me.Tab_Main.SelectedTab.Text = "수납현황" Then
            opt_Yuhyung0.Checked = False
            com_Yuhyung.Text = ""
            For i As Integer = 1 To 20
                CType(modTong.FindControlByName("opt_Yuhyung" & i, Me), Control).Enabled = True
            Next
            Exit Sub
        End If
        ' Outpatient reports force opt_We on and lock the in/out panel.
        If Me.Tab_Main.SelectedTab.Text = "외래진료현황" Or Me.Tab_Main.SelectedTab.Text = "한방외래진료현황" Then
            opt_We.Checked = True
            pnlWeibgu.Enabled = False
            Exit Sub
        End If
        ' Age reports hide opt_All, check opt_Ib, and shrink the panel from 156 to 121 wide with
        ' the two options shifted. The defaults at the top undo this on the next tab change.
        If Me.Tab_Main.SelectedTab.Text = "연령별통계" Or Me.Tab_Main.SelectedTab.Text = "한방연령별통계" Then
            opt_All.Visible = False
            opt_Ib.Checked = True
            pnlWeibgu.Width = 121 : opt_Ib.Location = New Point(8, 2) : opt_We.Location = New Point(63, 2)
            Exit Sub
        End If

        ' dt_eYmd is re-shown and enabled only for tabs that reach this line; the matched tabs
        ' above exit first and leave it as it was.
        dt_eYmd.Visible = True : dt_eYmd.Enabled = True

    End Sub

    ''' <summary>
    ''' On the age and region report tabs, choosing opt_We hides the child form's lblcrit and
    ''' pnlIbGubun, and any other choice shows them again.
    ''' </summary>
    Private Sub opt_We_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_We.CheckedChanged

        If Me.Tab_Main.SelectedTab Is Nothing Then Exit Sub
        If Me.Tab_Main.SelectedTab.Text = "연령별통계" Or Me.Tab_Main.SelectedTab.Text = "한방연령별통계" Then
            If opt_We.Checked = True Then
                Me.frmTongOld.lblcrit.Visible = False : Me.frmTongOld.pnlIbGubun.Visible = False
            Else
                Me.frmTongOld.lblcrit.Visible = True : Me.frmTongOld.pnlIbGubun.Visible = True
            End If
        ElseIf Me.Tab_Main.SelectedTab.Text = "지역별통계" Or Me.Tab_Main.SelectedTab.Text = "한방지역별통계" Then
            If opt_We.Checked = True Then
                Me.frmTongLC.pnlIbGubun.Visible = False : Me.frmTongLC.lblcrit.Visible = False
            Else
                Me.frmTongLC.pnlIbGubun.Visible = True : Me.frmTongLC.lblcrit.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' JogunSet for the subject report runs before HanBang is updated below.
    ''' </summary>
    Private Sub opt_Hanbang0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_Yang.CheckedChanged, opt_Hanbang.CheckedChanged

        If OpenFlag Then Exit Sub
        If Tab_Main.SelectedTab Is Nothing Then Exit Sub

        Dim LineCode As String = Trim(Tab_Main.SelectedTab.Tag)
        Dim LineCodes() As String
        LineCodes = LineCode.Split(vbNullChar, ","c)

        Select Case LineCodes(0).ToString.ToUpper ' 항목의 그룹에 따라 처리
            Case "J0J1000004", "J0J1000010"
                frmTongKwamok.JogunSet()
            Case Else


        End Select

        If opt_Hanbang.Checked = True Then
            HanBang = True
        Else
            HanBang = False
        End If

    End Sub
    ''' <summary>
    ''' Leaving an item panel collapses its sliding panel, so clicking elsewhere closes the menu.
    ''' </summary>
    Private Sub iPnl_sChungGu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iPnl_sChungGu.Leave

        sPnl_sChungGu.IsOpen = False

    End Sub
    Private Sub iPnl_sJinryo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JinryoItemPanel.Leave

        sPnl_sJinryo.IsOpen = False

    End Sub
    Private Sub iPnl_sSunap_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iPnl_sSunap.Leave

        sPnl_sSunap.IsOpen = False

    End Sub
    ''' <summary>
    ''' While chk_All is checked, both chart-number boxes become read-only. Their text is kept, not
    ''' cleared.
    ''' </summary>
    Private Sub chk_All_CheckValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckValueChanged
        If chk_All.CheckState = CheckState.Checked Then
            txt_sChart.ReadOnly = True
            txt_eChart.ReadOnly = True
        Else
            txt_sChart.ReadOnly = False
            txt_eChart.ReadOnly = False
        End If

    End Sub
End Class
End Namespace
