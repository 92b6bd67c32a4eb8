Imports Calleza

Imports System.Text
Namespace Calleza
Public Class Online
    Public Shared Server_URL As String = Str_Gen.îïĭ(&H2D, &H61, &H17A, &H1DF, &H360,
        &H86, &HA6, &H17A, &H303, &H319, &H340, &HBE, &H151, &H1AD, &H292,
        &H3CA, &HF7, &H1BB, &H1D3, &H281, &H8F, &H11F, &H310)
    Public Shared Alt_URL_1 As String = Str_Gen.îïĭ(&H2D, &H61, &H17A, &H1DF, &H360,
        &H86, &HA6, &H17A, &H2C6, &H307, &H1E, &H34, &H6A, &H102, &H11B,
        &H1B1, &H310)
    Public Shared Alt_URL_2 As String = Str_Gen.îïĭ(&H2D, &H61, &H17A, &H1DF, &H360,
        &H86, &HA6, &H17A, &H2C6, &H307, &H1E, &H34, &H6A, &HA4, &HC0,
        &H2FC, &H304, &H357, &H35A, &HDB, &H215, &H25F, &H33F, &H360, &HFA,
        &H359, &H13F)
    Public Shared Uploaded As New List(Of String)

    Private Shared Upload_Key As Integer = 1661371
    Public Shared Function Network_Available() As Boolean
        Try
            Return My.Computer.Network.IsAvailable
        Catch ex As Exception

        End Try
    End Function
    Public Shared Function Online_Check() As Boolean
        Return Network_Available() AndAlso _
            Get_String(Str_Gen.îïĭ(&HFF, &H359, &H35A, &H368, &H395,
            &HF7, &H2FC, &H379, &H3CA, &H75),
                       2000) _
                = Str_Gen.îïĭ(&HFF, &H359, &H35A, &H368, &H395, &HF7)

    End Function
    Public Shared Sub Open_Link(S As String)
        Try
            Process.Start(S)
        Catch ex As Exception

        End Try
    End Sub
    Public Shared Function Already_Uploaded(D As String) As Boolean
        Return Uploaded.Contains(H_File(D))
    End Function
    Public Shared Function Upload_File(D As String,
                               F As String,
                               S As String,
                               Optional I As String = "",
                               Optional Del As Boolean = False) As String
        If Not File_Exists(D) OrElse File_Size(D) > 1024 * 1024 * 10 Then Return ""
        If Already_Uploaded(D) Then Return Str_Gen.îïĭ(&H7B, &H84)
        Try
            If F = "" Then F = Ab_Last(D, Str_Gen.îïĭ(&H132), False)
            Dim W As New _WC(5000, True)
            Dim Ans As String = Encoding.ASCII.GetString(W.UploadFile(New Uri(
              Server_URL +
              S +
              Str_Gen.îïĭ(&H173, &H1C7, &H2F8, &H383, &H3DA,
                &H72, &H146, &H359, &H392) +
              Version.îĭĭ +
              Str_Gen.îïĭ(&HA5, &H2C6, &H3FB, &H66, &H17A, &H310) +
              CStr(Upload_Key *
              CDbl(3.ToString)) +
              Str_Gen.îïĭ(&HA5, &H1B7, &H232, &H2AD) +
              I +
              Str_Gen.îïĭ(&HA5, &H12F, &H143, &H1DF, &H33F, &H36D) +
              F), D))
            If Not Gleich(Ans, Str_Gen.îïĭ(&H7B, &H84)) Then Return ""
            If Del Then
                File_Delete(D)
            End If
            Uploaded.Add(H_File(D))
            Return Ans
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Shared Function Get_String(S As String, Optional T As Integer = 500) As String
        Return New _WC(T, False).Str(S)
    End Function
    Public Shared Sub Handle_Link(S As String)
        Try
            If Leer(S) Then Return
            If Enthält(S, Str_Gen.îïĭ(&H33, &H61, &H1BB, &H31D, &H383,
            &HA6, &H16E, &H1AC, &H1F2, &H25F, &H2A0,
            &H2E9, &H379, &H3CA, &H75)) Then
                If SET_FTDI_Latency(2, True) Then Return
                Open_Link(Server_URL + S)
            ElseIf Enthält(S, Str_Gen.îïĭ(&H1E8, &H21, &H75, &HC0, &H222, &H232, &H2F0)) Then
                Process.Start(S)
            ElseIf Begins_With(S, Str_Gen.îïĭ(&H55, &H86), True) Then
                Open_Link(Alt_URL_1 + S)
            ElseIf Begins_With(S, Str_Gen.îïĭ(&H37, &H9D), True) Then
                Open_Link(Alt_URL_2 + S)
            ElseIf Begins_With(S, Str_Gen.îïĭ(&H59, &H2D2), True) Then
                Open_Link(Remove_IgnoreCase((S), Str_Gen.îïĭ(&H59, &H2D2)))
            ElseIf Begins_With(S, Str_Gen.îïĭ(&H162, &H18D), True) Then
                Open_Link(Server_URL +
                   Str_Gen.îïĭ(&H162, &H3CC, &H75, &HF7, &H1BB,
                   &H360, &H3A9, &HC0, &H157, &H21C) +
                   S)
            ElseIf Begins_With(S, Str_Gen.îïĭ(&H9B, &H139), True) Then
                Dim I As Integer = 0
                Dim St As String = ""
                If DLG_Save(I, St, File_Name(S), File_Ext(S), Nothing) Then _
                File_Copy(CD.īìí.îii + S, D_Save.FileName)
            Else
                If Begins_With(S, Str_Gen.îïĭ(&HA9, &HE4), True) Then

                    Dim Web As New _WC(5000, False)
                    Web.DownloadFile(Server_URL +
                                    Str_Gen.îïĭ(&H162, &H3CC, &H75,
                                                &HF7, &H1BB, &H360,
                                                &H3A9, &HC0, &H157,
                                                &H21C, &H2A0, &HD7,
                                                &H11F, &H182, &H1E0,
                                                &H251, &H357, &H3A9,
                                                &H139, &H1BB, &H26F) +
                                    S + Str_Gen.îïĭ(&HD7, &H151, &H16E, &H38B),
                                    CD.īìí.ïîì +
                                    Str_Gen.îïĭ(&H38, &HD7, &H11F, &H182, &H1E0, &H251, &H357, &H3A9, &H139, &H1BB, &H26F) +
                                    S + Str_Gen.îïĭ(&HD7, &H151, &H16E, &H38B))

                    Process.Start(CD.īìí.ïîì +
                                  Str_Gen.îïĭ(&H38, &HD7, &H11F, &H182, &H1E0, &H251, &H357, &H3A9, &H139, &H1BB, &H26F) +
                                  S + Str_Gen.îïĭ(&HD7, &H151, &H16E, &H38B))
                    Application.Exit()
                    Return
                End If
                If Gleich(S, Str_Gen.îïĭ(&H33, &HF9, &H111, &H1A0, &H22E, &H251, &H33F, &H360, &H3CA)) Then
                    Open_Link(Server_URL + Str_Gen.îïĭ(&H33, &HF9, &H111, &H1A0, &H22E, &H251, &H33F, &H360, &H3CA, &H86, &H16C, &H182, &H222))
                Else
                    Open_Link(Server_URL + S)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
Public Class Info_Box
    Public Shared Sub Show(ID As String, Arg As String)
        Info_Dialog.Show_Info(īīï.îïi, ID, {Arg})
    End Sub
    Public Shared Sub Show(ID As String,
                          Optional Args() As String = Nothing,
                          Optional Modal As Boolean = True)
        Info_Dialog.Show_Info(īīï.îïi, ID, Args, Modal)
    End Sub
    Public Shared Sub Show(B As Boolean,
                          ID As String,
                          Optional Args() As String = Nothing,
                          Optional Modal As Boolean = True)
        If B Then
            Info_Dialog.Show_Info(īīï.îïi,
            ID, Args, Modal)
        End If
    End Sub
    Public Shared Function Ask_Value(ID As String,
                               Value As Double,
                               Unit As _U,
                               Min As Double,
                               Max As Double,
                               Optional Args() As String = Nothing) As Double
        With Info_Dialog.UD_Value
            .Unit = Unit
            .Min = Min
            .Max = Max
            .Value = Value
            Info_Dialog.Show_Info(īīï.īíĭ, ID, Args)
            Return .Value
        End With
    End Function
    Public Shared Function Ask_Text(ID As String,
                               Optional Text As String = "",
                               Optional Args() As String = Nothing) As String
        With Info_Dialog.EDT_Input
            .Text = Text
            Info_Dialog.Show_Info(īīï.ìīĭ, ID, Args)
            Return .Text
        End With
    End Function
    Public Shared Function Ask_YesNo(ID As String,
                               Optional Args() As String = Nothing) As Boolean
        Info_Dialog.Show_Info(īīï.ïíĭ, ID, Args)
        Return Info_Dialog.Result
    End Function

End Class
End Namespace
