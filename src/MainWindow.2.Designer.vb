Namespace Calleza
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents MW_UD_T_Scale_Height As SteppedNumberBox
    Friend WithEvents MW_UD_T_Scale_Width As SteppedNumberBox
    Friend WithEvents MW_MNU_Tabs_Reverse As MenuItemControl
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MW_BTN_T_Tile_XY As ImageButton
    Friend WithEvents MW_BTN_T_Tile_R As ImageButton
    Friend WithEvents MW_CHK_T_Tile_Group As ImageCheckBox
    Friend WithEvents MW_CHK_T_Tile_Verteilen As ImageCheckBox
    Friend WithEvents MW_UD_T_Tile_A As SteppedNumberBox
    Friend WithEvents MW_Edit_btn_Group As ImageButton
    Friend WithEvents MW_Edit_btn_Ungroup As ImageButton
    Friend WithEvents MW_Edit_btn_Delete As ImageButton
    Friend WithEvents MW_Edit_btn_Paste As ImageButton
    Friend WithEvents MW_Edit_btn_Copy As ImageButton
    Friend WithEvents MW_BTN_Pocket As ImageButton
    Friend WithEvents MW_BTN_Island As ImageButton
    Friend WithEvents MW_BTN_AM_Overcut As ImageButton
    Friend WithEvents MW_BTN_AM_Start As ImageButton
    Friend WithEvents MW_BTN_AM_Lead_In As ImageButton
    Friend WithEvents MW_BTN_AM_Tabs As ImageButton
    Friend WithEvents MW_LST_Pocket_Strategy As DropDown
    Friend WithEvents MW_LST_Fasenwerkzeug As DropDown
    Friend WithEvents MW_UD_Fasenbreite As SteppedNumberBox
    Friend WithEvents MW_EDT_Name As EditField
    Friend WithEvents MW_UD_Carve_Width As SteppedNumberBox
    Friend WithEvents MW_UD_Depth As SteppedNumberBox
    Friend WithEvents MW_UD_Tab_Length As SteppedNumberBox
    Friend WithEvents MW_UD_Start_Depth As SteppedNumberBox
    Friend WithEvents MW_UD_Tab_Height As SteppedNumberBox
    Friend WithEvents MW_UD_Allowance As SteppedNumberBox
    Friend WithEvents MW_UD_Order As SteppedNumberBox
    Friend WithEvents MW_LST_Schlichtwerkzeug As DropDown
    Friend WithEvents MW_LST_Parametersatz As DropDown
    Friend WithEvents MW_MNU_Tools As MenuItemControl
    Friend WithEvents MW_MNU_Tools_Open As MenuItemControl
    Friend WithEvents MW_MNU_Tools_Add As MenuItemControl
    Friend WithEvents MW_MNU_Tools_Save As MenuItemControl
    Friend WithEvents MW_MNU_Tools_View As MenuItemControl
    Friend WithEvents MW_MNU_Tools_Setup As MenuItemControl
    Friend WithEvents MW_BTN_AM_T_Ref As ImageButton
    Friend WithEvents MW_UD_T_Stamp_Angle As SteppedNumberBox
    Friend WithEvents MW_UD_Text_Size As SteppedNumberBox
    Friend WithEvents MW_LST_Text_Font As DropDown
    Friend WithEvents MW_BTN_Text_Italic As ImageButton
    Friend WithEvents MW_BTN_Text_Bold As ImageButton
    Friend WithEvents MW_BTN_Text_Justify As ImageButton
    Friend WithEvents MW_BTN_Text_Right As ImageButton
    Friend WithEvents MW_BTN_Text_Center As ImageButton
    Friend WithEvents MW_BTN_Text_Left As ImageButton
    Friend WithEvents MW_BTN_Text_Border As ImageButton
    Friend WithEvents MW_BTN_Text_OK As ImageButton
    Friend WithEvents MW_LST_Tools As ToolListControl
    Friend WithEvents MW_MNU_Lizenz As MenuItemControl
    Public WithEvents MW_Anzeige As PictureBox
    Friend WithEvents MW_BTN_AM_Thread_IR As ImageButton
    Friend WithEvents MW_BTN_AM_Thread_OR As ImageButton
    Friend WithEvents MW_BTN_AM_Thread_IL As ImageButton
    Friend WithEvents MW_BTN_AM_Thread_OL As ImageButton

    Friend WithEvents MW_UD_Grid_X As SteppedNumberBox
    Friend WithEvents MW_UD_Grid_Y As SteppedNumberBox
    Friend WithEvents MW_UD_Arbeitsbereich_Y As SteppedNumberBox
    Friend WithEvents MW_UD_Arbeitsbereich_X As SteppedNumberBox

    Friend WithEvents MW_MNU_Layers As MenuItemControl
    Friend WithEvents MW_CHK_SIM_G00 As ImageCheckBox
    Friend WithEvents MW_LST_SIM As EntryList
    Friend WithEvents MW_BTN_SIM_DN As ImageButton
End Class
End Namespace
