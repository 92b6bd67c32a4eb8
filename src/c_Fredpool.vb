Imports System.Threading

Namespace Calleza
Public Class C_Fredpool
    Public Max As Int32
    Public Pool As Thread()
    Public Objects As Object()
    Public Lock As Object = New Object

    Public Sub New(Optional Max As Int32 = 6)
        Me.Max = Max
        ReDim Pool(Max - 1)
        ReDim Objects(Max - 1)
    End Sub

    Public Sub Wait(Optional Do_Events As Boolean = True)
ex:
        For K As Int32 = 0 To Max - 1
            If Do_Events Then Application.DoEvents()
            If Pool(K) IsNot Nothing AndAlso Pool(K).ThreadState <> ThreadState.Stopped Then GoTo ex
        Next
    End Sub

    Public Sub Add(T As Thread, Optional O As Object = Nothing)
ex:
        For A As Int32 = 0 To Max - 1
            If Pool(A) Is Nothing OrElse Pool(A).ThreadState = ThreadState.Stopped OrElse Pool(A).ThreadState = ThreadState.Aborted Then
                Pool(A) = T
                Objects(A) = O
                T.Start()
                Exit Sub
            End If
        Next
        Thread.Yield()
        GoTo ex
    End Sub

    Public Function Free() As Boolean
        For K As Int32 = 0 To Max - 1
            If Pool(K) Is Nothing OrElse Pool(K).ThreadState = ThreadState.Stopped Then Return True
        Next
    End Function

    Public Function All_Finished() As Boolean
        For K As Int32 = 0 To Max - 1
            If Pool(K) IsNot Nothing AndAlso Pool(K).ThreadState <> ThreadState.Stopped Then Return False
        Next
        Return True
    End Function

    Public Function Object_Running(O As Object) As Boolean
        For K As Int32 = 0 To Max - 1
            If Pool(K) IsNot Nothing AndAlso Pool(K).IsAlive AndAlso Objects(K) Is O Then Return True
        Next
    End Function

End Class
End Namespace
