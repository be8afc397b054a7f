Namespace lanraLio
Partial Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim TextCellType151 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType152 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType153 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType154 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType155 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType156 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType157 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType158 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType159 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType160 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType161 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType162 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType163 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType164 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType165 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType166 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType167 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType168 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType169 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType170 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType171 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType172 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType173 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType174 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType175 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType176 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType177 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType178 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType179 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType180 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType181 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType182 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType183 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType184 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType185 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.spr_Kwa_Sheet1.Columns.Get(464).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(465).CellType = TextCellType151
        Me.spr_Kwa_Sheet1.Columns.Get(465).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(465).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(465).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(466).CellType = TextCellType152
        Me.spr_Kwa_Sheet1.Columns.Get(466).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(466).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(466).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(467).CellType = TextCellType153
        Me.spr_Kwa_Sheet1.Columns.Get(467).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(467).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(467).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(468).CellType = TextCellType154
        Me.spr_Kwa_Sheet1.Columns.Get(468).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(468).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(468).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(469).CellType = TextCellType155
        Me.spr_Kwa_Sheet1.Columns.Get(469).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(469).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(469).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(470).CellType = TextCellType156
        Me.spr_Kwa_Sheet1.Columns.Get(470).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(470).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(470).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(471).CellType = TextCellType157
        Me.spr_Kwa_Sheet1.Columns.Get(471).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(471).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(471).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(472).CellType = TextCellType158
        Me.spr_Kwa_Sheet1.Columns.Get(472).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(472).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(472).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(473).CellType = TextCellType159
        Me.spr_Kwa_Sheet1.Columns.Get(473).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(473).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(473).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(474).CellType = TextCellType160
        Me.spr_Kwa_Sheet1.Columns.Get(474).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(474).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(474).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(475).CellType = TextCellType161
        Me.spr_Kwa_Sheet1.Columns.Get(475).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(475).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(475).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(476).CellType = TextCellType162
        Me.spr_Kwa_Sheet1.Columns.Get(476).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(476).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(476).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(477).CellType = TextCellType163
        Me.spr_Kwa_Sheet1.Columns.Get(477).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(477).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(477).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(478).CellType = TextCellType164
        Me.spr_Kwa_Sheet1.Columns.Get(478).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(478).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(478).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(479).CellType = TextCellType165
        Me.spr_Kwa_Sheet1.Columns.Get(479).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(479).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(479).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(480).CellType = TextCellType166
        Me.spr_Kwa_Sheet1.Columns.Get(480).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(480).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(480).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(481).CellType = TextCellType167
        Me.spr_Kwa_Sheet1.Columns.Get(481).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(481).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(481).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(482).CellType = TextCellType168
        Me.spr_Kwa_Sheet1.Columns.Get(482).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(482).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(482).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(483).CellType = TextCellType169
        Me.spr_Kwa_Sheet1.Columns.Get(483).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(483).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(483).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(484).CellType = TextCellType170
        Me.spr_Kwa_Sheet1.Columns.Get(484).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(484).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(484).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(485).CellType = TextCellType171
        Me.spr_Kwa_Sheet1.Columns.Get(485).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(485).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(485).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(486).CellType = TextCellType172
        Me.spr_Kwa_Sheet1.Columns.Get(486).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(486).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(486).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(487).CellType = TextCellType173
        Me.spr_Kwa_Sheet1.Columns.Get(487).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(487).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(487).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(488).CellType = TextCellType174
        Me.spr_Kwa_Sheet1.Columns.Get(488).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(488).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(488).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(489).CellType = TextCellType175
        Me.spr_Kwa_Sheet1.Columns.Get(489).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(489).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(489).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(490).CellType = TextCellType176
        Me.spr_Kwa_Sheet1.Columns.Get(490).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(490).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(490).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(491).CellType = TextCellType177
        Me.spr_Kwa_Sheet1.Columns.Get(491).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(491).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(491).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(492).CellType = TextCellType178
        Me.spr_Kwa_Sheet1.Columns.Get(492).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(492).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(492).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(493).CellType = TextCellType179
        Me.spr_Kwa_Sheet1.Columns.Get(493).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(493).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(493).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(494).CellType = TextCellType180
        Me.spr_Kwa_Sheet1.Columns.Get(494).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(494).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(494).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(495).CellType = TextCellType181
        Me.spr_Kwa_Sheet1.Columns.Get(495).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(495).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(495).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(496).CellType = TextCellType182
        Me.spr_Kwa_Sheet1.Columns.Get(496).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(496).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(496).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(497).CellType = TextCellType183
        Me.spr_Kwa_Sheet1.Columns.Get(497).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(497).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(497).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(498).CellType = TextCellType184
        Me.spr_Kwa_Sheet1.Columns.Get(498).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(498).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(498).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.Columns.Get(499).CellType = TextCellType185
        Me.spr_Kwa_Sheet1.Columns.Get(499).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Kwa_Sheet1.Columns.Get(499).Locked = True
        Me.spr_Kwa_Sheet1.Columns.Get(499).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        '
        'spr_Kwa_Sheet1
        '
        Me.spr_Kwa_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.DefaultStyle.Locked = False
        Me.spr_Kwa_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_Kwa_Sheet1.DisplayZero = False
        Me.spr_Kwa_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spr_Kwa_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.spr_Kwa_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Kwa_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spr_Kwa_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.spr_Kwa_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        CType(Me.spr_Kwa_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me.spr_Kwa_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Kwa_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Kwa_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spr_Kwa_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.spr_Kwa_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        CType(Me.spr_Kwa_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Kwa_Sheet1.RowHeader.Visible = False
        Me.spr_Kwa_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.SheetCornerStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Kwa_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Kwa_Sheet1.SheetCornerStyle.Locked = False
        Me.spr_Kwa_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.spr_Kwa_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Kwa_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Kwa_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'YuhyungSpread
        '
        Me.YuhyungSpread.AccessibleDescription = "spr_Yuhyung, Sheet1, Row 0, Column 0, "
        Me.YuhyungSpread.Dock = System.Windows.Forms.DockStyle.Fill
        Me.YuhyungSpread.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.YuhyungSpread.HorizontalScrollBar.Name = ""
        Dim FlatScrollBarRenderer33 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        FlatScrollBarRenderer33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.YuhyungSpread.HorizontalScrollBar.Renderer = FlatScrollBarRenderer33
        Me.YuhyungSpread.Location = New System.Drawing.Point(0, 0)
        Me.YuhyungSpread.Name = "spr_Yuhyung"
        Me.YuhyungSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Yuhyung_Sheet1})
        Me.YuhyungSpread.Size = New System.Drawing.Size(535, 221)
        Me.YuhyungSpread.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.YuhyungSpread.TabIndex = 3
        Me.YuhyungSpread.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.YuhyungSpread.VerticalScrollBar.Name = ""
        Dim FlatScrollBarRenderer34 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        FlatScrollBarRenderer34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.YuhyungSpread.VerticalScrollBar.Renderer = FlatScrollBarRenderer34
        '
        'spr_Yuhyung_Sheet1
        '
        Me.spr_Yuhyung_Sheet1.Reset()
        Me.spr_Yuhyung_Sheet1.SheetName = "Sheet1"
        Me.spr_Yuhyung_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Yuhyung_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin12", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, True, False, True, False, True, "ColumnHeaderDefaultEnhanced", "ColumnHeaderDefaultEnhanced", "RowHeaderDefaultEnhanced", "DataAreaDefault", "CornerDefaultEnhanced")
        CType(Me.spr_Yuhyung_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Yuhyung_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        CType(Me.spr_Yuhyung_Sheet1.ColumnFooter.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Yuhyung_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Yuhyung_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "보험종별"
        Me.spr_Yuhyung_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "합계"
        CType(Me.spr_Yuhyung_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Yuhyung_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Yuhyung_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        CType(Me.spr_Yuhyung_Sheet1.ColumnHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.spr_Yuhyung_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.spr_Yuhyung_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.spr_Yuhyung_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Yuhyung_Sheet1.Columns.Get(0).Label = "보험종별"
        Me.spr_Yuhyung_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(0).Width = 110.0!
        Me.spr_Yuhyung_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.spr_Yuhyung_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(1).Label = "합계"
        Me.spr_Yuhyung_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(3).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(4).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(5).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(6).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(7).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(8).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(9).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(10).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(11).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(12).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Yuhyung_Sheet1.Columns.Get(13).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(14).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(15).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(16).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(17).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(18).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(19).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(20).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(21).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(22).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(23).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(24).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(25).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(26).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(27).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(28).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(29).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(30).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(31).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(32).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(33).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(34).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(35).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(36).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(37).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(38).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(39).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(40).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(40).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(41).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(41).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(42).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(42).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(43).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(43).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(44).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(44).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(45).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(45).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(46).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(46).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(47).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(47).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(48).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(48).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(49).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(49).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(50).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(50).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(51).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(51).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(52).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(52).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(53).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(53).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(54).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(54).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(55).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(55).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(56).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(56).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(57).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(57).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(58).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(58).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(59).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(59).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(60).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(60).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(61).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(61).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(62).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(62).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(63).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(63).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(64).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(64).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(65).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(65).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(66).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(66).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(67).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(67).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(68).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(68).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(69).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(69).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(70).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(70).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(71).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(71).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(72).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(72).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(73).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(73).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(74).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(74).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(75).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(75).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(76).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(76).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(77).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(77).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(78).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(78).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(79).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(79).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(80).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(80).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(81).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(81).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(82).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(82).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(83).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(83).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(84).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(84).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(85).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(85).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(86).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(86).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(87).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(87).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(88).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(88).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(89).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(89).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(90).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(90).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(91).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(91).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(92).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(92).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(93).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(93).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(94).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(94).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(95).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(95).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(96).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(96).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(97).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(97).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(98).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(98).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(99).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(99).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(100).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(100).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(101).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(101).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(102).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(102).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(103).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(103).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(104).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(104).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(105).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(105).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(106).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(106).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(107).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(107).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(108).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(108).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(109).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(109).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(110).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(110).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(111).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(111).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(112).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(112).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(113).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(113).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(114).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(114).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(115).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(115).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(116).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(116).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(117).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(117).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(118).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(118).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(119).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(119).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(120).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(120).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(121).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(121).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(122).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(122).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(123).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(123).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(124).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(124).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(125).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(125).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(126).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(126).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(127).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(127).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(128).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(128).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(129).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(129).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(130).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(130).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(131).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(131).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(132).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(132).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(133).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(133).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        Me.spr_Yuhyung_Sheet1.Columns.Get(134).Locked = True

    End Sub

End Class
End Namespace
