' Groups a command text and value text with numeric raw, length, step and feed values.
Namespace Calleza
Public Structure CommandValue2
    Dim CMD As String
    Dim VAL As String
    Dim Raw As Double
    Dim Length As Double
    Dim Steps As Point4D
    Dim Feed As Double
End Structure
End Namespace
