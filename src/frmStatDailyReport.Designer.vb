Namespace lanraLio
Partial Public Class frmStatDailyReport

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.lblSection1 = New DevExpress.XtraEditors.LabelControl()
        Me.sprOutSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprOutSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSection6 = New DevExpress.XtraEditors.LabelControl()
        Me.sprInSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprInSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSection4 = New DevExpress.XtraEditors.LabelControl()
        Me.sprSunapSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprSunapSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSection5 = New DevExpress.XtraEditors.LabelControl()
        Me.sprMisuSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprMisuSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSection2 = New DevExpress.XtraEditors.LabelControl()
        Me.sprWardSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprWardSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSection3 = New DevExpress.XtraEditors.LabelControl()
        Me.sprDoctorSummary = New FarPoint.Win.Spread.FpSpread()
        Me.sprDoctorSummary_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPrint = New FarPoint.Win.Spread.FpSpread()
        Me.sprPrint_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.sprOutSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprOutSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprInSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprInSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSunapSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSunapSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMisuSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMisuSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWardSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWardSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDoctorSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDoctorSummary_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblSection1)
        Me.pnlTop.Controls.Add(Me.sprOutSummary)
        Me.pnlTop.Controls.Add(Me.lblSection6)
        Me.pnlTop.Controls.Add(Me.sprInSummary)
        Me.pnlTop.Controls.Add(Me.lblSection4)
        Me.pnlTop.Controls.Add(Me.sprSunapSummary)
        Me.pnlTop.Controls.Add(Me.lblSection5)
        Me.pnlTop.Controls.Add(Me.sprMisuSummary)
        Me.pnlTop.Controls.Add(Me.lblSection2)
        Me.pnlTop.Controls.Add(Me.sprWardSummary)
        Me.pnlTop.Controls.Add(Me.lblSection3)
        Me.pnlTop.Controls.Add(Me.sprDoctorSummary)
        Me.pnlTop.Controls.Add(Me.sprPrint)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1199, 560)
        Me.pnlTop.TabIndex = 0
        '
        'lblSection1
        '
        Me.lblSection1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSection1.Location = New System.Drawing.Point(10, 8)
        Me.lblSection1.Name = "lblSection1"
        Me.lblSection1.Size = New System.Drawing.Size(300, 16)
        Me.lblSection1.Text = "외래 현황"
        '
        'sprOutSummary
        '
        Me.sprOutSummary.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprOutSummary.Location = New System.Drawing.Point(10, 26)
        Me.sprOutSummary.Name = "sprOutSummary"
        Me.sprOutSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprOutSummary_Sheet1})
        Me.sprOutSummary.Size = New System.Drawing.Size(660, 62)
        Me.sprOutSummary.TabIndex = 1
        '
        'sprOutSummary_Sheet1
        '
        Me.sprOutSummary_Sheet1.Reset()
        Me.sprOutSummary_Sheet1.SheetName = "Sheet1"
        Me.sprOutSummary_Sheet1.ColumnCount = 9
        Me.sprOutSummary_Sheet1.RowCount = 2
        Me.sprOutSummary_Sheet1.RowHeader.Visible = False
        Me.sprOutSummary_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprOutSummary_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprOutSummary_Sheet1.Columns.Get(1).Label = "초진"
        Me.sprOutSummary_Sheet1.Columns.Get(2).Label = "재진"
        Me.sprOutSummary_Sheet1.Columns.Get(3).Label = "방문"
        Me.sprOutSummary_Sheet1.Columns.Get(4).Label = "카드"
        Me.sprOutSummary_Sheet1.Columns.Get(5).Label = "간이영수"
        Me.sprOutSummary_Sheet1.Columns.Get(6).Label = "예약"
        Me.sprOutSummary_Sheet1.Columns.Get(7).Label = "기타"
        Me.sprOutSummary_Sheet1.Columns.Get(8).Label = "합계"
        Me.sprOutSummary_Sheet1.Cells.Get(0, 0).Value = "금일"
        Me.sprOutSummary_Sheet1.Cells.Get(1, 0).Value = "누계"
        '
        'lblSection6
        '
        Me.lblSection6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSection6.Location = New System.Drawing.Point(10, 98)
        Me.lblSection6.Name = "lblSection6"
        Me.lblSection6.Size = New System.Drawing.Size(300, 16)
        Me.lblSection6.Text = "입원 현황"
        '
        'sprInSummary
        '
        Me.sprInSummary.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprInSummary.Location = New System.Drawing.Point(10, 116)
        Me.sprInSummary.Name = "sprInSummary"
        Me.sprInSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInSummary_Sheet1})
        Me.sprInSummary.Size = New System.Drawing.Size(660, 62)
        Me.sprInSummary.TabIndex = 2
        '
        'sprInSummary_Sheet1
        '
        Me.sprInSummary_Sheet1.Reset()
        Me.sprInSummary_Sheet1.SheetName = "Sheet1"
        Me.sprInSummary_Sheet1.ColumnCount = 7
        Me.sprInSummary_Sheet1.RowCount = 2
        Me.sprInSummary_Sheet1.RowHeader.Visible = False
        Me.sprInSummary_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprInSummary_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprInSummary_Sheet1.Columns.Get(1).Label = "전일재원"
        Me.sprInSummary_Sheet1.Columns.Get(1).Tag = "전일재원"
        Me.sprInSummary_Sheet1.Columns.Get(1).Width = 90.0!
        Me.sprInSummary_Sheet1.Columns.Get(2).Label = "입원환자"
        Me.sprInSummary_Sheet1.Columns.Get(2).Tag = "입원환자"
        Me.sprInSummary_Sheet1.Columns.Get(2).Width = 90.0!
        Me.sprInSummary_Sheet1.Columns.Get(3).Label = "퇴원환자"
        Me.sprInSummary_Sheet1.Columns.Get(3).Tag = "퇴원환자"
        Me.sprInSummary_Sheet1.Columns.Get(3).Width = 90.0!
        Me.sprInSummary_Sheet1.Columns.Get(4).Label = "재원환자"
        Me.sprInSummary_Sheet1.Columns.Get(4).Tag = "재원환자"
        Me.sprInSummary_Sheet1.Columns.Get(4).Width = 90.0!
        Me.sprInSummary_Sheet1.Columns.Get(5).Label = "병상수"
        Me.sprInSummary_Sheet1.Columns.Get(5).Tag = "병상수"
        Me.sprInSummary_Sheet1.Columns.Get(5).Width = 90.0!
        Me.sprInSummary_Sheet1.Columns.Get(6).Label = "병상가동율"
        Me.sprInSummary_Sheet1.Columns.Get(6).Tag = "병상가동율"
        Me.sprInSummary_Sheet1.Columns.Get(6).Width = 90.0!
        Me.sprInSummary_Sheet1.Cells.Get(0, 0).Value = "금일"
        Me.sprInSummary_Sheet1.Cells.Get(1, 0).Value = "당월"
        '
        'lblSection4
        '
        Me.lblSection4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSection4.Location = New System.Drawing.Point(10, 188)
        Me.lblSection4.Name = "lblSection4"
        Me.lblSection4.Size = New System.Drawing.Size(300, 16)
        Me.lblSection4.Text = "수납 현황"
        '
        'sprSunapSummary
        '
        Me.sprSunapSummary.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprSunapSummary.Location = New System.Drawing.Point(10, 206)
        Me.sprSunapSummary.Name = "sprSunapSummary"
        Me.sprSunapSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSunapSummary_Sheet1})
        Me.sprSunapSummary.Size = New System.Drawing.Size(660, 222)
        Me.sprSunapSummary.TabIndex = 3
        '
        'sprSunapSummary_Sheet1
        '
        Me.sprSunapSummary_Sheet1.Reset()
        Me.sprSunapSummary_Sheet1.SheetName = "Sheet1"
        Me.sprSunapSummary_Sheet1.ColumnCount = 9
        Me.sprSunapSummary_Sheet1.RowCount = 10
        Me.sprSunapSummary_Sheet1.RowHeader.Visible = False
        Me.sprSunapSummary_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprSunapSummary_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(1).Label = "건수"
        Me.sprSunapSummary_Sheet1.Columns.Get(1).Tag = "건수"
        Me.sprSunapSummary_Sheet1.Columns.Get(1).Width = 50.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(2).Label = "현금수납"
        Me.sprSunapSummary_Sheet1.Columns.Get(2).Tag = "현금수납"
        Me.sprSunapSummary_Sheet1.Columns.Get(2).Width = 70.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(3).Label = "현금영수증"
        Me.sprSunapSummary_Sheet1.Columns.Get(3).Tag = "현금영수증"
        Me.sprSunapSummary_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(4).Label = "카드수납"
        Me.sprSunapSummary_Sheet1.Columns.Get(4).Tag = "카드수납"
        Me.sprSunapSummary_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(5).Label = "통장수납"
        Me.sprSunapSummary_Sheet1.Columns.Get(5).Tag = "통장수납"
        Me.sprSunapSummary_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(6).Label = "할인금액"
        Me.sprSunapSummary_Sheet1.Columns.Get(6).Tag = "할인금액"
        Me.sprSunapSummary_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(7).Label = "비급여"
        Me.sprSunapSummary_Sheet1.Columns.Get(7).Tag = "비급여"
        Me.sprSunapSummary_Sheet1.Columns.Get(7).Width = 70.0!
        Me.sprSunapSummary_Sheet1.Columns.Get(8).Label = "수납합계"
        Me.sprSunapSummary_Sheet1.Columns.Get(8).Tag = "수납합계"
        Me.sprSunapSummary_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprSunapSummary_Sheet1.Cells.Get(0, 0).Value = "당일수납"
        Me.sprSunapSummary_Sheet1.Cells.Get(1, 0).Value = "미불금수납"
        Me.sprSunapSummary_Sheet1.Cells.Get(2, 0).Value = "미수금수납"
        Me.sprSunapSummary_Sheet1.Cells.Get(3, 0).Value = "외래건진"
        Me.sprSunapSummary_Sheet1.Cells.Get(4, 0).Value = "입원건진"
        Me.sprSunapSummary_Sheet1.Cells.Get(5, 0).Value = "기타수납"
        Me.sprSunapSummary_Sheet1.Cells.Get(6, 0).Value = "금일합계"
        Me.sprSunapSummary_Sheet1.Cells.Get(7, 0).Value = "당월외래"
        Me.sprSunapSummary_Sheet1.Cells.Get(8, 0).Value = "당월입원"
        Me.sprSunapSummary_Sheet1.Cells.Get(9, 0).Value = "당월합계"
        '
        'lblSection5
        '
        Me.lblSection5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSection5.Location = New System.Drawing.Point(10, 438)
        Me.lblSection5.Name = "lblSection5"
        Me.lblSection5.Size = New System.Drawing.Size(300, 16)
        Me.lblSection5.Text = "미수금 현황"
        '
        'sprMisuSummary
        '
        Me.sprMisuSummary.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprMisuSummary.Location = New System.Drawing.Point(10, 456)
        Me.sprMisuSummary.Name = "sprMisuSummary"
        Me.sprMisuSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMisuSummary_Sheet1})
        Me.sprMisuSummary.Size = New System.Drawing.Size(660, 82)
        Me.sprMisuSummary.TabIndex = 4
        '
        'sprMisuSummary_Sheet1
        '
        Me.sprMisuSummary_Sheet1.Reset()
        Me.sprMisuSummary_Sheet1.SheetName = "Sheet1"
        Me.sprMisuSummary_Sheet1.ColumnCount = 5
        Me.sprMisuSummary_Sheet1.RowCount = 3
        Me.sprMisuSummary_Sheet1.RowHeader.Visible = False
        Me.sprMisuSummary_Sheet1.Columns.Get(0).Label = "구분"
        Me.sprMisuSummary_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprMisuSummary_Sheet1.Columns.Get(1).Label = "전미수금"
        Me.sprMisuSummary_Sheet1.Columns.Get(1).Tag = "전미수금"
        Me.sprMisuSummary_Sheet1.Columns.Get(1).Width = 120.0!
        Me.sprMisuSummary_Sheet1.Columns.Get(2).Label = "미수발생금"
        Me.sprMisuSummary_Sheet1.Columns.Get(2).Tag = "미수발생금"
        Me.sprMisuSummary_Sheet1.Columns.Get(2).Width = 120.0!
        Me.sprMisuSummary_Sheet1.Columns.Get(3).Label = "미수수납금"
        Me.sprMisuSummary_Sheet1.Columns.Get(3).Tag = "미수수납금"
        Me.sprMisuSummary_Sheet1.Columns.Get(3).Width = 120.0!
        Me.sprMisuSummary_Sheet1.Columns.Get(4).Label = "현미수금"
        Me.sprMisuSummary_Sheet1.Columns.Get(4).Tag = "현미수금"
        Me.sprMisuSummary_Sheet1.Columns.Get(4).Width = 120.0!
        Me.sprMisuSummary_Sheet1.Cells.Get(0, 0).Value = "외래"
        Me.sprMisuSummary_Sheet1.Cells.Get(1, 0).Value = "입원"
        Me.sprMisuSummary_Sheet1.Cells.Get(2, 0).Value = "합계"
        '
        'lblSection2
        '
        Me.lblSection2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSection2.Location = New System.Drawing.Point(680, 8)
        Me.lblSection2.Name = "lblSection2"
        Me.lblSection2.Size = New System.Drawing.Size(300, 16)
        Me.lblSection2.Text = "병동별 재원 현황"
        '
        'sprWardSummary
        '
        Me.sprWardSummary.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprWardSummary.Location = New System.Drawing.Point(680, 26)
        Me.sprWardSummary.Name = "sprWardSummary"
        Me.sprWardSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWardSummary_Sheet1})
        Me.sprWardSummary.Size = New System.Drawing.Size(515, 262)
        Me.sprWardSummary.TabIndex = 5
        '
        'sprWardSummary_Sheet1
        '
        Me.sprWardSummary_Sheet1.Reset()
        Me.sprWardSummary_Sheet1.SheetName = "Sheet1"
        Me.sprWardSummary_Sheet1.ColumnCount = 10
        Me.sprWardSummary_Sheet1.RowCount = 0
        Me.sprWardSummary_Sheet1.RowHeader.Visible = False
        Me.sprWardSummary_Sheet1.Columns.Get(0).Label = "병동"
        Me.sprWardSummary_Sheet1.Columns.Get(0).Tag = "병동"
        Me.sprWardSummary_Sheet1.Columns.Get(0).Width = 60.0!
        Me.sprWardSummary_Sheet1.Columns.Get(1).Label = "보험"
        Me.sprWardSummary_Sheet1.Columns.Get(1).Tag = "보험"
        Me.sprWardSummary_Sheet1.Columns.Get(1).Width = 40.0!
        Me.sprWardSummary_Sheet1.Columns.Get(2).Label = "의료급여"
        Me.sprWardSummary_Sheet1.Columns.Get(2).Tag = "의료급여"
        Me.sprWardSummary_Sheet1.Columns.Get(2).Width = 50.0!
        Me.sprWardSummary_Sheet1.Columns.Get(3).Label = "일반"
        Me.sprWardSummary_Sheet1.Columns.Get(3).Tag = "일반"
        Me.sprWardSummary_Sheet1.Columns.Get(3).Width = 40.0!
        Me.sprWardSummary_Sheet1.Columns.Get(4).Label = "자동차보험"
        Me.sprWardSummary_Sheet1.Columns.Get(4).Tag = "자동차보험"
        Me.sprWardSummary_Sheet1.Columns.Get(4).Width = 60.0!
        Me.sprWardSummary_Sheet1.Columns.Get(5).Label = "산재보험"
        Me.sprWardSummary_Sheet1.Columns.Get(5).Tag = "산재보험"
        Me.sprWardSummary_Sheet1.Columns.Get(5).Width = 50.0!
        Me.sprWardSummary_Sheet1.Columns.Get(6).Label = "보험100%"
        Me.sprWardSummary_Sheet1.Columns.Get(6).Tag = "보험100%"
        Me.sprWardSummary_Sheet1.Columns.Get(6).Width = 55.0!
        Me.sprWardSummary_Sheet1.Columns.Get(7).Label = "합계"
        Me.sprWardSummary_Sheet1.Columns.Get(7).Tag = "합계"
        Me.sprWardSummary_Sheet1.Columns.Get(7).Width = 40.0!
        Me.sprWardSummary_Sheet1.Columns.Get(8).Label = "병상수"
        Me.sprWardSummary_Sheet1.Columns.Get(8).Tag = "병상수"
        Me.sprWardSummary_Sheet1.Columns.Get(8).Width = 45.0!
        Me.sprWardSummary_Sheet1.Columns.Get(9).Label = "병상가동율"
        Me.sprWardSummary_Sheet1.Columns.Get(9).Tag = "병상가동율"
        Me.sprWardSummary_Sheet1.Columns.Get(9).Width = 60.0!
        '
        'lblSection3
        '
        Me.lblSection3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSection3.Location = New System.Drawing.Point(680, 298)
        Me.lblSection3.Name = "lblSection3"
        Me.lblSection3.Size = New System.Drawing.Size(300, 16)
        Me.lblSection3.Text = "진료실별 재원 현황"
        '
        'sprDoctorSummary
        '
        Me.sprDoctorSummary.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprDoctorSummary.Location = New System.Drawing.Point(680, 316)
        Me.sprDoctorSummary.Name = "sprDoctorSummary"
        Me.sprDoctorSummary.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDoctorSummary_Sheet1})
        Me.sprDoctorSummary.Size = New System.Drawing.Size(515, 222)
        Me.sprDoctorSummary.TabIndex = 6
        '
        'sprDoctorSummary_Sheet1
        '
        Me.sprDoctorSummary_Sheet1.Reset()
        Me.sprDoctorSummary_Sheet1.SheetName = "Sheet1"
        Me.sprDoctorSummary_Sheet1.ColumnCount = 8
        Me.sprDoctorSummary_Sheet1.RowCount = 0
        Me.sprDoctorSummary_Sheet1.RowHeader.Visible = False
        Me.sprDoctorSummary_Sheet1.Columns.Get(0).Label = "진료실"
        Me.sprDoctorSummary_Sheet1.Columns.Get(0).Tag = "진료실"
        Me.sprDoctorSummary_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(1).Label = "보험"
        Me.sprDoctorSummary_Sheet1.Columns.Get(1).Tag = "보험"
        Me.sprDoctorSummary_Sheet1.Columns.Get(1).Width = 50.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(2).Label = "의료급여"
        Me.sprDoctorSummary_Sheet1.Columns.Get(2).Tag = "의료급여"
        Me.sprDoctorSummary_Sheet1.Columns.Get(2).Width = 55.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(3).Label = "일반"
        Me.sprDoctorSummary_Sheet1.Columns.Get(3).Tag = "일반"
        Me.sprDoctorSummary_Sheet1.Columns.Get(3).Width = 50.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(4).Label = "자동차보험"
        Me.sprDoctorSummary_Sheet1.Columns.Get(4).Tag = "자동차보험"
        Me.sprDoctorSummary_Sheet1.Columns.Get(4).Width = 60.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(5).Label = "산재보험"
        Me.sprDoctorSummary_Sheet1.Columns.Get(5).Tag = "산재보험"
        Me.sprDoctorSummary_Sheet1.Columns.Get(5).Width = 55.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(6).Label = "보험100%"
        Me.sprDoctorSummary_Sheet1.Columns.Get(6).Tag = "보험100%"
        Me.sprDoctorSummary_Sheet1.Columns.Get(6).Width = 60.0!
        Me.sprDoctorSummary_Sheet1.Columns.Get(7).Label = "합계"
        Me.sprDoctorSummary_Sheet1.Columns.Get(7).Tag = "합계"
        Me.sprDoctorSummary_Sheet1.Columns.Get(7).Width = 50.0!
        '
        'sprPrint
        '
        Me.sprPrint.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprPrint.Location = New System.Drawing.Point(10, 548)
        Me.sprPrint.Name = "sprPrint"
        Me.sprPrint.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPrint_Sheet1})
        Me.sprPrint.Size = New System.Drawing.Size(1180, 20)
        Me.sprPrint.TabIndex = 7
        Me.sprPrint.Visible = False
        '
        'sprPrint_Sheet1
        '
        '   Columns: L0 captions, L1..L15 the left blocks (outpatient, inpatient, payments, unpaid),
        '   R0 names and R1..R9 the right blocks (wards, doctors, approval box, page number).
        '   Rows: H1..H3 the heading, T1..T15 the upper blocks, B1..B20 the lower blocks, F1 the foot;
        '   each block's own title and header rows are untagged.
        Me.sprPrint_Sheet1.Reset()
        Me.sprPrint_Sheet1.SheetName = "일계표"
        Me.sprPrint_Sheet1.ColumnCount = 26
        Me.sprPrint_Sheet1.RowCount = 43
        Me.sprPrint_Sheet1.ColumnHeader.Visible = False
        Me.sprPrint_Sheet1.RowHeader.Visible = False
        Me.sprPrint_Sheet1.Columns.Get(0).Tag = "L0"
        Me.sprPrint_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprPrint_Sheet1.Columns.Get(1).Tag = "L1"
        Me.sprPrint_Sheet1.Columns.Get(2).Tag = "L2"
        Me.sprPrint_Sheet1.Columns.Get(3).Tag = "L3"
        Me.sprPrint_Sheet1.Columns.Get(4).Tag = "L4"
        Me.sprPrint_Sheet1.Columns.Get(5).Tag = "L5"
        Me.sprPrint_Sheet1.Columns.Get(6).Tag = "L6"
        Me.sprPrint_Sheet1.Columns.Get(7).Tag = "L7"
        Me.sprPrint_Sheet1.Columns.Get(8).Tag = "L8"
        Me.sprPrint_Sheet1.Columns.Get(9).Tag = "L9"
        Me.sprPrint_Sheet1.Columns.Get(10).Tag = "L10"
        Me.sprPrint_Sheet1.Columns.Get(11).Tag = "L11"
        Me.sprPrint_Sheet1.Columns.Get(12).Tag = "L12"
        Me.sprPrint_Sheet1.Columns.Get(13).Tag = "L13"
        Me.sprPrint_Sheet1.Columns.Get(14).Tag = "L14"
        Me.sprPrint_Sheet1.Columns.Get(15).Tag = "L15"
        Me.sprPrint_Sheet1.Columns.Get(16).Tag = "R0"
        Me.sprPrint_Sheet1.Columns.Get(16).Width = 80.0!
        Me.sprPrint_Sheet1.Columns.Get(17).Tag = "R1"
        Me.sprPrint_Sheet1.Columns.Get(18).Tag = "R2"
        Me.sprPrint_Sheet1.Columns.Get(19).Tag = "R3"
        Me.sprPrint_Sheet1.Columns.Get(20).Tag = "R4"
        Me.sprPrint_Sheet1.Columns.Get(21).Tag = "R5"
        Me.sprPrint_Sheet1.Columns.Get(22).Tag = "R6"
        Me.sprPrint_Sheet1.Columns.Get(23).Tag = "R7"
        Me.sprPrint_Sheet1.Columns.Get(24).Tag = "R8"
        Me.sprPrint_Sheet1.Columns.Get(25).Tag = "R9"
        Me.sprPrint_Sheet1.Columns.Get(25).Width = 60.0!
        Me.sprPrint_Sheet1.Rows.Get(0).Tag = "H1"
        Me.sprPrint_Sheet1.Rows.Get(1).Tag = "H2"
        Me.sprPrint_Sheet1.Rows.Get(1).Height = 40.0!
        Me.sprPrint_Sheet1.Rows.Get(2).Tag = "H3"
        Me.sprPrint_Sheet1.Rows.Get(5).Tag = "T1"
        Me.sprPrint_Sheet1.Rows.Get(6).Tag = "T2"
        Me.sprPrint_Sheet1.Rows.Get(7).Tag = "T3"
        Me.sprPrint_Sheet1.Rows.Get(8).Tag = "T4"
        Me.sprPrint_Sheet1.Rows.Get(9).Tag = "T5"
        Me.sprPrint_Sheet1.Rows.Get(10).Tag = "T6"
        Me.sprPrint_Sheet1.Rows.Get(11).Tag = "T7"
        Me.sprPrint_Sheet1.Rows.Get(12).Tag = "T8"
        Me.sprPrint_Sheet1.Rows.Get(13).Tag = "T9"
        Me.sprPrint_Sheet1.Rows.Get(14).Tag = "T10"
        Me.sprPrint_Sheet1.Rows.Get(15).Tag = "T11"
        Me.sprPrint_Sheet1.Rows.Get(16).Tag = "T12"
        Me.sprPrint_Sheet1.Rows.Get(17).Tag = "T13"
        Me.sprPrint_Sheet1.Rows.Get(18).Tag = "T14"
        Me.sprPrint_Sheet1.Rows.Get(19).Tag = "T15"
        Me.sprPrint_Sheet1.Rows.Get(22).Tag = "B1"
        Me.sprPrint_Sheet1.Rows.Get(23).Tag = "B2"
        Me.sprPrint_Sheet1.Rows.Get(24).Tag = "B3"
        Me.sprPrint_Sheet1.Rows.Get(25).Tag = "B4"
        Me.sprPrint_Sheet1.Rows.Get(26).Tag = "B5"
        Me.sprPrint_Sheet1.Rows.Get(27).Tag = "B6"
        Me.sprPrint_Sheet1.Rows.Get(28).Tag = "B7"
        Me.sprPrint_Sheet1.Rows.Get(29).Tag = "B8"
        Me.sprPrint_Sheet1.Rows.Get(30).Tag = "B9"
        Me.sprPrint_Sheet1.Rows.Get(31).Tag = "B10"
        Me.sprPrint_Sheet1.Rows.Get(32).Tag = "B11"
        Me.sprPrint_Sheet1.Rows.Get(33).Tag = "B12"
        Me.sprPrint_Sheet1.Rows.Get(34).Tag = "B13"
        Me.sprPrint_Sheet1.Rows.Get(35).Tag = "B14"
        Me.sprPrint_Sheet1.Rows.Get(36).Tag = "B15"
        Me.sprPrint_Sheet1.Rows.Get(37).Tag = "B16"
        Me.sprPrint_Sheet1.Rows.Get(38).Tag = "B17"
        Me.sprPrint_Sheet1.Rows.Get(39).Tag = "B18"
        Me.sprPrint_Sheet1.Rows.Get(40).Tag = "B19"
        Me.sprPrint_Sheet1.Rows.Get(41).Tag = "B20"
        Me.sprPrint_Sheet1.Rows.Get(42).Tag = "F1"
        '   H1..H3: title, approval box (its labels in R5..R9 are replaced by the 출력/결재란 setting), date in L1
        Me.sprPrint_Sheet1.Cells.Get(0, 0).ColumnSpan = 20
        Me.sprPrint_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 16.0!, System.Drawing.FontStyle.Bold)
        Me.sprPrint_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPrint_Sheet1.Cells.Get(0, 0).Value = "일 일 진 료 실 적 보 고 서"
        Me.sprPrint_Sheet1.Cells.Get(0, 20).RowSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(0, 20).Value = "결재"
        Me.sprPrint_Sheet1.Cells.Get(0, 21).Value = "담 당"
        Me.sprPrint_Sheet1.Cells.Get(0, 22).Value = "원무과장"
        Me.sprPrint_Sheet1.Cells.Get(0, 23).Value = "총무과장"
        Me.sprPrint_Sheet1.Cells.Get(0, 24).Value = "부 장"
        Me.sprPrint_Sheet1.Cells.Get(0, 25).Value = "병원장"
        Me.sprPrint_Sheet1.Cells.Get(2, 0).Value = "기준일자"
        Me.sprPrint_Sheet1.Cells.Get(2, 1).ColumnSpan = 8
        '   upper blocks: outpatient (T1, T2) and inpatient (T6, T7) on the left, wards (T1..T12) on the right
        Me.sprPrint_Sheet1.Cells.Get(3, 0).ColumnSpan = 9
        Me.sprPrint_Sheet1.Cells.Get(3, 0).Value = "외래 현황"
        Me.sprPrint_Sheet1.Cells.Get(3, 16).ColumnSpan = 10
        Me.sprPrint_Sheet1.Cells.Get(3, 16).Value = "병동별 재원 현황"
        Me.sprPrint_Sheet1.Cells.Get(4, 0).Value = "구분"
        Me.sprPrint_Sheet1.Cells.Get(4, 1).Value = "초진"
        Me.sprPrint_Sheet1.Cells.Get(4, 2).Value = "재진"
        Me.sprPrint_Sheet1.Cells.Get(4, 3).Value = "방문"
        Me.sprPrint_Sheet1.Cells.Get(4, 4).Value = "카드"
        Me.sprPrint_Sheet1.Cells.Get(4, 5).Value = "간이영수"
        Me.sprPrint_Sheet1.Cells.Get(4, 6).Value = "예약"
        Me.sprPrint_Sheet1.Cells.Get(4, 7).Value = "기타"
        Me.sprPrint_Sheet1.Cells.Get(4, 8).Value = "합계"
        Me.sprPrint_Sheet1.Cells.Get(4, 16).Value = "병동"
        Me.sprPrint_Sheet1.Cells.Get(4, 17).Value = "보험"
        Me.sprPrint_Sheet1.Cells.Get(4, 18).Value = "의료급여"
        Me.sprPrint_Sheet1.Cells.Get(4, 19).Value = "일반"
        Me.sprPrint_Sheet1.Cells.Get(4, 20).Value = "자보"
        Me.sprPrint_Sheet1.Cells.Get(4, 21).Value = "산재"
        Me.sprPrint_Sheet1.Cells.Get(4, 22).Value = "보험100%"
        Me.sprPrint_Sheet1.Cells.Get(4, 23).Value = "합계"
        Me.sprPrint_Sheet1.Cells.Get(4, 24).Value = "병상수"
        Me.sprPrint_Sheet1.Cells.Get(4, 25).Value = "가동율"
        Me.sprPrint_Sheet1.Cells.Get(5, 0).Value = "금일"
        Me.sprPrint_Sheet1.Cells.Get(6, 0).Value = "누계"
        Me.sprPrint_Sheet1.Cells.Get(8, 0).ColumnSpan = 9
        Me.sprPrint_Sheet1.Cells.Get(8, 0).Value = "입원 현황"
        Me.sprPrint_Sheet1.Cells.Get(9, 0).Value = "구분"
        Me.sprPrint_Sheet1.Cells.Get(9, 1).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(9, 1).Value = "전일재원"
        Me.sprPrint_Sheet1.Cells.Get(9, 3).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(9, 3).Value = "입원환자"
        Me.sprPrint_Sheet1.Cells.Get(9, 5).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(9, 5).Value = "퇴원환자"
        Me.sprPrint_Sheet1.Cells.Get(9, 7).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(9, 7).Value = "재원환자"
        Me.sprPrint_Sheet1.Cells.Get(9, 9).Value = "병상수"
        Me.sprPrint_Sheet1.Cells.Get(9, 10).Value = "가동율"
        Me.sprPrint_Sheet1.Cells.Get(10, 0).Value = "금일"
        Me.sprPrint_Sheet1.Cells.Get(10, 1).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(10, 3).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(10, 5).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(10, 7).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(11, 0).Value = "당월"
        Me.sprPrint_Sheet1.Cells.Get(11, 1).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(11, 3).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(11, 5).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(11, 7).ColumnSpan = 2
        '   lower blocks: payments (B1..B10) and unpaid (B14..B16) on the left, doctors (B1..B20) on the right
        Me.sprPrint_Sheet1.Cells.Get(20, 0).ColumnSpan = 9
        Me.sprPrint_Sheet1.Cells.Get(20, 0).Value = "수납 현황"
        Me.sprPrint_Sheet1.Cells.Get(20, 16).ColumnSpan = 10
        Me.sprPrint_Sheet1.Cells.Get(20, 16).Value = "진료실별 재원 현황"
        Me.sprPrint_Sheet1.Cells.Get(21, 0).Value = "구분"
        Me.sprPrint_Sheet1.Cells.Get(21, 1).Value = "건수"
        Me.sprPrint_Sheet1.Cells.Get(21, 2).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 2).Value = "현금수납"
        Me.sprPrint_Sheet1.Cells.Get(21, 4).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 4).Value = "현금영수증"
        Me.sprPrint_Sheet1.Cells.Get(21, 6).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 6).Value = "카드수납"
        Me.sprPrint_Sheet1.Cells.Get(21, 8).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 8).Value = "통장수납"
        Me.sprPrint_Sheet1.Cells.Get(21, 10).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 10).Value = "할인금액"
        Me.sprPrint_Sheet1.Cells.Get(21, 12).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 12).Value = "비급여"
        Me.sprPrint_Sheet1.Cells.Get(21, 14).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(21, 14).Value = "수납합계"
        Me.sprPrint_Sheet1.Cells.Get(21, 16).Value = "진료실"
        Me.sprPrint_Sheet1.Cells.Get(21, 17).Value = "보험"
        Me.sprPrint_Sheet1.Cells.Get(21, 18).Value = "의료급여"
        Me.sprPrint_Sheet1.Cells.Get(21, 19).Value = "일반"
        Me.sprPrint_Sheet1.Cells.Get(21, 20).Value = "자보"
        Me.sprPrint_Sheet1.Cells.Get(21, 21).Value = "산재"
        Me.sprPrint_Sheet1.Cells.Get(21, 22).Value = "보험100%"
        Me.sprPrint_Sheet1.Cells.Get(21, 23).Value = "합계"
        Me.sprPrint_Sheet1.Cells.Get(22, 0).Value = "당일수납"
        Me.sprPrint_Sheet1.Cells.Get(23, 0).Value = "미불금수납"
        Me.sprPrint_Sheet1.Cells.Get(24, 0).Value = "미수금수납"
        Me.sprPrint_Sheet1.Cells.Get(25, 0).Value = "외래건진"
        Me.sprPrint_Sheet1.Cells.Get(26, 0).Value = "입원건진"
        Me.sprPrint_Sheet1.Cells.Get(27, 0).Value = "기타수납"
        Me.sprPrint_Sheet1.Cells.Get(28, 0).Value = "금일합계"
        Me.sprPrint_Sheet1.Cells.Get(29, 0).Value = "당월외래"
        Me.sprPrint_Sheet1.Cells.Get(30, 0).Value = "당월입원"
        Me.sprPrint_Sheet1.Cells.Get(31, 0).Value = "당월합계"
        Me.sprPrint_Sheet1.Cells.Get(33, 0).ColumnSpan = 9
        Me.sprPrint_Sheet1.Cells.Get(33, 0).Value = "미수금 현황"
        Me.sprPrint_Sheet1.Cells.Get(34, 0).Value = "구분"
        Me.sprPrint_Sheet1.Cells.Get(34, 1).ColumnSpan = 3
        Me.sprPrint_Sheet1.Cells.Get(34, 1).Value = "전미수금"
        Me.sprPrint_Sheet1.Cells.Get(34, 4).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(34, 4).Value = "미수발생금"
        Me.sprPrint_Sheet1.Cells.Get(34, 6).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(34, 6).Value = "미수수납금"
        Me.sprPrint_Sheet1.Cells.Get(34, 8).ColumnSpan = 2
        Me.sprPrint_Sheet1.Cells.Get(34, 8).Value = "현미수금"
        Me.sprPrint_Sheet1.Cells.Get(35, 0).Value = "외래"
        Me.sprPrint_Sheet1.Cells.Get(36, 0).Value = "입원"
        Me.sprPrint_Sheet1.Cells.Get(37, 0).Value = "합계"
        Me.sprPrint_Sheet1.Cells.Get(42, 24).Value = "쪽"
        '
        'frmStatDailyReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmStatDailyReport"
        Me.Text = "일일진료실적보고서"
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.sprOutSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOutSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSunapSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSunapSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMisuSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMisuSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWardSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWardSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDoctorSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDoctorSummary_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
