' Partial form class that holds the form's controls and state fields, and releases owned
' components when the form is disposed. Dispose frees the components container before handing off
' to the base form, and the constructor runs InitializeComponent before anything else.
Imports cspControls
Imports cspModels
Imports MySql.Data.MySqlClient
Imports ConvenientLib
Imports ConvenientLib.Extensions

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongCenter
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' components container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and only when
            ' a container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlBar As System.Windows.Forms.Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Sisul As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents jinryoPanel As System.Windows.Forms.Panel
    Friend WithEvents sprList_Sheet1_SpreadChart1 As FarPoint.Win.Spread.Chart.SpreadChart
    Friend WithEvents SpreadChartContextMenuStrip1 As FarPoint.Win.Spread.Chart.SpreadChartContextMenuStrip
    Friend WithEvents TongGraph1 As cspControls.TongGraph
    Friend WithEvents chkDuplicate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMisu As DevExpress.XtraEditors.CheckEdit

    ''' <summary>
    ''' Starts as a new Object rather than Nothing.
    ''' </summary>
    Public Public_Main As Object = New Object
    Dim SisulTbl As String
    Dim ListAddChecked As Boolean

    Dim printsetting As System.Drawing.Printing.PrinterSettings

    Dim mSearchChecked As Boolean

    ''' <summary>
    ''' Created together with the form, so the list starts empty instead of Nothing.
    ''' </summary>
    Private GihoList As New List(Of FacilityCount)
    Private Graph As cspModComSpread.SpreadGraphController

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
