' Works out, once per process, where the program keeps its settings, shared data, temporary files
' and shipped files, and reads the command line along the way. The shared constructor of Dirs
' first scans the arguments into Profile, CMDL_Open_Setup and CMDL_Open_File, then derives the
' base folders and passes every subfolder through Dir_Create. Files builds its paths in its own
' shared initializers by appending names to Dirs fields, so any first use of Files runs the Dirs
' constructor before a single path is formed. Folders under AppDataDir are the same for all
' profiles, while ProfileDir depends on the Profile argument.
Namespace Calleza
Module AppPaths
    ''' <summary>
    ''' Set by the Dirs constructor when a command-line argument passes the Gleich test against a
    ''' string from Str_Gen.Decode, and False otherwise.
    ''' </summary>
    Public CMDL_Open_Setup As Boolean = False
    ''' <summary>
    ''' Set by the Dirs constructor to an argument for which File_Exists holds. With several such
    ''' arguments the last one wins, and it stays empty when none matches.
    ''' </summary>
    Public CMDL_Open_File As String = ""
    ''' <summary>
    ''' Read from the command line before any folder is built, because ProfileDir is derived from
    ''' it. Empty means no profile folder of its own.
    ''' </summary>
    Public Profile As String = ""
    ''' <summary>Stored with the CAM state; a value holding a path separator is dropped.</summary>
    Public Update_Type As String = ""
    ''' <summary>Shown instead of a text that grew to exactly 10003 characters.</summary>
    Public Clicken As String = ""
    ''' <summary>
    ''' Folder paths as strings. Every folder set in the constructor ends with the
    ''' Str_Gen.Decode({306}) suffix, so Files and other callers can append file names directly.
    ''' </summary>
    Public Class Dirs
        Public Shared CommonDataDir As String = "", ProfileDir As String = "", AppDataDir As String = "", StartupDir As String = ""
        Public Shared SubDir1 As String = "", SubDir2 As String = "", SubDir3 As String = "", ImageDir As String = ""
        Public Shared SubDir4 As String = "", SubDir5 As String = "", SubDir6 As String = "", SubDir7 As String = ""
        Public Shared TempDir As String = "", SubDir8 As String = ""
        Public Shared Templates As String = "", Backups As String = "", Fonts As String = "", Kundenbilder As String = ""
        Public Shared Snapshot_Dir As String = "", Tools_Snapshots As String = "", Temp_Images As String = "", Languages As String = "", Hardware As String = ""
        ''' <summary>
        ''' The last folders used in the project and CNC file dialogs (the dialogs set them).
        ''' </summary>
        Public Shared Workingdir As String = "", CNC_Workingdir As String = ""
        ''' <summary>
        ''' Runs once, on first access to any shared member of Dirs. The argument scan has to come
        ''' first because the folder names use Profile.
        ''' </summary>
        Shared Sub New()
            ' Starts at 1 because element 0 of GetCommandLineArgs is the program itself.
            For I = 1 To System.Environment.GetCommandLineArgs.CNT
                Dim S As String = System.Environment.GetCommandLineArgs(I)
                ' The tests are tried in order, so an argument that passes the first test is taken
                ' as a profile even if it also names an existing file.
                If S.Enthält(Str_Gen.Decode({279, 392, 872, 247, 433, 864, 73, 722})) Then
                    ' Profile is cut out of the argument with Ab_Last at a decoded character and
                    ' trimmed. A later profile argument replaces an earlier one.
                    Profile = S.Ab_Last(CChar(Str_Gen.Decode({93})), False).Trim
                ElseIf S.Gleich(Str_Gen.Decode({75, 102, 343, 658, 232})) Then
                    CMDL_Open_Setup = True
                ElseIf File_Exists(S) Then
                    CMDL_Open_File = S
                End If
            Next
            ' CommonDataDir is the machine-wide application data folder, so every user of the
            ' machine shares these files. StartupDir is the folder the executable runs from.
            CommonDataDir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & Str_Gen.Decode({306})
            StartupDir = Application.StartupPath & Str_Gen.Decode({306})
            ' At this point ProfileDir holds only the common base folder. The next two statements
            ' read this intermediate value, so AppDataDir must be computed before ProfileDir is
            ' reassigned.
            ProfileDir = Dir_Create(CommonDataDir & Str_Gen.Decode({56, 215, 287, 386, 480, 593, 855})) & Str_Gen.Decode({306})
            AppDataDir = Dir_Create(ProfileDir & Str_Gen.Decode({478, 482, 692})) & Str_Gen.Decode({306})
            ' With Profile empty, the appended part is "" and ProfileDir ends up the same string
            ' as AppDataDir. With a profile, one more folder is added, named by a decoded string
            ' followed by Profile, after each occurrence of another decoded string in Profile is
            ' replaced.
            ProfileDir = Dir_Create(ProfileDir & Str_Gen.Decode({478, 482, 692}) & SelectText(Profile <> "", Str_Gen.Decode({737}) & Profile.Replace(Str_Gen.Decode({297}), Str_Gen.Decode({737})), "")) & Str_Gen.Decode({306})
            ' The folders from here on hang off AppDataDir, not ProfileDir, so they are the same
            ' whichever profile is active.
            SubDir1 = Dir_Create(AppDataDir & Str_Gen.Decode({233, 250, 273})) & Str_Gen.Decode({306})
            ImageDir = Dir_Create(AppDataDir & Str_Gen.Decode({75, 192, 214})) & Str_Gen.Decode({306})
            SubDir4 = Dir_Create(AppDataDir & Str_Gen.Decode({364, 972, 192})) & Str_Gen.Decode({306})
            SubDir5 = Dir_Create(AppDataDir & Str_Gen.Decode({37, 203, 857, 30, 52})) & Str_Gen.Decode({306})
            SubDir2 = Dir_Create(AppDataDir & Str_Gen.Decode({439, 643, 692, 811, 872})) & Str_Gen.Decode({306})
            SubDir6 = Dir_Create(AppDataDir & Str_Gen.Decode({364, 733, 793, 811, 970, 192, 248, 433, 658, 899})) & Str_Gen.Decode({306})
            SubDir7 = Dir_Create(AppDataDir & Str_Gen.Decode({303, 640, 795, 864, 132, 166, 366, 428, 429})) & Str_Gen.Decode({306})
            ' TempDir is also the parent of the undo, tool snapshot and temporary image folders
            ' below, so it must be set before them.
            TempDir = Dir_Create(AppDataDir & Str_Gen.Decode({303, 558, 864})) & Str_Gen.Decode({306})
            SubDir8 = Dir_Create(AppDataDir & Str_Gen.Decode({364, 511, 692, 795, 817, 232})) & Str_Gen.Decode({306})
            Templates = Dir_Create(AppDataDir & "Templates") & Str_Gen.Decode({306})
            Backups = Dir_Create(AppDataDir & "Backups") & Str_Gen.Decode({306})
            Fonts = Dir_Create(AppDataDir & "Fonts") & Str_Gen.Decode({306})
            Kundenbilder = Dir_Create(AppDataDir & "Pictures") & Str_Gen.Decode({306})
            Languages = Dir_Create(AppDataDir & "Languages") & Str_Gen.Decode({306})
            ' Undo snapshots and the item snapshots they name, cleared with them. Tool snapshots
            ' are never cleared: a tool keeps its snapshot name while unchanged.
            Snapshot_Dir = Dir_Create(TempDir & "Undo") & Str_Gen.Decode({306})
            Tools_Snapshots = Dir_Create(TempDir & "Tools") & Str_Gen.Decode({306})
            Temp_Images = Dir_Create(TempDir & "Images") & Str_Gen.Decode({306})
            ' Shipped with the program: programmer presets, avrdude and its helpers.
            Hardware = Dir_Create(StartupDir & "Hardware") & Str_Gen.Decode({306})
        End Sub
    End Class
    ''' <summary>
    ''' Full file paths, each computed once when Files is first used. Later changes to Dirs fields
    ''' are not reflected in them.
    ''' </summary>
    Public Class Files
        Public Shared Path01 As String = Dirs.ProfileDir & Str_Gen.Decode({364, 511, 692, 795, 817, 232, 270, 315, 377, 433, 658, 991, 443, 143, 272, 366})
        Public Shared Path02 As String = Dirs.ProfileDir & Str_Gen.Decode({364, 511, 692, 795, 817, 232, 270, 315, 341, 857, 30, 114, 143, 272, 366})
        Public Shared Path03 As String = Dirs.ProfileDir & Str_Gen.Decode({439, 972, 166, 635, 21, 283, 857, 232, 804, 986, 164, 295, 692, 714, 976, 166})
        Public Shared Path04 As String = Dirs.ProfileDir & Str_Gen.Decode({439, 972, 166, 635, 21, 283, 857, 232, 272, 433, 797, 864, 157, 461, 804, 132})
        ''' <summary>
        ''' Path05 hangs off AppDataDir, so unlike the ProfileDir-based paths around it, it is
        ''' shared across profiles.
        ''' </summary>
        Public Shared Path05 As String = Dirs.AppDataDir & Str_Gen.Decode({771, 818, 968, 141, 227, 546, 558, 899, 319, 461, 804, 132})
        Public Shared Path06 As String = Dirs.ProfileDir & Str_Gen.Decode({303, 640, 662, 986, 138, 376, 30, 247})
        Public Shared Path16 As Object = Dirs.ProfileDir & Str_Gen.Decode({75, 244, 907, 910, 250, 287, 430, 534, 799, 186, 287})
        Public Shared Path07 As String = Dirs.ProfileDir & Str_Gen.Decode({303, 640, 662, 986, 138, 364, 443, 558})
        Public Shared Path08 As String = Dirs.ProfileDir & Str_Gen.Decode({279, 295, 437, 658, 1019, 17, 143, 272, 366})
        Public Shared Path09 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({75, 102, 343, 378, 607, 811, 815, 855, 200, 559, 593, 855, 856, 939, 968, 132})
        Public Shared Path10 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({75, 102, 343, 378, 607, 811, 815, 855, 200, 559, 972, 166, 471, 774, 804, 132})
        Public Shared Path11 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({75, 102, 343, 378, 607, 811, 815, 855, 200, 405, 563, 647, 774, 804, 132})
        Public Shared Path12 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({75, 244, 907, 118, 214, 314, 559, 593, 855, 856, 939, 968, 132})
        Public Shared Path13 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({75, 244, 907, 118, 214, 314, 559, 972, 166, 471, 774, 804, 132})
        Public Shared Path14 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({303, 497, 563, 872, 916, 923, 143, 272, 366})
        Public Shared Path15 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({233, 293, 431, 692, 871, 917, 937, 17, 143, 272, 366})
        Public Shared Path17 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({533, 598, 112, 605, 990, 182, 249, 336, 390, 143, 198, 246})
        ''' <summary>
        ''' Path18 and Path20 sit in SubDir6, which lies under AppDataDir, so they too are shared
        ''' across profiles.
        ''' </summary>
        Public Shared Path18 As String = AppPaths.Dirs.SubDir6 & Str_Gen.Decode({177, 444, 479, 797, 860, 1013, 106, 764, 799, 118, 164})
        Public Shared Path19 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({75, 102, 343, 378, 607, 811, 815, 855, 200, 771, 815, 860, 937, 118, 391, 640, 993, 314, 322, 692, 872, 970, 972, 1013, 97, 378, 479, 811, 815, 836, 939, 968, 132})
        Public Shared Path20 As String = AppPaths.Dirs.SubDir6 & Str_Gen.Decode({56, 378, 972, 145, 272, 443, 641, 799, 832, 972})
        Public Shared Path21 As String = AppPaths.Dirs.ProfileDir & Str_Gen.Decode({533, 623, 795, 112, 345, 404, 923, 939, 968, 132})
        ' The first six are the settings files Zipper exports and restores together.
        Public Shared CAM_Path As String = Dirs.ProfileDir & "CAM_Setup.txt"
        Public Shared Tool As String = Dirs.ProfileDir & "CAM_State.txt"
        Public Shared PP_Path As String = Dirs.ProfileDir & "PP.txt"
        Public Shared CNC_Working As String = Dirs.ProfileDir & "CNC_Setup.txt"
        Public Shared CNC_Current_Settings As String = Dirs.ProfileDir & "CNC_State.txt"
        Public Shared Origin As String = Dirs.ProfileDir & "CNC_Origin.txt"
        Public Shared Profile_File As String = Dirs.ProfileDir & "CNC_Open.txt"
        Public Shared Tools_File As String = Dirs.ProfileDir & "Tools.e12t"
        Public Shared HW_Defaults As String = Dirs.ProfileDir & "HW_Defaults.txt"
        Public Shared HW_Settings As String = Dirs.ProfileDir & "HW_Settings.txt"
        ''' <summary>
        ''' The firmware backups live in AppDataDir and are shared by every profile. The temporary
        ''' files below go to TempDir, and the hardware files go to the folder next to the
        ''' executable.
        ''' </summary>
        Public Shared M328_Backup As String = Dirs.AppDataDir & "M328_Backup.bin"
        Public Shared M2560_Backup As String = Dirs.AppDataDir & "M2560_Backup.bin"
        Public Shared Clipboard_File As String = Dirs.TempDir & "Clipboard.e12"
        Public Shared DXF_Edit_File As String = Dirs.TempDir & "Edit.dxf"
        Public Shared CNC_Temp As String = Dirs.TempDir & "CNC_Program.nc"
        Public Shared Config_TMP As String = Dirs.TempDir & "CNC_Setup.tmp"
        Public Shared Temp_JPG As String = Dirs.Temp_Images & "Image.jpg"
        Public Shared Temp_PNG As String = Dirs.Temp_Images & "Image.png"
        Public Shared AVRDude As String = Dirs.Hardware & "avrdude.exe"
        Public Shared EEProm As String = Dirs.Hardware & "EEProm.hex"
        Public Shared Bezugsquellen As String = Dirs.Hardware & "Bezugsquellen.txt"
        ''' <summary>
        ''' Location of the running assembly on disk, taken once at initialization.
        ''' </summary>
        Public Shared ExeLocation As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        ''' <summary>
        ''' Counter behind TMP_File. Nothing here resets it, so the numbers keep rising for the life
        ''' of the process.
        ''' </summary>
        Public Shared TempCounter As Integer = 0
        ''' <summary>
        ''' Builds the path on every call, so it follows the current Version.CNC_Mode. One of two
        ''' decoded fragments is placed between a fixed decoded prefix and suffix under ProfileDir.
        ''' </summary>
        Public Shared Function ModeDir() As Object
            Return AppPaths.Dirs.ProfileDir & Str_Gen.Decode({439, 628, 857, 30, 443, 872, 886, 916, 200}) & SelectText(Version.CNC_Mode, Str_Gen.Decode({439, 972, 166}), Str_Gen.Decode({439, 443, 467})) & Str_Gen.Decode({215, 334, 872, 118})
        End Function
        Public Shared Function Tools_Def(Optional Force_Remote As Boolean = False) As String
            ' AndAlso binds tighter than OrElse. Force_Remote returns the c_Tools.Path location even
            ' when that path is empty or missing. Otherwise that location is used only if it
            ' exists.
            If Force_Remote OrElse c_Tools.Path <> "" AndAlso Dir_Exists(c_Tools.Path) Then
                ' Set_Last_Char makes c_Tools.Path end with the same character Dirs uses to finish
                ' its folders before the file name is appended. The file name is the same one the
                ' ProfileDir fallback uses.
                Return Set_Last_Char(c_Tools.Path, CChar(Str_Gen.Decode({306}))) & Str_Gen.Decode({303, 497, 563, 872, 916, 26, 377, 851, 986, 57, 143, 272, 366})
            Else
                Return AppPaths.Dirs.ProfileDir & Str_Gen.Decode({303, 497, 563, 872, 916, 26, 377, 851, 986, 57, 143, 272, 366})
            End If
        End Function
        ''' <summary>
        ''' For each of Path09, Path10 and Path11 that is missing, copies in the file found at the
        ''' same path with one decoded fragment swapped for another. Existing files are never
        ''' overwritten. If the fragment is absent, the swap leaves the path unchanged, the
        ''' existence check fails and nothing is copied.
        ''' </summary>
        Public Shared Sub V12_Update_Copy()
            For Each S In {Path09, Path10, Path11}
                If Not File_Exists(S) Then
                    If File_Exists(S.Replace(Str_Gen.Decode({306, 431, 445, 692}), Str_Gen.Decode({306, 431, 445, 658}))) Then
                        File_Copy(S.Replace(Str_Gen.Decode({306, 431, 445, 692}), Str_Gen.Decode({306, 431, 445, 658})), S)
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Returns a TempDir name built from D (with the decoded placeholder replaced by the
        ''' strings in P), a decoded separator, the TempCounter value formatted with a decoded
        ''' pattern, a decoded character and Ext. Each call advances TempCounter through
        ''' IntHelper.Pre_Inc, so repeated calls with the same D and Ext give different names.
        ''' </summary>
        Public Shared Function TMP_File(D As String, Ext As String, Optional P() As String = Nothing) As String
            If P IsNot Nothing Then
                For I = 0 To P.CNT
                    D = D.Replace(Str_Gen.Decode({39, 250}), P(I))
                Next
            End If
            Return Dirs.TempDir & D & Str_Gen.Decode({737}) & Microsoft.VisualBasic.Strings.Format(IntHelper.Pre_Inc(TempCounter, 1), Str_Gen.Decode({405, 563, 610, 793})) & Str_Gen.Decode({215}) & Ext
        End Function
    End Class
End Module
End Namespace
