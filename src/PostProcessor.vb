' Holds the settings that shape generated CNC program text: move and arc command strings, per-axis
' coordinate settings, text blocks for program, operation, tool change, spindle, coolant and laser
' up/down events, and number and line formatting. ReadWriteSettings is the single path between
' these fields and a settings source, used both to read and to write; the constructor, Open, Save
' and Preset all go through it. SyncControls moves the same fields to and from the DLG_PP dialog.
' Replacelist is built from Replace_Chars only when Init_Replace_List is called. Loading also
' changes Length_CNC, Feed_CNC and Steuerungspreset, which live outside this class.
Namespace Calleza
Public Class PostProcessor
    Inherits Object
    Public Endung As String = "nc"
    Public ExternalPostprocessor As String = ""
    Public Use_Arcs As Boolean = True
    Public IjRelative As Boolean = True
    Public TXT_Prog_Start As String = ""
    Public TXT_Prog_End As String = ""
    Public TXT_Object_Start As String = ""
    Public TXT_Tool_Change As String = ""

    Public TXT_B_DN As String = ""
    Public TXT_A_DN As String = ""
    Public TXT_B_UP As String = ""
    Public TXT_A_UP As String = ""
    Public B_DN_Always As Boolean = False
    Public A_DN_Always As Boolean = False
    Public B_UP_Always As Boolean = False
    Public A_UP_Always As Boolean = False

    Public TXT_Spindle_on As String = ""
    Public TXT_Spindle_off As String = ""
    Public TXT_Cool_Flood_on As String = ""
    Public TXT_Cool_Flood_off As String = ""
    Public TXT_Cool_Mist_on As String = ""
    Public TXT_Cool_Mist_off As String = ""

    Public CoordX As New c_Coordinate("X")
    Public CoordY As New c_Coordinate("Y")
    Public CoordZ As New c_Coordinate("Z")
    Public CoordI As New c_Coordinate("I")
    Public CoordJ As New c_Coordinate("J")
    Public CoordF As New c_Coordinate("F")
    Public CoordS As New c_Coordinate("S")
    Public CoordN As New c_Coordinate("N")

    Public PlotAxisZ As Boolean = False
    Public ZUpCommand As String = ""
    Public ZDownCommand As String = ""
    Public RapidFeedXY As String = ""
    Public RapidFeedZ As String = ""

    Public N_Start As Integer = 1

    ''' <summary>
    ''' Indexed 0 to 3 as rapid, linear, clockwise arc and counterclockwise arc, matching the
    ''' setting keys they are synced under.
    ''' </summary>
    Public Commands() As String = {"", "", "", ""}
    Public CMD_Order As Byte = 1
    Public CMD_Repeat As Boolean = True
    Public Encoder As TextEncoding = TextEncoding.ASCII
    Public Delimiter As String = " "
    Public Decimal_Point As String = "."
    Public Line_End As String = ""
    Public Replace_Chars As String = ""
    Public Lock_Units As Boolean = False
    ''' <summary>
    ''' Stays Nothing until Init_Replace_List runs.
    ''' </summary>
    Public Replacelist As List(Of Tuple(Of String, String))
    Public Special_Formatter As SignalFormat = SignalFormat.Off

    ''' <summary>
    ''' Read from a preset but never written back; Open clears it first and Preset shows it when it
    ''' is not empty.
    ''' </summary>
    Public Msg As String = ""
    Sub ReadWriteSettings(Datei As String, R As Boolean, Optional Preset As String = "")
        ' Reading always proceeds; writing happens only when Dont_Save is off and
        ' CAM_Setup_Changed is set, so Save can return without writing anything.
        If R OrElse (Not Dont_Save AndAlso CAM_Setup_Changed) Then
            Dim L = New c_Setting(Datei, R, Preset, Sprache_Basis.LNG, False, "")
            ' Preload lists preset resource names separated by semicolons. Each is read by a
            ' recursive call with no file path before this source's own keys are synced, so the
            ' fields already hold the preloaded values when this source is applied, and a
            ' preloaded preset may preload others in turn.
            If R AndAlso L.ReadString("Preload", "") <> "" Then
                For Each Pr As String In L.ReadString("Preload", "").Split_Str(";", False, False, False)
                    Debugging.Write("Preload", Pr, "", "", "", "", "", "", "", "", "", "")
                    ReadWriteSettings("", R, IO_funktionen.Get_Res_Str(Pr))
                Next
            End If
            With L
                .SyncEnum(Length_CNC, "Length unit CNC", Nothing, c_Units.U_Längen, Unit2.mm)
                .SyncEnum(Feed_CNC, "Feed unit CNC", Nothing, c_Units.U_Vorschub, Unit2.mm_min)
                .SyncString(Endung, "File extension", Nothing)
                .SyncString(ExternalPostprocessor, "External postprocessor", Nothing)
                .SyncBool(Use_Arcs, "Use arcs", Nothing)
                .SyncBool(IjRelative, "I/J relative", Nothing)
                .SyncString(TXT_Prog_Start, "Program start", Nothing)
                ' The placeholder replacement runs after the sync in both directions, so on a
                ' write the value is stored before any replacement is made.
                TXT_Prog_Start.Replace_Me("{PP_Default_Prog_Start_Txt}", Ü("PP_Default_Prog_Start_Txt", Nothing))
                .SyncString(TXT_Prog_End, "Program end", Nothing)
                .SyncString(TXT_Object_Start, "Operation start", Nothing)
                TXT_Object_Start.Replace_Me("{PP_Default_OP_Start_Txt}", Ü("PP_Default_OP_Start_Txt", Nothing))
                .SyncString(TXT_Tool_Change, "Tool change", Nothing)
                TXT_Tool_Change.Replace_Me("{PP_M00_TC_Txt}", Ü("PP_M00_TC_Txt", Nothing))
                TXT_Tool_Change.Replace_Me("{PP_M06_TC_Txt}", Ü("PP_M06_TC_Txt", Nothing))
                .SyncString(TXT_B_DN, "Laser before down", Nothing)
                .SyncBool(B_DN_Always, "All tools before down", Nothing)
                .SyncString(TXT_A_DN, "Laser after down", Nothing)
                .SyncBool(A_DN_Always, "All tools after down", Nothing)
                .SyncString(TXT_B_UP, "Laser before up", Nothing)
                .SyncBool(B_UP_Always, "All tools before up", Nothing)
                .SyncString(TXT_A_UP, "Laser after up", Nothing)
                .SyncBool(A_UP_Always, "All tools after up", Nothing)
                .SyncString(TXT_Spindle_on, "Spindle on", Nothing)
                .SyncString(TXT_Spindle_off, "Spindle off", Nothing)
                .SyncString(TXT_Cool_Mist_on, "Mist coolant on", Nothing)
                .SyncString(TXT_Cool_Mist_off, "Mist coolant off", Nothing)
                .SyncString(TXT_Cool_Flood_on, "Flood coolant on", Nothing)
                .SyncString(TXT_Cool_Flood_off, "Flood coolant off", Nothing)
                ' Each coordinate reads or writes its own keys through the same setting object.
                For Each CD As c_Coordinate In {CoordX, CoordY, CoordZ, CoordI, CoordJ, CoordF, CoordS, CoordN}
                    CD.SaveSettings(L)
                Next
                .SyncBool(PlotAxisZ, "Plot axis Z", Nothing)
                .SyncString(ZUpCommand, "Up Z", Nothing)
                .SyncString(ZDownCommand, "Down Z", Nothing)
                .SyncString(RapidFeedXY, "Rapid feed XY", Nothing)
                .SyncString(RapidFeedZ, "Rapid feed Z", Nothing)
                ' N_Start and CMD_Order pass through SyncDouble with no range limit.
                .SyncDouble(N_Start, "Initial value N", Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncString(Commands(0), "Command rapid move", Nothing)
                .SyncString(Commands(1), "Command linear move", Nothing)
                .SyncString(Commands(2), "Command clockwise arc", Nothing)
                .SyncString(Commands(3), "Command counterclockwise arc", Nothing)
                .SyncDouble(CMD_Order, "Command order", Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncBool(CMD_Repeat, "Command repeat", Nothing)
                .SyncEnum(Encoder, "Encoder", Nothing, Nothing, Nothing)
                .SyncString(Delimiter, "Delimiter", Nothing)
                .SyncString(Decimal_Point, "Decimal point", Nothing)
                .SyncString(Line_End, "Line end", Nothing)
                .SyncString(Replace_Chars, "Character replacements", Nothing)
                .SyncBool(Lock_Units, "Lock units", Nothing)
                ' Only on read is the formatter set to Off before its sync, so a value left by a
                ' preload or an earlier load is not what the sync starts from.
                If R Then Special_Formatter = SignalFormat.Off
                .SyncEnum(Special_Formatter, "Special formatter", Nothing, Nothing, Nothing)
                If R Then .SyncString(Msg, "Message", Nothing)
                ' Called in both modes, after every field has been synced.
                .Save()
            End With
        End If
    End Sub

    Sub New()
        ' Without a saved file, the built-in default is loaded as a Calleza preset, which applies
        ' the Calleza units; the preset name is cleared again right after.
        If IO_funktionen.File_Exists(AppPaths.Files.PP_Path) Then
            ReadWriteSettings(AppPaths.Files.PP_Path, True)
        Else
            Open("", My.Resources.PP_Default, True)
            Steuerungspreset = ""
        End If
    End Sub

    Sub Open(Datei As String, Preset As String, Calleza As Boolean)
        ' Cleared so that a message left by an earlier load is not shown again by Preset.
        Msg = ""
        ReadWriteSettings(Datei, True, Preset)
        ' A Calleza load forces the Calleza length and feed units over those read from the file.
        If Calleza Then
            Steuerungspreset = "Calleza"
            Length_CNC = Length_Calleza
            Feed_CNC = Feed_Calleza
        End If
        ' This runs last, so locked units override the Calleza length unit as well.
        If Lock_Units Then Length_CNC = Unit2.mm
    End Sub

    Sub Save(Datei As String)
        ReadWriteSettings(Datei, False)
    End Sub

    Sub SyncControls(R As Boolean)
        With DLG_PP
            For Each CD As c_Coordinate In {CoordX, CoordY, CoordZ, CoordI, CoordJ, CoordF, CoordS, CoordN}
                CD.RW_Controls(R)
            Next
            For i As Integer = 0 To 3
                ' Commands(i) maps to control PP_EDT_CMD_G0i, so G00 to G03 follow the rapid,
                ' linear, clockwise, counterclockwise order of the array.
                ControlFields.S(DLG_PP, "PP_EDT_CMD_G0" & i, Commands(i), R)
            Next
            ControlFields.T(.PP_LST_L_CNC, Length_CNC, R)
            ControlFields.T(.PP_LST_F_CNC, Feed_CNC, R)
            ControlFields.S(.PP_EDT_Extension, Endung, R)
            ControlFields.S(.PP_EDT_Ext_PP, ExternalPostprocessor, R)
            ' On read, a path taken from the dialog is cleared unless it contains .exe and names
            ' an existing file.
            If R AndAlso (Not ExternalPostprocessor.Enthält(".exe") OrElse Not IO_funktionen.File_Exists(ExternalPostprocessor)) Then ExternalPostprocessor = ""
            ControlFields.S(.PP_EDT_Prog_Start, TXT_Prog_Start, R)
            ControlFields.S(.PP_EDT_Prog_End, TXT_Prog_End, R)
            ControlFields.S(.PP_EDT_Operation_Start, TXT_Object_Start, R)
            ControlFields.S(.PP_EDT_Tool_Change, TXT_Tool_Change, R)
            ControlFields.S(.PP_EDT_Spindle_On, TXT_Spindle_on, R)
            ControlFields.S(.PP_EDT_Spindle_Off, TXT_Spindle_off, R)
            ControlFields.S(.PP_EDT_Cool_Mist_On, TXT_Cool_Mist_on, R)
            ControlFields.S(.PP_EDT_Cool_Mist_Off, TXT_Cool_Mist_off, R)
            ControlFields.S(.PP_EDT_Cool_Flood_On, TXT_Cool_Flood_on, R)
            ControlFields.S(.PP_EDT_Cool_Flood_Off, TXT_Cool_Flood_off, R)
            ControlFields.S(.PP_EDT_Laser_B_DN, TXT_B_DN, R)
            ControlFields.B(.PP_CHK_Laser_B_DN, B_DN_Always, R)
            ControlFields.S(.PP_EDT_Laser_A_DN, TXT_A_DN, R)
            ControlFields.B(.PP_CHK_Laser_A_DN, A_DN_Always, R)
            ControlFields.S(.PP_EDT_Laser_B_UP, TXT_B_UP, R)
            ControlFields.B(.PP_CHK_Laser_B_UP, B_UP_Always, R)
            ControlFields.S(.PP_EDT_Laser_A_UP, TXT_A_UP, R)
            ControlFields.B(.PP_CHK_Laser_A_UP, A_UP_Always, R)
            ControlFields.B(.PP_CHK_Use_Arcs, Use_Arcs, R)
            ControlFields.B(.PP_CHK_IJ_Relative, IjRelative, R)
            ControlFields.D(.PP_UD_CMD_Order, CMD_Order, R)
            ControlFields.B(.PP_CHK_CMD_Repeat, CMD_Repeat, R)
            ControlFields.X(.PP_LST_Encoder, Encoder, R)
            ControlFields.S(.PP_EDT_Delimiter, Delimiter, R)
            ControlFields.S(.PP_EDT_Decimal, Decimal_Point, R)
            ControlFields.S(.PP_EDT_Line_End, Line_End, R)
            ControlFields.S(.PP_EDT_Char_Replace, Replace_Chars, R)
            ControlFields.B(.PP_CHK_Up_Down_Z, PlotAxisZ, R)
            ControlFields.S(.PP_EDT_Up_Z, ZUpCommand, R)
            ControlFields.S(.PP_EDT_Down_Z, ZDownCommand, R)
            ControlFields.S(.PP_EDT_F_G00, RapidFeedXY, R)
            ControlFields.S(.PP_EDT_F_G00Z, RapidFeedZ, R)
            ControlFields.D(.PP_UD_Start_N, N_Start, R)
            ControlFields.T(.PP_LST_Special_Formatter, Special_Formatter, R)
        End With
    End Sub

    Sub Init_Replace_List()
        Replacelist = New List(Of Tuple(Of String, String))
        ' Each CRLF-separated line of Replace_Chars that contains | becomes one pair, built by
        ' Bis_First and Ab_First at the first |; lines without | are skipped. Every call replaces
        ' the list instead of adding to it.
        For Each C In Replace_Chars.Split_Str(vbCrLf, False, False, False).Where(Function(x) x.Contains("|") AndAlso x <> "")
            Replacelist.Add(New Tuple(Of String, String)(C.Bis_First("|"c, False), Strings.Ab_First(C, "|"c, False)))
        Next
    End Sub

    ''' <summary>
    ''' Tag is a resource name whose text is loaded as the preset. Only the name "Calleza" applies
    ''' the Calleza units.
    ''' </summary>
    Sub Preset(Name As String, Tag As String)
        Steuerungspreset = Name
        ' Steuerungspreset is set before Open, and Open sets it again only for the Calleza name,
        ' to the same value.
        Open("", My.Resources.ResourceManager.GetString(Tag), Name = "Calleza")
        If Msg <> "" Then Dialogs.Show_Message(Msg, Nothing, True)
    End Sub

    Function IsTwoDimensional() As Boolean
        ' True when the Z coordinate is disabled or PlotAxisZ is set; either one alone is enough.
        Return Not CoordZ.Enable OrElse PlotAxisZ
    End Function
End Class
End Namespace
