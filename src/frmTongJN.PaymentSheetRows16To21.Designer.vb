Namespace lanraLio
Partial Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim CellTypeTextCellType71 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType72 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType73 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType74 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType75 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType76 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType77 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType78 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType79 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType80 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType81 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType82 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType83 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType84 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType85 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType86 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType87 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType88 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType89 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType90 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType91 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType92 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType93 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType94 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType95 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType96 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType97 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType98 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType99 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType100 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType101 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType102 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType103 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType104 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType105 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType106 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType107 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType108 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType109 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType110 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType111 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType112 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType113 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType114 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType115 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType116 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType117 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType118 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType119 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType120 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType121 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType122 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType123 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType124 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType125 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType126 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType127 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType128 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType129 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType130 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType131 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType132 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType133 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType134 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType135 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType136 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType137 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType138 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType139 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType140 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType141 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellTypeTextCellType142 As New FarPoint.Win.Spread.CellType.TextCellType()
        CellTypeTextCellType71.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(16, 10).CellType = CellTypeTextCellType71
        Me.sprSunap_수납.Cells.Get(16, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(16, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(16, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(16, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(16, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(16, 11).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType72.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(16, 11).CellType = CellTypeTextCellType72
        Me.sprSunap_수납.Cells.Get(16, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(16, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(16, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(16, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(16, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(16, 12).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType73.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(16, 12).CellType = CellTypeTextCellType73
        Me.sprSunap_수납.Cells.Get(16, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(16, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(16, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(16, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(16, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(16, 13).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType74.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(16, 13).CellType = CellTypeTextCellType74
        Me.sprSunap_수납.Cells.Get(16, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(16, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(16, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(16, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(16, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(16, 14).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType75.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(16, 14).CellType = CellTypeTextCellType75
        Me.sprSunap_수납.Cells.Get(16, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(16, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(16, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(16, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(16, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 0).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType76.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 0).CellType = CellTypeTextCellType76
        Me.sprSunap_수납.Cells.Get(17, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 0).Value = "합   계"
        Me.sprSunap_수납.Cells.Get(17, 1).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType77.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 1).CellType = CellTypeTextCellType77
        Me.sprSunap_수납.Cells.Get(17, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 2).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType78.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 2).CellType = CellTypeTextCellType78
        Me.sprSunap_수납.Cells.Get(17, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 3).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType79.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 3).CellType = CellTypeTextCellType79
        Me.sprSunap_수납.Cells.Get(17, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 4).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType80.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 4).CellType = CellTypeTextCellType80
        Me.sprSunap_수납.Cells.Get(17, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 5).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType81.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 5).CellType = CellTypeTextCellType81
        Me.sprSunap_수납.Cells.Get(17, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 6).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType82.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 6).CellType = CellTypeTextCellType82
        Me.sprSunap_수납.Cells.Get(17, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 6).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 7).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType83.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 7).CellType = CellTypeTextCellType83
        Me.sprSunap_수납.Cells.Get(17, 7).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 7).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 7).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 8).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType84.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 8).CellType = CellTypeTextCellType84
        Me.sprSunap_수납.Cells.Get(17, 8).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 8).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 8).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 9).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType85.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 9).CellType = CellTypeTextCellType85
        Me.sprSunap_수납.Cells.Get(17, 9).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 9).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 9).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 10).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType86.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 10).CellType = CellTypeTextCellType86
        Me.sprSunap_수납.Cells.Get(17, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 11).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType87.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 11).CellType = CellTypeTextCellType87
        Me.sprSunap_수납.Cells.Get(17, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 12).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType88.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 12).CellType = CellTypeTextCellType88
        Me.sprSunap_수납.Cells.Get(17, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 13).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType89.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 13).CellType = CellTypeTextCellType89
        Me.sprSunap_수납.Cells.Get(17, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(17, 14).BackColor = System.Drawing.Color.LightGoldenrodYellow
        CellTypeTextCellType90.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(17, 14).CellType = CellTypeTextCellType90
        Me.sprSunap_수납.Cells.Get(17, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(17, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(17, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(17, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(17, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 0).BackColor = System.Drawing.Color.White
        CellTypeTextCellType91.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 0).CellType = CellTypeTextCellType91
        Me.sprSunap_수납.Cells.Get(18, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 0).Value = "급   여"
        Me.sprSunap_수납.Cells.Get(18, 1).BackColor = System.Drawing.Color.White
        CellTypeTextCellType92.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 1).CellType = CellTypeTextCellType92
        Me.sprSunap_수납.Cells.Get(18, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 2).BackColor = System.Drawing.Color.White
        CellTypeTextCellType93.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 2).CellType = CellTypeTextCellType93
        Me.sprSunap_수납.Cells.Get(18, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 3).BackColor = System.Drawing.Color.White
        CellTypeTextCellType94.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 3).CellType = CellTypeTextCellType94
        Me.sprSunap_수납.Cells.Get(18, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 4).BackColor = System.Drawing.Color.White
        CellTypeTextCellType95.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 4).CellType = CellTypeTextCellType95
        Me.sprSunap_수납.Cells.Get(18, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 5).BackColor = System.Drawing.Color.White
        CellTypeTextCellType96.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 5).CellType = CellTypeTextCellType96
        Me.sprSunap_수납.Cells.Get(18, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 6).BackColor = System.Drawing.Color.White
        CellTypeTextCellType97.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 6).CellType = CellTypeTextCellType97
        Me.sprSunap_수납.Cells.Get(18, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 6).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 7).BackColor = System.Drawing.Color.White
        CellTypeTextCellType98.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 7).CellType = CellTypeTextCellType98
        Me.sprSunap_수납.Cells.Get(18, 7).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 7).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 7).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 8).BackColor = System.Drawing.Color.White
        CellTypeTextCellType99.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 8).CellType = CellTypeTextCellType99
        Me.sprSunap_수납.Cells.Get(18, 8).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 8).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 8).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 9).BackColor = System.Drawing.Color.White
        CellTypeTextCellType100.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 9).CellType = CellTypeTextCellType100
        Me.sprSunap_수납.Cells.Get(18, 9).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 9).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 9).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 10).BackColor = System.Drawing.Color.White
        CellTypeTextCellType101.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 10).CellType = CellTypeTextCellType101
        Me.sprSunap_수납.Cells.Get(18, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 11).BackColor = System.Drawing.Color.White
        CellTypeTextCellType102.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 11).CellType = CellTypeTextCellType102
        Me.sprSunap_수납.Cells.Get(18, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 12).BackColor = System.Drawing.Color.White
        CellTypeTextCellType103.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 12).CellType = CellTypeTextCellType103
        Me.sprSunap_수납.Cells.Get(18, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 13).BackColor = System.Drawing.Color.White
        CellTypeTextCellType104.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 13).CellType = CellTypeTextCellType104
        Me.sprSunap_수납.Cells.Get(18, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(18, 14).BackColor = System.Drawing.Color.White
        CellTypeTextCellType105.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(18, 14).CellType = CellTypeTextCellType105
        Me.sprSunap_수납.Cells.Get(18, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(18, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(18, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(18, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(18, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType106.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 0).CellType = CellTypeTextCellType106
        Me.sprSunap_수납.Cells.Get(19, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 0).Value = "비급여"
        CellTypeTextCellType107.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 1).CellType = CellTypeTextCellType107
        Me.sprSunap_수납.Cells.Get(19, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType108.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 2).CellType = CellTypeTextCellType108
        Me.sprSunap_수납.Cells.Get(19, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType109.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 3).CellType = CellTypeTextCellType109
        Me.sprSunap_수납.Cells.Get(19, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType110.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 4).CellType = CellTypeTextCellType110
        Me.sprSunap_수납.Cells.Get(19, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType111.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 5).CellType = CellTypeTextCellType111
        Me.sprSunap_수납.Cells.Get(19, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType112.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 6).CellType = CellTypeTextCellType112
        Me.sprSunap_수납.Cells.Get(19, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 6).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType113.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 7).CellType = CellTypeTextCellType113
        Me.sprSunap_수납.Cells.Get(19, 7).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 7).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 7).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType114.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 8).CellType = CellTypeTextCellType114
        Me.sprSunap_수납.Cells.Get(19, 8).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 8).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 8).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType115.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 9).CellType = CellTypeTextCellType115
        Me.sprSunap_수납.Cells.Get(19, 9).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 9).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 9).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType116.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 10).CellType = CellTypeTextCellType116
        Me.sprSunap_수납.Cells.Get(19, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType117.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 11).CellType = CellTypeTextCellType117
        Me.sprSunap_수납.Cells.Get(19, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType118.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 12).CellType = CellTypeTextCellType118
        Me.sprSunap_수납.Cells.Get(19, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType119.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 13).CellType = CellTypeTextCellType119
        Me.sprSunap_수납.Cells.Get(19, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType120.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(19, 14).CellType = CellTypeTextCellType120
        Me.sprSunap_수납.Cells.Get(19, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(19, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(19, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(19, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(19, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType121.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 0).CellType = CellTypeTextCellType121
        Me.sprSunap_수납.Cells.Get(20, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 0).Value = "합   계"
        CellTypeTextCellType122.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 1).CellType = CellTypeTextCellType122
        Me.sprSunap_수납.Cells.Get(20, 1).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 1).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType123.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 2).CellType = CellTypeTextCellType123
        Me.sprSunap_수납.Cells.Get(20, 2).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 2).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType124.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 3).CellType = CellTypeTextCellType124
        Me.sprSunap_수납.Cells.Get(20, 3).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 3).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType125.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 4).CellType = CellTypeTextCellType125
        Me.sprSunap_수납.Cells.Get(20, 4).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 4).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType126.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 5).CellType = CellTypeTextCellType126
        Me.sprSunap_수납.Cells.Get(20, 5).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 5).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType127.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 6).CellType = CellTypeTextCellType127
        Me.sprSunap_수납.Cells.Get(20, 6).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 6).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType128.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 7).CellType = CellTypeTextCellType128
        Me.sprSunap_수납.Cells.Get(20, 7).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 7).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 7).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType129.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 8).CellType = CellTypeTextCellType129
        Me.sprSunap_수납.Cells.Get(20, 8).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 8).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 8).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType130.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 9).CellType = CellTypeTextCellType130
        Me.sprSunap_수납.Cells.Get(20, 9).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 9).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 9).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType131.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 10).CellType = CellTypeTextCellType131
        Me.sprSunap_수납.Cells.Get(20, 10).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 10).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 10).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType132.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 11).CellType = CellTypeTextCellType132
        Me.sprSunap_수납.Cells.Get(20, 11).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 11).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 11).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType133.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 12).CellType = CellTypeTextCellType133
        Me.sprSunap_수납.Cells.Get(20, 12).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 12).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 12).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType134.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 13).CellType = CellTypeTextCellType134
        Me.sprSunap_수납.Cells.Get(20, 13).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 13).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 13).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CellTypeTextCellType135.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(20, 14).CellType = CellTypeTextCellType135
        Me.sprSunap_수납.Cells.Get(20, 14).Font = New System.Drawing.Font("굴림", 8.0!)
        Me.sprSunap_수납.Cells.Get(20, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_수납.Cells.Get(20, 14).Locked = True
        Me.sprSunap_수납.Cells.Get(20, 14).Value = ""
        Me.sprSunap_수납.Cells.Get(20, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 0).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType136.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 0).CellType = CellTypeTextCellType136
        Me.sprSunap_수납.Cells.Get(21, 0).Locked = True
        Me.sprSunap_수납.Cells.Get(21, 0).Value = "건수합계"
        Me.sprSunap_수납.Cells.Get(21, 1).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType137.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 1).CellType = CellTypeTextCellType137
        Me.sprSunap_수납.Cells.Get(21, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 1).Locked = True
        Me.sprSunap_수납.Cells.Get(21, 1).Value = "보험"
        Me.sprSunap_수납.Cells.Get(21, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 2).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType138.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 2).CellType = CellTypeTextCellType138
        Me.sprSunap_수납.Cells.Get(21, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 2).Locked = True
        Me.sprSunap_수납.Cells.Get(21, 2).Value = "의료급여"
        Me.sprSunap_수납.Cells.Get(21, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 3).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType139.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 3).CellType = CellTypeTextCellType139
        Me.sprSunap_수납.Cells.Get(21, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 3).Locked = True
        Me.sprSunap_수납.Cells.Get(21, 3).Value = "일반"
        Me.sprSunap_수납.Cells.Get(21, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 4).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType140.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 4).CellType = CellTypeTextCellType140
        Me.sprSunap_수납.Cells.Get(21, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 4).Locked = True
        Me.sprSunap_수납.Cells.Get(21, 4).Value = "자보"
        Me.sprSunap_수납.Cells.Get(21, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 5).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType141.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 5).CellType = CellTypeTextCellType141
        Me.sprSunap_수납.Cells.Get(21, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 5).Locked = True
        Me.sprSunap_수납.Cells.Get(21, 5).Value = "산재"
        Me.sprSunap_수납.Cells.Get(21, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_수납.Cells.Get(21, 6).BackColor = System.Drawing.Color.DodgerBlue
        CellTypeTextCellType142.TextAdjustmentSpacing = -1
        Me.sprSunap_수납.Cells.Get(21, 6).CellType = CellTypeTextCellType142
    End Sub

End Class
End Namespace
