' Enumerates four variants, each with an explicit integer value from 0 to 3.
Namespace Calleza
Public Enum PSDriverAusführungControlsVarianten
    VariableVergebbar = 0
    FreierText = 1
    MPos_NUR_Sichtbarkeit = 2
    nur_Sichtbarkeit_unweigerlich = 3
End Enum

End Namespace
