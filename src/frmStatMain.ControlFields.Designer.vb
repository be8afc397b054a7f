Namespace lanraLio
Partial Class frmStatMain
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents pnl_Top As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Tab_sMenu As DevComponents.DotNetBar.SuperTabStrip
    Friend WithEvents btn_sChungGu As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents btn_sJinryo As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents btn_sSunap As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents pnl_List As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sPnl_sChungGu As DevComponents.DotNetBar.Controls.SlidePanel
    Friend WithEvents iPnl_sChungGu As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents sPnl_sJinryo As DevComponents.DotNetBar.Controls.SlidePanel
    Friend WithEvents JinryoItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents sPnl_sSunap As DevComponents.DotNetBar.Controls.SlidePanel
    Friend WithEvents iPnl_sSunap As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Tab_Main As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYmd As DevComponents.DotNetBar.LabelX
    Friend WithEvents Pnl_Yuhyung As DevComponents.DotNetBar.PanelEx
    Public WithEvents opt_Yuhyung2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung19 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung17 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung15 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung13 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung11 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung9 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung0 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung20 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung18 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung16 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung14 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung12 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung10 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung8 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Yuhyung3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Public WithEvents opt_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_We As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents opt_Ib As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents txt_eChart As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txt_sChart As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents dt_pYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput

End Class
End Namespace
