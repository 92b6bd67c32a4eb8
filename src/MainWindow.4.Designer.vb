Namespace Calleza
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents MW_MNU_Tools_Import As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Tools_Export As Calleza.MenuItemControl
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_BTN_Text_Carve_Inside As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Pocket_Outside As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Carve_Outside As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Layer As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Outside As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Inside As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Engraving As Calleza.ImageButton
    Friend WithEvents MW_BTN_Text_Pocket_Inside As Calleza.ImageButton
    Friend WithEvents MW_LBL_Text_Line_Space As Calleza.InfoLabel
    Friend WithEvents MW_UD_Text_Line_Space As Calleza.SteppedNumberBox
    Friend WithEvents MW_LBL_Text_Char_Space As Calleza.InfoLabel
    Friend WithEvents MW_UD_Text_Char_Space As Calleza.SteppedNumberBox
    Friend WithEvents MW_LBL_Text_Word_Space As Calleza.InfoLabel
    Friend WithEvents MW_UD_Text_Word_Space As Calleza.SteppedNumberBox
    Friend WithEvents MW_LBL_Text_Base_Space As Calleza.InfoLabel
    Friend WithEvents MW_UD_Text_Base_Space As Calleza.SteppedNumberBox
    Friend WithEvents MW_LBL_Text_Start_Space As Calleza.InfoLabel
    Friend WithEvents MW_UD_Text_Start_Space As Calleza.SteppedNumberBox
    Friend WithEvents MW_MNU_Add As Calleza.MenuItemControl
    Friend WithEvents MW_LBL_Text_Char_Width As Calleza.InfoLabel
    Friend WithEvents MW_UD_Text_Char_Width As Calleza.SteppedNumberBox
    Friend WithEvents MW_MNU_Last_Files As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Setup_Save As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Setup_Restore As Calleza.MenuItemControl
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_MNU_Auto_RO As Calleza.MenuItemControl
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MW_MNU_Help As Calleza.MenuItemControl
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_MNU_Translate As Calleza.MenuItemControl
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_MNU_OBJ_2_DRW As Calleza.MenuItemControl
    Friend WithEvents MW_BTN_SM_OBJ As Calleza.ImageButton
    Friend WithEvents MW_BTN_SM_DRW As Calleza.ImageButton
    Friend WithEvents MW_BTN_SM_LAYER As Calleza.ImageButton
    Friend WithEvents MW_BTN_SM_FILE As Calleza.ImageButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_MNU_Anfasen As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Dowel As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Gehrung As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Auto_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_MNU_Template_Open As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Template_Save As Calleza.MenuItemControl
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_MNU_Setup_Preset As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Inlay As Calleza.MenuItemControl
    Friend WithEvents MW_MNU_Hotkeys As Calleza.MenuItemControl
    Friend WithEvents MW_Edit_btn_Redo As Calleza.ImageButton
    Friend WithEvents MW_Edit_btn_Undo As Calleza.ImageButton
    Friend WithEvents ToleranzanpassungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MW_BTN_AM_Marker As Calleza.ImageButton
End Class
End Namespace
