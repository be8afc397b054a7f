Namespace lanraLio
Partial Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatMain))
        Me.pnl_Top = New DevComponents.DotNetBar.PanelEx
        Me.pnlChart = New System.Windows.Forms.Panel
        Me.txt_sChart = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.chk_All = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.txt_eChart = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.com_Yuhyung = New DevComponents.DotNetBar.Controls.TextBoxDropDown
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.opt_YHAll = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Hanbang = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yang = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.com_saup = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.dt_pYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX
        Me.lblYmd = New DevComponents.DotNetBar.LabelX
        Me.pnlWeibgu = New System.Windows.Forms.Panel
        Me.opt_All = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_We = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Ib = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.lblWeibgu = New DevComponents.DotNetBar.LabelX
        Me.dt_sYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.lblYuhyung = New DevComponents.DotNetBar.LabelX
        Me.dt_eYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.Tab_sMenu = New DevComponents.DotNetBar.SuperTabStrip
        Me.btn_sChungGu = New DevComponents.DotNetBar.SuperTabItem
        Me.btn_sJinryo = New DevComponents.DotNetBar.SuperTabItem
        Me.btn_sSunap = New DevComponents.DotNetBar.SuperTabItem
        Me.pnl_List = New DevComponents.DotNetBar.PanelEx
        Me.sPnl_sSunap = New DevComponents.DotNetBar.Controls.SlidePanel
        Me.iPnl_sSunap = New DevComponents.DotNetBar.ItemPanel
        Me.sPnl_sJinryo = New DevComponents.DotNetBar.Controls.SlidePanel
        Me.JinryoItemPanel = New DevComponents.DotNetBar.ItemPanel
        Me.sPnl_sChungGu = New DevComponents.DotNetBar.Controls.SlidePanel
        Me.iPnl_sChungGu = New DevComponents.DotNetBar.ItemPanel
        Me.Tab_Main = New DevComponents.DotNetBar.SuperTabControl
        Me.Pnl_Yuhyung = New DevComponents.DotNetBar.PanelEx
        Me.opt_Yuhyung19 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung17 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung15 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung13 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung11 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung9 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung7 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung5 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung4 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung0 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung20 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung18 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung16 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung14 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung12 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung10 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung8 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung6 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung3 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.opt_Yuhyung1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.btn_mSearch = New DevComponents.DotNetBar.ButtonItem
        Me.btn_mPrint = New DevComponents.DotNetBar.ButtonItem
        Me.btn_mPDF = New DevComponents.DotNetBar.ButtonItem
        Me.btn_mExcel = New DevComponents.DotNetBar.ButtonItem
        Me.btn_mExit = New DevComponents.DotNetBar.ButtonItem
        Me.btn화면저장 = New DevComponents.DotNetBar.ButtonItem
        Me.btn화면초기화 = New DevComponents.DotNetBar.ButtonItem
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.pnl_Top.SuspendLayout()
        Me.pnlChart.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dt_pYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWeibgu.SuspendLayout()
        CType(Me.dt_sYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt_eYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tab_sMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_List.SuspendLayout()
        Me.sPnl_sSunap.SuspendLayout()
        Me.sPnl_sJinryo.SuspendLayout()
        Me.sPnl_sChungGu.SuspendLayout()
        CType(Me.Tab_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Yuhyung.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Top
        '
        Me.pnl_Top.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_Top.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_Top.Controls.Add(Me.pnlChart)
        Me.pnl_Top.Controls.Add(Me.com_Yuhyung)
        Me.pnl_Top.Controls.Add(Me.Panel1)
        Me.pnl_Top.Controls.Add(Me.com_saup)
        Me.pnl_Top.Controls.Add(Me.dt_pYmd)
        Me.pnl_Top.Controls.Add(Me.LabelX2)
        Me.pnl_Top.Controls.Add(Me.LabelX13)
        Me.pnl_Top.Controls.Add(Me.lblYmd)
        Me.pnl_Top.Controls.Add(Me.pnlWeibgu)
        Me.pnl_Top.Controls.Add(Me.LabelX3)
        Me.pnl_Top.Controls.Add(Me.lblWeibgu)
        Me.pnl_Top.Controls.Add(Me.dt_sYmd)
        Me.pnl_Top.Controls.Add(Me.lblYuhyung)
        Me.pnl_Top.Controls.Add(Me.dt_eYmd)
        Me.pnl_Top.Controls.Add(Me.LabelX5)
        Me.pnl_Top.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Top.Location = New System.Drawing.Point(0, 34)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(1264, 56)
        '
        '
        '
        Me.pnl_Top.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_Top.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_Top.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_Top.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Top.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_Top.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_Top.Style.GradientAngle = 90
        Me.pnl_Top.TabIndex = 0
        '
        'pnlChart
        '
        Me.pnlChart.Controls.Add(Me.txt_sChart)
        Me.pnlChart.Controls.Add(Me.chk_All)
        Me.pnlChart.Controls.Add(Me.LabelX12)
        Me.pnlChart.Controls.Add(Me.txt_eChart)
        Me.pnlChart.Controls.Add(Me.LabelX6)
        Me.pnlChart.Location = New System.Drawing.Point(466, 29)
        Me.pnlChart.Name = "pnlChart"
        Me.pnlChart.Size = New System.Drawing.Size(416, 24)
        Me.pnlChart.TabIndex = 60
        Me.pnlChart.Visible = False
        '
        'txt_sChart
        '
        '
        '
        '
        Me.txt_sChart.Border.Class = "TextBoxBorder"
        Me.txt_sChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_sChart.Location = New System.Drawing.Point(84, 2)
        Me.txt_sChart.MaxLength = 8
        Me.txt_sChart.Name = "txt_sChart"
        Me.txt_sChart.PreventEnterBeep = True
        Me.txt_sChart.ReadOnly = True
        Me.txt_sChart.Size = New System.Drawing.Size(114, 21)
        Me.txt_sChart.TabIndex = 9
        Me.txt_sChart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk_All
        '
        Me.chk_All.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_All.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_All.Checked = True
        Me.chk_All.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_All.CheckValue = "Y"
        Me.chk_All.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_All.Location = New System.Drawing.Point(331, 3)
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(80, 19)
        Me.chk_All.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_All.TabIndex = 59
        Me.chk_All.Text = "차트전체"
        Me.chk_All.TextColor = System.Drawing.Color.Navy
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(9, 4)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(84, 19)
        Me.LabelX12.Symbol = ChrW(&HF0DA)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 34
        Me.LabelX12.Text = "차트범위"
        '
        'txt_eChart
        '
        '
        '
        '
        Me.txt_eChart.Border.Class = "TextBoxBorder"
        Me.txt_eChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_eChart.Location = New System.Drawing.Point(211, 2)
        Me.txt_eChart.MaxLength = 8
        Me.txt_eChart.Name = "txt_eChart"
        Me.txt_eChart.PreventEnterBeep = True
        Me.txt_eChart.ReadOnly = True
        Me.txt_eChart.Size = New System.Drawing.Size(114, 21)
        Me.txt_eChart.TabIndex = 10
        Me.txt_eChart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(199, 3)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(14, 16)
        Me.LabelX6.TabIndex = 41
        Me.LabelX6.Text = "-"
        '
        'com_Yuhyung
        '
        '
        '
        '
        Me.com_Yuhyung.BackgroundStyle.Class = "TextBoxBorder"
        Me.com_Yuhyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.com_Yuhyung.ButtonDropDown.Visible = True
        Me.com_Yuhyung.Location = New System.Drawing.Point(986, 28)
        Me.com_Yuhyung.Name = "com_Yuhyung"
        Me.com_Yuhyung.Size = New System.Drawing.Size(114, 20)
        Me.com_Yuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Yuhyung.TabIndex = 12
        Me.com_Yuhyung.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.opt_YHAll)
        Me.Panel1.Controls.Add(Me.opt_Hanbang)
        Me.Panel1.Controls.Add(Me.opt_Yang)
        Me.Panel1.Location = New System.Drawing.Point(309, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(155, 24)
        Me.Panel1.TabIndex = 20
        '
        'opt_YHAll
        '
        Me.opt_YHAll.AutoSize = True
        '
        '
        '
        Me.opt_YHAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_YHAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_YHAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_YHAll.Location = New System.Drawing.Point(105, 2)
        Me.opt_YHAll.Name = "opt_YHAll"
        Me.opt_YHAll.Size = New System.Drawing.Size(51, 18)
        Me.opt_YHAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_YHAll.TabIndex = 3
        Me.opt_YHAll.Text = "전체"
        '
        'opt_Hanbang
        '
        Me.opt_Hanbang.AutoSize = True
        '
        '
        '
        Me.opt_Hanbang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Hanbang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Hanbang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Hanbang.Location = New System.Drawing.Point(53, 2)
        Me.opt_Hanbang.Name = "opt_Hanbang"
        Me.opt_Hanbang.Size = New System.Drawing.Size(51, 18)
        Me.opt_Hanbang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Hanbang.TabIndex = 2
        Me.opt_Hanbang.Text = "한방"
        '
        'opt_Yang
        '
        Me.opt_Yang.AutoSize = True
        '
        '
        '
        Me.opt_Yang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Yang.Checked = True
        Me.opt_Yang.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Yang.CheckValue = "Y"
        Me.opt_Yang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yang.Location = New System.Drawing.Point(3, 2)
        Me.opt_Yang.Name = "opt_Yang"
        Me.opt_Yang.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yang.TabIndex = 1
        Me.opt_Yang.Text = "양방"
        '
        'com_saup
        '
        Me.com_saup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_saup.FormattingEnabled = True
        Me.com_saup.ItemHeight = 15
        Me.com_saup.Location = New System.Drawing.Point(92, 4)
        Me.com_saup.Name = "com_saup"
        Me.com_saup.Size = New System.Drawing.Size(121, 21)
        Me.com_saup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_saup.TabIndex = 0
        '
        'dt_pYmd
        '
        '
        '
        '
        Me.dt_pYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dt_pYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dt_pYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dt_pYmd.ButtonDropDown.Visible = True
        Me.dt_pYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Far
        Me.dt_pYmd.IsPopupCalendarOpen = False
        Me.dt_pYmd.Location = New System.Drawing.Point(986, 5)
        '
        '
        '
        Me.dt_pYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_pYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dt_pYmd.MonthCalendar.ClearButtonVisible = True
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dt_pYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_pYmd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        Me.dt_pYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dt_pYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_pYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dt_pYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_pYmd.MonthCalendar.TodayButtonVisible = True
        Me.dt_pYmd.Name = "dt_pYmd"
        Me.dt_pYmd.Size = New System.Drawing.Size(114, 21)
        Me.dt_pYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dt_pYmd.TabIndex = 11
        Me.dt_pYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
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
        Me.LabelX2.Location = New System.Drawing.Point(7, 6)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(64, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 7
        Me.LabelX2.Text = "사업자"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(475, 6)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(57, 19)
        Me.LabelX13.Symbol = ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 14
        Me.LabelX13.Text = "기간"
        '
        'lblYmd
        '
        Me.lblYmd.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYmd.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYmd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblYmd.Location = New System.Drawing.Point(911, 6)
        Me.lblYmd.Name = "lblYmd"
        Me.lblYmd.Size = New System.Drawing.Size(87, 19)
        Me.lblYmd.Symbol = ChrW(&HF0DA)
        Me.lblYmd.SymbolSize = 10.0!
        Me.lblYmd.TabIndex = 17
        Me.lblYmd.Text = "출력일자"
        '
        'pnlWeibgu
        '
        Me.pnlWeibgu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWeibgu.Controls.Add(Me.opt_All)
        Me.pnlWeibgu.Controls.Add(Me.opt_We)
        Me.pnlWeibgu.Controls.Add(Me.opt_Ib)
        Me.pnlWeibgu.Location = New System.Drawing.Point(92, 27)
        Me.pnlWeibgu.Name = "pnlWeibgu"
        Me.pnlWeibgu.Size = New System.Drawing.Size(156, 24)
        Me.pnlWeibgu.TabIndex = 20
        '
        'opt_All
        '
        Me.opt_All.AutoSize = True
        '
        '
        '
        Me.opt_All.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_All.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_All.Checked = True
        Me.opt_All.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_All.CheckValue = "Y"
        Me.opt_All.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_All.Location = New System.Drawing.Point(103, 2)
        Me.opt_All.Name = "opt_All"
        Me.opt_All.Size = New System.Drawing.Size(51, 18)
        Me.opt_All.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_All.TabIndex = 6
        Me.opt_All.Text = "전체"
        '
        'opt_We
        '
        Me.opt_We.AutoSize = True
        '
        '
        '
        Me.opt_We.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_We.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_We.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_We.Location = New System.Drawing.Point(53, 2)
        Me.opt_We.Name = "opt_We"
        Me.opt_We.Size = New System.Drawing.Size(51, 18)
        Me.opt_We.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_We.TabIndex = 5
        Me.opt_We.Text = "외래"
        '
        'opt_Ib
        '
        Me.opt_Ib.AutoSize = True
        '
        '
        '
        Me.opt_Ib.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Ib.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Ib.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Ib.Location = New System.Drawing.Point(4, 2)
        Me.opt_Ib.Name = "opt_Ib"
        Me.opt_Ib.Size = New System.Drawing.Size(51, 18)
        Me.opt_Ib.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Ib.TabIndex = 4
        Me.opt_Ib.Text = "입원"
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
        Me.LabelX3.Location = New System.Drawing.Point(223, 6)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(87, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 8
        Me.LabelX3.Text = "양방/한방"
        '
        'lblWeibgu
        '
        Me.lblWeibgu.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblWeibgu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblWeibgu.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblWeibgu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblWeibgu.Location = New System.Drawing.Point(5, 29)
        Me.lblWeibgu.Name = "lblWeibgu"
        Me.lblWeibgu.Size = New System.Drawing.Size(87, 19)
        Me.lblWeibgu.Symbol = ChrW(&HF0DA)
        Me.lblWeibgu.SymbolSize = 10.0!
        Me.lblWeibgu.TabIndex = 8
        Me.lblWeibgu.Text = "입원/외래"
        '
        'dt_sYmd
        '
        Me.dt_sYmd.AutoAdvance = True
        Me.dt_sYmd.AutoSelectDate = True
        '
        '
        '
        Me.dt_sYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dt_sYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dt_sYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dt_sYmd.ButtonDropDown.Visible = True
        Me.dt_sYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Far
        Me.dt_sYmd.IsPopupCalendarOpen = False
        Me.dt_sYmd.Location = New System.Drawing.Point(550, 5)
        '
        '
        '
        Me.dt_sYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_sYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dt_sYmd.MonthCalendar.ClearButtonVisible = True
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dt_sYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_sYmd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        Me.dt_sYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dt_sYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_sYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dt_sYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_sYmd.MonthCalendar.TodayButtonVisible = True
        Me.dt_sYmd.Name = "dt_sYmd"
        Me.dt_sYmd.Size = New System.Drawing.Size(114, 21)
        Me.dt_sYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dt_sYmd.TabIndex = 7
        Me.dt_sYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'lblYuhyung
        '
        Me.lblYuhyung.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblYuhyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYuhyung.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYuhyung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblYuhyung.Location = New System.Drawing.Point(911, 30)
        Me.lblYuhyung.Name = "lblYuhyung"
        Me.lblYuhyung.Size = New System.Drawing.Size(64, 19)
        Me.lblYuhyung.Symbol = ChrW(&HF0DA)
        Me.lblYuhyung.SymbolSize = 10.0!
        Me.lblYuhyung.TabIndex = 7
        Me.lblYuhyung.Text = "유형"
        '
        'dt_eYmd
        '
        Me.dt_eYmd.AutoAdvance = True
        Me.dt_eYmd.AutoSelectDate = True
        '
        '
        '
        Me.dt_eYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dt_eYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dt_eYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dt_eYmd.ButtonDropDown.Visible = True
        Me.dt_eYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Far
        Me.dt_eYmd.IsPopupCalendarOpen = False
        Me.dt_eYmd.Location = New System.Drawing.Point(677, 5)
        '
        '
        '
        Me.dt_eYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_eYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dt_eYmd.MonthCalendar.ClearButtonVisible = True
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dt_eYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_eYmd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        Me.dt_eYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dt_eYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_eYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dt_eYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_eYmd.MonthCalendar.TodayButtonVisible = True
        Me.dt_eYmd.Name = "dt_eYmd"
        Me.dt_eYmd.Size = New System.Drawing.Size(114, 21)
        Me.dt_eYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dt_eYmd.TabIndex = 8
        Me.dt_eYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(610, 10)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(14, 16)
        Me.LabelX5.TabIndex = 41
        Me.LabelX5.Text = "-"
        '
        'Tab_sMenu
        '
        Me.Tab_sMenu.AutoSelectAttachedControl = False
        '
        '
        '
        Me.Tab_sMenu.BackgroundStyle.BorderBottomWidth = 10
        Me.Tab_sMenu.BackgroundStyle.BorderLeftWidth = 10
        Me.Tab_sMenu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Tab_sMenu.BackgroundStyle.BorderRightWidth = 10
        Me.Tab_sMenu.BackgroundStyle.BorderTopWidth = 10
        Me.Tab_sMenu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tab_sMenu.ContainerControlProcessDialogKey = True
        '
        '
        '
        Me.Tab_sMenu.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.Tab_sMenu.ControlBox.MenuBox.Name = ""
        Me.Tab_sMenu.ControlBox.Name = ""
        Me.Tab_sMenu.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Tab_sMenu.ControlBox.MenuBox, Me.Tab_sMenu.ControlBox.CloseBox})
        Me.Tab_sMenu.ControlBox.Visible = False
        Me.Tab_sMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.Tab_sMenu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Tab_sMenu.Location = New System.Drawing.Point(0, 90)
        Me.Tab_sMenu.Name = "Tab_sMenu"
        Me.Tab_sMenu.ReorderTabsEnabled = True
        Me.Tab_sMenu.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Tab_sMenu.SelectedTabIndex = 0
        Me.Tab_sMenu.Size = New System.Drawing.Size(49, 771)
        Me.Tab_sMenu.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.Tab_sMenu.TabCloseButtonHot = Nothing
        Me.Tab_sMenu.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Tab_sMenu.TabIndex = 55
        Me.Tab_sMenu.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_sChungGu, Me.btn_sJinryo, Me.btn_sSunap})
        Me.Tab_sMenu.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.Tab_sMenu.Visible = True
        '
        'btn_sChungGu
        '
        Me.btn_sChungGu.GlobalItem = False
        Me.btn_sChungGu.ImageAlignment = DevComponents.DotNetBar.ImageAlignment.MiddleLeft
        Me.btn_sChungGu.ImagePadding.Top = 15
        Me.btn_sChungGu.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.btn_sChungGu.Name = "btn_sChungGu"
        Me.btn_sChungGu.SelectedTabFont = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_sChungGu.Symbol = ChrW(&HF16C)
        Me.btn_sChungGu.SymbolSize = 15.0!
        Me.btn_sChungGu.Tag = "0"
        Me.btn_sChungGu.Text = "청구" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "내역" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "통계"
        Me.btn_sChungGu.TextAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        '
        'btn_sJinryo
        '
        Me.btn_sJinryo.GlobalItem = False
        Me.btn_sJinryo.ImageAlignment = DevComponents.DotNetBar.ImageAlignment.MiddleLeft
        Me.btn_sJinryo.Name = "btn_sJinryo"
        Me.btn_sJinryo.Symbol = ChrW(&HF007)
        Me.btn_sJinryo.SymbolSize = 15.0!
        Me.btn_sJinryo.Tag = "7"
        Me.btn_sJinryo.Text = "진료" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "내역" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "통계"
        Me.btn_sJinryo.TextAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        '
        'btn_sSunap
        '
        Me.btn_sSunap.GlobalItem = False
        Me.btn_sSunap.ImageAlignment = DevComponents.DotNetBar.ImageAlignment.MiddleLeft
        Me.btn_sSunap.ImagePadding.Top = 15
        Me.btn_sSunap.Name = "btn_sSunap"
        Me.btn_sSunap.Symbol = ChrW(&HF00B)
        Me.btn_sSunap.SymbolSize = 15.0!
        Me.btn_sSunap.Tag = "1"
        Me.btn_sSunap.Text = "수납" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "통계"
        Me.btn_sSunap.TextAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        '
        'pnl_List
        '
        Me.pnl_List.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_List.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_List.Controls.Add(Me.sPnl_sSunap)
        Me.pnl_List.Controls.Add(Me.sPnl_sJinryo)
        Me.pnl_List.Controls.Add(Me.sPnl_sChungGu)
        Me.pnl_List.Controls.Add(Me.Tab_Main)
        Me.pnl_List.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_List.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_List.Location = New System.Drawing.Point(49, 90)
        Me.pnl_List.Name = "pnl_List"
        Me.pnl_List.Size = New System.Drawing.Size(1215, 771)
        '
        '
        '
        Me.pnl_List.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_List.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_List.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_List.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_List.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_List.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_List.Style.GradientAngle = 90
        Me.pnl_List.TabIndex = 56
        Me.pnl_List.Text = "PanelEx2"
        '
        'sPnl_sSunap
        '
        Me.sPnl_sSunap.Controls.Add(Me.iPnl_sSunap)
        Me.sPnl_sSunap.Location = New System.Drawing.Point(0, 0)
        Me.sPnl_sSunap.Name = "sPnl_sSunap"
        Me.sPnl_sSunap.Size = New System.Drawing.Size(170, 780)
        Me.sPnl_sSunap.SlideOutButtonVisible = False
        Me.sPnl_sSunap.TabIndex = 2
        Me.sPnl_sSunap.Text = "SlidePanel1"
        Me.sPnl_sSunap.UsesBlockingAnimation = False
        '
        'iPnl_sSunap
        '
        '
        '
        '
        Me.iPnl_sSunap.BackgroundStyle.Class = "ItemPanel"
        Me.iPnl_sSunap.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iPnl_sSunap.ContainerControlProcessDialogKey = True
        Me.iPnl_sSunap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iPnl_sSunap.DragDropSupport = True
        Me.iPnl_sSunap.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.iPnl_sSunap.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.iPnl_sSunap.Location = New System.Drawing.Point(0, 0)
        Me.iPnl_sSunap.Name = "iPnl_sSunap"
        Me.iPnl_sSunap.Size = New System.Drawing.Size(170, 780)
        Me.iPnl_sSunap.TabIndex = 0
        Me.iPnl_sSunap.Text = "ItemPanel1"
        '
        'sPnl_sJinryo
        '
        Me.sPnl_sJinryo.Controls.Add(Me.JinryoItemPanel)
        Me.sPnl_sJinryo.Location = New System.Drawing.Point(0, 0)
        Me.sPnl_sJinryo.Name = "sPnl_sJinryo"
        Me.sPnl_sJinryo.Size = New System.Drawing.Size(170, 780)
        Me.sPnl_sJinryo.SlideOutButtonVisible = False
        Me.sPnl_sJinryo.TabIndex = 1
        Me.sPnl_sJinryo.Text = "SlidePanel1"
        Me.sPnl_sJinryo.UsesBlockingAnimation = False
        '
        'JinryoItemPanel
        '
        '
        '
        '
        Me.JinryoItemPanel.BackgroundStyle.Class = "ItemPanel"
        Me.JinryoItemPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.JinryoItemPanel.ContainerControlProcessDialogKey = True
        Me.JinryoItemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JinryoItemPanel.DragDropSupport = True
        Me.JinryoItemPanel.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.JinryoItemPanel.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.JinryoItemPanel.Location = New System.Drawing.Point(0, 0)
        Me.JinryoItemPanel.Name = "iPnl_sJinryo"
        Me.JinryoItemPanel.Size = New System.Drawing.Size(170, 780)
        Me.JinryoItemPanel.TabIndex = 0
        Me.JinryoItemPanel.Text = "ItemPanel1"
        '
        'sPnl_sChungGu
        '
        Me.sPnl_sChungGu.Controls.Add(Me.iPnl_sChungGu)
        Me.sPnl_sChungGu.Location = New System.Drawing.Point(0, 0)
        Me.sPnl_sChungGu.Name = "sPnl_sChungGu"
        Me.sPnl_sChungGu.Size = New System.Drawing.Size(170, 780)
        Me.sPnl_sChungGu.SlideOutButtonVisible = False
        Me.sPnl_sChungGu.TabIndex = 0
        Me.sPnl_sChungGu.Text = "SlidePanel1"
        Me.sPnl_sChungGu.UsesBlockingAnimation = False
        '
        'iPnl_sChungGu
        '
        '
        '
        '
        Me.iPnl_sChungGu.BackgroundStyle.Class = "ItemPanel"
        Me.iPnl_sChungGu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iPnl_sChungGu.ContainerControlProcessDialogKey = True
        Me.iPnl_sChungGu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iPnl_sChungGu.DragDropSupport = True
        Me.iPnl_sChungGu.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.iPnl_sChungGu.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.iPnl_sChungGu.Location = New System.Drawing.Point(0, 0)
        Me.iPnl_sChungGu.Name = "iPnl_sChungGu"
        Me.iPnl_sChungGu.Size = New System.Drawing.Size(170, 780)
        Me.iPnl_sChungGu.TabIndex = 0
        Me.iPnl_sChungGu.Text = "ItemPanel1"
        '
        'Tab_Main
        '
        '
        '
        '
        Me.Tab_Main.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.Tab_Main.ControlBox.CloseBox.Visible = True
        Me.Tab_Main.ControlBox.MenuBox.Name = ""
        Me.Tab_Main.ControlBox.Name = ""
        Me.Tab_Main.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Tab_Main.ControlBox.MenuBox, Me.Tab_Main.ControlBox.CloseBox})
        Me.Tab_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Main.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Main.Name = "Tab_Main"
        Me.Tab_Main.ReorderTabsEnabled = True
        Me.Tab_Main.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Tab_Main.SelectedTabIndex = -1
        Me.Tab_Main.Size = New System.Drawing.Size(1215, 771)
        Me.Tab_Main.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Tab_Main.TabIndex = 3
        Me.Tab_Main.Text = "SuperTabControl1"
        '
        'Pnl_Yuhyung
        '
        Me.Pnl_Yuhyung.CanvasColor = System.Drawing.SystemColors.Control
        Me.Pnl_Yuhyung.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung19)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung17)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung15)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung13)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung11)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung9)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung7)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung5)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung4)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung0)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung20)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung18)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung16)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung14)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung12)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung10)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung8)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung6)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung3)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung2)
        Me.Pnl_Yuhyung.Controls.Add(Me.opt_Yuhyung1)
        Me.Pnl_Yuhyung.DisabledBackColor = System.Drawing.Color.Empty
        Me.Pnl_Yuhyung.Location = New System.Drawing.Point(888, 82)
        Me.Pnl_Yuhyung.Name = "Pnl_Yuhyung"
        Me.Pnl_Yuhyung.Size = New System.Drawing.Size(214, 252)
        '
        '
        '
        Me.Pnl_Yuhyung.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Pnl_Yuhyung.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Pnl_Yuhyung.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Pnl_Yuhyung.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Pnl_Yuhyung.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Pnl_Yuhyung.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Pnl_Yuhyung.Style.GradientAngle = 90
        Me.Pnl_Yuhyung.TabIndex = 63
        Me.Pnl_Yuhyung.Visible = False
        '
        'opt_Yuhyung19
        '
        Me.opt_Yuhyung19.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung19.Enabled = False
        Me.opt_Yuhyung19.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung19.Location = New System.Drawing.Point(3, 224)
        Me.opt_Yuhyung19.Name = "opt_Yuhyung19"
        Me.opt_Yuhyung19.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung19.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung19.TabIndex = 20
        Me.opt_Yuhyung19.Text = "산재"
        '
        'opt_Yuhyung17
        '
        Me.opt_Yuhyung17.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung17.Enabled = False
        Me.opt_Yuhyung17.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung17.Location = New System.Drawing.Point(3, 204)
        Me.opt_Yuhyung17.Name = "opt_Yuhyung17"
        Me.opt_Yuhyung17.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung17.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung17.TabIndex = 20
        Me.opt_Yuhyung17.Text = "산재"
        '
        'opt_Yuhyung15
        '
        Me.opt_Yuhyung15.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung15.Enabled = False
        Me.opt_Yuhyung15.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung15.Location = New System.Drawing.Point(3, 182)
        Me.opt_Yuhyung15.Name = "opt_Yuhyung15"
        Me.opt_Yuhyung15.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung15.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung15.TabIndex = 20
        Me.opt_Yuhyung15.Text = "산재"
        '
        'opt_Yuhyung13
        '
        Me.opt_Yuhyung13.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung13.Enabled = False
        Me.opt_Yuhyung13.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung13.Location = New System.Drawing.Point(3, 160)
        Me.opt_Yuhyung13.Name = "opt_Yuhyung13"
        Me.opt_Yuhyung13.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung13.TabIndex = 20
        Me.opt_Yuhyung13.Text = "산재"
        '
        'opt_Yuhyung11
        '
        Me.opt_Yuhyung11.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung11.Enabled = False
        Me.opt_Yuhyung11.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung11.Location = New System.Drawing.Point(3, 138)
        Me.opt_Yuhyung11.Name = "opt_Yuhyung11"
        Me.opt_Yuhyung11.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung11.TabIndex = 20
        Me.opt_Yuhyung11.Text = "산재"
        '
        'opt_Yuhyung9
        '
        Me.opt_Yuhyung9.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung9.Enabled = False
        Me.opt_Yuhyung9.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung9.Location = New System.Drawing.Point(3, 116)
        Me.opt_Yuhyung9.Name = "opt_Yuhyung9"
        Me.opt_Yuhyung9.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung9.TabIndex = 20
        Me.opt_Yuhyung9.Text = "산재"
        '
        'opt_Yuhyung7
        '
        Me.opt_Yuhyung7.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung7.Enabled = False
        Me.opt_Yuhyung7.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung7.Location = New System.Drawing.Point(3, 94)
        Me.opt_Yuhyung7.Name = "opt_Yuhyung7"
        Me.opt_Yuhyung7.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung7.TabIndex = 20
        Me.opt_Yuhyung7.Text = "산재"
        '
        'opt_Yuhyung5
        '
        Me.opt_Yuhyung5.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung5.Enabled = False
        Me.opt_Yuhyung5.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung5.Location = New System.Drawing.Point(3, 72)
        Me.opt_Yuhyung5.Name = "opt_Yuhyung5"
        Me.opt_Yuhyung5.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung5.TabIndex = 20
        Me.opt_Yuhyung5.Text = "산재"
        '
        'opt_Yuhyung4
        '
        Me.opt_Yuhyung4.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung4.Enabled = False
        Me.opt_Yuhyung4.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung4.Location = New System.Drawing.Point(105, 51)
        Me.opt_Yuhyung4.Name = "opt_Yuhyung4"
        Me.opt_Yuhyung4.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung4.TabIndex = 23
        Me.opt_Yuhyung4.Text = "자보"
        '
        'opt_Yuhyung0
        '
        Me.opt_Yuhyung0.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung0.Checked = True
        Me.opt_Yuhyung0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Yuhyung0.CheckValue = "Y"
        Me.opt_Yuhyung0.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung0.Location = New System.Drawing.Point(3, 5)
        Me.opt_Yuhyung0.Name = "opt_Yuhyung0"
        Me.opt_Yuhyung0.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung0.TabIndex = 22
        Me.opt_Yuhyung0.Text = "전체"
        '
        'opt_Yuhyung20
        '
        Me.opt_Yuhyung20.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung20.Enabled = False
        Me.opt_Yuhyung20.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung20.Location = New System.Drawing.Point(105, 226)
        Me.opt_Yuhyung20.Name = "opt_Yuhyung20"
        Me.opt_Yuhyung20.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung20.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung20.TabIndex = 21
        Me.opt_Yuhyung20.Text = "100%"
        '
        'opt_Yuhyung18
        '
        Me.opt_Yuhyung18.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung18.Enabled = False
        Me.opt_Yuhyung18.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung18.Location = New System.Drawing.Point(105, 206)
        Me.opt_Yuhyung18.Name = "opt_Yuhyung18"
        Me.opt_Yuhyung18.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung18.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung18.TabIndex = 21
        Me.opt_Yuhyung18.Text = "100%"
        '
        'opt_Yuhyung16
        '
        Me.opt_Yuhyung16.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung16.Enabled = False
        Me.opt_Yuhyung16.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung16.Location = New System.Drawing.Point(105, 184)
        Me.opt_Yuhyung16.Name = "opt_Yuhyung16"
        Me.opt_Yuhyung16.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung16.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung16.TabIndex = 21
        Me.opt_Yuhyung16.Text = "100%"
        '
        'opt_Yuhyung14
        '
        Me.opt_Yuhyung14.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung14.Enabled = False
        Me.opt_Yuhyung14.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung14.Location = New System.Drawing.Point(105, 162)
        Me.opt_Yuhyung14.Name = "opt_Yuhyung14"
        Me.opt_Yuhyung14.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung14.TabIndex = 21
        Me.opt_Yuhyung14.Text = "100%"
        '
        'opt_Yuhyung12
        '
        Me.opt_Yuhyung12.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung12.Enabled = False
        Me.opt_Yuhyung12.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung12.Location = New System.Drawing.Point(105, 140)
        Me.opt_Yuhyung12.Name = "opt_Yuhyung12"
        Me.opt_Yuhyung12.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung12.TabIndex = 21
        Me.opt_Yuhyung12.Text = "100%"
        '
        'opt_Yuhyung10
        '
        Me.opt_Yuhyung10.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung10.Enabled = False
        Me.opt_Yuhyung10.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung10.Location = New System.Drawing.Point(105, 118)
        Me.opt_Yuhyung10.Name = "opt_Yuhyung10"
        Me.opt_Yuhyung10.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung10.TabIndex = 21
        Me.opt_Yuhyung10.Text = "100%"
        '
        'opt_Yuhyung8
        '
        Me.opt_Yuhyung8.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung8.Enabled = False
        Me.opt_Yuhyung8.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung8.Location = New System.Drawing.Point(105, 96)
        Me.opt_Yuhyung8.Name = "opt_Yuhyung8"
        Me.opt_Yuhyung8.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung8.TabIndex = 21
        Me.opt_Yuhyung8.Text = "100%"
        '
        'opt_Yuhyung6
        '
        Me.opt_Yuhyung6.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung6.Enabled = False
        Me.opt_Yuhyung6.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung6.Location = New System.Drawing.Point(105, 74)
        Me.opt_Yuhyung6.Name = "opt_Yuhyung6"
        Me.opt_Yuhyung6.Size = New System.Drawing.Size(59, 16)
        Me.opt_Yuhyung6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung6.TabIndex = 21
        Me.opt_Yuhyung6.Text = "100%"
        '
        'opt_Yuhyung3
        '
        Me.opt_Yuhyung3.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung3.Enabled = False
        Me.opt_Yuhyung3.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung3.Location = New System.Drawing.Point(3, 51)
        Me.opt_Yuhyung3.Name = "opt_Yuhyung3"
        Me.opt_Yuhyung3.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung3.TabIndex = 19
        Me.opt_Yuhyung3.Text = "일반"
        '
        'opt_Yuhyung2
        '
        Me.opt_Yuhyung2.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung2.Enabled = False
        Me.opt_Yuhyung2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung2.Location = New System.Drawing.Point(105, 29)
        Me.opt_Yuhyung2.Name = "opt_Yuhyung2"
        Me.opt_Yuhyung2.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung2.TabIndex = 18
        Me.opt_Yuhyung2.Text = "의급"
        '
        'opt_Yuhyung1
        '
        Me.opt_Yuhyung1.AutoSize = True
        '
        '
        '
        Me.opt_Yuhyung1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Yuhyung1.Enabled = False
        Me.opt_Yuhyung1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Yuhyung1.Location = New System.Drawing.Point(3, 29)
        Me.opt_Yuhyung1.Name = "opt_Yuhyung1"
        Me.opt_Yuhyung1.Size = New System.Drawing.Size(51, 18)
        Me.opt_Yuhyung1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Yuhyung1.TabIndex = 17
        Me.opt_Yuhyung1.Text = "보험"
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.Bar1.IsMaximized = False
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_mSearch, Me.btn_mPrint, Me.btn_mExcel, Me.btn_mExit})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1264, 34)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 73
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'btn_mSearch
        '
        Me.btn_mSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mSearch.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_mSearch.Name = "btn_mSearch"
        Me.btn_mSearch.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.btn_mSearch.Symbol = ChrW(&HF002)
        Me.btn_mSearch.Text = "조회(F3)"
        '
        'btn_mPrint
        '
        Me.btn_mPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mPrint.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_mPrint.Name = "btn_mPrint"
        Me.btn_mPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_mPDF})
        Me.btn_mPrint.Symbol = ChrW(&HF02F)
        Me.btn_mPrint.Text = "출력(&P)"
        '
        'btn_mPDF
        '
        Me.btn_mPDF.Name = "btn_mPDF"
        Me.btn_mPDF.Text = "PDF출력"
        '
        'btn_mExcel
        '
        Me.btn_mExcel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mExcel.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_mExcel.Name = "btn_mExcel"
        Me.btn_mExcel.Symbol = ChrW(&HF00B)
        Me.btn_mExcel.Text = "Excel(&E)"
        '
        'btn_mExit
        '
        Me.btn_mExit.BeginGroup = True
        Me.btn_mExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mExit.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_mExit.Name = "btn_mExit"
        Me.btn_mExit.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn화면저장, Me.btn화면초기화})
        Me.btn_mExit.Symbol = ChrW(&HF011)
        Me.btn_mExit.SymbolColor = System.Drawing.Color.Red
        Me.btn_mExit.Text = "종료(&X)"
        '
        'btn화면저장
        '
        Me.btn화면저장.Name = "btn화면저장"
        Me.btn화면저장.Text = "화면저장"
        '
        'btn화면초기화
        '
        Me.btn화면초기화.Name = "btn화면초기화"
        Me.btn화면초기화.Text = "화면초기화"
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerColorTint = System.Drawing.Color.DarkSlateGray
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Blue
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(198, Byte), Integer)))
        '
        'frmStatMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 861)
        Me.Controls.Add(Me.Pnl_Yuhyung)
        Me.Controls.Add(Me.pnl_List)
        Me.Controls.Add(Me.Tab_sMenu)
        Me.Controls.Add(Me.pnl_Top)
        Me.Controls.Add(Me.Bar1)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStatMain"
        Me.Text = "통계업무"
        Me.pnl_Top.ResumeLayout(False)
        Me.pnl_Top.PerformLayout()
        Me.pnlChart.ResumeLayout(False)
        Me.pnlChart.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dt_pYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWeibgu.ResumeLayout(False)
        Me.pnlWeibgu.PerformLayout()
        CType(Me.dt_sYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt_eYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tab_sMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_List.ResumeLayout(False)
        Me.sPnl_sSunap.ResumeLayout(False)
        Me.sPnl_sJinryo.ResumeLayout(False)
        Me.sPnl_sChungGu.ResumeLayout(False)
        CType(Me.Tab_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Yuhyung.ResumeLayout(False)
        Me.Pnl_Yuhyung.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
