' Keeps a shared, lock-guarded list of translated status messages and a refresh flag for the next
' repaint. CAM_MSG checks that the text ID exists, clears the list, then adds the new entry.
' CAM_MSG_CLR removes entries under the same lock.
Namespace Calleza
Public Class c_CAM_Status_MSG
    Public MSG As String
    Public P As String() = Nothing
    Public Translated As String = ""
    Public Sub New(MSG As String, P As String())
        Me.MSG = MSG
        Me.P = P
        ' The text is translated once here, from the CAM_MSG_C_ key and the parameters.
        Translated = M_Sprache.Ü("CAM_MSG_C_" & MSG, P)
    End Sub
End Class

Public Module CAM_Status_Messages

    Public CAM_MSG_SL As New Object
    Public CAM_MSG_List As New List(Of c_CAM_Status_MSG)
    Public CAM_MSG_Refresh As Boolean = False
    Public SIM_TIP_Request As Boolean = False
    Sub CAM_MSG(ByVal MSG As String, Optional ByVal P As String() = Nothing, Optional ByVal Progress As Double = Double.MinValue, _
        Optional ByVal Immediate_Repaint As Boolean = False)
        If Sprache_Basis.ID_Exists("CAM_MSG_C_" & MSG) Then
            ' A progress of 0.4567 becomes P = {"45.67%"}, which replaces any parameters passed
            ' in.
            If Progress <> Double.MinValue Then P = {Microsoft.VisualBasic.Format(Progress, "0.00%")}
            ' With the default Reset of None, this empties the whole list, so only the new message
            ' remains.
            CAM_MSG_CLR(MSG)
            SyncLock CAM_MSG_SL
                CAM_MSG_List.Add(New c_CAM_Status_MSG(MSG, P))
                CAM_MSG_Refresh = True
            End SyncLock
            If Immediate_Repaint Then
                Neuzeichnen(RenderQuality.Overlay, "")
            End If
        End If
    End Sub
    Sub CAM_MSG_CLR(Optional ByVal MSG As String = "", Optional ByVal Reset As ResetState = ResetState.None)
        SyncLock CAM_MSG_SL
            If Reset = ResetState.None Then
                CAM_MSG_List.Clear()
                dlg_CS.CT_Status._Doc = ""
            End If
            ' Any Reset other than None or All empties the list. All removes only a matching MSG.
            If IsNotInArray(Reset, {ResetState.None, ResetState.All}) Then CAM_MSG_List.Clear()
            If MSG <> "" Then CAM_MSG_List.RemoveAll(Function(x) x.MSG = MSG)
            CAM_MSG_Refresh = True
        End SyncLock
    End Sub
End Module
End Namespace
