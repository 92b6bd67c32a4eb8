' Builds and refreshes parts of the CNC machine dialog. Init_Controls creates one control per
' index for the ADC, lamp and button arrays declared here, and labels each one from the CncMachine
' tables. Update_BTN_Pics later clears the picture cache and reassigns each button's picture from
' those same tables, then lays the form out again. Update_Tool_List reads the tool changer's
' current tool, selected tool, sockets and pending tool changes, and rebuilds the tool labels,
' three lists and the enabled state of the load and measure buttons. Double.MinValue is treated as
' "none" for both the current and the selected tool.
Namespace Calleza
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CncDialog
    Inherits DialogForm

    ''' <summary>
    ''' Init_Controls fills these control arrays for indexes 0 through CNT inclusive, so each array
    ''' must already be sized before it runs. Update_BTN_Pics walks the three button arrays with the
    ''' same bounds.
    ''' </summary>
    Private AdcChannels() As AdcControl
    Private LED() As LampControl
    Private OutputButtons() As ImageButton
    Public MacroButtons() As ImageButton
    Private MmsButtons() As ImageButton

    ''' <summary>
    ''' Each list pairs a grey header row with data rows, and these column definitions describe
    ''' both. Update_Tool_List uses the header definition for row 0 and the other definition for
    ''' every row after it.
    ''' </summary>
    Private HeaderColumns, ToolColumns As c_Spalten_Def
    Private SocketHeaderColumns, SocketColumns As c_Spalten_Def
    Private MissingColumns As c_Spalten_Def

    Private DD_Tool As Integer
    Private Last_Paint_Pos As _Punkt.Point4D

    Public Aufgabe As ProbeMode
    Public Antasten As ProbeMode
    Public Anzeige_Adjustment_Needed As Boolean
    Private LastDepth, LastFeed As Integer
    Public Wheel_Dir As _Punkt.Point4D
    Public NC_File_Watcher As System.IO.FileSystemWatcher
    Public NC_File_Open_Request As String

    Friend WithEvents Timer100Ms As System.Windows.Forms.Timer
    Friend WithEvents Timer25Ms As System.Windows.Forms.Timer
    Friend WithEvents TProgstart As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents CNC_EDT_S As EditField
    Friend WithEvents CNC_EDT_F As EditField
    Friend WithEvents CNC_EDT_Pos_Z As EditField
    Friend WithEvents CNC_EDT_Pos_Y As EditField
    Friend WithEvents CNC_EDT_Pos_X As EditField
    Friend WithEvents CNC_EDT_CMD As EditField
    Friend WithEvents CNC_BTN_Play As ImageButton
    Friend WithEvents CNC_PIC_MM As PicControlBase
    Friend WithEvents CNC_LST_Code As _Code_List
    Friend WithEvents CNC_Anzeige As _Viewport
    Friend WithEvents CNC_BTN_Open As ImageButton
    Friend WithEvents CNC_BTN_AT As ImageButton
    Friend WithEvents CNC_BTN_Längensensor As ImageButton
    Friend WithEvents CNC_BTN_Surfacescan As ImageButton
    Friend WithEvents CNC_BTN_Schleppmesser As ImageButton
    Friend WithEvents CNC_BTN_Home As ImageButton
    Friend WithEvents CNC_BTN_Keyboard As ImageButton
    Friend WithEvents CNC_BTN_Spindle As ImageButton
    Friend WithEvents CNC_LBL_AT_Title As InfoLabel
    Friend WithEvents CNC_BTN_CNC As ImageButton
    Friend WithEvents CNC_BTN_Webcam As ImageButton
    Friend WithEvents CNC_SLD_F As _Slider
    Friend WithEvents CNC_SLD_S As _Slider
    Friend WithEvents CNC_LBL_Pos_X As EditField
    Friend WithEvents CNC_LBL_Pos_Y As EditField
    Friend WithEvents CNC_LBL_Pos_Z As EditField
    Friend WithEvents CNC_LBL_F As EditField
    Friend WithEvents CNC_LBL_S As EditField
    Friend WithEvents CNC_BTN_AT_X1 As ImageButton
    Friend WithEvents CNC_BTN_AT_Z As ImageButton
    Friend WithEvents CNC_BTN_AT_Y1 As ImageButton
    Friend WithEvents CNC_BTN_AT_Y2 As ImageButton
    Friend WithEvents CNC_BTN_AT_X2 As ImageButton
    Friend WithEvents CNC_UD_AT_D As SteppedNumberBox
    Friend WithEvents CNC_UD_AT_H As SteppedNumberBox
    Friend WithEvents CNC_BTN_AT_P As ImageButton
    Friend WithEvents CNC_CT_AT_Info As ConsoleTextBox
    Friend WithEvents CNC_UD_Tasttiefe As SteppedNumberBox
    Friend WithEvents CNC_BTN_AT_XYZ As ImageButton
    Friend WithEvents CNC_BTN_AT_EA As ImageButton
    Friend WithEvents CNC_BTN_AT_CR As ImageButton
    Friend WithEvents CNC_BTN_AT_CRA As ImageButton
    Friend WithEvents CNC_BTN_AT_CC As ImageButton
    Friend WithEvents CNC_BTN_AT_Auto As ImageButton
    Friend WithEvents CNC_BTN_Autotouch_XYZ As ImageButton
    Friend WithEvents CNC_BTN_Autotouch_XYZA As ImageButton
    Friend WithEvents CNC_UD_Grid As SteppedNumberBox
    Friend WithEvents CNC_UD_Retract As SteppedNumberBox
    Friend WithEvents CNC_BTN_Scan As ImageButton
    Friend WithEvents CNC_BTN_TLM As ImageButton
    Friend WithEvents LevelXUpDown As SteppedNumberBox
    Friend WithEvents LevelYUpDown As SteppedNumberBox
    Friend WithEvents LevelDiameterUpDown As SteppedNumberBox
    Friend WithEvents CNC_UD_LVL_Z As SteppedNumberBox
    Friend WithEvents CNC_LBL_AT_D As InfoLabel
    Friend WithEvents CNC_LBL_AT_H As InfoLabel
    Friend WithEvents CNC_LBL_Tasttiefe As InfoLabel
    Friend WithEvents CNC_LBL_Raster As InfoLabel
    Friend WithEvents CNC_LBL_Rückzug As InfoLabel
    Friend WithEvents CNC_PNL_AT As PanelControl
    Friend WithEvents CNC_PNL_AT_XYZ As PanelControl
    Friend WithEvents CNC_PNL_TLM As PanelControl
    Friend WithEvents CNC_LBL_LVL_Z As InfoLabel
    Friend WithEvents CNC_LBL_LVL_D As InfoLabel
    Friend WithEvents CNC_LBL_LVL_Y As InfoLabel
    Friend WithEvents CNC_LBL_LVL_X As InfoLabel
    Friend WithEvents CNC_BTN_LVL_R As ImageButton
    Friend WithEvents CNC_pnl_Planen As PanelControl
    Friend WithEvents CNC_LBL_TLM As InfoLabel
    Friend WithEvents CNC_BTN_LVL As ImageButton
    Friend WithEvents CNC_LBL_LVL_XY As InfoLabel
    Friend WithEvents CNC_UD_LVL_XY As SteppedNumberBox
    Friend WithEvents CNC_LBL_LVL_DPP As InfoLabel
    Friend WithEvents CNC_UD_LVL_DPP As SteppedNumberBox
    Friend WithEvents CNC_BTN_LVL_C As ImageButton
    Friend WithEvents CNC_BTN_LVL_Add_Point As ImageButton
    Friend WithEvents CNC_LBL_LVL As InfoLabel
    Friend WithEvents CNC_BTN_Setup As ImageButton
    Friend WithEvents ToolList As EntryList
    Friend WithEvents CNC_PIC_Stop As PicControlBase
    Friend WithEvents CNC_BTN_ATC_Measure As ImageButton
    Friend WithEvents CNC_BTN_LVL_LP As ImageButton
    Friend WithEvents CNC_BTN_AT_IS As ImageButton
    Friend WithEvents CNC_BTN_AT_DC As ImageButton
    Friend WithEvents CNC_BTN_Touch As ImageButton
    Friend WithEvents CNC_SLD_MMS As _Slider
    Friend WithEvents CNC_LST_TLM_Sockets As EntryList
    Friend WithEvents CNC_BTN_Unload_Spindle As ImageButton
    Friend WithEvents CNC_LBL_Tool_1 As InfoLabel
    Friend WithEvents CNC_BTN_Load_Spindle As ImageButton
    Friend WithEvents CNC_LBL_Tool_2 As InfoLabel
    Friend WithEvents CNC_LST_TLM_Missing As EntryList
    Friend WithEvents T_Init As System.Windows.Forms.Timer
    Private Init_Step As Integer

#Region "Layout und Initialisierung"

    Private Sub Init_Controls()

        ' Each control gets the loop index as its name suffix, so control names match the array
        ' index exactly.
        For i As Integer = 0 To AdcChannels.CNT
            AdcChannels(i) = New AdcControl("CNC_ADC_" & i, Me, i)
        Next

        'LED
        For i As Integer = 0 To LED.CNT
            ' The caption is one-based while the array is zero-based. For example, i = 0 gives a
            ' caption of "1;" followed by the name of input 0.
            LED(i) = New LampControl("CNC_LED_" & i, "CNC_LED_Input_Forced", (i + 1) & ";" & CncMachine.Inputs.Name(i), Me, Color.LightSteelBlue, False)
        Next

        'OPB Buttons
        For i As Integer = 0 To OutputButtons.CNT
            ' The name prefix and tag prefix ("O", "M", "MMS") tell output, macro and spray program
            ' buttons apart. The index after them selects the picture from the matching machine
            ' table.
            OutputButtons(i) = New ImageButton("CNC_BTN_O_" & i, "O;" & i, "CNC_BTN_O", New Drawing.Size(60, 60), "FWD", CncMachine.OutputSettings.Picture(i), False, Me)
        Next

        'Makro Buttons
        For i As Integer = 0 To MacroButtons.CNT
            MacroButtons(i) = New ImageButton("CNC_BTN_M_" & i, "M;" & i, "CNC_BTN_M", New Drawing.Size(60, 60), "FWD", CncMachine.Macros.Picture(i), False, Me)
        Next

        'Fully Definable MMS Buton 
        For i As Integer = 0 To MmsButtons.CNT
            MmsButtons(i) = New ImageButton("CNC_BTN_S_" & i, "MMS;" & i, "CNC_BTN_S", New Drawing.Size(60, 60), "FWD", CncMachine.MMS.Picture(i), False, Me)
        Next

    End Sub

    Sub Update_BTN_Pics()
        ' Replacing the dictionary throws away every cached bitmap, so the pictures assigned below
        ' are loaded fresh instead of being served from the cache.
        Renderhelper.Pic_Cache = New Dictionary(Of String, Drawing.Bitmap)     'Delete previous pics to be reloaded
        For i As Integer = 0 To OutputButtons.CNT
            ' Blanking PicSpec first means the next assignment is a real change of value, even
            ' when the machine table still holds the same picture spec as before.
            OutputButtons(i).PicSpec = ""
            OutputButtons(i).PicSpec = CncMachine.OutputSettings.Picture(i)
        Next
        For i As Integer = 0 To MacroButtons.CNT
            MacroButtons(i).PicSpec = ""
            MacroButtons(i).PicSpec = CncMachine.Macros.Picture(i)
        Next
        For i As Integer = 0 To MmsButtons.CNT
            MmsButtons(i).PicSpec = ""
            MmsButtons(i).PicSpec = CncMachine.MMS.Picture(i)
        Next
        ' Layout runs only after all three arrays have been given their pictures.
        Hauptlayout()
    End Sub

    Sub Update_Tool_List(Optional Layout As Boolean = False)
        With CncMachine.ToolChanger
            ' The current tool is shown only if it passes the I_Range check against the tool
            ' table. Otherwise the first label is cleared and the second shows the no-tool text.
            If (.Tool).I_Range(CncMachine.ToolChanger.Tools) Then
                ' A socket of -1 means the tool is not held in any socket. In that case the socket
                ' name is appended without the socket caption and quotes.
                If .Socket(.Tool) = -1 Then
                    CNC_LBL_Tool_1.Text = Ü("TLM_Tool_No") & " """ & .Tool & """ / " & .Socket_Name(.Tool)
                Else
                    CNC_LBL_Tool_1.Text = Ü("TLM_Tool_No") & " """ & .Tool & """ / " & Ü("TLM_Tool_Socket") & " """ & .Socket_Name(.Tool) & """"
                End If
                CNC_LBL_Tool_2.Text = CncMachine.ToolChanger.Tools(CInt(.Tool)).Name
            Else
                CNC_LBL_Tool_1.Text = ""
                CNC_LBL_Tool_2.Text = Ü("TLM_No_Tool")
            End If
        End With

        'List - Alle Werkzeuge mit Werten
        With ToolList
            .Clear()
            ' The header row is tagged Integer.MinValue and added with both trailing flags False,
            ' unlike the data rows, which are added with True, False.
            .Add_Zeile(HeaderColumns, {Ü("TLM_No"), Ü("TLM_Name"), Ü("TLM_Length")}, 0, "", Nothing, Integer.MinValue, Color.Gray, "", False, False)
            ' The loop starts at 1, so tool i ends up in row i, directly after the header in row
            ' 0. Each row is tagged with i and gets one colour when it is the current tool and
            ' another colour otherwise.
            For i As Integer = 1 To CncMachine.ToolChanger.Tools.CNT
                Dim t As c_ATC_Tool = CncMachine.ToolChanger.Tools(i)
                .Add_Zeile(ToolColumns, {CStr(t.Tool), t.Name, D2S(t.Length, Length_Calleza, Ü("TLM_Length_Unknown"), True, -1, False, False, "")}, 0, "", Nothing, i, (t.Tool = CncMachine.ToolChanger.Tool).SelectColor(Color_Rot, Color.Black), "", True, False)
            Next
            If CncMachine.ToolChanger.Tool_Selected <> Double.MinValue Then
                ' The selected tool number is used directly as the row index, which works only
                ' because of the row layout above. For example, selecting tool 3 marks row 3.
                .Set_Zeile(CInt(CncMachine.ToolChanger.Tool_Selected), False)
                .Scroll_To_Selection()
            End If
            .Refresh()
        End With

        'List - Alle Socketplätze mit Werten des im Slot enthaltenen Werkzeuges und der entsprechenden Nummer
        With CNC_LST_TLM_Sockets
            .Clear()
            .Add_Zeile(SocketHeaderColumns, {Ü("TLM_Socket"), Ü("TLM_No"), Ü("TLM_Name")}, 0, "", Nothing, Integer.MinValue, Color.Gray, "", False, False)
            ' Sockets are zero-based while the list has a header at row 0, so socket i sits in row
            ' i + 1.
            For i As Integer = 0 To CncMachine.ToolChanger.Socket_Count - 1
                Dim s As c_ATC_Socket = CncMachine.ToolChanger.Sockets(i)
                If s.Tool.I_Range(CncMachine.ToolChanger.Tools) Then
                    ' Later assignments override earlier ones. The colour starts black, turns blue
                    ' for a tool the program does not require, turns red for the tool currently in
                    ' the spindle, and goes back to black for the selected tool. For example, a
                    ' socket holding tool 5 when tool 5 is both current and selected is shown in
                    ' black.
                    Dim Col As Color = Color.Black
                    If Not CncMachine.ToolChanger.T_Required(CInt(s.Tool)) Then Col = Color_Blau
                    If s.Tool = CncMachine.ToolChanger.Tool Then Col = Color_Rot
                    If s.Tool = CncMachine.ToolChanger.Tool_Selected Then Col = Color.Black
                    .Add_Zeile(SocketColumns, {s.Name(), CStr(s.Tool), CncMachine.ToolChanger.Tools(CInt(s.Tool)).Name}, 0, "", Nothing, CInt(s.Tool), Col, "", True, False)
                    ' When several sockets hold the selected tool, the last one in the loop keeps
                    ' the selection.
                    If s.Tool = CncMachine.ToolChanger.Tool_Selected Then .Set_Zeile(i + 1, False)
                Else
                    ' Empty sockets, and sockets whose tool fails the range check, are tagged 0
                    ' and shown in blue with placeholder text.
                    .Add_Zeile(SocketColumns, {s.Name(), Ü("TLM_Socket_Empty"), "---"}, 0, "", Nothing, 0, Color_Blau, "", True, False)
                End If
            Next
            .Refresh()
        End With

        'List - Alle benötigten Werkzeug-Wechsel
        CNC_BTN_Load_Spindle.Enabled = CncMachine.ToolChanger.Tool_Selected <> Double.MinValue AndAlso CncMachine.ToolChanger.Tool_Selected <> CncMachine.ToolChanger.Tool
        ' Measuring needs a current tool, whatever the selection is.
        CNC_BTN_ATC_Measure.Enabled = CncMachine.ToolChanger.Tool <> Double.MinValue
        With CNC_LST_TLM_Missing
            .Clear()
            .Add_Zeile(MissingColumns, {Ü("TLM_No"), Ü("TLM_Changes"), Ü("TLM_Name")}, 0, "", Nothing, Integer.MinValue, Color.Gray, "", False, False)
            ' Only pending tool changes whose tool has no socket (Socket returns -1) are listed
            ' here. Tools already held in the changer are left out.
            For Each t As c_ATC_Tool In CncMachine.ToolChanger.Toolchanges
                If CncMachine.ToolChanger.Socket(t.Tool) = -1 Then
                    .Add_Zeile(MissingColumns, {CStr(t.Tool), CStr(t.Changes), t.Name}, 0, "", Nothing, t.Tool, Nothing, "", True, False)
                    ' The row just added is the last one, so Count - 1 is its index.
                    If t.Tool = CncMachine.ToolChanger.Tool_Selected Then .Set_Zeile(.Zeilen.Count - 1, False)      'Zuletzt angeklickten Wert markieren
                End If
            Next
            .Refresh()
        End With
        ' Relayout is optional. It goes through CNC_WND rather than Me, so callers that only
        ' refresh the list contents can skip it.
        If Layout Then CNC_WND.Hauptlayout()
    End Sub

#End Region

End Class
End Namespace
