Namespace Calleza
''' <summary>
''' Wraps degree angles into -180..180, then measures the wrapped difference between one segment's
''' end tangent and another segment's start tangent.
''' </summary>
Public Module _B_EXT

    Public Function A180(A As Double) As Double
        ' Mod keeps the sign of A: -550 Mod 360 = -190, which becomes 170.
        A = A Mod 360
        If A > 180 Then
            Return A - 360
        ElseIf A < -180 Then
            Return A + 360
        Else

            Return A
        End If
    End Function

    ''' <summary>
    ''' Example: end tangent 350 minus start tangent 10 gives 340, wrapped to -20.
    ''' </summary>
    Public Function LIWI(A As PathSegment, B As PathSegment) As Double
        Return A180(A.TAN_End - B.TAN_Start)
    End Function

End Module
End Namespace
