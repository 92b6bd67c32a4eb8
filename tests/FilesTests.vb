Imports System.Windows.Forms
Imports Xunit
Imports Calleza

Namespace Tests
    Public Class FilesTests

        Private Shared Function Tmp(Ext As String) As String
            Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & Ext)
        End Function

        <Fact>
        Public Sub BinaryFile_RoundTrip_Of_The_Io_Kinds()
            Dim D = Tmp(".bin")
            Dim B As Boolean = True, Y As Byte = 7, I As Integer = -5, X As Double = 1.25, S As String = "Grüße"
            Dim E As SelectionKind = SelectionKind.Carve, P As New _Punkt.Point4D(1, 2, 3, 4), C As Color = Color.FromArgb(10, 20, 30, 40)
            Dim IL As New List(Of Integer) From {1, 2}, DL As New List(Of Double) From {0.5}, SL As New List(Of String) From {"a", "b"}
            Dim K As New Contour2(New List(Of _Punkt.Point4D) From {New _Punkt.Point4D(0, 0), New _Punkt.Point4D(5, 1)})
            Dim W As New BinaryFile(D, False, False, False, True)
            W.IoBool(B) : W.IoByte(Y) : W.IoInt(I) : W.IoDouble(X) : W.IoString(S) : W.IoEnum(E, Nothing) : W.IoPoint(P) : W.I_Color(C)
            W.IoIntList(IL) : W.IoDoubleList(DL) : W.IoStringList(SL) : W.IoContourItem(K)
            W.Close()

            Dim R As New BinaryFile(D, True, False, False, True)
            Dim B2 As Boolean, Y2 As Byte, I2 As Integer, X2 As Double, S2 As String = "", E2 As SelectionKind, P2 As _Punkt.Point4D, C2 As Color
            Dim IL2 As List(Of Integer) = Nothing, DL2 As List(Of Double) = Nothing, SL2 As List(Of String) = Nothing, K2 As Contour2 = Nothing
            R.IoBool(B2) : R.IoByte(Y2) : R.IoInt(I2) : R.IoDouble(X2) : R.IoString(S2) : R.IoEnum(E2, Nothing) : R.IoPoint(P2) : R.I_Color(C2)
            R.IoIntList(IL2) : R.IoDoubleList(DL2) : R.IoStringList(SL2) : R.IoContourItem(K2)
            R.Close()

            Assert.True(R.Valid)
            Assert.Equal(Calleza.Version.File_Version, R.Version)
            Assert.Equal(New Object() {B, Y, I, X, S, E, P, C}, New Object() {B2, Y2, I2, X2, S2, E2, P2, C2})
            Assert.Equal(IL, IL2) : Assert.Equal(DL, DL2) : Assert.Equal(SL, SL2)
            Assert.Equal(2, K2.Count)
            Assert.True(K2.Points(1) = New _Punkt.Point4D(5, 1))
            IO.File.Delete(D)
        End Sub

        <Fact>
        Public Sub Project_From_A_Newer_Version_Is_Not_Read()
            Dim D = Tmp(".e12")
            Dim W As New BinaryFile(D, False, False, False, True)
            Dim EV As Integer = Calleza.Version.File_Version + 1, Rest As String = "drawing of a newer program"
            W.IoInt(EV) : W.IoString(Rest)
            W.Close()
            Dim Old_DXF = Globale_Variablen.DXF, Old_Startup = Globale_Variablen.Startup
            Globale_Variablen.Startup = True ' no message dialog
            Try
                Open_Save.SerializeProjectFile(New BinaryFile(D, True, False, False, True), False)
                Assert.Same(Old_DXF, Globale_Variablen.DXF)
                ' Nor does it become the current file that a save would overwrite.
                Open_Save.Projekt_Aktueller_Dateiname = "" : Open_Save.Projekt_Saved = False
                Open_Save.Projekt_Öffnen(D)
                Assert.Equal("", Open_Save.Projekt_Aktueller_Dateiname)
                Assert.False(Open_Save.Projekt_Saved)
            Finally
                Globale_Variablen.Startup = Old_Startup
                IO.File.Delete(D)
            End Try
        End Sub

        <Fact>
        Public Sub A_Clipboard_File_Of_Another_Version_Leaves_Screen_And_Mode_Alone()
            Dim D = Tmp(".e12")
            IO.File.WriteAllBytes(D, BitConverter.GetBytes(Calleza.Version.File_Version - 1))
            modul_paint.Screen.Suppress = False
            Arbeitsmodusmodul.CurrentMode = MachiningOperation.Selektieren
            Try
                Open_Save.Paste(D)
                Assert.False(modul_paint.Screen.Suppress)
                Assert.Equal(MachiningOperation.Selektieren, Arbeitsmodusmodul.CurrentMode)
            Finally
                IO.File.Delete(D)
            End Try
        End Sub

        <Fact>
        Public Sub Project_With_A_Drawing_And_Items_But_No_STL_Is_Saved_And_Opened_Again()
            Dim DXF_Datei = Tmp(".dxf"), D = Tmp(".e12")
            IO.File.WriteAllText(DXF_Datei, String.Join(vbCrLf, {"0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "40", "21", "0", "0", "ENDSEC", "0", "EOF"}) & vbCrLf)
            GeometryTests.Mill_6()
            Einstellungen.Length_DXF = Unit2.mm
            modul_paint.Screen.Suppress = True
            DXF = New DxfDrawing(Nothing)
            DXF.Import(DXF_Datei)
            OBJ.Fertig(New Contour2({New _Punkt.Point4D(0, 0), New _Punkt.Point4D(40, 0), New _Punkt.Point4D(40, 20), New _Punkt.Point4D(0, 20), New _Punkt.Point4D(0, 0)}), SelectionKind.Part, True)
            OBJ.Items.Add(New MachiningItem(SelectionKind.Drill, New Contour2(New _Punkt.Point4D(5, 5))) With {.Tiefe_Soll = 7})
            Try
                Open_Save.Projekt_Speichern(D)
                OBJ.Items.Clear()
                DXF = New DxfDrawing(Nothing)
                Open_Save.Projekt_Öffnen(D)
                Assert.Equal(2, OBJ.Items.Count)
                Assert.Equal(7, OBJ.Items(1).Tiefe_Soll)
                Assert.Equal(40.0, DXF.Bereich.MaxPoint.X, 6)
            Finally
                OBJ.Items.Clear()
                IO.File.Delete(DXF_Datei) : IO.File.Delete(D)
            End Try
        End Sub

        <Fact>
        Public Sub BinaryFile_Unknown_Enum_Value_Reads_As_Default()
            Dim D = Tmp(".bin")
            Dim W As New BinaryFile(D, False, False, False, True)
            W.IoInt(9999)
            W.Close()
            Dim R As New BinaryFile(D, True, False, False, True)
            Dim E As SelectionKind = SelectionKind.Carve
            R.IoEnum(E, SelectionKind.Part)
            Assert.Equal(SelectionKind.Part, E)
            IO.File.Delete(D)
        End Sub

        ''' <summary>The background writer of cached files, started once as the main window does.</summary>
        Friend Shared Sub Start_Writer()
            If Service.F_Cache_Service IsNot Nothing AndAlso Service.F_Cache_Service.IsAlive Then Exit Sub
            Service.F_Cache_Service = New Threading.Thread(AddressOf Service.F_Cache_Fred) With {.IsBackground = True}
            Service.F_Cache_Service.Start()
        End Sub

        <Fact>
        Public Sub Undo_Restores_A_Snapshot_And_Redo_Returns()
            Start_Writer()
            ' Snapshots still pending from earlier tests would land in the slots this test reuses.
            Service.F_Cache_Wait()
            GeometryTests.Mill_6()
            M_UNDO.UNDO_CLR()
            Dim O As New MachiningItem(SelectionKind.Drill, New Contour2(New _Punkt.Point4D(5, 5))) With {.Tiefe_Soll = 5, .Name = "A"}
            OBJ.Items.Add(O)
            M_UNDO.UNDO_ADD(M_UNDO.UndoType.OBJ_Props, "Test")
            O.Tiefe_Soll = 9 : O.Name = "B"
            M_UNDO.UNDO(True)
            Assert.Equal(5, OBJ.Items(0).Tiefe_Soll)
            Assert.Equal("A", OBJ.Items(0).Name)
            M_UNDO.UNDO(False)
            Assert.Equal(9, OBJ.Items(0).Tiefe_Soll)
            Assert.Equal("B", OBJ.Items(0).Name)
            OBJ.Items.Clear()
        End Sub

        ''' <summary>Answers the next file dialog with F, as a user choosing F and pressing OK.</summary>
        Friend Shared Sub Answer_File_Dialog(F As String)
            Dim T As New Timer With {.Interval = 50}
            AddHandler T.Tick, Sub()
                                   For Each Form As Form In Application.OpenForms
                                       If Form.Modal Then
                                           T.Stop()
                                           Form.ActiveControl.Text = F
                                           CType(Form.AcceptButton, Button).PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
            T.Start()
        End Sub

        <Fact>
        Public Sub Settings_Zip_Exported_And_Imported_Back()
            ' Folders written the Windows way: File_Name_Ext names the entries after the last "\".
            Dim Ordner = Tmp("")
            IO.Directory.CreateDirectory(Ordner)
            Dim Quelle = Ordner & "\CAM_Setup.txt", Ziel = AppPaths.Dirs.ProfileDir & "CAM_Setup.txt"
            Dim Had = IO.File.Exists(Ziel), Alt = If(Had, IO.File.ReadAllText(Ziel), "")
            IO.File.WriteAllText(Quelle, "settings")
            Dim Z = Tmp(".zip"), Old_Files = Zipper.Config_Files, Old_Startup = Globale_Variablen.Startup
            GeometryTests.Mill_6() ' the file filter names the post-processor's extension
            Zipper.Config_Files = {Quelle, Ordner & "\Missing.txt"}
            Globale_Variablen.Startup = True ' no message dialog
            ' An older backup the user agrees to overwrite.
            IO.File.WriteAllText(Z, "an older backup")
            Dim Ja As New Timer With {.Interval = 200}
            AddHandler Ja.Tick, Sub()
                                    For Each Form As Form In Application.OpenForms
                                        If Form.GetType.Name = "MessageBoxForm" Then Ja.Stop() : CType(Form.AcceptButton, Button).PerformClick() : Exit For
                                    Next
                                End Sub
            Try
                Answer_File_Dialog(Z) : Ja.Start()
                Zipper.Zip_Settings()
                Answer_File_Dialog(Z)
                Zipper.UNZip_Settings()
                Assert.Equal("settings", IO.File.ReadAllText(Ziel))
                Assert.True(Dont_Save)
            Finally
                Zipper.Config_Files = Old_Files
                Globale_Variablen.Startup = Old_Startup
                Dont_Save = False
                If Had Then IO.File.WriteAllText(Ziel, Alt) Else IO.File.Delete(Ziel)
                IO.File.Delete(Z)
                IO.Directory.Delete(Ordner, True)
                IO.File.Delete(Quelle)
            End Try
        End Sub

        <Fact>
        Public Sub A_Writer_Without_A_File_Ignores_An_Include()
            Dim W As New Textfile_Writer("")
            W.HTML_INC("head.php")
            W.Close()
        End Sub

        <Fact>
        Public Sub HashBuilder_Is_Fixed_And_Grouped()
            Dim H As New HashBuilder, H2 As New HashBuilder
            H.H("abc") : H2.H("abc")
            Assert.Equal(H.To_U64, H2.To_U64)
            Assert.Equal("C42E-FA43-5B86-A93D", H.To_Str(8, False))
            Assert.Equal("C42EFA43", H.To_Str(4, True))
            Assert.NotEqual(H.To_U64, New HashBuilder("x").To_U64)
        End Sub

        <Fact>
        Public Sub Setting_File_Round_Trip_And_Edited_EOL_Line()
            Dim D = Tmp(".txt")
            Dim W As New c_Setting(D, False, "", "", False, "")
            W.WriteBool(True, "Coolant")
            W.WriteString("Mill", "Name")
            W.WriteString("G0 X0" & vbNewLine & "G1 X1", "Macro")
            W.Save()

            Debugging.DB_TXT = ""
            Dim R As New c_Setting(D, True, "", "", True, "")
            Assert.True(R.ReadBool("Coolant"))
            Assert.Equal("Mill", R.ReadString("Name"))
            Assert.Equal("G0 X0" & vbNewLine & "G1 X1", R.ReadString("Macro"))
            Assert.DoesNotContain("Setting Checksum mismatch", Debugging.DB_TXT)

            IO.File.WriteAllText(D, IO.File.ReadAllText(D).Replace("Mill", "Drill"))
            Dim R2 As New c_Setting(D, True, "", "", True, "")
            Assert.Equal("Drill", R2.ReadString("Name"))
            Assert.Contains("Setting Checksum mismatch", Debugging.DB_TXT)
            IO.File.Delete(D)
        End Sub

        <Fact>
        Public Sub Standards_Survive_Their_File()
            Dim D = Tmp(".txt")
            Dim S As New c_Standards
            S.SD("MSG_Thickness", 12.5) : S.SB("Flag", True)
            S.OS(D, False)
            Dim S2 As New c_Standards
            S2.OS(D, True)
            Assert.Equal(12.5, S2.GD("MSG_Thickness", 3))
            Assert.True(S2.GB("Flag", False))
            Assert.Equal(3, S2.GD("Missing", 3))
            IO.File.Delete(D)
        End Sub

        <Fact>
        Public Sub Language_File_Is_Loaded_And_Translates()
            ' A user language file in the layout SavedEntry reads: count, then ID, text, flags, user, time.
            Dim D = AppPaths.Dirs.Languages & "lng_zz.dat"
            Dim W As New BinaryFile(D, False, False, False, True)
            Dim N As Integer = 1, ID As String = "Test_Greeting", TXT As String = "Hallo", HT As Boolean = True, RTS As Boolean = False, U As Integer = 0, TM As Integer = 0
            W.IoInt(N) : W.IoString(ID) : W.IoString(TXT) : W.IoBool(HT) : W.IoBool(RTS) : W.IoInt(U) : W.IoInt(TM)
            W.Close()

            Dim Old = Globale_Variablen.Sprache
            Try
                Globale_Variablen.Sprache = New c_Sprache("zz")
                Assert.Equal("Hallo", Ü("Test_Greeting"))
            Finally
                Globale_Variablen.Sprache = Old
                IO.File.Delete(D)
            End Try
        End Sub

    End Class
End Namespace
