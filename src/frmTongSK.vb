' Declares the fields and lifecycle of one part of a designer-generated form class that hosts
' progress, combo, text, spread, tab and graph controls. The constructor builds the controls
' through InitializeComponent, Dispose tears down the designer's component container before the
' base form, and the remaining fields hold state shared across the class.
Imports System.ComponentModel
Imports cspModCommon
Imports cspModels
Imports cspModComSpread
Namespace lanraLio
''' <summary>
''' 통합검색2 : 통합&정밀 결과를 차트로 보여주고 입원 재원 통원 퇴원 검색 
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongSK
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs even if disposing the
        ' container throws.
        Try
            ' The container is only released on an explicit Dispose(True); during finalization
            ' managed objects are left alone, and the field stays Nothing when no components were
            ' registered.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and reassigning a field rewires its
    ''' handlers.
    ''' </summary>
    Friend WithEvents pnlBar As Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents pnlCode2 As Panel
    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txt_Input As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents picJinryo As Panel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TongGraph1 As cspControls.TongGraph

#Region "Class_Variables"
    Public Public_Main As Object = New Object
    Private SLTABLE As String
    Private SKTABLE As String
    ''' <summary>
    ''' 그래프변화 변화기능
    ''' </summary>
    Private Graph As SpreadGraphController
    ''' <summary>
    ''' Starts as an empty list, so reads before any fill see zero items rather than Nothing.
    ''' </summary>
    Private Glist As List(Of SKModel) = New List(Of SKModel)
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the control fields exist before other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
