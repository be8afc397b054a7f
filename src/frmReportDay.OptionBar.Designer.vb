Namespace lanraLio
Partial Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
        Me.spr_Yuhyung_Sheet1.Columns.Get(429).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(429).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(430).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(430).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(431).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(431).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(432).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(432).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(433).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(433).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(434).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(434).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(435).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(435).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(436).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(436).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(437).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(437).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(438).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(438).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(439).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(439).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(440).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(440).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(441).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(441).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(442).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(442).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(443).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(443).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(444).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(444).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(445).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(445).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(446).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(446).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(447).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(447).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(448).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(448).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(449).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(449).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(450).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(450).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(451).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(451).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(452).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(452).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(453).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(453).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(454).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(454).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(455).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(455).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(456).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(456).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(457).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(457).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(458).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(458).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(459).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(459).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(460).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(460).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(461).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(461).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(462).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(462).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(463).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(463).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(464).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(464).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(465).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(465).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(466).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(466).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(467).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(467).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(468).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(468).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(469).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(469).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(470).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(470).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(471).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(471).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(472).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(472).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(473).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(473).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(474).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(474).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(475).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(475).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(476).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(476).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(477).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(477).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(478).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(478).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(479).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(479).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(480).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(480).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(481).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(481).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(482).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(482).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(483).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(483).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(484).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(484).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(485).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(485).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(486).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(486).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(487).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(487).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(488).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(488).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(489).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(489).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(490).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(490).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(491).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(491).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(492).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(492).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(493).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(493).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(494).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(494).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(495).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(495).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(496).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(496).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(497).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(497).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(498).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(498).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.Columns.Get(499).Locked = True
        Me.spr_Yuhyung_Sheet1.Columns.Get(499).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.DefaultStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_Yuhyung_Sheet1.DisplayZero = False
        Me.spr_Yuhyung_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Yuhyung_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Yuhyung_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_Yuhyung_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Yuhyung_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Yuhyung_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Yuhyung_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Yuhyung_Sheet1.RowHeader.Visible = False
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.Locked = False
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Yuhyung_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.spr_Yuhyung_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx2
        '
        PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        PanelEx2.Controls.Add(Me.chkSanction)
        PanelEx2.Controls.Add(Me.chkJinryo)
        PanelEx2.Controls.Add(Me.chk_Title)
        PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        PanelEx2.Location = New System.Drawing.Point(0, 0)
        PanelEx2.Name = "PanelEx2"
        PanelEx2.Size = New System.Drawing.Size(1212, 25)
        PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        PanelEx2.Style.GradientAngle = 90
        PanelEx2.TabIndex = 1
        '
        'chkSanction
        '
        chkSanction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        chkSanction.AutoSize = True
        chkSanction.BackColor = System.Drawing.Color.Transparent
        chkSanction.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        chkSanction.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        chkSanction.Location = New System.Drawing.Point(880, 4)
        chkSanction.Name = "chkSanction"
        chkSanction.Size = New System.Drawing.Size(88, 18)
        chkSanction.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        chkSanction.TabIndex = 14
        chkSanction.Text = "결재란설정"
        chkSanction.TextColor = System.Drawing.Color.Blue
        '
        'chkJinryo
        '
        chkJinryo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        chkJinryo.AutoSize = True
        chkJinryo.BackColor = System.Drawing.Color.Transparent
        chkJinryo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        chkJinryo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        chkJinryo.Location = New System.Drawing.Point(984, 4)
        chkJinryo.Name = "chkJinryo"
        chkJinryo.Size = New System.Drawing.Size(101, 18)
        chkJinryo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        chkJinryo.TabIndex = 13
        chkJinryo.Text = "진료기준조회"
        chkJinryo.TextColor = System.Drawing.Color.Blue
        '
        'Bar
        '
        Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Bar.Location = New System.Drawing.Point(0, 722)
        Bar.Name = "Bar"
        Bar.Size = New System.Drawing.Size(1212, 23)
        Bar.TabIndex = 1
        Bar.TextVisible = True
        Bar.Visible = False
        '
        'frmReportDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1212, 745)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.Bar)
        Me.Name = "frmReportDay"
        Me.Text = "frmReportDay"
        PanelEx1.ResumeLayout(False)
        SplitContainer1.Panel1.ResumeLayout(False)
        SplitContainer1.Panel2.ResumeLayout(False)
        CType(SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.ResumeLayout(False)
        CType(spr_main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spr_main_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer2.Panel1.ResumeLayout(False)
        SplitContainer2.Panel2.ResumeLayout(False)
        CType(SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer2.ResumeLayout(False)
        pnlSanction.ResumeLayout(False)
        CType(SprSanction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SprSanction_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        PanelEx3.ResumeLayout(False)
        CType(IbTeSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spr_IbTe_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        SplitContainer3.Panel1.ResumeLayout(False)
        SplitContainer3.Panel2.ResumeLayout(False)
        CType(SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainer3.ResumeLayout(False)
        CType(KwaSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spr_Kwa_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(YuhyungSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(spr_Yuhyung_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        PanelEx2.ResumeLayout(False)
        PanelEx2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace
