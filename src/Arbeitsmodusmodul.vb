' Keeps the editor's current working mode and switches between modes. AM_Start drives every
' change: it records the outgoing mode in AM_Last, then lets AM_Abschluss wind down the old mode
' while CurrentMode still holds it. Next it clears shared per-mode state in AM_Zeug_Zurücksetzen,
' stores the new mode, runs the STL or DXF start routine and redraws. The start routines mostly
' call SetContourSettings, which writes the module-wide Konturtyp, OM, GM and PS.Modus fields.
Namespace Calleza
Module Arbeitsmodusmodul

#Region "Variablen"

    Public CurrentMode As MachiningOperation = MachiningOperation.Selektieren
    ''' <summary>
    ''' Overwritten with CurrentMode at the top of every AM_Start, so after a switch it holds the
    ''' mode that was active just before.
    ''' </summary>
    Public AM_Last As MachiningOperation = MachiningOperation.Selektieren
    Public TransformMode As ToolMode = ToolMode.Start

    Public T_Tile_Modus As TileMode = TileMode.Tile_XY

    ''' <summary>
    ''' Step counter within a mode. It is reset to 0 on each mode change and when
    ''' Set_T_Tile_Zwischenschritt selects a tile mode other than Tile_XY.
    ''' </summary>
    Public Arbeitsschritt As Integer = 0
    Public QR_DLG_Open As Boolean = False

#End Region


#Region "Verwaltung"

   'Sicheren Arbeitsmodus herstellen
    Sub Enter_Safe_State()
        ' Passing through None forces the old mode to finish and reset even when Selektieren is
        ' already active. This only happens in DXF mode.
        If PM = ProcessingMode.DXF Then AM_Start(MachiningOperation.None) : AM_Start(MachiningOperation.Selektieren)
    End Sub

    'Neuen Arbeitsmodus starten
    Sub AM_Start(Neu As MachiningOperation)

        DXF.Check_One_Line()


        ' Must be captured before AM_Abschluss and the assignment below, because both rely on
        ' CurrentMode still naming the old mode.
        AM_Last = CurrentMode

        'Abschluss ALTER Arbeitsmodus
        AM_Abschluss(Neu)

        'Arbeitsmodus zurücksetzen
        AM_Zeug_Zurücksetzen()

        'Arbeitsmodus ändern
        CurrentMode = Neu

        'Start NEUER Arbeitsmodus
        If IsInArray(PM, ProcessingMode.STL_FREI) Then AM_Start_STL()
        ' The STL and DXF starts are separate checks; when PM matches neither, the mode is
        ' switched and redrawn with no mode-specific setup.
        If PM = ProcessingMode.DXF Then AM_Start_DXF()

        'Runde Sache!
        mw.Update_MW(RenderQuality.Overlay)
        Neuzeichnen(RenderQuality.Normal, "")

    End Sub

    'Arbeitsmodus starten (3D-Modus)
    Private Sub AM_Start_STL()
        ' Area selection and deselection run automatically without snapping, and Zero snaps
        ' automatically. Every other mode in 3D falls back to automatic snapping with a fresh PS
        ' reset and a new STL preview.
        Select Case CurrentMode
            Case MachiningOperation.STL_Select : SetContourSettings(SelectionKind.STL_Selected_Area, OperationMode.Auto, SnapMode.None, Direction.None)
            Case MachiningOperation.STL_Deselect : SetContourSettings(SelectionKind.STL_Deselected_Area, OperationMode.Auto, SnapMode.None, Direction.None)
            Case MachiningOperation.Zero : SetContourSettings(SelectionKind.None, OperationMode.None, SnapMode.Auto, Direction.None)
            Case Else : PS.Modus = SnapMode.Auto : PS.AM_Reset() : STL.Create_Preview(True, True)
        End Select
    End Sub


    'Arbeitsmodus starten (2D-Modus)
    Private Sub AM_Start_DXF()

        'Alles deleselecten ! (Außer Gruppe bei Copy/Paste)
        If IsNotInArray(CurrentMode, MachiningOperation.Selektieren, MachiningOperation.Tab, MachiningOperation.Start, MachiningOperation.Lead_In, MachiningOperation.Overcut, MachiningOperation.Paste, MachiningOperation.T_Stamp, MachiningOperation.T_Tile, MachiningOperation.T_Scale, MachiningOperation.T_Move, MachiningOperation.T_Flip, MachiningOperation.T_Ref) Then Deselect_All()

        'Start Arbeitsmodus 2D-Modus
        Select Case CurrentMode

            'Objektselektion
            Case = MachiningOperation.Selektieren : Transform.Get_P_Ref()

            'Bearbeitung
            Case = MachiningOperation.Part : SetContourSettings(SelectionKind.Part, OperationMode.Auto, SnapMode.None, Direction.None)
            Case = MachiningOperation.Hole : SetContourSettings(SelectionKind.Hole, OperationMode.Auto, SnapMode.None, Direction.None)
            Case = MachiningOperation.Engraving : SetContourSettings(SelectionKind.Engraving, OperationMode.Auto, SnapMode.None, Direction.Direct)
            ' When Invalid_Carvetool returns a non-empty string, only a warning is shown; the
            ' Carve mode still starts.
            Case = MachiningOperation.Carve : SetContourSettings(SelectionKind.Carve, OperationMode.Auto, SnapMode.None, Direction.None) : If Invalid_Carvetool(TLS.Tool) <> "" Then Dialogs.Show_Message("MSG_Carve_Tool_Unsuitable", {TLS.Tool}, True)

            'Erzeugung Bohrer
            Case = MachiningOperation.Drill : SetContourSettings(SelectionKind.Drill, OperationMode.None, SnapMode.Auto, Direction.None)
            Case = MachiningOperation.Marker : SetContourSettings(SelectionKind.Marker, OperationMode.None, SnapMode.Auto, Direction.None)

            'Erzeugung Kreistaschfräsung
            Case = MachiningOperation.Circular_Pocket : SetContourSettings(SelectionKind.Circular_Pocket, OperationMode.None, SnapMode.Auto, Direction.None)

            'Erzeugung Gewinde
            Case = MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL : SetContourSettings(SelectionKind.Thread, OperationMode.None, SnapMode.Auto, Direction.None)


            'Erzeugung Text
            Case = MachiningOperation.Text
                ' Gravurmodus is left out, so GM becomes Direction.None here, unlike Engraving,
                ' which sets Direction.Direct.
                SetContourSettings(SelectionKind.Engraving, OperationMode.Auto, SnapMode.Auto)
                ' The font object is created on first use and then kept across later mode changes.
                If Schrift Is Nothing Then Schrift = New _Schrift(True)

            'Erzeugung Nullpunkt
            Case = MachiningOperation.Zero : SetContourSettings(SelectionKind.None, OperationMode.None, SnapMode.Auto, Direction.None)

            'Bestellung
            Case = MachiningOperation.Order : dlg_Order.Anzeigen(mw, False, False)

            'Licht & Schatten
            Case = MachiningOperation.Tab, MachiningOperation.Start, MachiningOperation.Lead_In : PS.Modus = SnapMode.Toolpath

            'Skalieren, verschieben, Kopie
            Case = MachiningOperation.T_Move
                Transform.Get_P_Ref()
                PS.Modus = SnapMode.Auto
            Case = MachiningOperation.T_Flip, MachiningOperation.T_Scale
                Transform.Get_P_Ref()
            Case = MachiningOperation.T_Tile, MachiningOperation.T_Stamp
                mw.T_Tile_Stamp_Auswahlprüfung()
            Case = MachiningOperation.T_Ref
                ' Without a selection, T_Ref neither takes a reference point nor changes the snap
                ' mode, which stays as AM_Zeug_Zurücksetzen left it.
                If Transform.Any_Selected Then
                    Transform.Get_P_Ref()
                    PS.Modus = SnapMode.Auto
                End If


            'Gehrung
            Case = MachiningOperation.Gehrung : SetContourSettings(SelectionKind.Gehrung, OperationMode.None, SnapMode.Linie, Direction.None)

        End Select

        'Ja Oky!
        If OM = OperationMode.Auto Then Automatik.Preview(Maus.End)
        mw.MW_Anzeige.Focus()

    End Sub

    'Abschluss ALTER Arbeitsmodus
    Private Sub AM_Abschluss(Neu As MachiningOperation)

        Text_Beenden(False, False)

        If CurrentMode = MachiningOperation.Paste Then OBJ.Del_SEL() : DXF.DEL_SEL()
        If AM_Is_Transform(CurrentMode, False) Then
            DXF.TMP_Del()
            ' The second argument is True only when the new mode is neither a T_ mode nor
            ' Selektieren.
            DXF.Tidy_Up(False, Not AM_Is_Transform(Neu, True))
            OBJ.Tidy_Up()
        End If


        ' SM is forced back to OBJ unless the old mode was a T_ mode or Selektieren, in which case
        ' SM is left as it is.
        If Not AM_Is_Transform(CurrentMode, True) Then SM = SelectionSource.OBJ
        If CurrentMode = MachiningOperation.Gehrung Then dlg_Gehrung.Close()
        If CurrentMode = MachiningOperation.Dowel Then dlg_Dowel.Close()
        If CurrentMode = MachiningOperation.Auto_Overcut AndAlso dlg_Overcut.Visible Then dlg_Overcut.Abbrechen()

    End Sub


    'Arbeitsmodus zurücksetzen
    Private Sub AM_Zeug_Zurücksetzen()

        'Werkzeug-Neuzuweisung zurücksetzen
        mw.MW_LST_Tools.Reassignment_Tool = ""

        'Arbeitsschritt zurücksetzen
        Arbeitsschritt = 0

        'Multiselect zurücksetzen
        Mehrfachauswahl.Multiselect_Items.Clear()
        Mehrfachauswahl.Multiselect_Last_Highlight = -1

        'Tooldings
        If TLS.Tool = "" Then TLS.Select_Index(0)

        'Transform zurücksetzen
        Transform.Reset()

        'Text
        TXT = Nothing

        'Toolpath
        TransformMode = ToolMode.Start
        T_Tile_Modus = TileMode.Tile_XY
        GM = Direction.None
        OM = OperationMode.None

        'Gesamtes Warme Zeug löschen
        PS.AM_Reset()
        OBJ.AM_Reset()
        DXF.AM_Reset()
        Automatik.AM_Reset()

        mw.MW_UD_NP_Margin.Value = Double.MinValue
    End Sub


    'Standarteinstellungen setzen
    Sub SetContourSettings(Typ As SelectionKind, Optional Modus As OperationMode = OperationMode.None, Optional Punktmodus As SnapMode = SnapMode.None, Optional Gravurmodus As Direction = Direction.None)
        ' All four fields are overwritten on each call; an optional argument that is left out
        ' resets its field to None rather than keeping the old value.
        Konturtyp = Typ
        OM = Modus
        GM = Gravurmodus
        PS.Modus = Punktmodus
    End Sub

    Sub AM_Nach_Löschen()
        ' After a delete, the contour-creating modes listed here are restarted as themselves,
        ' which reruns the finish and reset steps. Any other mode returns to Selektieren.
        If IsInArray(CurrentMode, MachiningOperation.Part, MachiningOperation.Hole, MachiningOperation.Engraving, MachiningOperation.Rotationskörper, MachiningOperation.Carve, MachiningOperation.Drill, MachiningOperation.Circular_Pocket, MachiningOperation.Thread_IR, MachiningOperation.Thread_OR, MachiningOperation.Thread_IL, MachiningOperation.Thread_OL, MachiningOperation.Marker) Then AM_Start(CurrentMode) Else AM_Start(MachiningOperation.Selektieren)
    End Sub

    Function AM_Is_Transform(AM As MachiningOperation, Include_Select As Boolean) As Boolean
        ' The result is decided by enum name: any MachiningOperation whose name starts with T_
        ' counts, so T_Move gives True. Selektieren gives True only when Include_Select is set.
        ' Renaming an enum member changes the result.
        Return (Include_Select AndAlso AM = MachiningOperation.Selektieren) OrElse AM.ToString().StartsWith("T_")
    End Function

    'Alles deselektieren
    Public Sub Deselect_All()
        OBJ.Deselect_All()
        DXF.Deselect_All()
    End Sub

    Sub Set_T_Tile_Zwischenschritt(V As TileMode)
        ' Temporary transform output is removed first; if nothing is selected the method stops
        ' there and the tile mode stays unchanged.
        Transform.Del_Temp()
        If Transform.Any_Selected Then
            PS.Modus = SnapMode.None
            ' Tile spacing defaults to the selection's diagonal plus 1, rounded to whole units; a
            ' diagonal X of 49.6 gives Runden(50.6) = 51.
            mw.MW_UD_T_Tile_X.Value = Runden(Transform.Bereich.Diagonal.X + 1)
            mw.MW_UD_T_Tile_Y.Value = Runden(Transform.Bereich.Diagonal.Y + 1)
            T_Tile_Modus = V
            ' In this single-line If, both statements after Else belong to the Else. Tile_XY
            ' therefore tiles at once, while other tile modes restart the step count at 0 and snap
            ' automatically.
            If V = TileMode.Tile_XY Then mw.T_Tile(True) Else Arbeitsschritt = 0 : PS.Modus = SnapMode.Auto
            mw.Update_MW(RenderQuality.Overlay)
        End If
    End Sub

#End Region

End Module
End Namespace
