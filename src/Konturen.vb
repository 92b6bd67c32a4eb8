Namespace Calleza
Module Konturen

    ''' <summary>
    ''' Keeps the contour with the lowest value: when T is below M, M becomes T and K becomes S.
    ''' </summary>
    Public Sub SIL(ByRef K As Contour2, T As Double, ByRef M As Double, S As Contour2)
        If T < M Then
            M = T
            K = S
        End If
    End Sub

End Module
End Namespace
