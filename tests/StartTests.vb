Imports Xunit
Imports Calleza
Imports System.Windows.Forms

Namespace Tests
    ''' <summary>The start (MyApplication's Startup, then the main window's deferred steps) and the main window's rules.</summary>
    Public Class StartTests

        Private Shared Sub Run_Startup()
            Dim T As Type = GetType(MainWindow).Assembly.GetType("My.MyApplication")
            Dim App As Object = Activator.CreateInstance(T, True)
            T.GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App, {Nothing, Nothing})
        End Sub

        ''' <summary>Runs the deferred start steps of W one after another, as its timer would.</summary>
        Private Shared Sub Run_Deferred_Start(W As MainWindow)
            Dim M = GetType(MainWindow).GetMethod("t_Init_T", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim C = GetType(MainWindow).GetField("T_Init_C", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            For I = 0 To 20
                ' The program starts one undo writer (step 16); a second one in this test process would race it.
                If I = 16 AndAlso Service.F_Cache_Service IsNot Nothing AndAlso Service.F_Cache_Service.IsAlive Then C.SetValue(W, 17) : Continue For
                M.Invoke(W, Nothing)
            Next
        End Sub

        <Fact>
        Public Sub Startup_Leaves_Tools_PostProcessor_And_Settings_Loaded()
            Run_Startup()
            Assert.NotNull(Globale_Variablen.PP)
            Assert.NotNull(Globale_Variablen.EH)
            Assert.NotNull(Globale_Variablen.CAMX)
            Assert.NotEmpty(Globale_Variablen.TLS.Items)
        End Sub

        <Fact>
        Public Sub The_File_Named_On_The_Command_Line_Is_Open_After_The_Deferred_Start()
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".dxf")
            IO.File.WriteAllText(D, String.Join(vbCrLf, {"0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "50", "21", "20", "0", "ENDSEC", "0", "EOF"}) & vbCrLf)
            Run_Startup()
            ' The drawing's unit is given, so the import does not ask for it.
            Einstellungen.Length_DXF = Unit2.mm
            AppPaths.CMDL_Open_File = D
            Dim W As New MainWindow
            Try
                Run_Deferred_Start(W)
                Assert.False(Globale_Variablen.Startup)
                Assert.Equal(D, Open_Save.Current_File)
                Assert.True(Globale_Variablen.DXF.C_Lines > 0)
                Assert.Contains(IO.Path.GetFileName(D), W.Text)
                ' With the drawing open, the window offers the machining modes.
                W.Show()
                W.Update_MW()
                Assert.Equal(ProcessingMode.DXF, Globale_Variablen.PM)
                Assert.True(W.MW_BTN_AM_Part.Visible)
            Finally
                AppPaths.CMDL_Open_File = ""
                W.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub A_Drawing_Dropped_On_An_Empty_Window_Is_Drawn_In_Selection_Mode()
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".dxf")
            IO.File.WriteAllText(D, String.Join(vbCrLf, {"0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "50", "21", "20", "0", "ENDSEC", "0", "EOF"}) & vbCrLf)
            Run_Startup()
            Einstellungen.Length_DXF = Unit2.mm
            ' An empty window: no drawing and no processing mode yet.
            Globale_Variablen.DXF = New DxfDrawing(Nothing)
            Globale_Variablen.PM = ProcessingMode.None
            Dim W As New MainWindow
            Try
                Dim E As New DragEventArgs(New DataObject(DataFormats.FileDrop, {D}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                GetType(MainWindow).GetMethod("OnFileDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(W, {W, E})
                Assert.Equal(D, Open_Save.Current_File)
                Assert.Equal(50.0, Globale_Variablen.DXF.Bereich.MaxPoint.X, 6)
                Assert.Equal(ProcessingMode.DXF, Globale_Variablen.PM)
                ' Clicks on the drawing select only in Selektieren.
                Assert.Equal(MachiningOperation.Selektieren, Arbeitsmodusmodul.CurrentMode)
            Finally
                W.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub A_Measured_Length_Is_Shown_In_The_Format_Of_Its_Unit()
            Run_Startup()
            Einstellungen.Length_Calleza = Unit2.mm
            Dim F = Globale_Variablen.EH.L(Unit2.mm).Format
            Assert.Equal(116.619037896906.ToString(F), Stringfunktionen.D2S(116.619037896906, Unit2.Length, "", False))
            Assert.Equal(1.23456.ToString("0.000"), Stringfunktionen.D2S(1.23456, Unit2.mm, "", False, 3))
        End Sub

        <Fact>
        Public Sub The_Window_Takes_Input_Again_After_A_Message_Was_Confirmed()
            Run_Startup()
            Globale_Variablen.Startup = False
            Dim W As New MainWindow
            Dim T As New Timer With {.Interval = 100}
            Dim N As Integer = 0
            Try
                W.Show()
                ' Confirms the message as the OK button does (and hides it should that not end it).
                AddHandler T.Tick, Sub()
                                       Dim D = Application.OpenForms.OfType(Of Dlg_Info).FirstOrDefault
                                       N += 1
                                       If D IsNot Nothing AndAlso D.Visible Then If N < 20 Then D.Close_Dialog(True) Else D.Hide()
                                   End Sub
                T.Start()
                Dialogs.Show_Message("MSG_Nothing_Selected", Nothing, True)
                Assert.True(W.Enabled)
            Finally
                T.Dispose()
                W.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub A_New_Tab_Length_Is_Taken_Only_By_Items_That_Take_Tabs()
            Dim Teil As New MachiningItem With {.Kind = SelectionKind.Part}
            Dim Bohrung As New MachiningItem With {.Kind = SelectionKind.Drill}
            Dim Alt_Bohrung = Bohrung.TabLength
            Dim E As New eInfo(Nothing, "MW_UD_Tab_Length", "", "", 7.5)
            Assert.True(HasBindableChange(Teil, E))
            Assert.Equal(7.5, Teil.TabLength)
            Assert.False(HasBindableChange(Teil, E))
            Assert.False(HasBindableChange(Bohrung, E))
            Assert.Equal(Alt_Bohrung, Bohrung.TabLength)
        End Sub

        <Fact>
        Public Sub A_Multi_Selection_Counts_Distinct_Values_And_Their_Range()
            Dim L As New SelectionState
            L.Add(3.0) : L.Add(5.0) : L.Add(3.0) : L.Add(9.0, False)
            Assert.Equal(2, L.C)
            Assert.Equal(3.0, L.MIN)
            Assert.Equal(5.0, L.MAX)
            Assert.Equal(3.0, L.V)
        End Sub

        <Fact>
        Public Sub The_Group_Names_Are_Kept_In_The_Project_File()
            Dim D = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".bin")
            Dim Alt = Globale_Variablen.Groups
            Try
                Globale_Variablen.Groups = New List(Of String) From {"Deckel", "Boden"}
                Dim W As New BinaryFile(D, False, False, False, True)
                Projekt_Einstellungen.OS(W) : W.Close()
                Globale_Variablen.Groups = New List(Of String)
                Dim R As New BinaryFile(D, True, False, False, True)
                Projekt_Einstellungen.OS(R) : R.Close()
                Assert.Equal({"Deckel", "Boden"}, Globale_Variablen.Groups)
            Finally
                Globale_Variablen.Groups = Alt
            End Try
        End Sub

    End Class
End Namespace
