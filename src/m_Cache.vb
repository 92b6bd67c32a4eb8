Namespace Calleza
Module m_Cache
    Private Kontur_Cache As New Dictionary(Of ULong, Contour2)

    Function Get_Cache_Kontur(H As HashBuilder) As Contour2
        Dim U64 = H.To_U64
        ' Callers get a copy, so changes to it never reach the cached contour.
        If Kontur_Cache.ContainsKey(U64) Then Return Kontur_Cache(U64).Copy(False, False)

        'Aus Cachefile laden
        Dim K As New Contour2
        ' Calling Set_Cache_Kontur inside this lock works because SyncLock is re-entrant for the
        ' same thread.
        SyncLock File_Access_Lock
            If File_Exists(H.Cachefile) Then
                Dim BIN As New BinaryFile(H.Cachefile, True, False, False, True, False)
                BIN.IoContourItem(K)
                BIN.Close()

                'Dem Kontur-Cache hinzufügen, damit nicht immer von der Platte geladen werden muss
                Set_Cache_Kontur(H, K)
            End If
        End SyncLock

        'Kontur direkt zurück geben
        Return K.Copy(False, False)
    End Function


    Sub Set_Cache_Kontur(H As HashBuilder, K As Contour2)
        Dim U64 = H.To_U64

        'Wenn schon im Speicher. dann nichts tun (Ob CacheFile da ist ist dann auch egal)
        If Kontur_Cache.ContainsKey(U64) Then Exit Sub

        'K kopieren, dass nicht mehr veränderbar ist (egal ob in den Cache oder in die Datei geschrieben)
        SyncLock File_Access_Lock
            K = K.Copy(False, False)
            Kontur_Cache(U64) = K

            If File_Exists(H.Cachefile) Then Exit Sub
            Dim BIN As New BinaryFile(H.Cachefile, False, False, False, True, False)
            BIN.IoContourItem(K)
            BIN.Close()
        End SyncLock

    End Sub

End Module
End Namespace
