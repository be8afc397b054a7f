Namespace lanraLio
Partial Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongSA))
        Me.mnuDelete.Text = "삭제"
        Me.mnuDel.Name = "mnuDel"
        Me.mnuDel.Text = "삭제"
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.chkLDrg)
        Me.ExpandablePanel1.Controls.Add(Me.grp위탁검사)
        Me.ExpandablePanel1.Controls.Add(Me.chkWard)
        Me.ExpandablePanel1.Controls.Add(Me.TongGraph1)
        Me.ExpandablePanel1.Controls.Add(Me.chkJiwon)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode2)
        Me.ExpandablePanel1.Controls.Add(Me.MenuBar)
        Me.ExpandablePanel1.Controls.Add(Me.btnFavorit)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode1_H)
        Me.ExpandablePanel1.Controls.Add(Me.cmbWard)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX4)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode1_Y)
        Me.ExpandablePanel1.Controls.Add(Me.com_Jinchal)
        Me.ExpandablePanel1.Controls.Add(Me.Panel2)
        Me.ExpandablePanel1.Controls.Add(Me.cmbBigup)
        Me.ExpandablePanel1.Controls.Add(Me.CsaPanel)
        Me.ExpandablePanel1.Controls.Add(Me.Panel6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX1)
        Me.ExpandablePanel1.Controls.Add(Me.Panel4)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX3)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX7)
        Me.ExpandablePanel1.Controls.Add(Me.PanelJinryo)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX5)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX8)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX2)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 214)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 113
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "세부검색조건"
        '
        'chkLDrg
        '
        Me.chkLDrg.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkLDrg.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkLDrg.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkLDrg.Location = New System.Drawing.Point(610, 182)
        Me.chkLDrg.Name = "chkLDrg"
        Me.chkLDrg.Size = New System.Drawing.Size(124, 19)
        Me.chkLDrg.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkLDrg.TabIndex = 117
        Me.chkLDrg.Text = "정율/정액통계"
        Me.chkLDrg.TextColor = System.Drawing.Color.Purple
        Me.chkLDrg.Visible = False
        '
        'grp위탁검사
        '
        Me.grp위탁검사.BackColor = System.Drawing.Color.Transparent
        Me.grp위탁검사.Controls.Add(Me.optOutLabAll)
        Me.grp위탁검사.Controls.Add(Me.optOutLabNot)
        Me.grp위탁검사.Controls.Add(Me.optOutLabOnly)
        Me.grp위탁검사.ForeColor = System.Drawing.Color.Blue
        Me.grp위탁검사.Location = New System.Drawing.Point(800, 119)
        Me.grp위탁검사.Name = "grp위탁검사"
        Me.grp위탁검사.Size = New System.Drawing.Size(246, 39)
        Me.grp위탁검사.TabIndex = 116
        Me.grp위탁검사.TabStop = False
        Me.grp위탁검사.Text = "위탁검사"
        '
        'optOutLabAll
        '
        Me.optOutLabAll.AutoSize = True
        '
        '
        '
        Me.optOutLabAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optOutLabAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optOutLabAll.Checked = True
        Me.optOutLabAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optOutLabAll.CheckValue = "Y"
        Me.optOutLabAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optOutLabAll.Location = New System.Drawing.Point(189, 15)
        Me.optOutLabAll.Name = "optOutLabAll"
        Me.optOutLabAll.Size = New System.Drawing.Size(51, 18)
        Me.optOutLabAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optOutLabAll.TabIndex = 14
        Me.optOutLabAll.Text = "전체"
        '
        'optOutLabNot
        '
        Me.optOutLabNot.AutoSize = True
        '
        '
        '
        Me.optOutLabNot.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optOutLabNot.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optOutLabNot.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optOutLabNot.Location = New System.Drawing.Point(91, 15)
        Me.optOutLabNot.Name = "optOutLabNot"
        Me.optOutLabNot.Size = New System.Drawing.Size(101, 18)
        Me.optOutLabNot.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optOutLabNot.TabIndex = 13
        Me.optOutLabNot.Text = "위탁검사제외"
        '
        'optOutLabOnly
        '
        Me.optOutLabOnly.AutoSize = True
        '
        '
        '
        Me.optOutLabOnly.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optOutLabOnly.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optOutLabOnly.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optOutLabOnly.Location = New System.Drawing.Point(6, 15)
        Me.optOutLabOnly.Name = "optOutLabOnly"
        Me.optOutLabOnly.Size = New System.Drawing.Size(88, 18)
        Me.optOutLabOnly.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optOutLabOnly.TabIndex = 12
        Me.optOutLabOnly.Text = "위탁검사만"
        '
        'chkWard
        '
        Me.chkWard.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkWard.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkWard.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkWard.Location = New System.Drawing.Point(610, 163)
        Me.chkWard.Name = "chkWard"
        Me.chkWard.Size = New System.Drawing.Size(124, 19)
        Me.chkWard.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkWard.TabIndex = 114
        Me.chkWard.Text = "병실변경기록적용"
        Me.chkWard.TextColor = System.Drawing.Color.Purple
        Me.chkWard.Visible = False
        '
        'TongGraph1
        '
        Me.TongGraph1.BackColor = System.Drawing.Color.Transparent
        Me.TongGraph1.Location = New System.Drawing.Point(11, 161)
        Me.TongGraph1.Name = "TongGraph1"
        Me.TongGraph1.SharedChkChecked = False
        Me.TongGraph1.SharedCmbGubun = ""
        Me.TongGraph1.SharedCmbGubunVisible = CType(True, Boolean)
        Me.TongGraph1.SharedCmbOptionTxt = ""
        Me.TongGraph1.SharedCmbOptionVisible = CType(True, Boolean)
        Me.TongGraph1.SharedCmbTxt = ""
        Me.TongGraph1.SharedCmkTxt = ""
        Me.TongGraph1.SharedCmkVisible = CType(True, Boolean)
        Me.TongGraph1.SharedTxt = ""
        Me.TongGraph1.Size = New System.Drawing.Size(384, 103)
        Me.TongGraph1.TabIndex = 113
        '
        'btnFavorit
        '
        Me.btnFavorit.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnFavorit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFavorit.ForeColor = System.Drawing.Color.Cornsilk
        Me.btnFavorit.Location = New System.Drawing.Point(285, 106)
        Me.btnFavorit.Name = "btnFavorit"
        Me.btnFavorit.Size = New System.Drawing.Size(105, 30)
        Me.btnFavorit.TabIndex = 36
        Me.btnFavorit.Text = "즐겨찾기등록"
        Me.btnFavorit.UseVisualStyleBackColor = False
        '
        'pnlCode1_H
        '
        Me.pnlCode1_H.BackColor = System.Drawing.Color.Transparent
        Me.pnlCode1_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCode1_H.Controls.Add(Me.chkHang6_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang4_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang8_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang7_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang5_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang3_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang2_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang1_H)
        Me.pnlCode1_H.Controls.Add(Me.chkHang0_H)
        Me.pnlCode1_H.Location = New System.Drawing.Point(1026, 31)
        Me.pnlCode1_H.Name = "pnlCode1_H"
        Me.pnlCode1_H.Size = New System.Drawing.Size(192, 172)
        Me.pnlCode1_H.TabIndex = 33
        '
        'chkHang6_H
        '
        Me.chkHang6_H.AutoSize = True
        '
        '
        '
        Me.chkHang6_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang6_H.Enabled = False
        Me.chkHang6_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang6_H.Location = New System.Drawing.Point(99, 82)
        Me.chkHang6_H.Name = "chkHang6_H"
        Me.chkHang6_H.Size = New System.Drawing.Size(76, 18)
        Me.chkHang6_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang6_H.TabIndex = 17
        Me.chkHang6_H.Text = "물리치료"
        Me.chkHang6_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang4_H
        '
        Me.chkHang4_H.AutoSize = True
        '
        '
        '
        Me.chkHang4_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang4_H.Enabled = False
        Me.chkHang4_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang4_H.Location = New System.Drawing.Point(99, 54)
        Me.chkHang4_H.Name = "chkHang4_H"
        Me.chkHang4_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang4_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang4_H.TabIndex = 14
        Me.chkHang4_H.Text = "시술"
        Me.chkHang4_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang8_H
        '
        Me.chkHang8_H.AutoSize = True
        '
        '
        '
        Me.chkHang8_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang8_H.Enabled = False
        Me.chkHang8_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang8_H.Location = New System.Drawing.Point(100, 107)
        Me.chkHang8_H.Name = "chkHang8_H"
        Me.chkHang8_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang8_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang8_H.TabIndex = 26
        Me.chkHang8_H.Text = "기타"
        Me.chkHang8_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang7_H
        '
        Me.chkHang7_H.AutoSize = True
        '
        '
        '
        Me.chkHang7_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang7_H.Enabled = False
        Me.chkHang7_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang7_H.Location = New System.Drawing.Point(9, 106)
        Me.chkHang7_H.Name = "chkHang7_H"
        Me.chkHang7_H.Size = New System.Drawing.Size(76, 18)
        Me.chkHang7_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang7_H.TabIndex = 22
        Me.chkHang7_H.Text = "한방요법"
        Me.chkHang7_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang5_H
        '
        Me.chkHang5_H.AutoSize = True
        '
        '
        '
        Me.chkHang5_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang5_H.Enabled = False
        Me.chkHang5_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang5_H.Location = New System.Drawing.Point(8, 82)
        Me.chkHang5_H.Name = "chkHang5_H"
        Me.chkHang5_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang5_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang5_H.TabIndex = 20
        Me.chkHang5_H.Text = "검사"
        Me.chkHang5_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang3_H
        '
        Me.chkHang3_H.AutoSize = True
        '
        '
        '
        Me.chkHang3_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang3_H.Enabled = False
        Me.chkHang3_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang3_H.Location = New System.Drawing.Point(8, 54)
        Me.chkHang3_H.Name = "chkHang3_H"
        Me.chkHang3_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang3_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang3_H.TabIndex = 15
        Me.chkHang3_H.Text = "투약"
        Me.chkHang3_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang2_H
        '
        Me.chkHang2_H.AutoSize = True
        '
        '
        '
        Me.chkHang2_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang2_H.Enabled = False
        Me.chkHang2_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang2_H.Location = New System.Drawing.Point(99, 28)
        Me.chkHang2_H.Name = "chkHang2_H"
        Me.chkHang2_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang2_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang2_H.TabIndex = 13
        Me.chkHang2_H.Text = "입원"
        Me.chkHang2_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang1_H
        '
        Me.chkHang1_H.AutoSize = True
        '
        '
        '
        Me.chkHang1_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang1_H.Enabled = False
        Me.chkHang1_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang1_H.Location = New System.Drawing.Point(9, 28)
        Me.chkHang1_H.Name = "chkHang1_H"
        Me.chkHang1_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang1_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang1_H.TabIndex = 12
        Me.chkHang1_H.Text = "진찰"
        Me.chkHang1_H.TextColor = System.Drawing.Color.Gray
        '
        'chkHang0_H
        '
        Me.chkHang0_H.AutoSize = True
        '
        '
        '
        Me.chkHang0_H.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang0_H.Checked = True
        Me.chkHang0_H.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHang0_H.CheckValue = "Y"
        Me.chkHang0_H.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang0_H.Location = New System.Drawing.Point(9, 1)
        Me.chkHang0_H.Name = "chkHang0_H"
        Me.chkHang0_H.Size = New System.Drawing.Size(51, 18)
        Me.chkHang0_H.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang0_H.TabIndex = 11
        Me.chkHang0_H.Tag = "0"
        Me.chkHang0_H.Text = "전체"
        Me.chkHang0_H.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'cmbWard
        '
        Me.cmbWard.DisplayMember = "Text"
        Me.cmbWard.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWard.FormattingEnabled = True
        Me.cmbWard.ItemHeight = 15
        Me.cmbWard.Location = New System.Drawing.Point(100, 54)
        Me.cmbWard.Name = "cmbWard"
        Me.cmbWard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWard.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbWard.TabIndex = 35
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(12, 56)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(64, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 34
        Me.LabelX4.Text = "병   동"
        '
        'com_Jinchal
        '
        Me.com_Jinchal.DisplayMember = "Text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 15
        Me.com_Jinchal.Location = New System.Drawing.Point(100, 31)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(121, 21)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Jinchal.TabIndex = 32
        '
        'cmbBigup
        '
        Me.cmbBigup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBigup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBigup.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbBigup.FormattingEnabled = True
        Me.cmbBigup.ItemHeight = 17
        Me.cmbBigup.Location = New System.Drawing.Point(98, 130)
        Me.cmbBigup.Name = "cmbBigup"
        Me.cmbBigup.Size = New System.Drawing.Size(124, 23)
        Me.cmbBigup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbBigup.TabIndex = 23
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.OptInOutAll)
        Me.Panel4.Controls.Add(Me.optOut)
        Me.Panel4.Controls.Add(Me.optIn)
        Me.Panel4.Location = New System.Drawing.Point(99, 105)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(177, 24)
        Me.Panel4.TabIndex = 21
        '
        'OptInOutAll
        '
        Me.OptInOutAll.AutoSize = True
        '
        '
        '
        Me.OptInOutAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptInOutAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptInOutAll.Checked = True
        Me.OptInOutAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptInOutAll.CheckValue = "Y"
        Me.OptInOutAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.OptInOutAll.Location = New System.Drawing.Point(104, 3)
        Me.OptInOutAll.Name = "OptInOutAll"
        Me.OptInOutAll.Size = New System.Drawing.Size(51, 18)
        Me.OptInOutAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OptInOutAll.TabIndex = 12
        Me.OptInOutAll.Text = "전체"
        '
        'optOut
        '
        Me.optOut.AutoSize = True
        '
        '
        '
        Me.optOut.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optOut.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optOut.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optOut.Location = New System.Drawing.Point(53, 3)
        Me.optOut.Name = "optOut"
        Me.optOut.Size = New System.Drawing.Size(51, 18)
        Me.optOut.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optOut.TabIndex = 11
        Me.optOut.Text = "원외"
        '
        'optIn
        '
        Me.optIn.AutoSize = True
        '
        '
        '
        Me.optIn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optIn.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIn.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optIn.Location = New System.Drawing.Point(5, 3)
        Me.optIn.Name = "optIn"
        Me.optIn.Size = New System.Drawing.Size(51, 18)
        Me.optIn.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optIn.TabIndex = 10
        Me.optIn.Text = "원내"
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX7.Location = New System.Drawing.Point(12, 109)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(87, 19)
        Me.LabelX7.Symbol = ChrW(&HF0DA)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 11
        Me.LabelX7.Text = "원내/외"
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(11, 135)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(87, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 13
        Me.LabelX5.Text = "급여구분"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(601, 29)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(87, 19)
        Me.LabelX8.Symbol = ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 12
        Me.LabelX8.Text = "출력양식"
        '
        'bar
        '
        '
        '
        '
        Me.bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bar.Location = New System.Drawing.Point(0, 715)
        Me.bar.Name = "bar"
        Me.bar.Size = New System.Drawing.Size(1199, 23)
        Me.bar.TabIndex = 117
        Me.bar.TextVisible = True
        Me.bar.Visible = False
        '
        'frmTongSA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.bar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTongSA"
        Me.Text = "약수가별 통계"
        Me.Panel2.ResumeLayout(False)
        Me.CsaPanel.ResumeLayout(False)
        Me.CsaPanel.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlCode1_Y.ResumeLayout(False)
        Me.pnlCode1_Y.PerformLayout()
        Me.pnlCode2.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelJinryo.ResumeLayout(False)
        Me.PanelJinryo.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.grp위탁검사.ResumeLayout(False)
        Me.grp위탁검사.PerformLayout()
        Me.pnlCode1_H.ResumeLayout(False)
        Me.pnlCode1_H.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
