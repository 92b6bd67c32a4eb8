Namespace Calleza

    ''' <summary>
    ''' Stand-in for the program's hidden strings: the numbers map to an opaque token (equal numbers,
    ''' equal token), never to the hidden text. Every hidden path (control names, keys, folders, files,
    ''' addresses) stays dark.
    ''' </summary>
    Public Module Str_Gen

        Public Function Decode(ParamArray N() As Integer) As String
            Dim H As UInteger = 2166136261UI
            For Each V In N
                H = CUInt((CULng(H Xor CUInt(V And &H7FFFFFFF)) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return "h" & H.ToString("x8")
        End Function

        Public Function Txt(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function Build(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function Get_String(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function ĭĩi(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function îïĭ(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function īïi(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function īîĩ(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function īií(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function ïìĩ(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function îîï(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function îîî(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function îíî(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function iìī(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Function îïì(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

    End Module

End Namespace
