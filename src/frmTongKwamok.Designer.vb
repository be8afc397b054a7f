Namespace lanraLio
Partial Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlBar = New System.Windows.Forms.Panel()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.sprChasu = New FarPoint.Win.Spread.FpSpread()
        Me.sprChasu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkCorona = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TongGraph1 = New cspControls.TongGraph()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.picJinryo = New System.Windows.Forms.Panel()
        Me.opt_Edi = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Disk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Paper = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlCsa = New System.Windows.Forms.Panel()
        Me.opt_Ward = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Jinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Sk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.pnlBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picJinryo.SuspendLayout()
        Me.pnlCsa.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBar
        '
        Me.pnlBar.BackColor = System.Drawing.Color.White
        Me.pnlBar.Controls.Add(Me.cBar)
        Me.pnlBar.Controls.Add(Me.lblInfo)
        Me.pnlBar.Location = New System.Drawing.Point(4, 396)
        Me.pnlBar.Name = "pnlBar"
        Me.pnlBar.Size = New System.Drawing.Size(1175, 126)
        Me.pnlBar.TabIndex = 125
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
        Me.lblInfo.Location = New System.Drawing.Point(325, 49)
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
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 141)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1199, 597)
        Me.sprList.TabIndex = 124
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 25
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "외/입"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "건수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "일수"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "약제상한차액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "수진자총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "요양비용총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "청구액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "본인부담"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "장애인의료비"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "지원금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "상한초과금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "100/100"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "건당진료비"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "일당진료비"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "진료비총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "보훈청구액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "보훈본인부담"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "보훈비급여"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "보훈100/100"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "100/100미만총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "100/100미만본인부담"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "100/100미만청구액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "100/100미만보훈청구액"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "구분"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 82.0!
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 52.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "외/입"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "외/입"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(3).Label = "건수"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "건수"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(4).Label = "일수"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "일수"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 50.0!
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "약제상한차액"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "약제상한차액"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(6).Label = "수진자총액"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "수진자총액"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(7).Label = "요양비용총액"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "요양비용총액"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(8).Label = "청구액"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "청구액"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(9).Label = "본인부담"
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Tag = "본인부담"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(10).Label = "장애인의료비"
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Tag = "장애인의료비"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(11).Label = "지원금"
        Me.sprList_Sheet1.Columns.Get(11).Locked = True
        Me.sprList_Sheet1.Columns.Get(11).Tag = "지원금"
        Me.sprList_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(11).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(12).Label = "상한초과금"
        Me.sprList_Sheet1.Columns.Get(12).Locked = True
        Me.sprList_Sheet1.Columns.Get(12).Tag = "상한초과금"
        Me.sprList_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(12).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(13).Label = "100/100"
        Me.sprList_Sheet1.Columns.Get(13).Locked = True
        Me.sprList_Sheet1.Columns.Get(13).Tag = "100/100"
        Me.sprList_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(13).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(14).Label = "건당진료비"
        Me.sprList_Sheet1.Columns.Get(14).Locked = True
        Me.sprList_Sheet1.Columns.Get(14).Tag = "건당진료비"
        Me.sprList_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(14).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(15).Label = "일당진료비"
        Me.sprList_Sheet1.Columns.Get(15).Locked = True
        Me.sprList_Sheet1.Columns.Get(15).Tag = "일당진료비"
        Me.sprList_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(15).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(16).Label = "진료비총액"
        Me.sprList_Sheet1.Columns.Get(16).Locked = True
        Me.sprList_Sheet1.Columns.Get(16).Tag = "진료비총액"
        Me.sprList_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(16).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(17).Label = "보훈청구액"
        Me.sprList_Sheet1.Columns.Get(17).Locked = True
        Me.sprList_Sheet1.Columns.Get(17).Tag = "보훈청구액"
        Me.sprList_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(17).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(18).Label = "보훈본인부담"
        Me.sprList_Sheet1.Columns.Get(18).Locked = True
        Me.sprList_Sheet1.Columns.Get(18).Tag = "보훈본인부담"
        Me.sprList_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(18).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(19).Label = "보훈비급여"
        Me.sprList_Sheet1.Columns.Get(19).Locked = True
        Me.sprList_Sheet1.Columns.Get(19).Tag = "보훈비급여"
        Me.sprList_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(19).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(20).Label = "보훈100/100"
        Me.sprList_Sheet1.Columns.Get(20).Locked = True
        Me.sprList_Sheet1.Columns.Get(20).Tag = "보훈100/100"
        Me.sprList_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(20).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(21).Label = "100/100미만총액"
        Me.sprList_Sheet1.Columns.Get(21).Tag = "100/100미만총액"
        Me.sprList_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(21).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(22).Label = "100/100미만본인부담"
        Me.sprList_Sheet1.Columns.Get(22).Tag = "100/100미만본인부담"
        Me.sprList_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(22).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(23).Label = "100/100미만청구액"
        Me.sprList_Sheet1.Columns.Get(23).Tag = "100/100미만청구액"
        Me.sprList_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(23).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(24).Label = "100/100미만보훈청구액"
        Me.sprList_Sheet1.Columns.Get(24).Tag = "100/100미만보훈청구액"
        Me.sprList_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(24).Width = 80.0!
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
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.sprChasu)
        Me.ExpandablePanel1.Controls.Add(Me.chkCorona)
        Me.ExpandablePanel1.Controls.Add(Me.TongGraph1)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX3)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX4)
        Me.ExpandablePanel1.Controls.Add(Me.picJinryo)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCsa)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX8)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 141)
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 127
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "세부검색조건"
        '
        'sprChasu
        '
        Me.sprChasu.AccessibleDescription = "sprChasu, Sheet1, Row 0, Column 0"
        Me.sprChasu.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChasu.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChasu.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprChasu.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprChasu.Location = New System.Drawing.Point(388, 29)
        Me.sprChasu.Name = "sprChasu"
        Me.sprChasu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChasu_Sheet1})
        Me.sprChasu.Size = New System.Drawing.Size(410, 107)
        Me.sprChasu.TabIndex = 232
        Me.sprChasu.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        Me.sprChasu.TabStripInsertTab = False
        Me.sprChasu.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChasu.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChasu.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprChasu.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprChasu_Sheet1
        '
        Me.sprChasu_Sheet1.Reset()
        Me.sprChasu_Sheet1.SheetName = "Sheet1"
        Me.sprChasu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChasu_Sheet1.ColumnCount = 13
        Me.sprChasu_Sheet1.RowCount = 10
        Me.sprChasu_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(0, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(1, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(2, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(3, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(4, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(5, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(6, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(7, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(8, 12).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 1).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 2).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 3).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 4).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 5).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 6).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 7).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 8).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 9).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 10).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 11).Value = ""
        Me.sprChasu_Sheet1.Cells.Get(9, 12).Value = ""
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
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "진료월"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "외/입"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "차수"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "청구구분"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "유형명"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구단위"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "청구유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "sde"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "gubun"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "사업"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "유형"
        Me.sprChasu_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "외입"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprChasu_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChasu_Sheet1.Columns.Get(0).CellType = CheckBoxCellType5
        Me.sprChasu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Label = "C"
        Me.sprChasu_Sheet1.Columns.Get(0).Tag = "C"
        Me.sprChasu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(0).Width = 27.0!
        Me.sprChasu_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.sprChasu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(1).Label = "진료월"
        Me.sprChasu_Sheet1.Columns.Get(1).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(1).Tag = "진료월"
        Me.sprChasu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).CellType = TextCellType10
        Me.sprChasu_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).Label = "외/입"
        Me.sprChasu_Sheet1.Columns.Get(2).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(2).Tag = "외/입"
        Me.sprChasu_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(2).Width = 38.0!
        Me.sprChasu_Sheet1.Columns.Get(3).CellType = TextCellType10
        Me.sprChasu_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).Label = "차수"
        Me.sprChasu_Sheet1.Columns.Get(3).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(3).Tag = "차수"
        Me.sprChasu_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(3).Width = 33.0!
        Me.sprChasu_Sheet1.Columns.Get(4).CellType = TextCellType11
        Me.sprChasu_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(4).Label = "청구구분"
        Me.sprChasu_Sheet1.Columns.Get(4).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(4).Tag = "청구구분"
        Me.sprChasu_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(4).Width = 93.0!
        Me.sprChasu_Sheet1.Columns.Get(5).CellType = TextCellType11
        Me.sprChasu_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(5).Label = "유형명"
        Me.sprChasu_Sheet1.Columns.Get(5).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(5).Tag = "유형명"
        Me.sprChasu_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(5).Width = 84.0!
        Me.sprChasu_Sheet1.Columns.Get(6).CellType = TextCellType11
        Me.sprChasu_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(6).Label = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(6).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(6).Tag = "청구단위"
        Me.sprChasu_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(6).Width = 56.0!
        Me.sprChasu_Sheet1.Columns.Get(7).CellType = TextCellType11
        Me.sprChasu_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(7).Label = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(7).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(7).Tag = "청구유형"
        Me.sprChasu_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(7).Width = 66.0!
        Me.sprChasu_Sheet1.Columns.Get(8).CellType = TextCellType12
        Me.sprChasu_Sheet1.Columns.Get(8).Label = "sde"
        Me.sprChasu_Sheet1.Columns.Get(8).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(8).Tag = "sde"
        Me.sprChasu_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(8).Width = 44.0!
        Me.sprChasu_Sheet1.Columns.Get(9).CellType = TextCellType11
        Me.sprChasu_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChasu_Sheet1.Columns.Get(9).Label = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(9).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(9).Tag = "gubun"
        Me.sprChasu_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(9).Width = 44.0!
        Me.sprChasu_Sheet1.Columns.Get(10).CellType = TextCellType12
        Me.sprChasu_Sheet1.Columns.Get(10).Label = "사업"
        Me.sprChasu_Sheet1.Columns.Get(10).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(10).Tag = "사업"
        Me.sprChasu_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(10).Width = 44.0!
        Me.sprChasu_Sheet1.Columns.Get(11).CellType = TextCellType10
        Me.sprChasu_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).Label = "유형"
        Me.sprChasu_Sheet1.Columns.Get(11).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(11).Tag = "유형"
        Me.sprChasu_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(11).Width = 35.0!
        Me.sprChasu_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprChasu_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(12).Label = "외입"
        Me.sprChasu_Sheet1.Columns.Get(12).Locked = True
        Me.sprChasu_Sheet1.Columns.Get(12).Tag = "외입"
        Me.sprChasu_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChasu_Sheet1.Columns.Get(12).Width = 32.0!
        Me.sprChasu_Sheet1.DataAutoSizeColumns = False
        Me.sprChasu_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.CellType = TextCellType14
        Me.sprChasu_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChasu_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChasu_Sheet1.DefaultStyle.Locked = False
        Me.sprChasu_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprChasu_Sheet1.DefaultStyle.Renderer = TextCellType14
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
        Me.sprChasu_Sheet1.Protect = True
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
        '
        'chkCorona
        '
        Me.chkCorona.BackColor = System.Drawing.Color.Transparent
        Me.chkCorona.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkCorona.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.chkCorona.Location = New System.Drawing.Point(798, 4)
        Me.chkCorona.Name = "chkCorona"
        Me.chkCorona.Size = New System.Drawing.Size(178, 18)
        Me.chkCorona.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkCorona.TabIndex = 231
        Me.chkCorona.Text = "코로나19진료비지원대상"
        Me.chkCorona.TextColor = System.Drawing.Color.Blue
        '
        'TongGraph1
        '
        Me.TongGraph1.BackColor = System.Drawing.Color.Transparent
        Me.TongGraph1.Location = New System.Drawing.Point(813, 34)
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
        Me.TongGraph1.Size = New System.Drawing.Size(384, 57)
        Me.TongGraph1.TabIndex = 45
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(312, 39)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(75, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 40
        Me.LabelX3.Text = "청구차수"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(5, 39)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(76, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 41
        Me.LabelX4.Text = "청구매채"
        '
        'picJinryo
        '
        Me.picJinryo.BackColor = System.Drawing.Color.Transparent
        Me.picJinryo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picJinryo.Controls.Add(Me.opt_Edi)
        Me.picJinryo.Controls.Add(Me.opt_Disk)
        Me.picJinryo.Controls.Add(Me.opt_Paper)
        Me.picJinryo.Location = New System.Drawing.Point(81, 35)
        Me.picJinryo.Name = "picJinryo"
        Me.picJinryo.Size = New System.Drawing.Size(177, 24)
        Me.picJinryo.TabIndex = 42
        '
        'opt_Edi
        '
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
        '
        'opt_Disk
        '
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
        '
        'opt_Paper
        '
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
        '
        'pnlCsa
        '
        Me.pnlCsa.BackColor = System.Drawing.Color.Transparent
        Me.pnlCsa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCsa.Controls.Add(Me.opt_Ward)
        Me.pnlCsa.Controls.Add(Me.opt_Jinchal)
        Me.pnlCsa.Controls.Add(Me.opt_Sk)
        Me.pnlCsa.Location = New System.Drawing.Point(81, 69)
        Me.pnlCsa.Name = "pnlCsa"
        Me.pnlCsa.Size = New System.Drawing.Size(223, 22)
        Me.pnlCsa.TabIndex = 31
        '
        'opt_Ward
        '
        Me.opt_Ward.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Ward.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Ward.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Ward.Location = New System.Drawing.Point(161, 1)
        Me.opt_Ward.Name = "opt_Ward"
        Me.opt_Ward.Size = New System.Drawing.Size(61, 18)
        Me.opt_Ward.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Ward.TabIndex = 15
        Me.opt_Ward.Text = "병동"
        '
        'opt_Jinchal
        '
        Me.opt_Jinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Jinchal.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Jinchal.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Jinchal.Location = New System.Drawing.Point(88, 1)
        Me.opt_Jinchal.Name = "opt_Jinchal"
        Me.opt_Jinchal.Size = New System.Drawing.Size(71, 18)
        Me.opt_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Jinchal.TabIndex = 14
        Me.opt_Jinchal.Text = "진료실"
        '
        'opt_Sk
        '
        Me.opt_Sk.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Sk.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Sk.Checked = True
        Me.opt_Sk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Sk.CheckValue = "Y"
        Me.opt_Sk.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Sk.Location = New System.Drawing.Point(5, 1)
        Me.opt_Sk.Name = "opt_Sk"
        Me.opt_Sk.Size = New System.Drawing.Size(76, 18)
        Me.opt_Sk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Sk.TabIndex = 12
        Me.opt_Sk.Text = "상병과목"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(4, 71)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(80, 19)
        Me.LabelX8.Symbol = ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 12
        Me.LabelX8.Text = "출력양식"
        '
        'frmTongKwamok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.pnlBar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Name = "frmTongKwamok"
        Me.Text = "frmTongKwamok"
        Me.pnlBar.ResumeLayout(False)
        Me.pnlBar.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        CType(Me.sprChasu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChasu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picJinryo.ResumeLayout(False)
        Me.picJinryo.PerformLayout()
        Me.pnlCsa.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub



End Class
End Namespace
