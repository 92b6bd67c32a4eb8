' Fixed-size ring of objects in which Add overwrites the oldest slot once the ring is full. Count
' and ToString walk backwards from Pointer until they reach an empty slot or Capacity entries,
' then restore Pointer, so ToString lists newest first.
Namespace Calleza
Public Class Ring_Buffer
    Public Items() As Object
    Public Capacity As Integer = 0
    Public Pointer As Integer = 0

    Public Sub New(ByVal Capacity As Integer)
        Me.Capacity = Capacity
        ReDim Items(Capacity - 1)
    End Sub

    Public Sub Add(O As Object)
        Items(Pointer) = O
        Pointer += 1
        If Pointer >= Capacity Then Pointer = 0
    End Sub

    ''' <summary>
    ''' Read moves Pointer back before reading. After adding A and B to a capacity-3 buffer, Pointer
    ''' is 2 and two Reads return B, then A.
    ''' </summary>
    Public Function Read() As Object
        Pointer -= 1
        If Pointer < 0 Then Pointer = Capacity - 1
        Return Items(Pointer)
    End Function

    Public Function Count() As Integer
        Dim LP = Pointer
        While Not Read() Is Nothing AndAlso Count < Capacity
            Count += 1
        End While
        Pointer = LP
    End Function

    Public Overrides Function ToString() As String
        Dim LP = Pointer
        ToString = vbNewLine
        For i = 0 To Count() - 1
            ToString += Read.ToString + vbNewLine
        Next
        Pointer = LP
    End Function

End Class
End Namespace
