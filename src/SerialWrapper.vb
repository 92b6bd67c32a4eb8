Imports System.IO.Ports

Namespace Calleza
''' <summary>
''' The port under c_USB: a System.IO.Ports.SerialPort. A terminal without modem lines (a
''' pseudo terminal, as socat makes for the stand-in board) refuses SerialPort's line-signal
''' calls under Mono; such a path is then used as a plain device file, read by a background
''' thread. DTR does nothing there. Closing the file would not wake its reader blocked in Read,
''' which would then take the next answer; so the file stays open with its one reader until the
''' device goes, and the next wrapper of the path takes the reader over. Each wrapper writes
''' through a stream of its own, as a FileStream can't be read and written from two threads.
''' </summary>
Public Class SerialWrapper
    Private ReadOnly SP As SerialPort
    Private FS, Quelle As IO.FileStream
    Private Puffer As New Queue(Of Byte)
    Private Shared ReadOnly Geräte As New Dictionary(Of String, KeyValuePair(Of IO.FileStream, Queue(Of Byte)))
    Private Leser As Threading.Thread

    Public Sub New(Port As String, Baud As Integer)
        SP = New SerialPort(Port, Baud, Parity.None, 8, StopBits.One) With {.Handshake = Handshake.None, .ReadTimeout = 500, .WriteTimeout = 2000}
    End Sub

    Public Sub Open()
        Try
            SP.Open()
        Catch ex As IO.IOException When IO.File.Exists(SP.PortName)
            SyncLock Geräte
                Dim G As KeyValuePair(Of IO.FileStream, Queue(Of Byte))
                Dim Neu = Not Geräte.TryGetValue(SP.PortName, G)
                If Neu Then G = New KeyValuePair(Of IO.FileStream, Queue(Of Byte))(New IO.FileStream(SP.PortName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite, 1), Puffer) : Geräte(SP.PortName) = G
                FS = New IO.FileStream(SP.PortName, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite, 1) : Quelle = G.Key : Puffer = G.Value
                If Neu Then Leser = New Threading.Thread(AddressOf Lesen) With {.IsBackground = True} : Leser.Start(G)
            End SyncLock
        End Try
    End Sub

    Private Sub Lesen(O As Object)
        Dim G = DirectCast(O, KeyValuePair(Of IO.FileStream, Queue(Of Byte)))
        Dim B(4095) As Byte, F = G.Key, P = G.Value
        Try
            Do
                Dim N As Integer = F.Read(B, 0, B.Length)
                If N <= 0 Then Exit Do
                SyncLock P
                    For I As Integer = 0 To N - 1 : P.Enqueue(B(I)) : Next
                End SyncLock
            Loop
        Catch
        End Try
        SyncLock Geräte : Geräte.Remove(SP.PortName) : End SyncLock
        Try : F.Close() : Catch : End Try
    End Sub

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return If(FS IsNot Nothing, Quelle.CanRead, SP.IsOpen)
        End Get
    End Property

    Public Sub Close()
        If FS IsNot Nothing Then
            FS.Dispose() : FS = Nothing
        ElseIf SP.IsOpen Then
            SP.Close()
        End If
    End Sub

    Public Property DtrEnable As Boolean
        Get
            Return FS Is Nothing AndAlso SP.DtrEnable
        End Get
        Set(value As Boolean)
            If FS Is Nothing Then SP.DtrEnable = value
        End Set
    End Property

    Public Sub Write(B() As Byte, Offset As Integer, Count As Integer)
        If FS Is Nothing Then SP.Write(B, Offset, Count) Else FS.Write(B, Offset, Count) : FS.Flush()
    End Sub

    Public ReadOnly Property BytesToRead As Integer
        Get
            If FS Is Nothing Then Return SP.BytesToRead
            SyncLock Puffer : Return Puffer.Count : End SyncLock
        End Get
    End Property

    ''' <summary>Up to Count bytes that have arrived.</summary>
    Public Function Read(B() As Byte, Offset As Integer, Count As Integer) As Integer
        If FS Is Nothing Then Return SP.Read(B, Offset, Count)
        SyncLock Puffer
            Dim N As Integer = Math.Min(Count, Puffer.Count)
            For I As Integer = 0 To N - 1 : B(Offset + I) = Puffer.Dequeue : Next
            Return N
        End SyncLock
    End Function

    Public Function ReadByte() As Integer
        Dim B(0) As Byte
        Return If(Read(B, 0, 1) = 1, B(0), -1)
    End Function

    Public Sub DiscardInBuffer()
        If FS Is Nothing Then SP.DiscardInBuffer() Else SyncLock Puffer : Puffer.Clear() : End SyncLock
    End Sub
End Class
End Namespace
