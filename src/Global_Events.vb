Namespace Calleza
''' <summary>
''' Shared events keep every subscriber reachable until its handler is removed, so a form that
''' subscribes and never detaches is not collected. Raising with no handlers does nothing.
''' </summary>
Public Class Global_Events
    Public Shared Event Forward(E As eInfo)
    ''' <summary>
    ''' Wraps sender and UiEvent into one eInfo so both overloads reach the same Forward handlers.
    ''' </summary>
    Public Shared Sub Send_Forward(C As Object, E As UiEvent)
        RaiseEvent Forward(New eInfo(C, E))
    End Sub
    Public Shared Sub Send_Forward(E As eInfo)
        RaiseEvent Forward(E)
    End Sub

    Public Shared Event Tool_List_Size_Change()
    Public Shared Sub Send_Tool_List_Size_Change()
        RaiseEvent Tool_List_Size_Change()
    End Sub

    Public Shared Event Tool_Change()
    Public Shared Sub Send_Tool_Change()
        RaiseEvent Tool_Change()
    End Sub

    Public Shared Event Unit_Change()
    Public Shared Sub Send_Unit_Change()
        RaiseEvent Unit_Change()
    End Sub

    Public Shared Event Translate()
    Public Shared Sub Send_Translate()
        RaiseEvent Translate()
    End Sub


    Public Shared Event Drop_Up()
    Public Shared Sub Send_Drop_Up()
        RaiseEvent Drop_Up()
    End Sub

    Public Shared Event Change(e As eInfo)
    Public Shared Sub Send_Change(ByVal e As eInfo)
        RaiseEvent Change(e)
    End Sub
End Class
End Namespace
