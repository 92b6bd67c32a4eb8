Imports System.IO.Ports

Namespace Calleza
''' <summary>
''' The serial link to a controller board: raw binary frames, command byte first, no length and
''' no checksum. Send and Read are locked, since the streaming thread and the status timer both
''' use the port.
''' </summary>
Public Class c_USB
    Public USB As SerialWrapper
    ''' <summary>The reply of the last Read; index 0 is the first reply byte.</summary>
    Public B(4095) As Byte
    Private ReadOnly SL As New Object

    ''' <summary>
    ''' Opens the port after closing any earlier one; False when it cannot be opened.
    ''' </summary>
    Public Function Init(Port As String, Optional Baud As Integer = 115200) As Boolean
        Close()
        Return Open(Port, Baud)
    End Function

    Public Function Open(Port As String, Baud As Integer) As Boolean
        SyncLock SL
            Try
                If USB IsNot Nothing AndAlso USB.IsOpen Then USB.Close()
                USB = New SerialWrapper(Port, Baud)
                USB.Open()
                USB.DiscardInBuffer()
                Return True
            Catch ex As Exception
                Debugging.Write("USB", Port, ex.Message)
                USB = Nothing
                Return False
            End Try
        End SyncLock
    End Function

    Public Sub Close()
        SyncLock SL
            Try
                If USB IsNot Nothing AndAlso USB.IsOpen Then USB.Close()
            Catch
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' True when the port exists, as a system port name or as a device path. With MSG the
    ''' missing port is reported.
    ''' </summary>
    Public Function Check_Port(Port As String, MSG As Boolean) As Boolean
        If Port <> "" AndAlso (SerialPort.GetPortNames.Contains(Port) OrElse IO.File.Exists(Port)) Then Return True
        If MSG Then CNC_MSG("Port_Missing", {Port}, ResetState.Manual, False, 0)
        Return False
    End Function

    ''' <summary>
    ''' Sends the identify command and returns the ASCII reply up to a line end or a 0 byte, or
    ''' what arrived within the timeout; "" without an answer.
    ''' </summary>
    Public Function ID() As String
        SyncLock SL
            If USB Is Nothing OrElse Not USB.IsOpen Then Return ""
            Dim R As New Text.StringBuilder
            Try
                USB.DiscardInBuffer()
                USB.Write({CByte(CMD.Identify)}, 0, 1)
                Dim T As Date = Now
                Do While (Now - T).TotalSeconds < 0.5
                    If USB.BytesToRead > 0 Then
                        Dim C As Integer = USB.ReadByte()
                        If C = 0 OrElse C = 10 OrElse C = 13 Then
                            If R.Length > 0 Then Exit Do
                        Else
                            R.Append(ChrW(C))
                        End If
                    Else
                        Threading.Thread.Sleep(1)
                    End If
                Loop
            Catch ex As Exception
                Debugging.Write("USB ID", ex.Message)
            End Try
            Return R.ToString
        End SyncLock
    End Function

    Public Sub Send(D As Byte)
        Send({D}, 1)
    End Sub
    ''' <summary>
    ''' Writes the first N bytes of D, all of them with N = -1.
    ''' </summary>
    Public Sub Send(D() As Byte, Optional N As Integer = -1)
        SyncLock SL
            If USB Is Nothing OrElse Not USB.IsOpen Then Exit Sub
            If N = -1 Then N = D.Length
            Try
                USB.Write(D, 0, N)
            Catch ex As Exception
                Debugging.Write("USB Send", ex.Message)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Writes C and then Data, and waits up to Timeout seconds for exactly N reply bytes in B.
    ''' With Log the exchange is written to the debug output.
    ''' </summary>
    Public Function Read(C As Byte, N As Integer, Optional Data() As Byte = Nothing, Optional Timeout As Double = 0.5, Optional Log As Boolean = False) As Boolean
        SyncLock SL
            If USB Is Nothing OrElse Not USB.IsOpen Then Return False
            Try
                USB.DiscardInBuffer()
                Dim F(If(Data Is Nothing, 0, Data.Length)) As Byte
                F(0) = C
                If Data IsNot Nothing Then Array.Copy(Data, 0, F, 1, Data.Length)
                USB.Write(F, 0, F.Length)
                If N > B.Length Then ReDim B(N - 1)
                Dim Got As Integer = 0, T As Date = Now
                Do While Got < N
                    If USB.BytesToRead > 0 Then
                        Got += USB.Read(B, Got, Math.Min(N - Got, USB.BytesToRead))
                    ElseIf (Now - T).TotalSeconds > Timeout Then
                        If Log Then Debugging.Write("USB Read timeout", CStr(C), CStr(Got) & "/" & N)
                        Return False
                    Else
                        Threading.Thread.Sleep(0)
                    End If
                Loop
                If Log Then Debugging.Write("USB Read", CStr(C), Byte_Extensions.TO_HEX(B, 0, N - 1, " "))
                Return True
            Catch ex As Exception
                Debugging.Write("USB Read", ex.Message)
                Return False
            End Try
        End SyncLock
    End Function

    ''' <summary>Little-endian 16-bit value at A.</summary>
    Public Function U16(A As Integer) As UInteger
        Return B(A) + B(A + 1) * 256UI
    End Function
    ''' <summary>Little-endian value of L bytes (1 to 4) at A.</summary>
    Public Function U32(A As Integer, L As Integer) As UInteger
        Dim R As UInteger = 0
        For I As Integer = L - 1 To 0 Step -1
            R = (R << 8) Or B(A + I)
        Next
        Return R
    End Function
    ''' <summary>Bytes A to E as hex text.</summary>
    Public Function Hex(A As Integer, E As Integer) As String
        Return Byte_Extensions.TO_HEX(B, A, E, "")
    End Function
    ''' <summary>Bytes A to E as ASCII text.</summary>
    Public Function Str(A As Integer, E As Integer) As String
        Dim R As String = ""
        For I As Integer = A To E
            R &= ChrW(B(I))
        Next
        Return R
    End Function
End Class
End Namespace
