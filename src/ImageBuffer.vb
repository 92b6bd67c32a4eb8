Namespace Calleza
''' <summary>
''' A W by H raster of 2-bit cells (EdgeProcessing values), four to a byte, all Empty at first.
''' </summary>
Public Class ImageBuffer

    Public ReadOnly W As Integer, H As Integer
    Private ReadOnly Data() As Byte

    Public Sub New(W As Integer, H As Integer)
        Me.W = W : Me.H = H
        ReDim Data((W * H + 3) \ 4)
    End Sub

    Public Sub S(X As Integer, Y As Integer, V As EdgeProcessing)
        Dim I = Y * W + X, Sh = (I Mod 4) * 2
        Data(I \ 4) = CByte((Data(I \ 4) And Not (3 << Sh)) Or (CInt(V) << Sh))
    End Sub

    ''' <summary>The cell at X, Y; outside the raster Empty.</summary>
    Public Function G(X As Integer, Y As Integer) As EdgeProcessing
        If X < 0 OrElse Y < 0 OrElse X >= W OrElse Y >= H Then Return EdgeProcessing.Empty
        Dim I = Y * W + X
        Return CType((Data(I \ 4) >> ((I Mod 4) * 2)) And 3, EdgeProcessing)
    End Function

End Class
End Namespace
