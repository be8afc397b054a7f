Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTongDetail
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTongDetail))
        Me.btn_mSearch = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.VisitTypePanel = New System.Windows.Forms.Panel()
        Me.optAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optWe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VisitTypePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_mSearch
        '
        Me.btn_mSearch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mSearch.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_mSearch.Name = "btn_mSearch"
        Me.btn_mSearch.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.btn_mSearch.Symbol = ChrW(&HF002)
        Me.btn_mSearch.Text = "조회(F3)"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.ButtonItem1.Symbol = ChrW(&HF002)
        Me.ButtonItem1.Text = "조회(F3)"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(906, 7)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(64, 25)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "확인"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(3, 41)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(976, 567)
        Me.sprList.TabIndex = 1
        Me.sprList.TabStripRatio = 0.0R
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
        '데이터 모델 설정
        Me.sprList_Sheet1.ColumnCount = 11
        Me.sprList_Sheet1.Cells.Get(0, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(10, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(11, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(12, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(13, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(14, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(15, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(16, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(17, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(18, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(19, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(20, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(21, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(22, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(23, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(24, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(25, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(26, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(27, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(28, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(29, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(30, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(31, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(32, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(33, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(34, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(35, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(36, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(37, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(38, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(39, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(40, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(41, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(42, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(43, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(44, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(45, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(46, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(47, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(48, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(49, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(50, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(51, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(52, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(53, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(54, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(55, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(56, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(57, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(58, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(59, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(60, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(61, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(62, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(63, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(64, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(65, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(66, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(67, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(68, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(69, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(70, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(71, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(72, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(73, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(74, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(75, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(76, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(77, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(78, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(79, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(80, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(81, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(82, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(83, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(84, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(85, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(86, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(87, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(88, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(89, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(90, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(91, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(92, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(93, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(94, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(95, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(96, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(97, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(98, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(99, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(100, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(101, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(102, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(103, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(104, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(105, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(106, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(107, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(108, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(109, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(110, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(111, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(112, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(113, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(114, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(115, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(116, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(117, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(118, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(119, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(120, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(121, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(122, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(123, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(124, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(125, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(126, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(127, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(128, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(129, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(130, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(131, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(132, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(133, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(134, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(135, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(136, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(137, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(138, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(139, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(140, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(141, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(142, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(143, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(144, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(145, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(146, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(147, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(148, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(149, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(150, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(151, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(152, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(153, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(154, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(155, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(156, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(157, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(158, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(159, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(160, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(161, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(162, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(163, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(164, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(165, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(166, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(167, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(168, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(169, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(170, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(171, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(172, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(173, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(174, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(175, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(176, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(177, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(178, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(179, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(180, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(181, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(182, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(183, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(184, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(185, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(186, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(187, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(188, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(189, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(190, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(191, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(192, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(193, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(194, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(195, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(196, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(197, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(198, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(199, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(200, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(201, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(202, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(203, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(204, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(205, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(206, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(207, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(208, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(209, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(210, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(211, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(212, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(213, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(214, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(215, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(216, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(217, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(218, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(219, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(220, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(221, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(222, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(223, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(224, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(225, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(226, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(227, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(228, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(229, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(230, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(231, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(232, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(233, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(234, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(235, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(236, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(237, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(238, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(239, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(240, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(241, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(242, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(243, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(244, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(245, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(246, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(247, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(248, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(249, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(250, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(251, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(252, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(253, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(254, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(255, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(256, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(257, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(258, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(259, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(260, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(261, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(262, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(263, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(264, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(265, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(266, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(267, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(268, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(269, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(270, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(271, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(272, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(273, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(274, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(275, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(276, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(277, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(278, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(279, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(280, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(281, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(282, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(283, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(284, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(285, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(286, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(287, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(288, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(289, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(290, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(291, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(292, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(293, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(294, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(295, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(296, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(297, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(298, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(299, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(300, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(301, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(302, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(303, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(304, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(305, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(306, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(307, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(308, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(309, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(310, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(311, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(312, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(313, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(314, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(315, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(316, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(317, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(318, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(319, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(320, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(321, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(322, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(323, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(324, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(325, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(326, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(327, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(328, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(329, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(330, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(331, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(332, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(333, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(334, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(335, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(336, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(337, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(338, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(339, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(340, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(341, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(342, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(343, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(344, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(345, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(346, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(347, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(348, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(349, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(350, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(351, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(352, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(353, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(354, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(355, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(356, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(357, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(358, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(359, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(360, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(361, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(362, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(363, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(364, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(365, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(366, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(367, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(368, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(369, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(370, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(371, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(372, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(373, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(374, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(375, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(376, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(377, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(378, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(379, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(380, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(381, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(382, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(383, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(384, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(385, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(386, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(387, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(388, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(389, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(390, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(391, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(392, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(393, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(394, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(395, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(396, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(397, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(398, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(399, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(400, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(401, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(402, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(403, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(404, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(405, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(406, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(407, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(408, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(409, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(410, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(411, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(412, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(413, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(414, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(415, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(416, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(417, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(418, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(419, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(420, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(421, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(422, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(423, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(424, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(425, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(426, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(427, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(428, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(429, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(430, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(431, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(432, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(433, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(434, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(435, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(436, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(437, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(438, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(439, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(440, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(441, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(442, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(443, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(444, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(445, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(446, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(447, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(448, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(449, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(450, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(451, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(452, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(453, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(454, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(455, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(456, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(457, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(458, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(459, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(460, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(461, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(462, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(463, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(464, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(465, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(466, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(467, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(468, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(469, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(470, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(471, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(472, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(473, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(474, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(475, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(476, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(477, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(478, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(479, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(480, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(481, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(482, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(483, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(484, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(485, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(486, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(487, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(488, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(489, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(490, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(491, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(492, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(493, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(494, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(495, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(496, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(497, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(498, 10).Value = ""
        Me.sprList_Sheet1.Cells.Get(499, 10).Value = ""
        Me.sprList_Sheet1.ColumnFooter.Columns.Default.Width = 72.0!
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnFooter.Rows.Get(0).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnFooter.Rows.Get(0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnFooter.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnFooter.Rows.Get(0).Locked = False
        Me.sprList_Sheet1.ColumnFooter.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "외/입"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "진료일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "입원일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "시작일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "종료일자"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "진료과목"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "진료실"
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "병동"
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Locked = False
        Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Default.Width = 72.0!
        Me.sprList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprList_Sheet1.Columns.Get(0).Locked = False
        Me.sprList_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(0).Width = 64.0!
        Me.sprList_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprList_Sheet1.Columns.Get(1).Locked = False
        Me.sprList_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(1).Width = 40.0!
        Me.sprList_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprList_Sheet1.Columns.Get(2).Locked = False
        Me.sprList_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(2).Width = 78.0!
        Me.sprList_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Label = "외/입"
        Me.sprList_Sheet1.Columns.Get(3).Locked = False
        Me.sprList_Sheet1.Columns.Get(3).Tag = "외/입"
        Me.sprList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(3).Width = 44.0!
        Me.sprList_Sheet1.Columns.Get(4).CellType = TextCellType1
        Me.sprList_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Label = "진료일자"
        Me.sprList_Sheet1.Columns.Get(4).Locked = False
        Me.sprList_Sheet1.Columns.Get(4).Tag = "진료일자"
        Me.sprList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(4).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(5).CellType = TextCellType3
        Me.sprList_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Label = "입원일자"
        Me.sprList_Sheet1.Columns.Get(5).Locked = False
        Me.sprList_Sheet1.Columns.Get(5).Tag = "입원일자"
        Me.sprList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(5).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(6).CellType = TextCellType4
        Me.sprList_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(6).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Label = "시작일자"
        Me.sprList_Sheet1.Columns.Get(6).Locked = False
        Me.sprList_Sheet1.Columns.Get(6).Tag = "시작일자"
        Me.sprList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(6).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(7).CellType = TextCellType5
        Me.sprList_Sheet1.Columns.Get(7).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Label = "종료일자"
        Me.sprList_Sheet1.Columns.Get(7).Locked = False
        Me.sprList_Sheet1.Columns.Get(7).Tag = "종료일자"
        Me.sprList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(7).Width = 75.0!
        Me.sprList_Sheet1.Columns.Get(8).CellType = TextCellType2
        Me.sprList_Sheet1.Columns.Get(8).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(8).Label = "진료과목"
        Me.sprList_Sheet1.Columns.Get(8).Locked = False
        Me.sprList_Sheet1.Columns.Get(8).Tag = "진료과목"
        Me.sprList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(8).Width = 149.0!
        Me.sprList_Sheet1.Columns.Get(9).CellType = TextCellType6
        Me.sprList_Sheet1.Columns.Get(9).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Columns.Get(9).ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(9).Label = "진료실"
        Me.sprList_Sheet1.Columns.Get(9).Locked = False
        Me.sprList_Sheet1.Columns.Get(9).Tag = "진료실"
        Me.sprList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(9).Width = 149.0!
        Me.sprList_Sheet1.Columns.Get(10).CellType = TextCellType7
        Me.sprList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList_Sheet1.Columns.Get(10).Label = "병동"
        Me.sprList_Sheet1.Columns.Get(10).Locked = True
        Me.sprList_Sheet1.Columns.Get(10).Tag = "병동"
        Me.sprList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.Columns.Get(10).Width = 94.0!
        Me.sprList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList_Sheet1.LockFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.NullFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.Protect = True
        Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList_Sheet1.Rows.Default.Height = 18.0!
        Me.sprList_Sheet1.Rows.Get(2).Height = 28.0!
        Me.sprList_Sheet1.SelectionFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'VisitTypePanel
        '
        Me.VisitTypePanel.BackColor = System.Drawing.Color.Transparent
        Me.VisitTypePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VisitTypePanel.Controls.Add(Me.optAll)
        Me.VisitTypePanel.Controls.Add(Me.optWe)
        Me.VisitTypePanel.Controls.Add(Me.optIb)
        Me.VisitTypePanel.Location = New System.Drawing.Point(210, 7)
        Me.VisitTypePanel.Name = "VisitTypePanel"
        Me.VisitTypePanel.Size = New System.Drawing.Size(177, 24)
        Me.VisitTypePanel.TabIndex = 43
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAll.Checked = True
        Me.optAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optAll.CheckValue = "Y"
        Me.optAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optAll.Location = New System.Drawing.Point(117, 2)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(51, 18)
        Me.optAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optAll.TabIndex = 11
        Me.optAll.Text = "전체"
        '
        'optWe
        '
        Me.optWe.AutoSize = True
        Me.optWe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optWe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optWe.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optWe.Location = New System.Drawing.Point(63, 2)
        Me.optWe.Name = "optWe"
        Me.optWe.Size = New System.Drawing.Size(51, 18)
        Me.optWe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optWe.TabIndex = 11
        Me.optWe.Text = "외래"
        '
        'optIb
        '
        Me.optIb.AutoSize = True
        Me.optIb.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIb.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optIb.Location = New System.Drawing.Point(8, 2)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(51, 18)
        Me.optIb.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optIb.TabIndex = 10
        Me.optIb.Text = "입원"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX4.Location = New System.Drawing.Point(119, 9)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(85, 19)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 44
        Me.LabelX4.Text = "외래/입원"
        '
        'frmTongDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(982, 609)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.VisitTypePanel)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.btnOk)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTongDetail"
        Me.Text = "청구과목별통계 세부내역"
        Me.TopMost = True
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VisitTypePanel.ResumeLayout(False)
        Me.VisitTypePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_mSearch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents VisitTypePanel As System.Windows.Forms.Panel
    Public WithEvents optAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optWe As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optIb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
