Namespace lanraLio
Partial Class frmTongCSA
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlBar As Panel
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents com_Jinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents chkList As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlCsa As Panel
    Public WithEvents optPCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optHCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Panel6 As Panel
    Public WithEvents optCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optHang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlCode2 As Panel
    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbHyang As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtInput As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents chkH As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_Chasu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents picJinryo As Panel
    Public WithEvents opt_Edi As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Disk As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Paper As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents pnlCode1_H As Panel
    Public WithEvents chkHang6_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang4_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang8_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang7_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang5_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang3_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang2_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang1_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang0_H As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlCode1_Y As Panel
    Public WithEvents chkHang6_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang5_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang4_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang15_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang14_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang13_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang12_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang11_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang10_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang9_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang8_Y As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
End Namespace
