Namespace Calleza
Partial Class CncSettingsDialog
    Inherits DialogForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CncSettingsDialog))
        Me.t_Update = New System.Windows.Forms.Timer()
        Me.CS_LBL_I_Status = New InfoLabel()
        Me.CS_LBL_I_Invertieren = New InfoLabel()
        Me.CS_LBL_I_Funktion = New InfoLabel()
        Me.CS_LBL_I_Name = New InfoLabel()
        Me.CS_LBL_PWM_Max = New InfoLabel()
        Me.CS_LBL_PWM_Min = New InfoLabel()
        Me.CS_LBL_PWM_Prescaler = New InfoLabel()
        Me.CS_LBL_Spindle_Delay = New InfoLabel()
        Me.CS_LBL_Spindle_Max = New InfoLabel()
        Me.CS_LBL_Spindle_Min = New InfoLabel()
        Me.CS_LBL_Spindle_Preset = New InfoLabel()
        Me.CS_CHK_Spindle_F = New ImageCheckBox()
        Me.CS_CHK_Spindle_On_Off = New ImageCheckBox()
        Me.CS_LST_Spindle_Preset = New DropDown()
        Me.CS_UD_PWM_Min = New SteppedNumberBox()
        Me.CS_UD_PWM_Max = New SteppedNumberBox()
        Me.CS_LST_PWM_Prescaler = New DropDown()
        Me.CS_CHK_Spindle_Invert = New ImageCheckBox()
        Me.CS_UD_Spindle_Min = New SteppedNumberBox()
        Me.CS_UD_Spindle_Max = New SteppedNumberBox()
        Me.CS_UD_Spindle_Delay = New SteppedNumberBox()
        Me.CS_CT_Info = New ConsoleTextBox()
        Me.CS_TAB = New Global.TabControl()
        Me.CS_PNL_Spindle = New PanelControl()
        Me.CS_LBL_RPM_CAL = New InfoLabel()
        Me.CS_UD_RPM_CAL = New SteppedNumberBox()
        Me.CS_PNL_Inputs = New PanelControl()
        Me.CS_LBL_I_Nr = New InfoLabel()
        Me.CS_PNL_Outputs_A = New PanelControl()
        Me.CS_PNL_Outputs_I = New PanelControl()
        Me.CS_CHK_O_CNC_Lock = New ImageCheckBox()
        Me.CS_CHK_O_Autostop_End = New ImageCheckBox()
        Me.CS_CHK_O_Autostop_Pause = New ImageCheckBox()
        Me.CS_UD_O_Spindle_Lock = New SteppedNumberBox()
        Me.CS_EDT_O_Description = New EditField()
        Me.CS_CHK_O_Autostart_CNC = New ImageCheckBox()
        Me.CS_EDT_O_Hotkey = New EditField()
        Me.CS_EDT_O_Text = New EditField()
        Me.CS_CHK_O_Autostart_Calleza = New ImageCheckBox()
        Me.CS_BTN_O_Picture = New ImageButton()
        Me.CS_EDT_O_Name = New EditField()
        Me.CS_LBL_O_Spindle_Lock = New InfoLabel()
        Me.CS_LBL_O_Hotkey = New InfoLabel()
        Me.CS_LBL_O_Description = New InfoLabel()
        Me.CS_LBL_O_Text = New InfoLabel()
        Me.CS_LBL_O_Picture = New InfoLabel()
        Me.CS_LBL_O_Name = New InfoLabel()
        Me.CS_TAB_Outputs = New Global.TabControl()
        Me.CS_LBL_OK = New InfoLabel()
        Me.CS_LED_OK = New LampControl()
        Me.CS_LBL_EB = New InfoLabel()
        Me.CS_LBL_EA = New InfoLabel()
        Me.CS_LED_EB = New LampControl()
        Me.CS_LED_EA = New LampControl()
        Me.CS_SLD_Joy_Z = New _Slider()
        Me.CS_SLD_Joy_Y = New _Slider()
        Me.CS_SLD_Joy_X = New _Slider()
        Me.CS_LED_S = New LampControl()
        Me.CS_SLD_Poti_S = New _Slider()
        Me.CS_LED_F = New LampControl()
        Me.CS_SLD_Poti_F = New _Slider()
        Me.CS_BTN_Joy_Calib = New ImageButton()
        Me.CS_LST_ENC_Multiplier = New DropDown()
        Me.CS_LBL_ENC_Multiplier = New InfoLabel()
        Me.CS_LBL_ENC_Dir_Change = New InfoLabel()
        Me.CS_CHK_ENC_Dir_Z = New ImageCheckBox()
        Me.CS_CHK_ENC_Dir_X = New ImageCheckBox()
        Me.CS_CHK_ENC_Dir_Y = New ImageCheckBox()
        Me.CS_CHK_Poti_F = New ImageCheckBox()
        Me.CS_CHK_Poti_S = New ImageCheckBox()
        Me.CS_BTN_Poti_Calib = New ImageButton()
        Me.CS_CHK_ENC = New ImageCheckBox()
        Me.CS_LBL_Joy_Exp = New InfoLabel()
        Me.CS_UD_Joy_Exp = New SteppedNumberBox()
        Me.CS_LST_Joy_Mode = New DropDown()
        Me.CS_LBL_Joy_Mode = New InfoLabel()
        Me.CS_LBL_Joy_Sens = New InfoLabel()
        Me.CS_CHK_Joy = New ImageCheckBox()
        Me.CS_UD_Joy_Sens = New SteppedNumberBox()
        Me.CS_LBL_Joy_Dir_Change = New InfoLabel()
        Me.CS_CHK_Joy_Dir_Z = New ImageCheckBox()
        Me.CS_CHK_Joy_Dir_X = New ImageCheckBox()
        Me.CS_CHK_Joy_Dir_Y = New ImageCheckBox()
        Me.CS_LBL_GP_Sens = New InfoLabel()
        Me.CS_LBL_GP_Exp = New InfoLabel()
        Me.CS_LBL_GP_F2 = New InfoLabel()
        Me.CS_LBL_GP_F1 = New InfoLabel()
        Me.CS_UD_GP_Exp = New SteppedNumberBox()
        Me.CS_UD_GP_Sens = New SteppedNumberBox()
        Me.CS_CHK_GP_Singleaxis = New ImageCheckBox()
        Me.CS_UD_GP_F2 = New SteppedNumberBox()
        Me.CS_UD_GP_F1 = New SteppedNumberBox()
        Me.CS_CHK_GP_ENA = New ImageCheckBox()
        Me.CS_LBL_Begrenzung_Z = New InfoLabel()
        Me.CS_LBL_Begrenzung_Y = New InfoLabel()
        Me.CS_LBL_Begrenzung_X = New InfoLabel()
        Me.CS_LBL_Ref_Back_Off = New InfoLabel()
        Me.CS_LBL_Ref_F2 = New InfoLabel()
        Me.CS_LBL_Ref_F1 = New InfoLabel()
        Me.CS_LBL_Ref_Z = New InfoLabel()
        Me.CS_LBL_Ref_Y = New InfoLabel()
        Me.CS_LBL_Ref_X = New InfoLabel()
        Me.CS_UD_Ref_Back_Off = New SteppedNumberBox()
        Me.CS_CHK_Ref_Switch_Precise = New ImageCheckBox()
        Me.CS_BTN_Parkpos = New ImageButton()
        Me.CS_CHK_Park_Unterbrechung = New ImageCheckBox()
        Me.CS_CHK_Park_Ende = New ImageCheckBox()
        Me.CS_CHK_Park_Start = New ImageCheckBox()
        Me.CS_CHK_Ref_Auto = New ImageCheckBox()
        Me.CS_CHK_Park_Home = New ImageCheckBox()
        Me.CS_LST_Ref_Z = New DropDown()
        Me.CS_LST_Ref_Y = New DropDown()
        Me.CS_LST_Ref_X = New DropDown()
        Me.CS_CHK_Limits_ENA = New ImageCheckBox()
        Me.CS_UD_Ref_F2 = New SteppedNumberBox()
        Me.CS_UD_Ref_F1 = New SteppedNumberBox()
        Me.CS_UD_Begrenzung_Z = New SteppedNumberBox()
        Me.CS_UD_Begrenzung_Y = New SteppedNumberBox()
        Me.CS_UD_Begrenzung_X = New SteppedNumberBox()
        Me.CS_PNL_Controls = New PanelControl()
        Me.CS_PNL_Gamepad = New PanelControl()
        Me.CS_LBL_GP_Leer = New InfoLabel()
        Me.CS_UD_GP_Leer = New SteppedNumberBox()
        Me.CS_CT_Gamepad = New ConsoleTextBox()
        Me.CS_PNL_Softlimits = New PanelControl()
        Me.CS_LBL_Ref_LR_Diff = New InfoLabel()
        Me.CS_UD_Ref_LR_Diff = New SteppedNumberBox()
        Me.CS_PNL_Makros_A = New PanelControl()
        Me.CS_PNL_Makros_I = New PanelControl()
        Me.CS_EDT_M_Repeat = New EditField()
        Me.CS_EDT_M_Release = New EditField()
        Me.CS_EDT_M_Macro = New EditField()
        Me.CS_EDT_M_Description = New EditField()
        Me.CS_EDT_M_Hotkey = New EditField()
        Me.CS_EDT_M_Text = New EditField()
        Me.CS_BTN_M_Picture = New ImageButton()
        Me.CS_EDT_M_Name = New EditField()
        Me.CS_LBL_M_Repeat = New InfoLabel()
        Me.CS_LBL_M_Release = New InfoLabel()
        Me.CS_LBL_M_Macro = New InfoLabel()
        Me.CS_LBL_M_Hotkey = New InfoLabel()
        Me.CS_LBL_M_Description = New InfoLabel()
        Me.CS_LBL_M_Text = New InfoLabel()
        Me.CS_LBL_M_Picture = New InfoLabel()
        Me.CS_LBL_M_Name = New InfoLabel()
        Me.CS_TAB_Makros = New Global.TabControl()
        Me.CS_PNL_TC = New PanelControl()
        Me.CS_CHK_ATC_T1_Probe = New ImageCheckBox()
        Me.CS_UD_ATC_Air_Pressure_Min = New SteppedNumberBox()
        Me.CS_LBL_ATC_Air_Pressure_Min = New InfoLabel()
        Me.CS_LBL_ATC_Air_Pressure_In = New InfoLabel()
        Me.CS_LST_ATC_Air_Pressure_In = New DropDown()
        Me.CS_UD_ATC_Out_Tool_Release_Delay = New SteppedNumberBox()
        Me.CS_LBL_ATC_Out_Tool_Release_Delay = New InfoLabel()
        Me.CS_LBL_ATC_Out_Cleaning = New InfoLabel()
        Me.CS_LST_ATC_Out_Cleaning = New DropDown()
        Me.CS_LBL_ATC_Out_Tool_Release = New InfoLabel()
        Me.CS_LST_ATC_Out_Tool_Release = New DropDown()
        Me.CS_LBL_ATC_Mag_Cover_Out = New InfoLabel()
        Me.CS_LST_ATC_Mag_Cover_Out = New DropDown()
        Me.CS_UD_ATC_XY_In_Out = New SteppedNumberBox()
        Me.CS_LBL_ATC_XY_In_Out = New InfoLabel()
        Me.CS_UD_ATC_Z_Clear = New SteppedNumberBox()
        Me.CS_LBL_ATC_Z_Clear = New InfoLabel()
        Me.CS_UD_ATC_Z_Lift = New SteppedNumberBox()
        Me.CS_LBL_ATC_Z_Lift = New InfoLabel()
        Me.CS_UD_ATC_Z_Approach = New SteppedNumberBox()
        Me.CS_LBL_ATC_Z_Approach = New InfoLabel()
        Me.CS_LBL_ATC_Location = New InfoLabel()
        Me.CS_LST_ATC_Location = New DropDown()
        Me.CS_UD_ATC_Socket_Spacing = New SteppedNumberBox()
        Me.CS_LBL_ATC_Socket_Spacing = New InfoLabel()
        Me.CS_BTN_ATC_Pos = New ImageButton()
        Me.CS_CHK_ATC_EN = New ImageCheckBox()
        Me.CS_UD_ATC_Sockets = New SteppedNumberBox()
        Me.CS_LBL_ATC_Sockets = New InfoLabel()
        Me.CS_CHK_TC_Pos_EN = New ImageCheckBox()
        Me.CS_BTN_TC_Pos = New ImageButton()
        Me.CS_PNL_TLS = New PanelControl()
        Me.CS_LBL_TLS_Active = New InfoLabel()
        Me.CS_LST_TLS_Active = New DropDown()
        Me.CS_LBL_TLS_Remeasure_Tolerance = New InfoLabel()
        Me.CS_UD_TLS_Remeasure_Tolerance = New SteppedNumberBox()
        Me.CS_LBL_TLS_Remeasure_Height = New InfoLabel()
        Me.CS_UD_TLS_Remeasure_Height = New SteppedNumberBox()
        Me.CS_LBL_TLS_Remeasure_Freqency = New InfoLabel()
        Me.CS_LST_TLS_Remeasure_Freqency = New DropDown()
        Me.CS_UD_TLS_Z_Approach = New SteppedNumberBox()
        Me.CS_LBL_TLS_Z_Approach = New InfoLabel()
        Me.CS_LBL_TLS_Mode = New InfoLabel()
        Me.CS_LST_TLS_Mode = New DropDown()
        Me.CS_LBL_TLS_Out_Blow = New InfoLabel()
        Me.CS_LST_TLS_Out_Blow = New DropDown()
        Me.CS_LBL_TLS_Out_Cover = New InfoLabel()
        Me.CS_LST_TLS_Out_Cover = New DropDown()
        Me.CS_LBL_TLS_Height = New InfoLabel()
        Me.CS_LBL_TLS_F = New InfoLabel()
        Me.CS_LBL_TLS_Back_Off = New InfoLabel()
        Me.CS_UD_TLS_F = New SteppedNumberBox()
        Me.CS_UD_TLS_Back_Off = New SteppedNumberBox()
        Me.CS_BTN_TLS_Pos = New ImageButton()
        Me.CS_UD_TLS_Height = New SteppedNumberBox()
        Me.CS_PNL_Misc = New PanelControl()
        Me.CS_CHK_Sound = New ImageCheckBox()
        Me.CS_CHK_Tooltips = New ImageCheckBox()
        Me.GE_LST_Scale = New InfoLabel()
        Me.CS_UD_Scale = New SteppedNumberBox()
        Me.CS_CHK_Stop_BTN = New ImageCheckBox()
        Me.CS_LBL_Visible_BTNs = New InfoLabel()
        Me.CS_LBL_Surface_F = New InfoLabel()
        Me.CS_UD_Back_Off_Dist = New SteppedNumberBox()
        Me.CS_LBL_Back_Off_Dist = New InfoLabel()
        Me.CS_UD_Surface_F = New SteppedNumberBox()
        Me.CS_CHK_TLS_BTN = New ImageCheckBox()
        Me.CS_CHK_Surfacescan_BTN = New ImageCheckBox()
        Me.CS_CHK_Home_BTN = New ImageCheckBox()
        Me.CS_CHK_Dragknife_BTN = New ImageCheckBox()
        Me.CS_PNL_GE = New PanelControl()
        Me.CS_BTN_HW_Prog = New ImageButton()
        Me.CS_LBL_Preset = New InfoLabel()
        Me.CS_LST_Preset = New DropDown()
        Me.CS_BTN_Prog = New ImageButton()
        Me.CS_LBL_Controller = New InfoLabel()
        Me.CS_UD_Min_F = New SteppedNumberBox()
        Me.CS_UD_Max_Feed_Z = New SteppedNumberBox()
        Me.CS_LBL_Ports = New InfoLabel()
        Me.CS_UD_Max_Feed_Y = New SteppedNumberBox()
        Me.CS_LBL_Pulse_Pause = New InfoLabel()
        Me.CS_UD_Max_Feed_X = New SteppedNumberBox()
        Me.CS_LBL_Pulse_Length = New InfoLabel()
        Me.CS_UD_Acc_Dist = New SteppedNumberBox()
        Me.CS_LBL_Min_F = New InfoLabel()
        Me.CS_LBL_Acc_Dist = New InfoLabel()
        Me.CS_UD_Distance_Rev_X = New SteppedNumberBox()
        Me.CT_Status = New ConsoleTextBox()
        Me.CS_UD_Steps_Rev_X = New SteppedNumberBox()
        Me.CS_CHK_Pulse_Invert = New ImageCheckBox()
        Me.CS_BTN_Save = New ImageButton()
        Me.CS_BTN_Open = New ImageButton()
        Me.CS_LST_Ports = New DropDown()
        Me.CS_UD_Pulse_Pause = New SteppedNumberBox()
        Me.CS_LST_Controller = New DropDown()
        Me.CS_UD_Current_Z = New SteppedNumberBox()
        Me.CS_UD_Current_Y = New SteppedNumberBox()
        Me.CS_UD_Current_X = New SteppedNumberBox()
        Me.CS_UD_Steps_Rev_Y = New SteppedNumberBox()
        Me.CS_LBL_Current = New InfoLabel()
        Me.CS_UD_Distance_Rev_Z = New SteppedNumberBox()
        Me.CS_UD_Pulse_Length = New SteppedNumberBox()
        Me.CS_UD_Distance_Rev_Y = New SteppedNumberBox()
        Me.CS_CHK_ENA_Invert = New ImageCheckBox()
        Me.CS_LBL_X_Axis = New InfoLabel()
        Me.CS_BTN_Restore = New ImageButton()
        Me.CS_LBL_Y_Axis = New InfoLabel()
        Me.CS_LBL_Invert = New InfoLabel()
        Me.CS_UD_Steps_Rev_Z = New SteppedNumberBox()
        Me.CS_LBL_Inertia = New InfoLabel()
        Me.CS_UD_Inertia_Z = New SteppedNumberBox()
        Me.CS_LBL_Max_Feed = New InfoLabel()
        Me.CS_CHK_Invert_X = New ImageCheckBox()
        Me.CS_LBL_Distance_Rev = New InfoLabel()
        Me.CS_UD_Inertia_Y = New SteppedNumberBox()
        Me.CS_LBL_Steps_Rev = New InfoLabel()
        Me.CS_CHK_Invert_Y = New ImageCheckBox()
        Me.CS_LBL_Z_Axis = New InfoLabel()
        Me.CS_UD_Inertia_X = New SteppedNumberBox()
        Me.CS_CHK_Invert_Z = New ImageCheckBox()
        Me.CS_pnl_LPT = New PanelControl()
        Me.CS_LBL_Pin_17 = New InfoLabel()
        Me.CS_LBL_Pin_16 = New InfoLabel()
        Me.CS_LBL_Pin_14 = New InfoLabel()
        Me.CS_LBL_Pin_9 = New InfoLabel()
        Me.CS_LBL_Pin_8 = New InfoLabel()
        Me.CS_LBL_Pin_7 = New InfoLabel()
        Me.CS_LBL_Pin_6 = New InfoLabel()
        Me.CS_LBL_Pin_5 = New InfoLabel()
        Me.CS_LBL_Pin_4 = New InfoLabel()
        Me.CS_LBL_Pin_3 = New InfoLabel()
        Me.CS_LBL_Pin_2 = New InfoLabel()
        Me.CS_LBL_Pin_1 = New InfoLabel()
        Me.CS_LST_Pin_17 = New DropDown()
        Me.CS_LST_Pin_16 = New DropDown()
        Me.CS_LST_Pin_14 = New DropDown()
        Me.CS_LST_Pin_9 = New DropDown()
        Me.CS_LST_Pin_8 = New DropDown()
        Me.CS_LST_Pin_7 = New DropDown()
        Me.CS_LST_Pin_6 = New DropDown()
        Me.CS_LST_Pin_5 = New DropDown()
        Me.CS_LST_Pin_4 = New DropDown()
        Me.CS_LST_Pin_3 = New DropDown()
        Me.CS_LST_Pin_2 = New DropDown()
        Me.CS_LST_Pin_1 = New DropDown()
        Me.CS_PNL_Tastblock = New PanelControl()
        Me.CS_LBL_TP_Back_Off = New InfoLabel()
        Me.CS_UD_TP_Back_Off = New SteppedNumberBox()
        Me.CS_LBL_TP_Touch_Dist = New InfoLabel()
        Me.CS_LBL_TP_F = New InfoLabel()
        Me.CS_LBL_TP_Margin_X = New InfoLabel()
        Me.CS_UD_TP_F = New SteppedNumberBox()
        Me.CS_LBL_TP_Margin_Y = New InfoLabel()
        Me.CS_UD_TP_Margin_X = New SteppedNumberBox()
        Me.CS_LBL_TP_Margin_Z = New InfoLabel()
        Me.CS_UD_TP_Margin_Y = New SteppedNumberBox()
        Me.CS_LBL_TP_Angle_Dist = New InfoLabel()
        Me.CS_UD_TP_Margin_Z = New SteppedNumberBox()
        Me.CS_UD_TP_Touch_Dist = New SteppedNumberBox()
        Me.CS_UD_TP_Angle_Dist = New SteppedNumberBox()
        Me.CS_PNL_Keys = New PanelControl()
        Me.CS_BTN_KEY_STD_NEW = New ImageButton()
        Me.CS_BTN_KEY_STD_OLD = New ImageButton()
        Me.CS_CHK_MW_Speed_LVL_Lock = New ImageCheckBox()
        Me.CS_CHK_MW_DIR = New ImageCheckBox()
        Me.CS_LBL_Key_CNC_Start = New InfoLabel()
        Me.CS_EDT_Key_CNC_Start = New EditField()
        Me.CS_LBL_Key_Spindle_Start = New InfoLabel()
        Me.CS_EDT_Key_Spindle_Start = New EditField()
        Me.CS_LBL_Key_WLS = New InfoLabel()
        Me.CS_EDT_Key_WLS = New EditField()
        Me.CS_LBL_Key_OK = New InfoLabel()
        Me.CS_EDT_Key_OK = New EditField()
        Me.CS_EDT_Key_S_1 = New EditField()
        Me.CS_LBL_Mausrad = New InfoLabel()
        Me.CS_UD_MW_2 = New SteppedNumberBox()
        Me.CS_UD_MW_3 = New SteppedNumberBox()
        Me.CS_UD_MW_5 = New SteppedNumberBox()
        Me.CS_UD_MW_1 = New SteppedNumberBox()
        Me.CS_UD_MW_4 = New SteppedNumberBox()
        Me.CS_LBL_Key_OVR = New InfoLabel()
        Me.CS_EDT_Key_OVR = New EditField()
        Me.CS_pic_Key_D_NW = New PictureControl()
        Me.CS_CHK_Mouse_ENA = New ImageCheckBox()
        Me.CS_pic_Key_D_SW = New PictureControl()
        Me.CS_CHK_Touch_ENA = New ImageCheckBox()
        Me.CS_EDT_Key_D_S = New EditField()
        Me.CS_pic_Key_D_S = New PictureControl()
        Me.CS_EDT_Key_D_N = New EditField()
        Me.CS_pic_Key_D_W = New PictureControl()
        Me.CS_EDT_Key_D_SE = New EditField()
        Me.CS_pic_Key_D_UP = New PictureControl()
        Me.CS_EDT_Key_D_W = New EditField()
        Me.CS_pic_Key_D_DN = New PictureControl()
        Me.CS_EDT_Key_D_E = New EditField()
        Me.CS_pic_Key_D_E = New PictureControl()
        Me.CS_EDT_Key_D_UP = New EditField()
        Me.CS_pic_Key_D_SE = New PictureControl()
        Me.CS_EDT_Key_D_NW = New EditField()
        Me.CS_pic_Key_D_NE = New PictureControl()
        Me.CS_EDT_Key_D_DN = New EditField()
        Me.CS_pic_Key_D_N = New PictureControl()
        Me.CS_EDT_Key_D_NE = New EditField()
        Me.CS_LBL_Key_KB_EN = New InfoLabel()
        Me.CS_EDT_Key_D_SW = New EditField()
        Me.CS_LBL_Key_S_DN = New InfoLabel()
        Me.CS_EDT_Key_KB_EN = New EditField()
        Me.CS_LBL_Key_S_UP = New InfoLabel()
        Me.CS_EDT_Key_F_UP = New EditField()
        Me.CS_LBL_Key_F_DN = New InfoLabel()
        Me.CS_EDT_Key_F_DN = New EditField()
        Me.CS_LBL_Key_F_UP = New InfoLabel()
        Me.CS_EDT_Key_S_UP = New EditField()
        Me.CS_LBL_Key_D_NW = New InfoLabel()
        Me.CS_EDT_Key_S_DN = New EditField()
        Me.CS_LBL_Key_D_W = New InfoLabel()
        Me.CS_LBL_Key_SS = New InfoLabel()
        Me.CS_LBL_Key_D_SW = New InfoLabel()
        Me.CS_LBL_Key = New InfoLabel()
        Me.CS_LBL_Key_D_S = New InfoLabel()
        Me.CS_LBL_Feed = New InfoLabel()
        Me.CS_LBL_Key_D_DN = New InfoLabel()
        Me.CS_LBL_Key_S_1 = New InfoLabel()
        Me.CS_LBL_Key_D_UP = New InfoLabel()
        Me.CS_LBL_Key_S_2 = New InfoLabel()
        Me.CS_LBL_Key_D_SE = New InfoLabel()
        Me.CS_EDT_Key_SS = New EditField()
        Me.CS_LBL_Key_D_E = New InfoLabel()
        Me.CS_EDT_Key_S_2 = New EditField()
        Me.CS_LBL_Key_D_NE = New InfoLabel()
        Me.CS_UD_S_2 = New SteppedNumberBox()
        Me.CS_LBL_Key_D_N = New InfoLabel()
        Me.CS_UD_S_3 = New SteppedNumberBox()
        Me.CS_UD_S_5 = New SteppedNumberBox()
        Me.CS_CHK_Keyboard_ENA = New ImageCheckBox()
        Me.CS_UD_S_1 = New SteppedNumberBox()
        Me.CS_UD_S_4 = New SteppedNumberBox()
        Me.CS_LBL_Key_S_5 = New InfoLabel()
        Me.CS_EDT_Key_S_3 = New EditField()
        Me.CS_LBL_Key_S_4 = New InfoLabel()
        Me.CS_EDT_Key_S_4 = New EditField()
        Me.CS_LBL_Key_S_3 = New InfoLabel()
        Me.CS_EDT_Key_S_5 = New EditField()
        Me.CS_PNL_Webcam = New PanelControl()
        Me.CS_CHK_WC_Crosshairs = New ImageCheckBox()
        Me.CS_LBL_WC_Y = New InfoLabel()
        Me.CS_LBL_WC_Path = New InfoLabel()
        Me.CS_LBL_WC_X = New InfoLabel()
        Me.CS_BTN_WC_Path = New ImageButton()
        Me.CS_LBL_WC_M_Bottom = New InfoLabel()
        Me.CS_UD_WC_M_Left = New SteppedNumberBox()
        Me.CS_LBL_WC_M_Top = New InfoLabel()
        Me.CS_UD_WC_M_Right = New SteppedNumberBox()
        Me.CS_LBL_WC_M_Right = New InfoLabel()
        Me.CS_UD_WC_M_Top = New SteppedNumberBox()
        Me.CS_LBL_WC_M_Left = New InfoLabel()
        Me.CS_UD_WC_M_Bottom = New SteppedNumberBox()
        Me.CS_UD_WC_X = New SteppedNumberBox()
        Me.CS_CHK_WC_Align = New ImageCheckBox()
        Me.CS_UD_WC_Y = New SteppedNumberBox()
        Me.CS_EDT_WC_Path = New EditField()
        Me.CS_PNL_Sensors = New PanelControl()
        Me.CS_PNL_Sensor = New PanelControl()
        Me.CS_LST_S_Ignore = New DropDown()
        Me.CS_UD_S_Value_CP = New SteppedNumberBox()
        Me.CS_UD_S_Value_CA = New SteppedNumberBox()
        Me.CS_LBL_S_Ignore = New InfoLabel()
        Me.CS_LBL_S_Show = New InfoLabel()
        Me.CS_UD_S_Raw_CP = New SteppedNumberBox()
        Me.CS_UD_S_Raw_CA = New SteppedNumberBox()
        Me.CS_EDT_S_Unit = New EditField()
        Me.CS_LBL_S_Unit = New InfoLabel()
        Me.CS_LBL_S_Conversion = New InfoLabel()
        Me.CS_LBL_S_Preset = New InfoLabel()
        Me.CS_LST_S_Preset = New DropDown()
        Me.CS_UD_S_Value = New SteppedNumberBox()
        Me.CS_LBL_S_Value = New InfoLabel()
        Me.CS_UD_S_Raw = New SteppedNumberBox()
        Me.CS_LBL_S_Raw = New InfoLabel()
        Me.CS_LBL_S_Typ = New InfoLabel()
        Me.SpindleTypeList = New DropDown()
        Me.CS_UD_S_OK_Max = New SteppedNumberBox()
        Me.CS_UD_S_OK_Min = New SteppedNumberBox()
        Me.CS_LBL_S_OK_Range = New InfoLabel()
        Me.CS_UD_S_View_Max = New SteppedNumberBox()
        Me.CS_UD_S_View_Min = New SteppedNumberBox()
        Me.CS_LBL_S_View_Range = New InfoLabel()
        Me.CS_EDT_S_Name = New EditField()
        Me.CS_LBL_S_Name = New InfoLabel()
        Me.CS_CHK_S_Show = New ImageCheckBox()
        Me.CS_LST_S_Conversion = New EntryList()
        Me.CS_TAB_Sensors = New Global.TabControl()
        Me.CS_PNL_MMS1 = New PanelControl()
        Me.CS_PNL_MMS2 = New PanelControl()
        Me.CS_CHK_MMS_Spindle_Link = New ImageCheckBox()
        Me.CS_LST_MMS_Out_Blow = New DropDown()
        Me.CS_LBL_MMS_Out = New InfoLabel()
        Me.CS_LBL_MMS_Blow_Length = New InfoLabel()
        Me.CS_UD_MMS_Blow_Length = New SteppedNumberBox()
        Me.CS_LBL_MMS_Blow_Interval = New InfoLabel()
        Me.CS_UD_MMS_Blow_Interval = New SteppedNumberBox()
        Me.CS_LBL_MMS_Out_Blow = New InfoLabel()
        Me.CS_LBL_MMS_Pulse_Length = New InfoLabel()
        Me.CS_UD_MMS_Pulse_Length = New SteppedNumberBox()
        Me.CS_LBL_MMS_Pulse_Freq = New InfoLabel()
        Me.CS_UD_MMS_Pulse_Freq = New SteppedNumberBox()
        Me.CS_EDT_MMS_Text = New EditField()
        Me.CS_BTN_MMS_Picture = New ImageButton()
        Me.CS_EDT_MMS_Name = New EditField()
        Me.CS_LBL_MMS_Text = New InfoLabel()
        Me.CS_LBL_MMS_Picture = New InfoLabel()
        Me.CS_LBL_MMS_Name = New InfoLabel()
        Me.CS_TAB_MMS = New Global.TabControl()
        Me.CS_CHK_XY_Swap = New ImageCheckBox()
        Me.CS_PNL_Spindle.SuspendLayout()
        Me.CS_PNL_Inputs.SuspendLayout()
        Me.CS_PNL_Outputs_A.SuspendLayout()
        Me.CS_PNL_Outputs_I.SuspendLayout()
        CType(Me.CS_BTN_O_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_SLD_Joy_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_SLD_Joy_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_SLD_Joy_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_SLD_Poti_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_SLD_Poti_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Joy_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Poti_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Parkpos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_PNL_Controls.SuspendLayout()
        Me.CS_PNL_Gamepad.SuspendLayout()
        Me.CS_PNL_Softlimits.SuspendLayout()
        Me.CS_PNL_Makros_A.SuspendLayout()
        Me.CS_PNL_Makros_I.SuspendLayout()
        CType(Me.CS_BTN_M_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_PNL_TC.SuspendLayout()
        CType(Me.CS_BTN_ATC_Pos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_TC_Pos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_PNL_TLS.SuspendLayout()
        CType(Me.CS_BTN_TLS_Pos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_PNL_Misc.SuspendLayout()
        Me.CS_PNL_GE.SuspendLayout()
        CType(Me.CS_BTN_HW_Prog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Prog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_Restore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_pnl_LPT.SuspendLayout()
        Me.CS_PNL_Tastblock.SuspendLayout()
        Me.CS_PNL_Keys.SuspendLayout()
        CType(Me.CS_BTN_KEY_STD_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_BTN_KEY_STD_OLD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_NW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_SW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_UP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_DN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_SE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_NE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CS_pic_Key_D_N, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_PNL_Webcam.SuspendLayout()
        CType(Me.CS_BTN_WC_Path, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CS_PNL_Sensors.SuspendLayout()
        Me.CS_PNL_Sensor.SuspendLayout()
        Me.CS_PNL_MMS1.SuspendLayout()
        Me.CS_PNL_MMS2.SuspendLayout()
        CType(Me.CS_BTN_MMS_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'CS_LBL_I_Status
        Me.CS_LBL_I_Status.ConfigText = ""
        Me.CS_LBL_I_Status.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_I_Status.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_I_Status.Location = New System.Drawing.Point(240, 0)
        Me.CS_LBL_I_Status.LayoutKey = "X=5;Y=1"
        Me.CS_LBL_I_Status.Name = "CS_LBL_I_Status"
        Me.CS_LBL_I_Status.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Status.SourceText = "CS_LED_I_Status"
        Me.CS_LBL_I_Status.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Status.TabIndex = 100
        Me.CS_LBL_I_Status.Tag = ""
        Me.CS_LBL_I_Status.Text = "An:"
        Me.CS_LBL_I_Status.Visible = False
        'CS_LBL_I_Invertieren
        Me.CS_LBL_I_Invertieren.ConfigText = ""
        Me.CS_LBL_I_Invertieren.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_I_Invertieren.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_I_Invertieren.Location = New System.Drawing.Point(180, 0)
        Me.CS_LBL_I_Invertieren.LayoutKey = "X=4;Y=1"
        Me.CS_LBL_I_Invertieren.Name = "CS_LBL_I_Invertieren"
        Me.CS_LBL_I_Invertieren.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Invertieren.SourceText = "CS_CHK_I_Invertieren"
        Me.CS_LBL_I_Invertieren.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Invertieren.TabIndex = 100
        Me.CS_LBL_I_Invertieren.Tag = ""
        Me.CS_LBL_I_Invertieren.Text = "Inv:"
        Me.CS_LBL_I_Invertieren.Visible = False
        'CS_LBL_I_Funktion
        Me.CS_LBL_I_Funktion.ConfigText = ""
        Me.CS_LBL_I_Funktion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_I_Funktion.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_I_Funktion.Location = New System.Drawing.Point(120, 0)
        Me.CS_LBL_I_Funktion.LayoutKey = "X=3;Y=1"
        Me.CS_LBL_I_Funktion.Name = "CS_LBL_I_Funktion"
        Me.CS_LBL_I_Funktion.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Funktion.SourceText = "CS_LST_I_Funktion"
        Me.CS_LBL_I_Funktion.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Funktion.TabIndex = 100
        Me.CS_LBL_I_Funktion.Tag = ""
        Me.CS_LBL_I_Funktion.Text = "Funktion:"
        Me.CS_LBL_I_Funktion.Visible = False
        'CS_LBL_I_Name
        Me.CS_LBL_I_Name.ConfigText = ""
        Me.CS_LBL_I_Name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_I_Name.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_I_Name.Location = New System.Drawing.Point(60, 0)
        Me.CS_LBL_I_Name.LayoutKey = "X=2;Y=1"
        Me.CS_LBL_I_Name.Name = "CS_LBL_I_Name"
        Me.CS_LBL_I_Name.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Name.SourceText = "CS_EDT_I_Name"
        Me.CS_LBL_I_Name.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Name.TabIndex = 100
        Me.CS_LBL_I_Name.Tag = ""
        Me.CS_LBL_I_Name.Text = "Name:"
        Me.CS_LBL_I_Name.Visible = False
        'CS_LBL_PWM_Max
        Me.CS_LBL_PWM_Max.ConfigText = ""
        Me.CS_LBL_PWM_Max.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_PWM_Max.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_PWM_Max.Location = New System.Drawing.Point(0, 160)
        Me.CS_LBL_PWM_Max.LayoutKey = "X=1;Y=9"
        Me.CS_LBL_PWM_Max.Name = "CS_LBL_PWM_Max"
        Me.CS_LBL_PWM_Max.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_PWM_Max.SourceText = "CS_UD_PWM_Max"
        Me.CS_LBL_PWM_Max.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_PWM_Max.TabIndex = 100
        Me.CS_LBL_PWM_Max.Tag = ""
        Me.CS_LBL_PWM_Max.Text = "PWM Maximalwert:"
        Me.CS_LBL_PWM_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_PWM_Max.Visible = False
        'CS_LBL_PWM_Min
        Me.CS_LBL_PWM_Min.ConfigText = ""
        Me.CS_LBL_PWM_Min.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_PWM_Min.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_PWM_Min.Location = New System.Drawing.Point(0, 140)
        Me.CS_LBL_PWM_Min.LayoutKey = "X=1;Y=8"
        Me.CS_LBL_PWM_Min.Name = "CS_LBL_PWM_Min"
        Me.CS_LBL_PWM_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_PWM_Min.SourceText = "CS_UD_PWM_Min"
        Me.CS_LBL_PWM_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_PWM_Min.TabIndex = 100
        Me.CS_LBL_PWM_Min.Tag = ""
        Me.CS_LBL_PWM_Min.Text = "PWM Mindestwert:"
        Me.CS_LBL_PWM_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_PWM_Min.Visible = False
        'CS_LBL_PWM_Prescaler
        Me.CS_LBL_PWM_Prescaler.ConfigText = ""
        Me.CS_LBL_PWM_Prescaler.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_PWM_Prescaler.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_PWM_Prescaler.Location = New System.Drawing.Point(0, 120)
        Me.CS_LBL_PWM_Prescaler.LayoutKey = "X=1;Y=7"
        Me.CS_LBL_PWM_Prescaler.Name = "CS_LBL_PWM_Prescaler"
        Me.CS_LBL_PWM_Prescaler.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_PWM_Prescaler.SourceText = "CS_LST_PWM_Prescaler"
        Me.CS_LBL_PWM_Prescaler.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_PWM_Prescaler.TabIndex = 100
        Me.CS_LBL_PWM_Prescaler.Tag = ""
        Me.CS_LBL_PWM_Prescaler.Text = "PWM Frequenz:"
        Me.CS_LBL_PWM_Prescaler.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_PWM_Prescaler.Visible = False
        'CS_LBL_Spindle_Delay
        Me.CS_LBL_Spindle_Delay.ConfigText = ""
        Me.CS_LBL_Spindle_Delay.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Spindle_Delay.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Spindle_Delay.Location = New System.Drawing.Point(0, 60)
        Me.CS_LBL_Spindle_Delay.LayoutKey = "X=1;Y=4"
        Me.CS_LBL_Spindle_Delay.Name = "CS_LBL_Spindle_Delay"
        Me.CS_LBL_Spindle_Delay.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Delay.SourceText = "CS_UD_Spindle_Delay"
        Me.CS_LBL_Spindle_Delay.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Delay.TabIndex = 100
        Me.CS_LBL_Spindle_Delay.Tag = ""
        Me.CS_LBL_Spindle_Delay.Text = "Beschleunigungszeit:"
        Me.CS_LBL_Spindle_Delay.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Spindle_Delay.Visible = False
        'CS_LBL_Spindle_Max
        Me.CS_LBL_Spindle_Max.ConfigText = ""
        Me.CS_LBL_Spindle_Max.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Spindle_Max.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Spindle_Max.Location = New System.Drawing.Point(0, 101)
        Me.CS_LBL_Spindle_Max.LayoutKey = "X=1;Y=6"
        Me.CS_LBL_Spindle_Max.Name = "CS_LBL_Spindle_Max"
        Me.CS_LBL_Spindle_Max.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Max.SourceText = "CS_UD_Spindle_Max"
        Me.CS_LBL_Spindle_Max.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Max.TabIndex = 100
        Me.CS_LBL_Spindle_Max.Tag = ""
        Me.CS_LBL_Spindle_Max.Text = "Maximaldrehzahl:"
        Me.CS_LBL_Spindle_Max.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Spindle_Max.Visible = False
        'CS_LBL_Spindle_Min
        Me.CS_LBL_Spindle_Min.ConfigText = ""
        Me.CS_LBL_Spindle_Min.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Spindle_Min.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Spindle_Min.Location = New System.Drawing.Point(0, 81)
        Me.CS_LBL_Spindle_Min.LayoutKey = "X=1;Y=5"
        Me.CS_LBL_Spindle_Min.Name = "CS_LBL_Spindle_Min"
        Me.CS_LBL_Spindle_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Min.SourceText = "CS_UD_Spindle_Min"
        Me.CS_LBL_Spindle_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Min.TabIndex = 100
        Me.CS_LBL_Spindle_Min.Tag = ""
        Me.CS_LBL_Spindle_Min.Text = "Mindestdrehzahl:"
        Me.CS_LBL_Spindle_Min.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Spindle_Min.Visible = False
        'CS_LBL_Spindle_Preset
        Me.CS_LBL_Spindle_Preset.ConfigText = ""
        Me.CS_LBL_Spindle_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_Spindle_Preset.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_Spindle_Preset.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_Spindle_Preset.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_Spindle_Preset.Name = "CS_LBL_Spindle_Preset"
        Me.CS_LBL_Spindle_Preset.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Preset.SourceText = "CS_LST_Spindle_Preset"
        Me.CS_LBL_Spindle_Preset.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_Spindle_Preset.TabIndex = 100
        Me.CS_LBL_Spindle_Preset.Tag = ""
        Me.CS_LBL_Spindle_Preset.Text = "Voreinstellung:"
        Me.CS_LBL_Spindle_Preset.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_Spindle_Preset.Visible = False
        'CS_CHK_Spindle_F
        Me.CS_CHK_Spindle_F.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Spindle_F.ConfigText = ""
        Me.CS_CHK_Spindle_F.DefaultChecked = False
        Me.CS_CHK_Spindle_F.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Spindle_F.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Spindle_F.Location = New System.Drawing.Point(0, 40)
        Me.CS_CHK_Spindle_F.LayoutKey = "X=1;Y=3;L=2"
        Me.CS_CHK_Spindle_F.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Spindle_F.Name = "CS_CHK_Spindle_F"
        Me.CS_CHK_Spindle_F.Size = New System.Drawing.Size(80, 20)
        Me.CS_CHK_Spindle_F.SourceText = "CS_CHK_Spindle_F"
        Me.CS_CHK_Spindle_F.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_CHK_Spindle_F.TabIndex = 100
        Me.CS_CHK_Spindle_F.TabStop = False
        Me.CS_CHK_Spindle_F.Visible = False
        'CS_CHK_Spindle_On_Off
        Me.CS_CHK_Spindle_On_Off.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Spindle_On_Off.ConfigText = ""
        Me.CS_CHK_Spindle_On_Off.DefaultChecked = False
        Me.CS_CHK_Spindle_On_Off.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Spindle_On_Off.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Spindle_On_Off.Location = New System.Drawing.Point(0, 20)
        Me.CS_CHK_Spindle_On_Off.LayoutKey = "X=1;Y=2;L=2"
        Me.CS_CHK_Spindle_On_Off.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Spindle_On_Off.Name = "CS_CHK_Spindle_On_Off"
        Me.CS_CHK_Spindle_On_Off.Size = New System.Drawing.Size(80, 20)
        Me.CS_CHK_Spindle_On_Off.SourceText = "CS_CHK_Spindle_On_Off"
        Me.CS_CHK_Spindle_On_Off.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_CHK_Spindle_On_Off.TabIndex = 100
        Me.CS_CHK_Spindle_On_Off.TabStop = False
        Me.CS_CHK_Spindle_On_Off.Visible = False
        'CS_LST_Spindle_Preset
        Me.CS_LST_Spindle_Preset.BackColor = System.Drawing.Color.White
        Me.CS_LST_Spindle_Preset.ConfigText = "Spindle Preset"
        Me.CS_LST_Spindle_Preset.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_Spindle_Preset.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_Spindle_Preset.Items = ""
        Me.CS_LST_Spindle_Preset.Location = New System.Drawing.Point(80, 0)
        Me.CS_LST_Spindle_Preset.LayoutKey = "X=2;Y=1"
        Me.CS_LST_Spindle_Preset.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_Spindle_Preset.Name = "CS_LST_Spindle_Preset"
        Me.CS_LST_Spindle_Preset.Size = New System.Drawing.Size(80, 20)
        Me.CS_LST_Spindle_Preset.SourceText = "CS_LST_Spindle_Preset"
        Me.CS_LST_Spindle_Preset.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LST_Spindle_Preset.TabIndex = 100
        Me.CS_LST_Spindle_Preset.TabStop = False
        Me.CS_LST_Spindle_Preset.Tag = ""
        Me.CS_LST_Spindle_Preset.Kind = ResourceKind.Normal
        Me.CS_LST_Spindle_Preset.Visible = False
        'CS_UD_PWM_Min
        Me.CS_UD_PWM_Min.Auto = False
        Me.CS_UD_PWM_Min.BackColor = System.Drawing.Color.White
        Me.CS_UD_PWM_Min.ConfigText = ""
        Me.CS_UD_PWM_Min.Custom_Format = ""
        Me.CS_UD_PWM_Min.DefaultValue = 0.0R
        Me.CS_UD_PWM_Min.Inc = -1.0R
        Me.CS_UD_PWM_Min.Location = New System.Drawing.Point(80, 139)
        Me.CS_UD_PWM_Min.LayoutKey = "X=2;Y=8"
        Me.CS_UD_PWM_Min.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_PWM_Min.Max = 99.0R
        Me.CS_UD_PWM_Min.Min = 0.0R
        Me.CS_UD_PWM_Min.Name = "CS_UD_PWM_Min"
        Me.CS_UD_PWM_Min.Options = ""
        Me.CS_UD_PWM_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_PWM_Min.SourceText = "CS_UD_PWM_Min"
        Me.CS_UD_PWM_Min.Stellen = -1
        Me.CS_UD_PWM_Min.Steps = True
        Me.CS_UD_PWM_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_PWM_Min.TabIndex = 100
        Me.CS_UD_PWM_Min.Tag = ""
        Me.CS_UD_PWM_Min.Unit = Unit2.Prozent
        Me.CS_UD_PWM_Min.Visible = False
        'CS_UD_PWM_Max
        Me.CS_UD_PWM_Max.Auto = False
        Me.CS_UD_PWM_Max.BackColor = System.Drawing.Color.White
        Me.CS_UD_PWM_Max.ConfigText = ""
        Me.CS_UD_PWM_Max.Custom_Format = ""
        Me.CS_UD_PWM_Max.DefaultValue = 100.0R
        Me.CS_UD_PWM_Max.Inc = -1.0R
        Me.CS_UD_PWM_Max.Location = New System.Drawing.Point(80, 160)
        Me.CS_UD_PWM_Max.LayoutKey = "X=2;Y=9"
        Me.CS_UD_PWM_Max.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_PWM_Max.Max = 100.0R
        Me.CS_UD_PWM_Max.Min = 1.0R
        Me.CS_UD_PWM_Max.Name = "CS_UD_PWM_Max"
        Me.CS_UD_PWM_Max.Options = ""
        Me.CS_UD_PWM_Max.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_PWM_Max.SourceText = "CS_UD_PWM_Max"
        Me.CS_UD_PWM_Max.Stellen = -1
        Me.CS_UD_PWM_Max.Steps = True
        Me.CS_UD_PWM_Max.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_PWM_Max.TabIndex = 100
        Me.CS_UD_PWM_Max.Tag = ""
        Me.CS_UD_PWM_Max.Unit = Unit2.Prozent
        Me.CS_UD_PWM_Max.Visible = False
        'CS_LST_PWM_Prescaler
        Me.CS_LST_PWM_Prescaler.BackColor = System.Drawing.Color.White
        Me.CS_LST_PWM_Prescaler.ConfigText = "PWM Prescaler"
        Me.CS_LST_PWM_Prescaler.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LST_PWM_Prescaler.ForeColor = System.Drawing.Color.Black
        Me.CS_LST_PWM_Prescaler.Items = ""
        Me.CS_LST_PWM_Prescaler.Location = New System.Drawing.Point(80, 120)
        Me.CS_LST_PWM_Prescaler.LayoutKey = "X=2;Y=7;ALIGN=R"
        Me.CS_LST_PWM_Prescaler.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_LST_PWM_Prescaler.Name = "CS_LST_PWM_Prescaler"
        Me.CS_LST_PWM_Prescaler.Size = New System.Drawing.Size(80, 20)
        Me.CS_LST_PWM_Prescaler.SourceText = "CS_LST_PWM_Prescaler"
        Me.CS_LST_PWM_Prescaler.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LST_PWM_Prescaler.TabIndex = 100
        Me.CS_LST_PWM_Prescaler.TabStop = False
        Me.CS_LST_PWM_Prescaler.Tag = ""
        Me.CS_LST_PWM_Prescaler.Kind = ResourceKind.Normal
        Me.CS_LST_PWM_Prescaler.Visible = False
        'CS_CHK_Spindle_Invert
        Me.CS_CHK_Spindle_Invert.BackColor = System.Drawing.Color.White
        Me.CS_CHK_Spindle_Invert.ConfigText = ""
        Me.CS_CHK_Spindle_Invert.DefaultChecked = False
        Me.CS_CHK_Spindle_Invert.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CHK_Spindle_Invert.ForeColor = System.Drawing.Color.Black
        Me.CS_CHK_Spindle_Invert.Location = New System.Drawing.Point(0, 200)
        Me.CS_CHK_Spindle_Invert.LayoutKey = "X=1;Y=11;L=2"
        Me.CS_CHK_Spindle_Invert.Margin = New System.Windows.Forms.Padding(4)
        Me.CS_CHK_Spindle_Invert.Name = "CS_CHK_Spindle_Invert"
        Me.CS_CHK_Spindle_Invert.Size = New System.Drawing.Size(80, 20)
        Me.CS_CHK_Spindle_Invert.SourceText = "CS_CHK_Spindle_Invert"
        Me.CS_CHK_Spindle_Invert.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_CHK_Spindle_Invert.TabIndex = 100
        Me.CS_CHK_Spindle_Invert.TabStop = False
        Me.CS_CHK_Spindle_Invert.Visible = False
        'CS_UD_Spindle_Min
        Me.CS_UD_Spindle_Min.Auto = False
        Me.CS_UD_Spindle_Min.BackColor = System.Drawing.Color.White
        Me.CS_UD_Spindle_Min.ConfigText = ""
        Me.CS_UD_Spindle_Min.Custom_Format = ""
        Me.CS_UD_Spindle_Min.DefaultValue = 8000.0R
        Me.CS_UD_Spindle_Min.Inc = -1.0R
        Me.CS_UD_Spindle_Min.Location = New System.Drawing.Point(80, 80)
        Me.CS_UD_Spindle_Min.LayoutKey = "X=2;Y=5"
        Me.CS_UD_Spindle_Min.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Spindle_Min.Max = 100000.0R
        Me.CS_UD_Spindle_Min.Min = 0.0R
        Me.CS_UD_Spindle_Min.Name = "CS_UD_Spindle_Min"
        Me.CS_UD_Spindle_Min.Options = ""
        Me.CS_UD_Spindle_Min.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_Spindle_Min.SourceText = "CS_UD_Spindle_Min"
        Me.CS_UD_Spindle_Min.Stellen = -1
        Me.CS_UD_Spindle_Min.Steps = True
        Me.CS_UD_Spindle_Min.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_Spindle_Min.TabIndex = 100
        Me.CS_UD_Spindle_Min.Tag = ""
        Me.CS_UD_Spindle_Min.Unit = Unit2.rpm
        Me.CS_UD_Spindle_Min.Visible = False
        'CS_UD_Spindle_Max
        Me.CS_UD_Spindle_Max.Auto = False
        Me.CS_UD_Spindle_Max.BackColor = System.Drawing.Color.White
        Me.CS_UD_Spindle_Max.ConfigText = ""
        Me.CS_UD_Spindle_Max.Custom_Format = ""
        Me.CS_UD_Spindle_Max.DefaultValue = 24000.0R
        Me.CS_UD_Spindle_Max.Inc = -1.0R
        Me.CS_UD_Spindle_Max.Location = New System.Drawing.Point(80, 100)
        Me.CS_UD_Spindle_Max.LayoutKey = "X=2;Y=6"
        Me.CS_UD_Spindle_Max.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Spindle_Max.Max = 100000.0R
        Me.CS_UD_Spindle_Max.Min = 0.0R
        Me.CS_UD_Spindle_Max.Name = "CS_UD_Spindle_Max"
        Me.CS_UD_Spindle_Max.Options = ""
        Me.CS_UD_Spindle_Max.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_Spindle_Max.SourceText = "CS_UD_Spindle_Max"
        Me.CS_UD_Spindle_Max.Stellen = -1
        Me.CS_UD_Spindle_Max.Steps = True
        Me.CS_UD_Spindle_Max.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_Spindle_Max.TabIndex = 100
        Me.CS_UD_Spindle_Max.Tag = ""
        Me.CS_UD_Spindle_Max.Unit = Unit2.rpm
        Me.CS_UD_Spindle_Max.Visible = False
        'CS_UD_Spindle_Delay
        Me.CS_UD_Spindle_Delay.Auto = False
        Me.CS_UD_Spindle_Delay.BackColor = System.Drawing.Color.White
        Me.CS_UD_Spindle_Delay.ConfigText = ""
        Me.CS_UD_Spindle_Delay.Custom_Format = ""
        Me.CS_UD_Spindle_Delay.DefaultValue = 0.5R
        Me.CS_UD_Spindle_Delay.Inc = -1.0R
        Me.CS_UD_Spindle_Delay.Location = New System.Drawing.Point(80, 60)
        Me.CS_UD_Spindle_Delay.LayoutKey = "X=2;Y=4"
        Me.CS_UD_Spindle_Delay.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_Spindle_Delay.Max = 20.0R
        Me.CS_UD_Spindle_Delay.Min = 0.0R
        Me.CS_UD_Spindle_Delay.Name = "CS_UD_Spindle_Delay"
        Me.CS_UD_Spindle_Delay.Options = ""
        Me.CS_UD_Spindle_Delay.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_Spindle_Delay.SourceText = "CS_UD_Spindle_Delay"
        Me.CS_UD_Spindle_Delay.Stellen = -1
        Me.CS_UD_Spindle_Delay.Steps = True
        Me.CS_UD_Spindle_Delay.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_Spindle_Delay.TabIndex = 100
        Me.CS_UD_Spindle_Delay.Tag = ""
        Me.CS_UD_Spindle_Delay.Unit = Unit2.s
        Me.CS_UD_Spindle_Delay.Visible = False
        'CS_CT_Info
        Me.CS_CT_Info.BackColor = System.Drawing.Color.White
        Me.CS_CT_Info.ConfigText = ""
        Me.CS_CT_Info.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_CT_Info.Location = New System.Drawing.Point(692, 1)
        Me.CS_CT_Info.LayoutKey = ""
        Me.CS_CT_Info.Name = "CS_CT_Info"
        Me.CS_CT_Info.Scrollbars = True
        Me.CS_CT_Info.Size = New System.Drawing.Size(120, 100)
        Me.CS_CT_Info.SourceText = ""
        Me.CS_CT_Info.NominalSize = New System.Drawing.Size(600, 300)
        Me.CS_CT_Info.T_Refresh = Nothing
        Me.CS_CT_Info.TabIndex = 100
        Me.CS_CT_Info.TabStop = False
        Me.CS_CT_Info.Tag = ""
        Me.CS_CT_Info.Visible = False
        'CS_TAB
        Me.CS_TAB.BackColor = System.Drawing.Color.LightGray
        Me.CS_TAB.ConfigText = "TAB"
        Me.CS_TAB.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_TAB.Location = New System.Drawing.Point(0, 0)
        Me.CS_TAB.LayoutKey = ""
        Me.CS_TAB.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CS_TAB.Name = "CS_TAB"
        Me.CS_TAB.Size = New System.Drawing.Size(300, 300)
        Me.CS_TAB.SourceText = ""
        Me.CS_TAB.NominalSize = New System.Drawing.Size(800, 600)
        Me.CS_TAB.Tabcolor = System.Drawing.Color.White
        Me.CS_TAB.TabIndex = 100
        Me.CS_TAB.Tabs = resources.GetString("CS_TAB.Tabs")
        'CS_PNL_Spindle
        Me.CS_PNL_Spindle.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_RPM_CAL)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_UD_RPM_CAL)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_PWM_Max)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_Spindle_Preset)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_PWM_Min)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_UD_Spindle_Delay)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_PWM_Prescaler)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_UD_Spindle_Max)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_Spindle_Delay)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_UD_Spindle_Min)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LST_Spindle_Preset)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_Spindle_Max)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_CHK_Spindle_Invert)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LBL_Spindle_Min)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_LST_PWM_Prescaler)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_UD_PWM_Max)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_UD_PWM_Min)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_CHK_Spindle_F)
        Me.CS_PNL_Spindle.Controls.Add(Me.CS_CHK_Spindle_On_Off)
        Me.CS_PNL_Spindle.Location = New System.Drawing.Point(389, 903)
        Me.CS_PNL_Spindle.LayoutKey = ""
        Me.CS_PNL_Spindle.Name = "CS_PNL_Spindle"
        Me.CS_PNL_Spindle.Size = New System.Drawing.Size(160, 220)
        Me.CS_PNL_Spindle.TabIndex = 100
        Me.CS_PNL_Spindle.Visible = False
        'CS_LBL_RPM_CAL
        Me.CS_LBL_RPM_CAL.ConfigText = ""
        Me.CS_LBL_RPM_CAL.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_RPM_CAL.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_RPM_CAL.Location = New System.Drawing.Point(0, 180)
        Me.CS_LBL_RPM_CAL.LayoutKey = "X=1;Y=10"
        Me.CS_LBL_RPM_CAL.Name = "CS_LBL_RPM_CAL"
        Me.CS_LBL_RPM_CAL.Size = New System.Drawing.Size(80, 20)
        Me.CS_LBL_RPM_CAL.SourceText = "CS_UD_RPM_CAL"
        Me.CS_LBL_RPM_CAL.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_LBL_RPM_CAL.TabIndex = 101
        Me.CS_LBL_RPM_CAL.Tag = ""
        Me.CS_LBL_RPM_CAL.Text = "RPM 10V Kalibrierung:"
        Me.CS_LBL_RPM_CAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CS_LBL_RPM_CAL.Visible = False
        'CS_UD_RPM_CAL
        Me.CS_UD_RPM_CAL.Auto = False
        Me.CS_UD_RPM_CAL.BackColor = System.Drawing.Color.White
        Me.CS_UD_RPM_CAL.ConfigText = "RPM_CAL"
        Me.CS_UD_RPM_CAL.Custom_Format = ""
        Me.CS_UD_RPM_CAL.DefaultValue = 0.0R
        Me.CS_UD_RPM_CAL.Inc = -1.0R
        Me.CS_UD_RPM_CAL.Location = New System.Drawing.Point(80, 180)
        Me.CS_UD_RPM_CAL.LayoutKey = "X=2;Y=10"
        Me.CS_UD_RPM_CAL.Margin = New System.Windows.Forms.Padding(5)
        Me.CS_UD_RPM_CAL.Max = 500.0R
        Me.CS_UD_RPM_CAL.Min = -500.0R
        Me.CS_UD_RPM_CAL.Name = "CS_UD_RPM_CAL"
        Me.CS_UD_RPM_CAL.Options = ""
        Me.CS_UD_RPM_CAL.Size = New System.Drawing.Size(80, 20)
        Me.CS_UD_RPM_CAL.SourceText = "CS_UD_RPM_CAL"
        Me.CS_UD_RPM_CAL.Stellen = -1
        Me.CS_UD_RPM_CAL.Steps = False
        Me.CS_UD_RPM_CAL.NominalSize = New System.Drawing.Size(80, 20)
        Me.CS_UD_RPM_CAL.TabIndex = 102
        Me.CS_UD_RPM_CAL.Tag = ""
        Me.CS_UD_RPM_CAL.Unit = Unit2.None
        Me.CS_UD_RPM_CAL.Visible = False
        'CS_PNL_Inputs
        Me.CS_PNL_Inputs.BackColor = System.Drawing.Color.White
        Me.CS_PNL_Inputs.Controls.Add(Me.CS_LBL_I_Nr)
        Me.CS_PNL_Inputs.Controls.Add(Me.CS_LBL_I_Status)
        Me.CS_PNL_Inputs.Controls.Add(Me.CS_LBL_I_Invertieren)
        Me.CS_PNL_Inputs.Controls.Add(Me.CS_LBL_I_Name)
        Me.CS_PNL_Inputs.Controls.Add(Me.CS_LBL_I_Funktion)
        Me.CS_PNL_Inputs.Location = New System.Drawing.Point(690, 309)
        Me.CS_PNL_Inputs.LayoutKey = ""
        Me.CS_PNL_Inputs.Name = "CS_PNL_Inputs"
        Me.CS_PNL_Inputs.Size = New System.Drawing.Size(300, 40)
        Me.CS_PNL_Inputs.TabIndex = 100
        Me.CS_PNL_Inputs.Visible = False
        'CS_LBL_I_Nr
        Me.CS_LBL_I_Nr.ConfigText = ""
        Me.CS_LBL_I_Nr.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CS_LBL_I_Nr.ForeColor = System.Drawing.Color.Black
        Me.CS_LBL_I_Nr.Location = New System.Drawing.Point(0, 0)
        Me.CS_LBL_I_Nr.LayoutKey = "X=1;Y=1"
        Me.CS_LBL_I_Nr.Name = "CS_LBL_I_Nr"
        Me.CS_LBL_I_Nr.Size = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Nr.SourceText = "CS_LBL_I_Nr"
        Me.CS_LBL_I_Nr.NominalSize = New System.Drawing.Size(60, 20)
        Me.CS_LBL_I_Nr.TabIndex = 100
        Me.CS_LBL_I_Nr.Tag = ""
        Me.CS_LBL_I_Nr.Text = "Nr.:"
        Me.CS_LBL_I_Nr.Visible = False
        'CS_PNL_Outputs_A
        Me.CS_PNL_Outputs_A.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CS_PNL_Outputs_A.Controls.Add(Me.CS_PNL_Outputs_I)
        Me.CS_PNL_Outputs_A.Controls.Add(Me.CS_TAB_Outputs)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
        Me.InitializeComponentPart8()
        Me.InitializeComponentPart9()
        Me.InitializeComponentPart10()
    End Sub

End Class
End Namespace
