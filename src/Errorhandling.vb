' Collects diagnostic text about the system, the CNC state, recent events and an exception, and
' uploads it along with optional configuration, project and file attachments. Report_Error builds
' one ID with Error_ID and sends every part under that ID to the same web script. ReadAndSet on
' the module-wide Report_Sent flag decides whether Report_Error leaves at once. Event_History is a
' public ten-entry ring buffer, and Error_Str prints its contents newest first.
Namespace Calleza
Public Module Errorhandling
    Public Event_History As New Ring_Buffer(10)
    Private Report_Sent As Boolean = False

    Public Function Win_Version() As String
        Try
            Dim Bit As String = SelectText(Environment.Is64BitOperatingSystem, " 64", " 32")
            With My.Computer.Info.OSFullName.ToUpperInvariant.Trim
                ' The substring checks on the uppercased OS name run in this order. For example,
                ' "Microsoft Windows 10 Pro" on a 64-bit system gives "WIN 10 64", and a name that
                ' matches none falls back to the full uppercased name.
                If .Enthält("WINDOWS XP") Then Return "WIN XP" + Bit
                If .Enthält("VISTA") Then Return "WIN VISTA" + Bit
                If .Enthält("WINDOWS 7") Then Return "WIN 7" + Bit
                If .Enthält("WINDOWS 8") Then Return "WIN 8" + Bit
                If .Enthält("WINDOWS 10") Then Return "WIN 10" + Bit
                If .Enthält("WINDOWS 11") Then Return "WIN 11" + Bit
                If .Enthält("SERVER") Then Return "WIN SERVER" + Bit
                Return "WIN " + .ToString + Bit
            End With
        Catch ex As Exception
            Return "WIN EX!"
        End Try
    End Function

    ''' <summary>
    ''' Joins the machine ID from Lizenz.Rechner_ID with the absolute hash of the stack trace, so
    ''' the same failure point on the same machine gives the same ID. Without an exception, the hash
    ''' of the current time is used instead.
    ''' </summary>
    Public Function Error_ID(ByVal E As Exception) As String
        If E Is Nothing Then Return Lizenz.Rechner_ID() + "_" + CStr(Math.Abs(Now.GetHashCode))
        Return Lizenz.Rechner_ID() + "_" + CStr(Math.Abs(E.StackTrace.GetHashCode))
    End Function

    Public Function Error_Str(ByVal E As Exception, Optional Comment As String = "") As String
        Error_Str = ""
        'Kommentar & Zusatzinfo
        Error_Str += "Kommentar: " + Comment + Separatorline
        Error_Str += "OS: " + Win_Version() + vbNewLine
        ' Available physical memory is divided by MB (1048576) and shown in whole megabytes.
        Error_Str += "Mem: " + Microsoft.VisualBasic.Format(My.Computer.Info.AvailablePhysicalMemory / MB, "0") + vbNewLine
        Error_Str += "Time: " + Microsoft.VisualBasic.Format(Process.GetCurrentProcess.StartTime.Sekunden, "0.00") + Separatorline

        'CNC
        If Version.CNC_Mode Then
            Error_Str += "Firmware: " + CncMachine.Firmware.FW.ToString + vbNewLine
            Error_Str += "CNC Modes: " + CncMachine.CM_Log.ToString + Separatorline
        End If

        'Frame & Exception
        Error_Str += "Events: " + Event_History.ToString + Separatorline
        If Not E Is Nothing Then Error_Str += "Exception: " + E.Message + Separatorline
        If Not E Is Nothing Then Error_Str += "Source: " + E.Source + Separatorline
        If Not E Is Nothing Then Error_Str += "Trace: " + E.StackTrace + Separatorline

        Error_Str += "Debug: " + vbNewLine + Debugging.DB_TXT
    End Function

    ''' <summary>
    ''' Each part is sent only when its flag is set, and Kommentar goes into the report text. Any
    ''' failure while building or sending is swallowed, so the caller never sees an exception from
    ''' here.
    ''' </summary>
    Public Sub Report_Error(ByVal E As Exception, ByVal Kommentar As String, ByVal Comment As Boolean, Optional ByVal Config As Boolean = False, Optional ByVal Project As Boolean = False, Optional ByVal Files As Boolean = False)
        Try
            If ReadAndSet(Report_Sent) Then Exit Sub

            Dim ID = Error_ID(E)
            Dim WS As String = "statistik/error12.php"
            If Comment Then Web.Send_File(Write_Textdatei(Temp_File(), Error_Str(E, Kommentar), TextEncoding.UTF8), "Fehlerbericht.txt", WS, ID, True)

            If Config Then For Each F In {AppPaths.Files.CAM_Path, AppPaths.Files.Tool, AppPaths.Files.ModeDir, AppPaths.Files.PP_Path, AppPaths.Files.CNC_Working, AppPaths.Files.CNC_Current_Settings} : Web.Send_File(F, "", WS, ID, False) : Next
            ' In a single-line If, all three statements depend on the condition. The project is
            ' saved to a temp file and sent only in DXF mode.
            If Project AndAlso PM = ProcessingMode.DXF Then Dim tmp = Temp_File() : Projekt_Speichern(tmp, False, False) : Web.Send_File(tmp, "Projekt.e12", WS, ID, False)
            ' Files from File_List are sent from the last entry to the first.
            If Files Then For i = File_List.Count - 1 To 0 Step -1 : Web.Send_File(File_List(i), "", WS, ID, False) : Next
        Catch ex As Exception
        End Try
    End Sub


    Public Sub Send_Errors()
    End Sub

End Module
End Namespace
