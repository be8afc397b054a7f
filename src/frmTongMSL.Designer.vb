Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongMSL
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
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlBar = New System.Windows.Forms.Panel()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.CategoryCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chk_Ilja = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.pnlBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBar
        '
        Me.pnlBar.BackColor = System.Drawing.Color.White
        Me.pnlBar.Controls.Add(Me.cBar)
        Me.pnlBar.Controls.Add(Me.lblInfo)
        Me.pnlBar.Location = New System.Drawing.Point(2, 400)
        Me.pnlBar.Name = "pnlBar"
        Me.pnlBar.Size = New System.Drawing.Size(1179, 126)
        Me.pnlBar.TabIndex = 140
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
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(0, 60)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1, Me.sprList_Sheet2})
        Me.sprList.Size = New System.Drawing.Size(1199, 678)
        Me.sprList.TabIndex = 139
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
        Me.sprList_Sheet1.ColumnCount = 7
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "사업자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "미수발생금액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "미수수납금액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "미수할인금액"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "사업자"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "사업자"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 104.0!
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 99.0!
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(2).Locked = True
        Me.sprList_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 99.0!
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 99.0!
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(4).Label = "미수발생금액"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "미수발생금액"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 244.0!
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "미수수납금액"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "미수수납금액"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 244.0!
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(6).Label = "미수할인금액"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "미수할인금액"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 244.0!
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
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList_Sheet2
        '
        Me.sprList_Sheet2.Reset()
        Me.sprList_Sheet2.SheetName = "Sheet2"
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet2.ColumnCount = 8
        Me.sprList_Sheet2.RowCount = 25
        Me.sprList_Sheet2.ActiveColumnIndex = 2
        Me.sprList_Sheet2.ActiveRowIndex = 1
        Me.sprList_Sheet2.Cells.Get(0, 0).ColumnSpan = 7
        Me.sprList_Sheet2.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(0, 0).Value = "1. 재원미수금"
        Me.sprList_Sheet2.Cells.Get(1, 1).Value = "건강보험"
        Me.sprList_Sheet2.Cells.Get(2, 1).Value = "의료급여"
        Me.sprList_Sheet2.Cells.Get(3, 1).Value = "자동차보험"
        Me.sprList_Sheet2.Cells.Get(4, 1).Value = "산재보험"
        Me.sprList_Sheet2.Cells.Get(5, 1).Value = "일반환자"
        Me.sprList_Sheet2.Cells.Get(6, 1).Value = "기타"
        Me.sprList_Sheet2.Cells.Get(7, 1).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(7, 1).Value = "합계"
        Me.sprList_Sheet2.Cells.Get(7, 2).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(7, 3).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(7, 4).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(7, 5).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(7, 6).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(7, 7).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(8, 0).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 0).ColumnSpan = 7
        Me.sprList_Sheet2.Cells.Get(8, 0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 0).Value = "2. 퇴원미수금"
        Me.sprList_Sheet2.Cells.Get(8, 1).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 1).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 2).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 2).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 3).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 3).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 4).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 4).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 5).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 5).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 6).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 6).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(8, 7).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(8, 7).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(8, 7).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 0).CellType = TextCellType1
        Me.sprList_Sheet2.Cells.Get(9, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(9, 0).RowSpan = 7
        Me.sprList_Sheet2.Cells.Get(9, 0).Tag = ""
        Me.sprList_Sheet2.Cells.Get(9, 0).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 1).Value = "건강보험"
        Me.sprList_Sheet2.Cells.Get(9, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(9, 7).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 0).CellType = TextCellType2
        Me.sprList_Sheet2.Cells.Get(10, 1).Value = "의료급여"
        Me.sprList_Sheet2.Cells.Get(10, 2).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 3).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 4).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 5).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 6).Value = ""
        Me.sprList_Sheet2.Cells.Get(10, 7).Value = ""
        Me.sprList_Sheet2.Cells.Get(11, 0).CellType = TextCellType2
        Me.sprList_Sheet2.Cells.Get(11, 1).Value = "자동차보험"
        Me.sprList_Sheet2.Cells.Get(12, 0).CellType = TextCellType2
        Me.sprList_Sheet2.Cells.Get(12, 1).Value = "산재보험"
        Me.sprList_Sheet2.Cells.Get(13, 0).CellType = TextCellType2
        Me.sprList_Sheet2.Cells.Get(13, 1).Value = "일반환자"
        Me.sprList_Sheet2.Cells.Get(14, 0).CellType = TextCellType2
        Me.sprList_Sheet2.Cells.Get(14, 1).Value = "기타"
        Me.sprList_Sheet2.Cells.Get(15, 1).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(15, 1).Value = "합계"
        Me.sprList_Sheet2.Cells.Get(15, 2).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(15, 3).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(15, 4).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(15, 5).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(15, 6).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(15, 7).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(16, 0).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 0).ColumnSpan = 7
        Me.sprList_Sheet2.Cells.Get(16, 0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprList_Sheet2.Cells.Get(16, 0).Value = "3. 외래미수금"
        Me.sprList_Sheet2.Cells.Get(16, 1).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(16, 2).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 3).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 4).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 5).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 6).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(16, 7).BackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Cells.Get(17, 0).CellType = GeneralCellType1
        Me.sprList_Sheet2.Cells.Get(17, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(17, 0).RowSpan = 7
        Me.sprList_Sheet2.Cells.Get(17, 1).Value = "건강보험"
        Me.sprList_Sheet2.Cells.Get(18, 0).CellType = GeneralCellType1
        Me.sprList_Sheet2.Cells.Get(18, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(18, 1).Value = "의료급여"
        Me.sprList_Sheet2.Cells.Get(19, 0).CellType = GeneralCellType1
        Me.sprList_Sheet2.Cells.Get(19, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(19, 1).Value = "자동차보험"
        Me.sprList_Sheet2.Cells.Get(20, 0).CellType = GeneralCellType1
        Me.sprList_Sheet2.Cells.Get(20, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(20, 1).Value = "산재보험"
        Me.sprList_Sheet2.Cells.Get(21, 0).CellType = GeneralCellType1
        Me.sprList_Sheet2.Cells.Get(21, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(21, 1).Value = "일반환자"
        Me.sprList_Sheet2.Cells.Get(22, 0).CellType = GeneralCellType1
        Me.sprList_Sheet2.Cells.Get(22, 0).Locked = True
        Me.sprList_Sheet2.Cells.Get(22, 1).Value = "기타"
        Me.sprList_Sheet2.Cells.Get(23, 1).BackColor = System.Drawing.Color.Bisque
        Me.sprList_Sheet2.Cells.Get(23, 1).Value = "합계"
        Me.sprList_Sheet2.Cells.Get(23, 2).BackColor = System.Drawing.Color.Beige
        Me.sprList_Sheet2.Cells.Get(23, 3).BackColor = System.Drawing.Color.Beige
        Me.sprList_Sheet2.Cells.Get(23, 4).BackColor = System.Drawing.Color.Beige
        Me.sprList_Sheet2.Cells.Get(23, 5).BackColor = System.Drawing.Color.Beige
        Me.sprList_Sheet2.Cells.Get(23, 6).BackColor = System.Drawing.Color.Beige
        Me.sprList_Sheet2.Cells.Get(23, 7).BackColor = System.Drawing.Color.Beige
        Me.sprList_Sheet2.Cells.Get(24, 0).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.Cells.Get(24, 0).ColumnSpan = 2
        Me.sprList_Sheet2.Cells.Get(24, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet2.Cells.Get(24, 0).Value = "총계"
        Me.sprList_Sheet2.Cells.Get(24, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Cells.Get(24, 1).Value = ""
        Me.sprList_Sheet2.Cells.Get(24, 2).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.Cells.Get(24, 3).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.Cells.Get(24, 4).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.Cells.Get(24, 5).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.Cells.Get(24, 6).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.Cells.Get(24, 7).BackColor = System.Drawing.Color.SkyBlue
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "이전잔액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "미수발생금액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "미수수납금액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "미수할인금액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 6).Value = "현재잔액"
        Me.sprList_Sheet2.ColumnHeader.Cells.Get(0, 7).Value = "증감액"
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet2.Columns.Get(0).CellType = TextCellType3
        Me.sprList_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(0).Label = "구분"
        Me.sprList_Sheet2.Columns.Get(0).Locked = True
        Me.sprList_Sheet2.Columns.Get(0).Tag = "계정과목"
        Me.sprList_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(0).Width = 46.0!
        Me.sprList_Sheet2.Columns.Get(1).CellType = TextCellType4
        Me.sprList_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet2.Columns.Get(1).Locked = True
        Me.sprList_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(1).Width = 101.0!
        Me.sprList_Sheet2.Columns.Get(2).CellType = TextCellType5
        Me.sprList_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(2).Label = "이전잔액"
        Me.sprList_Sheet2.Columns.Get(2).Locked = True
        Me.sprList_Sheet2.Columns.Get(2).Tag = "이전잔액"
        Me.sprList_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(2).Width = 144.0!
        Me.sprList_Sheet2.Columns.Get(3).CellType = TextCellType5
        Me.sprList_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(3).Label = "미수발생금액"
        Me.sprList_Sheet2.Columns.Get(3).Locked = True
        Me.sprList_Sheet2.Columns.Get(3).Tag = "미수발생금액"
        Me.sprList_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(3).Width = 144.0!
        Me.sprList_Sheet2.Columns.Get(4).CellType = TextCellType5
        Me.sprList_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(4).Label = "미수수납금액"
        Me.sprList_Sheet2.Columns.Get(4).Locked = True
        Me.sprList_Sheet2.Columns.Get(4).Tag = "미수수납금액"
        Me.sprList_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(4).Width = 144.0!
        Me.sprList_Sheet2.Columns.Get(5).CellType = TextCellType5
        Me.sprList_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(5).Label = "미수할인금액"
        Me.sprList_Sheet2.Columns.Get(5).Locked = True
        Me.sprList_Sheet2.Columns.Get(5).Tag = "미수할인금액"
        Me.sprList_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(5).Width = 144.0!
        Me.sprList_Sheet2.Columns.Get(6).CellType = TextCellType5
        Me.sprList_Sheet2.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(6).Label = "현재잔액"
        Me.sprList_Sheet2.Columns.Get(6).Locked = True
        Me.sprList_Sheet2.Columns.Get(6).Tag = "현재잔액"
        Me.sprList_Sheet2.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(6).Width = 144.0!
        Me.sprList_Sheet2.Columns.Get(7).CellType = TextCellType6
        Me.sprList_Sheet2.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet2.Columns.Get(7).Label = "증감액"
        Me.sprList_Sheet2.Columns.Get(7).Tag = "증감액"
        Me.sprList_Sheet2.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Columns.Get(7).Width = 144.0!
        Me.sprList_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.DefaultStyle.Locked = False
        Me.sprList_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet2.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList_Sheet2.Protect = True
        Me.sprList_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet2.RowHeader.Columns.Get(0).Width = 30.0!
        Me.sprList_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet2.RowHeader.Visible = False
        Me.sprList_Sheet2.Rows.Get(8).BackColor = System.Drawing.Color.PowderBlue
        Me.sprList_Sheet2.Rows.Get(14).Height = 22.0!
        Me.sprList_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet2.SheetCornerStyle.Locked = False
        Me.sprList_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet2.Visible = False
        Me.sprList_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExpandablePanel1
        '
        '
        '
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2016
        Me.ExpandablePanel1.Controls.Add(Me.CategoryCheckBox)
        Me.ExpandablePanel1.Controls.Add(Me.com_Jinchal)
        Me.ExpandablePanel1.Controls.Add(Me.chk_Ilja)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX1)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 60)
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
        Me.ExpandablePanel1.TabIndex = 141
        '
        '
        '
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "세부검색조건"
        '
        'CategoryCheckBox
        '
        Me.CategoryCheckBox.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CategoryCheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CategoryCheckBox.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CategoryCheckBox.Location = New System.Drawing.Point(291, 33)
        Me.CategoryCheckBox.Name = "CategoryCheckBox"
        Me.CategoryCheckBox.Size = New System.Drawing.Size(90, 19)
        Me.CategoryCheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2016
        Me.CategoryCheckBox.TabIndex = 49
        Me.CategoryCheckBox.Text = "유형별통계"
        Me.CategoryCheckBox.TextColor = System.Drawing.Color.Blue
        '
        'com_Jinchal
        '
        Me.com_Jinchal.DisplayMember = "Text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 15
        Me.com_Jinchal.Location = New System.Drawing.Point(77, 31)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(121, 21)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2016
        Me.com_Jinchal.TabIndex = 48
        '
        'chk_Ilja
        '
        Me.chk_Ilja.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_Ilja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Ilja.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Ilja.Location = New System.Drawing.Point(213, 33)
        Me.chk_Ilja.Name = "chk_Ilja"
        Me.chk_Ilja.Size = New System.Drawing.Size(90, 19)
        Me.chk_Ilja.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2016
        Me.chk_Ilja.TabIndex = 12
        Me.chk_Ilja.Text = "일자별"
        Me.chk_Ilja.TextColor = System.Drawing.Color.Red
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
        Me.LabelX1.TabIndex = 33
        Me.LabelX1.Text = "진료실"
        '
        'frmTongMSL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.pnlBar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Name = "frmTongMSL"
        Me.Text = "frmTongMSL"
        Me.pnlBar.ResumeLayout(False)
        Me.pnlBar.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBar As Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents chk_Ilja As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Public WithEvents CategoryCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
End Namespace
