Option Strict Off
Option Explicit On

Imports System.Text

Namespace Calleza
Public Class Web_Functions
    Public Shared Uploaded As New List(Of String)
    Public Shared URL_Base As String = Str_Gen.ĭĩi(
    {
        45, 97, 378, 479, 864, 134, 166, 378, 771, 793,
        832, 190, 337, 429, 658, 970, 247, 443, 467, 641,
        143, 287, 784
    }
)

    Public Shared URL_Path_1 As String = Str_Gen.ĭĩi(
    {
        45, 97, 378, 479, 864, 134, 166, 378, 710, 775, 30, 52, 106, 258, 283, 433, 784
    }
)

    Public Shared URL_Path_2 As String = Str_Gen.ĭĩi(
    {
        45, 97, 378, 479, 864, 134, 166, 378, 710, 775, 30, 52, 106, 164, 192,
        764, 772, 855, 858, 219, 533, 607, 831, 864, 250, 857, 319
    }
)

    Private Shared Upload_Key As Integer = 0

    Public Shared Function Network_Available() As Boolean
        Try
            Return My.Computer.Network.IsAvailable
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Online() As Boolean
        Return Web_Functions.Network_Available AndAlso Web_Functions.Download_String(Str_Gen.ĭĩi({255, 857, 858, 872, 917, 247, 764, 889, 970, 117}), 2000) = Str_Gen.ĭĩi({255, 857, 858, 872, 917, 247})
    End Function

    Public Shared Sub Open_URL(S As String)
        Try
            Process.Start(S)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Shared Function Already_Uploaded(D As String) As Boolean
        Return Uploaded.Contains(m_Hash_Functions.H_File(D))
    End Function

    Public Shared Function Upload(D As String, F As String, S As String, Optional I As String = "", Optional Del As Boolean = False) As String
        If IO_funktionen.File_Exists(D) = False OrElse IO_funktionen.File_Size(D) > 10485760 Then Return ""

        If Already_Uploaded(D) Then
            Return Str_Gen.ĭĩi({123, 132})
        Else
            Try
                If F = "" Then F = Ab_Last(D, Str_Gen.ĭĩi({306}), False)

                Dim W As New _WC(5000, True)
                Dim R As String = Encoding.ASCII.GetString(W.UploadFile(New Uri(URL_Base & S & Str_Gen.ĭĩi({371, 455, 760, 899, 986, 114, 326, 857, 914}) & Version.ìĭì & Str_Gen.ĭĩi({165, 710, 1019, 102, 378, 784}) & CStr(Upload_Key * CDbl(3.ToString())) & Str_Gen.ĭĩi({165, 439, 562, 685}) & I & Str_Gen.ĭĩi({165, 303, 323, 479, 831, 877}) & F), D))

                If Gleich(R, Str_Gen.ĭĩi({123, 132})) = False Then
                    Return ""
                Else
                    If Del Then IO_funktionen.File_Delete(D)
                    Uploaded.Add(m_Hash_Functions.H_File(D))
                    Return R
                End If
            Catch ex As Exception
                Return ""
            End Try
        End If
    End Function

    Public Shared Function Download_String(S As String, Optional T As Integer = 500) As String
        Return (New _WC(T, False)).Str(S)
    End Function

    Public Shared Sub Open_Link(S As String)
        Try

            If Leer(S) Then Exit Sub

            If Enthält(S, Str_Gen.ĭĩi(
                {
                    51, 97, 443, 797, 899, 166, 366, 428, 498, 607, 672,
                    745, 889, 970, 117
                })
                    ) Then
                If SET_FTDI_Latency(2, True) = False Then
                    Open_URL(URL_Base & S)
                End If
            ElseIf Enthält(S, Str_Gen.ĭĩi(
                {
                    488, 33, 117, 192, 546, 562, 752
                })
                    ) Then
                Process.Start(S)
            ElseIf Begins_With(S, Str_Gen.ĭĩi(
                {
                    85, 134
                }), True
                    ) Then
                Open_URL(URL_Path_1 & S)
            ElseIf Begins_With(S, Str_Gen.ĭĩi(
                {
                    55, 157
                }), True
                    ) Then
                Open_URL(URL_Path_2 & S)
            ElseIf Begins_With(S, Str_Gen.ĭĩi(
                {
                    89, 722
                }), True
                    ) Then
                Open_URL(Remove_IgnoreCase(S, Str_Gen.ĭĩi(
                {
                    89, 722
                })
                    ))
            ElseIf Begins_With(S, Str_Gen.ĭĩi(
                {
                    354, 397
                }), True
                    ) Then
                Open_URL(URL_Base & Str_Gen.ĭĩi({354, 972, 117, 247, 443, 864, 937, 192, 343, 540}) & S)
            Else
                If Begins_With(S, Str_Gen.ĭĩi(
                    {
                        169, 228
                    }), True
                        ) Then
                    Dim W As New _WC(5000, False)
                    W.DownloadFile(URL_Base & Str_Gen.ĭĩi({354, 972, 117, 247, 443, 864, 937, 192, 343, 540, 672, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.ĭĩi({215, 337, 366, 907}), CD.ìïí.ïĭî & Str_Gen.ĭĩi({56, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.ĭĩi({215, 337, 366, 907}))
                    Process.Start(CD.ìïí.ïĭî & Str_Gen.ĭĩi({56, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.ĭĩi({215, 337, 366, 907}))
                    Windows.Forms.Application.Exit()
                    Exit Sub
                End If

                If Gleich(S, Str_Gen.ĭĩi(
                    {
                        51, 249, 273, 416, 558, 593, 831, 864, 970
                    })
                        ) Then
                    Open_URL(URL_Base & Str_Gen.ĭĩi({51, 249, 273, 416, 558, 593, 831, 864, 970, 134, 364, 386, 546}))

                Else
                    Open_URL(URL_Base & S)

                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
End Class
End Namespace
