' Declares part of an options form that shows several spreadsheet grids, a progress bar and a
' panel with OK and Cancel buttons, laid out with split containers and panels. Each FpSpread
' control is paired with its own SheetView field. The form keeps paging counters, a table name and
' a SearchInfo value as shared state. The constructor calls InitializeComponent before anything
' else, and Dispose releases the components container.
Option Strict Off
Imports ConvenientLib.convenientUtils
Imports cspDrawPrint.drawPrint
Imports cspControls.spreadControl
Imports cspModComSpread.spreadCommon
Imports cspModels.commonModels
Imports cspModels.statModels
Imports cspCalculateStructure.statComponents
Imports cspControls.controlUtils
Imports GrapeCity.Spreadsheet
Imports cspCalculateStructure.stat
Imports System.Drawing.Printing

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportDay
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents YuhyungSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Yuhyung_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents KwaSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Kwa_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents IbTeSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_IbTe_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' The main grid and its sheet, set apart from the three named grids above.
    ''' </summary>
    Friend WithEvents spr_main As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_main_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents pnlSanction As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SprSanction As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprSanction_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents BtnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnCancel As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Nothing in this part assigns it, so it stays Nothing until a caller sets it.
    ''' </summary>
    Public Public_Main As frmStatMain

    Dim tmpTable As String
    ''' <summary>
    ''' Starts at 1, so paging is one-based, while AllPage stays 0 until something sets it.
    ''' </summary>
    Dim NowPage As Integer = 1
    Dim AllPage As Integer

    Dim _searchCriteria As SearchInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if disposing the container
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose call, and only when a
            ' container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
