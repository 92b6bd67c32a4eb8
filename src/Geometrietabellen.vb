Namespace Calleza
Module Geometrietabellen


    Public SAC_Cache As New Dictionary(Of Int32, Int32())
    Public SAC_Lock As Object = New Object

    Public Function Get_SinAcos(R As Int32) As Int32()
        SyncLock SAC_Lock
            If Not SAC_Cache.ContainsKey(R) Then
                SAC_Cache(R) = New Int32(R) {}

                For A As Int32 = 0 To R
                    SAC_Cache(R)(A) = R * Winkelfunktionen.Sin(Winkelfunktionen.Acos(A / R))
                Next
            End If
            Return SAC_Cache(R)
        End SyncLock
    End Function

End Module
End Namespace
