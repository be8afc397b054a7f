Namespace lanraLio
Partial Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.SprSanction.Size = New System.Drawing.Size(345, 87)
        Me.SprSanction.TabIndex = 4
        Me.SprSanction.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.SprSanction_Sheet1.Reset()
        Me.SprSanction_Sheet1.SheetName = "Sheet1"
        Me.SprSanction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprSanction_Sheet1.ColumnCount = 6
        Me.SprSanction_Sheet1.RowCount = 2
        Me.SprSanction_Sheet1.Cells.Get(0, 0).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim TextCellType25 As New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType25.Multiline = True
        Me.SprSanction_Sheet1.Cells.Get(0, 0).CellType = TextCellType25
        Me.SprSanction_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 0).Locked = True
        Me.SprSanction_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.SprSanction_Sheet1.Cells.Get(0, 0).Value = "결" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "재"
        Me.SprSanction_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.SprSanction_Sheet1.Cells.Get(0, 1).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 1).Value = "담 당"
        Me.SprSanction_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.SprSanction_Sheet1.Cells.Get(0, 2).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 2).Value = "원무과장"
        Me.SprSanction_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.SprSanction_Sheet1.Cells.Get(0, 3).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 3).Value = "총무과장"
        Me.SprSanction_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.SprSanction_Sheet1.Cells.Get(0, 4).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 4).Value = "부 장"
        Me.SprSanction_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.SprSanction_Sheet1.Cells.Get(0, 5).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(0, 5).Value = "병원장"
        Me.SprSanction_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.Cells.Get(1, 0).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(1, 1).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(1, 1).Locked = True
        Me.SprSanction_Sheet1.Cells.Get(1, 2).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(1, 2).Locked = True
        Me.SprSanction_Sheet1.Cells.Get(1, 3).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(1, 3).Locked = True
        Me.SprSanction_Sheet1.Cells.Get(1, 4).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(1, 4).Locked = True
        Me.SprSanction_Sheet1.Cells.Get(1, 5).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Thin), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Me.SprSanction_Sheet1.Cells.Get(1, 5).Locked = True
        Me.SprSanction_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.SprSanction_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.SprSanction_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.SprSanction_Sheet1.ColumnHeader.Visible = False
        Me.SprSanction_Sheet1.Columns.Get(0).Width = 40.0!
        Me.SprSanction_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.DefaultStyle.Locked = False
        Me.SprSanction_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.SprSanction_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.SprSanction_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.SprSanction_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.SprSanction_Sheet1.RowHeader.Visible = False
        Me.SprSanction_Sheet1.Rows.Get(0).Height = 30.0!
        Me.SprSanction_Sheet1.Rows.Get(1).Height = 50.0!
        Me.SprSanction_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SprSanction_Sheet1.SheetCornerStyle.Locked = False
        Me.SprSanction_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SprSanction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.BtnCancel)
        Me.PanelEx3.Controls.Add(Me.BtnOk)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(345, 37)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 0
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BtnCancel.Location = New System.Drawing.Point(265, 5)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 26)
        Me.BtnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnCancel.Symbol = Global.Microsoft.VisualBasic.ChrW(61453)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "취소"
        '
        'BtnOk
        '
        Me.BtnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BtnOk.Location = New System.Drawing.Point(184, 5)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 26)
        Me.BtnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnOk.Symbol = Global.Microsoft.VisualBasic.ChrW(61452)
        Me.BtnOk.TabIndex = 0
        Me.BtnOk.Text = "확인"
        '
        'IbTeSpread
        '
        Me.IbTeSpread.AccessibleDescription = "IbTeSpread, Sheet1, Row 0, Column 0, "
        Me.IbTeSpread.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'IbTeSpread.HorizontalScrollBar
        '
        Me.IbTeSpread.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.IbTeSpread.HorizontalScrollBar.Name = ""
        Me.IbTeSpread.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.FlatScrollBarRenderer() With {.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        Me.IbTeSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.IbTeSpread.Location = New System.Drawing.Point(0, 25)
        Me.IbTeSpread.Name = "IbTeSpread"
        Me.IbTeSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_IbTe_Sheet1})
        Me.IbTeSpread.Size = New System.Drawing.Size(535, 190)
        Me.IbTeSpread.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.IbTeSpread.TabIndex = 1
        '
        'IbTeSpread.VerticalScrollBar
        '
        Me.IbTeSpread.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.IbTeSpread.VerticalScrollBar.Name = ""
        Me.IbTeSpread.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.FlatScrollBarRenderer() With {.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        '
        'spr_IbTe_Sheet1
        '
        Me.spr_IbTe_Sheet1.Reset()
        Me.spr_IbTe_Sheet1.SheetName = "Sheet1"
        Me.spr_IbTe_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_IbTe_Sheet1.ColumnCount = 6
        Me.spr_IbTe_Sheet1.RowCount = 30
        Me.spr_IbTe_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.spr_IbTe_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_IbTe_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.spr_IbTe_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_IbTe_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_IbTe_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.spr_IbTe_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_IbTe_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "구분"
        Me.spr_IbTe_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "일자"
        Me.spr_IbTe_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "병실"
        Me.spr_IbTe_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "성명"
        Me.spr_IbTe_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "과목"
        Me.spr_IbTe_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "유형"
        Me.spr_IbTe_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_IbTe_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.spr_IbTe_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Dim TextCellType26 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_IbTe_Sheet1.Columns.Get(0).CellType = TextCellType26
        Me.spr_IbTe_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(0).Label = "구분"
        Me.spr_IbTe_Sheet1.Columns.Get(0).Locked = True
        Me.spr_IbTe_Sheet1.Columns.Get(0).Tag = "구분"
        Me.spr_IbTe_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(0).Width = 40.0!
        Me.spr_IbTe_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(1).Label = "일자"
        Me.spr_IbTe_Sheet1.Columns.Get(1).Locked = True
        Me.spr_IbTe_Sheet1.Columns.Get(1).Tag = "일자"
        Me.spr_IbTe_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(1).Width = 75.0!
        Dim TextCellType27 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_IbTe_Sheet1.Columns.Get(2).CellType = TextCellType27
        Me.spr_IbTe_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(2).Label = "병실"
        Me.spr_IbTe_Sheet1.Columns.Get(2).Locked = True
        Me.spr_IbTe_Sheet1.Columns.Get(2).Tag = "병실"
        Me.spr_IbTe_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(2).Width = 90.0!
        Dim TextCellType28 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_IbTe_Sheet1.Columns.Get(3).CellType = TextCellType28
        Me.spr_IbTe_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_IbTe_Sheet1.Columns.Get(3).Label = "성명"
        Me.spr_IbTe_Sheet1.Columns.Get(3).Locked = True
        Me.spr_IbTe_Sheet1.Columns.Get(3).Tag = "성명"
        Me.spr_IbTe_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(3).Width = 90.0!
        Dim TextCellType29 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_IbTe_Sheet1.Columns.Get(4).CellType = TextCellType29
        Me.spr_IbTe_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_IbTe_Sheet1.Columns.Get(4).Label = "과목"
        Me.spr_IbTe_Sheet1.Columns.Get(4).Locked = True
        Me.spr_IbTe_Sheet1.Columns.Get(4).Tag = "과목"
        Me.spr_IbTe_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(4).Width = 140.0!
        Dim TextCellType30 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_IbTe_Sheet1.Columns.Get(5).CellType = TextCellType30
        Me.spr_IbTe_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_IbTe_Sheet1.Columns.Get(5).Label = "유형"
        Me.spr_IbTe_Sheet1.Columns.Get(5).Locked = True
        Me.spr_IbTe_Sheet1.Columns.Get(5).Tag = "유형"
        Me.spr_IbTe_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_IbTe_Sheet1.Columns.Get(5).Width = 100.0!
        Me.spr_IbTe_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.DefaultStyle.Locked = False
        Me.spr_IbTe_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_IbTe_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spr_IbTe_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.spr_IbTe_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_IbTe_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spr_IbTe_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.spr_IbTe_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_IbTe_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_IbTe_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spr_IbTe_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.spr_IbTe_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_IbTe_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_IbTe_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_IbTe_Sheet1.SheetCornerStyle.Locked = False
        Me.spr_IbTe_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.spr_IbTe_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_IbTe_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(535, 25)
        Me.Panel1.TabIndex = 2
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(8, 5)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(116, 17)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "당일 입퇴원환자"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.KwaSpread)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.YuhyungSpread)
        Me.SplitContainer3.Size = New System.Drawing.Size(535, 478)
        Me.SplitContainer3.SplitterDistance = 253
        Me.SplitContainer3.TabIndex = 0
        '
        'KwaSpread
        '
        Me.KwaSpread.AccessibleDescription = "KwaSpread, Sheet1, Row 0, Column 0, "
        Me.KwaSpread.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'KwaSpread.HorizontalScrollBar
        '
        Me.KwaSpread.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.KwaSpread.HorizontalScrollBar.Name = ""
        Me.KwaSpread.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.FlatScrollBarRenderer() With {.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        Me.KwaSpread.Location = New System.Drawing.Point(0, 0)
        Me.KwaSpread.Name = "KwaSpread"
        Me.KwaSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Kwa_Sheet1})
        Me.KwaSpread.Size = New System.Drawing.Size(535, 253)
        Me.KwaSpread.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.KwaSpread.TabIndex = 2
        '
        'KwaSpread.VerticalScrollBar
        '
        Me.KwaSpread.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.KwaSpread.VerticalScrollBar.Name = ""
        Me.KwaSpread.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.FlatScrollBarRenderer() With {.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        '
        'spr_Kwa_Sheet1
        '
        Me.spr_Kwa_Sheet1.Reset()
        Me.spr_Kwa_Sheet1.SheetName = "Sheet1"
        Me.spr_Kwa_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Kwa_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin12", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, False, True, False, True, "ColumnHeaderDefaultEnhanced", "ColumnHeaderDefaultEnhanced", "RowHeaderDefaultEnhanced", "DataAreaDefault", "CornerDefaultEnhanced")
        Me.spr_Kwa_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_Kwa_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.spr_Kwa_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_Kwa_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.spr_Kwa_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "진료실명"
        Me.spr_Kwa_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "합계"
        Me.spr_Kwa_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Kwa_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_Kwa_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.spr_Kwa_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Kwa_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Dim TextCellType31 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(0).CellType = TextCellType31
        Me.spr_Kwa_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.spr_Kwa_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Kwa_Sheet1.Columns.Get(0).Label = "진료실명"
        Me.spr_Kwa_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(0).Width = 110.0!
        Dim TextCellType32 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(1).CellType = TextCellType32
        Me.spr_Kwa_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.spr_Kwa_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(1).Label = "합계"
        Me.spr_Kwa_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType33 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(2).CellType = TextCellType33
        Me.spr_Kwa_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType34 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(3).CellType = TextCellType34
        Me.spr_Kwa_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(3).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType35 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(4).CellType = TextCellType35
        Me.spr_Kwa_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(4).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType36 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(5).CellType = TextCellType36
        Me.spr_Kwa_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(5).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType37 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(6).CellType = TextCellType37
        Me.spr_Kwa_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(6).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType38 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(7).CellType = TextCellType38
        Me.spr_Kwa_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(7).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType39 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(8).CellType = TextCellType39
        Me.spr_Kwa_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(8).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType40 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(9).CellType = TextCellType40
        Me.spr_Kwa_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(9).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType41 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(10).CellType = TextCellType41
        Me.spr_Kwa_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(10).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType42 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(11).CellType = TextCellType42
        Me.spr_Kwa_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(11).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType43 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(12).CellType = TextCellType43
        Me.spr_Kwa_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(12).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType44 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(13).CellType = TextCellType44
        Me.spr_Kwa_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(13).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType45 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(14).CellType = TextCellType45
        Me.spr_Kwa_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(14).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType46 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(15).CellType = TextCellType46
        Me.spr_Kwa_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(15).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType47 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(16).CellType = TextCellType47
        Me.spr_Kwa_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(16).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType48 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(17).CellType = TextCellType48
        Me.spr_Kwa_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(17).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType49 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(18).CellType = TextCellType49
        Me.spr_Kwa_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(18).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType50 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(19).CellType = TextCellType50
        Me.spr_Kwa_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(19).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType51 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(20).CellType = TextCellType51
        Me.spr_Kwa_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(20).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType52 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(21).CellType = TextCellType52
        Me.spr_Kwa_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(21).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType53 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(22).CellType = TextCellType53
        Me.spr_Kwa_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(22).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType54 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(23).CellType = TextCellType54
        Me.spr_Kwa_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(23).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType55 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(24).CellType = TextCellType55
        Me.spr_Kwa_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(24).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType56 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(25).CellType = TextCellType56
        Me.spr_Kwa_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(25).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType57 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(26).CellType = TextCellType57
        Me.spr_Kwa_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(26).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType58 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(27).CellType = TextCellType58
        Me.spr_Kwa_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(27).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType59 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(28).CellType = TextCellType59
        Me.spr_Kwa_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(28).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType60 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(29).CellType = TextCellType60
        Me.spr_Kwa_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(29).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType61 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(30).CellType = TextCellType61
        Me.spr_Kwa_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(30).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType62 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(31).CellType = TextCellType62
        Me.spr_Kwa_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(31).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType63 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(32).CellType = TextCellType63
        Me.spr_Kwa_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(32).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType64 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(33).CellType = TextCellType64
        Me.spr_Kwa_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(33).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType65 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(34).CellType = TextCellType65
        Me.spr_Kwa_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(34).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType66 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(35).CellType = TextCellType66
        Me.spr_Kwa_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(35).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType67 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(36).CellType = TextCellType67
        Me.spr_Kwa_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(36).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType68 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(37).CellType = TextCellType68
        Me.spr_Kwa_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(37).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType69 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(38).CellType = TextCellType69
        Me.spr_Kwa_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(38).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Dim TextCellType70 As New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(39).CellType = TextCellType70
    End Sub

End Class
End Namespace
