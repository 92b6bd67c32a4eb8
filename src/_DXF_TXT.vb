' Holds one DXF text with its position and layer, and derives a single character from it.
Namespace Calleza
Public Class _DXF_TXT
    Public Text As String = ""
    Public Position As _Punkt.Point4D
    Public Layer As Integer
    Sub New(S As String, P As _Punkt.Point4D, L As Integer)
        Me.Text = S : Me.Position = P : Me.Layer = L
    End Sub
    Public Function Char_Name() As Char
        Char_Name = vbNullChar
        If Text.Leer Then Exit Function
        ' A text such as "(65)" yields ChrW(65), which is A; -1 marks that no number was found, so
        ' the first character is used instead.
        Dim I As Integer = S2I(Text.Zwischen("(", ")", 0, 0), -1)
        If I <> -1 Then Return ChrW(I)
        Char_Name = Text(0)
    End Function
End Class
End Namespace
