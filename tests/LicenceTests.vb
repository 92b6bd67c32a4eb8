Imports Xunit
Imports Calleza

Namespace Tests
    ''' <summary>
    ''' The licence object, its overview dialog and the error report. Server requests go to the
    ''' always refusing stand-in (stubs/Licence_Server.vb). A message dialog counts as already open
    ''' (Info_Active) so that no modal message blocks.
    ''' </summary>
    Public Class LicenceTests

        Private Shared Function With_Stand_In(Job As Action(Of Licence_Server)) As Licence_Server
            Dim S As New Licence_Server
            Dim Page = Web.Web_Page
            Web.Web_Page = S.Address
            Info_State.Info_Active = True
            Try
                Job(S)
            Finally
                Info_State.Info_Active = False
                Web.Web_Page = Page
                S.Dispose()
            End Try
            Return S
        End Function

        <Fact>
        Public Sub Overview_Shows_The_Refused_Licence_And_Saves_The_Mail()
            Dim D = My.Forms.dlg_LI
            Dim Owner As New Windows.Forms.Form
            Owner.Show()
            Dim S = With_Stand_In(Sub(X)
                                      D.Anzeigen(Owner, False, False)
                                      Windows.Forms.Application.DoEvents()
                                      Assert.Equal(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 1006, 650, 732, 112, 287, 732, 815, 857})), D.lbl_Status_Value.Text)
                                      Assert.Equal(Color.Gray, D.lbl_Status_Value.ForeColor)
                                      Assert.Equal(Ü(Str_Gen.Decode(New Integer() {233, 272, 672, 885, 443, 797, 857}), "0", "0"), D.lbl_Users_Value.Text)
                                      Assert.Equal(Color_Rot, D.lbl_Users_Value.ForeColor)
                                      Assert.Equal(Lizenz.Lizenzende_Str(), D.lbl_Updates_Value.Text)
                                      Assert.Equal(Lizenz.Rechner_ID(), D.lbl_ID_Value.Text)
                                      D.edt_Mail.Text = "cnc@example.org"
                                      D.Visible = False
                                  End Sub)
            Owner.Dispose()
            Assert.Equal("cnc@example.org", Lizenz.Mail)
            Assert.NotEmpty(S.Requests)
        End Sub

        <Fact>
        Public Sub A_Licence_Number_Is_Refused_By_The_Server()
            Dim L As New Lizenz_Objekt
            Dim S = With_Stand_In(Sub(X)
                                      L.Lizenz_Eingabe("123")
                                      Assert.Empty(X.Requests)
                                      L.Lizenz_Eingabe("ABCD-1234-EFGH-5678")
                                  End Sub)
            Assert.NotEmpty(S.Requests)
            Assert.Equal(Lizenzstatus.Keine, L.Lizenz.Lizenzstufe)
            Assert.False(L.OK)
        End Sub

        <Fact>
        Public Sub The_Nag_Countdown_Grows_With_The_Uses()
            Dim L As New Lizenz_Objekt
            Dim Info = My.Forms.Dlg_Info
            Info_State.Info_Active = True
            Try
                For Each C In {New Integer() {19, 0}, New Integer() {20, 20}, New Integer() {400, 400}, New Integer() {5000, 900}}
                    Info.Countdown = 0
                    L.Nutzungen = C(0)
                    L.LiHinweis()
                    Assert.Equal(C(1), Info.Countdown)
                Next
                ' A licence that ended before this version waits at most 15 s; a valid one never.
                L.OK = True
                L.Lizenz.LiDatum = 100101
                Info.Countdown = 0
                L.LiHinweis()
                Assert.Equal(150, Info.Countdown)
                L.Lizenz.LiDatum = 991231
                Info.Countdown = 0
                L.LiHinweis()
                Assert.Equal(0, Info.Countdown)
            Finally
                Info.Countdown = 0
                Info_State.Info_Active = False
            End Try
        End Sub

        <Fact>
        Public Sub The_Nag_Holds_Its_Message_Until_The_Countdown_Has_Run()
            Dim L As New Lizenz_Objekt With {.Nutzungen = 20}
            Dim Info = My.Forms.Dlg_Info
            Dim Ticks As Integer = 0
            Dim T As New Windows.Forms.Timer With {.Interval = 50}
            ' Tries to close every 50 ms; after 5 s a stuck countdown is ended by force.
            AddHandler T.Tick, Sub()
                                   Ticks += 1
                                   If Ticks Mod 100 = 0 Then Info.Countdown = 0
                                   Info.Close_Dialog(True)
                               End Sub
            Dim Old = Globale_Variablen.Startup
            Globale_Variablen.Startup = False
            T.Start()
            Try
                ' An earlier message, so the nag is not the dialog's first showing.
                Dialogs.Show_Message("x")
                Ticks = 1
                L.LiHinweis()
            Finally
                T.Stop()
                Globale_Variablen.Startup = Old
            End Try
            ' 20 uses hold the message for 2 s.
            Assert.InRange(Ticks, 20, 99)
        End Sub

        <Fact>
        Public Sub The_Use_Counter_Keeps_The_Highest_Count_Of_This_Computer()
            Dim L As New Lizenz_Objekt With {.Nutzungen = 77}
            Dim P = IO.Path.GetTempFileName()
            Dim W As New BinaryFile(P, False, False, False, False)
            L.Prüfe_Security(W)
            W.Close()
            L.Nutzungen = 3
            L.Prüfe_Security(New BinaryFile(P, True, False, False, False))
            Assert.Equal(77, L.Nutzungen)
            ' A count written for another computer is ignored.
            W = New BinaryFile(P, False, False, False, False)
            W.IoString("PC-other") : W.IoInt(500)
            W.Close()
            L.Prüfe_Security(New BinaryFile(P, True, False, False, False))
            IO.File.Delete(P)
            Assert.Equal(77, L.Nutzungen)
        End Sub

        <Fact>
        Public Sub A_Changed_Use_Count_In_The_State_File_Is_Caught()
            If EH Is Nothing Then EH = New c_Units
            If Not Tool_Init.TP.ContainsKey(ToolProperty.None) Then Tool_Init.Init_TP()
            Dim Setup = AppPaths.Files.CAM_Path
            Dim Neu = Not IO.File.Exists(Setup)
            If Neu Then IO.File.WriteAllText(Setup, "")
            Usage.Change_ID = 37
            Einstellungen.State_CAM(False)
            Usage.Change_ID = 0
            Einstellungen.State_CAM(True)
            Assert.Equal(37, Usage.Change_ID)
            Dim T = IO.File.ReadAllText(AppPaths.Files.Tool)
            IO.File.WriteAllText(AppPaths.Files.Tool, T.Replace("=37" & Environment.NewLine, "=38" & Environment.NewLine))
            Usage.Change_ID = 0
            Einstellungen.State_CAM(True)
            If Neu Then IO.File.Delete(Setup)
            IO.File.WriteAllText(AppPaths.Files.Tool, T)
            Assert.Equal(10000, Usage.Change_ID)
            Usage.Change_ID = 0
            ' The registry keeps the highest count seen.
            Registry_State.Stored_Value = 12
            Check_Registry()
            Registry_State.Stored_Value = 0
            Check_Registry()
            Assert.Equal(12, Registry_State.Stored_Value)
        End Sub

        <Fact>
        Public Sub The_Error_Report_Sends_Its_Text_And_The_Chosen_Files()
            Dim Dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
            IO.Directory.CreateDirectory(Dir)
            Dim Old = New List(Of String)(File_List)
            File_List.Clear()
            For Each Datei In {"a.dxf", "b.dxf"}
                IO.File.WriteAllText(IO.Path.Combine(Dir, Datei), "content of " & Datei)
                File_List.Add(IO.Path.Combine(Dir, Datei))
            Next
            Dim Fehler As Exception = Nothing
            Try
                Throw New InvalidOperationException("spindle lost")
            Catch ex As Exception
                Fehler = ex
            End Try
            Dim S = With_Stand_In(Sub(X) Report_Error(Fehler, "after the tool change", True, False, False, True))
            File_List.Clear() : File_List.AddRange(Old)
            IO.Directory.Delete(Dir, True)
            Assert.Equal(3, S.Requests.Count)
            Assert.Contains("Fehlerbericht.txt", S.Requests(0))
            Assert.Contains("Kommentar: after the tool change", S.Requests(0))
            Assert.Contains("Exception: spindle lost", S.Requests(0))
            Assert.Contains("content of b.dxf", S.Requests(1))
            Assert.Contains("content of a.dxf", S.Requests(2))
        End Sub

    End Class
End Namespace
