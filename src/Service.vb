' Queues BinaryFile objects for a polling write loop. UNDO_WRITE_FILE pushes under F_Cache_Lock
' and raises the busy flag. F_Cache_Fred pops the most recently pushed file and calls Cache_Write.
' F_Cache_Wait polls every 10 ms until the flag clears.
Imports System.Threading

Namespace Calleza
Module Service

    Public _F_Cache_Busy As Boolean
    Public F_Cache_Lock As New Object
    Public F_Cache_Stack As New Stack(Of BinaryFile)
    Public F_Cache_Service As Thread


    Public Sub F_Cache_Fred()
        Do
            If F_Cache_Stack.Count = 0 Then Sleep(100) : Continue Do

            Dim F As BinaryFile

            SyncLock F_Cache_Lock
                F = F_Cache_Stack.Pop
            End SyncLock

            F.Cache_Write()

            SyncLock F_Cache_Lock
                ' The flag clears only after a write finishes with nothing queued, so F_Cache_Wait
                ' outlasts the final write.
                _F_Cache_Busy = (F_Cache_Stack.Count > 0)
            End SyncLock

        Loop
    End Sub

    Public Sub UNDO_WRITE_FILE(F As BinaryFile)


        SyncLock F_Cache_Lock
            _F_Cache_Busy = True
            F_Cache_Stack.Push(F)
        End SyncLock

    End Sub

    Public Sub F_Cache_Wait()
        Do
            SyncLock F_Cache_Lock
                If Not _F_Cache_Busy Then Exit Do
            End SyncLock
            Sleep(10)
        Loop
    End Sub
End Module
End Namespace
