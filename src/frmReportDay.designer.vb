Namespace lanraLio
Partial Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThickDouble), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.chk_Title = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.spr_main = New FarPoint.Win.Spread.FpSpread()
        Me.spr_main_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.pnlSanction = New DevComponents.DotNetBar.PanelEx()
        Me.SprSanction = New FarPoint.Win.Spread.FpSpread()
        Me.SprSanction_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.BtnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.BtnOk = New DevComponents.DotNetBar.ButtonX()
        Me.IbTeSpread = New FarPoint.Win.Spread.FpSpread()
        Me.spr_IbTe_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.KwaSpread = New FarPoint.Win.Spread.FpSpread()
        Me.spr_Kwa_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.YuhyungSpread = New FarPoint.Win.Spread.FpSpread()
        Me.spr_Yuhyung_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.chkSanction = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJinryo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.PanelEx1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.spr_main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_main_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.pnlSanction.SuspendLayout()
        CType(Me.SprSanction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSanction_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx3.SuspendLayout()
        CType(Me.IbTeSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_IbTe_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.KwaSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Kwa_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YuhyungSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Yuhyung_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.SuspendLayout()
        'chk_Title
        Me.chk_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Title.AutoSize = True
        Me.chk_Title.BackColor = System.Drawing.Color.Transparent
        Me.chk_Title.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Title.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Title.Location = New System.Drawing.Point(1091, 4)
        Me.chk_Title.Name = "chk_Title"
        Me.chk_Title.Size = New System.Drawing.Size(117, 18)
        Me.chk_Title.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Title.TabIndex = 12
        Me.chk_Title.Text = "결재란 출력안함"
        Me.chk_Title.TextColor = System.Drawing.Color.Blue
        'PanelEx1
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.SplitContainer1)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 25)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1212, 697)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 137
        'SplitContainer1
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.spr_main)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1212, 697)
        Me.SplitContainer1.SplitterDistance = 673
        Me.SplitContainer1.TabIndex = 4
        'spr_main
        Me.spr_main.AccessibleDescription = "spr_main, Sheet1, Row 0, Column 0, "
        Me.spr_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spr_main.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr_main.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr_main.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.spr_main.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_main.Location = New System.Drawing.Point(0, 0)
        Me.spr_main.Name = "spr_main"
        Me.spr_main.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_main_Sheet1})
        Me.spr_main.Size = New System.Drawing.Size(673, 697)
        Me.spr_main.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.spr_main.TabIndex = 0
        Me.spr_main.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr_main.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr_main.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.spr_main.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        'spr_main_Sheet1
        Me.spr_main_Sheet1.Reset()
        Me.spr_main_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_main_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_main_Sheet1.ColumnCount = 5
        Me.spr_main_Sheet1.RowCount = 21
        Me.spr_main_Sheet1.RowHeader.ColumnCount = 4
        Me.spr_main_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin12", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, False, True, False, True, "ColumnHeaderDefaultEnhanced", "ColumnHeaderDefaultEnhanced", "RowHeaderDefaultEnhanced", "DataAreaDefault", "CornerDefaultEnhanced")
        Me.spr_main_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        Me.spr_main_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(0, 0).Locked = True
        Me.spr_main_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        Me.spr_main_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(0, 2).Border = ComplexBorder2
        Me.spr_main_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(0, 3).Border = ComplexBorder3
        Me.spr_main_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(0, 4).Border = ComplexBorder3
        Me.spr_main_Sheet1.Cells.Get(1, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(1, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(1, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(1, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(1, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(2, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(2, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(2, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(2, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(2, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(3, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(3, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(3, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(3, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(3, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(4, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(4, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(4, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(4, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(4, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(4, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(4, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(5, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(5, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(5, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(5, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(5, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(5, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(5, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(6, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(6, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(6, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(6, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(6, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(6, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(6, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(6, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(7, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(7, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(7, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(7, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(7, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(7, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(7, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(7, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(8, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(8, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(8, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(8, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(8, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(8, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(8, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(8, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(9, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(9, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(9, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(9, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(9, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(9, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(9, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(9, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(10, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(10, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(10, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(10, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(10, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(10, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(10, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(10, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(11, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(11, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(11, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(11, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(11, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(11, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(11, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(11, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(12, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(12, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(12, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(12, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(12, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(12, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(12, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(12, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(13, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(13, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(13, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(13, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(13, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(13, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(13, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(13, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(13, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(14, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(14, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(14, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(14, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(14, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(14, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(14, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(14, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(15, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(15, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(15, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(15, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(15, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(15, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(15, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(15, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(15, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(16, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(16, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(16, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(16, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(16, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(16, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(16, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(16, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(16, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(17, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(17, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(17, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(17, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(17, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(17, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(17, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(17, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(17, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(18, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(18, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(18, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(18, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(18, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(18, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(18, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(18, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(18, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(19, 0).Border = ComplexBorder4
        Me.spr_main_Sheet1.Cells.Get(19, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(19, 1).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(19, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(19, 2).Border = ComplexBorder5
        Me.spr_main_Sheet1.Cells.Get(19, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(19, 3).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(19, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(19, 4).Border = ComplexBorder6
        Me.spr_main_Sheet1.Cells.Get(20, 0).Border = ComplexBorder7
        Me.spr_main_Sheet1.Cells.Get(20, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(20, 1).Border = ComplexBorder8
        Me.spr_main_Sheet1.Cells.Get(20, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(20, 2).Border = ComplexBorder8
        Me.spr_main_Sheet1.Cells.Get(20, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(20, 3).Border = ComplexBorder9
        Me.spr_main_Sheet1.Cells.Get(20, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Cells.Get(20, 4).Border = ComplexBorder9
        Me.spr_main_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_main_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.spr_main_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_main_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.spr_main_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "양한방합계"
        Me.spr_main_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "한방"
        Me.spr_main_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "양방"
        Me.spr_main_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "비고"
        Me.spr_main_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_main_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_main_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.spr_main_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        Me.spr_main_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_main_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Columns.Get(0).Label = "양한방합계"
        Me.spr_main_Sheet1.Columns.Get(0).Tag = "양한방합계"
        Me.spr_main_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_main_Sheet1.Columns.Get(0).Width = 120.0!
        Me.spr_main_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_main_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Columns.Get(1).Label = "한방"
        Me.spr_main_Sheet1.Columns.Get(1).Tag = "한방"
        Me.spr_main_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_main_Sheet1.Columns.Get(1).Width = 120.0!
        Me.spr_main_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spr_main_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Columns.Get(2).Label = "양방"
        Me.spr_main_Sheet1.Columns.Get(2).Tag = "양방"
        Me.spr_main_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_main_Sheet1.Columns.Get(2).Width = 120.0!
        Me.spr_main_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spr_main_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Columns.Get(3).Label = "비고"
        Me.spr_main_Sheet1.Columns.Get(3).Tag = "비고"
        Me.spr_main_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_main_Sheet1.Columns.Get(3).Width = 120.0!
        Me.spr_main_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.spr_main_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_main_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_main_Sheet1.Columns.Get(4).Width = 43.0!
        Me.spr_main_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.DefaultStyle.Locked = False
        Me.spr_main_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_main_Sheet1.DisplayZero = False
        Me.spr_main_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spr_main_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.spr_main_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spr_main_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.spr_main_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.RowHeader.Cells.Get(0, 0).RowSpan = 11
        Me.spr_main_Sheet1.RowHeader.Cells.Get(0, 0).Value = "일" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "일" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "수" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "납" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "내" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "역"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(0, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(0, 1).Value = "수납 총계(ⓐ + ⓑ + ⓒ)"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(1, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(1, 1).Value = "ⓐ 현금수납계"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(2, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(2, 1).Value = "ⓑ 현금영수증수납계"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(3, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(3, 1).Value = "ⓒ 카드수납계"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(4, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(4, 1).Value = "통장입금액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(5, 1).RowSpan = 6
        Me.spr_main_Sheet1.RowHeader.Cells.Get(5, 1).Value = "구" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "분"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(5, 2).RowSpan = 2
        Me.spr_main_Sheet1.RowHeader.Cells.Get(5, 2).Value = "외래"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(5, 3).Value = "수납액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(6, 3).Value = "환불액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(7, 2).RowSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(7, 2).Value = "입원"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(7, 3).Value = "퇴원수납액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(8, 3).Value = "중간계산액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(9, 3).Value = "환불액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(10, 2).ColumnSpan = 2
        Me.spr_main_Sheet1.RowHeader.Cells.Get(10, 2).Value = "미수입금액"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(11, 0).RowSpan = 10
        Me.spr_main_Sheet1.RowHeader.Cells.Get(11, 0).Value = "진" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "료" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "환" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "자" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "수"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(11, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(11, 1).Value = "외래환자수"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(12, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(12, 1).Value = "초         진"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(13, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(13, 1).Value = "재         진"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(14, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(14, 1).Value = "가 정 간 호"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(15, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(15, 1).Value = "기         타"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(16, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(16, 1).Value = "전일 재원환자"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(17, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(17, 1).Value = "당일 입/퇴원환자"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(18, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(18, 1).Value = "당일 재원환자"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(19, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(19, 1).Value = "응급실 외래환자"
        Me.spr_main_Sheet1.RowHeader.Cells.Get(20, 1).ColumnSpan = 3
        Me.spr_main_Sheet1.RowHeader.Cells.Get(20, 1).Value = "응급실 입원환자"
        Me.spr_main_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_main_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.RowHeader.Columns.Get(3).Width = 84.0!
        Me.spr_main_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_main_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spr_main_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.spr_main_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_main_Sheet1.RowHeader.Rows.Get(0).Tag = "수납총계"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(1).Tag = "현금수납계"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(2).Tag = "현금영수증수납계"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(3).Tag = "카드수납계"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(4).Tag = "통장입금액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(5).Label = "수납액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(5).Tag = "외래수납액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(6).Label = "환불액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(6).Tag = "외래환불액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(7).Label = "퇴원수납액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(7).Tag = "입원퇴원수납액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(8).Label = "중간계산액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(8).Tag = "입원중간계산액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(9).Label = "환불액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(9).Tag = "입원환불액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(10).Tag = "미수입금액"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(11).Tag = "외래환자수"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(12).Tag = "초진"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(13).Tag = "재진"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(14).Tag = "가정간호"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(15).Tag = "기타"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(16).Tag = "전일재원환자"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(17).Tag = "당일입/퇴원환자"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(18).Tag = "당일재원환자"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(19).Tag = "응급실외래환자"
        Me.spr_main_Sheet1.RowHeader.Rows.Get(20).Tag = "응급실입원환자"
        Me.spr_main_Sheet1.Rows.Default.Height = 28.0!
        Me.spr_main_Sheet1.Rows.Get(0).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(0).Tag = "수납총계"
        Me.spr_main_Sheet1.Rows.Get(1).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(1).Tag = "현금수납계"
        Me.spr_main_Sheet1.Rows.Get(2).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(2).Tag = "현금영수증수납계"
        Me.spr_main_Sheet1.Rows.Get(3).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(3).Tag = "카드수납계"
        Me.spr_main_Sheet1.Rows.Get(4).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(4).Tag = "통장입금액"
        Me.spr_main_Sheet1.Rows.Get(5).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(5).Label = "수납액"
        Me.spr_main_Sheet1.Rows.Get(5).Tag = "외래수납액"
        Me.spr_main_Sheet1.Rows.Get(6).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(6).Label = "환불액"
        Me.spr_main_Sheet1.Rows.Get(6).Tag = "외래환불액"
        Me.spr_main_Sheet1.Rows.Get(7).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(7).Label = "퇴원수납액"
        Me.spr_main_Sheet1.Rows.Get(7).Tag = "입원퇴원수납액"
        Me.spr_main_Sheet1.Rows.Get(8).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(8).Label = "중간계산액"
        Me.spr_main_Sheet1.Rows.Get(8).Tag = "입원중간계산액"
        Me.spr_main_Sheet1.Rows.Get(9).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(9).Label = "환불액"
        Me.spr_main_Sheet1.Rows.Get(9).Tag = "입원환불액"
        Me.spr_main_Sheet1.Rows.Get(10).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(10).Tag = "미수입금액"
        Me.spr_main_Sheet1.Rows.Get(11).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(11).Tag = "외래환자수"
        Me.spr_main_Sheet1.Rows.Get(12).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(12).Tag = "초진"
        Me.spr_main_Sheet1.Rows.Get(13).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(13).Tag = "재진"
        Me.spr_main_Sheet1.Rows.Get(14).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(14).Tag = "가정간호"
        Me.spr_main_Sheet1.Rows.Get(15).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(15).Tag = "기타"
        Me.spr_main_Sheet1.Rows.Get(16).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(16).Tag = "전일재원환자"
        Me.spr_main_Sheet1.Rows.Get(17).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(17).Tag = "당일입/퇴원환자"
        Me.spr_main_Sheet1.Rows.Get(18).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(18).Tag = "당일재원환자"
        Me.spr_main_Sheet1.Rows.Get(19).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(19).Tag = "응급실외래환자"
        Me.spr_main_Sheet1.Rows.Get(20).Height = 29.0!
        Me.spr_main_Sheet1.Rows.Get(20).Tag = "응급실입원환자"
        Me.spr_main_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.SheetCornerStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_main_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_main_Sheet1.SheetCornerStyle.Locked = False
        Me.spr_main_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.spr_main_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_main_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        '  Restore formulas and custom names to use A1 reference style
        Me.spr_main_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'SplitContainer2
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer2.Panel1
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlSanction)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IbTeSpread)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        'SplitContainer2.Panel2
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(535, 697)
        Me.SplitContainer2.SplitterDistance = 215
        Me.SplitContainer2.TabIndex = 0
        'pnlSanction
        Me.pnlSanction.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSanction.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlSanction.Controls.Add(Me.SprSanction)
        Me.pnlSanction.Controls.Add(Me.PanelEx3)
        Me.pnlSanction.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSanction.Location = New System.Drawing.Point(100, 3)
        Me.pnlSanction.Name = "pnlSanction"
        Me.pnlSanction.Size = New System.Drawing.Size(345, 124)
        Me.pnlSanction.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSanction.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlSanction.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlSanction.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSanction.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSanction.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSanction.Style.GradientAngle = 90
        Me.pnlSanction.TabIndex = 1
        Me.pnlSanction.Visible = False
        'SprSanction
        Me.SprSanction.AccessibleDescription = ""
        Me.SprSanction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SprSanction.EditModeReplace = True
        Me.SprSanction.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.SprSanction.Location = New System.Drawing.Point(0, 37)
        Me.SprSanction.Name = "SprSanction"
        Me.SprSanction.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprSanction_Sheet1})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
    End Sub
End Class
End Namespace
