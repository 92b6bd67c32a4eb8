' Program-wide settings live here as module fields, together with the routines that load or store
' them through c_Setting. In each of these routines the flag R picks the direction: R True reads
' values into the fields, and R False writes the fields out, through the same Sync calls and keys.
' State_CAM handles state kept in the tool file, Setup_CAM handles user setup in a caller-given
' file, and Beenden runs the shutdown sequence that writes these and other stores before exiting.
' Update_Recent_File_List keeps File_List and the recent-files menu in step.
Namespace Calleza
Module Einstellungen

    ''' <summary>
    ''' Setup_CAM skips writing unless this flag is set. Reading is unaffected.
    ''' </summary>
    Public CAM_Setup_Changed As Boolean = False
    Public Sicherheitshöhe As Double = 5
    Public Fly_Low As Double = 1
    Public Length_DXF As Unit2 = Unit2.Ask
    Public Length_STL As Unit2 = Unit2.Ask
    Public Length_Calleza As Unit2 = Unit2.mm
    Public Length_CNC As Unit2 = Unit2.mm
    Public Feed_Calleza As Unit2 = Unit2.mm_min
    Public Feed_CNC As Unit2 = Unit2.mm_min
    Public Feed_Vc As Unit2 = Unit2.m_min
    Public Unit_Spandicke As Unit2 = Unit2.Prozent
    Public Gleichlauf As Boolean = False
    Public Z0_Unten As Boolean = False
    Public Startstrategie As ZeroReference = ZeroReference.Safe_First
    Public Endstrategie As ZeroReference = ZeroReference.Above_Zero
    Public Steuerungspreset As String = ""
    ''' <summary>
    ''' Beenden uses this flag to guard against running the shutdown twice.
    ''' </summary>
    Public Prog_Is_Closing As Boolean = False
    Public DXF_Editor As String = ""

    Public CR As Boolean = False

    ''' <summary>
    ''' The list is ordered oldest first and trimmed to 10 entries. The menu shows it newest first.
    ''' </summary>
    Public File_List As New List(Of String)
    Public Def_Anbindungslänge As Double = 3
    Public Bookmarks As New List(Of String)

    Sub Update_Recent_File_List(S As String)
        ' An existing entry is removed first, so reopening a file moves it to the end instead of
        ' duplicating it.
        If File_List.Contains(S) Then File_List.Remove(S)
        If S <> "" AndAlso Not S.Enthält(Str_Gen.Decode(New Integer() {181})) Then File_List.Add(S)
        ' Trimming removes from the front. For example, 12 entries lose indices 0 and 1.
        If File_List.Count > 10 Then File_List.RemoveRange(0, File_List.Count - 10)
        ' Old menu items are disposed before Clear, because Clear only detaches them.
        For Each It In mw.MW_MNU_Last_Files.DropDownItems.OfType(Of ToolStripItem).ToList : It.Dispose() : Next
        mw.MW_MNU_Last_Files.DropDownItems.Clear()
        ' The loop runs backwards so the newest file is at the top. Each item keeps I, its index
        ' in File_List, and shows the path shortened to 50 characters in quotes.
        For I As Int32 = File_List.Count - 1 To 0 Step -1 : mw.MW_MNU_Last_Files.DropDownItems.Add(New MenuItemControl(Str_Gen.Decode(New Integer() {158, 199, 546, 588, 658, 831, 199, 578, 763, 814, 834, 871, 30, 146, 460, 559, 864, 73}), I, Chr(34) & Shorten_Start(File_List(I), 50, Str_Gen.Decode(New Integer() {215, 378, 563})) & Chr(34), False)) : Next
    End Sub

    Sub State_CAM(R As Boolean)
        ' Passing R to c_Setting makes every Sync call below either read or write.
        Dim Setting As New c_Setting(AppPaths.Files.Tool, R, "", "", False, "")
        With Setting
            ' The whole block runs only when CheckType accepts the file.
            If .CheckType(Str_Gen.Decode(New Integer() {439, 443, 467, 491, 723, 986, 164, 366, 428})) Then
                ' When reading, a stored tool version that differs from Version.Tool_Version
                ' causes TempDir to be cleared.
                If R AndAlso .ReadDouble(Str_Gen.Decode(New Integer() {478, 717, 899, 986, 114, 326, 857})) <> Version.Tool_Version Then Call Clear_Temp_Files(AppPaths.Dirs.TempDir, 0)
                ' The hash is built after Change_ID is synced, so it reflects the value just read.
                ' When reading, if the CAM file exists and its stored hash differs from the
                ' computed 8-character string, Change_ID is forced to 10000.
                .SyncPoint(modul_paint.Screen.Grid, Str_Gen.Decode(New Integer() {151, 156, 247, 430}), Double.MinValue, Double.MaxValue) : .SyncPoint(modul_paint.Screen.Arbeitsbereich, Str_Gen.Decode(New Integer() {46, 286, 433, 558, 664, 842, 860, 993, 132}), Double.MinValue, Double.MaxValue) : .SyncDouble(Usage.Change_ID, Str_Gen.Decode(New Integer() {279, 578}), Nothing, Usage.Change_ID, Double.MaxValue, False) : Dim p As New HashBuilder : p.H(Usage.Change_ID) : p.H(Usage.Art_ist()) : If .IsReading AndAlso IO_funktionen.File_Exists(AppPaths.Files.CAM_Path) AndAlso .ReadString(Str_Gen.Decode(New Integer() {279, 578, 763, 194, 250}), "") <> p.To_Str(8, False) Then Usage.Change_ID = 10000
                ' The hash is written only on write, so the read path above compares against the
                ' previous save.
                If .IsWriting Then .SyncString(p.To_Str(8, False), Str_Gen.Decode(New Integer() {279, 578, 763, 194, 250}), Nothing)
                ' After syncing, an Update_Type containing the decoded marker is reset to "".
                .SyncString(AppPaths.Update_Type, Str_Gen.Decode(New Integer() {533, 650, 871, 53, 279, 692, 872, 232, 241, 443, 640, 857}), Nothing) : If AppPaths.Update_Type.Contains(Str_Gen.Decode(New Integer() {306, 378})) Then AppPaths.Update_Type = ""
                .IO_Date(Update.Last_Update_Check, Str_Gen.Decode(New Integer() {233, 444, 510, 658, 882, 982, 232, 276, 872, 118, 214, 314, 439, 811, 872, 443, 546}))
                For Each TP As ToolProperty In [Enum].GetValues(GetType(ToolProperty))
                    ' Only properties with Can_Hide have their Show flag stored, each under a key
                    ' suffixed with the enum name.
                    If Tool_Init.TP(TP).Can_Hide Then .SyncBool(Tool_Init.TP(TP).Show, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 78, 233, 272, 282, 287, 458, 723, 848, 916, 117, 576, 888, 97, 272, 498, 970, 986, 25}) & TP.ToString, Nothing)
                Next
                .SyncString(TLS.ActivePs, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 78, 279, 428, 640, 760, 855, 970, 997, 1019, 173, 320, 723, 797, 997}), Nothing) : .SyncBool(CR, Str_Gen.Decode(New Integer() {303, 497, 563, 872, 78, 439, 510, 857, 882, 888, 443, 972, 247, 284, 439, 811, 815, 899, 73, 443, 923, 115, 443, 872}), Nothing)
                .SyncDouble(Def_Anbindungslänge, Str_Gen.Decode(New Integer() {533, 851, 986, 138, 303, 907, 986, 308, 468, 558, 871, 73, 173, 276}), Nothing, Double.MinValue, Double.MaxValue, False)
                .IO_Dict(Screens_CAM, Str_Gen.Decode(New Integer() {75, 677, 717, 993, 378, 498, 811}))
                ' Known_Fractions and DowelSettings receive the same Setting object, so their
                ' entries go into this file before Save.
                Known_Fractions.Persist(Setting)
                .SyncStringList(File_List, Str_Gen.Decode(New Integer() {10, 118, 443, 692, 871, 30, 188, 461, 864, 906, 73, 429}), ";") : .SyncStringList(Bookmarks, Str_Gen.Decode(New Integer() {303, 643, 760, 899, 917, 73, 166, 366, 607, 30, 52, 72, 145, 315, 378, 479, 692, 33, 295, 558, 795}), Str_Gen.Decode(New Integer() {475})) : .SyncStringList(OF_Offsets, Str_Gen.Decode(New Integer() {533, 851, 872, 118, 248, 258, 280, 797, 871, 30}), ";")
                DowelSettings.Save(Setting)
                .Save()
            End If
        End With
    End Sub

    Sub Setup_CAM(D As String, R As Boolean, Optional Preset As String = "")
        ' Nothing is written when the setup is unchanged. Reading always proceeds.
        If Not R AndAlso Not CAM_Setup_Changed Then Exit Sub
        Dim Setting As New c_Setting(D, R, Preset, "", False, "")
        With Setting
            If .CheckType(Str_Gen.Decode(New Integer() {439, 443, 467, 491, 723, 797, 997, 378, 607, 811, 815, 855})) Then
                ' Scale is synced with 0.8 and screen height / 800 as bounds, e.g. 1600 px gives
                ' 2. Fonts are rescaled afterwards so they follow the synced value.
                .SyncDouble(modul_paint.Scale, Str_Gen.Decode(New Integer() {169, 276, 313, 666, 677, 814, 972, 73}), Nothing, 0.8, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 800, False) : Call ControlFields.Rescale_Fonts()
                .SyncString(Sprache.LNG, Str_Gen.Decode(New Integer() {233, 444, 899, 73, 429, 726, 30, 443}), Nothing) : .SyncString(Sprache_Basis.LNG, Str_Gen.Decode(New Integer() {168, 264, 546, 599, 899, 132, 578, 763, 848, 899, 1013, 314, 379, 444, 899, 73, 429, 726, 30, 443}), Nothing)
                .SyncString(DXF_Editor, Str_Gen.Decode(New Integer() {533, 598, 112, 596, 650, 893, 917, 972, 232, 433}), Nothing)
                ' Each unit enum is synced with a list of allowed units and a fallback. Length_DXF
                ' and Length_STL fall back to Ask.
                .SyncEnum(Length_DXF, Str_Gen.Decode(New Integer() {233, 605, 871, 73, 173, 276, 285, 688, 815, 232, 336, 458, 731, 198, 246}), Nothing, c_Units.U_Ask_Längen, Unit2.Ask)
                .SyncEnum(Length_STL, Str_Gen.Decode(New Integer() {233, 605, 871, 73, 173, 276, 285, 688, 815, 232, 336, 458, 666, 986, 1002}), Nothing, c_Units.U_Ask_Längen, Unit2.Ask)
                .SyncEnum(Length_Calleza, Str_Gen.Decode(New Integer() {233, 605, 871, 73, 173, 276, 285, 688, 815, 232, 336, 458, 650, 215, 287, 386, 480, 593, 855}), Nothing, c_Units.U_Längen, Unit2.mm)
                .SyncEnum(Length_CNC, Str_Gen.Decode(New Integer() {233, 605, 871, 73, 173, 276, 285, 688, 815, 232, 336, 458, 559, 972, 166}), Nothing, c_Units.U_Längen, Unit2.mm)
                .SyncEnum(Feed_Calleza, Str_Gen.Decode(New Integer() {37, 182, 378, 857, 319, 688, 815, 232, 336, 458, 650, 215, 287, 386, 480, 593, 855}), Nothing, c_Units.U_Vorschub, Unit2.mm_min)
                .SyncEnum(Feed_CNC, Str_Gen.Decode(New Integer() {37, 182, 378, 857, 319, 688, 815, 232, 336, 458, 559, 972, 166}), Nothing, c_Units.U_Vorschub, Unit2.mm_min)
                .SyncEnum(Feed_Vc, Str_Gen.Decode(New Integer() {37, 182, 378, 857, 319, 688, 815, 232, 336, 458, 143, 173}), Nothing, c_Units.U_Vorschub, Unit2.m_min)
                .SyncEnum(Unit_Spandicke, Str_Gen.Decode(New Integer() {439, 650, 658, 831, 71, 303, 332, 658, 991, 117, 192, 247, 429, 563, 200, 236, 273, 430, 972}), Nothing, c_Units.U_Spandicken, Unit2.Prozent)
                .SyncDouble(Sicherheitshöhe, Str_Gen.Decode(New Integer() {439, 454, 558, 743, 860, 1013, 173, 350, 692, 923, 279, 479, 607, 899, 247}), Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncDouble(Fly_Low, Str_Gen.Decode(New Integer() {233, 559, 795, 44, 461, 30, 173}), Nothing, Double.MinValue, Double.MaxValue, False)
                .SyncBool(Gleichlauf, Str_Gen.Decode(New Integer() {439, 454, 872, 968, 166, 308, 321, 479, 864, 378, 872, 917, 73}), Nothing)
                .SyncBool(Z0_Unten, Str_Gen.Decode(New Integer() {441, 503, 851, 8, 214, 282, 385, 679, 864, 247, 443, 692, 811, 895, 943, 173, 249, 378, 430, 443}), Nothing)
                ' The start and end strategies are synced without a list or fallback.
                .SyncEnum(Startstrategie, Str_Gen.Decode(New Integer() {279, 392, 872, 970, 972, 1013, 97, 266, 280, 287, 907, 910, 250, 458, 723, 986, 443, 760, 763, 1019, 250, 267}), Nothing, Nothing, Nothing)
                .SyncEnum(Endstrategie, Str_Gen.Decode(New Integer() {279, 392, 872, 970, 972, 1013, 97, 266, 339, 498, 570, 761, 75, 106, 443, 760, 763, 1019, 250, 267}), Nothing, Nothing, Nothing)
                .SyncString(Steuerungspreset, Str_Gen.Decode(New Integer() {439, 628, 857, 30, 443, 872, 886, 378, 558, 899, 53, 279, 692, 993, 429, 797, 997}), Nothing)
                .SyncBool(Tips_Hide, Str_Gen.Decode(New Integer() {771, 851, 232, 287, 314, 553, 562, 563, 872, 117, 166, 345, 433}), Nothing)
                ' Tool data and key bindings go into the same Setting, so a single Save covers
                ' them.
                Call c_Tools.OS(Setting)
                Call KEYS_OS(Setting, Str_Gen.Decode(New Integer() {439, 443, 467}))

                .Save()
            End If
        End With
    End Sub

    Sub Beenden()
        ' A repeated call returns here, so the sequence below runs at most once.
        If ReadAndSet(Prog_Is_Closing) Then Exit Sub

        ' The machine is stopped before any settings are written.
        Call CncMachine.Stoppen(True)
        Update_Check()
        If Not Dont_Save Then TLS.Save()
        ' From here on each call passes False or write mode, storing the current state.
        Call Setup_CAM(AppPaths.Files.CAM_Path, False, "")
        Call State_CAM(False)
        ' The CNC settings and state are stored only in CNC mode.
        If Version.CNC_Mode Then Call CncMachine.OS_Settings(AppPaths.Files.CNC_Working, False, "", "")
        If Version.CNC_Mode Then Call CncMachine.OS_State(AppPaths.Files.CNC_Current_Settings, False)
        Call Standards.OS(AppPaths.Files.ModeDir(), False)
        Call PP.ReadWriteSettings(AppPaths.Files.PP_Path, False, "")

        ' Change_ID is stored as text through Einstellung as well.
        Call Hilfsfunktionen.Einstellung(Str_Gen.Decode(New Integer() {279, 578, 588, 658}), Str_Gen.Decode(New Integer() {478, 482, 692}), CStr(Usage.Change_ID))

        ' The temporary folders are cleared with different numeric arguments for each.
        Call Clear_Temp_Files(AppPaths.Dirs.TempDir, 10000)
        Call Clear_Temp_Files(AppPaths.Dirs.Temp_Images, 100)
        Call Clear_Temp_Files(AppPaths.Dirs.Snapshot_Dir, 0)
        ' Outside CNC mode, a DXF session with items still loaded is saved before the program
        ' exits.
        If Not Version.CNC_Mode AndAlso PM = ProcessingMode.DXF AndAlso OBJ.Items.Count > 0 Then mw.Save(True)
        ' Application.Exit comes last, after every store has been written.
        Windows.Forms.Application.Exit()
    End Sub

End Module
End Namespace
