' Holds the designer-side part of a DotNetBar Office-style form: the WithEvents control fields,
' two state fields and the disposal override. Dispose frees the designer component container
' before handing off to the base form, in that order.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexControls
Imports pelnodexModels
Imports pelnodexModComSpread
Imports pelnodexVarSetup.clsVarSetup
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CMOD = pelnodexModCommon.modCommFunction
Imports SMOD = pelnodexModComSpread.ComSpread
Imports Style = FarPoint.Win.Spread.Model

Namespace lanraLio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base disposal run even if releasing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose call with a container
            ' present; the finalizer path passes False and skips this.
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
    ''' WithEvents lets Handles clauses attach handlers to these controls, and assigning a new
    ''' instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbBigup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlCode1_H As System.Windows.Forms.Panel
    Friend WithEvents sprList_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbWard As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnFavorit As Button
    Friend WithEvents bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents TongGraph1 As pelnodexControls.TongGraph
    Friend WithEvents grp위탁검사 As GroupBox

    ''' <summary>
    ''' Public, so any code holding the form can read or replace this record.
    ''' </summary>
    Public sUsrR As pelnodexVarSetup.clsVarSetup.userRecord

    'Datamodel
    ''' <summary>
    ''' Nothing until code constructs it, so any use before then throws.
    ''' </summary>
    Dim Graph As SpreadGraphController

    ''' <summary>
    ''' Stays Nothing until assigned, so indexing it earlier throws.
    ''' </summary>
    Dim s1Name As String()

End Class
End Namespace
