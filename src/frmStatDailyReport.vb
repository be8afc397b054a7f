' Declares the fields of a Windows Forms report form: a top panel, section labels, FarPoint
' spreadsheet grids each paired with a sheet view, a separate print grid, a public link to a
' frmStatMain and a private report record. The constructor calls InitializeComponent, and Dispose
' releases the components container before the base form.
Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStatDailyReport
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblSection1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Each FpSpread grid is declared with its own SheetView field, so a grid and its sheet are
    ''' always referred to as a pair.
    ''' </summary>
    Friend WithEvents sprOutSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprOutSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprInSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprInSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblSection2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sprWardSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWardSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblSection5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sprMisuSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMisuSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblSection4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sprSunapSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSunapSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblSection3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sprDoctorSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDoctorSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblSection6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sprPrint As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPrint_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Public and unguarded, so any caller can assign or replace this reference at any time.
    ''' </summary>
    Public Public_Main As frmStatMain

    Private LastReport As statDailyReportRecord

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone; components stays Nothing if no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
