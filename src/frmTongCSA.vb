' Declares a DotNetBar office form holding a FarPoint spread sheet, a panel, a graph control and
' two group boxes, plus state for graphing: a load flag, a list of CSAmodel items, an item string
' array and a spread graph controller. The constructor builds the controls, and Dispose releases
' them before the base form.
Imports pelnodexModels
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style

Imports MySql.Data.MySqlClient

Imports System.Data.SqlClient
Imports pelnodexUtil
Imports DevExpress.Data.Filtering.Helpers
Imports ConvenientLib
Imports GrapeCity.Spreadsheet.Data
Imports pelnodexCommon.EnumManager

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlYulAek As Windows.Forms.Panel
    Friend WithEvents TongGraph1 As pelnodexControls.TongGraph
    Friend WithEvents grpSCode As Windows.Forms.GroupBox
    Friend WithEvents grp진료위탁 As Windows.Forms.GroupBox

    Public Public_Main = New Object
    ''' <summary>
    ''' Both table-name strings start empty rather than Nothing.
    ''' </summary>
    Dim clTable As String = "", tcTable As String = ""

#Region "GRAPH >>>>>>>>>>"
    Dim FormLoad As Boolean = False

    Dim CList As New List(Of CSAmodel)

    Dim CmkListItem() As String
    Private Graph As pelnodexModComSpread.SpreadGraphController

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on explicit disposal, never from the finalizer
            ' path, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup still happens if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
