' Declares the designer-held half of a partial Windows Forms class, with its constructor, its
' disposal logic and the fields for its progress panel, spread sheet views, filter combo boxes and
' save dialog. The rest of the class can reach these controls through the fields, and handle their
' events on them.
Imports cspModCommon.ModuleCommon
Imports cspModComSpread.ModuleComSpread
Imports cspModels.UtilDataModel
Imports cspModels.UtilModel

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongWeJin
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only when disposing is True, meaning an explicit
            ' Dispose call rather than finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base cleanup still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlBar As System.Windows.Forms.Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents com_Chojae As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents com_GongSang As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbBohun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblBohun As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' The field initializer creates a separate frmStatMain instance for every frmTongWeJin
    ''' constructed.
    ''' </summary>
    Public Public_Main As New frmStatMain

    Dim WTABLE As String
    Private ptAllChk As Boolean = False
    Dim PrintSetting As System.Drawing.Printing.PrinterSettings
End Class
End Namespace
