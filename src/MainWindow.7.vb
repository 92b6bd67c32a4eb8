' Opens files into the main window, saves and restores projects, fits and zooms the view, and
' routes mouse events from MW_Anzeige. Open_File picks an importer by file extension and loads
' into a separate DxfDrawing buffer, which either replaces DXF or is merged beside it. While
' loading, Updating and modul_paint.Screen.Suppress are set, and the mouse handlers ignore input
' while Updating is true. Anzeige_Scale, Zoom and the pan step in OnMouseUp all write the view
' transform in modul_paint.Screen and increment Screen.ID. Maus is started on mouse down, its End
' follows mouse moves, and it is finished on mouse up.
Namespace Calleza
Partial Public Class MainWindow
    Inherits Form

#Region "Dateioperationen"
    ''' <summary>
    ''' Nothing happens unless the file exists. With Drawing_Only set, the work only runs when
    ''' IS_Drawing does not return False. Update and Add keep the current OBJ, Add merges the new
    ''' drawing next to the existing one, and No_Def_List skips reloading the tool definition file.
    ''' </summary>
    Public Sub Open_File(D As String, Optional Update As Boolean = False, Optional Drawing_Only As Boolean = False, Optional No_Def_List As Boolean = False, Optional Add As Boolean = False)
        If File_Exists(D) Then
            Current_File = D
            ' Resetting the pointer makes the next Restore_Backup start again from the last backup
            ' in sorted order.
            Restore_Backup_Pointer = 0
            Dim IS_Dr As Object = IS_Drawing(D)
            If Not Drawing_Only OrElse Not IS_Dr = False Then
                Close_Dialogs()
                Dim Old_Tool As String = TLS.Tool
                If Add = True AndAlso DXF.C_Lines = 0 AndAlso OBJ.Items.Count = 0 Then Add = False
                ' The name is checked against the Datei value of every current layer, with " ("
                ' and ")" passed to Make_Unique.
                File_ID = Make_Unique(File_Name(D) & "." & File_Ext(D), DXF.Layers.Select(Function(x) x.Datei).ToList, " (", ")")

                If Not File_Dir(D) = AppPaths.Dirs.Workingdir Then AppPaths.Dirs.Workingdir = File_Dir(D)
                ' Both flags stay set for the whole import. After the Try they are cleared
                ' unconditionally, because the Catch block swallows every exception.
                Updating = True
                modul_paint.Screen.Suppress = True
                Try
                    If ContainsAny(File_Ext(D), {"jpg", "png", "gif"}) Then
                        If Not PP.IsTwoDimensional() Then
                            QR = New QrCodeImporter(D)
                            dlg_Pic_Select.PS_BTN_QR.Enabled = QR.QR
                            dlg_Pic_Select.Anzeigen(Me, True, False)
                            Select Case dlg_Pic_Select.Modus
                                Case "QR"
                                    ' The flags are released here, before dlg_QR opens, instead of
                                    ' waiting for the cleanup after the Try.
                                    Updating = False
                                    modul_paint.Screen.Suppress = False
                                    dlg_QR.Anzeigen(Me, False, True)
                                Case "Carve"
                                    dlg_Carve.Anzeigen(D)
                                Case "Halftoner"
                                    Halftoner = New c_Halftoner(D)
                                    PM_Start(ProcessingMode.PicturesMode)
                                Case "Laser"
                                    PM_Start(ProcessingMode.Laserpic)
                                    dlg_Laser.Anzeigen(D)
                            End Select
                            Exit Try
                        Else
                            Dialogs.Show_Message("MSG_No_3D_Controller", {Steuerungspreset}, True)
                        End If
                    End If

                    If IS_Dr Then
                        Drawing_Reload_File = D
                    Else
                        Drawing_Reload_File = ""
                    End If
                    ' A full open resets the mode. CNC files are handed to CNC_Process_Start and
                    ' skip the import, while other files start an unsaved project named after the
                    ' file and drop any Halftoner and QR state.
                    If Not Drawing_Only AndAlso Not Add Then
                        PM = ProcessingMode.None
                        ' In an empty window AM_Start enters DXF mode for a placeholder line; PM is
                        ' cleared again so the import starts DXF mode in Selektieren.
                        AM_Start(MachiningOperation.None) : PM = ProcessingMode.None
                        If IS_CNC(D) Then
                            CNC_Process_Start(D)
                            Exit Try
                        Else
                            Projekt_Saved = False
                            Projekt_Namensvorschlag = File_Name(D)
                            Halftoner = Nothing
                            QR = Nothing
                        End If
                    End If
                    ' The zero-point flag is set only for a fresh open, meaning neither Update nor
                    ' Add.
                    Flag_Set_Nullpunkt = (Update OrElse Add) = False

                    If Not Update AndAlso Not Add Then OBJ = New c_Fräsobjekte
                    Dim Buffer_DXF As New DxfDrawing(Nothing)
                    ' Project files (e12) and No_Def_List skip the tool reload, as does a missing
                    ' definition file.
                    If Not File_Ext(D) = "e12" AndAlso File_Exists(AppPaths.Files.Tools_Def(False)) AndAlso Not No_Def_List Then TLS.Open(AppPaths.Files.Tools_Def(False))
                    Select Case File_Ext(D)
                        ' The column count decides the target. Two columns go into the drawing
                        ' buffer and set IS_Dr, and three columns go to StlImporter with IS_Dr
                        ' cleared so the buffer is discarded. Setup triggers Import_Settings
                        ' independently of either case.
                        Case "txt", "csv", "xyz"
                            Dim TXTR As New Textfile_Reader(D, TextEncoding.ASCII)
                            TXTR.Analyze()
                            TXTR.Close()
                            If TXTR.ColumnCount = 2 Then
                                Buffer_DXF.CSV_Import(D)
                                IS_Dr = True
                            End If
                            If TXTR.ColumnCount = 3 Then
                                STL = New StlImporter
                                STL.Import(D)
                                IS_Dr = False
                            End If
                            If TXTR.Setup Then
                                Import_Settings(D)
                            End If
                        Case "dxf"
                            Buffer_DXF.Import(D)
                        Case "gbr"
                            Buffer_DXF.Gerber_Import(D)
                        Case "drl"
                            Buffer_DXF.Bohrdaten_Import(D)
                        Case "plt"
                            Buffer_DXF.HPGL_Import(D)
                        Case "svg"
                            Buffer_DXF.SVG_Import(D, False)
                        Case "e12"
                            ' Projekt_Öffnen receives Add itself, so the buffer stays empty for
                            ' e12 files.
                            Projekt_Öffnen(D, Add, False)
                        Case "stl"
                            STL = New StlImporter
                            STL.Import(D)
                        Case "jpg", "png", "gif"
                        Case Else
                            Dialogs.Show_Message("MSG_Unsupported_File_Format", Nothing, True)
                    End Select
                    If IS_Dr Then
                        If Add Then
                            ' The reference box is the DXF area, or else the area of all objects,
                            ' or else a box from (0,0) to (10,10) built with Check.
                            Dim B As BoundingBox = DXF.Bereich
                            If B.IS_Empty Then
                                B = OBJ.Get_Bereich(False, SelectionKind.All, False)
                                If B.IS_Empty Then
                                    B.Check(New _Punkt.Point4D(0.0#))
                                    B.Check(New _Punkt.Point4D(10.0#))
                                End If
                            End If

                            ' The offset moves the buffer's minimum corner 10 units past the
                            ' existing maximum X and onto the existing minimum Y. For example,
                            ' with B spanning (0,0)–(100,50) and buffer minimum (5,20), D2 is
                            ' (105,−20), and the buffer minimum lands at (110,0).
                            Dim D2 As New _Punkt.Point4D(B.MaxPoint.X - Buffer_DXF.Bereich.MinPoint.X + 10, -(Buffer_DXF.Bereich.MinPoint.Y - B.MinPoint.Y), 0, 0)

                            ' Holding Shift passes Nothing to Merge instead of the computed
                            ' offset.
                            If KEY_SHIFT() Then D2 = Nothing
                            DXF.Merge(Buffer_DXF, D2)
                        Else
                            DXF = Buffer_DXF
                        End If
                    End If

                    If DXF.Font_Template Then DXF.Extract_Font()

                    If Autosearch.Check(DXF) Then Autosearch.Layermode(DXF)
                    ' A Drawing_Only load leaves the tool selection, view scale and caption
                    ' untouched.
                    If Not Drawing_Only Then
                        TLS.Select_Index(0)
                        Anzeige_Skalieren()
                        Set_Caption(D)
                    End If
                Catch ex As Exception
                    ' Any import failure leaves an empty drawing, no objects, no STL or Halftoner
                    ' and a fresh tool list, then reports the path. The cleanup after End Try
                    ' still runs.
                    Debugging.Write(ex.ToString, "", "", "", "", "", "", "", "", "", "", "")
                    DXF = New DxfDrawing(Nothing)
                    Halftoner = Nothing
                    OBJ = New c_Fräsobjekte
                    STL = Nothing
                    TLS.Init_Tool_List()
                    Dialogs.Show_Message("MSG_File_Open_Error", {D}, True)
                End Try
                ' Mausblock is stamped with the time loading finished.
                Mausblock = Now
                Texte_Bereinigen()
                DoEvents_Sleep(50)
                Updating = False
                modul_paint.Screen.Suppress = False
                If TLS.Tool_Exists(Old_Tool) Then TLS.Tool = Old_Tool
                Neuzeichnen(RenderQuality.Complete, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The return value is the written path only for backups, and otherwise "". Backups get a GUID
    ''' name in the backup folder. A saved project whose file still exists is overwritten in place,
    ''' and anything else goes through Save_As.
    ''' </summary>
    Public Function Save(Optional Backup As Boolean = False) As String
        Save = ""
        If Backup Then
            Save = AppPaths.Dirs.Backups & Make_GUID() & ".e12"
            Projekt_Speichern(Save, False, True)
        ElseIf Projekt_Saved AndAlso File_Exists(Projekt_Aktueller_Dateiname) Then
            Projekt_Speichern(Projekt_Aktueller_Dateiname, False, False)
        Else
            Save_As(False)
        End If
    End Function
    ''' <summary>
    ''' Template selects the start folder for the dialog and is passed on to Projekt_Speichern.
    ''' </summary>
    Public Sub Save_As(Optional Template As Boolean = False)
        If DLG_Save(FileFormat.E12_DXF,
                    Template.SelectText(AppPaths.Dirs.Templates, AppPaths.Dirs.Workingdir),
                    Projekt_Namensvorschlag, "", Nothing) Then
            Projekt_Speichern(D_Save.FileName, Template, False)
        End If
    End Sub
    Public Sub Restore_Backup(Optional D As String = "")
        ' With no path given, backups are sorted and indexed from the end by the pre-incremented
        ' pointer. The guard exits once the pointer reaches the count. FieldAt field 1 of the
        ' ';'-separated entry is used as the path.
        If D = "" Then
            Dim Backups As List(Of String) = List_Files(AppPaths.Dirs.Backups, "*.*", True, True, IO.SearchOption.TopDirectoryOnly, False, True, False, "")
            If Backups.Count < Restore_Backup_Pointer + 1 Then Exit Sub
            Backups.Sort()
            D = FieldAt(Backups(Backups.Count - Pre_Inc(Restore_Backup_Pointer, 1)), 1, ";"c, "")
        End If
        OBJ = New c_Fräsobjekte
        Projekt_Öffnen(D, False, True)
        Anzeige_Skalieren()
        ' Marking the project unsaved makes a later Save go through Save_As instead of overwriting
        ' a file.
        Projekt_Saved = False
    End Sub
#End Region
#Region "Anzeigeskalierung"
    Public Sub Anzeige_Scale(Bereich As BoundingBox, Zoom As Double)
        modul_paint.Screen.Center = New _Punkt.Point4D(MW_Anzeige.Width / 2, MW_Anzeige.Height / 2, 0, 0)
        ' The zoom is the smaller of the height and width fits times Zoom, clamped to 0.01–10000.
        ' For example, an 800×600 display, a 200×100 box and a Zoom of 0.5 give min(3, 2) = 2. A
        ' zero-size box divides to Infinity, which the clamp caps.
        modul_paint.Screen.ZoomLevel = Clamp(Min(MW_Anzeige.Height / Bereich.Diagonal.Y * Zoom, MW_Anzeige.Width / Bereich.Diagonal.X * Zoom), 0.01, 10000)
        ' S is the box centre in screen units, with Y negated. Zoom and the pan step in OnMouseUp
        ' change S and ZoomLevel together.
        modul_paint.Screen.S = New _Punkt.Point4D(Bereich.Mitte.X * modul_paint.Screen.ZoomLevel, -Bereich.Mitte.Y * modul_paint.Screen.ZoomLevel, 0, 0)
        modul_paint.Screen.ID += 1
        Gcode.Sim_Repaint = True
        Neuzeichnen(RenderQuality.Complete, "")
    End Sub
    ''' <summary>
    ''' In DXF mode, a selection is fitted at 0.5. Without one, all objects plus the drawing area
    ''' are fitted at 0.7. SIM fits the simulation area, and PicturesMode fits a box from the origin
    ''' to the halftoner's width and length. Other modes leave the view unchanged.
    ''' </summary>
    Public Sub Anzeige_Skalieren()
        Select Case PM
            Case ProcessingMode.DXF
                Dim S As Boolean = OBJ.Any_Selected
                Dim Q As BoundingBox = OBJ.Get_Bereich(S, SelectionKind.All, False)
                If Not S Then Q.Check(DXF.Bereich, 0)
                Anzeige_Scale(Q, S.SelectDouble(0.5, 0.7))
            Case ProcessingMode.SIM : Anzeige_Scale(Gcode.Sim_Area, _Punkt.Null(modul_paint.Screen.Rotation).SelectDouble(0.9, 0.8))
            Case ProcessingMode.PicturesMode
                Anzeige_Scale(New BoundingBox(New _Punkt.Point4D() {Nothing, New _Punkt.Point4D(DLG_Halftoner.HT_UD_Width.Value, DLG_Halftoner.HT_UD_Length.Value, 0, 0)}), 0.75)

        End Select
    End Sub
    Public Sub Zoom(ByVal F As Double, Optional ByVal IX As Integer = -1, Optional ByVal IY As Integer = -1)
        ' Zooming is ignored outside the listed modes.
        If IsNotInArray(PM, ProcessingMode.DXF, ProcessingMode.SIM, ProcessingMode.Rotationskörper, ProcessingMode.STL_FREI, ProcessingMode.STL_BLOCK, ProcessingMode.PicturesMode) Then Exit Sub
        Dim LastX As Double = ScreenToWorldX(IX)
        Dim LastY As Double = ScreenToWorldY(IY)
        modul_paint.Screen.ZoomLevel = Clamp(modul_paint.Screen.ZoomLevel * F, 0.001, 1000000)
        ' Without a cursor position, scaling S by F keeps the view centre fixed. With one, the
        ' world point under the cursor is measured before and after the zoom, and S is shifted by
        ' the difference so that point stays put.
        If IX = -1 Then
            modul_paint.Screen.S *= F
        Else
            modul_paint.Screen.S.X += SCR_Dist(LastX - ScreenToWorldX(IX))
            modul_paint.Screen.S.Y -= SCR_Dist(LastY - ScreenToWorldY(IY))
        End If
        modul_paint.Screen.ID += 1
        Complete_Simrepaint(RenderQuality.Fast)
        Neuzeichnen(RenderQuality.Fast, "")
    End Sub
#End Region
    Private Overloads Sub OnMouseDown(s As Object, e As MouseEventArgs) Handles MW_Anzeige.MouseDown
        If Not Maus_Blocked() Then
            MW_Anzeige.Focus()
            Send_Drop_Up()
            MW_LST_Tools.Reassignment_Tool = ""
            If Not Updating Then
                ' Maus starts as a zero-length segment at the press point, and OnMouseMove extends
                ' its End.
                Maus = New _Linie.Segment2(MouseToPoint(e), MouseToPoint(e))
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Left
                        Down_L()
                    Case Windows.Forms.MouseButtons.Middle
                        Down_M()
                End Select
            End If
        End If
    End Sub
    Private Overloads Sub OnMouseMove(s As Object, e As MouseEventArgs) Handles MW_Anzeige.MouseMove
        ' This is the pixel distance since the previous move event. Only moves under 20 px use up
        ' the tooltip auto-close distance, so jumps do not count.
        Last_Maus_Move_Px_Diff = Math.Sqrt((e.X - _lastMouseX) * (e.X - _lastMouseX) + (e.Y - _lastMouseY) * (e.Y - _lastMouseY))
        _lastMouseX = e.X
        _lastMouseY = e.Y

        If Tip_Autoclose_Strecke > 0 AndAlso Last_Maus_Move_Px_Diff < 20 Then
            Tip_Autoclose_Strecke -= Last_Maus_Move_Px_Diff
            If Tip_Autoclose_Strecke <= 0 Then Tip_Hide(False)
        End If
        ' Events at the same point as Maus.End are skipped, so repeated identical positions are
        ' not processed twice.
        If Not Updating AndAlso Not _Punkt.XY_Gleich(MouseToPoint(e), Maus.End, 0) AndAlso Not Maus_Blocked() Then
            Maus.End = MouseToPoint(e)
            PS.Maus_Move(Maus.End)
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    Move_L()
                Case Windows.Forms.MouseButtons.Middle
                    Move_M()
                Case Windows.Forms.MouseButtons.Right
                    Move_R()
                Case Else
                    Move_None()
            End Select
        End If
    End Sub
    Private Overloads Sub OnMouseUp(s As Object, e As MouseEventArgs) Handles MW_Anzeige.MouseUp
        If Not Updating AndAlso Not Maus_Blocked() Then
            Maus.End = MouseToPoint(e)

            ' In STL_BLOCK mode, a left release adds a tab at the world position. Otherwise a
            ' pending area selection is read, reset and finalised.
            If PM = ProcessingMode.STL_BLOCK AndAlso IsLeftButton(e) Then
                STL.Add_Tab(New _Punkt.Point4D(ScreenToWorldX(e.X), ScreenToWorldY(e.Y), 0, 0))
            ElseIf ReadAndReset(modul_paint.Screen.Area_Select) Then
                Transform.Get_P_Ref()
                Update_MW(RenderQuality.Overlay)
            Else
                If Not _Punkt.XY_Gleich(modul_paint.Screen.Shift, Nothing, 0) Then
                    modul_paint.Screen.S += modul_paint.Screen.Shift
                    modul_paint.Screen.Shift = Nothing
                    modul_paint.Screen.ID += 1
                    Complete_Simrepaint(RenderQuality.Fast)
                    Neuzeichnen(RenderQuality.Normal, "")
                    Exit Sub
                Else
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            OnLeftMouseUp()
                        Case Windows.Forms.MouseButtons.Middle
                            OnMiddleMouseUp()
                        Case Windows.Forms.MouseButtons.Right
                            OnRightMouseUp()
                    End Select
                End If
            End If

            Neuzeichnen(RenderQuality.Normal, "")
            MW_Anzeige.Focus()
        End If
    End Sub
    Private Overloads Sub OnMouseDoubleClick(o As Object, e As MouseEventArgs) Handles MW_Anzeige.MouseDoubleClick
        If IsLeftButton(e) AndAlso Not Updating AndAlso Not Maus_Blocked() Then
            If PM = ProcessingMode.SIM Then
                ' Loop_Through is called with True only when the rotation already equals the entry
                ' at Ansichtsiterator. The following call with False supplies the index of the
                ' view that is applied.
                If modul_paint.Screen.Rotation = Ansichten(Ansichtsiterator) Then
                    Loop_Through(Ansichtsiterator, 0, UBound(Ansichten), 1, True)
                End If
                modul_paint.Screen.Rotation = Ansichten(Loop_Through(Ansichtsiterator, 0, UBound(Ansichten), 1, False))
                Complete_Simrepaint(RenderQuality.Complete)
            End If
            If PM = ProcessingMode.DXF Then
                Anzeige_Skalieren()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the index of the TXT.Text entry whose cursor midpoint is closest to P. Only entries
    ''' where that distance is shorter than the cursor's own 2D length are considered, so a length
    ''' of 5 accepts a distance of 3 but not 6. If no entry qualifies, Mi_Line stays −1.
    ''' </summary>
    Private Function Get_Nearest_Cursorline(P As _Punkt.Point4D) As Integer
        Dim Mi_Line As Integer = -1
        Dim Mi_Dist As Double = Double.MaxValue
        For I = 0 To TXT.Text.Count - 1
            Dim D As Double = _Punkt.Distance2D(P, _Linie.Mitte(TXT.Text(I).Cursor))
            If D < _Linie.L2D(TXT.Text(I).Cursor) Then SetLowestWithIndex(Mi_Line, D, Mi_Dist, I)
        Next
        Return Mi_Line
    End Function
End Class
End Namespace
