' Holds five spray programs with pulse timing, spindle sync, an auxiliary output set and blow
' parameters, syncing each under an "MMS n " key prefix; Show reports whether any program has a
' picture other than "None".
Namespace Calleza
Public Class SprayProgramSettings
    Public Name() As String = AC_STR(5, "Sprühprogramm ", 1)
    Public Picture() As String = AC_STR(5, "None")
    Public Text() As String = AC_STR(5)

    Public PulseFrequency() As Double = CreateDoubleArray(5, 2)
    Public PulseLength() As Double = CreateDoubleArray(5, 10)

    Public Spindle_Sync() As Boolean = CreateBoolArray(5, False)

    ''' <summary>
    ''' One row of 16 flags per program; each row goes to S through a single SyncBoolArrayCsv call
    ''' under one key.
    ''' </summary>
    Public AUX_OUTS()() As Boolean = CreateBoolArray2D(5, 16, False)

    ''' <summary>
    ''' BLOW_OUT starts at -1 for every program, as does Channel, which SyncSettings does not pass
    ''' to S.
    ''' </summary>
    Public BLOW_OUT() As Integer = CreateInt32Array(5, -1)
    Public BlowInterval() As Double = CreateDoubleArray(5, 0)
    Public BlowDuration() As Double = CreateDoubleArray(5, 0)

    Public Channel As Integer = -1

    Public Function Show() As Boolean
        Return Picture.Any(Function(x) x <> "None")
    End Function

    Public Sub SyncSettings(ByVal S As c_Setting)
        S.Comment("MMS")
        For N As Integer = 0 To 4
            Dim V = "MMS " & (N + 1) & " "
            S.SyncString(Name(N), V & "name")
            S.SyncString(Picture(N), V & "pic")
            S.SyncString(Text(N), V & "text")
            S.SyncDouble(PulseFrequency(N), V & "pulse frequency")
            S.SyncDouble(PulseLength(N), V & "pulse duration")
            S.SyncBool(Spindle_Sync(N), V & "spindle sync")
            S.SyncBoolArrayCsv(AUX_OUTS(N), V & "aux outputs")
            S.SyncDouble(BLOW_OUT(N), V & "blow output")
            S.SyncDouble(BlowInterval(N), V & "blow interval")
            S.SyncDouble(BlowDuration(N), V & "blow duration")
            S.Comment()
        Next
    End Sub
End Class
End Namespace
