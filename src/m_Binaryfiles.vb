' Reads or writes a whole file as a byte array, retrying a failed open every 100 ms while
' S.Sekunden is below 5 and the program is not closing. When the retries run out, Dontsave is
' called with the path and the caller sees no exception: reads return Dummy_BA and writes just
' return.
Namespace Calleza
Public Module m_Binaryfiles

    Public Function Read_Binaryfile(
            ByVal D As String) As Byte()
        'Binärdatei einlesen
        Dim F As IO.FileStream
        Dim BR As IO.BinaryReader
        Dim B() As Byte
        If Not File_Exists(D) Then
            ' A missing file also yields Dummy_BA, so callers cannot tell it from a failed read.
            Return Dummy_BA
        Else
            Dim S As DateTime = Now()
            Do
                Try
                    ' FileShare.Read lets other readers in but blocks writers during the read.
                    F = New IO.FileStream(D, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                    BR = New IO.BinaryReader(F)
                    B = BR.ReadBytes(CInt(F.Length))
                    BR.Close()
                    F.Close()
                    Return B
                Catch ex As Exception
                    If S.Sekunden < 5 AndAlso Not Prog_Is_Closing Then
                        DoEvents_Sleep(100)
                    Else
                        Dontsave(D)
                        Exit Do
                    End If
                End Try
            Loop
        End If
        Return Dummy_BA
    End Function

    Public Sub Write_Binaryfile(
            ByVal D As String,
            ByVal B() As Byte)
        'Bytearray in Binärdatei schreiben
        Dim F As IO.FileStream
        Dim BW As IO.BinaryWriter
        Dim S As DateTime = Now()
        Do
            Try
                ' FileMode.Create replaces any existing content, and BinaryWriter.Write of a byte
                ' array writes the raw bytes with no length prefix.
                F = New IO.FileStream(D, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                BW = New IO.BinaryWriter(F)
                BW.Write(B)
                BW.Close()
                F.Close()
                Exit Do
            Catch ex As Exception
                If S.Sekunden < 5 AndAlso Not Prog_Is_Closing Then
                    DoEvents_Sleep(100)
                Else
                    Dontsave(D)
                    Exit Do
                End If
            End Try
        Loop
    End Sub

End Module
End Namespace
