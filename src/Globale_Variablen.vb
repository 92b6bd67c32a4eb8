Namespace Calleza

    ''' <summary>The program's globals, created in the order the start needs.</summary>
    Public Module Globale_Variablen

        ' --- helper modules ---

        ' --- controls ---

        ' --- files and data ---

        ' --- geometry ---

        ' --- drawings ---

        ' --- machining items ---

        ' --- output and tools ---

        ' --- controller ---

        ' --- licence and messages ---

        ' --- start and main window ---

    End Module

End Namespace
