Namespace lanraLio
Partial Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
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
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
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
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDel = New DevComponents.DotNetBar.ButtonItem()
        Me.pnlBar = New System.Windows.Forms.Panel()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.chkJy = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grp진료위탁 = New System.Windows.Forms.GroupBox()
        Me.optTrustAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optTrustNot = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optTrustOnly = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpSCode = New System.Windows.Forms.GroupBox()
        Me.chkLAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkLAdd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkLMinus = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TongGraph1 = New cspControls.TongGraph()
        Me.pnlYulAek = New System.Windows.Forms.Panel()
        Me.optAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optAek = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optYul = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAddGasan = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        Me.txt_Chasu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.picJinryo = New System.Windows.Forms.Panel()
        Me.opt_Edi = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Disk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Paper = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkList = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pnlCsa = New System.Windows.Forms.Panel()
        Me.optHMCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optPCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optHCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.optCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optHang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlCode2 = New System.Windows.Forms.Panel()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cmbHyang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtInput = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkH = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        Me.grp진료위탁.SuspendLayout()
        Me.grpSCode.SuspendLayout()
        Me.pnlYulAek.SuspendLayout()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCode1_Y.SuspendLayout()
        Me.pnlCode1_H.SuspendLayout()
        Me.picJinryo.SuspendLayout()
        Me.pnlCsa.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlCode2.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'MenuBar
        Me.MenuBar.AntiAlias = True
        Me.MenuBar.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.MenuBar.IsMaximized = False
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDelete})
        Me.MenuBar.Location = New System.Drawing.Point(569, 482)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(126, 25)
        Me.MenuBar.Stretch = True
        Me.MenuBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MenuBar.TabIndex = 119
        Me.MenuBar.TabStop = False
        Me.MenuBar.Text = "ContextMenuBar1"
        'mnuDelete
        Me.mnuDelete.AutoExpandOnClick = True
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDel})
        Me.mnuDelete.Text = "삭제"
        'mnuDel
        Me.mnuDel.Name = "mnuDel"
        Me.mnuDel.Text = "삭제"
        'pnlBar
        Me.pnlBar.BackColor = System.Drawing.Color.White
        Me.pnlBar.Controls.Add(Me.cBar)
        Me.pnlBar.Controls.Add(Me.lblInfo)
        Me.pnlBar.Location = New System.Drawing.Point(4, 396)
        Me.pnlBar.Name = "pnlBar"
        Me.pnlBar.Size = New System.Drawing.Size(1165, 126)
        Me.pnlBar.TabIndex = 118
        Me.pnlBar.Visible = False
        'cBar
        Me.cBar.BackColor = System.Drawing.Color.White
        Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar.Location = New System.Drawing.Point(136, 9)
        Me.cBar.Name = "cBar"
        Me.cBar.ProgressColor = System.Drawing.Color.SeaGreen
        Me.cBar.ProgressTextVisible = True
        Me.cBar.Size = New System.Drawing.Size(165, 108)
        Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cBar.TabIndex = 2
        'lblInfo
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblInfo.Location = New System.Drawing.Point(325, 49)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(59, 16)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "LabelX14"
        'sprList
        Me.sprList.AccessibleDescription = "sprList, Sheet2, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 254)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1, Me.sprList_Sheet2})
        Me.sprList.Size = New System.Drawing.Size(1199, 484)
        Me.sprList.TabIndex = 117
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprList.ActiveSheetIndex = 1
        'sprList_Sheet1
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 10
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "성명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "코드"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "약수가명칭"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "투여량"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "단가"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "금액"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 77.0!
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(1).Label = "유"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "유"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 34.0!
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(2).Label = "성명"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "성명"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 78.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(3).Label = "일자"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "일자"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 77.0!
        Me.sprList_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(4).Label = "코드"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "코드"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 86.0!
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(5).Label = "약수가명칭"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "약수가명칭"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 217.0!
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(6).Label = "구분"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "구분"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 52.0!
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(7).Label = "투여량"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "투여량"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(8).Label = "단가"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "단가"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 98.0!
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(9).Label = "금액"
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Tag = "금액"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 92.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprList_Sheet2
        Me.sprList_Sheet2.Reset()
        Me.sprList_Sheet2.SheetName = "Sheet2"
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet2.ColumnCount = 15
        Me.sprList_Sheet2.Cells.Get(0, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(1, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(2, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(3, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(4, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(5, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(6, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(7, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(11, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(12, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(13, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(14, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(15, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(16, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(17, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(18, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(19, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(20, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(21, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(22, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(23, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(24, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(25, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(26, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(27, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(28, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(29, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(30, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(31, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(32, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(33, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(34, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(35, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(36, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(37, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(38, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(39, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(40, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(41, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(42, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(43, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(44, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(45, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(46, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(47, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(48, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(49, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(50, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(51, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(52, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(53, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(54, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(55, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(56, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(57, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(58, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(59, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(60, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(61, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(62, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(63, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(64, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(65, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(66, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(67, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(68, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(69, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(70, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(71, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(72, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(73, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(74, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(75, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(76, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(77, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(78, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(79, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(80, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(81, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(82, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(83, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(84, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(85, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(86, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(87, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(88, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(89, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(90, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(91, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(92, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(93, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(94, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(95, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(96, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(97, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(98, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(99, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(100, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(101, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(102, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(103, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(104, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(105, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(106, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(107, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(108, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(109, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(110, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(111, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(112, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(113, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(114, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(115, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(116, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(117, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(118, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(119, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(120, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(121, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(122, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(123, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(124, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(125, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(126, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(127, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(128, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(129, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(130, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(131, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(132, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(133, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(134, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(135, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(136, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(137, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(138, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(139, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(140, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(141, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(142, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(143, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(144, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(145, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(146, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(147, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(148, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(149, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(150, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(151, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(152, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(153, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(154, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(155, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(156, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(157, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(158, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(159, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(160, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(161, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(162, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(163, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(164, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(165, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(166, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(167, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(168, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(169, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(170, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(171, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(172, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(173, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(174, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(175, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(176, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(177, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(178, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(179, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(180, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(181, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(182, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(183, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(184, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(185, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(186, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(187, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(188, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(189, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(190, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(191, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(192, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(193, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(194, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(195, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(196, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(197, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(198, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(199, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(200, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(201, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(202, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(203, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(204, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(205, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(206, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(207, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(208, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(209, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(210, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(211, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(212, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(213, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(214, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(215, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(216, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(217, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(218, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(219, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(220, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(221, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(222, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(223, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(224, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(225, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(226, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(227, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(228, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(229, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(230, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(231, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(232, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(233, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(234, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(235, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(236, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(237, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(238, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(239, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(240, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(241, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(242, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(243, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(244, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(245, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(246, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(247, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(248, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(249, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(250, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(251, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(252, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(253, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(254, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(255, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(256, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(257, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(258, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(259, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(260, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(261, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(262, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(263, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(264, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(265, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(266, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(267, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(268, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(269, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(270, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(271, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(272, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(273, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(274, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(275, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(276, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(277, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(278, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(279, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(280, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(281, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(282, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(283, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(284, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(285, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(286, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(287, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(288, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(289, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(290, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(291, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(292, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(293, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(294, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(295, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(296, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(297, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(298, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(299, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(300, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(301, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(302, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(303, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(304, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(305, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(306, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(307, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(308, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(309, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(310, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(311, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(312, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(313, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(314, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(315, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(316, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(317, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(318, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(319, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(320, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(321, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(322, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(323, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(324, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(325, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(326, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(327, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(328, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(329, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(330, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(331, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(332, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(333, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(334, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(335, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(336, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(337, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(338, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(339, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(340, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(341, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(342, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(343, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(344, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(345, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(346, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(347, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(348, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(349, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(350, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(351, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(352, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(353, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(354, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(355, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(356, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(357, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(358, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(359, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(360, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(361, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(362, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(363, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(364, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(365, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(366, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(367, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(368, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(369, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(370, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(371, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(372, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(373, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(374, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(375, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(376, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(377, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(378, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(379, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(380, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(381, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(382, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(383, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(384, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(385, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(386, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(387, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(388, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(389, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(390, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(391, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(392, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(393, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(394, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(395, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(396, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(397, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(398, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(399, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(400, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(401, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(402, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(403, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(404, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(405, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(406, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(407, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(408, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(409, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(410, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(411, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(412, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(413, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(414, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(415, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(416, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(417, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(418, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(419, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(420, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(421, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(422, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(423, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(424, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(425, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(426, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(427, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(428, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(429, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(430, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(431, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(432, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(433, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(434, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(435, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(436, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(437, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(438, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(439, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(440, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(441, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(442, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(443, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(444, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(445, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(446, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(447, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(448, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(449, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(450, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(451, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(452, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(453, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(454, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(455, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(456, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(457, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(458, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(459, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(460, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(461, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(462, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(463, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(464, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(465, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(466, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(467, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(468, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(469, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(470, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(471, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(472, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(473, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(474, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(475, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(476, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(477, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(478, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(479, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(480, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(481, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(482, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(483, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(484, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(485, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(486, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(487, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(488, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(489, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(490, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(491, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(492, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(493, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(494, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(495, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(496, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(497, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(498, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(499, 0).Value = ""
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "율/액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "전산코드"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "약수가명칭"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "투여량"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "단가"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "금액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "차트번호"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 8).Value = "유형"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 9).Value = "성명"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 10).Value = "생년월일"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 11).Value = "성"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 12).Value = "상병"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 13).Value = "주소"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 14).Value = "재고량"
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet2.Columns.Get(0).CellType = TextCellType11
        Me.sprList_Sheet2.Columns.Get(0).Label = "율/액"
        Me.sprList_Sheet2.Columns.Get(0).Tag = "율/액"
        Me.sprList_Sheet2.Columns.Get(0).Visible = False
        Me.sprList_Sheet2.Columns.Get(0).Width = 41.0!
        Me.sprList_Sheet2.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprList_Sheet2.Columns.Get(1).CellType = TextCellType12
        Me.sprList_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(1).Label = "코드"
        Me.sprList_Sheet2.Columns.Get(1).Locked = True
        Me.sprList_Sheet2.Columns.Get(1).Tag = "코드"
        Me.sprList_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(1).Width = 93.0!
        Me.sprList_Sheet2.Columns.Get(2).CellType = TextCellType13
        Me.sprList_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(2).Label = "전산코드"
        Me.sprList_Sheet2.Columns.Get(2).Locked = True
        Me.sprList_Sheet2.Columns.Get(2).Tag = "전산코드"
        Me.sprList_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(2).Width = 90.0!
        Me.sprList_Sheet2.Columns.Get(3).CellType = TextCellType14
        Me.sprList_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(3).Label = "약수가명칭"
        Me.sprList_Sheet2.Columns.Get(3).Locked = True
        Me.sprList_Sheet2.Columns.Get(3).Tag = "약수가명칭"
        Me.sprList_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(3).Width = 269.0!
        Me.sprList_Sheet2.Columns.Get(4).CellType = TextCellType15
        Me.sprList_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(4).Label = "투여량"
        Me.sprList_Sheet2.Columns.Get(4).Locked = True
        Me.sprList_Sheet2.Columns.Get(4).Tag = "투여량"
        Me.sprList_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(4).Width = 80.0!
        Me.sprList_Sheet2.Columns.Get(5).CellType = TextCellType16
        Me.sprList_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(5).Label = "단가"
        Me.sprList_Sheet2.Columns.Get(5).Locked = True
        Me.sprList_Sheet2.Columns.Get(5).Tag = "단가"
        Me.sprList_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(5).Width = 98.0!
        Me.sprList_Sheet2.Columns.Get(6).CellType = TextCellType17
        Me.sprList_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(6).Label = "금액"
        Me.sprList_Sheet2.Columns.Get(6).Locked = True
        Me.sprList_Sheet2.Columns.Get(6).Tag = "금액"
        Me.sprList_Sheet2.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(6).Width = 105.0!
        Me.sprList_Sheet2.Columns.Get(7).CellType = TextCellType18
        Me.sprList_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(7).Label = "차트번호"
        Me.sprList_Sheet2.Columns.Get(7).Locked = True
        Me.sprList_Sheet2.Columns.Get(7).Tag = "차트번호"
        Me.sprList_Sheet2.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(7).Width = 70.0!
        Me.sprList_Sheet2.Columns.Get(8).CellType = TextCellType19
        Me.sprList_Sheet2.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(8).Label = "유형"
        Me.sprList_Sheet2.Columns.Get(8).Locked = True
        Me.sprList_Sheet2.Columns.Get(8).Tag = "유"
        Me.sprList_Sheet2.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(8).Width = 35.0!
        Me.sprList_Sheet2.Columns.Get(9).CellType = TextCellType20
        Me.sprList_Sheet2.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(9).Label = "성명"
        Me.sprList_Sheet2.Columns.Get(9).Locked = True
        Me.sprList_Sheet2.Columns.Get(9).Tag = "성명"
        Me.sprList_Sheet2.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(9).Width = 71.0!
        Me.sprList_Sheet2.Columns.Get(10).CellType = TextCellType21
        Me.sprList_Sheet2.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(10).Label = "생년월일"
        Me.sprList_Sheet2.Columns.Get(10).Locked = True
        Me.sprList_Sheet2.Columns.Get(10).Tag = "생년월일"
        Me.sprList_Sheet2.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(10).Width = 116.0!
        Me.sprList_Sheet2.Columns.Get(11).CellType = TextCellType22
        Me.sprList_Sheet2.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(11).Label = "성"
        Me.sprList_Sheet2.Columns.Get(11).Locked = True
        Me.sprList_Sheet2.Columns.Get(11).Tag = "성"
        Me.sprList_Sheet2.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(11).Visible = False
        Me.sprList_Sheet2.Columns.Get(11).Width = 30.0!
        Me.sprList_Sheet2.Columns.Get(12).CellType = TextCellType23
        Me.sprList_Sheet2.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(12).Label = "상병"
        Me.sprList_Sheet2.Columns.Get(12).Locked = True
        Me.sprList_Sheet2.Columns.Get(12).Tag = "상병"
        Me.sprList_Sheet2.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(12).Visible = False
        Me.sprList_Sheet2.Columns.Get(13).CellType = TextCellType24
        Me.sprList_Sheet2.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(13).Label = "주소"
        Me.sprList_Sheet2.Columns.Get(13).Locked = True
        Me.sprList_Sheet2.Columns.Get(13).Tag = "주소"
        Me.sprList_Sheet2.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(13).Visible = False
        Me.sprList_Sheet2.Columns.Get(13).Width = 164.0!
        Me.sprList_Sheet2.Columns.Get(14).CellType = TextCellType25
        Me.sprList_Sheet2.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(14).Label = "재고량"
        Me.sprList_Sheet2.Columns.Get(14).Locked = True
        Me.sprList_Sheet2.Columns.Get(14).Tag = "재고량"
        Me.sprList_Sheet2.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(14).Visible = False
        Me.sprList_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.DefaultStyle.Locked = False
        Me.sprList_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet2.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet2.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprList_Sheet2.Protect = True
        Me.sprList_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.Locked = False
        Me.sprList_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'ExpandablePanel1
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.chkJy)
        Me.ExpandablePanel1.Controls.Add(Me.grp진료위탁)
        Me.ExpandablePanel1.Controls.Add(Me.grpSCode)
        Me.ExpandablePanel1.Controls.Add(Me.TongGraph1)
        Me.ExpandablePanel1.Controls.Add(Me.pnlYulAek)
        Me.ExpandablePanel1.Controls.Add(Me.chkAddGasan)
        Me.ExpandablePanel1.Controls.Add(Me.sprChasu)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode1_Y)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode1_H)
        Me.ExpandablePanel1.Controls.Add(Me.txt_Chasu)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX3)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX4)
        Me.ExpandablePanel1.Controls.Add(Me.picJinryo)
        Me.ExpandablePanel1.Controls.Add(Me.chkList)
        Me.ExpandablePanel1.Controls.Add(Me.com_Jinchal)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCsa)
        Me.ExpandablePanel1.Controls.Add(Me.Panel6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX1)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCode2)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX8)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 254)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 120
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "세부검색조건"
        'chkJy
        Me.chkJy.BackColor = System.Drawing.Color.Transparent
        Me.chkJy.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJy.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJy.Location = New System.Drawing.Point(760, 145)
        Me.chkJy.Name = "chkJy"
        Me.chkJy.Size = New System.Drawing.Size(113, 17)
        Me.chkJy.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJy.TabIndex = 62
        Me.chkJy.Text = "정율/정액별통계"
        Me.chkJy.TextColor = System.Drawing.Color.Blue
        'grp진료위탁
        Me.grp진료위탁.BackColor = System.Drawing.Color.Transparent
        Me.grp진료위탁.Controls.Add(Me.optTrustAll)
        Me.grp진료위탁.Controls.Add(Me.optTrustNot)
        Me.grp진료위탁.Controls.Add(Me.optTrustOnly)
        Me.grp진료위탁.ForeColor = System.Drawing.Color.Blue
        Me.grp진료위탁.Location = New System.Drawing.Point(847, 177)
        Me.grp진료위탁.Name = "grp진료위탁"
        Me.grp진료위탁.Size = New System.Drawing.Size(246, 48)
        Me.grp진료위탁.TabIndex = 61
        Me.grp진료위탁.TabStop = False
        Me.grp진료위탁.Text = "진료위탁"
        'optTrustAll
        Me.optTrustAll.AutoSize = True
        Me.optTrustAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optTrustAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optTrustAll.Checked = True
        Me.optTrustAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optTrustAll.CheckValue = "Y"
        Me.optTrustAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optTrustAll.Location = New System.Drawing.Point(189, 19)
        Me.optTrustAll.Name = "optTrustAll"
        Me.optTrustAll.Size = New System.Drawing.Size(51, 18)
        Me.optTrustAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optTrustAll.TabIndex = 14
        Me.optTrustAll.Text = "전체"
        'optTrustNot
        Me.optTrustNot.AutoSize = True
        Me.optTrustNot.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optTrustNot.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optTrustNot.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optTrustNot.Location = New System.Drawing.Point(103, 19)
        Me.optTrustNot.Name = "optTrustNot"
        Me.optTrustNot.Size = New System.Drawing.Size(88, 18)
        Me.optTrustNot.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optTrustNot.TabIndex = 13
        Me.optTrustNot.Text = "진료위탁만"
        'optTrustOnly
        Me.optTrustOnly.AutoSize = True
        Me.optTrustOnly.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optTrustOnly.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optTrustOnly.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optTrustOnly.Location = New System.Drawing.Point(6, 19)
        Me.optTrustOnly.Name = "optTrustOnly"
        Me.optTrustOnly.Size = New System.Drawing.Size(101, 18)
        Me.optTrustOnly.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optTrustOnly.TabIndex = 12
        Me.optTrustOnly.Text = "진료위탁제외"
        'grpSCode
        Me.grpSCode.BackColor = System.Drawing.Color.Transparent
        Me.grpSCode.Controls.Add(Me.chkLAll)
        Me.grpSCode.Controls.Add(Me.chkLAdd)
        Me.grpSCode.Controls.Add(Me.chkLMinus)
        Me.grpSCode.ForeColor = System.Drawing.Color.Blue
        Me.grpSCode.Location = New System.Drawing.Point(595, 177)
        Me.grpSCode.Name = "grpSCode"
        Me.grpSCode.Size = New System.Drawing.Size(246, 48)
        Me.grpSCode.TabIndex = 60
        Me.grpSCode.TabStop = False
        Me.grpSCode.Text = "정액수가 세부내역"
        'chkLAll
        Me.chkLAll.AutoSize = True
        Me.chkLAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkLAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chkLAll.Checked = True
        Me.chkLAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLAll.CheckValue = "Y"
        Me.chkLAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkLAll.Location = New System.Drawing.Point(189, 19)
        Me.chkLAll.Name = "chkLAll"
        Me.chkLAll.Size = New System.Drawing.Size(51, 18)
        Me.chkLAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkLAll.TabIndex = 14
        Me.chkLAll.Text = "전체"
        'chkLAdd
        Me.chkLAdd.AutoSize = True
        Me.chkLAdd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkLAdd.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chkLAdd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkLAdd.Location = New System.Drawing.Point(103, 19)
        Me.chkLAdd.Name = "chkLAdd"
        Me.chkLAdd.Size = New System.Drawing.Size(88, 18)
        Me.chkLAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkLAdd.TabIndex = 13
        Me.chkLAdd.Text = "세부내역만"
        'chkLMinus
        Me.chkLMinus.AutoSize = True
        Me.chkLMinus.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkLMinus.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chkLMinus.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkLMinus.Location = New System.Drawing.Point(6, 19)
        Me.chkLMinus.Name = "chkLMinus"
        Me.chkLMinus.Size = New System.Drawing.Size(101, 18)
        Me.chkLMinus.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkLMinus.TabIndex = 12
        Me.chkLMinus.Text = "세부내역제외"
        'TongGraph1
        Me.TongGraph1.BackColor = System.Drawing.Color.Transparent
        Me.TongGraph1.Location = New System.Drawing.Point(2, 196)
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
        Me.TongGraph1.Size = New System.Drawing.Size(384, 58)
        Me.TongGraph1.TabIndex = 58
        'pnlYulAek
        Me.pnlYulAek.BackColor = System.Drawing.Color.Transparent
        Me.pnlYulAek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlYulAek.Controls.Add(Me.optAll)
        Me.pnlYulAek.Controls.Add(Me.optAek)
        Me.pnlYulAek.Controls.Add(Me.optYul)
        Me.pnlYulAek.Location = New System.Drawing.Point(595, 142)
        Me.pnlYulAek.Name = "pnlYulAek"
        Me.pnlYulAek.Size = New System.Drawing.Size(159, 24)
        Me.pnlYulAek.TabIndex = 57
        'optAll
        Me.optAll.AutoSize = True
        Me.optAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAll.Checked = True
        Me.optAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optAll.CheckValue = "Y"
        Me.optAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optAll.Location = New System.Drawing.Point(103, 3)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(51, 18)
        Me.optAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optAll.TabIndex = 11
        Me.optAll.Text = "전체"
        'optAek
        Me.optAek.AutoSize = True
        Me.optAek.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optAek.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAek.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optAek.Location = New System.Drawing.Point(54, 3)
        Me.optAek.Name = "optAek"
        Me.optAek.Size = New System.Drawing.Size(51, 18)
        Me.optAek.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optAek.TabIndex = 11
        Me.optAek.Text = "정액"
        'optYul
        Me.optYul.AutoSize = True
        Me.optYul.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optYul.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optYul.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optYul.Location = New System.Drawing.Point(5, 3)
        Me.optYul.Name = "optYul"
        Me.optYul.Size = New System.Drawing.Size(51, 18)
        Me.optYul.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optYul.TabIndex = 10
        Me.optYul.Text = "정율"
        'chkAddGasan
        Me.chkAddGasan.BackColor = System.Drawing.Color.Transparent
        Me.chkAddGasan.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAddGasan.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAddGasan.Location = New System.Drawing.Point(282, 84)
        Me.chkAddGasan.Name = "chkAddGasan"
        Me.chkAddGasan.Size = New System.Drawing.Size(108, 17)
        Me.chkAddGasan.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkAddGasan.TabIndex = 56
        Me.chkAddGasan.Text = "종별가산율적용"
        Me.chkAddGasan.TextColor = System.Drawing.Color.Blue
        'sprChasu
        Me.sprChasu.AccessibleDescription = "sprChasu, Sheet1, Row 0, Column 0, "
        Me.sprChasu.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprChasu.Location = New System.Drawing.Point(47, 107)
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprChasu.Size = New System.Drawing.Size(348, 86)
        Me.sprChasu.TabIndex = 54
        Me.sprChasu.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Always
        Me.sprChasu.TabStripInsertTab = False
        Me.sprChasu.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprChasu.Visible = False
        'sprChasu_Sheet1
        Me.sprChasu_Sheet1.Reset()
        Me.sprChasu_Sheet1.SheetName = "Sheet1"
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChasu_Sheet1.ColumnCount = 16
        Me.sprChasu_Sheet1.RowCount = 10
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차수"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "청구유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구번호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "접수번호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "접수일자"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "sde"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "청구유형구분"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "외/입"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "한방"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "진료월"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "자보기호"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "chunggu"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "gubun"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "사업"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprChasu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Label = "C"
        Me.sprChasu_Sheet1.Columns.Get(0).Locked = False
        Me.sprChasu_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprChasu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Width = 25.0!
        Me.sprChasu_Sheet1.Columns.Get(1).CellType = TextCellType26
        Me.sprChasu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(1).Label = "차수"
        Me.sprChasu_Sheet1.Columns.Get(1).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(1).Tag = "차수"
        Me.sprChasu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(1).Width = 37.0!
        Me.sprChasu_Sheet1.Columns.Get(2).CellType = TextCellType27
        Me.sprChasu_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprChasu_Sheet1.Columns.Get(2).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprChasu_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).Width = 88.0!
        Me.sprChasu_Sheet1.Columns.Get(3).CellType = TextCellType28
        Me.sprChasu_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(3).Label = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(3).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(3).Tag = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).Width = 66.0!
        Me.sprChasu_Sheet1.Columns.Get(4).CellType = TextCellType29
        Me.sprChasu_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(4).Label = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(4).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(4).Tag = "청구번호"
        Me.sprChasu_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Width = 99.0!
        Me.sprChasu_Sheet1.Columns.Get(5).CellType = TextCellType30
        Me.sprChasu_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(5).Label = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(5).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(5).Tag = "접수번호"
        Me.sprChasu_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(5).Width = 98.0!
        Me.sprChasu_Sheet1.Columns.Get(6).CellType = TextCellType31
        Me.sprChasu_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(6).Label = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(6).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(6).Tag = "접수일자"
        Me.sprChasu_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Width = 98.0!
        Me.sprChasu_Sheet1.Columns.Get(7).CellType = TextCellType32
        Me.sprChasu_Sheet1.Columns.Get(7).Label = "sde"
        Me.sprChasu_Sheet1.Columns.Get(7).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(7).Tag = "sde"
        Me.sprChasu_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Width = 40.0!
        Me.sprChasu_Sheet1.Columns.Get(8).CellType = TextCellType33
        Me.sprChasu_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(8).Label = "청구유형구분"
        Me.sprChasu_Sheet1.Columns.Get(8).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(8).Tag = "청구유형구분"
        Me.sprChasu_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Width = 34.0!
        Me.sprChasu_Sheet1.Columns.Get(9).CellType = TextCellType34
        Me.sprChasu_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(9).Label = "외/입"
        Me.sprChasu_Sheet1.Columns.Get(9).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(9).Tag = "외/입"
        Me.sprChasu_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Width = 33.0!
        Me.sprChasu_Sheet1.Columns.Get(10).CellType = TextCellType35
        Me.sprChasu_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(10).Label = "한방"
        Me.sprChasu_Sheet1.Columns.Get(10).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(10).Tag = "한방"
        Me.sprChasu_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).CellType = TextCellType36
        Me.sprChasu_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(11).Label = "진료월"
        Me.sprChasu_Sheet1.Columns.Get(11).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(11).Tag = "진료월"
        Me.sprChasu_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(12).CellType = TextCellType37
        Me.sprChasu_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(12).Label = "자보기호"
        Me.sprChasu_Sheet1.Columns.Get(12).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(12).Tag = "자보기호"
        Me.sprChasu_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(13).CellType = TextCellType38
        Me.sprChasu_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(13).Label = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(13).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(13).Tag = "chunggu"
        Me.sprChasu_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(14).CellType = TextCellType39
        Me.sprChasu_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(14).Label = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(14).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(14).Tag = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(15).CellType = TextCellType40
        Me.sprChasu_Sheet1.Columns.Get(15).Label = "사업"
        Me.sprChasu_Sheet1.Columns.Get(15).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(15).Tag = "사업"
        Me.sprChasu_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.DataAutoSizeColumns = False
        Me.sprChasu_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.CellType = TextCellType41
        Me.sprChasu_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.DefaultStyle.Locked = True
        Me.sprChasu_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprChasu_Sheet1.DefaultStyle.Renderer = TextCellType41
        Me.sprChasu_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprChasu_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprChasu_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChasu_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.sprChasu_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChasu_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprChasu_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlCode1_Y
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
        Me.pnlCode1_Y.Location = New System.Drawing.Point(794, 31)
        Me.pnlCode1_Y.Name = "pnlCode1_Y"
        Me.pnlCode1_Y.Size = New System.Drawing.Size(192, 172)
        Me.pnlCode1_Y.TabIndex = 45
        'chkHang6_Y
        Me.chkHang6_Y.AutoSize = True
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
        'chkHang5_Y
        Me.chkHang5_Y.AutoSize = True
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
        'chkHang4_Y
        Me.chkHang4_Y.AutoSize = True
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
        'chkHang15_Y
        Me.chkHang15_Y.AutoSize = True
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
        'chkHang14_Y
        Me.chkHang14_Y.AutoSize = True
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
        'chkHang13_Y
        Me.chkHang13_Y.AutoSize = True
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
        'chkHang12_Y
        Me.chkHang12_Y.AutoSize = True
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
        'chkHang11_Y
        Me.chkHang11_Y.AutoSize = True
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
        'chkHang10_Y
        Me.chkHang10_Y.AutoSize = True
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
        'chkHang9_Y
        Me.chkHang9_Y.AutoSize = True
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
        'chkHang8_Y
        Me.chkHang8_Y.AutoSize = True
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
        'chkHang7_Y
        Me.chkHang7_Y.AutoSize = True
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
        'chkHang3_Y
        Me.chkHang3_Y.AutoSize = True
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
        'chkHang2_Y
        Me.chkHang2_Y.AutoSize = True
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
        'chkHang1_Y
        Me.chkHang1_Y.AutoSize = True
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
        'chkHang0_Y
        Me.chkHang0_Y.AutoSize = True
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
        'pnlCode1_H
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
        Me.pnlCode1_H.Location = New System.Drawing.Point(992, 38)
        Me.pnlCode1_H.Name = "pnlCode1_H"
        Me.pnlCode1_H.Size = New System.Drawing.Size(192, 172)
        Me.pnlCode1_H.TabIndex = 44
        'chkHang6_H
        Me.chkHang6_H.AutoSize = True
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
        'chkHang4_H
        Me.chkHang4_H.AutoSize = True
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
        'chkHang8_H
        Me.chkHang8_H.AutoSize = True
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
        'chkHang7_H
        Me.chkHang7_H.AutoSize = True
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
        'chkHang5_H
        Me.chkHang5_H.AutoSize = True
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
        'chkHang3_H
        Me.chkHang3_H.AutoSize = True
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
        'chkHang2_H
        Me.chkHang2_H.AutoSize = True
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
        'chkHang1_H
        Me.chkHang1_H.AutoSize = True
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
        'chkHang0_H
        Me.chkHang0_H.AutoSize = True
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
        'txt_Chasu
        Me.txt_Chasu.Border.Class = "TextBoxBorder"
        Me.txt_Chasu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Chasu.Location = New System.Drawing.Point(99, 82)
        Me.txt_Chasu.Name = "txt_Chasu"
        Me.txt_Chasu.PreventEnterBeep = True
        Me.txt_Chasu.Size = New System.Drawing.Size(30, 21)
        Me.txt_Chasu.TabIndex = 43
        'LabelX3
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(12, 83)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(87, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 40
        Me.LabelX3.Text = "청구차수"
        'LabelX4
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(12, 58)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(87, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 41
        Me.LabelX4.Text = "청구유형"
        'picJinryo
        Me.picJinryo.BackColor = System.Drawing.Color.Transparent
        Me.picJinryo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picJinryo.Controls.Add(Me.opt_Edi)
        Me.picJinryo.Controls.Add(Me.opt_Disk)
        Me.picJinryo.Controls.Add(Me.opt_Paper)
        Me.picJinryo.Location = New System.Drawing.Point(99, 55)
        Me.picJinryo.Name = "picJinryo"
        Me.picJinryo.Size = New System.Drawing.Size(177, 24)
        Me.picJinryo.TabIndex = 42
        'opt_Edi
        Me.opt_Edi.AutoSize = True
        Me.opt_Edi.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Edi.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Edi.Checked = True
        Me.opt_Edi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Edi.CheckValue = "Y"
        Me.opt_Edi.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Edi.Location = New System.Drawing.Point(113, 3)
        Me.opt_Edi.Name = "opt_Edi"
        Me.opt_Edi.Size = New System.Drawing.Size(46, 16)
        Me.opt_Edi.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Edi.TabIndex = 11
        Me.opt_Edi.Text = "EDI"
        'opt_Disk
        Me.opt_Disk.AutoSize = True
        Me.opt_Disk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Disk.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Disk.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Disk.Location = New System.Drawing.Point(51, 3)
        Me.opt_Disk.Name = "opt_Disk"
        Me.opt_Disk.Size = New System.Drawing.Size(64, 18)
        Me.opt_Disk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Disk.TabIndex = 11
        Me.opt_Disk.Text = "디스켓"
        'opt_Paper
        Me.opt_Paper.AutoSize = True
        Me.opt_Paper.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Paper.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Paper.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Paper.Location = New System.Drawing.Point(5, 3)
        Me.opt_Paper.Name = "opt_Paper"
        Me.opt_Paper.Size = New System.Drawing.Size(51, 18)
        Me.opt_Paper.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Paper.TabIndex = 10
        Me.opt_Paper.Text = "서면"
        'chkList
        Me.chkList.BackColor = System.Drawing.Color.Transparent
        Me.chkList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkList.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkList.Location = New System.Drawing.Point(595, 117)
        Me.chkList.Name = "chkList"
        Me.chkList.Size = New System.Drawing.Size(91, 19)
        Me.chkList.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkList.TabIndex = 37
        Me.chkList.Text = "리스트보기"
        Me.chkList.TextColor = System.Drawing.Color.Navy
        'com_Jinchal
        Me.com_Jinchal.DisplayMember = "Text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 15
        Me.com_Jinchal.Location = New System.Drawing.Point(100, 31)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(121, 21)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Jinchal.TabIndex = 32
        Me.com_Jinchal.Visible = False
        'pnlCsa
        Me.pnlCsa.BackColor = System.Drawing.Color.Transparent
        Me.pnlCsa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCsa.Controls.Add(Me.optHMCode)
        Me.pnlCsa.Controls.Add(Me.optPCode)
        Me.pnlCsa.Controls.Add(Me.optHCode)
        Me.pnlCsa.Location = New System.Drawing.Point(595, 47)
        Me.pnlCsa.Name = "pnlCsa"
        Me.pnlCsa.Size = New System.Drawing.Size(191, 64)
        Me.pnlCsa.TabIndex = 31
        'optHMCode
        Me.optHMCode.AutoSize = True
        Me.optHMCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHMCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHMCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optHMCode.Location = New System.Drawing.Point(8, 19)
        Me.optHMCode.Name = "optHMCode"
        Me.optHMCode.Size = New System.Drawing.Size(117, 18)
        Me.optHMCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optHMCode.TabIndex = 15
        Me.optHMCode.Text = "항목코드별 통계"
        'optPCode
        Me.optPCode.AutoSize = True
        Me.optPCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optPCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optPCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optPCode.Location = New System.Drawing.Point(8, 37)
        Me.optPCode.Name = "optPCode"
        Me.optPCode.Size = New System.Drawing.Size(129, 18)
        Me.optPCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optPCode.TabIndex = 14
        Me.optPCode.Text = "약수가코드별 통계"
        'optHCode
        Me.optHCode.AutoSize = True
        Me.optHCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHCode.Checked = True
        Me.optHCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optHCode.CheckValue = "Y"
        Me.optHCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optHCode.Location = New System.Drawing.Point(8, 1)
        Me.optHCode.Name = "optHCode"
        Me.optHCode.Size = New System.Drawing.Size(105, 18)
        Me.optHCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optHCode.TabIndex = 12
        Me.optHCode.Text = "항코드별 통계"
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.optCode)
        Me.Panel6.Controls.Add(Me.optHang)
        Me.Panel6.Location = New System.Drawing.Point(282, 44)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(110, 35)
        Me.Panel6.TabIndex = 24
        'optCode
        Me.optCode.AutoSize = True
        Me.optCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCode.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optCode.Location = New System.Drawing.Point(4, 16)
        Me.optCode.Name = "optCode"
        Me.optCode.Size = New System.Drawing.Size(101, 18)
        Me.optCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCode.TabIndex = 11
        Me.optCode.Text = "약수가코드별"
        'optHang
        Me.optHang.AutoSize = True
        Me.optHang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHang.Checked = True
        Me.optHang.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optHang.CheckValue = "Y"
        Me.optHang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optHang.Location = New System.Drawing.Point(4, 1)
        Me.optHang.Name = "optHang"
        Me.optHang.Size = New System.Drawing.Size(76, 18)
        Me.optHang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optHang.TabIndex = 10
        Me.optHang.Text = "항코드별"
        'LabelX1
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(12, 31)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(64, 19)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "진료실"
        Me.LabelX1.Visible = False
        'pnlCode2
        Me.pnlCode2.BackColor = System.Drawing.Color.Transparent
        Me.pnlCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCode2.Controls.Add(Me.sprCode)
        Me.pnlCode2.Controls.Add(Me.cmbHyang)
        Me.pnlCode2.Controls.Add(Me.txtInput)
        Me.pnlCode2.Controls.Add(Me.chkH)
        Me.pnlCode2.Location = New System.Drawing.Point(397, 31)
        Me.pnlCode2.Name = "pnlCode2"
        Me.pnlCode2.Size = New System.Drawing.Size(192, 172)
        Me.pnlCode2.TabIndex = 26
        'sprCode
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0, "
        Me.sprCode.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCode.Location = New System.Drawing.Point(3, 52)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(183, 115)
        Me.sprCode.TabIndex = 17
        Me.sprCode.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        'sprCode_Sheet1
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
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType42
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(0).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Width = 77.0!
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType43
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "명칭"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).Width = 131.0!
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType44
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Label = "항"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 39.0!
        Me.sprCode_Sheet1.Columns.Get(3).CellType = TextCellType45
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
        'cmbHyang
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
        'txtInput
        Me.txtInput.Border.Class = "TextBoxBorder"
        Me.txtInput.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtInput.ButtonCustom.Symbol = ChrW(&HF002)
        Me.txtInput.ButtonCustom.Visible = True
        Me.txtInput.ImeMode = System.Windows.Forms.ImeMode.Alpha
        Me.txtInput.Location = New System.Drawing.Point(3, 27)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.PreventEnterBeep = True
        Me.txtInput.Size = New System.Drawing.Size(183, 21)
        Me.txtInput.TabIndex = 14
        'chkH
        Me.chkH.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkH.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkH.Location = New System.Drawing.Point(7, 3)
        Me.chkH.Name = "chkH"
        Me.chkH.Size = New System.Drawing.Size(122, 19)
        Me.chkH.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkH.TabIndex = 12
        Me.chkH.Text = "향정신성의약품"
        Me.chkH.TextColor = System.Drawing.Color.Navy
        'LabelX6
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(282, 29)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(87, 14)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 12
        Me.LabelX6.Text = "자료구분"
        'LabelX8
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(595, 29)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(87, 19)
        Me.LabelX8.Symbol = ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 12
        Me.LabelX8.Text = "출력양식"
        'frmTongCSA
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.MenuBar)
        Me.Controls.Add(Me.pnlBar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.DoubleBuffered = True
        Me.Name = "frmTongCSA"
        Me.Text = "청구행위별 통계"
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBar.ResumeLayout(False)
        Me.pnlBar.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.grp진료위탁.ResumeLayout(False)
        Me.grp진료위탁.PerformLayout()
        Me.grpSCode.ResumeLayout(False)
        Me.grpSCode.PerformLayout()
        Me.pnlYulAek.ResumeLayout(False)
        Me.pnlYulAek.PerformLayout()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCode1_Y.ResumeLayout(False)
        Me.pnlCode1_Y.PerformLayout()
        Me.pnlCode1_H.ResumeLayout(False)
        Me.pnlCode1_H.PerformLayout()
        Me.picJinryo.ResumeLayout(False)
        Me.picJinryo.PerformLayout()
        Me.pnlCsa.ResumeLayout(False)
        Me.pnlCsa.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlCode2.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
