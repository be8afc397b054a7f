Namespace lanraLio
Partial Class frmTongSK
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ko-KR", False)
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlBar = New System.Windows.Forms.Panel()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TongGraph1 = New cspControls.TongGraph()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDel = New DevComponents.DotNetBar.ButtonItem()
        Me.chk_List = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.chkAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_sSkcode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_mSkcode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pnlCode2 = New System.Windows.Forms.Panel()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txt_Input = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chk_All = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.picJinryo = New System.Windows.Forms.Panel()
        Me.opt_Chung = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Jinryo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.chkStartDate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.pnlCode2.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picJinryo.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBar
        '
        Me.pnlBar.BackColor = System.Drawing.Color.White
        Me.pnlBar.Controls.Add(Me.cBar)
        Me.pnlBar.Controls.Add(Me.lblInfo)
        Me.pnlBar.Location = New System.Drawing.Point(2, 190)
        Me.pnlBar.Name = "pnlBar"
        Me.pnlBar.Size = New System.Drawing.Size(1177, 126)
        Me.pnlBar.TabIndex = 118
        Me.pnlBar.Visible = False
        '
        'cBar
        '
        Me.cBar.BackColor = System.Drawing.Color.White
        Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar.Location = New System.Drawing.Point(136, 9)
        Me.cBar.Name = "cBar"
        Me.cBar.ProgressColor = System.Drawing.Color.SeaGreen
        Me.cBar.ProgressTextVisible = True
        Me.cBar.Size = New System.Drawing.Size(165, 108)
        Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cBar.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblInfo.Location = New System.Drawing.Point(325, 57)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(59, 16)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "LabelX14"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprList.Location = New System.Drawing.Point(0, 0)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1199, 495)
        Me.sprList.TabIndex = 117
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 13
        Me.sprList_Sheet1.Cells.Get(0, 4).ParseFormatInfo = CType(CType(CultureInfo1.NumberFormat.Clone(), System.Globalization.NumberFormatInfo), System.IFormatProvider)
        CType(Me.sprList_Sheet1.Cells.Get(0, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        CType(Me.sprList_Sheet1.Cells.Get(0, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberGroupSizes = New Integer(0) {}
        Me.sprList_Sheet1.Cells.Get(0, 4).ParseFormatString = "n"
        Me.sprList_Sheet1.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Cells.Get(1, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(78, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(78, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(79, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(79, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(80, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(80, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(81, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(81, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(82, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(82, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(83, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(83, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(84, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(84, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(85, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(85, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(86, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(86, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(87, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(87, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(88, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(88, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(89, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(89, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(90, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(90, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(91, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(91, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(92, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(92, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(93, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(93, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(94, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(94, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(95, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(95, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(96, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(96, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(97, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(97, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(98, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(98, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(99, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(99, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(100, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(100, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(101, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(101, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(102, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(102, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(103, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(103, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(104, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(104, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(105, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(105, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(106, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(106, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(107, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(107, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(108, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(108, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(109, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(109, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(110, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(110, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(111, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(111, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(112, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(112, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(113, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(113, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(114, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(114, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(115, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(115, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(116, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(116, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(117, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(117, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(118, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(118, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(119, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(119, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(120, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(120, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(121, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(121, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(122, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(122, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(123, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(123, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(124, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(124, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(125, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(125, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(126, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(126, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(127, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(127, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(128, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(128, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(129, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(129, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(130, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(130, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(131, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(131, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(132, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(132, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(133, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(133, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(134, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(134, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(135, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(135, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(136, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(136, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(137, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(137, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(138, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(138, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(139, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(139, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(140, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(140, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(141, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(141, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(142, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(142, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(143, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(143, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(144, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(144, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(145, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(145, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(146, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(146, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(147, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(147, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(148, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(148, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(149, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(149, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(150, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(150, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(151, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(151, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(152, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(152, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(153, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(153, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(154, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(154, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(155, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(155, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(156, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(156, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(157, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(157, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(158, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(158, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(159, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(159, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(160, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(160, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(161, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(161, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(162, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(162, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(163, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(163, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(164, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(164, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(165, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(165, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(166, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(166, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(167, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(167, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(168, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(168, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(169, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(169, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(170, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(170, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(171, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(171, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(172, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(172, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(173, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(173, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(174, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(174, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(175, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(175, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(176, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(176, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(177, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(177, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(178, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(178, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(179, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(179, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(180, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(180, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(181, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(181, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(182, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(182, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(183, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(183, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(184, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(184, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(185, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(185, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(186, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(186, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(187, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(187, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(188, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(188, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(189, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(189, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(190, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(190, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(191, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(191, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(192, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(192, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(193, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(193, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(194, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(194, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(195, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(195, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(196, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(196, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(197, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(197, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(198, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(198, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(199, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(199, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(200, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(200, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(201, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(201, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(202, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(202, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(203, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(203, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(204, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(204, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(205, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(205, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(206, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(206, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(207, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(207, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(208, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(208, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(209, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(209, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(210, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(210, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(211, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(211, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(212, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(212, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(213, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(213, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(214, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(214, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(215, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(215, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(216, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(216, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(217, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(217, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(218, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(218, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(219, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(219, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(220, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(220, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(221, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(221, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(222, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(222, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(223, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(223, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(224, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(224, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(225, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(225, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(226, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(226, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(227, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(227, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(228, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(228, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(229, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(229, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(230, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(230, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(231, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(231, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(232, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(232, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(233, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(233, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(234, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(234, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(235, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(235, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(236, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(236, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(237, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(237, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(238, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(238, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(239, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(239, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(240, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(240, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(241, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(241, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(242, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(242, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(243, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(243, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(244, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(244, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(245, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(245, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(246, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(246, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(247, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(247, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(248, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(248, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(249, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(249, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(250, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(250, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(251, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(251, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(252, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(252, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(253, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(253, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(254, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(254, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(255, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(255, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(256, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(256, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(257, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(257, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(258, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(258, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(259, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(259, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(260, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(260, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(261, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(261, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(262, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(262, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(263, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(263, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(264, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(264, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(265, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(265, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(266, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(266, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(267, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(267, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(268, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(268, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(269, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(269, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(270, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(270, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(271, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(271, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(272, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(272, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(273, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(273, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(274, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(274, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(275, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(275, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(276, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(276, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(277, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(277, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(278, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(278, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(279, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(279, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(280, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(280, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(281, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(281, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(282, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(282, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(283, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(283, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(284, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(284, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(285, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(285, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(286, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(286, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(287, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(287, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(288, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(288, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(289, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(289, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(290, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(290, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(291, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(291, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(292, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(292, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(293, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(293, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(294, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(294, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(295, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(295, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(296, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(296, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(297, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(297, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(298, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(298, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(299, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(299, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(300, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(300, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(301, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(301, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(302, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(302, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(303, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(303, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(304, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(304, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(305, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(305, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(306, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(306, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(307, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(307, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(308, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(308, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(309, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(309, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(310, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(310, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(311, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(311, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(312, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(312, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(313, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(313, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(314, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(314, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(315, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(315, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(316, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(316, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(317, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(317, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(318, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(318, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(319, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(319, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(320, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(320, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(321, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(321, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(322, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(322, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(323, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(323, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(324, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(324, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(325, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(325, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(326, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(326, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(327, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(327, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(328, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(328, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(329, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(329, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(330, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(330, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(331, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(331, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(332, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(332, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(333, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(333, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(334, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(334, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(335, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(335, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(336, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(336, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(337, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(337, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(338, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(338, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(339, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(339, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(340, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(340, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(341, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(341, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(342, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(342, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(343, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(343, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(344, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(344, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(345, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(345, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(346, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(346, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(347, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(347, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(348, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(348, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(349, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(349, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(350, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(350, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(351, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(351, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(352, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(352, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(353, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(353, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(354, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(354, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(355, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(355, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(356, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(356, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(357, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(357, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(358, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(358, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(359, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(359, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(360, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(360, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(361, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(361, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(362, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(362, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(363, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(363, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(364, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(364, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(365, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(365, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(366, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(366, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(367, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(367, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(368, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(368, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(369, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(369, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(370, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(370, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(371, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(371, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(372, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(372, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(373, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(373, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(374, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(374, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(375, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(375, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(376, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(376, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(377, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(377, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(378, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(378, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(379, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(379, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(380, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(380, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(381, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(381, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(382, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(382, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(383, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(383, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(384, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(384, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(385, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(385, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(386, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(386, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(387, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(387, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(388, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(388, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(389, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(389, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(390, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(390, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(391, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(391, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(392, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(392, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(393, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(393, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(394, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(394, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(395, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(395, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(396, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(396, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(397, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(397, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(398, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(398, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(399, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(399, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(400, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(400, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(401, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(401, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(402, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(402, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(403, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(403, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(404, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(404, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(405, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(405, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(406, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(406, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(407, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(407, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(408, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(408, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(409, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(409, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(410, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(410, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(411, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(411, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(412, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(412, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(413, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(413, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(414, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(414, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(415, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(415, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(416, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(416, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(417, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(417, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(418, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(418, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(419, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(419, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(420, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(420, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(421, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(421, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(422, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(422, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(423, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(423, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(424, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(424, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(425, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(425, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(426, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(426, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(427, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(427, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(428, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(428, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(429, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(429, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(430, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(430, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(431, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(431, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(432, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(432, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(433, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(433, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(434, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(434, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(435, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(435, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(436, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(436, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(437, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(437, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(438, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(438, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(439, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(439, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(440, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(440, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(441, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(441, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(442, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(442, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(443, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(443, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(444, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(444, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(445, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(445, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(446, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(446, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(447, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(447, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(448, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(448, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(449, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(449, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(450, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(450, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(451, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(451, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(452, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(452, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(453, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(453, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(454, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(454, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(455, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(455, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(456, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(456, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(457, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(457, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(458, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(458, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(459, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(459, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(460, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(460, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(461, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(461, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(462, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(462, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(463, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(463, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(464, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(464, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(465, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(465, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(466, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(466, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(467, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(467, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(468, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(468, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(469, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(469, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(470, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(470, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(471, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(471, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(472, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(472, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(473, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(473, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(474, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(474, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(475, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(475, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(476, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(476, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(477, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(477, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(478, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(478, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(479, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(479, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(480, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(480, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(481, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(481, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(482, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(482, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(483, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(483, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(484, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(484, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(485, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(485, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(486, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(486, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(487, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(487, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(488, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(488, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(489, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(489, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(490, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(490, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(491, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(491, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(492, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(492, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(493, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(493, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(494, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(494, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(495, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(495, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(496, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(496, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(497, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(497, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(498, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(498, 12).Value = ""
        Me.sprList_Sheet1.Cells.Get(499, 11).Value = ""
        Me.sprList_Sheet1.Cells.Get(499, 12).Value = ""
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "상병코드"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "상병명칭"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "과목"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "건수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "성명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "성"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "생년월일"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "전화번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "주소"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "병실"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "개시일자"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(0).Label = "상병코드"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "상병코드"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 67.0!
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(1).Label = "상병명칭"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "상병명칭"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 298.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(2).Label = "과목"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "과목"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 109.0!
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(3).Label = "건수"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "건수"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 71.0!
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 89.0!
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Label = "성명"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "성명"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 84.0!
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "성"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "성"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 26.0!
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Label = "생년월일"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "생년월일"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 81.0!
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(9).Label = "전화번호"
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Tag = "전화번호"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 112.0!
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType8
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(10).Label = "주소"
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Tag = "주소"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 188.0!
        Me.sprList_Sheet1.Columns.Get(11).CellType = TextCellType9
        Me.sprList_Sheet1.Columns.Get(11).Label = "병실"
        Me.sprList_Sheet1.Columns.Get(11).Locked = True
        Me.sprList_Sheet1.Columns.Get(11).Tag = "병실"
        Me.sprList_Sheet1.Columns.Get(11).Width = 78.0!
        Me.sprList_Sheet1.Columns.Get(12).CellType = TextCellType10
        Me.sprList_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(12).Label = "개시일자"
        Me.sprList_Sheet1.Columns.Get(12).Locked = True
        Me.sprList_Sheet1.Columns.Get(12).Tag = "개시일자"
        Me.sprList_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(12).Width = 84.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ExpandablePanel1.Controls.Add(Me.chkStartDate)
        Me.ExpandablePanel1.Controls.Add(Me.TongGraph1)
        Me.ExpandablePanel1.Controls.Add(Me.MenuBar)
        Me.ExpandablePanel1.Controls.Add(Me.chk_List)
        Me.ExpandablePanel1.Controls.Add(Me.Panel6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX1)
        Me.ExpandablePanel1.Controls.Add(Me.com_Jinchal)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode2)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX3)
        Me.ExpandablePanel1.Controls.Add(Me.picJinryo)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX6)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 215)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 119
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "세부검색조건"
        '
        'TongGraph1
        '
        Me.TongGraph1.BackColor = System.Drawing.Color.Transparent
        Me.TongGraph1.Location = New System.Drawing.Point(12, 157)
        Me.TongGraph1.Name = "TongGraph1"
        Me.TongGraph1.SharedChkChecked = False
        Me.TongGraph1.SharedCmbGubun = ""
        Me.TongGraph1.SharedCmbGubunVisible = True
        Me.TongGraph1.SharedCmbOptionTxt = ""
        Me.TongGraph1.SharedCmbOptionVisible = True
        Me.TongGraph1.SharedCmbTxt = ""
        Me.TongGraph1.SharedCmkTxt = ""
        Me.TongGraph1.SharedCmkVisible = True
        Me.TongGraph1.SharedTxt = ""
        Me.TongGraph1.Size = New System.Drawing.Size(384, 56)
        Me.TongGraph1.TabIndex = 124
        '
        'MenuBar
        '
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.MenuBar.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDelete})
        Me.MenuBar.Location = New System.Drawing.Point(1053, 32)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(126, 25)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.MenuBar.TabIndex = 123
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        '
        'mnuDelete
        '
        Me.mnuDelete.AutoExpandOnClick = True
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDel})
        Me.mnuDelete.Text = "삭제"
        '
        'mnuDel
        '
        Me.mnuDel.Name = "mnuDel"
        Me.mnuDel.Text = "삭제"
        '
        'chk_List
        '
        Me.chk_List.BackColor = System.Drawing.Color.Transparent
        Me.chk_List.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_List.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_List.Location = New System.Drawing.Point(603, 33)
        Me.chk_List.Name = "chk_List"
        Me.chk_List.Size = New System.Drawing.Size(91, 19)
        Me.chk_List.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.chk_List.TabIndex = 38
        Me.chk_List.Text = "리스트보기"
        Me.chk_List.TextColor = System.Drawing.Color.Navy
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.chkAll)
        Me.Panel6.Controls.Add(Me.opt_sSkcode)
        Me.Panel6.Controls.Add(Me.opt_mSkcode)
        Me.Panel6.Location = New System.Drawing.Point(293, 53)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(110, 77)
        Me.Panel6.TabIndex = 24
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chkAll.Checked = True
        Me.chkAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAll.CheckValue = "Y"
        Me.chkAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAll.Location = New System.Drawing.Point(4, 6)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(51, 18)
        Me.chkAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.chkAll.TabIndex = 12
        Me.chkAll.Text = "전체"
        '
        'opt_sSkcode
        '
        Me.opt_sSkcode.AutoSize = True
        Me.opt_sSkcode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_sSkcode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_sSkcode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_sSkcode.Location = New System.Drawing.Point(4, 54)
        Me.opt_sSkcode.Name = "opt_sSkcode"
        Me.opt_sSkcode.Size = New System.Drawing.Size(64, 18)
        Me.opt_sSkcode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.opt_sSkcode.TabIndex = 11
        Me.opt_sSkcode.Text = "부상병"
        '
        'opt_mSkcode
        '
        Me.opt_mSkcode.AutoSize = True
        Me.opt_mSkcode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_mSkcode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_mSkcode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_mSkcode.Location = New System.Drawing.Point(4, 31)
        Me.opt_mSkcode.Name = "opt_mSkcode"
        Me.opt_mSkcode.Size = New System.Drawing.Size(64, 18)
        Me.opt_mSkcode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.opt_mSkcode.TabIndex = 10
        Me.opt_mSkcode.Text = "주상병"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(12, 33)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(64, 19)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "진료실"
        '
        'com_Jinchal
        '
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.com_Jinchal.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 17
        Me.com_Jinchal.Location = New System.Drawing.Point(99, 29)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(178, 23)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.com_Jinchal.TabIndex = 7
        '
        'pnlCode2
        '
        Me.pnlCode2.BackColor = System.Drawing.Color.Transparent
        Me.pnlCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCode2.Controls.Add(Me.sprCode)
        Me.pnlCode2.Controls.Add(Me.txt_Input)
        Me.pnlCode2.Controls.Add(Me.chk_All)
        Me.pnlCode2.Location = New System.Drawing.Point(405, 32)
        Me.pnlCode2.Name = "pnlCode2"
        Me.pnlCode2.Size = New System.Drawing.Size(192, 172)
        Me.pnlCode2.TabIndex = 26
        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0, "
        Me.sprCode.Enabled = False
        Me.sprCode.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCode.Location = New System.Drawing.Point(3, 52)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(183, 115)
        Me.sprCode.TabIndex = 17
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
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "명칭"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "목"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType11
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(0).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Width = 77.0!
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "명칭"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).Width = 131.0!
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Label = "항"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 39.0!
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
        Me.sprCode_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCode_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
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
        'txt_Input
        '
        '
        '
        '
        Me.txt_Input.Border.Class = "TextBoxBorder"
        Me.txt_Input.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Input.ButtonCustom.Symbol = ""
        Me.txt_Input.ButtonCustom.Visible = True
        Me.txt_Input.Enabled = False
        Me.txt_Input.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txt_Input.Location = New System.Drawing.Point(3, 27)
        Me.txt_Input.Name = "txt_Input"
        Me.txt_Input.PreventEnterBeep = True
        Me.txt_Input.Size = New System.Drawing.Size(183, 21)
        Me.txt_Input.TabIndex = 14
        '
        'chk_All
        '
        Me.chk_All.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_All.Checked = True
        Me.chk_All.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_All.CheckValue = "Y"
        Me.chk_All.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_All.Location = New System.Drawing.Point(7, 3)
        Me.chk_All.Name = "chk_All"
        Me.chk_All.Size = New System.Drawing.Size(122, 19)
        Me.chk_All.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.chk_All.TabIndex = 12
        Me.chk_All.Text = "전체"
        Me.chk_All.TextColor = System.Drawing.Color.Navy
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(12, 58)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(87, 19)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 9
        Me.LabelX3.Text = "자료구분"
        '
        'picJinryo
        '
        Me.picJinryo.BackColor = System.Drawing.Color.Transparent
        Me.picJinryo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picJinryo.Controls.Add(Me.opt_Chung)
        Me.picJinryo.Controls.Add(Me.opt_Jinryo)
        Me.picJinryo.Location = New System.Drawing.Point(99, 53)
        Me.picJinryo.Name = "picJinryo"
        Me.picJinryo.Size = New System.Drawing.Size(177, 24)
        Me.picJinryo.TabIndex = 19
        '
        'opt_Chung
        '
        Me.opt_Chung.AutoSize = True
        Me.opt_Chung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Chung.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Chung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Chung.Location = New System.Drawing.Point(86, 3)
        Me.opt_Chung.Name = "opt_Chung"
        Me.opt_Chung.Size = New System.Drawing.Size(76, 18)
        Me.opt_Chung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.opt_Chung.TabIndex = 11
        Me.opt_Chung.Text = "청구자료"
        '
        'opt_Jinryo
        '
        Me.opt_Jinryo.AutoSize = True
        Me.opt_Jinryo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Jinryo.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Jinryo.Checked = True
        Me.opt_Jinryo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Jinryo.CheckValue = "Y"
        Me.opt_Jinryo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Jinryo.Location = New System.Drawing.Point(5, 3)
        Me.opt_Jinryo.Name = "opt_Jinryo"
        Me.opt_Jinryo.Size = New System.Drawing.Size(76, 18)
        Me.opt_Jinryo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.opt_Jinryo.TabIndex = 10
        Me.opt_Jinryo.Text = "진료자료"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(293, 34)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(87, 19)
        Me.LabelX6.Symbol = ""
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 12
        Me.LabelX6.Text = "자료구분"
        '
        'SuperTabControl1
        '
        '
        '
        '
        '
        '
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControl1.Location = New System.Drawing.Point(0, 215)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 1
        Me.SuperTabControl1.Size = New System.Drawing.Size(1199, 523)
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SuperTabControl1.TabIndex = 127
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1})
        Me.SuperTabControl1.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.pnlBar)
        Me.SuperTabControlPanel1.Controls.Add(Me.sprList)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1199, 495)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "리스트"
        '
        'chkStartDate
        '
        Me.chkStartDate.BackColor = System.Drawing.Color.Transparent
        Me.chkStartDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkStartDate.Enabled = False
        Me.chkStartDate.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkStartDate.Location = New System.Drawing.Point(700, 34)
        Me.chkStartDate.Name = "chkStartDate"
        Me.chkStartDate.Size = New System.Drawing.Size(104, 19)
        Me.chkStartDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.chkStartDate.TabIndex = 125
        Me.chkStartDate.Text = "개시일자보기"
        Me.chkStartDate.TextColor = System.Drawing.Color.Navy
        '
        'frmTongSK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Name = "frmTongSK"
        Me.Text = "frmTongSK"
        Me.pnlBar.ResumeLayout(False)
        Me.pnlBar.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlCode2.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picJinryo.ResumeLayout(False)
        Me.picJinryo.PerformLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
