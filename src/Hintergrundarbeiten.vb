' Machines queued contours one at a time on a BackgroundWorker. DoWork takes the contour chosen by
' Shortest_CC from CC_Stack, builds its carve item into the shared CC_Item and removes the
' contour. RunWorkerCompleted then adds that item to OBJ.Items, refreshes the view and restarts
' the worker until the stack is empty.
Imports System.ComponentModel

Namespace Calleza
Module Hintergrundarbeiten
    Public CC_Stack As New List(Of Contour2)
    Public CC_Lock As New Object
    Friend WithEvents CarveWorker As New BackgroundWorker
    Dim CC_Item As MachiningItem

    Private Sub CC_Work() Handles CarveWorker.DoWork

        EscapePressed = False

        Dim XK As Contour2
        ' Shortest_CC locks CC_Lock again; Monitor is reentrant, so nesting on one thread does not
        ' block.
        SyncLock CC_Lock
            XK = Shortest_CC() : CAM_MSG("Carve_Progress", New String() {CStr(CC_Stack.Count)}, Double.MinValue, False)
        End SyncLock
        ' Cleared first so that a failed build leaves Nothing, and CC_Complete does not add the
        ' previous item a second time; the Finally still drops the contour, so the queue shrinks.
        CC_Item = Nothing
        Try
            CC_Item = New MachiningItem(SelectionKind.Carve, XK, True, 0, False, False, "", Double.MinValue, "")
        Finally
            SyncLock CC_Lock : CC_Stack.Remove(XK) : End SyncLock
        End Try
    End Sub

    Private Sub CC_Complete() Handles CarveWorker.RunWorkerCompleted
        Try
            If CC_Item IsNot Nothing Then OBJ.Items.Add(CC_Item)
            mw.Update_MW(RenderQuality.Overlay) : Suggest_Repaint(False)
            SyncLock CC_Lock
                If CC_Stack.Count > 0 Then CarveWorker.RunWorkerAsync() Else CAM_MSG_CLR("Carve_Progress", ResetState.None)
            End SyncLock
        Catch ex As Exception
            CC_Stack.Clear()
        End Try
    End Sub

    Private Function Shortest_CC() As Contour2
        '"ACHTUNG!!!"
        ' Nur aus dem Hintergrund aufrufen
        Shortest_CC = Nothing
        Dim Min_Length = Double.MaxValue
        SyncLock CC_Lock
            For Each XK In CC_Stack
                Konturen.SIL(Shortest_CC, XK.Länge(), Min_Length, XK)
            Next
        End SyncLock
    End Function


End Module
End Namespace
