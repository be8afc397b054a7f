Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongSunapSum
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
        Me.pnlBar = New System.Windows.Forms.Panel()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.chk_Mid = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.picJinryo = New System.Windows.Forms.Panel()
        Me.Opt_Jip = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Opt_List = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlCsa = New System.Windows.Forms.Panel()
        Me.Opt_Year = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Opt_Month = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Opt_Day = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.pnlBar.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandablePanel1.SuspendLayout()
        Me.picJinryo.SuspendLayout()
        Me.pnlCsa.SuspendLayout()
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
        Me.pnlBar.TabIndex = 137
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
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Location = New System.Drawing.Point(0, 62)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1199, 676)
        Me.sprList.TabIndex = 136
        Me.sprList.TabStripInsertTab = False
        Me.sprList.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
        Me.sprList.SetViewportLeftColumn(0, 0, 1)
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 25
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "수납일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "총진료비"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "청구액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "급여본인"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "비급여"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "본인부담금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "장애인기금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "지원금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "상한초과금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "부과액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "수납액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "미납금"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "감면액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Number"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "사업"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "외입"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "100/100총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "100/100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "100/100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "본인부담"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "100/100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "청구액"
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprList_Sheet1.Columns.Get(0).Locked = True
        Me.sprList_Sheet1.Columns.Get(0).Tag = "구분"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Visible = False
        Me.sprList_Sheet1.Columns.Get(0).Width = 47.0!
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(1).Locked = True
        Me.sprList_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 67.0!
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprList_Sheet1.Columns.Get(3).Locked = True
        Me.sprList_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "수납일자"
        Me.sprList_Sheet1.Columns.Get(4).Locked = True
        Me.sprList_Sheet1.Columns.Get(4).Tag = "수납일자"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 72.0!
        Me.sprList_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(5).Label = "총진료비"
        Me.sprList_Sheet1.Columns.Get(5).Locked = True
        Me.sprList_Sheet1.Columns.Get(5).Tag = "총진료비"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 93.0!
        Me.sprList_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(6).Label = "청구액"
        Me.sprList_Sheet1.Columns.Get(6).Locked = True
        Me.sprList_Sheet1.Columns.Get(6).Tag = "청구액"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 87.0!
        Me.sprList_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(7).Label = "급여본인"
        Me.sprList_Sheet1.Columns.Get(7).Locked = True
        Me.sprList_Sheet1.Columns.Get(7).Tag = "급여본인"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(8).Label = "비급여"
        Me.sprList_Sheet1.Columns.Get(8).Locked = True
        Me.sprList_Sheet1.Columns.Get(8).Tag = "비급여"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(9).Label = "본인부담금"
        Me.sprList_Sheet1.Columns.Get(9).Locked = True
        Me.sprList_Sheet1.Columns.Get(9).Tag = "본인부담금"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType11
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(10).Label = "장애인기금"
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Tag = "장애인기금"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(11).CellType = TextCellType12
        Me.sprList_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(11).Label = "지원금"
        Me.sprList_Sheet1.Columns.Get(11).Locked = True
        Me.sprList_Sheet1.Columns.Get(11).Tag = "지원금"
        Me.sprList_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(11).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprList_Sheet1.Columns.Get(12).CellType = TextCellType13
        Me.sprList_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(12).Label = "상한초과금"
        Me.sprList_Sheet1.Columns.Get(12).Locked = True
        Me.sprList_Sheet1.Columns.Get(12).Tag = "상한초과금"
        Me.sprList_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(12).Width = 80.0!
        Me.sprList_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(13).CellType = TextCellType14
        Me.sprList_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(13).Label = "부과액"
        Me.sprList_Sheet1.Columns.Get(13).Locked = False
        Me.sprList_Sheet1.Columns.Get(13).Tag = "부과액"
        Me.sprList_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(13).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(14).CellType = TextCellType15
        Me.sprList_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(14).Label = "수납액"
        Me.sprList_Sheet1.Columns.Get(14).Locked = False
        Me.sprList_Sheet1.Columns.Get(14).Tag = "수납액"
        Me.sprList_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(14).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(15).CellType = TextCellType16
        Me.sprList_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(15).Label = "미납금"
        Me.sprList_Sheet1.Columns.Get(15).Locked = False
        Me.sprList_Sheet1.Columns.Get(15).Tag = "미납금"
        Me.sprList_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(15).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(16).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(16).CellType = TextCellType17
        Me.sprList_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(16).Label = "감면액"
        Me.sprList_Sheet1.Columns.Get(16).Locked = False
        Me.sprList_Sheet1.Columns.Get(16).Tag = "감면액"
        Me.sprList_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(16).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(17).Visible = False
        Me.sprList_Sheet1.Columns.Get(18).CellType = TextCellType18
        Me.sprList_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(18).Label = "Number"
        Me.sprList_Sheet1.Columns.Get(18).Locked = True
        Me.sprList_Sheet1.Columns.Get(18).Tag = "Number"
        Me.sprList_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(18).Visible = False
        Me.sprList_Sheet1.Columns.Get(18).Width = 110.0!
        Me.sprList_Sheet1.Columns.Get(19).CellType = TextCellType19
        Me.sprList_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(19).Label = "사업"
        Me.sprList_Sheet1.Columns.Get(19).Tag = "사업"
        Me.sprList_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(19).Visible = False
        Me.sprList_Sheet1.Columns.Get(19).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(20).CellType = TextCellType20
        Me.sprList_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(20).Label = "외입"
        Me.sprList_Sheet1.Columns.Get(20).Tag = "외입"
        Me.sprList_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(20).Visible = False
        Me.sprList_Sheet1.Columns.Get(20).Width = 31.0!
        Me.sprList_Sheet1.Columns.Get(21).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(21).CellType = TextCellType21
        Me.sprList_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(21).Label = "100/100총액"
        Me.sprList_Sheet1.Columns.Get(21).Locked = False
        Me.sprList_Sheet1.Columns.Get(21).Tag = "100/100총액"
        Me.sprList_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(21).Width = 83.0!
        Me.sprList_Sheet1.Columns.Get(22).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(22).Label = "100/100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
        Me.sprList_Sheet1.Columns.Get(22).Locked = True
        Me.sprList_Sheet1.Columns.Get(22).Tag = "100/100미만총액"
        Me.sprList_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(22).Width = 90.0!
        Me.sprList_Sheet1.Columns.Get(23).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(23).Label = "100/100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "본인부담"
        Me.sprList_Sheet1.Columns.Get(23).Locked = True
        Me.sprList_Sheet1.Columns.Get(23).Tag = "100/100미만본인부담"
        Me.sprList_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(23).Width = 90.0!
        Me.sprList_Sheet1.Columns.Get(24).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_Sheet1.Columns.Get(24).Label = "100/100미만" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "청구액"
        Me.sprList_Sheet1.Columns.Get(24).Locked = True
        Me.sprList_Sheet1.Columns.Get(24).Tag = "100/100미만청구액"
        Me.sprList_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(24).Width = 90.0!
        Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.chk_Mid)
        Me.ExpandablePanel1.Controls.Add(Me.btnDelete)
        Me.ExpandablePanel1.Controls.Add(Me.btnSave)
        Me.ExpandablePanel1.Controls.Add(Me.picJinryo)
        Me.ExpandablePanel1.Controls.Add(Me.pnlCsa)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX3)
        Me.ExpandablePanel1.Controls.Add(Me.LabelX8)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(1199, 62)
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
        Me.ExpandablePanel1.TabIndex = 138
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
        'chk_Mid
        '
        Me.chk_Mid.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_Mid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Mid.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chk_Mid.Location = New System.Drawing.Point(576, 33)
        Me.chk_Mid.Name = "chk_Mid"
        Me.chk_Mid.Size = New System.Drawing.Size(146, 19)
        Me.chk_Mid.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Mid.TabIndex = 50
        Me.chk_Mid.Text = "중간수납 총금액포함"
        Me.chk_Mid.TextColor = System.Drawing.Color.Blue
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnDelete.Location = New System.Drawing.Point(856, 31)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(60, 24)
        Me.btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDelete.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF014)
        Me.btnDelete.SymbolColor = System.Drawing.Color.Red
        Me.btnDelete.SymbolSize = 12.0!
        Me.btnDelete.TabIndex = 49
        Me.btnDelete.Text = "삭제"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnSave.Location = New System.Drawing.Point(793, 31)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 24)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0C7)
        Me.btnSave.SymbolColor = System.Drawing.Color.Navy
        Me.btnSave.SymbolSize = 12.0!
        Me.btnSave.TabIndex = 48
        Me.btnSave.Text = "저장"
        '
        'picJinryo
        '
        Me.picJinryo.BackColor = System.Drawing.Color.Transparent
        Me.picJinryo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picJinryo.Controls.Add(Me.Opt_Jip)
        Me.picJinryo.Controls.Add(Me.Opt_List)
        Me.picJinryo.Location = New System.Drawing.Point(89, 30)
        Me.picJinryo.Name = "picJinryo"
        Me.picJinryo.Size = New System.Drawing.Size(148, 26)
        Me.picJinryo.TabIndex = 40
        '
        'Opt_Jip
        '
        Me.Opt_Jip.AutoSize = True
        '
        '
        '
        Me.Opt_Jip.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_Jip.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_Jip.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_Jip.Location = New System.Drawing.Point(75, 3)
        Me.Opt_Jip.Name = "Opt_Jip"
        Me.Opt_Jip.Size = New System.Drawing.Size(51, 18)
        Me.Opt_Jip.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_Jip.TabIndex = 11
        Me.Opt_Jip.Text = "집계"
        '
        'Opt_List
        '
        Me.Opt_List.AutoSize = True
        '
        '
        '
        Me.Opt_List.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_List.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_List.Checked = True
        Me.Opt_List.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opt_List.CheckValue = "Y"
        Me.Opt_List.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_List.Location = New System.Drawing.Point(5, 3)
        Me.Opt_List.Name = "Opt_List"
        Me.Opt_List.Size = New System.Drawing.Size(64, 18)
        Me.Opt_List.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_List.TabIndex = 10
        Me.Opt_List.Text = "리스트"
        '
        'pnlCsa
        '
        Me.pnlCsa.BackColor = System.Drawing.Color.Transparent
        Me.pnlCsa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCsa.Controls.Add(Me.Opt_Year)
        Me.pnlCsa.Controls.Add(Me.Opt_Month)
        Me.pnlCsa.Controls.Add(Me.Opt_Day)
        Me.pnlCsa.Location = New System.Drawing.Point(333, 30)
        Me.pnlCsa.Name = "pnlCsa"
        Me.pnlCsa.Size = New System.Drawing.Size(207, 26)
        Me.pnlCsa.TabIndex = 47
        '
        'Opt_Year
        '
        Me.Opt_Year.AutoSize = True
        '
        '
        '
        Me.Opt_Year.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_Year.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_Year.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_Year.Location = New System.Drawing.Point(138, 3)
        Me.Opt_Year.Name = "Opt_Year"
        Me.Opt_Year.Size = New System.Drawing.Size(64, 18)
        Me.Opt_Year.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_Year.TabIndex = 14
        Me.Opt_Year.Text = "년도별"
        '
        'Opt_Month
        '
        Me.Opt_Month.AutoSize = True
        '
        '
        '
        Me.Opt_Month.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_Month.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_Month.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_Month.Location = New System.Drawing.Point(74, 3)
        Me.Opt_Month.Name = "Opt_Month"
        Me.Opt_Month.Size = New System.Drawing.Size(51, 18)
        Me.Opt_Month.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_Month.TabIndex = 13
        Me.Opt_Month.Text = "월별"
        '
        'Opt_Day
        '
        Me.Opt_Day.AutoSize = True
        '
        '
        '
        Me.Opt_Day.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Opt_Day.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Opt_Day.Checked = True
        Me.Opt_Day.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opt_Day.CheckValue = "Y"
        Me.Opt_Day.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Opt_Day.Location = New System.Drawing.Point(8, 3)
        Me.Opt_Day.Name = "Opt_Day"
        Me.Opt_Day.Size = New System.Drawing.Size(64, 18)
        Me.Opt_Day.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Opt_Day.TabIndex = 12
        Me.Opt_Day.Text = "일자별"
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
        Me.LabelX3.Location = New System.Drawing.Point(12, 36)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(87, 19)
        Me.LabelX3.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 34
        Me.LabelX3.Text = "출력구분"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(250, 35)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(87, 19)
        Me.LabelX8.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 37
        Me.LabelX8.Text = "출력양식"
        '
        'frmTongSunapSum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.pnlBar)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.DoubleBuffered = True
        Me.Name = "frmTongSunapSum"
        Me.Text = "frmTongSunapSum"
        Me.pnlBar.ResumeLayout(False)
        Me.pnlBar.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.picJinryo.ResumeLayout(False)
        Me.picJinryo.PerformLayout()
        Me.pnlCsa.ResumeLayout(False)
        Me.pnlCsa.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBar As System.Windows.Forms.Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents pnlCsa As System.Windows.Forms.Panel
    Public WithEvents Opt_Year As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Month As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_Day As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents picJinryo As System.Windows.Forms.Panel
    Public WithEvents Opt_Jip As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents Opt_List As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Public WithEvents chk_Mid As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
End Namespace
