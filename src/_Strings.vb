' Shared arrays of axis letters, axis letters plus F and S, and numeric characters.
Namespace Calleza
Module _Strings

    Public AxisNames() As String = {"X", "Y", "Z"}
    Public AxisAndFeedNames() As String = {"X", "Y", "Z", "F", "S"}
    Public Numberchars() As Char = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ".", ",", "+", "-"}

End Module
End Namespace
