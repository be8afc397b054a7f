' Designer-side part of an Office-style DotNetBar form that declares its controls: spreadsheet
' grids and named sheets, a combo box, a chart text box, labels, two progress bars and a save-file
' dialog. It also declares a few state fields, and the constructor builds the form through
' InitializeComponent. Dispose releases the shared component container before handing off to the
' base form.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports System.Security.AccessControl

Imports MySql.Data.MySqlClient
Imports ConvenientLib.Convenient

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongJN
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 개체에 대한 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class cleanup run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, not from a finalizer,
            ' and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The original disposing flag is passed on unchanged so the base form follows the same
            ' path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents picJinryo As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sdlgStat As System.Windows.Forms.SaveFileDialog
    Friend WithEvents barMain As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents barSub As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents sprSunap As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSunap_수납 As FarPoint.Win.Spread.SheetView
    Friend WithEvents JinryoSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents HanbangJinryoSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHJinryo_수납 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_수납 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_진료 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtChart As System.Windows.Forms.TextBox
    Friend WithEvents lblChart As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprKwamok As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprKwamok_양방 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' This is set to a plain new Object, so it is never Nothing when construction finishes.
    ''' </summary>
    Public Public_Main As Object = New Object()

    ''' <summary>
    ''' This starts True on every new instance.
    ''' </summary>
    Private OpenFlag As Boolean = True

    Private SelectedRecord As selectRecord
    Private checkBoxcheked As Boolean = False

    ''' <summary>
    ''' These two public table-name strings hold Nothing until a caller assigns them.
    ''' </summary>
    Public TONGLISTTable As String
    Public TONGKUMTable As String

    ''' <summary>
    ''' The WithEvents control fields above hold Nothing until they are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
