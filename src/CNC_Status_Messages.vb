Namespace Calleza
Public Class c_CNC_Status_MSG
    Public MSG As String
    Public P As String() = Nothing
    ''' <summary>Which reset removes the message (CNC_MSG_CLR with that state).</summary>
    Public Reset As ResetState
    Public Level As Integer
    Public Translated As String = ""
    Public Sub New(MSG As String, P As String(), Reset As ResetState, Level As Integer)
        Me.MSG = MSG
        Me.P = P
        Me.Reset = Reset
        Me.Level = Level
        Translated = M_Sprache.Ü("CNC_MSG_C_" & MSG, P)
    End Sub
End Class

''' <summary>
''' The machine window's status lines. Each message carries the reset that removes it: a new lock
''' clears the Lock messages, Init the Init ones, All everything.
''' </summary>
Public Module CNC_Status_Messages

    Public CNC_MSG_SL As New Object
    Public CNC_MSG_List As New List(Of c_CNC_Status_MSG)
    Public CNC_MSG_Refresh As Boolean = False

    ''' <summary>
    ''' Shows MSG, replacing an earlier one of the same name. Immediate_Repaint lets the window
    ''' process its paint messages at once; Level orders the lines (higher first).
    ''' </summary>
    Sub CNC_MSG(ByVal MSG As String, Optional ByVal P As String() = Nothing, Optional ByVal Reset As ResetState = ResetState.Lock,
                Optional ByVal Immediate_Repaint As Boolean = False, Optional ByVal Level As Integer = 0)
        Debugging.Write("CNC_MSG", MSG, If(P Is Nothing, "", String.Join(";", P)))
        SyncLock CNC_MSG_SL
            CNC_MSG_List.RemoveAll(Function(x) x.MSG = MSG)
            CNC_MSG_List.Add(New c_CNC_Status_MSG(MSG, P, Reset, Level))
            CNC_MSG_List.Sort(Function(a, b) b.Level.CompareTo(a.Level))
            CNC_MSG_Refresh = True
        End SyncLock
        If Immediate_Repaint Then Application.DoEvents()
    End Sub

    ''' <summary>Updates the parameters of a shown message without changing its reset.</summary>
    Sub CNC_MSG_UPD(ByVal MSG As String, Optional ByVal P As String() = Nothing)
        SyncLock CNC_MSG_SL
            Dim M As c_CNC_Status_MSG = CNC_MSG_List.Find(Function(x) x.MSG = MSG)
            If M Is Nothing Then Exit Sub
            CNC_MSG_List(CNC_MSG_List.IndexOf(M)) = New c_CNC_Status_MSG(MSG, P, M.Reset, M.Level)
            CNC_MSG_Refresh = True
        End SyncLock
    End Sub

    ''' <summary>
    ''' Removes MSG (if given) and every message whose reset is Reset; All removes every message,
    ''' None only MSG.
    ''' </summary>
    Sub CNC_MSG_CLR(Optional ByVal MSG As String = "", Optional ByVal Reset As ResetState = ResetState.None)
        SyncLock CNC_MSG_SL
            If MSG <> "" Then CNC_MSG_List.RemoveAll(Function(x) x.MSG = MSG)
            If Reset = ResetState.All Then CNC_MSG_List.Clear()
            If Reset <> ResetState.All AndAlso Reset <> ResetState.None Then CNC_MSG_List.RemoveAll(Function(x) x.Reset = Reset)
            CNC_MSG_Refresh = True
        End SyncLock
    End Sub
End Module
End Namespace
