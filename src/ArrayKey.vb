Namespace Calleza

''' <summary>
''' Fills each "&lt;&gt;" in a template with the I-th name from N, or with the index itself.
''' </summary>
Public Module ArrayKey

    Public Function Arraykey(K As String, I As Int32, N() As String) As String
        ' With only two names, UBound is 1, so I = 2 fills in "2".
        If N IsNot Nothing AndAlso I <= UBound(N) Then Return K.Replace("<>", N(I)) Else Return K.Replace("<>", CStr(I))
    End Function

End Module

End Namespace
