Namespace Calleza
Partial Public Class MainWindow

    ' Creates the main window's controls and puts each into its menu or panel. Places and sizes
    ' are set at run time by Update_MW (ControlFields.Grid_Layout, U, Stack_BTNs).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MW_Menu = New MenuStrip()
        Me.MW_MNU_File = New MenuItemControl()
        Me.MW_MNU_OPEN = New MenuItemControl()
        Me.MW_MNU_Save_Project = New MenuItemControl()
        Me.MW_MNU_Save_CNC = New MenuItemControl()
        Me.MW_MNU_View = New MenuItemControl()
        Me.MW_MNU_Save_Project_as = New MenuItemControl()
        Me.MW_MNU_Setup = New MenuItemControl()
        Me.MW_MNU_Auto = New MenuItemControl()
        Me.MW_MNU_Auto_Tabs = New MenuItemControl()
        Me.MW_MNU_Auto_Overcut = New MenuItemControl()
        Me.MW_MNU_Auto_Objects = New MenuItemControl()
        Me.MW_BTN_AM_Engraving = New ImageButton()
        Me.MW_BTN_AM_T_Selektieren = New ImageButton()
        Me.MW_BTN_AM_Part = New ImageButton()
        Me.MW_BTN_AM_Hole = New ImageButton()
        Me.MW_BTN_Preview = New ImageButton()
        Me.MW_BTN_AM_Zero = New ImageButton()
        Me.MW_BTN_AM_Text = New ImageButton()
        Me.MW_BTN_AM_Circular_Pocket = New ImageButton()
        Me.MW_BTN_AM_Drill = New ImageButton()
        Me.MW_BTN_GM_Left = New ImageButton()
        Me.MW_BTN_GM_Right = New ImageButton()
        Me.MW_BTN_GM_Direct = New ImageButton()
        Me.MW_BTN_OM_Auto = New ImageButton()
        Me.MW_BTN_OM_Manual = New ImageButton()
        Me.MW_BTN_Complete = New ImageButton()
        Me.MW_BTN_PS_Center = New ImageButton()
        Me.MW_BTN_PS_Intersection = New ImageButton()
        Me.MW_BTN_PS_Auto = New ImageButton()
        Me.MW_MNU_Controller = New MenuItemControl()
        Me.MW_MNU_Machine = New MenuItemControl()
        Me.MW_BTN_AM_Carve = New ImageButton()
        Me.MW_BTN_AM_Thread = New ImageButton()
        Me.MW_BTN_AM_T_Move = New ImageButton()
        Me.MW_BTN_AM_T_Scale = New ImageButton()
        Me.MW_BTN_AM_Grp_Drill = New ImageButton()
        Me.MW_BTN_AM_Grp_T_Selektieren = New ImageButton()
        Me.MW_BTN_AM_T_Tile = New ImageButton()
        Me.MW_BTN_AM_T_Stamp = New ImageButton()
        Me.MW_BTN_AM_T_Flip = New ImageButton()
        Me.MW_MNU_Edit = New MenuItemControl()
        Me.MW_MNU_Copy = New MenuItemControl()
        Me.MW_MNU_Paste = New MenuItemControl()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.MW_MNU_Delete = New MenuItemControl()
        Me.DeleteGroupSeparator = New ToolStripSeparator()
        Me.MW_MNU_Group = New MenuItemControl()
        Me.MW_MNU_Ungroup = New MenuItemControl()
        Me.UngroupOrderSeparator = New ToolStripSeparator()
        Me.MW_MNU_Order = New MenuItemControl()
        Me.MW_BTN_AM_STL_Deselect = New ImageButton()
        Me.MW_BTN_AM_STL_Select = New ImageButton()
        Me.MW_BTN_STL_OK = New ImageButton()
        Me.MW_MNU_Update = New MenuItemControl()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.MW_MNU_Items_Hide = New MenuItemControl()
        Me.MW_MNU_Items_Show = New MenuItemControl()
        Me.MW_MNU_Basic_Setup = New MenuItemControl()
        Me.MW_MNU_PP_Setup = New MenuItemControl()
        Me.MW_MNU_CNC_Setup = New MenuItemControl()
        Me.MW_UD_T_Move_A = New SteppedNumberBox()
        Me.MW_UD_T_Move_Y = New SteppedNumberBox()
        Me.MW_UD_T_Move_X = New SteppedNumberBox()
        Me.MW_UD_T_Tile_AY = New SteppedNumberBox()
        Me.MW_UD_T_Tile_AX = New SteppedNumberBox()
        Me.MW_UD_T_Scale_Faktor = New SteppedNumberBox()
        Me.MW_CHK_T_Tile_Einzeln = New ImageCheckBox()
        Me.MW_BTN_T_Tile_Confirm = New ImageButton()
        Me.MW_UD_T_Tile_Y = New SteppedNumberBox()
        Me.MW_UD_T_Tile_X = New SteppedNumberBox()
        Me.MW_UD_T_Scale_Height = New SteppedNumberBox()
        Me.MW_UD_T_Scale_Width = New SteppedNumberBox()
        Me.MW_MNU_Tabs_Reverse = New MenuItemControl()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.MW_BTN_T_Tile_XY = New ImageButton()
        Me.MW_BTN_T_Tile_R = New ImageButton()
        Me.MW_CHK_T_Tile_Group = New ImageCheckBox()
        Me.MW_CHK_T_Tile_Verteilen = New ImageCheckBox()
        Me.MW_UD_T_Tile_A = New SteppedNumberBox()
        Me.MW_Edit_btn_Group = New ImageButton()
        Me.MW_Edit_btn_Ungroup = New ImageButton()
        Me.MW_Edit_btn_Delete = New ImageButton()
        Me.MW_Edit_btn_Paste = New ImageButton()
        Me.MW_Edit_btn_Copy = New ImageButton()
        Me.MW_BTN_Pocket = New ImageButton()
        Me.MW_BTN_Island = New ImageButton()
        Me.MW_BTN_AM_Overcut = New ImageButton()
        Me.MW_BTN_AM_Start = New ImageButton()
        Me.MW_BTN_AM_Lead_In = New ImageButton()
        Me.MW_BTN_AM_Tabs = New ImageButton()
        Me.MW_LST_Pocket_Strategy = New DropDown()
        Me.MW_LST_Fasenwerkzeug = New DropDown()
        Me.MW_UD_Fasenbreite = New SteppedNumberBox()
        Me.MW_EDT_Name = New EditField()
        Me.MW_UD_Carve_Width = New SteppedNumberBox()
        Me.MW_UD_Depth = New SteppedNumberBox()
        Me.MW_UD_Tab_Length = New SteppedNumberBox()
        Me.MW_UD_Start_Depth = New SteppedNumberBox()
        Me.MW_UD_Tab_Height = New SteppedNumberBox()
        Me.MW_UD_Allowance = New SteppedNumberBox()
        Me.MW_UD_Order = New SteppedNumberBox()
        Me.MW_LST_Schlichtwerkzeug = New DropDown()
        Me.MW_LST_Parametersatz = New DropDown()
        Me.MW_MNU_Tools = New MenuItemControl()
        Me.MW_MNU_Tools_Open = New MenuItemControl()
        Me.MW_MNU_Tools_Add = New MenuItemControl()
        Me.MW_MNU_Tools_Save = New MenuItemControl()
        Me.MW_MNU_Tools_View = New MenuItemControl()
        Me.MW_MNU_Tools_Setup = New MenuItemControl()
        Me.MW_BTN_AM_T_Ref = New ImageButton()
        Me.MW_UD_T_Stamp_Angle = New SteppedNumberBox()
        Me.MW_UD_Text_Size = New SteppedNumberBox()
        Me.MW_LST_Text_Font = New DropDown()
        Me.MW_BTN_Text_Italic = New ImageButton()
        Me.MW_BTN_Text_Bold = New ImageButton()
        Me.MW_BTN_Text_Justify = New ImageButton()
        Me.MW_BTN_Text_Right = New ImageButton()
        Me.MW_BTN_Text_Center = New ImageButton()
        Me.MW_BTN_Text_Left = New ImageButton()
        Me.MW_BTN_Text_Border = New ImageButton()
        Me.MW_BTN_Text_OK = New ImageButton()
        Me.MW_LST_Tools = New ToolListControl()
        Me.MW_MNU_Lizenz = New MenuItemControl()
        Me.MW_Anzeige = New PictureBox()
        Me.MW_BTN_AM_Thread_IR = New ImageButton()
        Me.MW_BTN_AM_Thread_OR = New ImageButton()
        Me.MW_BTN_AM_Thread_IL = New ImageButton()
        Me.MW_BTN_AM_Thread_OL = New ImageButton()
        Me.MW_UD_Grid_X = New SteppedNumberBox()
        Me.MW_UD_Grid_Y = New SteppedNumberBox()
        Me.MW_UD_Arbeitsbereich_Y = New SteppedNumberBox()
        Me.MW_UD_Arbeitsbereich_X = New SteppedNumberBox()
        Me.MW_MNU_Layers = New MenuItemControl()
        Me.MW_CHK_SIM_G00 = New ImageCheckBox()
        Me.MW_LST_SIM = New EntryList()
        Me.MW_BTN_SIM_DN = New ImageButton()
        Me.MW_BTN_SIM_L = New ImageButton()
        Me.MW_BTN_SIM_UP = New ImageButton()
        Me.MW_BTN_SIM_R = New ImageButton()
        Me.MW_BTN_SIM_Rotate = New ImageButton()
        Me.MW_BTN_SIM_OK = New ImageButton()
        Me.MW_BTN_SIM_Slower = New ImageButton()
        Me.MW_BTN_SIM_Faster = New ImageButton()
        Me.MW_BTN_SIM_Play = New ImageButton()
        Me.MW_UD_Text_Depth = New SteppedNumberBox()
        Me.OperationButtonsPanel = New PanelControl()
        Me.MW_PNL_Objekteigenschaften = New PanelControl()
        Me.MW_LBL_Fasenwerkzeug = New InfoLabel()
        Me.MW_LBL_Schlichtwerkzeug = New InfoLabel()
        Me.MW_LBL_Tab_Height = New InfoLabel()
        Me.MW_LBL_Carve_Width = New InfoLabel()
        Me.MW_LBL_Start_Depth = New InfoLabel()
        Me.MW_LBL_Order = New InfoLabel()
        Me.MW_LBL_Pocket_Strategy = New InfoLabel()
        Me.MW_LBL_Fasenbreite = New InfoLabel()
        Me.MW_LBL_Allowance = New InfoLabel()
        Me.MW_LBL_Tab_Length = New InfoLabel()
        Me.MW_LBL_Depth = New InfoLabel()
        Me.MW_LBL_Räumwerkzeug = New InfoLabel()
        Me.MW_PNL_Move = New PanelControl()
        Me.MW_pic_T_Move_A = New PictureControl()
        Me.MW_pic_T_Move_Y = New PictureControl()
        Me.MW_pic_T_Move_X = New PictureControl()
        Me.MW_PNL_Scale = New PanelControl()
        Me.MW_LBL_T_Scale_Faktor = New InfoLabel()
        Me.MW_LBL_T_Scale_Height = New InfoLabel()
        Me.MW_LBL_T_Scale_Width = New InfoLabel()
        Me.MW_PNL_Tile = New PanelControl()
        Me.MW_UD_T_Tile_AA = New SteppedNumberBox()
        Me.MW_PIC_T_Tile_R = New PictureControl()
        Me.MW_PIC_T_Tile_Y = New PictureControl()
        Me.MW_PIC_T_Tile_X = New PictureControl()
        Me.MW_PIC_T_Stamp_Angle = New PictureControl()
        Me.MW_PNL_Stamp = New PanelControl()
        Me.MW_PIC_Grid = New PictureControl()
        Me.MW_PIC_Arbeitsbereich = New PictureControl()
        Me.LuPanel = New PanelControl()
        Me.Lu1Panel = New PanelControl()
        Me.MW_LBL_Parametersatz = New InfoLabel()
        Me.MW_PNL_Text_Btns = New PanelControl()
        Me.MW_PNL_Text = New PanelControl()
        Me.MW_LBL_Text_Depth = New InfoLabel()
        Me.MW_LBL_Text_Size = New InfoLabel()
        Me.MW_LBL_Text_Font = New InfoLabel()
        Me.MW_PNL_SIM = New PanelControl()
        Me.MW_LST_Räumwerkzeug = New DropDown()
        Me.WerkzeuglisteToolStripMenuItem = New ToolStripMenuItem()
        Me.MW_MNU_Tools_Setup2 = New MenuItemControl()
        Me.NpPanel = New PanelControl()
        Me.MW_LBL_NP_Margin = New InfoLabel()
        Me.MW_UD_NP_Margin = New SteppedNumberBox()
        Me.MW_BTN_NP_Center = New ImageButton()
        Me.MW_MNU_Zoom_In = New MenuItemControl()
        Me.MW_MNU_Zoom_Out = New MenuItemControl()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.STDOpenToolStripMenuItem = New ToolStripMenuItem()
        Me.STDSaveToolStripMenuItem = New ToolStripMenuItem()
        Me.MW_MNU_Tools_Def_Open = New MenuItemControl()
        Me.MW_MNU_Tools_Def_Save = New MenuItemControl()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.TabmarkToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator6 = New ToolStripSeparator()
        Me.MW_MNU_Tabs_Mark = New MenuItemControl()
        Me.MWMNUDXFEditToolStripMenuItem = New ToolStripMenuItem()
        Me.MW_MNU_DXF_Edit = New MenuItemControl()
        Me.MW_CHK_T_Grid_Align = New ImageCheckBox()
        Me.MW_MNU_Tools_Import = New MenuItemControl()
        Me.MW_MNU_Tools_Export = New MenuItemControl()
        Me.ToolStripSeparator7 = New ToolStripSeparator()
        Me.MW_BTN_Text_Carve_Inside = New ImageButton()
        Me.MW_BTN_Text_Pocket_Outside = New ImageButton()
        Me.MW_BTN_Text_Carve_Outside = New ImageButton()
        Me.MW_BTN_Text_Layer = New ImageButton()
        Me.MW_BTN_Text_Outside = New ImageButton()
        Me.MW_BTN_Text_Inside = New ImageButton()
        Me.MW_BTN_Text_Engraving = New ImageButton()
        Me.MW_BTN_Text_Pocket_Inside = New ImageButton()
        Me.MW_LBL_Text_Line_Space = New InfoLabel()
        Me.MW_UD_Text_Line_Space = New SteppedNumberBox()
        Me.MW_LBL_Text_Char_Space = New InfoLabel()
        Me.MW_UD_Text_Char_Space = New SteppedNumberBox()
        Me.MW_LBL_Text_Word_Space = New InfoLabel()
        Me.MW_UD_Text_Word_Space = New SteppedNumberBox()
        Me.MW_LBL_Text_Base_Space = New InfoLabel()
        Me.MW_UD_Text_Base_Space = New SteppedNumberBox()
        Me.MW_LBL_Text_Start_Space = New InfoLabel()
        Me.MW_UD_Text_Start_Space = New SteppedNumberBox()
        Me.MW_MNU_Add = New MenuItemControl()
        Me.MW_LBL_Text_Char_Width = New InfoLabel()
        Me.MW_UD_Text_Char_Width = New SteppedNumberBox()
        Me.MW_MNU_Last_Files = New MenuItemControl()
        Me.MW_MNU_Setup_Save = New MenuItemControl()
        Me.MW_MNU_Setup_Restore = New MenuItemControl()
        Me.ToolStripSeparator8 = New ToolStripSeparator()
        Me.MW_MNU_Auto_RO = New MenuItemControl()
        Me.HilfeToolStripMenuItem = New ToolStripMenuItem()
        Me.MW_MNU_Help = New MenuItemControl()
        Me.ToolStripSeparator9 = New ToolStripSeparator()
        Me.MW_MNU_Translate = New MenuItemControl()
        Me.ToolStripSeparator10 = New ToolStripSeparator()
        Me.MW_MNU_OBJ_2_DRW = New MenuItemControl()
        Me.MW_BTN_SM_OBJ = New ImageButton()
        Me.MW_BTN_SM_DRW = New ImageButton()
        Me.MW_BTN_SM_LAYER = New ImageButton()
        Me.MW_BTN_SM_FILE = New ImageButton()
        Me.ToolStripSeparator11 = New ToolStripSeparator()
        Me.MW_MNU_Anfasen = New MenuItemControl()
        Me.MW_MNU_Dowel = New MenuItemControl()
        Me.MW_MNU_Gehrung = New MenuItemControl()
        Me.MW_MNU_Auto_Separator1 = New ToolStripSeparator()
        Me.MW_MNU_Template_Open = New MenuItemControl()
        Me.MW_MNU_Template_Save = New MenuItemControl()
        Me.ToolStripSeparator13 = New ToolStripSeparator()
        Me.MW_MNU_Setup_Preset = New MenuItemControl()
        Me.MW_MNU_Inlay = New MenuItemControl()
        Me.MW_MNU_Hotkeys = New MenuItemControl()
        Me.MW_Edit_btn_Redo = New ImageButton()
        Me.MW_Edit_btn_Undo = New ImageButton()
        Me.ToleranzanpassungToolStripMenuItem = New ToolStripMenuItem()
        Me.MW_BTN_AM_Marker = New ImageButton()
        Me.SuspendLayout()
        Me.MW_Menu.Name = "MW_Menu"
        Me.MW_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_File, Me.MW_MNU_Edit, Me.MW_MNU_View, Me.MW_MNU_Layers, Me.MW_MNU_Tools, Me.MW_MNU_Auto, Me.MW_MNU_Machine, Me.MW_MNU_Controller, Me.MW_MNU_Setup, Me.MW_MNU_Help})
        Me.MW_Menu.Location = New System.Drawing.Point(0, 0)
        Me.MW_MNU_File.Name = "MW_MNU_File"
        Me.MW_MNU_File.SourceText = "MW_MNU_File"
        Me.MW_MNU_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_OPEN, Me.MW_MNU_Add, Me.MW_MNU_Last_Files, Me.MW_MNU_Update, Me.MW_MNU_DXF_Edit, Me.ToolStripSeparator3, Me.MW_MNU_Save_Project, Me.MW_MNU_Save_Project_as, Me.MW_MNU_Save_CNC, Me.ToolStripSeparator13, Me.MW_MNU_Template_Open, Me.MW_MNU_Template_Save})
        Me.MW_MNU_OPEN.Name = "MW_MNU_OPEN"
        Me.MW_MNU_OPEN.SourceText = "MW_MNU_OPEN"
        Me.MW_MNU_Save_Project.Name = "MW_MNU_Save_Project"
        Me.MW_MNU_Save_Project.SourceText = "MW_MNU_Save_Project"
        Me.MW_MNU_Save_CNC.Name = "MW_MNU_Save_CNC"
        Me.MW_MNU_Save_CNC.SourceText = "MW_MNU_Save_CNC"
        Me.MW_MNU_View.Name = "MW_MNU_View"
        Me.MW_MNU_View.SourceText = "MW_MNU_View"
        Me.MW_MNU_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_Zoom_In, Me.MW_MNU_Zoom_Out})
        Me.MW_MNU_Save_Project_as.Name = "MW_MNU_Save_Project_as"
        Me.MW_MNU_Save_Project_as.SourceText = "MW_MNU_Save_Project_as"
        Me.MW_MNU_Setup.Name = "MW_MNU_Setup"
        Me.MW_MNU_Setup.SourceText = "MW_MNU_Setup"
        Me.MW_MNU_Setup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_Basic_Setup, Me.MW_MNU_PP_Setup, Me.MW_MNU_CNC_Setup, Me.MW_MNU_Setup_Preset, Me.MW_MNU_Hotkeys, Me.ToolStripSeparator8, Me.MW_MNU_Setup_Save, Me.MW_MNU_Setup_Restore, Me.ToolStripSeparator9, Me.MW_MNU_Translate, Me.ToolStripSeparator11, Me.MW_MNU_Lizenz})
        Me.MW_MNU_Auto.Name = "MW_MNU_Auto"
        Me.MW_MNU_Auto.SourceText = "MW_MNU_Auto"
        Me.MW_MNU_Auto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_Auto_Objects, Me.MW_MNU_Auto_Tabs, Me.MW_MNU_Auto_Overcut, Me.MW_MNU_Auto_RO, Me.MW_MNU_Auto_Separator1, Me.MW_MNU_Anfasen, Me.MW_MNU_Dowel, Me.MW_MNU_Gehrung, Me.MW_MNU_Inlay, Me.ToolStripSeparator6, Me.MW_MNU_Tabs_Mark, Me.MW_MNU_Tabs_Reverse})
        Me.MW_MNU_Auto_Tabs.Name = "MW_MNU_Auto_Tabs"
        Me.MW_MNU_Auto_Tabs.SourceText = "MW_MNU_Auto_Tabs"
        Me.MW_MNU_Auto_Overcut.Name = "MW_MNU_Auto_Overcut"
        Me.MW_MNU_Auto_Overcut.SourceText = "MW_MNU_Auto_Overcut"
        Me.MW_MNU_Auto_Objects.Name = "MW_MNU_Auto_Objects"
        Me.MW_MNU_Auto_Objects.SourceText = "MW_MNU_Auto_Objects"
        Me.MW_BTN_AM_Engraving.Name = "MW_BTN_AM_Engraving"
        Me.MW_BTN_AM_Engraving.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Engraving.ConfigText = "Engraving"
        Me.MW_BTN_AM_Engraving.SourceText = "MW_BTN_AM_Engraving"
        Me.MW_BTN_AM_Engraving.PicSpec = "AM_Engraving"
        Me.MW_BTN_AM_Engraving.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Engraving.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Engraving.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Selektieren.Name = "MW_BTN_AM_T_Selektieren"
        Me.MW_BTN_AM_T_Selektieren.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Selektieren.ConfigText = "Selektieren"
        Me.MW_BTN_AM_T_Selektieren.SourceText = "MW_BTN_AM_T_Selektieren"
        Me.MW_BTN_AM_T_Selektieren.PicSpec = "AM_T_Selektieren"
        Me.MW_BTN_AM_T_Selektieren.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Selektieren.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Selektieren.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Part.Name = "MW_BTN_AM_Part"
        Me.MW_BTN_AM_Part.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Part.ConfigText = "Part"
        Me.MW_BTN_AM_Part.SourceText = "MW_BTN_AM_Part"
        Me.MW_BTN_AM_Part.PicSpec = "AM_Part"
        Me.MW_BTN_AM_Part.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Part.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Part.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Hole.Name = "MW_BTN_AM_Hole"
        Me.MW_BTN_AM_Hole.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Hole.ConfigText = "Hole"
        Me.MW_BTN_AM_Hole.SourceText = "MW_BTN_AM_Hole"
        Me.MW_BTN_AM_Hole.PicSpec = "AM_Hole"
        Me.MW_BTN_AM_Hole.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Hole.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Hole.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_Preview.Name = "MW_BTN_Preview"
        Me.MW_BTN_Preview.LayoutKey = "GRP=LO"
        Me.MW_BTN_Preview.ConfigText = ""
        Me.MW_BTN_Preview.SourceText = "MW_BTN_Preview"
        Me.MW_BTN_Preview.PicSpec = "Preview"
        Me.MW_BTN_Preview.Align = Calleza.Alignment.BC
        Me.MW_BTN_Preview.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_Preview.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Zero.Name = "MW_BTN_AM_Zero"
        Me.MW_BTN_AM_Zero.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Zero.ConfigText = "Zero"
        Me.MW_BTN_AM_Zero.SourceText = "MW_BTN_AM_Zero"
        Me.MW_BTN_AM_Zero.PicSpec = "AM_Zero"
        Me.MW_BTN_AM_Zero.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Zero.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Zero.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Text.Name = "MW_BTN_AM_Text"
        Me.MW_BTN_AM_Text.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Text.ConfigText = "Text"
        Me.MW_BTN_AM_Text.SourceText = "MW_BTN_AM_Text"
        Me.MW_BTN_AM_Text.PicSpec = "AM_Text"
        Me.MW_BTN_AM_Text.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Text.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Text.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Circular_Pocket.Name = "MW_BTN_AM_Circular_Pocket"
        Me.MW_BTN_AM_Circular_Pocket.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Circular_Pocket.ConfigText = "Circular_Pocket"
        Me.MW_BTN_AM_Circular_Pocket.SourceText = "MW_BTN_AM_Circular_Pocket"
        Me.MW_BTN_AM_Circular_Pocket.PicSpec = "AM_Circular_Pocket"
        Me.MW_BTN_AM_Circular_Pocket.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Circular_Pocket.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Circular_Pocket.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Drill.Name = "MW_BTN_AM_Drill"
        Me.MW_BTN_AM_Drill.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Drill.ConfigText = "Drill"
        Me.MW_BTN_AM_Drill.SourceText = "MW_BTN_AM_Drill"
        Me.MW_BTN_AM_Drill.PicSpec = "AM_Drill"
        Me.MW_BTN_AM_Drill.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Drill.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Drill.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_GM_Left.Name = "MW_BTN_GM_Left"
        Me.MW_BTN_GM_Left.LayoutKey = "GRP=LO"
        Me.MW_BTN_GM_Left.ConfigText = "Left"
        Me.MW_BTN_GM_Left.SourceText = "MW_BTN_GM_Left"
        Me.MW_BTN_GM_Left.PicSpec = "GM_Left"
        Me.MW_BTN_GM_Left.Align = Calleza.Alignment.BC
        Me.MW_BTN_GM_Left.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_GM_Left.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_GM_Right.Name = "MW_BTN_GM_Right"
        Me.MW_BTN_GM_Right.LayoutKey = "GRP=LO"
        Me.MW_BTN_GM_Right.ConfigText = "Right"
        Me.MW_BTN_GM_Right.SourceText = "MW_BTN_GM_Right"
        Me.MW_BTN_GM_Right.PicSpec = "GM_Right"
        Me.MW_BTN_GM_Right.Align = Calleza.Alignment.BC
        Me.MW_BTN_GM_Right.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_GM_Right.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_GM_Direct.Name = "MW_BTN_GM_Direct"
        Me.MW_BTN_GM_Direct.LayoutKey = "GRP=LO"
        Me.MW_BTN_GM_Direct.ConfigText = "Direct"
        Me.MW_BTN_GM_Direct.SourceText = "MW_BTN_GM_Direct"
        Me.MW_BTN_GM_Direct.PicSpec = "GM_Direct"
        Me.MW_BTN_GM_Direct.Align = Calleza.Alignment.BC
        Me.MW_BTN_GM_Direct.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_GM_Direct.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_OM_Auto.Name = "MW_BTN_OM_Auto"
        Me.MW_BTN_OM_Auto.LayoutKey = "GRP=LO"
        Me.MW_BTN_OM_Auto.ConfigText = "Auto"
        Me.MW_BTN_OM_Auto.SourceText = "MW_BTN_OM_Auto"
        Me.MW_BTN_OM_Auto.PicSpec = "OM_Auto"
        Me.MW_BTN_OM_Auto.Align = Calleza.Alignment.BC
        Me.MW_BTN_OM_Auto.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_OM_Auto.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_OM_Manual.Name = "MW_BTN_OM_Manual"
        Me.MW_BTN_OM_Manual.LayoutKey = "GRP=LO"
        Me.MW_BTN_OM_Manual.ConfigText = "Manual"
        Me.MW_BTN_OM_Manual.SourceText = "MW_BTN_OM_Manual"
        Me.MW_BTN_OM_Manual.PicSpec = "OM_Manual"
        Me.MW_BTN_OM_Manual.Align = Calleza.Alignment.BC
        Me.MW_BTN_OM_Manual.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_OM_Manual.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_Complete.Name = "MW_BTN_Complete"
        Me.MW_BTN_Complete.LayoutKey = "GRP=LO"
        Me.MW_BTN_Complete.ConfigText = "Complete"
        Me.MW_BTN_Complete.SourceText = "MW_BTN_Complete"
        Me.MW_BTN_Complete.PicSpec = "Complete"
        Me.MW_BTN_Complete.Align = Calleza.Alignment.BC
        Me.MW_BTN_Complete.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_Complete.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_PS_Center.Name = "MW_BTN_PS_Center"
        Me.MW_BTN_PS_Center.LayoutKey = "GRP=LO"
        Me.MW_BTN_PS_Center.ConfigText = "Center"
        Me.MW_BTN_PS_Center.SourceText = "MW_BTN_PS_Center"
        Me.MW_BTN_PS_Center.PicSpec = "PS_Center"
        Me.MW_BTN_PS_Center.Align = Calleza.Alignment.BC
        Me.MW_BTN_PS_Center.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_PS_Center.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_PS_Intersection.Name = "MW_BTN_PS_Intersection"
        Me.MW_BTN_PS_Intersection.LayoutKey = "GRP=LO"
        Me.MW_BTN_PS_Intersection.ConfigText = "Intersection"
        Me.MW_BTN_PS_Intersection.SourceText = "MW_BTN_PS_Intersection"
        Me.MW_BTN_PS_Intersection.PicSpec = "PS_Intersection"
        Me.MW_BTN_PS_Intersection.Align = Calleza.Alignment.BC
        Me.MW_BTN_PS_Intersection.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_PS_Intersection.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_PS_Auto.Name = "MW_BTN_PS_Auto"
        Me.MW_BTN_PS_Auto.LayoutKey = "GRP=LO"
        Me.MW_BTN_PS_Auto.ConfigText = "Auto"
        Me.MW_BTN_PS_Auto.SourceText = "MW_BTN_PS_Auto"
        Me.MW_BTN_PS_Auto.PicSpec = "PS_Auto"
        Me.MW_BTN_PS_Auto.Align = Calleza.Alignment.BC
        Me.MW_BTN_PS_Auto.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_PS_Auto.Size = New System.Drawing.Size(70, 55)
        Me.MW_MNU_Controller.Name = "MW_MNU_Controller"
        Me.MW_MNU_Controller.SourceText = "MW_MNU_Controller"
        Me.MW_MNU_Machine.Name = "MW_MNU_Machine"
        Me.MW_MNU_Machine.SourceText = "MW_MNU_Machine"
        Me.MW_BTN_AM_Carve.Name = "MW_BTN_AM_Carve"
        Me.MW_BTN_AM_Carve.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Carve.ConfigText = "Carve"
        Me.MW_BTN_AM_Carve.SourceText = "MW_BTN_AM_Carve"
        Me.MW_BTN_AM_Carve.PicSpec = "AM_Carve"
        Me.MW_BTN_AM_Carve.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Carve.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Carve.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread.Name = "MW_BTN_AM_Thread"
        Me.MW_BTN_AM_Thread.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Thread.ConfigText = "Thread_IR;Thread_OR;Thread_IL;Thread_OL"
        Me.MW_BTN_AM_Thread.SourceText = "MW_BTN_AM_Thread"
        Me.MW_BTN_AM_Thread.PicSpec = "AM_Thread"
        Me.MW_BTN_AM_Thread.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Thread.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Move.Name = "MW_BTN_AM_T_Move"
        Me.MW_BTN_AM_T_Move.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Move.ConfigText = "T_Move"
        Me.MW_BTN_AM_T_Move.SourceText = "MW_BTN_AM_T_Move"
        Me.MW_BTN_AM_T_Move.PicSpec = "AM_T_Move"
        Me.MW_BTN_AM_T_Move.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Move.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Move.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Scale.Name = "MW_BTN_AM_T_Scale"
        Me.MW_BTN_AM_T_Scale.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Scale.ConfigText = "T_Scale"
        Me.MW_BTN_AM_T_Scale.SourceText = "MW_BTN_AM_T_Scale"
        Me.MW_BTN_AM_T_Scale.PicSpec = "AM_T_Scale"
        Me.MW_BTN_AM_T_Scale.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Scale.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Scale.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Grp_Drill.Name = "MW_BTN_AM_Grp_Drill"
        Me.MW_BTN_AM_Grp_Drill.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Grp_Drill.ConfigText = "Drill;Circular_Pocket;Thread_IR;Thread_OR;Thread_IL;Thread_OL;Marker"
        Me.MW_BTN_AM_Grp_Drill.SourceText = "MW_BTN_AM_Grp_Drill"
        Me.MW_BTN_AM_Grp_Drill.PicSpec = "AM_Grp_Drill"
        Me.MW_BTN_AM_Grp_Drill.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Grp_Drill.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Grp_Drill.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Grp_T_Selektieren.Name = "MW_BTN_AM_Grp_T_Selektieren"
        Me.MW_BTN_AM_Grp_T_Selektieren.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Grp_T_Selektieren.ConfigText = "Selektieren;T_Move;T_Flip;T_Scale;T_Tile;T_Stamp;T_Ref;Paste"
        Me.MW_BTN_AM_Grp_T_Selektieren.SourceText = "MW_BTN_AM_Grp_T_Selektieren"
        Me.MW_BTN_AM_Grp_T_Selektieren.PicSpec = "AM_Grp_T_Selektieren"
        Me.MW_BTN_AM_Grp_T_Selektieren.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Grp_T_Selektieren.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Grp_T_Selektieren.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Tile.Name = "MW_BTN_AM_T_Tile"
        Me.MW_BTN_AM_T_Tile.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Tile.ConfigText = "T_Tile"
        Me.MW_BTN_AM_T_Tile.SourceText = "MW_BTN_AM_T_Tile"
        Me.MW_BTN_AM_T_Tile.PicSpec = "AM_T_Tile"
        Me.MW_BTN_AM_T_Tile.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Tile.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Tile.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Stamp.Name = "MW_BTN_AM_T_Stamp"
        Me.MW_BTN_AM_T_Stamp.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Stamp.ConfigText = "T_Stamp"
        Me.MW_BTN_AM_T_Stamp.SourceText = "MW_BTN_AM_T_Stamp"
        Me.MW_BTN_AM_T_Stamp.PicSpec = "AM_T_Stamp"
        Me.MW_BTN_AM_T_Stamp.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Stamp.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Stamp.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Flip.Name = "MW_BTN_AM_T_Flip"
        Me.MW_BTN_AM_T_Flip.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Flip.ConfigText = "T_Flip"
        Me.MW_BTN_AM_T_Flip.SourceText = "MW_BTN_AM_T_Flip"
        Me.MW_BTN_AM_T_Flip.PicSpec = "AM_T_Flip"
        Me.MW_BTN_AM_T_Flip.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Flip.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Flip.Size = New System.Drawing.Size(70, 55)
        Me.MW_MNU_Edit.Name = "MW_MNU_Edit"
        Me.MW_MNU_Edit.SourceText = "MW_MNU_Edit"
        Me.MW_MNU_Edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_Copy, Me.MW_MNU_Paste, Me.ToolStripSeparator5, Me.MW_MNU_Delete, Me.DeleteGroupSeparator, Me.MW_MNU_Group, Me.MW_MNU_Ungroup, Me.UngroupOrderSeparator, Me.MW_MNU_Order, Me.ToolStripSeparator1, Me.MW_MNU_Items_Hide, Me.MW_MNU_Items_Show, Me.ToolStripSeparator10, Me.MW_MNU_OBJ_2_DRW})
        Me.MW_MNU_Copy.Name = "MW_MNU_Copy"
        Me.MW_MNU_Copy.SourceText = "MW_MNU_Copy"
        Me.MW_MNU_Paste.Name = "MW_MNU_Paste"
        Me.MW_MNU_Paste.SourceText = "MW_MNU_Paste"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.MW_MNU_Delete.Name = "MW_MNU_Delete"
        Me.MW_MNU_Delete.SourceText = "MW_MNU_Delete"
        Me.DeleteGroupSeparator.Name = "DeleteGroupSeparator"
        Me.MW_MNU_Group.Name = "MW_MNU_Group"
        Me.MW_MNU_Group.SourceText = "MW_MNU_Group"
        Me.MW_MNU_Ungroup.Name = "MW_MNU_Ungroup"
        Me.MW_MNU_Ungroup.SourceText = "MW_MNU_Ungroup"
        Me.UngroupOrderSeparator.Name = "UngroupOrderSeparator"
        Me.MW_MNU_Order.Name = "MW_MNU_Order"
        Me.MW_MNU_Order.SourceText = "MW_MNU_Order"
        Me.MW_BTN_AM_STL_Deselect.Name = "MW_BTN_AM_STL_Deselect"
        Me.MW_BTN_AM_STL_Deselect.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_STL_Deselect.ConfigText = "STL_Deselect"
        Me.MW_BTN_AM_STL_Deselect.SourceText = "MW_BTN_AM_STL_Deselect"
        Me.MW_BTN_AM_STL_Deselect.PicSpec = "AM_STL_Deselect"
        Me.MW_BTN_AM_STL_Deselect.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_STL_Deselect.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_STL_Deselect.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_STL_Select.Name = "MW_BTN_AM_STL_Select"
        Me.MW_BTN_AM_STL_Select.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_STL_Select.ConfigText = "STL_Select"
        Me.MW_BTN_AM_STL_Select.SourceText = "MW_BTN_AM_STL_Select"
        Me.MW_BTN_AM_STL_Select.PicSpec = "AM_STL_Select"
        Me.MW_BTN_AM_STL_Select.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_STL_Select.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_STL_Select.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_STL_OK.Name = "MW_BTN_STL_OK"
        Me.MW_BTN_STL_OK.LayoutKey = "GRP=LO"
        Me.MW_BTN_STL_OK.ConfigText = "STL_OK"
        Me.MW_BTN_STL_OK.SourceText = "MW_BTN_STL_OK"
        Me.MW_BTN_STL_OK.PicSpec = "STL_OK"
        Me.MW_BTN_STL_OK.Align = Calleza.Alignment.BC
        Me.MW_BTN_STL_OK.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_STL_OK.Size = New System.Drawing.Size(70, 55)
        Me.MW_MNU_Update.Name = "MW_MNU_Update"
        Me.MW_MNU_Update.SourceText = "MW_MNU_Update"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.MW_MNU_Items_Hide.Name = "MW_MNU_Items_Hide"
        Me.MW_MNU_Items_Hide.SourceText = "MW_MNU_Items_Hide"
        Me.MW_MNU_Items_Show.Name = "MW_MNU_Items_Show"
        Me.MW_MNU_Items_Show.SourceText = "MW_MNU_Items_Show"
        Me.MW_MNU_Basic_Setup.Name = "MW_MNU_Basic_Setup"
        Me.MW_MNU_Basic_Setup.SourceText = "MW_MNU_Basic_Setup"
        Me.MW_MNU_PP_Setup.Name = "MW_MNU_PP_Setup"
        Me.MW_MNU_PP_Setup.SourceText = "MW_MNU_PP_Setup"
        Me.MW_MNU_CNC_Setup.Name = "MW_MNU_CNC_Setup"
        Me.MW_MNU_CNC_Setup.SourceText = "MW_MNU_CNC_Setup"
        Me.MW_UD_T_Move_A.Name = "MW_UD_T_Move_A"
        Me.MW_UD_T_Move_A.LayoutKey = "X=2;Y=3"
        Me.MW_UD_T_Move_A.SourceText = "MW_UD_T_Move_A"
        Me.MW_UD_T_Move_A.Unit = Unit2.Grad
        Me.MW_UD_T_Move_A.Min = -1000000R
        Me.MW_UD_T_Move_A.Max = 1000000R
        Me.MW_UD_T_Move_A.DefaultValue = 0R
        Me.MW_UD_T_Move_A.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Move_A.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Move_Y.Name = "MW_UD_T_Move_Y"
        Me.MW_UD_T_Move_Y.LayoutKey = "X=2;Y=2"
        Me.MW_UD_T_Move_Y.SourceText = "MW_UD_T_Move_Y"
        Me.MW_UD_T_Move_Y.Unit = Unit2.Length
        Me.MW_UD_T_Move_Y.Min = -1000000R
        Me.MW_UD_T_Move_Y.Max = 1000000R
        Me.MW_UD_T_Move_Y.DefaultValue = 0R
        Me.MW_UD_T_Move_Y.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Move_Y.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Move_X.Name = "MW_UD_T_Move_X"
        Me.MW_UD_T_Move_X.LayoutKey = "X=2;Y=1"
        Me.MW_UD_T_Move_X.SourceText = "MW_UD_T_Move_X"
        Me.MW_UD_T_Move_X.Unit = Unit2.Length
        Me.MW_UD_T_Move_X.Min = -1000000R
        Me.MW_UD_T_Move_X.Max = 1000000R
        Me.MW_UD_T_Move_X.DefaultValue = 0R
        Me.MW_UD_T_Move_X.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Move_X.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_AY.Name = "MW_UD_T_Tile_AY"
        Me.MW_UD_T_Tile_AY.LayoutKey = "X=2;Y=2"
        Me.MW_UD_T_Tile_AY.SourceText = "MW_UD_T_Tile_AY"
        Me.MW_UD_T_Tile_AY.Unit = Unit2.Int
        Me.MW_UD_T_Tile_AY.Min = 1R
        Me.MW_UD_T_Tile_AY.Max = 1000R
        Me.MW_UD_T_Tile_AY.DefaultValue = 1R
        Me.MW_UD_T_Tile_AY.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_AY.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_AX.Name = "MW_UD_T_Tile_AX"
        Me.MW_UD_T_Tile_AX.LayoutKey = "X=2;Y=1"
        Me.MW_UD_T_Tile_AX.SourceText = "MW_UD_T_Tile_AX"
        Me.MW_UD_T_Tile_AX.Unit = Unit2.Int
        Me.MW_UD_T_Tile_AX.Min = 1R
        Me.MW_UD_T_Tile_AX.Max = 1000R
        Me.MW_UD_T_Tile_AX.DefaultValue = 1R
        Me.MW_UD_T_Tile_AX.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_AX.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Scale_Faktor.Name = "MW_UD_T_Scale_Faktor"
        Me.MW_UD_T_Scale_Faktor.LayoutKey = "X=2;Y=1"
        Me.MW_UD_T_Scale_Faktor.SourceText = "MW_UD_T_Scale_Faktor"
        Me.MW_UD_T_Scale_Faktor.Unit = Unit2.Prozent
        Me.MW_UD_T_Scale_Faktor.Min = 0.001R
        Me.MW_UD_T_Scale_Faktor.Max = 1000000R
        Me.MW_UD_T_Scale_Faktor.DefaultValue = 100R
        Me.MW_UD_T_Scale_Faktor.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Scale_Faktor.Size = New System.Drawing.Size(80, 20)
        Me.MW_CHK_T_Tile_Einzeln.Name = "MW_CHK_T_Tile_Einzeln"
        Me.MW_CHK_T_Tile_Einzeln.LayoutKey = "X=1;Y=5;L=3"
        Me.MW_CHK_T_Tile_Einzeln.SourceText = "MW_CHK_T_Tile_Einzeln"
        Me.MW_CHK_T_Tile_Einzeln.NominalSize = New System.Drawing.Size(160, 20)
        Me.MW_CHK_T_Tile_Einzeln.Size = New System.Drawing.Size(160, 20)
        Me.MW_BTN_T_Tile_Confirm.Name = "MW_BTN_T_Tile_Confirm"
        Me.MW_BTN_T_Tile_Confirm.LayoutKey = "X=1;Y=7;L=3"
        Me.MW_BTN_T_Tile_Confirm.ConfigText = "OK"
        Me.MW_BTN_T_Tile_Confirm.SourceText = "MW_BTN_T_Tile_Confirm"
        Me.MW_BTN_T_Tile_Confirm.PicSpec = "T_Tile_Confirm"
        Me.MW_BTN_T_Tile_Confirm.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_T_Tile_Confirm.Size = New System.Drawing.Size(100, 30)
        Me.MW_UD_T_Tile_Y.Name = "MW_UD_T_Tile_Y"
        Me.MW_UD_T_Tile_Y.LayoutKey = "X=3;Y=2"
        Me.MW_UD_T_Tile_Y.SourceText = "MW_UD_T_Tile_Y"
        Me.MW_UD_T_Tile_Y.Unit = Unit2.Length
        Me.MW_UD_T_Tile_Y.Min = -1000000R
        Me.MW_UD_T_Tile_Y.Max = 1000000R
        Me.MW_UD_T_Tile_Y.DefaultValue = 0R
        Me.MW_UD_T_Tile_Y.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_Y.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_X.Name = "MW_UD_T_Tile_X"
        Me.MW_UD_T_Tile_X.LayoutKey = "X=3;Y=1"
        Me.MW_UD_T_Tile_X.SourceText = "MW_UD_T_Tile_X"
        Me.MW_UD_T_Tile_X.Unit = Unit2.Length
        Me.MW_UD_T_Tile_X.Min = -1000000R
        Me.MW_UD_T_Tile_X.Max = 1000000R
        Me.MW_UD_T_Tile_X.DefaultValue = 0R
        Me.MW_UD_T_Tile_X.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_X.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Scale_Height.Name = "MW_UD_T_Scale_Height"
        Me.MW_UD_T_Scale_Height.LayoutKey = "X=2;Y=3"
        Me.MW_UD_T_Scale_Height.SourceText = "MW_UD_T_Scale_Height"
        Me.MW_UD_T_Scale_Height.Unit = Unit2.Length
        Me.MW_UD_T_Scale_Height.Min = 0R
        Me.MW_UD_T_Scale_Height.Max = 1000000R
        Me.MW_UD_T_Scale_Height.DefaultValue = 0R
        Me.MW_UD_T_Scale_Height.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Scale_Height.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Scale_Width.Name = "MW_UD_T_Scale_Width"
        Me.MW_UD_T_Scale_Width.LayoutKey = "X=2;Y=2"
        Me.MW_UD_T_Scale_Width.SourceText = "MW_UD_T_Scale_Width"
        Me.MW_UD_T_Scale_Width.Unit = Unit2.Length
        Me.MW_UD_T_Scale_Width.Min = 0R
        Me.MW_UD_T_Scale_Width.Max = 1000000R
        Me.MW_UD_T_Scale_Width.DefaultValue = 0R
        Me.MW_UD_T_Scale_Width.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Scale_Width.Size = New System.Drawing.Size(80, 20)
        Me.MW_MNU_Tabs_Reverse.Name = "MW_MNU_Tabs_Reverse"
        Me.MW_MNU_Tabs_Reverse.SourceText = "MW_MNU_Tabs_Reverse"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.MW_BTN_T_Tile_XY.Name = "MW_BTN_T_Tile_XY"
        Me.MW_BTN_T_Tile_XY.LayoutKey = "GRP=LO"
        Me.MW_BTN_T_Tile_XY.ConfigText = "XY"
        Me.MW_BTN_T_Tile_XY.SourceText = "MW_BTN_T_Tile_XY"
        Me.MW_BTN_T_Tile_XY.PicSpec = "T_Tile_XY"
        Me.MW_BTN_T_Tile_XY.Align = Calleza.Alignment.BC
        Me.MW_BTN_T_Tile_XY.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_T_Tile_XY.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_T_Tile_R.Name = "MW_BTN_T_Tile_R"
        Me.MW_BTN_T_Tile_R.LayoutKey = "GRP=LO"
        Me.MW_BTN_T_Tile_R.ConfigText = "R"
        Me.MW_BTN_T_Tile_R.SourceText = "MW_BTN_T_Tile_R"
        Me.MW_BTN_T_Tile_R.PicSpec = "T_Tile_R"
        Me.MW_BTN_T_Tile_R.Align = Calleza.Alignment.BC
        Me.MW_BTN_T_Tile_R.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_T_Tile_R.Size = New System.Drawing.Size(70, 55)
        Me.MW_CHK_T_Tile_Group.Name = "MW_CHK_T_Tile_Group"
        Me.MW_CHK_T_Tile_Group.LayoutKey = "X=1;Y=6;L=3"
        Me.MW_CHK_T_Tile_Group.SourceText = "MW_CHK_T_Tile_Group"
        Me.MW_CHK_T_Tile_Group.NominalSize = New System.Drawing.Size(160, 20)
        Me.MW_CHK_T_Tile_Group.Size = New System.Drawing.Size(160, 20)
        Me.MW_CHK_T_Tile_Verteilen.Name = "MW_CHK_T_Tile_Verteilen"
        Me.MW_CHK_T_Tile_Verteilen.LayoutKey = "X=1;Y=4;L=3"
        Me.MW_CHK_T_Tile_Verteilen.SourceText = "MW_CHK_T_Tile_Verteilen"
        Me.MW_CHK_T_Tile_Verteilen.NominalSize = New System.Drawing.Size(160, 20)
        Me.MW_CHK_T_Tile_Verteilen.Size = New System.Drawing.Size(160, 20)
        Me.MW_UD_T_Tile_A.Name = "MW_UD_T_Tile_A"
        Me.MW_UD_T_Tile_A.LayoutKey = "X=3;Y=3"
        Me.MW_UD_T_Tile_A.SourceText = "MW_UD_T_Tile_A"
        Me.MW_UD_T_Tile_A.Unit = Unit2.Grad
        Me.MW_UD_T_Tile_A.Min = -360R
        Me.MW_UD_T_Tile_A.Max = 360R
        Me.MW_UD_T_Tile_A.DefaultValue = 0R
        Me.MW_UD_T_Tile_A.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_A.Size = New System.Drawing.Size(80, 20)
        Me.MW_Edit_btn_Group.Name = "MW_Edit_btn_Group"
        Me.MW_Edit_btn_Group.LayoutKey = "X=4;Y=1"
        Me.MW_Edit_btn_Group.ConfigText = "Group"
        Me.MW_Edit_btn_Group.SourceText = "MW_Edit_btn_Group"
        Me.MW_Edit_btn_Group.PicSpec = "Group"
        Me.MW_Edit_btn_Group.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Group.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Group.Size = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Ungroup.Name = "MW_Edit_btn_Ungroup"
        Me.MW_Edit_btn_Ungroup.LayoutKey = "X=5;Y=1"
        Me.MW_Edit_btn_Ungroup.ConfigText = "Ungroup"
        Me.MW_Edit_btn_Ungroup.SourceText = "MW_Edit_btn_Ungroup"
        Me.MW_Edit_btn_Ungroup.PicSpec = "Ungroup"
        Me.MW_Edit_btn_Ungroup.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Ungroup.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Ungroup.Size = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Delete.Name = "MW_Edit_btn_Delete"
        Me.MW_Edit_btn_Delete.LayoutKey = "X=3;Y=1"
        Me.MW_Edit_btn_Delete.ConfigText = "Delete"
        Me.MW_Edit_btn_Delete.SourceText = "MW_Edit_btn_Delete"
        Me.MW_Edit_btn_Delete.PicSpec = "Delete"
        Me.MW_Edit_btn_Delete.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Delete.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Delete.Size = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Paste.Name = "MW_Edit_btn_Paste"
        Me.MW_Edit_btn_Paste.LayoutKey = "X=2;Y=1"
        Me.MW_Edit_btn_Paste.ConfigText = "Paste"
        Me.MW_Edit_btn_Paste.SourceText = "MW_Edit_btn_Paste"
        Me.MW_Edit_btn_Paste.PicSpec = "Paste"
        Me.MW_Edit_btn_Paste.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Paste.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Paste.Size = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Copy.Name = "MW_Edit_btn_Copy"
        Me.MW_Edit_btn_Copy.LayoutKey = "X=1;Y=1"
        Me.MW_Edit_btn_Copy.ConfigText = "Copy"
        Me.MW_Edit_btn_Copy.SourceText = "MW_Edit_btn_Copy"
        Me.MW_Edit_btn_Copy.PicSpec = "Copy"
        Me.MW_Edit_btn_Copy.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Copy.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Copy.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Pocket.Name = "MW_BTN_Pocket"
        Me.MW_BTN_Pocket.LayoutKey = "X=3;Y=2"
        Me.MW_BTN_Pocket.ConfigText = "Pocket"
        Me.MW_BTN_Pocket.SourceText = "MW_BTN_Pocket"
        Me.MW_BTN_Pocket.PicSpec = "Pocket"
        Me.MW_BTN_Pocket.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_Pocket.Size = New System.Drawing.Size(100, 30)
        Me.MW_BTN_Island.Name = "MW_BTN_Island"
        Me.MW_BTN_Island.LayoutKey = "X=2;Y=2"
        Me.MW_BTN_Island.ConfigText = "Island"
        Me.MW_BTN_Island.SourceText = "MW_BTN_Island"
        Me.MW_BTN_Island.PicSpec = "Island"
        Me.MW_BTN_Island.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_Island.Size = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Overcut.Name = "MW_BTN_AM_Overcut"
        Me.MW_BTN_AM_Overcut.LayoutKey = "X=1;Y=1"
        Me.MW_BTN_AM_Overcut.ConfigText = "Overcut"
        Me.MW_BTN_AM_Overcut.SourceText = "MW_BTN_AM_Overcut"
        Me.MW_BTN_AM_Overcut.PicSpec = "AM_Overcut"
        Me.MW_BTN_AM_Overcut.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Overcut.Size = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Start.Name = "MW_BTN_AM_Start"
        Me.MW_BTN_AM_Start.LayoutKey = "X=1;Y=2"
        Me.MW_BTN_AM_Start.ConfigText = "Start"
        Me.MW_BTN_AM_Start.SourceText = "MW_BTN_AM_Start"
        Me.MW_BTN_AM_Start.PicSpec = "AM_Start"
        Me.MW_BTN_AM_Start.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Start.Size = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Lead_In.Name = "MW_BTN_AM_Lead_In"
        Me.MW_BTN_AM_Lead_In.LayoutKey = "X=3;Y=1"
        Me.MW_BTN_AM_Lead_In.ConfigText = "Lead_In"
        Me.MW_BTN_AM_Lead_In.SourceText = "MW_BTN_AM_Lead_In"
        Me.MW_BTN_AM_Lead_In.PicSpec = "AM_Lead_In"
        Me.MW_BTN_AM_Lead_In.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Lead_In.Size = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Tabs.Name = "MW_BTN_AM_Tabs"
        Me.MW_BTN_AM_Tabs.LayoutKey = "X=2;Y=1"
        Me.MW_BTN_AM_Tabs.ConfigText = "Tab"
        Me.MW_BTN_AM_Tabs.SourceText = "MW_BTN_AM_Tabs"
        Me.MW_BTN_AM_Tabs.PicSpec = "AM_Tabs"
        Me.MW_BTN_AM_Tabs.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_AM_Tabs.Size = New System.Drawing.Size(100, 30)
        Me.MW_LST_Pocket_Strategy.Name = "MW_LST_Pocket_Strategy"
        Me.MW_LST_Pocket_Strategy.LayoutKey = "X=2;Y=12"
        Me.MW_LST_Pocket_Strategy.SourceText = "MW_LST_Pocket_Strategy"
        Me.MW_LST_Pocket_Strategy.Kind = ResourceKind.Presets
        Me.MW_LST_Pocket_Strategy.Items = "Linear;Linear_X;Linear_Y;Linear_XY;Linear_YX;Parallel;Peel;Peel_I;Peel_O;Halfpipe"
        Me.MW_LST_Pocket_Strategy.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LST_Pocket_Strategy.Size = New System.Drawing.Size(120, 20)
        Me.MW_LST_Fasenwerkzeug.Name = "MW_LST_Fasenwerkzeug"
        Me.MW_LST_Fasenwerkzeug.LayoutKey = "X=2;Y=11"
        Me.MW_LST_Fasenwerkzeug.SourceText = "MW_LST_Fasenwerkzeug"
        Me.MW_LST_Fasenwerkzeug.Kind = ResourceKind.Tools_Gravur
        Me.MW_LST_Fasenwerkzeug.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LST_Fasenwerkzeug.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Fasenbreite.Name = "MW_UD_Fasenbreite"
        Me.MW_UD_Fasenbreite.LayoutKey = "X=2;Y=10"
        Me.MW_UD_Fasenbreite.SourceText = "MW_UD_Fasenbreite"
        Me.MW_UD_Fasenbreite.Unit = Unit2.Length
        Me.MW_UD_Fasenbreite.Min = 0R
        Me.MW_UD_Fasenbreite.Max = 1000000R
        Me.MW_UD_Fasenbreite.DefaultValue = 0R
        Me.MW_UD_Fasenbreite.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Fasenbreite.Size = New System.Drawing.Size(80, 20)
        Me.MW_EDT_Name.Name = "MW_EDT_Name"
        Me.MW_EDT_Name.LayoutKey = "X=1;Y=1;L=2"
        Me.MW_EDT_Name.SourceText = "MW_EDT_Name"
        Me.MW_EDT_Name.NominalSize = New System.Drawing.Size(200, 20)
        Me.MW_EDT_Name.Size = New System.Drawing.Size(200, 20)
        Me.MW_UD_Carve_Width.Name = "MW_UD_Carve_Width"
        Me.MW_UD_Carve_Width.LayoutKey = "X=2;Y=5"
        Me.MW_UD_Carve_Width.SourceText = "MW_UD_Carve_Width"
        Me.MW_UD_Carve_Width.Unit = Unit2.Length
        Me.MW_UD_Carve_Width.Min = 0R
        Me.MW_UD_Carve_Width.Max = 1000000R
        Me.MW_UD_Carve_Width.DefaultValue = 0R
        Me.MW_UD_Carve_Width.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Carve_Width.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Depth.Name = "MW_UD_Depth"
        Me.MW_UD_Depth.LayoutKey = "X=2;Y=3"
        Me.MW_UD_Depth.SourceText = "MW_UD_Depth"
        Me.MW_UD_Depth.Unit = Unit2.Length
        Me.MW_UD_Depth.Min = 0R
        Me.MW_UD_Depth.Max = 1000000R
        Me.MW_UD_Depth.DefaultValue = 0R
        Me.MW_UD_Depth.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Depth.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Tab_Length.Name = "MW_UD_Tab_Length"
        Me.MW_UD_Tab_Length.LayoutKey = "X=2;Y=6"
        Me.MW_UD_Tab_Length.SourceText = "MW_UD_Tab_Length"
        Me.MW_UD_Tab_Length.Unit = Unit2.Length
        Me.MW_UD_Tab_Length.Min = 0R
        Me.MW_UD_Tab_Length.Max = 1000000R
        Me.MW_UD_Tab_Length.DefaultValue = 0R
        Me.MW_UD_Tab_Length.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Tab_Length.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Start_Depth.Name = "MW_UD_Start_Depth"
        Me.MW_UD_Start_Depth.LayoutKey = "X=2;Y=4"
        Me.MW_UD_Start_Depth.SourceText = "MW_UD_Start_Depth"
        Me.MW_UD_Start_Depth.Unit = Unit2.Length
        Me.MW_UD_Start_Depth.Min = 0R
        Me.MW_UD_Start_Depth.Max = 1000000R
        Me.MW_UD_Start_Depth.DefaultValue = 0R
        Me.MW_UD_Start_Depth.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Start_Depth.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Tab_Height.Name = "MW_UD_Tab_Height"
        Me.MW_UD_Tab_Height.LayoutKey = "X=2;Y=7"
        Me.MW_UD_Tab_Height.SourceText = "MW_UD_Tab_Height"
        Me.MW_UD_Tab_Height.Unit = Unit2.Length
        Me.MW_UD_Tab_Height.Min = 0R
        Me.MW_UD_Tab_Height.Max = 1000000R
        Me.MW_UD_Tab_Height.DefaultValue = 0R
        Me.MW_UD_Tab_Height.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Tab_Height.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Allowance.Name = "MW_UD_Allowance"
        Me.MW_UD_Allowance.LayoutKey = "X=2;Y=8"
        Me.MW_UD_Allowance.SourceText = "MW_UD_Allowance"
        Me.MW_UD_Allowance.Unit = Unit2.Length
        Me.MW_UD_Allowance.Min = 0R
        Me.MW_UD_Allowance.Max = 1000000R
        Me.MW_UD_Allowance.DefaultValue = 0R
        Me.MW_UD_Allowance.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Allowance.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Order.Name = "MW_UD_Order"
        Me.MW_UD_Order.LayoutKey = "X=2;Y=2"
        Me.MW_UD_Order.SourceText = "MW_UD_Order"
        Me.MW_UD_Order.Unit = Unit2.Int
        Me.MW_UD_Order.Min = 0R
        Me.MW_UD_Order.Max = 1000R
        Me.MW_UD_Order.DefaultValue = 0R
        Me.MW_UD_Order.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Order.Size = New System.Drawing.Size(80, 20)
        Me.MW_LST_Schlichtwerkzeug.Name = "MW_LST_Schlichtwerkzeug"
        Me.MW_LST_Schlichtwerkzeug.LayoutKey = "X=2;Y=9"
        Me.MW_LST_Schlichtwerkzeug.SourceText = "MW_LST_Schlichtwerkzeug"
        Me.MW_LST_Schlichtwerkzeug.Kind = ResourceKind.Tools_Empty
        Me.MW_LST_Schlichtwerkzeug.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LST_Schlichtwerkzeug.Size = New System.Drawing.Size(120, 20)
        Me.MW_LST_Parametersatz.Name = "MW_LST_Parametersatz"
        Me.MW_LST_Parametersatz.LayoutKey = ""
        Me.MW_LST_Parametersatz.SourceText = "MW_LST_Parametersatz"
        Me.MW_LST_Parametersatz.Kind = ResourceKind.Paramset
        Me.MW_LST_Parametersatz.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LST_Parametersatz.Size = New System.Drawing.Size(120, 20)
        Me.MW_MNU_Tools.Name = "MW_MNU_Tools"
        Me.MW_MNU_Tools.SourceText = "MW_MNU_Tools"
        Me.MW_MNU_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MW_MNU_Tools_Open, Me.MW_MNU_Tools_Add, Me.MW_MNU_Tools_Save, Me.ToolStripSeparator4, Me.MW_MNU_Tools_Def_Open, Me.MW_MNU_Tools_Def_Save, Me.ToolStripSeparator7, Me.MW_MNU_Tools_Import, Me.MW_MNU_Tools_Export, Me.ToolStripSeparator2, Me.MW_MNU_Tools_View, Me.MW_MNU_Tools_Setup, Me.MW_MNU_Tools_Setup2})
        Me.MW_MNU_Tools_Open.Name = "MW_MNU_Tools_Open"
        Me.MW_MNU_Tools_Open.SourceText = "MW_MNU_Tools_Open"
        Me.MW_MNU_Tools_Add.Name = "MW_MNU_Tools_Add"
        Me.MW_MNU_Tools_Add.SourceText = "MW_MNU_Tools_Add"
        Me.MW_MNU_Tools_Save.Name = "MW_MNU_Tools_Save"
        Me.MW_MNU_Tools_Save.SourceText = "MW_MNU_Tools_Save"
        Me.MW_MNU_Tools_View.Name = "MW_MNU_Tools_View"
        Me.MW_MNU_Tools_View.SourceText = "MW_MNU_Tools_View"
        Me.MW_MNU_Tools_Setup.Name = "MW_MNU_Tools_Setup"
        Me.MW_MNU_Tools_Setup.SourceText = "MW_MNU_Tools_Setup"
        Me.MW_BTN_AM_T_Ref.Name = "MW_BTN_AM_T_Ref"
        Me.MW_BTN_AM_T_Ref.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_T_Ref.ConfigText = "T_Ref"
        Me.MW_BTN_AM_T_Ref.SourceText = "MW_BTN_AM_T_Ref"
        Me.MW_BTN_AM_T_Ref.PicSpec = "AM_T_Ref"
        Me.MW_BTN_AM_T_Ref.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_T_Ref.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_T_Ref.Size = New System.Drawing.Size(70, 55)
        Me.MW_UD_T_Stamp_Angle.Name = "MW_UD_T_Stamp_Angle"
        Me.MW_UD_T_Stamp_Angle.LayoutKey = "X=2;Y=1"
        Me.MW_UD_T_Stamp_Angle.SourceText = "MW_UD_T_Stamp_Angle"
        Me.MW_UD_T_Stamp_Angle.Unit = Unit2.Grad
        Me.MW_UD_T_Stamp_Angle.Min = -360R
        Me.MW_UD_T_Stamp_Angle.Max = 360R
        Me.MW_UD_T_Stamp_Angle.DefaultValue = 0R
        Me.MW_UD_T_Stamp_Angle.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Stamp_Angle.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Size.Name = "MW_UD_Text_Size"
        Me.MW_UD_Text_Size.LayoutKey = "X=2;Y=2"
        Me.MW_UD_Text_Size.SourceText = "MW_UD_Text_Size"
        Me.MW_UD_Text_Size.Unit = Unit2.Length
        Me.MW_UD_Text_Size.Min = 0R
        Me.MW_UD_Text_Size.Max = 1000000R
        Me.MW_UD_Text_Size.DefaultValue = 0R
        Me.MW_UD_Text_Size.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Size.Size = New System.Drawing.Size(80, 20)
        Me.MW_LST_Text_Font.Name = "MW_LST_Text_Font"
        Me.MW_LST_Text_Font.LayoutKey = "X=2;Y=1"
        Me.MW_LST_Text_Font.SourceText = "MW_LST_Text_Font"
        Me.MW_LST_Text_Font.Kind = ResourceKind.Fonts
        Me.MW_LST_Text_Font.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LST_Text_Font.Size = New System.Drawing.Size(120, 20)
        Me.MW_BTN_Text_Italic.Name = "MW_BTN_Text_Italic"
        Me.MW_BTN_Text_Italic.LayoutKey = "X=2;Y=2"
        Me.MW_BTN_Text_Italic.ConfigText = "Italic"
        Me.MW_BTN_Text_Italic.SourceText = "MW_BTN_Text_Italic"
        Me.MW_BTN_Text_Italic.PicSpec = "Text_Italic"
        Me.MW_BTN_Text_Italic.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Italic.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Italic.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Bold.Name = "MW_BTN_Text_Bold"
        Me.MW_BTN_Text_Bold.LayoutKey = "X=1;Y=2"
        Me.MW_BTN_Text_Bold.ConfigText = "Bold"
        Me.MW_BTN_Text_Bold.SourceText = "MW_BTN_Text_Bold"
        Me.MW_BTN_Text_Bold.PicSpec = "Text_Bold"
        Me.MW_BTN_Text_Bold.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Bold.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Bold.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Justify.Name = "MW_BTN_Text_Justify"
        Me.MW_BTN_Text_Justify.LayoutKey = "X=4;Y=1"
        Me.MW_BTN_Text_Justify.ConfigText = "Justify"
        Me.MW_BTN_Text_Justify.SourceText = "MW_BTN_Text_Justify"
        Me.MW_BTN_Text_Justify.PicSpec = "Text_Justify"
        Me.MW_BTN_Text_Justify.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Justify.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Justify.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Right.Name = "MW_BTN_Text_Right"
        Me.MW_BTN_Text_Right.LayoutKey = "X=3;Y=1"
        Me.MW_BTN_Text_Right.ConfigText = "Right"
        Me.MW_BTN_Text_Right.SourceText = "MW_BTN_Text_Right"
        Me.MW_BTN_Text_Right.PicSpec = "Text_Right"
        Me.MW_BTN_Text_Right.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Right.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Right.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Center.Name = "MW_BTN_Text_Center"
        Me.MW_BTN_Text_Center.LayoutKey = "X=2;Y=1"
        Me.MW_BTN_Text_Center.ConfigText = "Center"
        Me.MW_BTN_Text_Center.SourceText = "MW_BTN_Text_Center"
        Me.MW_BTN_Text_Center.PicSpec = "Text_Center"
        Me.MW_BTN_Text_Center.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Center.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Center.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Left.Name = "MW_BTN_Text_Left"
        Me.MW_BTN_Text_Left.LayoutKey = "X=1;Y=1"
        Me.MW_BTN_Text_Left.ConfigText = "Left"
        Me.MW_BTN_Text_Left.SourceText = "MW_BTN_Text_Left"
        Me.MW_BTN_Text_Left.PicSpec = "Text_Left"
        Me.MW_BTN_Text_Left.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Left.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Left.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Border.Name = "MW_BTN_Text_Border"
        Me.MW_BTN_Text_Border.LayoutKey = "X=3;Y=2"
        Me.MW_BTN_Text_Border.ConfigText = "Border"
        Me.MW_BTN_Text_Border.SourceText = "MW_BTN_Text_Border"
        Me.MW_BTN_Text_Border.PicSpec = "Text_Border"
        Me.MW_BTN_Text_Border.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Border.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Border.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_OK.Name = "MW_BTN_Text_OK"
        Me.MW_BTN_Text_OK.LayoutKey = "X=4;Y=2"
        Me.MW_BTN_Text_OK.ConfigText = "OK"
        Me.MW_BTN_Text_OK.SourceText = "MW_BTN_Text_OK"
        Me.MW_BTN_Text_OK.PicSpec = "Text_OK"
        Me.MW_BTN_Text_OK.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_OK.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_OK.Size = New System.Drawing.Size(40, 40)
        Me.MW_LST_Tools.Name = "MW_LST_Tools"
        Me.MW_LST_Tools.SourceText = "MW_LST_Tools"
        Me.MW_LST_Tools.Size = New System.Drawing.Size(300, 200)
        Me.MW_MNU_Lizenz.Name = "MW_MNU_Lizenz"
        Me.MW_MNU_Lizenz.SourceText = "MW_MNU_Lizenz"
        Me.MW_Anzeige.Name = "MW_Anzeige"
        Me.MW_Anzeige.BackColor = System.Drawing.Color.White
        Me.MW_Anzeige.Location = New System.Drawing.Point(0, 24)
        Me.MW_Anzeige.Size = New System.Drawing.Size(1200, 776)
        Me.MW_Anzeige.TabStop = True
        Me.MW_BTN_AM_Thread_IR.Name = "MW_BTN_AM_Thread_IR"
        Me.MW_BTN_AM_Thread_IR.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Thread_IR.ConfigText = "Thread_IR"
        Me.MW_BTN_AM_Thread_IR.SourceText = "MW_BTN_AM_Thread_IR"
        Me.MW_BTN_AM_Thread_IR.PicSpec = "AM_Thread_IR"
        Me.MW_BTN_AM_Thread_IR.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Thread_IR.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_IR.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_OR.Name = "MW_BTN_AM_Thread_OR"
        Me.MW_BTN_AM_Thread_OR.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Thread_OR.ConfigText = "Thread_OR"
        Me.MW_BTN_AM_Thread_OR.SourceText = "MW_BTN_AM_Thread_OR"
        Me.MW_BTN_AM_Thread_OR.PicSpec = "AM_Thread_OR"
        Me.MW_BTN_AM_Thread_OR.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Thread_OR.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_OR.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_IL.Name = "MW_BTN_AM_Thread_IL"
        Me.MW_BTN_AM_Thread_IL.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Thread_IL.ConfigText = "Thread_IL"
        Me.MW_BTN_AM_Thread_IL.SourceText = "MW_BTN_AM_Thread_IL"
        Me.MW_BTN_AM_Thread_IL.PicSpec = "AM_Thread_IL"
        Me.MW_BTN_AM_Thread_IL.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Thread_IL.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_IL.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_OL.Name = "MW_BTN_AM_Thread_OL"
        Me.MW_BTN_AM_Thread_OL.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Thread_OL.ConfigText = "Thread_OL"
        Me.MW_BTN_AM_Thread_OL.SourceText = "MW_BTN_AM_Thread_OL"
        Me.MW_BTN_AM_Thread_OL.PicSpec = "AM_Thread_OL"
        Me.MW_BTN_AM_Thread_OL.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Thread_OL.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Thread_OL.Size = New System.Drawing.Size(70, 55)
        Me.MW_UD_Grid_X.Name = "MW_UD_Grid_X"
        Me.MW_UD_Grid_X.LayoutKey = "X=2;Y=1"
        Me.MW_UD_Grid_X.SourceText = "MW_UD_Grid_X"
        Me.MW_UD_Grid_X.Unit = Unit2.Length
        Me.MW_UD_Grid_X.Min = 0R
        Me.MW_UD_Grid_X.Max = 1000000R
        Me.MW_UD_Grid_X.DefaultValue = 0R
        Me.MW_UD_Grid_X.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Grid_X.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Grid_Y.Name = "MW_UD_Grid_Y"
        Me.MW_UD_Grid_Y.LayoutKey = "X=3;Y=1"
        Me.MW_UD_Grid_Y.SourceText = "MW_UD_Grid_Y"
        Me.MW_UD_Grid_Y.Unit = Unit2.Length
        Me.MW_UD_Grid_Y.Min = 0R
        Me.MW_UD_Grid_Y.Max = 1000000R
        Me.MW_UD_Grid_Y.DefaultValue = 0R
        Me.MW_UD_Grid_Y.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Grid_Y.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Arbeitsbereich_Y.Name = "MW_UD_Arbeitsbereich_Y"
        Me.MW_UD_Arbeitsbereich_Y.LayoutKey = "X=3;Y=2"
        Me.MW_UD_Arbeitsbereich_Y.SourceText = "MW_UD_Arbeitsbereich_Y"
        Me.MW_UD_Arbeitsbereich_Y.Unit = Unit2.Length
        Me.MW_UD_Arbeitsbereich_Y.Min = 0R
        Me.MW_UD_Arbeitsbereich_Y.Max = 1000000R
        Me.MW_UD_Arbeitsbereich_Y.DefaultValue = 0R
        Me.MW_UD_Arbeitsbereich_Y.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Arbeitsbereich_Y.Size = New System.Drawing.Size(80, 20)
        Me.MW_UD_Arbeitsbereich_X.Name = "MW_UD_Arbeitsbereich_X"
        Me.MW_UD_Arbeitsbereich_X.LayoutKey = "X=2;Y=2"
        Me.MW_UD_Arbeitsbereich_X.SourceText = "MW_UD_Arbeitsbereich_X"
        Me.MW_UD_Arbeitsbereich_X.Unit = Unit2.Length
        Me.MW_UD_Arbeitsbereich_X.Min = 0R
        Me.MW_UD_Arbeitsbereich_X.Max = 1000000R
        Me.MW_UD_Arbeitsbereich_X.DefaultValue = 0R
        Me.MW_UD_Arbeitsbereich_X.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Arbeitsbereich_X.Size = New System.Drawing.Size(80, 20)
        Me.MW_MNU_Layers.Name = "MW_MNU_Layers"
        Me.MW_MNU_Layers.SourceText = "MW_MNU_Layers"
        Me.MW_CHK_SIM_G00.Name = "MW_CHK_SIM_G00"
        Me.MW_CHK_SIM_G00.LayoutKey = "X=1;Y=3;L=4"
        Me.MW_CHK_SIM_G00.SourceText = "MW_CHK_SIM_G00"
        Me.MW_CHK_SIM_G00.NominalSize = New System.Drawing.Size(160, 20)
        Me.MW_CHK_SIM_G00.Size = New System.Drawing.Size(160, 20)
        Me.MW_LST_SIM.Name = "MW_LST_SIM"
        Me.MW_LST_SIM.LayoutKey = "X=1;Y=4;L=4"
        Me.MW_LST_SIM.SourceText = "MW_LST_SIM"
        Me.MW_LST_SIM.NominalSize = New System.Drawing.Size(300, 300)
        Me.MW_LST_SIM.Size = New System.Drawing.Size(300, 300)
        Me.MW_BTN_SIM_DN.Name = "MW_BTN_SIM_DN"
        Me.MW_BTN_SIM_DN.LayoutKey = "X=3;Y=2"
        Me.MW_BTN_SIM_DN.ConfigText = "DN"
        Me.MW_BTN_SIM_DN.SourceText = "MW_BTN_SIM_DN"
        Me.MW_BTN_SIM_DN.PicSpec = "SIM_DN"
        Me.MW_BTN_SIM_DN.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_DN.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_DN.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_L.Name = "MW_BTN_SIM_L"
        Me.MW_BTN_SIM_L.LayoutKey = "X=1;Y=2"
        Me.MW_BTN_SIM_L.ConfigText = "L"
        Me.MW_BTN_SIM_L.SourceText = "MW_BTN_SIM_L"
        Me.MW_BTN_SIM_L.PicSpec = "SIM_L"
        Me.MW_BTN_SIM_L.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_L.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_L.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_UP.Name = "MW_BTN_SIM_UP"
        Me.MW_BTN_SIM_UP.LayoutKey = "X=2;Y=2"
        Me.MW_BTN_SIM_UP.ConfigText = "UP"
        Me.MW_BTN_SIM_UP.SourceText = "MW_BTN_SIM_UP"
        Me.MW_BTN_SIM_UP.PicSpec = "SIM_UP"
        Me.MW_BTN_SIM_UP.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_UP.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_UP.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_R.Name = "MW_BTN_SIM_R"
        Me.MW_BTN_SIM_R.LayoutKey = "X=4;Y=2"
        Me.MW_BTN_SIM_R.ConfigText = "R"
        Me.MW_BTN_SIM_R.SourceText = "MW_BTN_SIM_R"
        Me.MW_BTN_SIM_R.PicSpec = "SIM_R"
        Me.MW_BTN_SIM_R.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_R.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_R.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Rotate.Name = "MW_BTN_SIM_Rotate"
        Me.MW_BTN_SIM_Rotate.LayoutKey = "X=4;Y=1"
        Me.MW_BTN_SIM_Rotate.ConfigText = "Rotate"
        Me.MW_BTN_SIM_Rotate.SourceText = "MW_BTN_SIM_Rotate"
        Me.MW_BTN_SIM_Rotate.PicSpec = "SIM_Rotate"
        Me.MW_BTN_SIM_Rotate.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_Rotate.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Rotate.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_OK.Name = "MW_BTN_SIM_OK"
        Me.MW_BTN_SIM_OK.LayoutKey = "X=1;Y=5;L=4"
        Me.MW_BTN_SIM_OK.ConfigText = "OK"
        Me.MW_BTN_SIM_OK.SourceText = "MW_BTN_SIM_OK"
        Me.MW_BTN_SIM_OK.PicSpec = "SIM_OK"
        Me.MW_BTN_SIM_OK.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_OK.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_OK.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Slower.Name = "MW_BTN_SIM_Slower"
        Me.MW_BTN_SIM_Slower.LayoutKey = "X=2;Y=1"
        Me.MW_BTN_SIM_Slower.ConfigText = "Slower"
        Me.MW_BTN_SIM_Slower.SourceText = "MW_BTN_SIM_Slower"
        Me.MW_BTN_SIM_Slower.PicSpec = "SIM_Slower"
        Me.MW_BTN_SIM_Slower.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_Slower.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Slower.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Faster.Name = "MW_BTN_SIM_Faster"
        Me.MW_BTN_SIM_Faster.LayoutKey = "X=3;Y=1"
        Me.MW_BTN_SIM_Faster.ConfigText = "Faster"
        Me.MW_BTN_SIM_Faster.SourceText = "MW_BTN_SIM_Faster"
        Me.MW_BTN_SIM_Faster.PicSpec = "SIM_Faster"
        Me.MW_BTN_SIM_Faster.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_Faster.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Faster.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Play.Name = "MW_BTN_SIM_Play"
        Me.MW_BTN_SIM_Play.LayoutKey = "X=1;Y=1"
        Me.MW_BTN_SIM_Play.ConfigText = "Play"
        Me.MW_BTN_SIM_Play.SourceText = "MW_BTN_SIM_Play"
        Me.MW_BTN_SIM_Play.PicSpec = "SIM_Play"
        Me.MW_BTN_SIM_Play.Align = Calleza.Alignment.BC
        Me.MW_BTN_SIM_Play.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_SIM_Play.Size = New System.Drawing.Size(40, 40)
        Me.MW_UD_Text_Depth.Name = "MW_UD_Text_Depth"
        Me.MW_UD_Text_Depth.LayoutKey = "X=2;Y=3"
        Me.MW_UD_Text_Depth.SourceText = "MW_UD_Text_Depth"
        Me.MW_UD_Text_Depth.Unit = Unit2.Length
        Me.MW_UD_Text_Depth.Min = 0R
        Me.MW_UD_Text_Depth.Max = 1000000R
        Me.MW_UD_Text_Depth.DefaultValue = 0R
        Me.MW_UD_Text_Depth.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Depth.Size = New System.Drawing.Size(80, 20)
        Me.OperationButtonsPanel.Name = "OperationButtonsPanel"
        Me.OperationButtonsPanel.LayoutKey = "GRP=RU"
        Me.OperationButtonsPanel.SourceText = "OperationButtonsPanel"
        Me.OperationButtonsPanel.BackColor = System.Drawing.Color.White
        Me.OperationButtonsPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_AM_Overcut, Me.MW_BTN_AM_Tabs, Me.MW_BTN_AM_Lead_In, Me.MW_BTN_AM_Start, Me.MW_BTN_Island, Me.MW_BTN_Pocket})
        Me.MW_PNL_Objekteigenschaften.Name = "MW_PNL_Objekteigenschaften"
        Me.MW_PNL_Objekteigenschaften.LayoutKey = "GRP=RU"
        Me.MW_PNL_Objekteigenschaften.SourceText = "MW_PNL_Objekteigenschaften"
        Me.MW_PNL_Objekteigenschaften.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Objekteigenschaften.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_EDT_Name, Me.MW_LBL_Order, Me.MW_UD_Order, Me.MW_LBL_Depth, Me.MW_UD_Depth, Me.MW_LBL_Start_Depth, Me.MW_UD_Start_Depth, Me.MW_LBL_Carve_Width, Me.MW_UD_Carve_Width, Me.MW_LBL_Tab_Length, Me.MW_UD_Tab_Length, Me.MW_LBL_Tab_Height, Me.MW_UD_Tab_Height, Me.MW_LBL_Allowance, Me.MW_UD_Allowance, Me.MW_LBL_Schlichtwerkzeug, Me.MW_LST_Schlichtwerkzeug, Me.MW_LBL_Fasenbreite, Me.MW_UD_Fasenbreite, Me.MW_LBL_Fasenwerkzeug, Me.MW_LST_Fasenwerkzeug, Me.MW_LBL_Pocket_Strategy, Me.MW_LST_Pocket_Strategy, Me.MW_LBL_Räumwerkzeug, Me.MW_LST_Räumwerkzeug})
        Me.MW_LBL_Fasenwerkzeug.Name = "MW_LBL_Fasenwerkzeug"
        Me.MW_LBL_Fasenwerkzeug.LayoutKey = "X=1;Y=11"
        Me.MW_LBL_Fasenwerkzeug.SourceText = "MW_LST_Fasenwerkzeug"
        Me.MW_LBL_Fasenwerkzeug.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Fasenwerkzeug.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Fasenwerkzeug.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Schlichtwerkzeug.Name = "MW_LBL_Schlichtwerkzeug"
        Me.MW_LBL_Schlichtwerkzeug.LayoutKey = "X=1;Y=9"
        Me.MW_LBL_Schlichtwerkzeug.SourceText = "MW_LST_Schlichtwerkzeug"
        Me.MW_LBL_Schlichtwerkzeug.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Schlichtwerkzeug.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Schlichtwerkzeug.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Tab_Height.Name = "MW_LBL_Tab_Height"
        Me.MW_LBL_Tab_Height.LayoutKey = "X=1;Y=7"
        Me.MW_LBL_Tab_Height.SourceText = "MW_UD_Tab_Height"
        Me.MW_LBL_Tab_Height.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Tab_Height.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Tab_Height.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Carve_Width.Name = "MW_LBL_Carve_Width"
        Me.MW_LBL_Carve_Width.LayoutKey = "X=1;Y=5"
        Me.MW_LBL_Carve_Width.SourceText = "MW_UD_Carve_Width"
        Me.MW_LBL_Carve_Width.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Carve_Width.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Carve_Width.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Start_Depth.Name = "MW_LBL_Start_Depth"
        Me.MW_LBL_Start_Depth.LayoutKey = "X=1;Y=4"
        Me.MW_LBL_Start_Depth.SourceText = "MW_UD_Start_Depth"
        Me.MW_LBL_Start_Depth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Start_Depth.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Start_Depth.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Order.Name = "MW_LBL_Order"
        Me.MW_LBL_Order.LayoutKey = "X=1;Y=2"
        Me.MW_LBL_Order.SourceText = "MW_UD_Order"
        Me.MW_LBL_Order.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Order.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Order.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Pocket_Strategy.Name = "MW_LBL_Pocket_Strategy"
        Me.MW_LBL_Pocket_Strategy.LayoutKey = "X=1;Y=12"
        Me.MW_LBL_Pocket_Strategy.SourceText = "MW_LST_Pocket_Strategy"
        Me.MW_LBL_Pocket_Strategy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Pocket_Strategy.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Pocket_Strategy.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Fasenbreite.Name = "MW_LBL_Fasenbreite"
        Me.MW_LBL_Fasenbreite.LayoutKey = "X=1;Y=10"
        Me.MW_LBL_Fasenbreite.SourceText = "MW_UD_Fasenbreite"
        Me.MW_LBL_Fasenbreite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Fasenbreite.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Fasenbreite.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Allowance.Name = "MW_LBL_Allowance"
        Me.MW_LBL_Allowance.LayoutKey = "X=1;Y=8"
        Me.MW_LBL_Allowance.SourceText = "MW_UD_Allowance"
        Me.MW_LBL_Allowance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Allowance.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Allowance.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Tab_Length.Name = "MW_LBL_Tab_Length"
        Me.MW_LBL_Tab_Length.LayoutKey = "X=1;Y=6"
        Me.MW_LBL_Tab_Length.SourceText = "MW_UD_Tab_Length"
        Me.MW_LBL_Tab_Length.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Tab_Length.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Tab_Length.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Depth.Name = "MW_LBL_Depth"
        Me.MW_LBL_Depth.LayoutKey = "X=1;Y=3"
        Me.MW_LBL_Depth.SourceText = "MW_UD_Depth"
        Me.MW_LBL_Depth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Depth.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Depth.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Räumwerkzeug.Name = "MW_LBL_Räumwerkzeug"
        Me.MW_LBL_Räumwerkzeug.LayoutKey = "X=1;Y=13"
        Me.MW_LBL_Räumwerkzeug.SourceText = "MW_LST_Räumwerkzeug"
        Me.MW_LBL_Räumwerkzeug.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Räumwerkzeug.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Räumwerkzeug.Size = New System.Drawing.Size(120, 20)
        Me.MW_PNL_Move.Name = "MW_PNL_Move"
        Me.MW_PNL_Move.LayoutKey = "GRP=LO"
        Me.MW_PNL_Move.SourceText = "MW_PNL_Move"
        Me.MW_PNL_Move.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Move.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_pic_T_Move_X, Me.MW_UD_T_Move_X, Me.MW_pic_T_Move_Y, Me.MW_UD_T_Move_Y, Me.MW_pic_T_Move_A, Me.MW_UD_T_Move_A, Me.MW_CHK_T_Grid_Align})
        Me.MW_pic_T_Move_A.Name = "MW_pic_T_Move_A"
        Me.MW_pic_T_Move_A.LayoutKey = "X=1;Y=3"
        Me.MW_pic_T_Move_A.PicSpec = "Rotate"
        Me.MW_pic_T_Move_A.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_pic_T_Move_A.Size = New System.Drawing.Size(20, 20)
        Me.MW_pic_T_Move_Y.Name = "MW_pic_T_Move_Y"
        Me.MW_pic_T_Move_Y.LayoutKey = "X=1;Y=2"
        Me.MW_pic_T_Move_Y.PicSpec = "Arrow;90"
        Me.MW_pic_T_Move_Y.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_pic_T_Move_Y.Size = New System.Drawing.Size(20, 20)
        Me.MW_pic_T_Move_X.Name = "MW_pic_T_Move_X"
        Me.MW_pic_T_Move_X.LayoutKey = "X=1;Y=1"
        Me.MW_pic_T_Move_X.PicSpec = "Arrow;0"
        Me.MW_pic_T_Move_X.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_pic_T_Move_X.Size = New System.Drawing.Size(20, 20)
        Me.MW_PNL_Scale.Name = "MW_PNL_Scale"
        Me.MW_PNL_Scale.LayoutKey = "GRP=LO"
        Me.MW_PNL_Scale.SourceText = "MW_PNL_Scale"
        Me.MW_PNL_Scale.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Scale.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_LBL_T_Scale_Faktor, Me.MW_UD_T_Scale_Faktor, Me.MW_LBL_T_Scale_Width, Me.MW_UD_T_Scale_Width, Me.MW_LBL_T_Scale_Height, Me.MW_UD_T_Scale_Height})
        Me.MW_LBL_T_Scale_Faktor.Name = "MW_LBL_T_Scale_Faktor"
        Me.MW_LBL_T_Scale_Faktor.LayoutKey = "X=1;Y=1"
        Me.MW_LBL_T_Scale_Faktor.SourceText = "MW_UD_T_Scale_Faktor"
        Me.MW_LBL_T_Scale_Faktor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_T_Scale_Faktor.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_T_Scale_Faktor.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_T_Scale_Height.Name = "MW_LBL_T_Scale_Height"
        Me.MW_LBL_T_Scale_Height.LayoutKey = "X=1;Y=3"
        Me.MW_LBL_T_Scale_Height.SourceText = "MW_UD_T_Scale_Height"
        Me.MW_LBL_T_Scale_Height.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_T_Scale_Height.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_T_Scale_Height.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_T_Scale_Width.Name = "MW_LBL_T_Scale_Width"
        Me.MW_LBL_T_Scale_Width.LayoutKey = "X=1;Y=2"
        Me.MW_LBL_T_Scale_Width.SourceText = "MW_UD_T_Scale_Width"
        Me.MW_LBL_T_Scale_Width.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_T_Scale_Width.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_T_Scale_Width.Size = New System.Drawing.Size(120, 20)
        Me.MW_PNL_Tile.Name = "MW_PNL_Tile"
        Me.MW_PNL_Tile.LayoutKey = "GRP=LO"
        Me.MW_PNL_Tile.SourceText = "MW_PNL_Tile"
        Me.MW_PNL_Tile.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Tile.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_PIC_T_Tile_X, Me.MW_UD_T_Tile_AX, Me.MW_UD_T_Tile_X, Me.MW_PIC_T_Tile_Y, Me.MW_UD_T_Tile_AY, Me.MW_UD_T_Tile_Y, Me.MW_PIC_T_Tile_R, Me.MW_UD_T_Tile_AA, Me.MW_UD_T_Tile_A, Me.MW_CHK_T_Tile_Verteilen, Me.MW_CHK_T_Tile_Einzeln, Me.MW_CHK_T_Tile_Group, Me.MW_BTN_T_Tile_Confirm})
        Me.MW_UD_T_Tile_AA.Name = "MW_UD_T_Tile_AA"
        Me.MW_UD_T_Tile_AA.LayoutKey = "X=2;Y=3"
        Me.MW_UD_T_Tile_AA.SourceText = "MW_UD_T_Tile_AA"
        Me.MW_UD_T_Tile_AA.Unit = Unit2.Int
        Me.MW_UD_T_Tile_AA.Min = 1R
        Me.MW_UD_T_Tile_AA.Max = 1000R
        Me.MW_UD_T_Tile_AA.DefaultValue = 1R
        Me.MW_UD_T_Tile_AA.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_T_Tile_AA.Size = New System.Drawing.Size(80, 20)
        Me.MW_PIC_T_Tile_R.Name = "MW_PIC_T_Tile_R"
        Me.MW_PIC_T_Tile_R.LayoutKey = "X=1;Y=3"
        Me.MW_PIC_T_Tile_R.PicSpec = "Rotate"
        Me.MW_PIC_T_Tile_R.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Tile_R.Size = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Tile_Y.Name = "MW_PIC_T_Tile_Y"
        Me.MW_PIC_T_Tile_Y.LayoutKey = "X=1;Y=2"
        Me.MW_PIC_T_Tile_Y.PicSpec = "Arrow;90"
        Me.MW_PIC_T_Tile_Y.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Tile_Y.Size = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Tile_X.Name = "MW_PIC_T_Tile_X"
        Me.MW_PIC_T_Tile_X.LayoutKey = "X=1;Y=1"
        Me.MW_PIC_T_Tile_X.PicSpec = "Arrow;0"
        Me.MW_PIC_T_Tile_X.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Tile_X.Size = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Stamp_Angle.Name = "MW_PIC_T_Stamp_Angle"
        Me.MW_PIC_T_Stamp_Angle.LayoutKey = "X=1;Y=1"
        Me.MW_PIC_T_Stamp_Angle.PicSpec = "Rotate"
        Me.MW_PIC_T_Stamp_Angle.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_PIC_T_Stamp_Angle.Size = New System.Drawing.Size(20, 20)
        Me.MW_PNL_Stamp.Name = "MW_PNL_Stamp"
        Me.MW_PNL_Stamp.LayoutKey = "GRP=LO"
        Me.MW_PNL_Stamp.SourceText = "MW_PNL_Stamp"
        Me.MW_PNL_Stamp.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Stamp.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_PIC_T_Stamp_Angle, Me.MW_UD_T_Stamp_Angle})
        Me.MW_PIC_Grid.Name = "MW_PIC_Grid"
        Me.MW_PIC_Grid.LayoutKey = "X=1;Y=1"
        Me.MW_PIC_Grid.PicSpec = "Grid"
        Me.MW_PIC_Grid.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_PIC_Grid.Size = New System.Drawing.Size(20, 20)
        Me.MW_PIC_Arbeitsbereich.Name = "MW_PIC_Arbeitsbereich"
        Me.MW_PIC_Arbeitsbereich.LayoutKey = "X=1;Y=2"
        Me.MW_PIC_Arbeitsbereich.PicSpec = "Arbeitsbereich"
        Me.MW_PIC_Arbeitsbereich.NominalSize = New System.Drawing.Size(20, 20)
        Me.MW_PIC_Arbeitsbereich.Size = New System.Drawing.Size(20, 20)
        Me.LuPanel.Name = "LuPanel"
        Me.LuPanel.LayoutKey = "GRP=LU"
        Me.LuPanel.SourceText = "LuPanel"
        Me.LuPanel.BackColor = System.Drawing.Color.White
        Me.LuPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_Edit_btn_Copy, Me.MW_Edit_btn_Paste, Me.MW_Edit_btn_Delete, Me.MW_Edit_btn_Group, Me.MW_Edit_btn_Ungroup, Me.MW_Edit_btn_Undo, Me.MW_Edit_btn_Redo})
        Me.Lu1Panel.Name = "Lu1Panel"
        Me.Lu1Panel.LayoutKey = "GRP=LU"
        Me.Lu1Panel.SourceText = "Lu1Panel"
        Me.Lu1Panel.BackColor = System.Drawing.Color.White
        Me.Lu1Panel.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_PIC_Grid, Me.MW_UD_Grid_X, Me.MW_UD_Grid_Y, Me.MW_PIC_Arbeitsbereich, Me.MW_UD_Arbeitsbereich_X, Me.MW_UD_Arbeitsbereich_Y})
        Me.MW_LBL_Parametersatz.Name = "MW_LBL_Parametersatz"
        Me.MW_LBL_Parametersatz.LayoutKey = ""
        Me.MW_LBL_Parametersatz.SourceText = "MW_LBL_Parametersatz"
        Me.MW_LBL_Parametersatz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Parametersatz.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Parametersatz.Size = New System.Drawing.Size(120, 20)
        Me.MW_PNL_Text_Btns.Name = "MW_PNL_Text_Btns"
        Me.MW_PNL_Text_Btns.LayoutKey = "GRP=RU"
        Me.MW_PNL_Text_Btns.SourceText = "MW_PNL_Text_Btns"
        Me.MW_PNL_Text_Btns.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Text_Btns.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_Text_Left, Me.MW_BTN_Text_Center, Me.MW_BTN_Text_Right, Me.MW_BTN_Text_Justify, Me.MW_BTN_Text_Bold, Me.MW_BTN_Text_Italic, Me.MW_BTN_Text_Border, Me.MW_BTN_Text_OK, Me.MW_BTN_Text_Engraving, Me.MW_BTN_Text_Inside, Me.MW_BTN_Text_Outside, Me.MW_BTN_Text_Layer, Me.MW_BTN_Text_Pocket_Inside, Me.MW_BTN_Text_Pocket_Outside, Me.MW_BTN_Text_Carve_Inside, Me.MW_BTN_Text_Carve_Outside})
        Me.MW_PNL_Text.Name = "MW_PNL_Text"
        Me.MW_PNL_Text.LayoutKey = "GRP=RU"
        Me.MW_PNL_Text.SourceText = "MW_PNL_Text"
        Me.MW_PNL_Text.BackColor = System.Drawing.Color.White
        Me.MW_PNL_Text.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_LBL_Text_Font, Me.MW_LST_Text_Font, Me.MW_LBL_Text_Size, Me.MW_UD_Text_Size, Me.MW_LBL_Text_Depth, Me.MW_UD_Text_Depth, Me.MW_LBL_Text_Char_Space, Me.MW_UD_Text_Char_Space, Me.MW_LBL_Text_Word_Space, Me.MW_UD_Text_Word_Space, Me.MW_LBL_Text_Line_Space, Me.MW_UD_Text_Line_Space, Me.MW_LBL_Text_Char_Width, Me.MW_UD_Text_Char_Width, Me.MW_LBL_Text_Base_Space, Me.MW_UD_Text_Base_Space, Me.MW_LBL_Text_Start_Space, Me.MW_UD_Text_Start_Space})
        Me.MW_LBL_Text_Depth.Name = "MW_LBL_Text_Depth"
        Me.MW_LBL_Text_Depth.LayoutKey = "X=1;Y=3"
        Me.MW_LBL_Text_Depth.SourceText = "MW_UD_Text_Depth"
        Me.MW_LBL_Text_Depth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Depth.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Depth.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Size.Name = "MW_LBL_Text_Size"
        Me.MW_LBL_Text_Size.LayoutKey = "X=1;Y=2"
        Me.MW_LBL_Text_Size.SourceText = "MW_UD_Text_Size"
        Me.MW_LBL_Text_Size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Size.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Size.Size = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Font.Name = "MW_LBL_Text_Font"
        Me.MW_LBL_Text_Font.LayoutKey = "X=1;Y=1"
        Me.MW_LBL_Text_Font.SourceText = "MW_LST_Text_Font"
        Me.MW_LBL_Text_Font.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Font.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Font.Size = New System.Drawing.Size(120, 20)
        Me.MW_PNL_SIM.Name = "MW_PNL_SIM"
        Me.MW_PNL_SIM.LayoutKey = "GRP=LO"
        Me.MW_PNL_SIM.SourceText = "MW_PNL_SIM"
        Me.MW_PNL_SIM.BackColor = System.Drawing.Color.White
        Me.MW_PNL_SIM.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_SIM_Play, Me.MW_BTN_SIM_Slower, Me.MW_BTN_SIM_Faster, Me.MW_BTN_SIM_Rotate, Me.MW_BTN_SIM_L, Me.MW_BTN_SIM_UP, Me.MW_BTN_SIM_DN, Me.MW_BTN_SIM_R, Me.MW_CHK_SIM_G00, Me.MW_LST_SIM, Me.MW_BTN_SIM_OK})
        Me.MW_LST_Räumwerkzeug.Name = "MW_LST_Räumwerkzeug"
        Me.MW_LST_Räumwerkzeug.LayoutKey = "X=2;Y=13"
        Me.MW_LST_Räumwerkzeug.SourceText = "MW_LST_Räumwerkzeug"
        Me.MW_LST_Räumwerkzeug.Kind = ResourceKind.Tools_Empty
        Me.MW_LST_Räumwerkzeug.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LST_Räumwerkzeug.Size = New System.Drawing.Size(120, 20)
        Me.WerkzeuglisteToolStripMenuItem.Name = "WerkzeuglisteToolStripMenuItem"
        Me.MW_MNU_Tools_Setup2.Name = "MW_MNU_Tools_Setup2"
        Me.MW_MNU_Tools_Setup2.SourceText = "MW_MNU_Tools_Setup2"
        Me.NpPanel.Name = "NpPanel"
        Me.NpPanel.LayoutKey = "GRP=LO"
        Me.NpPanel.SourceText = "NpPanel"
        Me.NpPanel.BackColor = System.Drawing.Color.White
        Me.NpPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_LBL_NP_Margin, Me.MW_UD_NP_Margin, Me.MW_BTN_NP_Center})
        Me.MW_LBL_NP_Margin.Name = "MW_LBL_NP_Margin"
        Me.MW_LBL_NP_Margin.LayoutKey = "X=1;Y=1"
        Me.MW_LBL_NP_Margin.SourceText = "MW_UD_NP_Margin"
        Me.MW_LBL_NP_Margin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_NP_Margin.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_NP_Margin.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_NP_Margin.Name = "MW_UD_NP_Margin"
        Me.MW_UD_NP_Margin.LayoutKey = "X=2;Y=1"
        Me.MW_UD_NP_Margin.SourceText = "MW_UD_NP_Margin"
        Me.MW_UD_NP_Margin.Unit = Unit2.Length
        Me.MW_UD_NP_Margin.Min = 0R
        Me.MW_UD_NP_Margin.Max = 1000000R
        Me.MW_UD_NP_Margin.DefaultValue = 0R
        Me.MW_UD_NP_Margin.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_NP_Margin.Size = New System.Drawing.Size(80, 20)
        Me.MW_BTN_NP_Center.Name = "MW_BTN_NP_Center"
        Me.MW_BTN_NP_Center.LayoutKey = "X=1;Y=2;L=2"
        Me.MW_BTN_NP_Center.ConfigText = "Center"
        Me.MW_BTN_NP_Center.SourceText = "MW_BTN_NP_Center"
        Me.MW_BTN_NP_Center.PicSpec = "NP_Center"
        Me.MW_BTN_NP_Center.NominalSize = New System.Drawing.Size(100, 30)
        Me.MW_BTN_NP_Center.Size = New System.Drawing.Size(100, 30)
        Me.MW_MNU_Zoom_In.Name = "MW_MNU_Zoom_In"
        Me.MW_MNU_Zoom_In.SourceText = "MW_MNU_Zoom_In"
        Me.MW_MNU_Zoom_Out.Name = "MW_MNU_Zoom_Out"
        Me.MW_MNU_Zoom_Out.SourceText = "MW_MNU_Zoom_Out"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.STDOpenToolStripMenuItem.Name = "STDOpenToolStripMenuItem"
        Me.STDSaveToolStripMenuItem.Name = "STDSaveToolStripMenuItem"
        Me.MW_MNU_Tools_Def_Open.Name = "MW_MNU_Tools_Def_Open"
        Me.MW_MNU_Tools_Def_Open.SourceText = "MW_MNU_Tools_Def_Open"
        Me.MW_MNU_Tools_Def_Save.Name = "MW_MNU_Tools_Def_Save"
        Me.MW_MNU_Tools_Def_Save.SourceText = "MW_MNU_Tools_Def_Save"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.TabmarkToolStripMenuItem.Name = "TabmarkToolStripMenuItem"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.MW_MNU_Tabs_Mark.Name = "MW_MNU_Tabs_Mark"
        Me.MW_MNU_Tabs_Mark.SourceText = "MW_MNU_Tabs_Mark"
        Me.MWMNUDXFEditToolStripMenuItem.Name = "MWMNUDXFEditToolStripMenuItem"
        Me.MW_MNU_DXF_Edit.Name = "MW_MNU_DXF_Edit"
        Me.MW_MNU_DXF_Edit.SourceText = "MW_MNU_DXF_Edit"
        Me.MW_CHK_T_Grid_Align.Name = "MW_CHK_T_Grid_Align"
        Me.MW_CHK_T_Grid_Align.LayoutKey = "X=1;Y=4;L=2"
        Me.MW_CHK_T_Grid_Align.SourceText = "MW_CHK_T_Grid_Align"
        Me.MW_CHK_T_Grid_Align.NominalSize = New System.Drawing.Size(160, 20)
        Me.MW_CHK_T_Grid_Align.Size = New System.Drawing.Size(160, 20)
        Me.MW_MNU_Tools_Import.Name = "MW_MNU_Tools_Import"
        Me.MW_MNU_Tools_Import.SourceText = "MW_MNU_Tools_Import"
        Me.MW_MNU_Tools_Export.Name = "MW_MNU_Tools_Export"
        Me.MW_MNU_Tools_Export.SourceText = "MW_MNU_Tools_Export"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.MW_BTN_Text_Carve_Inside.Name = "MW_BTN_Text_Carve_Inside"
        Me.MW_BTN_Text_Carve_Inside.LayoutKey = "X=3;Y=4"
        Me.MW_BTN_Text_Carve_Inside.ConfigText = "Carve_Inside"
        Me.MW_BTN_Text_Carve_Inside.SourceText = "MW_BTN_Text_Carve_Inside"
        Me.MW_BTN_Text_Carve_Inside.PicSpec = "Text_Carve_Inside"
        Me.MW_BTN_Text_Carve_Inside.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Carve_Inside.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Carve_Inside.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Pocket_Outside.Name = "MW_BTN_Text_Pocket_Outside"
        Me.MW_BTN_Text_Pocket_Outside.LayoutKey = "X=2;Y=4"
        Me.MW_BTN_Text_Pocket_Outside.ConfigText = "Pocket_Outside"
        Me.MW_BTN_Text_Pocket_Outside.SourceText = "MW_BTN_Text_Pocket_Outside"
        Me.MW_BTN_Text_Pocket_Outside.PicSpec = "Text_Pocket_Outside"
        Me.MW_BTN_Text_Pocket_Outside.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Pocket_Outside.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Pocket_Outside.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Carve_Outside.Name = "MW_BTN_Text_Carve_Outside"
        Me.MW_BTN_Text_Carve_Outside.LayoutKey = "X=4;Y=4"
        Me.MW_BTN_Text_Carve_Outside.ConfigText = "Carve_Outside"
        Me.MW_BTN_Text_Carve_Outside.SourceText = "MW_BTN_Text_Carve_Outside"
        Me.MW_BTN_Text_Carve_Outside.PicSpec = "Text_Carve_Outside"
        Me.MW_BTN_Text_Carve_Outside.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Carve_Outside.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Carve_Outside.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Layer.Name = "MW_BTN_Text_Layer"
        Me.MW_BTN_Text_Layer.LayoutKey = "X=4;Y=3"
        Me.MW_BTN_Text_Layer.ConfigText = "Layer"
        Me.MW_BTN_Text_Layer.SourceText = "MW_BTN_Text_Layer"
        Me.MW_BTN_Text_Layer.PicSpec = "Text_Layer"
        Me.MW_BTN_Text_Layer.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Layer.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Layer.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Outside.Name = "MW_BTN_Text_Outside"
        Me.MW_BTN_Text_Outside.LayoutKey = "X=3;Y=3"
        Me.MW_BTN_Text_Outside.ConfigText = "Outside"
        Me.MW_BTN_Text_Outside.SourceText = "MW_BTN_Text_Outside"
        Me.MW_BTN_Text_Outside.PicSpec = "Text_Outside"
        Me.MW_BTN_Text_Outside.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Outside.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Outside.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Inside.Name = "MW_BTN_Text_Inside"
        Me.MW_BTN_Text_Inside.LayoutKey = "X=2;Y=3"
        Me.MW_BTN_Text_Inside.ConfigText = "Inside"
        Me.MW_BTN_Text_Inside.SourceText = "MW_BTN_Text_Inside"
        Me.MW_BTN_Text_Inside.PicSpec = "Text_Inside"
        Me.MW_BTN_Text_Inside.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Inside.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Inside.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Engraving.Name = "MW_BTN_Text_Engraving"
        Me.MW_BTN_Text_Engraving.LayoutKey = "X=1;Y=3"
        Me.MW_BTN_Text_Engraving.ConfigText = "Engraving"
        Me.MW_BTN_Text_Engraving.SourceText = "MW_BTN_Text_Engraving"
        Me.MW_BTN_Text_Engraving.PicSpec = "Text_Engraving"
        Me.MW_BTN_Text_Engraving.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Engraving.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Engraving.Size = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Pocket_Inside.Name = "MW_BTN_Text_Pocket_Inside"
        Me.MW_BTN_Text_Pocket_Inside.LayoutKey = "X=1;Y=4"
        Me.MW_BTN_Text_Pocket_Inside.ConfigText = "Pocket_Inside"
        Me.MW_BTN_Text_Pocket_Inside.SourceText = "MW_BTN_Text_Pocket_Inside"
        Me.MW_BTN_Text_Pocket_Inside.PicSpec = "Text_Pocket_Inside"
        Me.MW_BTN_Text_Pocket_Inside.Align = Calleza.Alignment.BC
        Me.MW_BTN_Text_Pocket_Inside.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_BTN_Text_Pocket_Inside.Size = New System.Drawing.Size(40, 40)
        Me.MW_LBL_Text_Line_Space.Name = "MW_LBL_Text_Line_Space"
        Me.MW_LBL_Text_Line_Space.LayoutKey = "X=1;Y=6"
        Me.MW_LBL_Text_Line_Space.SourceText = "MW_UD_Text_Line_Space"
        Me.MW_LBL_Text_Line_Space.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Line_Space.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Line_Space.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Text_Line_Space.Name = "MW_UD_Text_Line_Space"
        Me.MW_UD_Text_Line_Space.LayoutKey = "X=2;Y=6"
        Me.MW_UD_Text_Line_Space.SourceText = "MW_UD_Text_Line_Space"
        Me.MW_UD_Text_Line_Space.Unit = Unit2.Length
        Me.MW_UD_Text_Line_Space.Min = -1000000R
        Me.MW_UD_Text_Line_Space.Max = 1000000R
        Me.MW_UD_Text_Line_Space.DefaultValue = 0R
        Me.MW_UD_Text_Line_Space.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Line_Space.Size = New System.Drawing.Size(80, 20)
        Me.MW_LBL_Text_Char_Space.Name = "MW_LBL_Text_Char_Space"
        Me.MW_LBL_Text_Char_Space.LayoutKey = "X=1;Y=4"
        Me.MW_LBL_Text_Char_Space.SourceText = "MW_UD_Text_Char_Space"
        Me.MW_LBL_Text_Char_Space.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Char_Space.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Char_Space.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Text_Char_Space.Name = "MW_UD_Text_Char_Space"
        Me.MW_UD_Text_Char_Space.LayoutKey = "X=2;Y=4"
        Me.MW_UD_Text_Char_Space.SourceText = "MW_UD_Text_Char_Space"
        Me.MW_UD_Text_Char_Space.Unit = Unit2.Length
        Me.MW_UD_Text_Char_Space.Min = -1000000R
        Me.MW_UD_Text_Char_Space.Max = 1000000R
        Me.MW_UD_Text_Char_Space.DefaultValue = 0R
        Me.MW_UD_Text_Char_Space.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Char_Space.Size = New System.Drawing.Size(80, 20)
        Me.MW_LBL_Text_Word_Space.Name = "MW_LBL_Text_Word_Space"
        Me.MW_LBL_Text_Word_Space.LayoutKey = "X=1;Y=5"
        Me.MW_LBL_Text_Word_Space.SourceText = "MW_UD_Text_Word_Space"
        Me.MW_LBL_Text_Word_Space.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Word_Space.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Word_Space.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Text_Word_Space.Name = "MW_UD_Text_Word_Space"
        Me.MW_UD_Text_Word_Space.LayoutKey = "X=2;Y=5"
        Me.MW_UD_Text_Word_Space.SourceText = "MW_UD_Text_Word_Space"
        Me.MW_UD_Text_Word_Space.Unit = Unit2.Length
        Me.MW_UD_Text_Word_Space.Min = -1000000R
        Me.MW_UD_Text_Word_Space.Max = 1000000R
        Me.MW_UD_Text_Word_Space.DefaultValue = 0R
        Me.MW_UD_Text_Word_Space.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Word_Space.Size = New System.Drawing.Size(80, 20)
        Me.MW_LBL_Text_Base_Space.Name = "MW_LBL_Text_Base_Space"
        Me.MW_LBL_Text_Base_Space.LayoutKey = "X=1;Y=8"
        Me.MW_LBL_Text_Base_Space.SourceText = "MW_UD_Text_Base_Space"
        Me.MW_LBL_Text_Base_Space.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Base_Space.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Base_Space.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Text_Base_Space.Name = "MW_UD_Text_Base_Space"
        Me.MW_UD_Text_Base_Space.LayoutKey = "X=2;Y=8"
        Me.MW_UD_Text_Base_Space.SourceText = "MW_UD_Text_Base_Space"
        Me.MW_UD_Text_Base_Space.Unit = Unit2.Length
        Me.MW_UD_Text_Base_Space.Min = -1000000R
        Me.MW_UD_Text_Base_Space.Max = 1000000R
        Me.MW_UD_Text_Base_Space.DefaultValue = 0R
        Me.MW_UD_Text_Base_Space.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Base_Space.Size = New System.Drawing.Size(80, 20)
        Me.MW_LBL_Text_Start_Space.Name = "MW_LBL_Text_Start_Space"
        Me.MW_LBL_Text_Start_Space.LayoutKey = "X=1;Y=9"
        Me.MW_LBL_Text_Start_Space.SourceText = "MW_UD_Text_Start_Space"
        Me.MW_LBL_Text_Start_Space.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Start_Space.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Start_Space.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Text_Start_Space.Name = "MW_UD_Text_Start_Space"
        Me.MW_UD_Text_Start_Space.LayoutKey = "X=2;Y=9"
        Me.MW_UD_Text_Start_Space.SourceText = "MW_UD_Text_Start_Space"
        Me.MW_UD_Text_Start_Space.Unit = Unit2.Length
        Me.MW_UD_Text_Start_Space.Min = -1000000R
        Me.MW_UD_Text_Start_Space.Max = 1000000R
        Me.MW_UD_Text_Start_Space.DefaultValue = 0R
        Me.MW_UD_Text_Start_Space.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Start_Space.Size = New System.Drawing.Size(80, 20)
        Me.MW_MNU_Add.Name = "MW_MNU_Add"
        Me.MW_MNU_Add.SourceText = "MW_MNU_Add"
        Me.MW_LBL_Text_Char_Width.Name = "MW_LBL_Text_Char_Width"
        Me.MW_LBL_Text_Char_Width.LayoutKey = "X=1;Y=7"
        Me.MW_LBL_Text_Char_Width.SourceText = "MW_UD_Text_Char_Width"
        Me.MW_LBL_Text_Char_Width.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MW_LBL_Text_Char_Width.NominalSize = New System.Drawing.Size(120, 20)
        Me.MW_LBL_Text_Char_Width.Size = New System.Drawing.Size(120, 20)
        Me.MW_UD_Text_Char_Width.Name = "MW_UD_Text_Char_Width"
        Me.MW_UD_Text_Char_Width.LayoutKey = "X=2;Y=7"
        Me.MW_UD_Text_Char_Width.SourceText = "MW_UD_Text_Char_Width"
        Me.MW_UD_Text_Char_Width.Unit = Unit2.Prozent
        Me.MW_UD_Text_Char_Width.Min = 1R
        Me.MW_UD_Text_Char_Width.Max = 1000000R
        Me.MW_UD_Text_Char_Width.DefaultValue = 100R
        Me.MW_UD_Text_Char_Width.NominalSize = New System.Drawing.Size(80, 20)
        Me.MW_UD_Text_Char_Width.Size = New System.Drawing.Size(80, 20)
        Me.MW_MNU_Last_Files.Name = "MW_MNU_Last_Files"
        Me.MW_MNU_Last_Files.SourceText = "MW_MNU_Last_Files"
        Me.MW_MNU_Setup_Save.Name = "MW_MNU_Setup_Save"
        Me.MW_MNU_Setup_Save.SourceText = "MW_MNU_Setup_Save"
        Me.MW_MNU_Setup_Restore.Name = "MW_MNU_Setup_Restore"
        Me.MW_MNU_Setup_Restore.SourceText = "MW_MNU_Setup_Restore"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.MW_MNU_Auto_RO.Name = "MW_MNU_Auto_RO"
        Me.MW_MNU_Auto_RO.SourceText = "MW_MNU_Auto_RO"
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.MW_MNU_Help.Name = "MW_MNU_Help"
        Me.MW_MNU_Help.SourceText = "MW_MNU_Help"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.MW_MNU_Translate.Name = "MW_MNU_Translate"
        Me.MW_MNU_Translate.SourceText = "MW_MNU_Translate"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.MW_MNU_OBJ_2_DRW.Name = "MW_MNU_OBJ_2_DRW"
        Me.MW_MNU_OBJ_2_DRW.SourceText = "MW_MNU_OBJ_2_DRW"
        Me.MW_BTN_SM_OBJ.Name = "MW_BTN_SM_OBJ"
        Me.MW_BTN_SM_OBJ.LayoutKey = "GRP=LO"
        Me.MW_BTN_SM_OBJ.ConfigText = "OBJ"
        Me.MW_BTN_SM_OBJ.SourceText = "MW_BTN_SM_OBJ"
        Me.MW_BTN_SM_OBJ.PicSpec = "SM_OBJ"
        Me.MW_BTN_SM_OBJ.Align = Calleza.Alignment.BC
        Me.MW_BTN_SM_OBJ.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_OBJ.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_DRW.Name = "MW_BTN_SM_DRW"
        Me.MW_BTN_SM_DRW.LayoutKey = "GRP=LO"
        Me.MW_BTN_SM_DRW.ConfigText = "DRW"
        Me.MW_BTN_SM_DRW.SourceText = "MW_BTN_SM_DRW"
        Me.MW_BTN_SM_DRW.PicSpec = "SM_DRW"
        Me.MW_BTN_SM_DRW.Align = Calleza.Alignment.BC
        Me.MW_BTN_SM_DRW.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_DRW.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_LAYER.Name = "MW_BTN_SM_LAYER"
        Me.MW_BTN_SM_LAYER.LayoutKey = "GRP=LO"
        Me.MW_BTN_SM_LAYER.ConfigText = "LAYER"
        Me.MW_BTN_SM_LAYER.SourceText = "MW_BTN_SM_LAYER"
        Me.MW_BTN_SM_LAYER.PicSpec = "SM_LAYER"
        Me.MW_BTN_SM_LAYER.Align = Calleza.Alignment.BC
        Me.MW_BTN_SM_LAYER.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_LAYER.Size = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_FILE.Name = "MW_BTN_SM_FILE"
        Me.MW_BTN_SM_FILE.LayoutKey = "GRP=LO"
        Me.MW_BTN_SM_FILE.ConfigText = "FILE"
        Me.MW_BTN_SM_FILE.SourceText = "MW_BTN_SM_FILE"
        Me.MW_BTN_SM_FILE.PicSpec = "SM_FILE"
        Me.MW_BTN_SM_FILE.Align = Calleza.Alignment.BC
        Me.MW_BTN_SM_FILE.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_SM_FILE.Size = New System.Drawing.Size(70, 55)
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.MW_MNU_Anfasen.Name = "MW_MNU_Anfasen"
        Me.MW_MNU_Anfasen.SourceText = "MW_MNU_Anfasen"
        Me.MW_MNU_Dowel.Name = "MW_MNU_Dowel"
        Me.MW_MNU_Dowel.SourceText = "MW_MNU_Dowel"
        Me.MW_MNU_Gehrung.Name = "MW_MNU_Gehrung"
        Me.MW_MNU_Gehrung.SourceText = "MW_MNU_Gehrung"
        Me.MW_MNU_Auto_Separator1.Name = "MW_MNU_Auto_Separator1"
        Me.MW_MNU_Template_Open.Name = "MW_MNU_Template_Open"
        Me.MW_MNU_Template_Open.SourceText = "MW_MNU_Template_Open"
        Me.MW_MNU_Template_Save.Name = "MW_MNU_Template_Save"
        Me.MW_MNU_Template_Save.SourceText = "MW_MNU_Template_Save"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.MW_MNU_Setup_Preset.Name = "MW_MNU_Setup_Preset"
        Me.MW_MNU_Setup_Preset.SourceText = "MW_MNU_Setup_Preset"
        Me.MW_MNU_Inlay.Name = "MW_MNU_Inlay"
        Me.MW_MNU_Inlay.SourceText = "MW_MNU_Inlay"
        Me.MW_MNU_Hotkeys.Name = "MW_MNU_Hotkeys"
        Me.MW_MNU_Hotkeys.SourceText = "MW_MNU_Hotkeys"
        Me.MW_Edit_btn_Redo.Name = "MW_Edit_btn_Redo"
        Me.MW_Edit_btn_Redo.LayoutKey = "X=7;Y=1"
        Me.MW_Edit_btn_Redo.ConfigText = "Redo"
        Me.MW_Edit_btn_Redo.SourceText = "MW_Edit_btn_Redo"
        Me.MW_Edit_btn_Redo.PicSpec = "Redo"
        Me.MW_Edit_btn_Redo.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Redo.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Redo.Size = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Undo.Name = "MW_Edit_btn_Undo"
        Me.MW_Edit_btn_Undo.LayoutKey = "X=6;Y=1"
        Me.MW_Edit_btn_Undo.ConfigText = "Undo"
        Me.MW_Edit_btn_Undo.SourceText = "MW_Edit_btn_Undo"
        Me.MW_Edit_btn_Undo.PicSpec = "Undo"
        Me.MW_Edit_btn_Undo.Align = Calleza.Alignment.BC
        Me.MW_Edit_btn_Undo.NominalSize = New System.Drawing.Size(40, 40)
        Me.MW_Edit_btn_Undo.Size = New System.Drawing.Size(40, 40)
        Me.ToleranzanpassungToolStripMenuItem.Name = "ToleranzanpassungToolStripMenuItem"
        Me.MW_BTN_AM_Marker.Name = "MW_BTN_AM_Marker"
        Me.MW_BTN_AM_Marker.LayoutKey = "GRP=LO"
        Me.MW_BTN_AM_Marker.ConfigText = "Marker"
        Me.MW_BTN_AM_Marker.SourceText = "MW_BTN_AM_Marker"
        Me.MW_BTN_AM_Marker.PicSpec = "AM_Marker"
        Me.MW_BTN_AM_Marker.Align = Calleza.Alignment.BC
        Me.MW_BTN_AM_Marker.NominalSize = New System.Drawing.Size(70, 55)
        Me.MW_BTN_AM_Marker.Size = New System.Drawing.Size(70, 55)
        '
        'MainWindow
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1200, 800)
        Me.MainMenuStrip = Me.MW_Menu
        Me.Name = "MainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_Menu, Me.MW_LST_Tools, Me.MW_LBL_Parametersatz, Me.MW_LST_Parametersatz, Me.MW_PNL_Objekteigenschaften, Me.OperationButtonsPanel})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_PNL_Move, Me.MW_PNL_Scale, Me.MW_PNL_Tile, Me.MW_PNL_Stamp, Me.NpPanel, Me.LuPanel})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Lu1Panel, Me.MW_PNL_Text_Btns, Me.MW_PNL_Text, Me.MW_PNL_SIM, Me.MW_BTN_AM_Grp_T_Selektieren, Me.MW_BTN_AM_Part})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_AM_Hole, Me.MW_BTN_AM_Engraving, Me.MW_BTN_AM_Carve, Me.MW_BTN_AM_Grp_Drill, Me.MW_BTN_AM_Text, Me.MW_BTN_AM_Zero})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_Preview, Me.MW_BTN_AM_T_Selektieren, Me.MW_BTN_AM_T_Move, Me.MW_BTN_AM_T_Flip, Me.MW_BTN_AM_T_Scale, Me.MW_BTN_AM_T_Tile})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_AM_T_Stamp, Me.MW_BTN_AM_T_Ref, Me.MW_BTN_AM_Drill, Me.MW_BTN_AM_Circular_Pocket, Me.MW_BTN_AM_Thread, Me.MW_BTN_AM_Marker})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_AM_Thread_IR, Me.MW_BTN_AM_Thread_OR, Me.MW_BTN_AM_Thread_IL, Me.MW_BTN_AM_Thread_OL, Me.MW_BTN_GM_Direct, Me.MW_BTN_GM_Left})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_GM_Right, Me.MW_BTN_SM_OBJ, Me.MW_BTN_SM_DRW, Me.MW_BTN_SM_LAYER, Me.MW_BTN_SM_FILE, Me.MW_BTN_OM_Auto})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_OM_Manual, Me.MW_BTN_Complete, Me.MW_BTN_PS_Auto, Me.MW_BTN_PS_Intersection, Me.MW_BTN_PS_Center, Me.MW_BTN_T_Tile_XY})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.MW_BTN_T_Tile_R, Me.MW_BTN_AM_STL_Select, Me.MW_BTN_AM_STL_Deselect, Me.MW_BTN_STL_OK, Me.MW_Anzeige})
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
