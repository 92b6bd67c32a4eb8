Namespace Calleza

    ''' <summary>
    ''' Stand-in for the program's hidden strings: the numbers map to an opaque token (equal numbers,
    ''' equal token), never to the hidden text. Every hidden path (control names, keys, folders, files,
    ''' addresses) stays dark.
    ''' </summary>
    Public NotInheritable Class Str_Gen

        Public Shared Function Decode(ParamArray N() As Integer) As String
            Dim H As UInteger = 2166136261UI
            For Each V In N
                H = CUInt((CULng(H Xor CUInt(V And &H7FFFFFFF)) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return "h" & H.ToString("x8")
        End Function

        Public Shared Function Txt(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Shared Function Get_String(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

        Public Shared Function îïì(ParamArray N() As Integer) As String
            Return Decode(N)
        End Function

    End Class

End Namespace
