Namespace Calleza
''' <summary>Settings kept in the project file: the names of the groups the items refer to by index.</summary>
Public Module Projekt_Einstellungen
    Public Sub OS(F As BinaryFile)
        F.IoStringList(Groups)
    End Sub
End Module
End Namespace
