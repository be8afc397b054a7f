Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatHomeNursing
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatHomeNursing))
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.chkPatient = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCalculate = New DevExpress.XtraEditors.CheckEdit()
        Me.sprList = New FarPoint.Win.Spread.FpSpread(FarPoint.Win.Spread.LegacyBehaviors.None, resources.GetObject("resource1"))
        Me.pnlBottom = New DevExpress.XtraEditors.PanelControl()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.pnlFill = New DevExpress.XtraEditors.PanelControl()
        Me.sprList_현황 = Me.sprList.GetSheet(0)
        Me.sprList_리스트 = Me.sprList.GetSheet(1)
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.chkPatient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCalculate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.pnlFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.chkPatient)
        Me.pnlTop.Controls.Add(Me.chkCalculate)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1199, 28)
        Me.pnlTop.TabIndex = 0
        '
        'chkPatient
        '
        Me.chkPatient.Location = New System.Drawing.Point(10, 4)
        Me.chkPatient.Name = "chkPatient"
        Me.chkPatient.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.chkPatient.Properties.Appearance.Options.UseForeColor = True
        Me.chkPatient.Properties.Caption = "가정간호대상자 포함"
        Me.chkPatient.Size = New System.Drawing.Size(141, 20)
        Me.chkPatient.TabIndex = 1
        '
        'chkCalculate
        '
        Me.chkCalculate.Location = New System.Drawing.Point(158, 4)
        Me.chkCalculate.Name = "chkCalculate"
        Me.chkCalculate.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.chkCalculate.Properties.Appearance.Options.UseForeColor = True
        Me.chkCalculate.Properties.Caption = "재계산"
        Me.chkCalculate.Size = New System.Drawing.Size(71, 20)
        Me.chkCalculate.TabIndex = 0
        Me.chkCalculate.Visible = False
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, 현황, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprList.Location = New System.Drawing.Point(2, 2)
        Me.sprList.Name = "sprList"
        Me.sprList.Size = New System.Drawing.Size(1195, 680)
        Me.sprList.TabIndex = 1
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Bar)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 712)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1199, 26)
        Me.pnlBottom.TabIndex = 1
        '
        'Bar
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar.Location = New System.Drawing.Point(2, 2)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1195, 22)
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar.TabIndex = 2
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.sprList)
        Me.pnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill.Location = New System.Drawing.Point(0, 28)
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.Size = New System.Drawing.Size(1199, 684)
        Me.pnlFill.TabIndex = 2
        '
        'sprList_현황
        '
        '
        'sprList_리스트
        '
        '
        'frmStatHomeNursing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1199, 738)
        Me.Controls.Add(Me.pnlFill)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Name = "frmStatHomeNursing"
        Me.Text = "frmStatHomeNursing"
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.chkPatient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCalculate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.pnlFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents pnlBottom As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkCalculate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlFill As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents chkPatient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents sprList_현황 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_리스트 As FarPoint.Win.Spread.SheetView
End Class
End Namespace
