Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The program's resources (src/My/Resources.resx, files in src/Resources).</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property CAM_Base_Config() As String
            Get
                Return ResourceManager.GetString("CAM_Base_Config", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CNC_Base_Config() As String
            Get
                Return ResourceManager.GetString("CNC_Base_Config", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CNC_CS_LPT_Inputs() As String
            Get
                Return ResourceManager.GetString("CNC_CS_LPT_Inputs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CNC_Keyboard_STD_NEW() As String
            Get
                Return ResourceManager.GetString("CNC_Keyboard_STD_NEW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CNC_Keyboard_STD_OLD() As String
            Get
                Return ResourceManager.GetString("CNC_Keyboard_STD_OLD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_AVR64DB_hex() As String
            Get
                Return ResourceManager.GetString("FW_AVR64DB_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_C_328_PB_hex() As String
            Get
                Return ResourceManager.GetString("FW_C_328_PB_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_C_328_hex() As String
            Get
                Return ResourceManager.GetString("FW_C_328_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_2560HF_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_2560HF_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_2560_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_2560_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328BHF_NEG_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328BHF_NEG_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328BHF_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328BHF_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328B_NEG_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328B_NEG_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328B_PBHF_NEG_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328B_PBHF_NEG_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328B_PBHF_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328B_PBHF_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328B_PB_NEG_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328B_PB_NEG_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328B_PB_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328B_PB_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328B_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328B_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328HF_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328HF_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_E_328_hex() As String
            Get
                Return ResourceManager.GetString("FW_E_328_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FW_Lpt64Db_hex() As String
            Get
                Return ResourceManager.GetString("FW_Lpt64Db_hex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PP_Calleza() As String
            Get
                Return ResourceManager.GetString("PP_Calleza", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PP_Default() As String
            Get
                Return ResourceManager.GetString("PP_Default", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PP_Mach3() As String
            Get
                Return ResourceManager.GetString("PP_Mach3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SN_old() As Byte()
            Get
                Return CType(ResourceManager.GetObject("SN_old", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Spindle_Presets() As String
            Get
                Return ResourceManager.GetString("Spindle_Presets", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TP_Definitions() As String
            Get
                Return ResourceManager.GetString("TP_Definitions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Testboard_TA() As String
            Get
                Return ResourceManager.GetString("Testboard_TA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property _Hotkeys() As String
            Get
                Return ResourceManager.GetString("_Hotkeys", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property _Keys() As String
            Get
                Return ResourceManager.GetString("_Keys", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property _SNS_Presets() As String
            Get
                Return ResourceManager.GetString("_SNS_Presets", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property _Translations() As String
            Get
                Return ResourceManager.GetString("_Translations", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property dxf_footer() As String
            Get
                Return ResourceManager.GetString("dxf_footer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property dxf_header() As String
            Get
                Return ResourceManager.GetString("dxf_header", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property img_AM_Carve() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Carve", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Circular_Pocket() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Circular_Pocket", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Drill() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Drill", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Engraving() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Engraving", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Grp_Drill() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Grp_Drill", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Grp_T_Selektieren() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Grp_T_Selektieren", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Hole() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Hole", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Lead_In() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Lead_In", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Marker() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Marker", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Overcut() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Overcut", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Part() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Part", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_STL_Deselect() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_STL_Deselect", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_STL_Select() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_STL_Select", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Start() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Start", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Flip() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Flip", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Move() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Move", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Ref() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Ref", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Scale() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Scale", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Selektieren() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Selektieren", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Stamp() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Stamp", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_T_Tile() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_T_Tile", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Tabs() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Tabs", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Text() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Text", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Thread() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Thread", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Thread_IL() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Thread_IL", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Thread_IR() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Thread_IR", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Thread_OL() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Thread_OL", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Thread_OR() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Thread_OR", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AM_Zero() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AM_Zero", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AT_CRA() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AT_CRA", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AT_DC() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AT_DC", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AT_EA() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AT_EA", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AT_IS() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AT_IS", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_AT_XYZ() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_AT_XYZ", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_Kreismitte_Button() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_Kreismitte_Button", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_Rechteckmitte_Button() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_Rechteckmitte_Button", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_X1() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_X1", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_X2() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_X2", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_Y1() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_Y1", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_Y2() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_Y2", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Antasten_Z() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Antasten_Z", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Arbeitsbereich() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Arbeitsbereich", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Arrow() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Arrow", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Autoantasten_XYZ() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Autoantasten_XYZ", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Autoantasten_XYZA() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Autoantasten_XYZA", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Complete() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Complete", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Copy() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Copy", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Delete() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Delete", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Edit() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Edit", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fileopen() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fileopen", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Flood() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Flood", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Bohrer() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Bohrer", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Fase() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Fase", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Gewinde() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Gewinde", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Gravur() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Gravur", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Kegel() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Kegel", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Kugel() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Kugel", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Laser() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Laser", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Normal() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Normal", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Obenunten() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Obenunten", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Profil() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Profil", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_Radius() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_Radius", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Fräser_T_Slot() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Fräser_T_Slot", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_GM_Direct() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_GM_Direct", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_GM_Left() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_GM_Left", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_GM_Right() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_GM_Right", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Grid() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Grid", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Group() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Group", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Hand() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Hand", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Island() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Island", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Logo() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Logo", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Markerpin() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Markerpin", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Mist() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Mist", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_NP_Center() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_NP_Center", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_No() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_No", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_OM_Auto() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_OM_Auto", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_OM_Manual() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_OM_Manual", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_PS_Auto() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_PS_Auto", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_PS_Center() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_PS_Center", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_PS_Intersection() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_PS_Intersection", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Paste() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Paste", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Pause() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Pause", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Planen() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Planen", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Planen_Circ() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Planen_Circ", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Planen_Rect() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Planen_Rect", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Play() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Play", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Plus() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Plus", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Pocket() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Pocket", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Preview() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Preview", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Redo() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Redo", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Reset() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Reset", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Rotate() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Rotate", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_DN() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_DN", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_Faster() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_Faster", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_L() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_L", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_OK() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_OK", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_Play() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_Play", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_R() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_R", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_Rotate() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_Rotate", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_Slower() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_Slower", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SIM_UP() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SIM_UP", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SM_DRW() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SM_DRW", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SM_FILE() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SM_FILE", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SM_LAYER() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SM_LAYER", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_SM_OBJ() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_SM_OBJ", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_STL_OK() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_STL_OK", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Save() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Save", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Schloss_auf() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Schloss_auf", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Schloss_zu_zentriert() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Schloss_zu_zentriert", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Surfacescan() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Surfacescan", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_T_Tile_Confirm() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_T_Tile_Confirm", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_T_Tile_R() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_T_Tile_R", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_T_Tile_XY() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_T_Tile_XY", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Tastplatte_Button() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Tastplatte_Button", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Bold() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Bold", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Border() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Border", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Carve_Inside() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Carve_Inside", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Carve_Outside() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Carve_Outside", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Center() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Center", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Engraving() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Engraving", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Inside() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Inside", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Italic() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Italic", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Justify() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Justify", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Layer() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Layer", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Left() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Left", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_OK() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_OK", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Outside() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Outside", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Pocket_Inside() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Pocket_Inside", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Pocket_Outside() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Pocket_Outside", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Text_Right() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Text_Right", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Tool_Library() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Tool_Library", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Tool_Measure() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Tool_Measure", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Toolsensor() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Toolsensor", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Undo() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Undo", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Ungroup() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Ungroup", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_Yes() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_Yes", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_cam() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_cam", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_dragknife() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_dragknife", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_home() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_home", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_spindle() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_spindle", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property img_tastatur() As Byte()
            Get
                Return CType(ResourceManager.GetObject("img_tastatur", resourceCulture), Byte())
            End Get
        End Property

    End Module

End Namespace
