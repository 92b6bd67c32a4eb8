' Holds a save-blocking flag with a user warning, message-pumping waits, read and write access to
' program settings through the VB settings store, a launcher that starts one external process from
' a profile file, and a routine that rewrites a registry value for devices matched to the
' configured ports. Dont_Save is module state that Dontsave only sets, and Check_Registry is built
' on both Einstellung forms.
Option Infer On

Namespace Calleza
Module Hilfsfunktionen
    Public Dont_Save As Boolean = False
    ''' <summary>
    ''' Sets the flag even while the program is closing; only the message box is skipped then. The
    ''' message joins three decoded texts, with the file name after the first and a line break
    ''' before the last.
    ''' </summary>
    Public Sub Dontsave(Datei As String)
        Dont_Save = True
        If Einstellungen.Prog_Is_Closing Then Exit Sub
        MsgBox(Str_Gen.Decode({364, 559, 804, 968, 266, 419, 730, 793, 795, 247, 498, 744, 123, 166, 287, 416, 584, 723, 872, 166, 206, 260, 811, 872, 899, 132, 744, 533, 658, 899, 53, 64, 226, 366, 428, 804, 190}) & Datei &
               Str_Gen.Decode({297, 684, 732, 986, 188, 256, 804, 811, 895, 165, 182, 192, 206, 273, 416, 584, 842, 198, 214, 287, 443, 717, 814, 993, 997, 1019, 141, 245, 378, 563}) & vbCrLf &
               Str_Gen.Decode({533, 587, 884, 962, 114, 173, 378, 811, 986, 188, 441, 872, 1005, 295, 320, 339, 416, 658, 986, 188, 321, 332, 336, 547, 657, 112, 206, 336, 428, 899, 1013, 295, 446, 864, 968, 972, 1019, 141, 308, 332, 650, 215, 287, 386, 480, 593, 855, 940, 46, 248, 498, 797, 319, 417, 467, 940, 405, 615, 872, 970, 972, 1013, 97, 378, 386, 498, 570, 658, 923, 168, 336, 378, 558, 899, 937, 47, 249, 273, 395, 200, 729, 991, 42, 47, 247, 314, 650, 731, 811, 917, 986, 1019, 345, 378, 498, 558, 815, 855, 564, 900, 114, 287, 416, 433, 558, 815, 858, 871, 895, 75, 272, 350, 804, 991, 47, 272, 416, 479, 744, 982, 1002, 266, 364, 433, 506, 14, 47, 475, 992, 47, 443, 899, 1019, 314, 650, 731, 811, 917, 986, 1019, 345, 378, 498, 558, 815, 855, 1019, 272, 366, 428, 804, 132, 141, 744, 773, 232, 289, 478, 760, 899, 232, 386, 804, 232, 287, 498, 790, 793, 832}))
    End Sub


    ''' <summary>
    ''' Pumps messages once, then sleeps in slices of at most 10 ms and pumps after each one. Zeit
    ''' 25 sleeps 10, 10 and 5 and pumps four times in all; zero or a negative value pumps only
    ''' once.
    ''' </summary>
    Public Sub DoEvents_Sleep(Optional Zeit As Int32 = 10)
        System.Windows.Forms.Application.DoEvents()
        Do While Zeit > 0
            Sleep(mathematik.Min(Zeit, 10)) : Zeit -= 10
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub

    Public Sub Sleep(Optional Zeit As Int32 = 10)
        Threading.Thread.Sleep(Zeit)
    End Sub

    ''' <summary>
    ''' Reads key K in section V under a fixed application name; any exception, like a missing entry
    ''' with the empty default, yields "".
    ''' </summary>
    Public Function Einstellung(K As String, V As String) As String
        Try
            Return GetSetting(Str_Gen.Decode({56, 215, 287, 386, 480, 593, 855}), V, K, "")
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Failures while saving are swallowed, so the caller gets no sign that the value was not
    ''' stored.
    ''' </summary>
    Public Sub Einstellung(K As String, V As String, S As String)
        Try
            SaveSetting(Str_Gen.Decode({56, 215, 287, 386, 480, 593, 855}), V, K, S)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Check_Registry()
        ' A missing or unparsable stored value becomes 0 before it is handed to SetIfHigher
        ' together with the global.
        IntHelper.SetIfHigher(Globale_Variablen.Registry_State.Stored_Value, S2I(Einstellung(Str_Gen.Decode({279, 578, 588, 692}), Str_Gen.Decode({478, 482, 692})), 0))
        ' Writes the global back after the merge, so the next call starts from it.
        Einstellung(Str_Gen.Decode({279, 578, 588, 692}), Str_Gen.Decode({478, 482, 692}), CStr(Globale_Variablen.Registry_State.Stored_Value))
    End Sub

    Public Function CNC_Process_Count() As Int32
        Return Process.GetProcesses().Count(Function(x As Process) x.ProcessName = Str_Gen.Decode({56, 215, 287, 386, 480, 593, 855, 121, 250, 379, 384, 972, 166}))
    End Function

    ''' <summary>
    ''' D is written to the profile file before it is quoted; an empty D leaves the file untouched
    ''' and passes an empty quoted argument.
    ''' </summary>
    Public Sub CNC_Process_Start(D As String)
        Try
            If D <> "" Then Write_Textdatei(AppPaths.Files.Profile_File, D, TextEncoding.UTF8)
            If AppPaths.Profile <> "" Then D = Str_Gen.Decode({279, 392, 872, 247, 433, 864, 73, 722}) & """" & AppPaths.Profile & """" & Str_Gen.Decode({297}) & """" & D & """" Else D = """" & D & """"

            ' Starts the executable only when no process of the counted name is running, so a
            ' repeated call does not launch a second copy.
            If CNC_Process_Count() = 0 Then Process.Start(New ProcessStartInfo(AppPaths.Dirs.StartupDir & Str_Gen.Decode({56, 215, 287, 386, 480, 593, 855, 121, 250, 379, 384, 972, 166, 471, 799, 118, 164}), D) With {.WindowStyle = ProcessWindowStyle.Normal})
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only if at least one matching device held a value above Latency that reads back
    ''' equal to Latency after the external process. Devices already at or below Latency leave the
    ''' result False, and an exception ends the loop with the result reached so far.
    ''' </summary>
    Public Function SET_FTDI_Latency(Latency As Int32, Restart As Boolean) As Boolean
        Dim ERG As Boolean = False
        Try
            Dim K As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Str_Gen.Decode({75, 80, 260, 287, 428, 546, 717, 983, 115, 272, 378, 578, 871, 30, 109, 178, 857, 30, 443, 872, 886, 983, 102, 343, 456, 785, 880, 916, 970}))
            ' Root keeps the original key, so this Using disposes it after K has been switched to
            ' the child key; the early Return disposes it as well.
            Using Root As Microsoft.Win32.RegistryKey = K
            If Not K.GetSubKeyNames.Contains(Str_Gen.Decode({37, 429, 446, 811, 815, 118, 443})) Then Return False
            K = K.OpenSubKey(Str_Gen.Decode({37, 429, 446, 811, 815, 118, 443}))
            End Using
            Using K
            For Each U As String In K.GetSubKeyNames
                Dim V As Microsoft.Win32.RegistryKey = K.OpenSubKey(U & Str_Gen.Decode({306, 673, 793, 832, 378, 379, 456, 851, 860, 993, 260, 692, 923, 405, 640, 860, 1013, 97, 386, 717, 1019, 173, 287}))
                Using V
                If V Is Nothing OrElse V.GetValue(Str_Gen.Decode({279, 511, 864, 250, 596, 763, 855, 970})) Is Nothing Then Continue For
                ' A device matches when its value contains any of the three configured port names.
                If ContainsAny(V.GetValue(Str_Gen.Decode({279, 511, 864, 250, 596, 763, 855, 970})).ToString, {Globale_Variablen.CncMachine.Port, Globale_Variablen.CncMachine.HW_Prog_COM, Globale_Variablen.CncMachine.HW_Test_COM}) Then
                    If S2I(V.GetValue(Str_Gen.Decode({233, 444, 526, 599, 871, 166, 672, 194, 444, 804, 970, 173})).ToString, 0) > Latency Then
                        'Verbindung zur laufenden CNC unterbrechen
                        Globale_Variablen.CncMachine.Stoppen(False)
                        Dim I As New ProcessStartInfo
                        I.Verb = Str_Gen.Decode({243, 433, 558, 578, 102})
                        I.FileName = Str_Gen.Decode({51, 199, 247, 784, 799, 118, 164})
                        I.Arguments = Str_Gen.Decode({100, 198, 209, 538, 578, 692, 792, 851, 864, 378, 513}) & """" & V.ToString & """" & Str_Gen.Decode({297, 343, 406, 486, 628, 788, 118, 214, 229, 350, 672, 194, 444, 804, 970, 173, 320, 343, 862, 882, 115, 578, 692, 975, 1006, 118, 386, 433, 797, 809, 997, 1016, 319, 677, 771, 803}) & CStr(Latency) & Str_Gen.Decode({297, 343, 455})
                        Try
                            ' Finally makes Restart reinitialise the connection even when starting
                            ' or waiting for the process throws.
                            Process.Start(I).WaitForExit()
                        Finally
                            If Restart Then Globale_Variablen.CncMachine.Init()
                        End Try
                        ' Re-reads the value through the same open key to decide success.
                        If S2I(V.GetValue(Str_Gen.Decode({233, 444, 526, 599, 871, 166, 672, 194, 444, 804, 970, 173})).ToString, 0) = Latency Then ERG = True
                    End If
                End If
                End Using
            Next
            End Using
        Catch ex As Exception
        End Try
        Return ERG
    End Function

End Module
End Namespace
