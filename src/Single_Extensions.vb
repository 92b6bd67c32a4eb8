' Formats Singles and writes them to or reads them from a semicolon-separated hex string. STR_IO
' appends when R is False and reads from the front of S when R is True, so reads must follow the
' order of the writes.
Namespace Calleza
Module Single_Extensions

    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Function To_Str(ByVal V As Single, Optional ByVal F As String = "0.000") As String
        Return Microsoft.VisualBasic.Format(V, F)
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    <Runtime.CompilerServices.Extension>
    Public Sub STR_IO(ByRef V As Single, ByRef S As String, ByVal R As Boolean)

        Dim ZB As HexCodec.ByteSplitter
        If R = False Then
            ZB.S = V
            S = S + ZB.HEX_EXP + ";"
        End If

        If R = True Then
            ZB.HEX_IMP(Bis_First(S, ";"c, False))
            V = ZB.S
            ' Cutting off the field that was just read lets the next STR_IO call read the value
            ' after it.
            S = Ab_First(S, ";"c, True)
        End If
    End Sub
End Module
End Namespace
