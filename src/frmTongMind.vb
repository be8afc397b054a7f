' Partial form class that declares the designer-managed panels, combo box, labels, spreadsheet
' view and circular progress control, builds them through InitializeComponent in its constructor,
' and releases its component container when disposed.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ConvenientLib.ConvenientMath
Imports lanraLio.modTong

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongMind
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlBar As Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Starts as a new plain Object instance rather than Nothing, and since it is Public, any
    ''' caller can replace it.
    ''' </summary>
    Public Public_Main As New Object
    ''' <summary>
    ''' Declared without an initializer, so it holds Nothing until assigned.
    ''' </summary>
    Private MindRecord As TongMindRecord

    Public Sub New()
        ' 디자이너에서 이 호출이 요구됩니다.
        InitializeComponent()

    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base Dispose still runs even if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
