' Holds the designer-side declarations of a Windows form: its disposal override, the panel, label,
' combo box, progress bar, graph and four spreadsheet sheet views it hosts, plus private state
' fields.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports ConvenientLib
Imports cspModCommon
Imports cspCalculateStructure
Imports cspModels

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongInwon
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's disposal run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on explicit disposal, not from the finalizer, and
            ' only when one was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlSpr As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbMore1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents TongGraph1 As cspControls.TongGraph
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet4 As FarPoint.Win.Spread.SheetView

    Private loadChk As Boolean
    Private gubunChk As Boolean
    ''' <summary>
    ''' At class level, Dim declares a Private field, just like its neighbours.
    ''' </summary>
    Dim isTable As String
    ''' <summary>
    ''' No instance is created here, so this stays Nothing until assigned.
    ''' </summary>
    Private Graph As cspModComSpread.SpreadGraphController
    ''' <summary>
    ''' The array is unsized, so it is Nothing until it is assigned or dimensioned.
    ''' </summary>
    Private s1Name() As String

End Class
End Namespace
