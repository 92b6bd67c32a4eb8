Namespace Calleza
Public Module Item_Copy
    Public Text_ID_OLD_NEW As New Dictionary(Of String, String)
    Function Text_Find(ID As String) As c_Text
        Return Texte.Find(Function(x)
                              Return x.ID = ID
                          End Function)
    End Function

    Public Sub Texte_Bereinigen()
        ' Runs backwards so RemoveAt never shifts an entry not yet checked.
        For Index = Texte.Count - 1 To 0 Step -1
            'Nach Passendem Item suchen
            If OBJ.Items.Any(Function(x) x.Text_ID = Texte(Index).ID) Then Continue For

            'Kein passendes Item gefunden. Text löschen
            Texte.RemoveAt(Index)
        Next
    End Sub

End Module
End Namespace
