Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class printMsg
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
        Me.jPrint = New DevComponents.DotNetBar.ButtonX()
        Me.mPrint = New DevComponents.DotNetBar.ButtonX()
        Me.Cancel = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'jPrint
        '
        Me.jPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.jPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.jPrint.Location = New System.Drawing.Point(124, 58)
        Me.jPrint.Name = "jPrint"
        Me.jPrint.Size = New System.Drawing.Size(102, 23)
        Me.jPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.jPrint.TabIndex = 0
        '
        'mPrint
        '
        Me.mPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.mPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.mPrint.Location = New System.Drawing.Point(16, 58)
        Me.mPrint.Name = "mPrint"
        Me.mPrint.Size = New System.Drawing.Size(102, 23)
        Me.mPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.mPrint.TabIndex = 0
        '
        'Cancel
        '
        Me.Cancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Cancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Cancel.Location = New System.Drawing.Point(232, 58)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(102, 23)
        Me.Cancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Cancel.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Location = New System.Drawing.Point(16, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(318, 39)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'printMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 111)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.mPrint)
        Me.Controls.Add(Me.jPrint)
        Me.Name = "printMsg"
        Me.Text = "예제회사"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents jPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents mPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Cancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
End Class
End Namespace
