Namespace lanraLio
Partial Class frmTongSA
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PanelJinryo As System.Windows.Forms.Panel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Public WithEvents optChung As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optJinryo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlCode1_Y As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Public WithEvents optCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optHang As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang0_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlCode2 As System.Windows.Forms.Panel
    Public WithEvents HCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang15_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang14_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang13_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang12_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang11_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang10_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang9_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang8_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang7_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang6_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang5_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang3_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang4_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang2_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkHang1_Y As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txtInput As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbHyang As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents chkNotDuplicate As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkList As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chkIlja As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CsaPanel As System.Windows.Forms.Panel
    Public WithEvents optChart As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optJinchal As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optPCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optMCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optHCode As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optSk As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents MenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDel As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
