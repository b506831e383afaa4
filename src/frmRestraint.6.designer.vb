Imports cspModCommon
Partial Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IRestraintListener

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlLeft As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_L_02 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprHistory As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHistory_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlLbar02 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnl_L_01 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlLbar01 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlRight As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_R_02 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_R_01 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TabC As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents PanelEx9 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents panel_kind As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chk_kind01_01 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_04 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_03 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_02 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_kind02_01_EText As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chk_kind02_01_E As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_01_D As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_01_C As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_01_B As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chk_kind02_01_A As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02_01 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind02 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_kind01 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents PanelEx7 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx5 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx8 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents chk_Reason06 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Reason05 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Reason04 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Reason03 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Reason02 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_Reason01 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents PanelEx6 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtRlperformer As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dtpRlYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtRlindicator As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lbldoTime As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtEfpp1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
End Class
