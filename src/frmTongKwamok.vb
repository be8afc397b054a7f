' Declares the controls and form-level state for this part of a partial form class. It also has a
' constructor that builds the controls and a Dispose override that releases them. The control
' fields are WithEvents, so handlers can attach to them through Handles clauses.
Option Explicit On

Imports FarPoint.Win
Imports cspModCommon.CommonConstants
Imports cspModCommon.SPREADENUM
Imports cspModCommon.CommonTypes
Imports System.Windows.Forms
Imports cspModComSpread

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongKwamok
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlBar As System.Windows.Forms.Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents picJinryo As System.Windows.Forms.Panel
    Friend WithEvents pnlCsa As System.Windows.Forms.Panel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TongGraph1 As cspControls.TongGraph
    Friend WithEvents chkCorona As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents sprChasu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChasu_Sheet1 As FarPoint.Win.Spread.SheetView

    Public Public_Main As New Object
    Public tmpTable As String
    Dim OpenFlag As Boolean = True
    ''' <summary>
    ''' Created along with the form, so items can be added without a null check.
    ''' </summary>
    Private KList As List(Of Kwamok) = New List(Of Kwamok)

    Private CmkItem() As String

    Dim Graph As SpreadGraphController

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer,
            ' and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
