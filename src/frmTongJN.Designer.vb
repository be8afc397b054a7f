Namespace lanraLio
Partial Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.chkKwamok = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Gajung = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblChart = New DevComponents.DotNetBar.LabelX()
        Me.txtChart = New System.Windows.Forms.TextBox()
        Me.chkAllPrint = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.chk_Er = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_List = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Mid = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.picJinryo = New System.Windows.Forms.Panel()
        Me.opt_Jae = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Jin = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Te = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Sn = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.opt_Chung = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Jinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sdlgStat = New System.Windows.Forms.SaveFileDialog()
        Me.barMain = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.barSub = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.sprSunap = New FarPoint.Win.Spread.FpSpread()
        Me.sprSunap_수납 = New FarPoint.Win.Spread.SheetView()
        Me.sprJinryo_수납 = New FarPoint.Win.Spread.SheetView()
        Me.JinryoSheet = New FarPoint.Win.Spread.FpSpread()
        Me.HanbangJinryoSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprHJinryo_수납 = New FarPoint.Win.Spread.SheetView()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_수납 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_진료 = New FarPoint.Win.Spread.SheetView()
        Me.sprKwamok = New FarPoint.Win.Spread.FpSpread()
        Me.sprKwamok_양방 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1.SuspendLayout()
        Me.picJinryo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprSunap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSunap_수납, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJinryo_수납, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JinryoSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HanbangJinryoSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHJinryo_수납, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_수납, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_진료, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKwamok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKwamok_양방, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ExpandablePanel1.Controls.Add(Me.chkKwamok)
        Me.ExpandablePanel1.Controls.Add(Me.chk_Gajung)
        Me.ExpandablePanel1.Controls.Add(Me.lblChart)
        Me.ExpandablePanel1.Controls.Add(Me.txtChart)
        Me.ExpandablePanel1.Controls.Add(Me.chkAllPrint)
        Me.ExpandablePanel1.Controls.Add(Me.com_Jinchal)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX2)
        Me.ExpandablePanel1.Controls.Add(Me.chk_Er)
        Me.ExpandablePanel1.Controls.Add(Me.chk_List)
        Me.ExpandablePanel1.Controls.Add(Me.chk_Mid)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX4)
        Me.ExpandablePanel1.Controls.Add(Me.picJinryo)
        Me.ExpandablePanel1.Controls.Add(Me.Panel1)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX1)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.ExpandButtonVisible = False
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 61)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 133
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "세부검색조건"
        '
        'chkKwamok
        '
        Me.chkKwamok.AutoSize = True
        Me.chkKwamok.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkKwamok.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkKwamok.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkKwamok.Location = New System.Drawing.Point(1036, 33)
        Me.chkKwamok.Name = "chkKwamok"
        Me.chkKwamok.Size = New System.Drawing.Size(88, 18)
        Me.chkKwamok.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkKwamok.TabIndex = 50
        Me.chkKwamok.Text = "과목별통계"
        Me.chkKwamok.TextColor = System.Drawing.Color.Blue
        Me.chkKwamok.Visible = False
        '
        'chk_Gajung
        '
        Me.chk_Gajung.AutoSize = True
        Me.chk_Gajung.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_Gajung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Gajung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Gajung.Location = New System.Drawing.Point(769, 33)
        Me.chk_Gajung.Name = "chk_Gajung"
        Me.chk_Gajung.Size = New System.Drawing.Size(76, 18)
        Me.chk_Gajung.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk_Gajung.TabIndex = 49
        Me.chk_Gajung.Text = "가정간호"
        Me.chk_Gajung.TextColor = System.Drawing.Color.Blue
        Me.chk_Gajung.Visible = False
        '
        'lblChart
        '
        Me.lblChart.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblChart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChart.Location = New System.Drawing.Point(1181, 37)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(8, 13)
        Me.lblChart.TabIndex = 48
        Me.lblChart.Text = "."
        '
        'txtChart
        '
        Me.txtChart.Location = New System.Drawing.Point(1194, 34)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.Size = New System.Drawing.Size(66, 21)
        Me.txtChart.TabIndex = 47
        Me.txtChart.Visible = False
        '
        'chkAllPrint
        '
        Me.chkAllPrint.AutoSize = True
        Me.chkAllPrint.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkAllPrint.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAllPrint.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAllPrint.Location = New System.Drawing.Point(917, 3)
        Me.chkAllPrint.Name = "chkAllPrint"
        Me.chkAllPrint.Size = New System.Drawing.Size(113, 18)
        Me.chkAllPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkAllPrint.TabIndex = 46
        Me.chkAllPrint.Text = "진료실전체출력"
        Me.chkAllPrint.TextColor = System.Drawing.Color.Blue
        '
        'com_Jinchal
        '
        Me.com_Jinchal.DisplayMember = "Text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 15
        Me.com_Jinchal.Location = New System.Drawing.Point(70, 32)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(121, 21)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.com_Jinchal.TabIndex = 44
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
        Me.LabelX2.Location = New System.Drawing.Point(8, 34)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(64, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 43
        Me.LabelX2.Text = "진료실"
        '
        'chk_Er
        '
        Me.chk_Er.AutoSize = True
        Me.chk_Er.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_Er.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Er.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Er.Location = New System.Drawing.Point(851, 33)
        Me.chk_Er.Name = "chk_Er"
        Me.chk_Er.Size = New System.Drawing.Size(51, 18)
        Me.chk_Er.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk_Er.TabIndex = 14
        Me.chk_Er.Text = "응급"
        Me.chk_Er.TextColor = System.Drawing.Color.Red
        Me.chk_Er.Visible = False
        '
        'chk_List
        '
        Me.chk_List.AutoSize = True
        Me.chk_List.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_List.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_List.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_List.Location = New System.Drawing.Point(917, 33)
        Me.chk_List.Name = "chk_List"
        Me.chk_List.Size = New System.Drawing.Size(113, 18)
        Me.chk_List.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk_List.TabIndex = 14
        Me.chk_List.Text = "환자리스트보기"
        Me.chk_List.TextColor = System.Drawing.Color.Blue
        Me.chk_List.Visible = False
        '
        'chk_Mid
        '
        Me.chk_Mid.AutoSize = True
        Me.chk_Mid.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_Mid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Mid.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Mid.Location = New System.Drawing.Point(769, 3)
        Me.chk_Mid.Name = "chk_Mid"
        Me.chk_Mid.Size = New System.Drawing.Size(142, 18)
        Me.chk_Mid.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk_Mid.TabIndex = 14
        Me.chk_Mid.Text = "중간수납 총금액포함"
        Me.chk_Mid.TextColor = System.Drawing.Color.Blue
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
        Me.LabelX4.Location = New System.Drawing.Point(200, 34)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(77, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 41
        Me.LabelX4.Text = "집계구분"
        '
        'picJinryo
        '
        Me.picJinryo.BackColor = System.Drawing.Color.Transparent
        Me.picJinryo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picJinryo.Controls.Add(Me.opt_Jae)
        Me.picJinryo.Controls.Add(Me.opt_Jin)
        Me.picJinryo.Controls.Add(Me.opt_Te)
        Me.picJinryo.Controls.Add(Me.opt_Sn)
        Me.picJinryo.Location = New System.Drawing.Point(277, 31)
        Me.picJinryo.Name = "picJinryo"
        Me.picJinryo.Size = New System.Drawing.Size(215, 24)
        Me.picJinryo.TabIndex = 42
        '
        'opt_Jae
        '
        Me.opt_Jae.AutoSize = True
        '
        '
        '
        Me.opt_Jae.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Jae.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Jae.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Jae.Location = New System.Drawing.Point(158, 3)
        Me.opt_Jae.Name = "opt_Jae"
        Me.opt_Jae.Size = New System.Drawing.Size(51, 18)
        Me.opt_Jae.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.opt_Jae.TabIndex = 11
        Me.opt_Jae.Text = "재원"
        '
        'opt_Jin
        '
        Me.opt_Jin.AutoSize = True
        '
        '
        '
        Me.opt_Jin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Jin.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Jin.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Jin.Location = New System.Drawing.Point(104, 3)
        Me.opt_Jin.Name = "opt_Jin"
        Me.opt_Jin.Size = New System.Drawing.Size(51, 18)
        Me.opt_Jin.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.opt_Jin.TabIndex = 11
        Me.opt_Jin.Text = "진료"
        '
        'opt_Te
        '
        Me.opt_Te.AutoSize = True
        '
        '
        '
        Me.opt_Te.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Te.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Te.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Te.Location = New System.Drawing.Point(53, 3)
        Me.opt_Te.Name = "opt_Te"
        Me.opt_Te.Size = New System.Drawing.Size(51, 18)
        Me.opt_Te.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.opt_Te.TabIndex = 11
        Me.opt_Te.Text = "퇴원"
        '
        'opt_Sn
        '
        Me.opt_Sn.AutoSize = True
        '
        '
        '
        Me.opt_Sn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Sn.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Sn.Checked = True
        Me.opt_Sn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Sn.CheckValue = "Y"
        Me.opt_Sn.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Sn.Location = New System.Drawing.Point(5, 3)
        Me.opt_Sn.Name = "opt_Sn"
        Me.opt_Sn.Size = New System.Drawing.Size(51, 18)
        Me.opt_Sn.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.opt_Sn.TabIndex = 10
        Me.opt_Sn.Text = "수납"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.opt_Chung)
        Me.Panel1.Controls.Add(Me.opt_Jinchal)
        Me.Panel1.Location = New System.Drawing.Point(594, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(163, 24)
        Me.Panel1.TabIndex = 31
        '
        'opt_Chung
        '
        Me.opt_Chung.AutoSize = True
        '
        '
        '
        Me.opt_Chung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Chung.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Chung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Chung.Location = New System.Drawing.Point(80, 3)
        Me.opt_Chung.Name = "opt_Chung"
        Me.opt_Chung.Size = New System.Drawing.Size(76, 18)
        Me.opt_Chung.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.opt_Chung.TabIndex = 14
        Me.opt_Chung.Text = "청구자료"
        '
        'opt_Jinchal
        '
        Me.opt_Jinchal.AutoSize = True
        '
        '
        '
        Me.opt_Jinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Jinchal.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Jinchal.Checked = True
        Me.opt_Jinchal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Jinchal.CheckValue = "Y"
        Me.opt_Jinchal.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Jinchal.Location = New System.Drawing.Point(8, 3)
        Me.opt_Jinchal.Name = "opt_Jinchal"
        Me.opt_Jinchal.Size = New System.Drawing.Size(76, 18)
        Me.opt_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.opt_Jinchal.TabIndex = 12
        Me.opt_Jinchal.Text = "진료자료"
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
        Me.LabelX1.Location = New System.Drawing.Point(508, 34)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(76, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 12
        Me.LabelX1.Text = "자료구분"
        '
        'barMain
        '
        '
        '
        '
        Me.barMain.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barMain.Location = New System.Drawing.Point(0, 718)
        Me.barMain.Name = "barMain"
        Me.barMain.Size = New System.Drawing.Size(1199, 20)
        Me.barMain.TabIndex = 144
        Me.barMain.Text = "ProgressBarX1"
        '
        'barSub
        '
        '
        '
        '
        Me.barSub.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.barSub.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barSub.Location = New System.Drawing.Point(0, 698)
        Me.barSub.Name = "barSub"
        Me.barSub.Size = New System.Drawing.Size(1199, 20)
        Me.barSub.TabIndex = 145
        Me.barSub.Text = "ProgressBarX2"
        '
        'sprSunap
        '
        Me.sprSunap.AccessibleDescription = "sprSunap, 전체, Row 0, Column 0, 급   여"
        Me.sprSunap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSunap.DragFillDataOnly = True
        Me.sprSunap.Location = New System.Drawing.Point(0, 61)
        Me.sprSunap.Name = "sprSunap"
        Me.sprSunap.RangeDragFillMode = FarPoint.Win.Spread.DragFillMode.Both
        Me.sprSunap.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSunap_수납})
        Me.sprSunap.Size = New System.Drawing.Size(1199, 637)
        Me.sprSunap.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Default
        Me.sprSunap.TabIndex = 146
        Me.sprSunap.TabStripInsertTab = False
        Me.sprSunap.TabStripRatio = 0.813392857142857R
        '
        'sprSunap_수납
        '
        Me.sprSunap_수납.Reset()
        Me.sprSunap_수납.SheetName = "전체"
        Me.sprSunap_수납.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSunap_수납.ColumnCount = 15
        Me.sprSunap_수납.RowCount = 23
        Me.sprSunap_수납.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        TextCellType1.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 0).CellType = TextCellType1
        Me.sprSunap_수납.Cells.Get(0, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 0).Value = "급   여"
        TextCellType2.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 1).CellType = TextCellType2
        Me.sprSunap_수납.Cells.Get(0, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType3.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 2).CellType = TextCellType3
        Me.sprSunap_수납.Cells.Get(0, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType4.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 3).CellType = TextCellType4
        Me.sprSunap_수납.Cells.Get(0, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType5.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 4).CellType = TextCellType5
        Me.sprSunap_수납.Cells.Get(0, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType6.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 5).CellType = TextCellType6
        Me.sprSunap_수납.Cells.Get(0, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType7.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 6).CellType = TextCellType7
        Me.sprSunap_수납.Cells.Get(0, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 6).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType8.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 7).CellType = TextCellType8
        Me.sprSunap_수납.Cells.Get(0, 7).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 7).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 7).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType9.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 8).CellType = TextCellType9
        Me.sprSunap_수납.Cells.Get(0, 8).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 8).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 8).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType10.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 9).CellType = TextCellType10
        Me.sprSunap_수납.Cells.Get(0, 9).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 9).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 9).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType11.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 10).CellType = TextCellType11
        Me.sprSunap_수납.Cells.Get(0, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType12.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 11).CellType = TextCellType12
        Me.sprSunap_수납.Cells.Get(0, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType13.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 12).CellType = TextCellType13
        Me.sprSunap_수납.Cells.Get(0, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType14.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 13).CellType = TextCellType14
        Me.sprSunap_수납.Cells.Get(0, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType15.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(0, 14).CellType = TextCellType15
        Me.sprSunap_수납.Cells.Get(0, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(0, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(0, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType16.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 0).CellType = TextCellType16
        Me.sprSunap_수납.Cells.Get(1, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 0).Value = "비급여"
        TextCellType17.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 1).CellType = TextCellType17
        Me.sprSunap_수납.Cells.Get(1, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType18.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 2).CellType = TextCellType18
        Me.sprSunap_수납.Cells.Get(1, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType19.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 3).CellType = TextCellType19
        Me.sprSunap_수납.Cells.Get(1, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType20.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 4).CellType = TextCellType20
        Me.sprSunap_수납.Cells.Get(1, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType21.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 5).CellType = TextCellType21
        Me.sprSunap_수납.Cells.Get(1, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType22.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 6).CellType = TextCellType22
        Me.sprSunap_수납.Cells.Get(1, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 6).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType23.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 7).CellType = TextCellType23
        Me.sprSunap_수납.Cells.Get(1, 7).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 7).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 7).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType24.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 8).CellType = TextCellType24
        Me.sprSunap_수납.Cells.Get(1, 8).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 8).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 8).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType25.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 9).CellType = TextCellType25
        Me.sprSunap_수납.Cells.Get(1, 9).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 9).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 9).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType26.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 10).CellType = TextCellType26
        Me.sprSunap_수납.Cells.Get(1, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType27.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 11).CellType = TextCellType27
        Me.sprSunap_수납.Cells.Get(1, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType28.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 12).CellType = TextCellType28
        Me.sprSunap_수납.Cells.Get(1, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType29.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 13).CellType = TextCellType29
        Me.sprSunap_수납.Cells.Get(1, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType30.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(1, 14).CellType = TextCellType30
        Me.sprSunap_수납.Cells.Get(1, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(1, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(1, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(1, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(1, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType31.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 0).CellType = TextCellType31
        Me.sprSunap_수납.Cells.Get(2, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(2, 0).Value = "합   계"
        TextCellType32.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 1).CellType = TextCellType32
        Me.sprSunap_수납.Cells.Get(2, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(2, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(2, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType33.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 2).CellType = TextCellType33
        Me.sprSunap_수납.Cells.Get(2, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(2, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(2, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType34.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 3).CellType = TextCellType34
        Me.sprSunap_수납.Cells.Get(2, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(2, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(2, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType35.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 4).CellType = TextCellType35
        Me.sprSunap_수납.Cells.Get(2, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(2, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(2, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType36.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 5).CellType = TextCellType36
        Me.sprSunap_수납.Cells.Get(2, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(2, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(2, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(2, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(2, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType37.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(2, 6).CellType = TextCellType37
        Me.sprSunap_수납.Cells.Get(2, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(2, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
        InitializeComponentPart12()
        InitializeComponentPart13()
        InitializeComponentPart14()
        InitializeComponentPart15()
        InitializeComponentPart16()
        InitializeComponentPart17()
        InitializeComponentPart18()
        InitializeComponentPart19()
        InitializeComponentPart20()
        InitializeComponentPart21()
        InitializeComponentPart22()
    End Sub
End Class
End Namespace
