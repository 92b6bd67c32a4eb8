Namespace Calleza
''' <summary>Checks of the machining items before G-code is written (Programmieren, DXF mode).</summary>
Module m_Checks

    ''' <summary>Reports the tools of carves that cannot carve (Invalid_Carvetool).</summary>
    Public Sub Check_Carves()
        Dim L = OBJ.Items.Where(Function(x) x.Kind = SelectionKind.Carve AndAlso Not x.No_Machining).Select(Function(x) Invalid_Carvetool(x.ToolRough)).Where(Function(T) T <> "").Distinct.ToList
        If L.Count > 0 Then Dialogs.Show_Message("MSG_Carve_Tool_Invalid", {String.Join(", ", L)}, True)
    End Sub

    ''' <summary>A finishing tool no longer in the tool list is dropped, so no other tool stands in for it.</summary>
    Public Sub Check_Finishingtools()
        Dim L As New List(Of String)
        For Each I In OBJ.Items.Where(Function(x) x.Finishing_Required AndAlso Not TLS.Tool_Exists(x.ToolFinish))
            L.Add(I.ToolFinish)
            I.ToolFinish = ""
        Next
        If L.Count > 0 Then Dialogs.Show_Message("MSG_Finishing_Tool_Missing", {String.Join(", ", L.Distinct)}, True)
    End Sub

    ''' <summary>False, with a message, when no item is to be machined.</summary>
    Public Function Check_Objekte() As Boolean
        If OBJ.Items.Any(Function(x) Not x.No_Machining) Then Return True
        Dialogs.Show_Message("MSG_No_Objects", Nothing, True)
        Return False
    End Function

End Module
End Namespace
