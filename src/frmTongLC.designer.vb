Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongLC
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Me.pnlBar = New System.Windows.Forms.Panel()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TongGraph1 = New cspControls.TongGraph()
        Me.chk_List = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.opt_Gubun3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Old = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Gubun2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Gubun1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.com_GongSang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Opt_inwon = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Opt_Gunsu = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlIbGubun = New System.Windows.Forms.Panel()
        Me.opt_Je = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Te = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.opt_Ib = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblcrit = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.pnlBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnlIbGubun.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBar
        '
        Me.pnlBar.BackColor = System.Drawing.Color.White
        Me.pnlBar.Controls.Add(Me.cBar)
        Me.pnlBar.Controls.Add(Me.lblInfo)
        Me.pnlBar.Location = New System.Drawing.Point(12, 396)
        Me.pnlBar.Name = "pnlBar"
        Me.pnlBar.Size = New System.Drawing.Size(1165, 126)
        Me.pnlBar.TabIndex = 118
        Me.pnlBar.Visible = False
        '
        'cBar
        '
        Me.cBar.BackColor = System.Drawing.Color.White
        '
        '
        '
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
        '
        '
        '
        Me.lblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblInfo.Location = New System.Drawing.Point(325, 49)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(59, 16)
        Me.lblInfo.TabIndex = 3
        Me.lblInfo.Text = "LabelX14"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet3, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprList.Location = New System.Drawing.Point(0, 111)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1, Me.sprList_Sheet2, Me.sprList_Sheet3})
        Me.sprList.Size = New System.Drawing.Size(1199, 627)
        Me.sprList.TabIndex = 117
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Never
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprList.SetActiveViewport(1, -1, -1)
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 6
        Me.sprList_Sheet1.RowCount = 1
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "우편번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "주소"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "남"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "여"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "기타"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "합계"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "우편번호"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "우편번호"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 86.0!
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(1).Label = "주소"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "주소"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 534.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "남"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "남"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Label = "여"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "여"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "기타"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "기타"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "합계"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "합계"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 98.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.DisplayZero = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_Sheet2
        '
        Me.sprList_Sheet2.Reset()
        Me.sprList_Sheet2.SheetName = "Sheet2"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet2.ColumnCount = 7
        Me.sprList_Sheet2.RowCount = 0
        Me.sprList_Sheet2.ActiveColumnIndex = -1
        Me.sprList_Sheet2.ActiveRowIndex = -1
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "우편번호"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "주소"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "차트번호"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "주민번호"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "전화번호"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "입원일자"
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(0).Label = "우편번호"
        Me.sprList_Sheet2.Columns.Get(0).Locked = True
        Me.sprList_Sheet2.Columns.Get(0).Width = 86.0!
        Me.sprList_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(1).Label = "주소"
        Me.sprList_Sheet2.Columns.Get(1).Locked = True
        Me.sprList_Sheet2.Columns.Get(1).Width = 534.0!
        Me.sprList_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(2).Label = "차트번호"
        Me.sprList_Sheet2.Columns.Get(2).Locked = True
        Me.sprList_Sheet2.Columns.Get(2).Width = 87.0!
        Me.sprList_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(3).Label = "수진자명"
        Me.sprList_Sheet2.Columns.Get(3).Locked = True
        Me.sprList_Sheet2.Columns.Get(3).Width = 87.0!
        Me.sprList_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(4).Label = "주민번호"
        Me.sprList_Sheet2.Columns.Get(4).Locked = True
        Me.sprList_Sheet2.Columns.Get(4).Width = 87.0!
        Me.sprList_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(5).Label = "전화번호"
        Me.sprList_Sheet2.Columns.Get(5).Locked = True
        Me.sprList_Sheet2.Columns.Get(5).Width = 87.0!
        Me.sprList_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(6).Label = "입원일자"
        Me.sprList_Sheet2.Columns.Get(6).Locked = True
        Me.sprList_Sheet2.Columns.Get(6).Width = 87.0!
        Me.sprList_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.DefaultStyle.Locked = False
        Me.sprList_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet2.Protect = True
        Me.sprList_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet2.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprList_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.Locked = False
        Me.sprList_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_Sheet3
        '
        Me.sprList_Sheet3.Reset()
        Me.sprList_Sheet3.SheetName = "Sheet3"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet3.ColumnCount = 10
        Me.sprList_Sheet3.RowCount = 1
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 0).Value = "우편번호"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "10대 <"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "10대"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "20대"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "30대"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 5).Value = "40대"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 6).Value = "50대"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 7).Value = "60대 >"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 8).Value = "기타"
        Me.sprList_Sheet3.ColumnHeader.Cells.Get(0, 9).Value = "합계"
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet3.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet3.Columns.Get(0).Label = "우편번호"
        Me.sprList_Sheet3.Columns.Get(0).Locked = True
        Me.sprList_Sheet3.Columns.Get(0).Tag = "우편번호"
        Me.sprList_Sheet3.Columns.Get(0).Width = 86.0!
        Me.sprList_Sheet3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(1).Label = "10대 <"
        Me.sprList_Sheet3.Columns.Get(1).Locked = True
        Me.sprList_Sheet3.Columns.Get(1).Tag = "10대 <"
        Me.sprList_Sheet3.Columns.Get(1).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(2).Label = "10대"
        Me.sprList_Sheet3.Columns.Get(2).Locked = True
        Me.sprList_Sheet3.Columns.Get(2).Tag = "10대"
        Me.sprList_Sheet3.Columns.Get(2).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(3).Label = "20대"
        Me.sprList_Sheet3.Columns.Get(3).Locked = True
        Me.sprList_Sheet3.Columns.Get(3).Tag = "20대"
        Me.sprList_Sheet3.Columns.Get(3).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(4).Label = "30대"
        Me.sprList_Sheet3.Columns.Get(4).Locked = True
        Me.sprList_Sheet3.Columns.Get(4).Tag = "30대"
        Me.sprList_Sheet3.Columns.Get(4).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(5).Label = "40대"
        Me.sprList_Sheet3.Columns.Get(5).Locked = True
        Me.sprList_Sheet3.Columns.Get(5).Tag = "40대"
        Me.sprList_Sheet3.Columns.Get(5).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(6).Label = "50대"
        Me.sprList_Sheet3.Columns.Get(6).Locked = True
        Me.sprList_Sheet3.Columns.Get(6).Tag = "50대"
        Me.sprList_Sheet3.Columns.Get(6).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(7).Label = "60대 >"
        Me.sprList_Sheet3.Columns.Get(7).Locked = True
        Me.sprList_Sheet3.Columns.Get(7).Tag = "60대 >"
        Me.sprList_Sheet3.Columns.Get(7).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(8).Label = "기타"
        Me.sprList_Sheet3.Columns.Get(8).Locked = True
        Me.sprList_Sheet3.Columns.Get(8).Tag = "기타"
        Me.sprList_Sheet3.Columns.Get(8).Width = 76.0!
        Me.sprList_Sheet3.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet3.Columns.Get(9).Label = "합계"
        Me.sprList_Sheet3.Columns.Get(9).Locked = True
        Me.sprList_Sheet3.Columns.Get(9).Tag = "합계"
        Me.sprList_Sheet3.Columns.Get(9).Width = 76.0!
        Me.sprList_Sheet3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.DefaultStyle.Locked = False
        Me.sprList_Sheet3.DisplayZero = False
        Me.sprList_Sheet3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet3.Protect = True
        Me.sprList_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet3.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprList_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet3.SheetCornerStyle.Locked = False
        Me.sprList_Sheet3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.TongGraph1)
        Me.ExpandablePanel1.Controls.Add(Me.chk_List)
        Me.ExpandablePanel1.Controls.Add(Me.com_Jinchal)
        Me.ExpandablePanel1.Controls.Add(Me.Panel2)
        Me.ExpandablePanel1.Controls.Add(Me.com_GongSang)
        Me.ExpandablePanel1.Controls.Add(Me.Panel6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX1)
        Me.ExpandablePanel1.Controls.Add(Me.pnlIbGubun)
        Me.ExpandablePanel1.Controls.Add(Me.lblcrit)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX6)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX5)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX2)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 111)
        '
        '
        '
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
        '
        'TongGraph1
        '
        Me.TongGraph1.BackColor = System.Drawing.Color.Transparent
        Me.TongGraph1.Location = New System.Drawing.Point(783, 49)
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
        Me.TongGraph1.Size = New System.Drawing.Size(404, 60)
        Me.TongGraph1.TabIndex = 36
        '
        'chk_List
        '
        Me.chk_List.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_List.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_List.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_List.Location = New System.Drawing.Point(700, 51)
        Me.chk_List.Name = "chk_List"
        Me.chk_List.Size = New System.Drawing.Size(91, 19)
        Me.chk_List.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_List.TabIndex = 19
        Me.chk_List.Text = "리스트보기"
        Me.chk_List.TextColor = System.Drawing.Color.Navy
        '
        'com_Jinchal
        '
        Me.com_Jinchal.DisplayMember = "Text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 15
        Me.com_Jinchal.Location = New System.Drawing.Point(99, 31)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(121, 21)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Jinchal.TabIndex = 32
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.opt_Gubun3)
        Me.Panel2.Controls.Add(Me.chk_Old)
        Me.Panel2.Controls.Add(Me.opt_Gubun2)
        Me.Panel2.Controls.Add(Me.opt_Gubun1)
        Me.Panel2.Location = New System.Drawing.Point(292, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(283, 53)
        Me.Panel2.TabIndex = 31
        '
        'opt_Gubun3
        '
        Me.opt_Gubun3.AutoSize = True
        '
        '
        '
        Me.opt_Gubun3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Gubun3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Gubun3.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Gubun3.Location = New System.Drawing.Point(175, 7)
        Me.opt_Gubun3.Name = "opt_Gubun3"
        Me.opt_Gubun3.Size = New System.Drawing.Size(77, 18)
        Me.opt_Gubun3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Gubun3.TabIndex = 15
        Me.opt_Gubun3.Tag = "1"
        Me.opt_Gubun3.Text = "동(읍,면)"
        '
        'chk_Old
        '
        Me.chk_Old.AutoSize = True
        '
        '
        '
        Me.chk_Old.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Old.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Old.Location = New System.Drawing.Point(6, 31)
        Me.chk_Old.Name = "chk_Old"
        Me.chk_Old.Size = New System.Drawing.Size(121, 18)
        Me.chk_Old.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Old.TabIndex = 16
        Me.chk_Old.Text = "지역 연령별 집계"
        '
        'opt_Gubun2
        '
        Me.opt_Gubun2.AutoSize = True
        '
        '
        '
        Me.opt_Gubun2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Gubun2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Gubun2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Gubun2.Location = New System.Drawing.Point(90, 7)
        Me.opt_Gubun2.Name = "opt_Gubun2"
        Me.opt_Gubun2.Size = New System.Drawing.Size(77, 18)
        Me.opt_Gubun2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Gubun2.TabIndex = 14
        Me.opt_Gubun2.Tag = "1"
        Me.opt_Gubun2.Text = "시(군,구)"
        '
        'opt_Gubun1
        '
        Me.opt_Gubun1.AutoSize = True
        '
        '
        '
        Me.opt_Gubun1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Gubun1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Gubun1.Checked = True
        Me.opt_Gubun1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Gubun1.CheckValue = "Y"
        Me.opt_Gubun1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Gubun1.Location = New System.Drawing.Point(3, 7)
        Me.opt_Gubun1.Name = "opt_Gubun1"
        Me.opt_Gubun1.Size = New System.Drawing.Size(81, 18)
        Me.opt_Gubun1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Gubun1.TabIndex = 13
        Me.opt_Gubun1.Tag = "1"
        Me.opt_Gubun1.Text = "광역시,도"
        '
        'com_GongSang
        '
        Me.com_GongSang.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_GongSang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.com_GongSang.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.com_GongSang.FormattingEnabled = True
        Me.com_GongSang.ItemHeight = 17
        Me.com_GongSang.Location = New System.Drawing.Point(99, 80)
        Me.com_GongSang.Name = "com_GongSang"
        Me.com_GongSang.Size = New System.Drawing.Size(124, 23)
        Me.com_GongSang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_GongSang.TabIndex = 23
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Opt_inwon)
        Me.Panel6.Controls.Add(Me.Opt_Gunsu)
        Me.Panel6.Location = New System.Drawing.Point(584, 51)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(110, 53)
        Me.Panel6.TabIndex = 24
        '
        'Opt_inwon
        '
        Me.Opt_inwon.AutoSize = True
        '
        '
        '
        Me.Opt_inwon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_inwon.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_inwon.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_inwon.Location = New System.Drawing.Point(4, 26)
        Me.Opt_inwon.Name = "Opt_inwon"
        Me.Opt_inwon.Size = New System.Drawing.Size(64, 18)
        Me.Opt_inwon.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_inwon.TabIndex = 18
        Me.Opt_inwon.Text = "인원별"
        '
        'Opt_Gunsu
        '
        Me.Opt_Gunsu.AutoSize = True
        '
        '
        '
        Me.Opt_Gunsu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_Gunsu.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_Gunsu.Checked = True
        Me.Opt_Gunsu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opt_Gunsu.CheckValue = "Y"
        Me.Opt_Gunsu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_Gunsu.Location = New System.Drawing.Point(4, 3)
        Me.Opt_Gunsu.Name = "Opt_Gunsu"
        Me.Opt_Gunsu.Size = New System.Drawing.Size(64, 18)
        Me.Opt_Gunsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_Gunsu.TabIndex = 17
        Me.Opt_Gunsu.Text = "건수별"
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
        'pnlIbGubun
        '
        Me.pnlIbGubun.BackColor = System.Drawing.Color.Transparent
        Me.pnlIbGubun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIbGubun.Controls.Add(Me.opt_Je)
        Me.pnlIbGubun.Controls.Add(Me.opt_Te)
        Me.pnlIbGubun.Controls.Add(Me.opt_Ib)
        Me.pnlIbGubun.Location = New System.Drawing.Point(99, 54)
        Me.pnlIbGubun.Name = "pnlIbGubun"
        Me.pnlIbGubun.Size = New System.Drawing.Size(177, 24)
        Me.pnlIbGubun.TabIndex = 21
        '
        'opt_Je
        '
        Me.opt_Je.AutoSize = True
        '
        '
        '
        Me.opt_Je.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.opt_Je.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.opt_Je.Checked = True
        Me.opt_Je.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opt_Je.CheckValue = "Y"
        Me.opt_Je.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.opt_Je.Location = New System.Drawing.Point(104, 3)
        Me.opt_Je.Name = "opt_Je"
        Me.opt_Je.Size = New System.Drawing.Size(51, 18)
        Me.opt_Je.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Je.TabIndex = 12
        Me.opt_Je.Text = "재원"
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
        Me.opt_Te.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Te.TabIndex = 11
        Me.opt_Te.Text = "퇴원"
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
        Me.opt_Ib.Location = New System.Drawing.Point(5, 3)
        Me.opt_Ib.Name = "opt_Ib"
        Me.opt_Ib.Size = New System.Drawing.Size(51, 18)
        Me.opt_Ib.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.opt_Ib.TabIndex = 10
        Me.opt_Ib.Text = "입원"
        '
        'lblcrit
        '
        Me.lblcrit.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblcrit.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblcrit.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblcrit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblcrit.Location = New System.Drawing.Point(12, 59)
        Me.lblcrit.Name = "lblcrit"
        Me.lblcrit.Size = New System.Drawing.Size(87, 19)
        Me.lblcrit.Symbol = ChrW(&HF0DA)
        Me.lblcrit.SymbolSize = 10.0!
        Me.lblcrit.TabIndex = 11
        Me.lblcrit.Text = "출력기준"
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
        Me.LabelX6.Location = New System.Drawing.Point(584, 33)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(87, 19)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 12
        Me.LabelX6.Text = "자료구분"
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
        Me.LabelX5.Location = New System.Drawing.Point(11, 85)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(87, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 13
        Me.LabelX5.Text = "공상"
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
        Me.LabelX2.Location = New System.Drawing.Point(292, 31)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(87, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 12
        Me.LabelX2.Text = "구분"
        '
        'frmTongLC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.pnlBar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.DoubleBuffered = True
        Me.Name = "frmTongLC"
        Me.Text = "frmTongLC"
        Me.pnlBar.ResumeLayout(False)
        Me.pnlBar.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlIbGubun.ResumeLayout(False)
        Me.pnlIbGubun.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBar As System.Windows.Forms.Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents chk_Old As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Gubun3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Gubun2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Gubun1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents com_GongSang As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Public WithEvents Opt_inwon As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Gunsu As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Public WithEvents opt_Je As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Te As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Ib As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Public WithEvents chk_List As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Public WithEvents pnlIbGubun As System.Windows.Forms.Panel
    Public WithEvents lblcrit As DevComponents.DotNetBar.LabelX
    Friend WithEvents TongGraph1 As cspControls.TongGraph

End Class
End Namespace
