Namespace Calleza
''' <summary>
''' Module events keep every subscriber reachable until its handler is removed, so a form that
''' subscribes and never detaches is not collected. Raising with no handlers does nothing.
''' </summary>
Public Module Global_Events
    Public Event Forward(E As eInfo)
    ''' <summary>
    ''' Wraps sender and UiEvent into one eInfo so both overloads reach the same Forward handlers.
    ''' </summary>
    Public Sub Send_Forward(C As Object, E As UiEvent)
        RaiseEvent Forward(New eInfo(C, E))
    End Sub
    Public Sub Send_Forward(E As eInfo)
        RaiseEvent Forward(E)
    End Sub

    Public Event Tool_List_Size_Change()
    Public Sub Send_Tool_List_Size_Change()
        RaiseEvent Tool_List_Size_Change()
    End Sub

    Public Event Tool_Change()
    Public Sub Send_Tool_Change()
        RaiseEvent Tool_Change()
    End Sub

    Public Event Unit_Change()
    Public Sub Send_Unit_Change()
        RaiseEvent Unit_Change()
    End Sub

    Public Event Translate()
    Public Sub Send_Translate()
        RaiseEvent Translate()
    End Sub


    Public Event Drop_Up()
    Public Sub Send_Drop_Up()
        RaiseEvent Drop_Up()
    End Sub

    Public Event Change(e As eInfo)
    Public Sub Send_Change(ByVal e As eInfo)
        RaiseEvent Change(e)
    End Sub
End Module
End Namespace
