Namespace lanraLio
Partial Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart22()
        Dim CellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongJN))
        'sprList_수납
        Me.sprList_수납.Columns.Get(22).Label = "/보훈비급여"
        Me.sprList_수납.Columns.Get(22).Locked = True
        Me.sprList_수납.Columns.Get(22).Tag = "보훈비급여"
        Me.sprList_수납.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_수납.Columns.Get(22).Width = 82.0!
        CellType47.TextAdjustmentSpacing = -1
        Me.sprList_수납.Columns.Get(23).CellType = CellType47
        Me.sprList_수납.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_수납.Columns.Get(23).Label = "/종별가산금"
        Me.sprList_수납.Columns.Get(23).Locked = True
        Me.sprList_수납.Columns.Get(23).Tag = "종별가산금"
        Me.sprList_수납.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_수납.Columns.Get(23).Width = 82.0!
        Me.sprList_수납.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_수납.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_수납.DefaultStyle.Locked = False
        Me.sprList_수납.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_수납.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_수납.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_수납.FilterBar.DefaultStyle.Locked = False
        Me.sprList_수납.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprList_수납.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_수납.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_수납.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_수납.FilterBarHeaderStyle.Locked = False
        Me.sprList_수납.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_수납.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_수납.Protect = True
        Me.sprList_수납.RowHeader.Columns.Default.Resizable = False
        Me.sprList_수납.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_수납.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_수납.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_수납.RowHeader.DefaultStyle.Locked = False
        Me.sprList_수납.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_수납.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_수납.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_수납.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_수납.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_수납.SheetCornerStyle.Locked = False
        Me.sprList_수납.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprList_수납.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_수납.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_수납.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprList_진료
        Me.sprList_진료.Reset()
        Me.sprList_진료.SheetName = "한방"
        Me.sprList_진료.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '종료 열수
        Me.sprList_진료.ColumnCount = 17
        Me.sprList_진료.ColumnHeader.RowCount = 2
        '종료 행수
        Me.sprList_진료.RowCount = 0
        Me.sprList_진료.ActiveColumnIndex = -1
        Me.sprList_진료.ActiveRowIndex = -1
        Me.sprList_진료.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_진료.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_진료.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprList_진료.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_진료.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_진료.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList_진료.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList_진료.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 3).Value = "입원일자"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 4).Value = "건수"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 5).Value = "요양비용총액"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 6).Value = "본인부담"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 7).Value = "청구액"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 8).Value = "장애인기금"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 9).Value = "지원금"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 10).Value = "비급여"
        Me.sprList_진료.ColumnHeader.Cells.Get(0, 11).Value = "100/100"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 5).Value = "/진찰료"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 6).Value = "/입원료"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 7).Value = "/투약료"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 8).Value = "/시술료"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 9).Value = "검사료"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 10).Value = "/물리요법"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 11).Value = "/한방요법"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 12).Value = "/식대"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 13).Value = "/기타"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 14).Value = "/보훈100/100"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 15).Value = "/보훈비급여"
        Me.sprList_진료.ColumnHeader.Cells.Get(1, 16).Value = "/종별가산금"
        Me.sprList_진료.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_진료.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprList_진료.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ColumnHeader.Rows.Get(0).Height = 20.0!
        CellType48.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(0).CellType = CellType48
        Me.sprList_진료.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(0).Locked = True
        Me.sprList_진료.Columns.Get(0).Tag = "차트번호"
        Me.sprList_진료.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(0).Width = 78.0!
        CellType49.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(1).CellType = CellType49
        Me.sprList_진료.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(1).Locked = True
        Me.sprList_진료.Columns.Get(1).Tag = "유형"
        Me.sprList_진료.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellType50.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(2).CellType = CellType50
        Me.sprList_진료.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_진료.Columns.Get(2).Locked = True
        Me.sprList_진료.Columns.Get(2).Tag = "수진자명"
        Me.sprList_진료.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellType51.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(3).CellType = CellType51
        Me.sprList_진료.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_진료.Columns.Get(3).Locked = True
        Me.sprList_진료.Columns.Get(3).Tag = "입원일자"
        Me.sprList_진료.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(3).Width = 75.0!
        CellType52.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(4).CellType = CellType52
        Me.sprList_진료.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(4).Locked = True
        Me.sprList_진료.Columns.Get(4).Tag = "건수"
        Me.sprList_진료.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellType53.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(5).CellType = CellType53
        Me.sprList_진료.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(5).Label = "/진찰료"
        Me.sprList_진료.Columns.Get(5).Locked = True
        Me.sprList_진료.Columns.Get(5).Tag = "진찰료"
        Me.sprList_진료.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(5).Width = 82.0!
        CellType54.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(6).CellType = CellType54
        Me.sprList_진료.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(6).Label = "/입원료"
        Me.sprList_진료.Columns.Get(6).Locked = True
        Me.sprList_진료.Columns.Get(6).Tag = "입원료"
        Me.sprList_진료.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(6).Width = 82.0!
        CellType55.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(7).CellType = CellType55
        Me.sprList_진료.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(7).Label = "/투약료"
        Me.sprList_진료.Columns.Get(7).Locked = True
        Me.sprList_진료.Columns.Get(7).Tag = "투약료"
        Me.sprList_진료.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(7).Width = 82.0!
        CellType56.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(8).CellType = CellType56
        Me.sprList_진료.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(8).Label = "/시술료"
        Me.sprList_진료.Columns.Get(8).Locked = True
        Me.sprList_진료.Columns.Get(8).Tag = "시술료"
        Me.sprList_진료.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(8).Width = 82.0!
        CellType57.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(9).CellType = CellType57
        Me.sprList_진료.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(9).Label = "검사료"
        Me.sprList_진료.Columns.Get(9).Locked = True
        Me.sprList_진료.Columns.Get(9).Tag = "검사료"
        Me.sprList_진료.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(9).Width = 82.0!
        CellType58.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(10).CellType = CellType58
        Me.sprList_진료.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(10).Label = "/물리요법"
        Me.sprList_진료.Columns.Get(10).Locked = True
        Me.sprList_진료.Columns.Get(10).Tag = "물리요법"
        Me.sprList_진료.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(10).Width = 82.0!
        CellType59.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(11).CellType = CellType59
        Me.sprList_진료.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(11).Label = "/한방요법"
        Me.sprList_진료.Columns.Get(11).Locked = True
        Me.sprList_진료.Columns.Get(11).Tag = "한방요법"
        Me.sprList_진료.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(11).Width = 82.0!
        CellType60.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(12).CellType = CellType60
        Me.sprList_진료.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(12).Label = "/식대"
        Me.sprList_진료.Columns.Get(12).Locked = True
        Me.sprList_진료.Columns.Get(12).Tag = "식대"
        Me.sprList_진료.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(12).Width = 82.0!
        CellType61.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(13).CellType = CellType61
        Me.sprList_진료.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(13).Label = "/기타"
        Me.sprList_진료.Columns.Get(13).Locked = True
        Me.sprList_진료.Columns.Get(13).Tag = "기타"
        Me.sprList_진료.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(13).Width = 82.0!
        CellType62.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(14).CellType = CellType62
        Me.sprList_진료.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(14).Label = "/보훈100/100"
        Me.sprList_진료.Columns.Get(14).Locked = True
        Me.sprList_진료.Columns.Get(14).Tag = "보훈100/100"
        Me.sprList_진료.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(14).Width = 82.0!
        CellType63.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(15).CellType = CellType63
        Me.sprList_진료.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(15).Label = "/보훈비급여"
        Me.sprList_진료.Columns.Get(15).Locked = True
        Me.sprList_진료.Columns.Get(15).Tag = "보훈비급여"
        Me.sprList_진료.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(15).Width = 82.0!
        CellType64.TextAdjustmentSpacing = -1
        Me.sprList_진료.Columns.Get(16).CellType = CellType64
        Me.sprList_진료.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList_진료.Columns.Get(16).Label = "/종별가산금"
        Me.sprList_진료.Columns.Get(16).Locked = True
        Me.sprList_진료.Columns.Get(16).Tag = "종별가산금"
        Me.sprList_진료.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.Columns.Get(16).Width = 82.0!
        Me.sprList_진료.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.DefaultStyle.Locked = False
        Me.sprList_진료.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList_진료.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBar.DefaultStyle.Locked = False
        Me.sprList_진료.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprList_진료.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.FilterBarHeaderStyle.Locked = False
        Me.sprList_진료.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_진료.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.Protect = True
        Me.sprList_진료.RowHeader.Columns.Default.Resizable = False
        Me.sprList_진료.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.RowHeader.DefaultStyle.Locked = False
        Me.sprList_진료.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList_진료.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_진료.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_진료.SheetCornerStyle.Locked = False
        Me.sprList_진료.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprList_진료.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_진료.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprList_진료.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'sprKwamok
        Me.sprKwamok.AccessibleDescription = "sprList, 수납, Row 0, Column 0, 급   여"
        Me.sprKwamok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprKwamok.DragFillDataOnly = True
        Me.sprKwamok.Location = New System.Drawing.Point(0, 61)
        Me.sprKwamok.Name = "sprKwamok"
        Me.sprKwamok.RangeDragFillMode = FarPoint.Win.Spread.DragFillMode.Normal
        Me.sprKwamok.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKwamok_양방})
        Me.sprKwamok.Size = New System.Drawing.Size(1199, 637)
        Me.sprKwamok.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Default
        Me.sprKwamok.TabIndex = 153
        Me.sprKwamok.TabStripInsertTab = False
        Me.sprKwamok.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprKwamok.Visible = False
        'sprKwamok_양방
        Me.sprKwamok_양방.Reset()
        Me.sprKwamok_양방.SheetName = "과목별"
        Me.sprKwamok_양방.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '종료 열수
        Me.sprKwamok_양방.ColumnCount = 8
        '종료 행수
        Me.sprKwamok_양방.RowCount = 10
        Me.sprKwamok_양방.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprKwamok_양방.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.ColumnFooter.DefaultStyle.Locked = False
        Me.sprKwamok_양방.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprKwamok_양방.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprKwamok_양방.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 0).Value = "진료과"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 1).Value = "건강보험"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 2).Value = "의료급여"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 3).Value = "자동차보험"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 4).Value = "산재보험"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 5).Value = "일반"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 6).Value = "기타"
        Me.sprKwamok_양방.ColumnHeader.Cells.Get(0, 7).Value = "합계"
        Me.sprKwamok_양방.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.ColumnHeader.DefaultStyle.Locked = False
        Me.sprKwamok_양방.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.sprKwamok_양방.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ColumnHeader.Rows.Get(0).Height = 20.0!
        CellType65.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(0).CellType = CellType65
        Me.sprKwamok_양방.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprKwamok_양방.Columns.Get(0).Label = "진료과"
        Me.sprKwamok_양방.Columns.Get(0).Locked = True
        Me.sprKwamok_양방.Columns.Get(0).Tag = "진료과"
        Me.sprKwamok_양방.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(0).Width = 209.0!
        CellType66.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(1).CellType = CellType66
        Me.sprKwamok_양방.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(1).Label = "건강보험"
        Me.sprKwamok_양방.Columns.Get(1).Locked = True
        Me.sprKwamok_양방.Columns.Get(1).Tag = "건강보험"
        Me.sprKwamok_양방.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(1).Width = 124.0!
        CellType67.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(2).CellType = CellType67
        Me.sprKwamok_양방.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(2).Label = "의료급여"
        Me.sprKwamok_양방.Columns.Get(2).Locked = True
        Me.sprKwamok_양방.Columns.Get(2).Tag = "의료급여"
        Me.sprKwamok_양방.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(2).Width = 124.0!
        CellType68.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(3).CellType = CellType68
        Me.sprKwamok_양방.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(3).Label = "자동차보험"
        Me.sprKwamok_양방.Columns.Get(3).Locked = True
        Me.sprKwamok_양방.Columns.Get(3).Tag = "자동차보험"
        Me.sprKwamok_양방.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(3).Width = 124.0!
        CellType69.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(4).CellType = CellType69
        Me.sprKwamok_양방.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(4).Label = "산재보험"
        Me.sprKwamok_양방.Columns.Get(4).Locked = True
        Me.sprKwamok_양방.Columns.Get(4).Tag = "산재보험"
        Me.sprKwamok_양방.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(4).Width = 124.0!
        CellType70.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(5).CellType = CellType70
        Me.sprKwamok_양방.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(5).Label = "일반"
        Me.sprKwamok_양방.Columns.Get(5).Locked = True
        Me.sprKwamok_양방.Columns.Get(5).Tag = "일반"
        Me.sprKwamok_양방.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(5).Width = 124.0!
        CellType71.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(6).CellType = CellType71
        Me.sprKwamok_양방.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(6).Label = "기타"
        Me.sprKwamok_양방.Columns.Get(6).Locked = True
        Me.sprKwamok_양방.Columns.Get(6).Tag = "기타"
        Me.sprKwamok_양방.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(6).Width = 124.0!
        CellType72.TextAdjustmentSpacing = -1
        Me.sprKwamok_양방.Columns.Get(7).CellType = CellType72
        Me.sprKwamok_양방.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprKwamok_양방.Columns.Get(7).Label = "합계"
        Me.sprKwamok_양방.Columns.Get(7).Locked = True
        Me.sprKwamok_양방.Columns.Get(7).Tag = "합계"
        Me.sprKwamok_양방.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.Columns.Get(7).Width = 124.0!
        Me.sprKwamok_양방.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.DefaultStyle.Locked = False
        Me.sprKwamok_양방.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprKwamok_양방.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.FilterBar.DefaultStyle.Locked = False
        Me.sprKwamok_양방.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.sprKwamok_양방.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.FilterBarHeaderStyle.Locked = False
        Me.sprKwamok_양방.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprKwamok_양방.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.Protect = True
        Me.sprKwamok_양방.RowHeader.Columns.Default.Resizable = False
        Me.sprKwamok_양방.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.RowHeader.DefaultStyle.Locked = False
        Me.sprKwamok_양방.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprKwamok_양방.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprKwamok_양방.SheetCornerStyle.Locked = False
        Me.sprKwamok_양방.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.sprKwamok_양방.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprKwamok_양방.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprKwamok_양방.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'frmTongJN
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.sprKwamok)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.HanbangJinryoSheet)
        Me.Controls.Add(Me.JinryoSheet)
        Me.Controls.Add(Me.sprSunap)
        Me.Controls.Add(Me.barSub)
        Me.Controls.Add(Me.barMain)
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTongJN"
        Me.Text = "진료비현황"
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.ExpandablePanel1.PerformLayout()
        Me.picJinryo.ResumeLayout(False)
        Me.picJinryo.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprSunap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSunap_수납, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJinryo_수납, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JinryoSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HanbangJinryoSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHJinryo_수납, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_수납, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_진료, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKwamok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKwamok_양방, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
