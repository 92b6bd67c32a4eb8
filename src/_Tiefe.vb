' Holds one depth step: target Z, previous Z and depth per pass; DeltaZ returns target minus
' previous. Last starts False.
Namespace Calleza
Public Class _Tiefe
    Public Last As Boolean = False
    Public ZPosition, LastZ, DepthPerPass As Double
    Public Sub New(Z As Double, LZ As Double, DPP As Double)
        Me.ZPosition = Z
        Me.LastZ = LZ
        Me.DepthPerPass = DPP
    End Sub
    Public Function DeltaZ() As Double
        Return ZPosition - LastZ
    End Function
End Class
End Namespace
