Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTongOld
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        pnlBar = New Panel()
        cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        lblInfo = New DevComponents.DotNetBar.LabelX()
        sprList = New FarPoint.Win.Spread.FpSpread()
        sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        sprList_Sheet2 = New FarPoint.Win.Spread.SheetView()
        sprList_Sheet3 = New FarPoint.Win.Spread.SheetView()
        ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        TongGraph1 = New pelnodexControls.TongGraph()
        com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Panel1 = New Panel()
        opt_Period3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        opt_Period2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        opt_Period1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Panel2 = New Panel()
        opt_Gubun3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        opt_Gubun2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        opt_Gubun1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        com_GongSang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Panel6 = New Panel()
        Opt_inwon = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Opt_Gunsu = New DevComponents.DotNetBar.Controls.CheckBoxX()
        LabelX1 = New DevComponents.DotNetBar.LabelX()
        pnlIbGubun = New Panel()
        opt_Je = New DevComponents.DotNetBar.Controls.CheckBoxX()
        opt_Te = New DevComponents.DotNetBar.Controls.CheckBoxX()
        opt_Ib = New DevComponents.DotNetBar.Controls.CheckBoxX()
        lblcrit = New DevComponents.DotNetBar.LabelX()
        LabelX6 = New DevComponents.DotNetBar.LabelX()
        LabelX5 = New DevComponents.DotNetBar.LabelX()
        LabelX3 = New DevComponents.DotNetBar.LabelX()
        LabelX2 = New DevComponents.DotNetBar.LabelX()
        pnlBar.SuspendLayout()
        CType(sprList, ComponentModel.ISupportInitialize).BeginInit()
        CType(sprList_Sheet1, ComponentModel.ISupportInitialize).BeginInit()
        CType(sprList_Sheet2, ComponentModel.ISupportInitialize).BeginInit()
        CType(sprList_Sheet3, ComponentModel.ISupportInitialize).BeginInit()
        ExpandablePanel1.SuspendLayout()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        Panel6.SuspendLayout()
        pnlIbGubun.SuspendLayout()
        SuspendLayout()
        ' 
        ' pnlBar
        ' 
        pnlBar.BackColor = System.Drawing.Color.White
        pnlBar.Controls.Add(cBar)
        pnlBar.Controls.Add(lblInfo)
        pnlBar.Location = New Point(12, 396)
        pnlBar.Name = "pnlBar"
        pnlBar.Size = New Size(1165, 126)
        pnlBar.TabIndex = 125
        pnlBar.Visible = False
        ' 
        ' cBar
        ' 
        cBar.BackColor = System.Drawing.Color.White
        cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        cBar.Location = New Point(136, 9)
        cBar.Name = "cBar"
        cBar.ProgressColor = System.Drawing.Color.SeaGreen
        cBar.ProgressTextVisible = True
        cBar.Size = New Size(165, 108)
        cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        cBar.TabIndex = 2
        ' 
        ' lblInfo
        ' 
        lblInfo.AutoSize = True
        lblInfo.BackColor = System.Drawing.Color.White
        lblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        lblInfo.Location = New Point(325, 49)
        lblInfo.Name = "lblInfo"
        lblInfo.Size = New Size(59, 16)
        lblInfo.TabIndex = 3
        lblInfo.Text = "LabelX14"
        ' 
        ' sprList
        ' 
        sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        sprList.Dock = DockStyle.Fill
        sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CByte(121), CByte(121), CByte(121))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CByte(255), CByte(255), CByte(255))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CByte(171), CByte(171), CByte(171))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CByte(219), CByte(219), CByte(219))
        sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer4
        sprList.Location = New Point(0, 139)
        sprList.Name = "sprList"
        sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {sprList_Sheet1, sprList_Sheet2, sprList_Sheet3})
        sprList.Size = New Size(1199, 599)
        sprList.TabIndex = 124
        sprList.TabStripInsertTab = False
        sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CByte(121), CByte(121), CByte(121))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CByte(255), CByte(255), CByte(255))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CByte(171), CByte(171), CByte(171))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CByte(219), CByte(219), CByte(219))
        sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer1
        ' 
        ' sprList_Sheet1
        ' 
        sprList_Sheet1.Reset()
        sprList_Sheet1.SheetName = "Sheet1"
        sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprList_Sheet1.ColumnCount = 5
        sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "연령"
        sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "남성"
        sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "여성"
        sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "기타"
        sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "합계"
        sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList_Sheet1.Columns.Get(0).Label = "연령"
        sprList_Sheet1.Columns.Get(0).Locked = True
        sprList_Sheet1.Columns.Get(0).Tag = "연령"
        sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet1.Columns.Get(0).Width = 190.0F
        sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet1.Columns.Get(1).Label = "남성"
        sprList_Sheet1.Columns.Get(1).Locked = True
        sprList_Sheet1.Columns.Get(1).Tag = "남성"
        sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet1.Columns.Get(1).Width = 190.0F
        sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet1.Columns.Get(2).Label = "여성"
        sprList_Sheet1.Columns.Get(2).Locked = True
        sprList_Sheet1.Columns.Get(2).Tag = "여성"
        sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet1.Columns.Get(2).Width = 190.0F
        sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet1.Columns.Get(3).Label = "기타"
        sprList_Sheet1.Columns.Get(3).Locked = True
        sprList_Sheet1.Columns.Get(3).Tag = "기타"
        sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet1.Columns.Get(3).Width = 190.0F
        sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet1.Columns.Get(4).Label = "합계"
        sprList_Sheet1.Columns.Get(4).Locked = True
        sprList_Sheet1.Columns.Get(4).Tag = "합계"
        sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet1.Columns.Get(4).Width = 190.0F
        sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.DefaultStyle.Locked = False
        sprList_Sheet1.DisplayZero = False
        sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList_Sheet1.Protect = True
        sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        sprList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet1.SheetCornerStyle.Locked = False
        sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        ' 
        ' sprList_Sheet2
        ' 
        sprList_Sheet2.Reset()
        sprList_Sheet2.SheetName = "Sheet2"
        sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprList_Sheet2.ColumnCount = 15
        sprList_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        sprList_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "1세이하"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "3세이하"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "7세이하"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "10대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "20대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "30대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "40대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 8).Value = "50대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 9).Value = "60대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 10).Value = "70대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 11).Value = "80대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 12).Value = "90대"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 13).Value = "기타"
        sprList_Sheet2.ColumnHeader.Cells.Get(0, 14).Value = "합계"
        sprList_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        sprList_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList_Sheet2.Columns.Get(0).Label = "날짜"
        sprList_Sheet2.Columns.Get(0).Width = 92.0F
        sprList_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(1).Label = "1세이하"
        sprList_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(2).Label = "3세이하"
        sprList_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(3).Label = "7세이하"
        sprList_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(4).Label = "10대"
        sprList_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(5).Label = "20대"
        sprList_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(6).Label = "30대"
        sprList_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(7).Label = "40대"
        sprList_Sheet2.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(8).Label = "50대"
        sprList_Sheet2.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(9).Label = "60대"
        sprList_Sheet2.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(10).Label = "70대"
        sprList_Sheet2.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(11).Label = "80대"
        sprList_Sheet2.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(12).Label = "90대"
        sprList_Sheet2.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(13).Label = "기타"
        sprList_Sheet2.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        sprList_Sheet2.Columns.Get(14).Label = "합계"
        sprList_Sheet2.Columns.Get(14).Width = 88.0F
        sprList_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.DefaultStyle.Locked = False
        sprList_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.FilterBar.DefaultStyle.Locked = False
        sprList_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.FilterBarHeaderStyle.Locked = False
        sprList_Sheet2.Protect = True
        sprList_Sheet2.RowHeader.Columns.Default.Resizable = False
        sprList_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.RowHeader.DefaultStyle.Locked = False
        sprList_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet2.SheetCornerStyle.Locked = False
        sprList_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        ' 
        ' sprList_Sheet3
        ' 
        sprList_Sheet3.Reset()
        sprList_Sheet3.SheetName = "Sheet3"
        sprList_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        ' Formulas and custom names must be loaded with R1C1 reference style
        sprList_Sheet3.ColumnCount = 5
        sprList_Sheet3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.ColumnFooter.DefaultStyle.Locked = False
        sprList_Sheet3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.ColumnFooterSheetCornerStyle.Locked = False
        sprList_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        sprList_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "남성"
        sprList_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "여성"
        sprList_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "기타"
        sprList_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "합계"
        sprList_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        sprList_Sheet3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList_Sheet3.Columns.Get(0).Label = "날짜"
        sprList_Sheet3.Columns.Get(0).Width = 190.0F
        sprList_Sheet3.Columns.Get(1).Label = "남성"
        sprList_Sheet3.Columns.Get(1).Width = 190.0F
        sprList_Sheet3.Columns.Get(2).Label = "여성"
        sprList_Sheet3.Columns.Get(2).Width = 190.0F
        sprList_Sheet3.Columns.Get(3).Label = "기타"
        sprList_Sheet3.Columns.Get(3).Width = 190.0F
        sprList_Sheet3.Columns.Get(4).Label = "합계"
        sprList_Sheet3.Columns.Get(4).Width = 190.0F
        sprList_Sheet3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.DefaultStyle.Locked = False
        sprList_Sheet3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.FilterBar.DefaultStyle.Locked = False
        sprList_Sheet3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.FilterBarHeaderStyle.Locked = False
        sprList_Sheet3.Protect = True
        sprList_Sheet3.RowHeader.Columns.Default.Resizable = False
        sprList_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.RowHeader.DefaultStyle.Locked = False
        sprList_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        sprList_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        sprList_Sheet3.SheetCornerStyle.Locked = False
        sprList_Sheet3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        ' 
        ' ExpandablePanel1
        ' 
        ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        ExpandablePanel1.Controls.Add(TongGraph1)
        ExpandablePanel1.Controls.Add(com_Jinchal)
        ExpandablePanel1.Controls.Add(Panel1)
        ExpandablePanel1.Controls.Add(Panel2)
        ExpandablePanel1.Controls.Add(com_GongSang)
        ExpandablePanel1.Controls.Add(Panel6)
        ExpandablePanel1.Controls.Add(LabelX1)
        ExpandablePanel1.Controls.Add(pnlIbGubun)
        ExpandablePanel1.Controls.Add(lblcrit)
        ExpandablePanel1.Controls.Add(LabelX6)
        ExpandablePanel1.Controls.Add(LabelX5)
        ExpandablePanel1.Controls.Add(LabelX3)
        ExpandablePanel1.Controls.Add(LabelX2)
        ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        ExpandablePanel1.Dock = DockStyle.Top
        ExpandablePanel1.HideControlsWhenCollapsed = True
        ExpandablePanel1.Location = New Point(0, 0)
        ExpandablePanel1.Name = "ExpandablePanel1"
        ExpandablePanel1.Size = New Size(1199, 139)
        ExpandablePanel1.Style.Alignment = StringAlignment.Center
        ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        ExpandablePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        ExpandablePanel1.Style.GradientAngle = 90
        ExpandablePanel1.TabIndex = 126
        ExpandablePanel1.TitleStyle.Alignment = StringAlignment.Center
        ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ExpandablePanel1.TitleStyle.GradientAngle = 90
        ExpandablePanel1.TitleText = "세부검색조건"
        ' 
        ' TongGraph1
        ' 
        TongGraph1.BackColor = System.Drawing.Color.Transparent
        TongGraph1.Location = New Point(544, 80)
        TongGraph1.Name = "TongGraph1"
        TongGraph1.SharedChkChecked = False
        TongGraph1.SharedCmbGubun = ""
        TongGraph1.SharedCmbGubunVisible = True
        TongGraph1.SharedCmbOptionTxt = ""
        TongGraph1.SharedCmbOptionVisible = True
        TongGraph1.SharedCmbTxt = ""
        TongGraph1.SharedCmkTxt = ""
        TongGraph1.SharedCmkVisible = True
        TongGraph1.SharedTxt = ""
        TongGraph1.Size = New Size(404, 59)
        TongGraph1.TabIndex = 37
        ' 
        ' com_Jinchal
        ' 
        com_Jinchal.DisplayMember = "Text"
        com_Jinchal.DrawMode = DrawMode.OwnerDrawFixed
        com_Jinchal.FormattingEnabled = True
        com_Jinchal.ItemHeight = 15
        com_Jinchal.Location = New Point(100, 31)
        com_Jinchal.Name = "com_Jinchal"
        com_Jinchal.Size = New Size(121, 21)
        com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        com_Jinchal.TabIndex = 32
        ' 
        ' Panel1
        ' 
        Panel1.BackColor = System.Drawing.Color.Transparent
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(opt_Period3)
        Panel1.Controls.Add(opt_Period2)
        Panel1.Controls.Add(opt_Period1)
        Panel1.Enabled = False
        Panel1.Location = New Point(544, 54)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(273, 24)
        Panel1.TabIndex = 31
        ' 
        ' opt_Period3
        ' 
        opt_Period3.AutoSize = True
        opt_Period3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Period3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Period3.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Period3.Location = New Point(180, 2)
        opt_Period3.Name = "opt_Period3"
        opt_Period3.Size = New Size(88, 18)
        opt_Period3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Period3.TabIndex = 11
        opt_Period3.Text = "요일별통계"
        ' 
        ' opt_Period2
        ' 
        opt_Period2.AutoSize = True
        opt_Period2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Period2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Period2.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Period2.Location = New Point(94, 2)
        opt_Period2.Name = "opt_Period2"
        opt_Period2.Size = New Size(76, 18)
        opt_Period2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Period2.TabIndex = 11
        opt_Period2.Text = "월별통계"
        ' 
        ' opt_Period1
        ' 
        opt_Period1.AutoSize = True
        opt_Period1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Period1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Period1.Checked = True
        opt_Period1.CheckState = CheckState.Checked
        opt_Period1.CheckValue = "Y"
        opt_Period1.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Period1.Location = New Point(10, 2)
        opt_Period1.Name = "opt_Period1"
        opt_Period1.Size = New Size(76, 18)
        opt_Period1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Period1.TabIndex = 10
        opt_Period1.Text = "일별통계"
        ' 
        ' Panel2
        ' 
        Panel2.BackColor = System.Drawing.Color.Transparent
        Panel2.BorderStyle = BorderStyle.FixedSingle
        Panel2.Controls.Add(opt_Gubun3)
        Panel2.Controls.Add(opt_Gubun2)
        Panel2.Controls.Add(opt_Gubun1)
        Panel2.Location = New Point(295, 54)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(226, 24)
        Panel2.TabIndex = 31
        ' 
        ' opt_Gubun3
        ' 
        opt_Gubun3.AutoSize = True
        opt_Gubun3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Gubun3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Gubun3.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Gubun3.Location = New Point(164, 2)
        opt_Gubun3.Name = "opt_Gubun3"
        opt_Gubun3.Size = New Size(51, 18)
        opt_Gubun3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Gubun3.TabIndex = 11
        opt_Gubun3.Text = "성별"
        ' 
        ' opt_Gubun2
        ' 
        opt_Gubun2.AutoSize = True
        opt_Gubun2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Gubun2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Gubun2.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Gubun2.Location = New Point(91, 2)
        opt_Gubun2.Name = "opt_Gubun2"
        opt_Gubun2.Size = New Size(64, 18)
        opt_Gubun2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Gubun2.TabIndex = 11
        opt_Gubun2.Text = "연령별"
        ' 
        ' opt_Gubun1
        ' 
        opt_Gubun1.AutoSize = True
        opt_Gubun1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Gubun1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Gubun1.Checked = True
        opt_Gubun1.CheckState = CheckState.Checked
        opt_Gubun1.CheckValue = "Y"
        opt_Gubun1.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Gubun1.Location = New Point(10, 2)
        opt_Gubun1.Name = "opt_Gubun1"
        opt_Gubun1.Size = New Size(76, 18)
        opt_Gubun1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Gubun1.TabIndex = 10
        opt_Gubun1.Text = "성별연령"
        ' 
        ' com_GongSang
        ' 
        com_GongSang.DrawMode = DrawMode.OwnerDrawFixed
        com_GongSang.DropDownStyle = ComboBoxStyle.DropDownList
        com_GongSang.Font = New Font("돋움", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        com_GongSang.FormattingEnabled = True
        com_GongSang.ItemHeight = 17
        com_GongSang.Location = New Point(100, 80)
        com_GongSang.Name = "com_GongSang"
        com_GongSang.Size = New Size(124, 23)
        com_GongSang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        com_GongSang.TabIndex = 23
        ' 
        ' Panel6
        ' 
        Panel6.BackColor = System.Drawing.Color.Transparent
        Panel6.BorderStyle = BorderStyle.FixedSingle
        Panel6.Controls.Add(Opt_inwon)
        Panel6.Controls.Add(Opt_Gunsu)
        Panel6.Location = New Point(842, 54)
        Panel6.Name = "Panel6"
        Panel6.Size = New Size(156, 24)
        Panel6.TabIndex = 24
        ' 
        ' Opt_inwon
        ' 
        Opt_inwon.AutoSize = True
        Opt_inwon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Opt_inwon.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Opt_inwon.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        Opt_inwon.Location = New Point(84, 2)
        Opt_inwon.Name = "Opt_inwon"
        Opt_inwon.Size = New Size(64, 18)
        Opt_inwon.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Opt_inwon.TabIndex = 11
        Opt_inwon.Text = "인원별"
        ' 
        ' Opt_Gunsu
        ' 
        Opt_Gunsu.AutoSize = True
        Opt_Gunsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Opt_Gunsu.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Opt_Gunsu.Checked = True
        Opt_Gunsu.CheckState = CheckState.Checked
        Opt_Gunsu.CheckValue = "Y"
        Opt_Gunsu.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        Opt_Gunsu.Location = New Point(11, 2)
        Opt_Gunsu.Name = "Opt_Gunsu"
        Opt_Gunsu.Size = New Size(64, 18)
        Opt_Gunsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Opt_Gunsu.TabIndex = 10
        Opt_Gunsu.Text = "건수별"
        ' 
        ' LabelX1
        ' 
        LabelX1.BackColor = System.Drawing.Color.Transparent
        LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX1.Font = New Font("돋움", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(129))
        LabelX1.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(64))
        LabelX1.Location = New Point(12, 33)
        LabelX1.Name = "LabelX1"
        LabelX1.Size = New Size(64, 19)
        LabelX1.Symbol = ChrW(&HF0DA)
        LabelX1.SymbolSize = 10.0F
        LabelX1.TabIndex = 4
        LabelX1.Text = "진료실"
        ' 
        ' pnlIbGubun
        ' 
        pnlIbGubun.BackColor = System.Drawing.Color.Transparent
        pnlIbGubun.BorderStyle = BorderStyle.FixedSingle
        pnlIbGubun.Controls.Add(opt_Je)
        pnlIbGubun.Controls.Add(opt_Te)
        pnlIbGubun.Controls.Add(opt_Ib)
        pnlIbGubun.Location = New Point(100, 54)
        pnlIbGubun.Name = "pnlIbGubun"
        pnlIbGubun.Size = New Size(167, 24)
        pnlIbGubun.TabIndex = 21
        ' 
        ' opt_Je
        ' 
        opt_Je.AutoSize = True
        opt_Je.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Je.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Je.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Je.Location = New Point(113, 2)
        opt_Je.Name = "opt_Je"
        opt_Je.Size = New Size(51, 18)
        opt_Je.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Je.TabIndex = 12
        opt_Je.Text = "재원"
        ' 
        ' opt_Te
        ' 
        opt_Te.AutoSize = True
        opt_Te.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Te.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Te.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Te.Location = New Point(59, 2)
        opt_Te.Name = "opt_Te"
        opt_Te.Size = New Size(51, 18)
        opt_Te.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Te.TabIndex = 11
        opt_Te.Text = "퇴원"
        ' 
        ' opt_Ib
        ' 
        opt_Ib.AutoSize = True
        opt_Ib.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        opt_Ib.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        opt_Ib.Checked = True
        opt_Ib.CheckState = CheckState.Checked
        opt_Ib.CheckValue = "Y"
        opt_Ib.Font = New Font("돋움", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(129))
        opt_Ib.Location = New Point(7, 2)
        opt_Ib.Name = "opt_Ib"
        opt_Ib.Size = New Size(51, 18)
        opt_Ib.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        opt_Ib.TabIndex = 10
        opt_Ib.Text = "입원"
        ' 
        ' lblcrit
        ' 
        lblcrit.BackColor = System.Drawing.Color.Transparent
        lblcrit.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        lblcrit.Font = New Font("돋움", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(129))
        lblcrit.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(64))
        lblcrit.Location = New Point(12, 59)
        lblcrit.Name = "lblcrit"
        lblcrit.Size = New Size(87, 19)
        lblcrit.Symbol = ChrW(&HF0DA)
        lblcrit.SymbolSize = 10.0F
        lblcrit.TabIndex = 11
        lblcrit.Text = "출력기준"
        ' 
        ' LabelX6
        ' 
        LabelX6.BackColor = System.Drawing.Color.Transparent
        LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX6.Font = New Font("돋움", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(129))
        LabelX6.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(64))
        LabelX6.Location = New Point(839, 33)
        LabelX6.Name = "LabelX6"
        LabelX6.Size = New Size(87, 19)
        LabelX6.Symbol = ChrW(&HF0DA)
        LabelX6.SymbolSize = 10.0F
        LabelX6.TabIndex = 12
        LabelX6.Text = "자료구분"
        ' 
        ' LabelX5
        ' 
        LabelX5.BackColor = System.Drawing.Color.Transparent
        LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX5.Font = New Font("돋움", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(129))
        LabelX5.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(64))
        LabelX5.Location = New Point(12, 85)
        LabelX5.Name = "LabelX5"
        LabelX5.Size = New Size(87, 19)
        LabelX5.Symbol = ChrW(&HF0DA)
        LabelX5.SymbolSize = 10.0F
        LabelX5.TabIndex = 13
        LabelX5.Text = "공상"
        ' 
        ' LabelX3
        ' 
        LabelX3.BackColor = System.Drawing.Color.Transparent
        LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX3.Font = New Font("돋움", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(129))
        LabelX3.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(64))
        LabelX3.Location = New Point(541, 33)
        LabelX3.Name = "LabelX3"
        LabelX3.Size = New Size(87, 19)
        LabelX3.Symbol = ChrW(&HF0DA)
        LabelX3.SymbolSize = 10.0F
        LabelX3.TabIndex = 12
        LabelX3.Text = "기간구분"
        ' 
        ' LabelX2
        ' 
        LabelX2.BackColor = System.Drawing.Color.Transparent
        LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX2.Font = New Font("돋움", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(129))
        LabelX2.ForeColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(64))
        LabelX2.Location = New Point(292, 33)
        LabelX2.Name = "LabelX2"
        LabelX2.Size = New Size(87, 19)
        LabelX2.Symbol = ChrW(&HF0DA)
        LabelX2.SymbolSize = 10.0F
        LabelX2.TabIndex = 12
        LabelX2.Text = "구분"
        ' 
        ' frmTongOld
        ' 
        AutoScaleDimensions = New SizeF(7.0F, 12.0F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1199, 738)
        Controls.Add(pnlBar)
        Controls.Add(sprList)
        Controls.Add(ExpandablePanel1)
        DoubleBuffered = True
        Name = "frmTongOld"
        Text = "frmTongOld"
        pnlBar.ResumeLayout(False)
        pnlBar.PerformLayout()
        CType(sprList, ComponentModel.ISupportInitialize).EndInit()
        CType(sprList_Sheet1, ComponentModel.ISupportInitialize).EndInit()
        CType(sprList_Sheet2, ComponentModel.ISupportInitialize).EndInit()
        CType(sprList_Sheet3, ComponentModel.ISupportInitialize).EndInit()
        ExpandablePanel1.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Panel6.ResumeLayout(False)
        Panel6.PerformLayout()
        pnlIbGubun.ResumeLayout(False)
        pnlIbGubun.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBar As Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Panel1 As Panel
    Public WithEvents opt_Period3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Period2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Period1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Panel2 As Panel
    Public WithEvents opt_Gubun3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Gubun2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Gubun1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents com_GongSang As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Panel6 As Panel
    Public WithEvents Opt_inwon As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Gunsu As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Public WithEvents opt_Je As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Te As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Ib As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents pnlIbGubun As Panel
    Public WithEvents lblcrit As DevComponents.DotNetBar.LabelX
    Friend WithEvents TongGraph1 As pelnodexControls.TongGraph
End Class
End Namespace
