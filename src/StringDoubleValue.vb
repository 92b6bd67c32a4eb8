' Holds a value that is either text or a number and moves it through a BinaryFile. A leading enum
' tag decides whether the string or the double is read or written.
Imports Calleza

Namespace Calleza
Public Class StringDoubleValue
    Public Text As String = ""
    Public Number As Double = Double.MinValue

    ''' <summary>
    ''' With no preset, Number starts from the property's Def_Base. Otherwise it keeps the
    ''' Double.MinValue default.
    ''' </summary>
    Public Sub New(E As ToolProperty, Base As ToolPreset)
        If Base Is Nothing Then
            Number = Tool_Init.TP(E).Def_Base
        Else
            Number = Double.MinValue
        End If
    End Sub
    Public Sub New(F As BinaryFile, E As ToolProperty)
        Transfer(F, E)
    End Sub
    Public Function Copy() As StringDoubleValue
        ' Both fields are a String and a Double, so the shallow MemberwiseClone yields an
        ' independent copy.
        Return Me.MemberwiseClone
    End Function

    ''' <summary>
    ''' Reading follows the tag stored in the file. Writing takes the tag from the property's Data,
    ''' so the field written depends on the property definition, not on which field was filled.
    ''' </summary>
    Public Sub Transfer(F As BinaryFile, E As ToolProperty)
        If F.IsReading = True Then
            Dim DT As DepthType
            F.IoEnum(DT, Nothing)
            If DT = DepthType.S Then : F.IoString(Text)
            Else : F.IoDouble(Number)
            End If
        End If
        If F.IsWriting Then
            F.IoEnum(Tool_Init.TP(E).Data, Nothing)
            If Tool_Init.TP(E).Data = DepthType.S Then : F.IoString(Text)
            Else : F.IoDouble(Number)
            End If
        End If
    End Sub
End Class
End Namespace
