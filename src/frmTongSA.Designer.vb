Namespace lanraLio
Partial Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim scsCode As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer
        Dim scsCode_V As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkNotDuplicate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkIlja = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkList = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJiwon = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CsaPanel = New System.Windows.Forms.Panel()
        Me.optSk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optChart = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optJinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optPCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optMCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optHCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.optCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optHang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlCode1_Y = New System.Windows.Forms.Panel()
        Me.chkHang6_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang5_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang4_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang15_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang14_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang13_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang12_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang11_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang10_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang9_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang8_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang7_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang3_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang2_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang1_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang0_Y = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlCode2 = New System.Windows.Forms.Panel()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cmbHyang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtInput = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.HCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelJinryo = New System.Windows.Forms.Panel()
        Me.optChung = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optJinryo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDel = New DevComponents.DotNetBar.ButtonItem()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.chkLDrg = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grp위탁검사 = New System.Windows.Forms.GroupBox()
        Me.optOutLabAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optOutLabNot = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optOutLabOnly = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkWard = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TongGraph1 = New pelnodexControls.TongGraph()
        Me.btnFavorit = New System.Windows.Forms.Button()
        Me.pnlCode1_H = New System.Windows.Forms.Panel()
        Me.chkHang6_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang4_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang8_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang7_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang5_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang3_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang2_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang1_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHang0_H = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbWard = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbBigup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.OptInOutAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optOut = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIn = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Panel2.SuspendLayout()
        Me.CsaPanel.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlCode1_Y.SuspendLayout()
        Me.pnlCode2.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelJinryo.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        Me.grp위탁검사.SuspendLayout()
        Me.pnlCode1_H.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkNotDuplicate)
        Me.Panel2.Controls.Add(Me.chkIlja)
        Me.Panel2.Controls.Add(Me.chkSk)
        Me.Panel2.Controls.Add(Me.chkList)
        Me.Panel2.Location = New System.Drawing.Point(800, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(192, 68)
        Me.Panel2.TabIndex = 31
        '
        'chkNotDuplicate
        '
        '
        '
        '
        Me.chkNotDuplicate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNotDuplicate.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkNotDuplicate.Location = New System.Drawing.Point(6, 38)
        Me.chkNotDuplicate.Name = "chkNotDuplicate"
        Me.chkNotDuplicate.Size = New System.Drawing.Size(91, 19)
        Me.chkNotDuplicate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkNotDuplicate.TabIndex = 38
        Me.chkNotDuplicate.Text = "중복표시"
        Me.chkNotDuplicate.TextColor = System.Drawing.Color.Navy
        '
        'chkIlja
        '
        '
        '
        '
        Me.chkIlja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkIlja.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkIlja.Location = New System.Drawing.Point(6, 3)
        Me.chkIlja.Name = "chkIlja"
        Me.chkIlja.Size = New System.Drawing.Size(91, 19)
        Me.chkIlja.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkIlja.TabIndex = 36
        Me.chkIlja.Text = "일자별보기"
        Me.chkIlja.TextColor = System.Drawing.Color.Navy
        '
        'chkSk
        '
        '
        '
        '
        Me.chkSk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSk.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkSk.Location = New System.Drawing.Point(104, 20)
        Me.chkSk.Name = "chkSk"
        Me.chkSk.Size = New System.Drawing.Size(91, 19)
        Me.chkSk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkSk.TabIndex = 29
        Me.chkSk.Text = "상병포함"
        Me.chkSk.TextColor = System.Drawing.Color.Navy
        Me.chkSk.Visible = False
        '
        'chkList
        '
        '
        '
        '
        Me.chkList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkList.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkList.Location = New System.Drawing.Point(6, 20)
        Me.chkList.Name = "chkList"
        Me.chkList.Size = New System.Drawing.Size(91, 19)
        Me.chkList.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkList.TabIndex = 37
        Me.chkList.Text = "리스트보기"
        Me.chkList.TextColor = System.Drawing.Color.Navy
        '
        'chkJiwon
        '
        Me.chkJiwon.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkJiwon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJiwon.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJiwon.Location = New System.Drawing.Point(286, 137)
        Me.chkJiwon.Name = "chkJiwon"
        Me.chkJiwon.Size = New System.Drawing.Size(91, 19)
        Me.chkJiwon.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJiwon.TabIndex = 30
        Me.chkJiwon.Text = "지원실완료"
        Me.chkJiwon.TextColor = System.Drawing.Color.Navy
        '
        'CsaPanel
        '
        Me.CsaPanel.BackColor = System.Drawing.Color.Transparent
        Me.CsaPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CsaPanel.Controls.Add(Me.optSk)
        Me.CsaPanel.Controls.Add(Me.optChart)
        Me.CsaPanel.Controls.Add(Me.optJinchal)
        Me.CsaPanel.Controls.Add(Me.optPCode)
        Me.CsaPanel.Controls.Add(Me.optMCode)
        Me.CsaPanel.Controls.Add(Me.optHCode)
        Me.CsaPanel.Location = New System.Drawing.Point(601, 47)
        Me.CsaPanel.Name = "pnlCsa"
        Me.CsaPanel.Size = New System.Drawing.Size(192, 114)
        Me.CsaPanel.TabIndex = 31
        '
        'optSk
        '
        Me.optSk.AutoSize = True
        '
        '
        '
        Me.optSk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optSk.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optSk.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optSk.Location = New System.Drawing.Point(8, 57)
        Me.optSk.Name = "optSk"
        Me.optSk.Size = New System.Drawing.Size(105, 18)
        Me.optSk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optSk.TabIndex = 17
        Me.optSk.Text = "약수가별 상병"
        '
        'optChart
        '
        Me.optChart.AutoSize = True
        '
        '
        '
        Me.optChart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optChart.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optChart.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optChart.Location = New System.Drawing.Point(8, 93)
        Me.optChart.Name = "optChart"
        Me.optChart.Size = New System.Drawing.Size(117, 18)
        Me.optChart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optChart.TabIndex = 16
        Me.optChart.Text = "차트번호별 통계"
        '
        'optJinchal
        '
        Me.optJinchal.AutoSize = True
        '
        '
        '
        Me.optJinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJinchal.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJinchal.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJinchal.Location = New System.Drawing.Point(8, 75)
        Me.optJinchal.Name = "optJinchal"
        Me.optJinchal.Size = New System.Drawing.Size(105, 18)
        Me.optJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optJinchal.TabIndex = 15
        Me.optJinchal.Text = "진료실별 통계"
        '
        'optPCode
        '
        Me.optPCode.AutoSize = True
        '
        '
        '
        Me.optPCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optPCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optPCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optPCode.Location = New System.Drawing.Point(8, 39)
        Me.optPCode.Name = "optPCode"
        Me.optPCode.Size = New System.Drawing.Size(129, 18)
        Me.optPCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optPCode.TabIndex = 14
        Me.optPCode.Text = "약수가코드별 통계"
        '
        'optMCode
        '
        Me.optMCode.AutoSize = True
        '
        '
        '
        Me.optMCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optMCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optMCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optMCode.Location = New System.Drawing.Point(8, 21)
        Me.optMCode.Name = "optMCode"
        Me.optMCode.Size = New System.Drawing.Size(117, 18)
        Me.optMCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optMCode.TabIndex = 13
        Me.optMCode.Text = "항목코드별 통계"
        '
        'optHCode
        '
        Me.optHCode.AutoSize = True
        '
        '
        '
        Me.optHCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHCode.Checked = True
        Me.optHCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optHCode.CheckValue = "Y"
        Me.optHCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optHCode.Location = New System.Drawing.Point(8, 3)
        Me.optHCode.Name = "optHCode"
        Me.optHCode.Size = New System.Drawing.Size(105, 18)
        Me.optHCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optHCode.TabIndex = 12
        Me.optHCode.Text = "항코드별 통계"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.optCode)
        Me.Panel6.Controls.Add(Me.optHang)
        Me.Panel6.Location = New System.Drawing.Point(285, 51)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(110, 50)
        Me.Panel6.TabIndex = 24
        '
        'optCode
        '
        Me.optCode.AutoSize = True
        '
        '
        '
        Me.optCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optCode.Location = New System.Drawing.Point(4, 26)
        Me.optCode.Name = "optCode"
        Me.optCode.Size = New System.Drawing.Size(101, 18)
        Me.optCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCode.TabIndex = 11
        Me.optCode.Text = "약수가코드별"
        '
        'optHang
        '
        Me.optHang.AutoSize = True
        '
        '
        '
        Me.optHang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optHang.Location = New System.Drawing.Point(4, 3)
        Me.optHang.Name = "optHang"
        Me.optHang.Size = New System.Drawing.Size(76, 18)
        Me.optHang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optHang.TabIndex = 10
        Me.optHang.Text = "항코드별"
        '
        'pnlCode1_Y
        '
        Me.pnlCode1_Y.BackColor = System.Drawing.Color.Transparent
        Me.pnlCode1_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCode1_Y.Controls.Add(Me.chkHang6_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang5_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang4_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang15_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang14_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang13_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang12_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang11_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang10_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang9_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang8_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang7_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang3_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang2_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang1_Y)
        Me.pnlCode1_Y.Controls.Add(Me.chkHang0_Y)
        Me.pnlCode1_Y.Location = New System.Drawing.Point(950, 31)
        Me.pnlCode1_Y.Name = "pnlCode1_Y"
        Me.pnlCode1_Y.Size = New System.Drawing.Size(192, 172)
        Me.pnlCode1_Y.TabIndex = 25
        '
        'chkHang6_Y
        '
        Me.chkHang6_Y.AutoSize = True
        '
        '
        '
        Me.chkHang6_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang6_Y.Enabled = False
        Me.chkHang6_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang6_Y.Location = New System.Drawing.Point(99, 50)
        Me.chkHang6_Y.Name = "chkHang6_Y"
        Me.chkHang6_Y.Size = New System.Drawing.Size(76, 18)
        Me.chkHang6_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang6_Y.TabIndex = 17
        Me.chkHang6_Y.Text = "물리치료"
        Me.chkHang6_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang5_Y
        '
        Me.chkHang5_Y.AutoSize = True
        '
        '
        '
        Me.chkHang5_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang5_Y.Enabled = False
        Me.chkHang5_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang5_Y.Location = New System.Drawing.Point(9, 50)
        Me.chkHang5_Y.Name = "chkHang5_Y"
        Me.chkHang5_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang5_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang5_Y.TabIndex = 16
        Me.chkHang5_Y.Text = "마취"
        Me.chkHang5_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang4_Y
        '
        Me.chkHang4_Y.AutoSize = True
        '
        '
        '
        Me.chkHang4_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang4_Y.Enabled = False
        Me.chkHang4_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang4_Y.Location = New System.Drawing.Point(99, 34)
        Me.chkHang4_Y.Name = "chkHang4_Y"
        Me.chkHang4_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang4_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang4_Y.TabIndex = 14
        Me.chkHang4_Y.Text = "주사"
        Me.chkHang4_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang15_Y
        '
        Me.chkHang15_Y.AutoSize = True
        '
        '
        '
        Me.chkHang15_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang15_Y.Enabled = False
        Me.chkHang15_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang15_Y.Location = New System.Drawing.Point(9, 130)
        Me.chkHang15_Y.Name = "chkHang15_Y"
        Me.chkHang15_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang15_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang15_Y.TabIndex = 26
        Me.chkHang15_Y.Text = "기타"
        Me.chkHang15_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang14_Y
        '
        Me.chkHang14_Y.AutoSize = True
        '
        '
        '
        Me.chkHang14_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang14_Y.Enabled = False
        Me.chkHang14_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang14_Y.Location = New System.Drawing.Point(99, 113)
        Me.chkHang14_Y.Name = "chkHang14_Y"
        Me.chkHang14_Y.Size = New System.Drawing.Size(76, 18)
        Me.chkHang14_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang14_Y.TabIndex = 25
        Me.chkHang14_Y.Text = "장기요양"
        Me.chkHang14_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang13_Y
        '
        Me.chkHang13_Y.AutoSize = True
        '
        '
        '
        Me.chkHang13_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang13_Y.Enabled = False
        Me.chkHang13_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang13_Y.Location = New System.Drawing.Point(9, 113)
        Me.chkHang13_Y.Name = "chkHang13_Y"
        Me.chkHang13_Y.Size = New System.Drawing.Size(76, 18)
        Me.chkHang13_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang13_Y.TabIndex = 24
        Me.chkHang13_Y.Text = "예방접종"
        Me.chkHang13_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang12_Y
        '
        Me.chkHang12_Y.AutoSize = True
        '
        '
        '
        Me.chkHang12_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang12_Y.Enabled = False
        Me.chkHang12_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang12_Y.Location = New System.Drawing.Point(99, 98)
        Me.chkHang12_Y.Name = "chkHang12_Y"
        Me.chkHang12_Y.Size = New System.Drawing.Size(48, 16)
        Me.chkHang12_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang12_Y.TabIndex = 23
        Me.chkHang12_Y.Text = "MRI"
        Me.chkHang12_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang11_Y
        '
        Me.chkHang11_Y.AutoSize = True
        '
        '
        '
        Me.chkHang11_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang11_Y.Enabled = False
        Me.chkHang11_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang11_Y.Location = New System.Drawing.Point(9, 98)
        Me.chkHang11_Y.Name = "chkHang11_Y"
        Me.chkHang11_Y.Size = New System.Drawing.Size(43, 16)
        Me.chkHang11_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang11_Y.TabIndex = 22
        Me.chkHang11_Y.Text = "CT"
        Me.chkHang11_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang10_Y
        '
        Me.chkHang10_Y.AutoSize = True
        '
        '
        '
        Me.chkHang10_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang10_Y.Enabled = False
        Me.chkHang10_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang10_Y.Location = New System.Drawing.Point(99, 82)
        Me.chkHang10_Y.Name = "chkHang10_Y"
        Me.chkHang10_Y.Size = New System.Drawing.Size(64, 18)
        Me.chkHang10_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang10_Y.TabIndex = 21
        Me.chkHang10_Y.Text = "방사선"
        Me.chkHang10_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang9_Y
        '
        Me.chkHang9_Y.AutoSize = True
        '
        '
        '
        Me.chkHang9_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang9_Y.Enabled = False
        Me.chkHang9_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang9_Y.Location = New System.Drawing.Point(9, 82)
        Me.chkHang9_Y.Name = "chkHang9_Y"
        Me.chkHang9_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang9_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang9_Y.TabIndex = 20
        Me.chkHang9_Y.Text = "검사"
        Me.chkHang9_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang8_Y
        '
        Me.chkHang8_Y.AutoSize = True
        '
        '
        '
        Me.chkHang8_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang8_Y.Enabled = False
        Me.chkHang8_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang8_Y.Location = New System.Drawing.Point(99, 66)
        Me.chkHang8_Y.Name = "chkHang8_Y"
        Me.chkHang8_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang8_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang8_Y.TabIndex = 19
        Me.chkHang8_Y.Text = "처치"
        Me.chkHang8_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang7_Y
        '
        Me.chkHang7_Y.AutoSize = True
        '
        '
        '
        Me.chkHang7_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang7_Y.Enabled = False
        Me.chkHang7_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang7_Y.Location = New System.Drawing.Point(9, 66)
        Me.chkHang7_Y.Name = "chkHang7_Y"
        Me.chkHang7_Y.Size = New System.Drawing.Size(76, 18)
        Me.chkHang7_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang7_Y.TabIndex = 18
        Me.chkHang7_Y.Text = "정신요법"
        Me.chkHang7_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang3_Y
        '
        Me.chkHang3_Y.AutoSize = True
        '
        '
        '
        Me.chkHang3_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang3_Y.Enabled = False
        Me.chkHang3_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang3_Y.Location = New System.Drawing.Point(9, 34)
        Me.chkHang3_Y.Name = "chkHang3_Y"
        Me.chkHang3_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang3_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang3_Y.TabIndex = 15
        Me.chkHang3_Y.Text = "투약"
        Me.chkHang3_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang2_Y
        '
        Me.chkHang2_Y.AutoSize = True
        '
        '
        '
        Me.chkHang2_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang2_Y.Enabled = False
        Me.chkHang2_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang2_Y.Location = New System.Drawing.Point(99, 18)
        Me.chkHang2_Y.Name = "chkHang2_Y"
        Me.chkHang2_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang2_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang2_Y.TabIndex = 13
        Me.chkHang2_Y.Text = "입원"
        Me.chkHang2_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang1_Y
        '
        Me.chkHang1_Y.AutoSize = True
        '
        '
        '
        Me.chkHang1_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang1_Y.Enabled = False
        Me.chkHang1_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang1_Y.Location = New System.Drawing.Point(9, 18)
        Me.chkHang1_Y.Name = "chkHang1_Y"
        Me.chkHang1_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang1_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang1_Y.TabIndex = 12
        Me.chkHang1_Y.Text = "진찰"
        Me.chkHang1_Y.TextColor = System.Drawing.Color.Gray
        '
        'chkHang0_Y
        '
        Me.chkHang0_Y.AutoSize = True
        '
        '
        '
        Me.chkHang0_Y.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkHang0_Y.Checked = True
        Me.chkHang0_Y.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHang0_Y.CheckValue = "Y"
        Me.chkHang0_Y.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkHang0_Y.Location = New System.Drawing.Point(9, 1)
        Me.chkHang0_Y.Name = "chkHang0_Y"
        Me.chkHang0_Y.Size = New System.Drawing.Size(51, 18)
        Me.chkHang0_Y.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkHang0_Y.TabIndex = 11
        Me.chkHang0_Y.Tag = "0"
        Me.chkHang0_Y.Text = "전체"
        Me.chkHang0_Y.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'pnlCode2
        '
        Me.pnlCode2.BackColor = System.Drawing.Color.Transparent
        Me.pnlCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCode2.Controls.Add(Me.sprCode)
        Me.pnlCode2.Controls.Add(Me.cmbHyang)
        Me.pnlCode2.Controls.Add(Me.txtInput)
        Me.pnlCode2.Controls.Add(Me.HCheckBox)
        Me.pnlCode2.Location = New System.Drawing.Point(402, 30)
        Me.pnlCode2.Name = "pnlCode2"
        Me.pnlCode2.Size = New System.Drawing.Size(192, 180)
        Me.pnlCode2.TabIndex = 26
        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0, "
        '
        '
        '
        Me.sprCode.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.HorizontalScrollBar.Name = ""
        scsCode.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        scsCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        scsCode.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        scsCode.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprCode.HorizontalScrollBar.Renderer = scsCode
        Me.sprCode.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCode.Location = New System.Drawing.Point(3, 52)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(183, 122)
        Me.sprCode.TabIndex = 17
        '
        '
        '
        Me.sprCode.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.VerticalScrollBar.Name = ""
        scsCode_V.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        scsCode_V.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        scsCode_V.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        scsCode_V.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprCode.VerticalScrollBar.Renderer = scsCode_V
        Me.sprCode.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprCode_Sheet1
        '
        Me.sprCode_Sheet1.Reset()
        Me.sprCode_Sheet1.SheetName = "Sheet1"
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCode_Sheet1.ColumnCount = 4
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "명칭"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "목"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType13
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(0).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Width = 77.0!
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType14
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "명칭"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).Width = 131.0!
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType15
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Label = "항"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 39.0!
        Me.sprCode_Sheet1.Columns.Get(3).CellType = TextCellType16
        Me.sprCode_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Label = "목"
        Me.sprCode_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Width = 39.0!
        Me.sprCode_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.RowHeader.Visible = False
        Me.sprCode_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmbHyang
        '
        Me.cmbHyang.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbHyang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHyang.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbHyang.FormattingEnabled = True
        Me.cmbHyang.ItemHeight = 17
        Me.cmbHyang.Location = New System.Drawing.Point(117, 2)
        Me.cmbHyang.Name = "cmbHyang"
        Me.cmbHyang.Size = New System.Drawing.Size(69, 23)
        Me.cmbHyang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbHyang.TabIndex = 16
        '
        'txtInput
        '
        '
        '
        '
        Me.txtInput.Border.Class = "TextBoxBorder"
        Me.txtInput.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtInput.ButtonCustom.Symbol = ChrW(&HF002)
        Me.txtInput.ButtonCustom.Visible = True
        Me.txtInput.ButtonCustom2.Symbol = ChrW(&HF00B)
        Me.txtInput.ButtonCustom2.SymbolColor = System.Drawing.Color.MediumBlue
        Me.txtInput.ButtonCustom2.Visible = True
        Me.txtInput.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtInput.Location = New System.Drawing.Point(3, 27)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.PreventEnterBeep = True
        Me.txtInput.Size = New System.Drawing.Size(183, 21)
        Me.txtInput.TabIndex = 14
        '
        'HCheckBox
        '
        '
        '
        '
        Me.HCheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HCheckBox.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.HCheckBox.Location = New System.Drawing.Point(7, 3)
        Me.HCheckBox.Name = "chkH"
        Me.HCheckBox.Size = New System.Drawing.Size(122, 19)
        Me.HCheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.HCheckBox.TabIndex = 12
        Me.HCheckBox.Text = "향정신성의약품"
        Me.HCheckBox.TextColor = System.Drawing.Color.Navy
        '
        'PanelJinryo
        '
        Me.PanelJinryo.BackColor = System.Drawing.Color.Transparent
        Me.PanelJinryo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelJinryo.Controls.Add(Me.optChung)
        Me.PanelJinryo.Controls.Add(Me.optJinryo)
        Me.PanelJinryo.Location = New System.Drawing.Point(99, 78)
        Me.PanelJinryo.Name = "picJinryo"
        Me.PanelJinryo.Size = New System.Drawing.Size(177, 24)
        Me.PanelJinryo.TabIndex = 19
        '
        'optChung
        '
        Me.optChung.AutoSize = True
        '
        '
        '
        Me.optChung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optChung.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optChung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optChung.Location = New System.Drawing.Point(86, 3)
        Me.optChung.Name = "optChung"
        Me.optChung.Size = New System.Drawing.Size(76, 18)
        Me.optChung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optChung.TabIndex = 11
        Me.optChung.Text = "청구자료"
        '
        'optJinryo
        '
        Me.optJinryo.AutoSize = True
        '
        '
        '
        Me.optJinryo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJinryo.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJinryo.Checked = True
        Me.optJinryo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optJinryo.CheckValue = "Y"
        Me.optJinryo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJinryo.Location = New System.Drawing.Point(5, 3)
        Me.optJinryo.Name = "optJinryo"
        Me.optJinryo.Size = New System.Drawing.Size(76, 18)
        Me.optJinryo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optJinryo.TabIndex = 10
        Me.optJinryo.Text = "진료자료"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(800, 27)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(87, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 12
        Me.LabelX2.Text = "출력구분"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(285, 32)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(87, 19)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 12
        Me.LabelX6.Text = "자료구분"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(12, 83)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(87, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 9
        Me.LabelX3.Text = "자료구분"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(12, 33)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(64, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "진료실"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet2, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
End Namespace
