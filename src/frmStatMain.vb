' Designer-side partial of an OfficeForm that holds the toolbar, its button items, a style
' manager, a save dialog, a few Boolean flags and one field per statistics child form. The
' constructor builds the controls through InitializeComponent, and Dispose releases the components
' container before the base form.
Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents btn_mSearch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mExcel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents btn화면저장 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn화면초기화 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mPDF As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Both public flags default to False, so callers can set them after construction and before
    ''' use.
    ''' </summary>
    Public HanBang As Boolean = False  '20200102
    Public AllSaup As Boolean = False   '20200128
    Dim OpenFlag As Boolean = True
    Dim SaupBol As Boolean = False

    Dim _proCode As String
    ''' <summary>
    ''' Child form fields start as Nothing until assigned.
    ''' </summary>
    Dim frmTongCSK As frmTongCSK
    Dim frmTongCSA As frmTongCSA
    Dim frmTongSA As frmTongSA
    Dim frmTongSK As frmTongSK
    Dim frmTongSYS As frmTongSYS
    Dim frmTongLC As frmTongLC
    Dim frmTongKwamok As frmTongKwamok
    Dim frmTongOld As frmTongOld
    Dim frmTongJN As frmTongJN

    '20190729 통계추가
    Dim frmTongWeJin As frmTongWeJin
    Dim frmTongCenter As frmTongCenter
    Dim frmTongMind As frmTongMind
    Dim frmTongSunap As frmTongSunap
    Dim frmTongMSL As frmTongMSL
    Dim frmTongSunapSum As frmTongSunapSum
    Dim frmReportDay As frmReportDay
    Dim frmTongInwon As frmTongInwon

    Dim frmStatHomeNursing As frmStatHomeNursing
    Dim frmStatDailyReport As frmStatDailyReport

    ''' <summary>
    ''' InitializeComponent must run first, since the WithEvents fields are Nothing until it creates
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, not the finalizer path, and only
            ' when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
