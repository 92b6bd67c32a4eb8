Namespace Calleza

    ''' <summary>The program's globals, created in the order the start needs.</summary>
    Public Module Globale_Variablen

        ' --- helper modules ---
        ' The units need both languages (c_Units.New calls Ü): created in the start order.
        Public EH As c_Units
        Public Known_Fractions As New c_Fractions
        Public Dummy_S As String = ""

        ' --- controls ---

        ' --- files and data ---
        Public Dummy_BA As Byte() = {}
        ' Both languages exist before anything translates (c_Units.New calls Ü).
        Public Sprache_Basis As New c_Sprache(LNG_DEF(True))
        Public Sprache As New c_Sprache(LNG_DEF(False))
        Public Standards As New c_Standards
        ' Offsets kept with the CAM state.
        Public OF_Offsets As New List(Of String)

        ' --- geometry ---
        Public PS As New c_Punktsammler
        Public Maus As _Linie.Segment2
        Public Nullpunkt As _Punkt.Point4D
        Public TK As New Contour2
        Public Konturtyp As SelectionKind = SelectionKind.Part
        Public Automatik As New c_Automatik
        Public Anfahrpunktobjekt As MachiningItem
        Public Flooper As New c_Floop
        Public Cursor_Move_XY As Cursor = Cursors.SizeAll
        Public Cursor_Move_X As Cursor = Cursors.SizeWE
        Public Cursor_Move_Y As Cursor = Cursors.SizeNS
        Public Cursor_Rotate As Cursor = Cursors.Hand
        Public Last_Maus_Move_Px_Diff As Double = 0

        ' --- drawings ---
        Public DXF As New DxfDrawing(Nothing)
        Public STL As New StlImporter
        Public TXT As c_Text
        Public Previous_TXT As c_Text
        Public Texte As New List(Of c_Text)
        Public Schrift As _Schrift
        ' Receivers for values of old file versions that are read and dropped.
        Public Dummy_D As Double
        Public Dummy_P As _Punkt.Point4D

        ' --- machining items ---
        Public OBJ As New c_Fräsobjekte
        ' Group names; items and drawing lines hold indices into this list.
        Public Groups As New List(Of String)

        Public Rota As c_Rotationskörper
        Public Halftoner As c_Halftoner
        Public QR As QrCodeImporter
        ' Set while the inlay wizard runs, so it reopens after the mode dialogs.
        Public Return_Inlay As Boolean = False

        Public Sub Set_UD_Values(B() As SteppedNumberBox, V() As Double)
            For I = 0 To B.Length - 1 : B(I).Value = V(I) : Next
        End Sub

        ' The halftone rows, drawn as lines as wide as each point, and the picture's frame.
        Public Sub Paint_Buffer_Halftoner(G As Graphics)
            If Halftoner Is Nothing Then Exit Sub
            For Each L In Halftoner.Linien : L.Halftonerpaint(G) : Next
        End Sub

        Public Sub Paint_Details_Halftoner(G As Graphics)
            Dim B As New BoundingBox(New _Punkt.Point4D(0), New _Punkt.Point4D(DLG_Halftoner.HT_UD_Width.Value, DLG_Halftoner.HT_UD_Length.Value))
            B.Paint(G, Pens.Gray)
        End Sub

        Public Function GRP_Get_Items(G As Integer) As List(Of MachiningItem)
            Return OBJ.Items.Where(Function(x) x.Groups.Contains(G)).ToList
        End Function

        Public Sub GRP_Select(G As Integer, Sel As Boolean)
            For Each I In GRP_Get_Items(G) : I.Selected = Sel : Next
            For I = 0 To DXF.C_Lines - 1
                If DXF.Lines(I).Groups IsNot Nothing AndAlso DXF.Lines(I).Groups.Contains(G) Then DXF.Lines(I).Selected = Sel
            Next
        End Sub

        ' The selected items and lines become a new group.
        Public Sub GRP_Selected()
            Groups.Add(Ü("Group") & " " & (Groups.Count + 1))
            Dim G = Groups.Count - 1
            For Each I In OBJ.SEL_Items : I.Groups.Add(G) : Next
            For I = 0 To DXF.C_Lines - 1
                If Not DXF.Lines(I).Selected Then Continue For
                If DXF.Lines(I).Groups Is Nothing Then DXF.Lines(I).Groups = New List(Of Integer)
                DXF.Lines(I).Groups.Add(G)
            Next
        End Sub

        ' Takes the selected items and lines out of their last group.
        Public Sub GRP_Aufheben()
            For Each I In OBJ.SEL_Items
                If I.Groups.Count > 0 Then I.Groups.RemoveAt(I.Groups.Count - 1)
            Next
            For I = 0 To DXF.C_Lines - 1
                If DXF.Lines(I).Selected AndAlso DXF.Lines(I).Groups IsNot Nothing AndAlso DXF.Lines(I).Groups.Count > 0 Then DXF.Lines(I).Groups.RemoveAt(DXF.Lines(I).Groups.Count - 1)
            Next
        End Sub

        ' --- output and tools ---
        Public PP As PostProcessor
        Public TLS As New c_Tools
        Public Gcode As New c_Gcode(False)
        Public Sim_BMP As New Bitmap(1, 1)

        ''' <summary>Workpiece thickness the drawing suggests: the depth of the deepest part cut out, -1 without parts.</summary>
        Public Function DXF_Thickness() As Double
            Dim Parts = OBJ.Items.Where(Function(x) x.Kind = SelectionKind.Part AndAlso x.Tiefe_Soll <> Double.MinValue)
            If Not Parts.Any Then Return -1
            Return Parts.Max(Function(x) x.Tiefe_Soll)
        End Function

        ' --- controller ---
        Public Program_Loader As New c_Program_Loader
        ''' <summary>The machine controller; DLG_HW_Prog replaces it for board tests.</summary>
        Public CncMachine As New CncController
        ''' <summary>Set while the controller settings dialog is shown.</summary>
        Public CNC_Setup_DLG_Open As Boolean
        ''' <summary>A message dialog waiting for the machine's OK button.</summary>
        Public Dialog_Sync As New c_Dialog_Sync

        ' --- licence and messages ---
        Public Lizenz As New Lizenz_Objekt

        ''' <summary>The usage counter kept in the registry (Check_Registry).</summary>
        Public Class Registry_State
            Public Shared Stored_Value As Integer = 0
        End Class

        ''' <summary>The usage counter kept with the CAM state (State_CAM), hash-guarded.</summary>
        Public Class Usage
            Public Shared Change_ID As Double = 0

            Public Shared Function Art_ist() As Boolean
                Return Version.CNC_Mode()
            End Function
        End Class

        ' --- start and main window ---
        ' Mode state of the main window: processing, engraving direction, operation and selection source.
        Public PM As ProcessingMode = ProcessingMode.None
        Public GM As Direction = Direction.None
        Public OM As OperationMode = OperationMode.None
        Public SM As SelectionSource = SelectionSource.OBJ
        Public Sim_Returnmode As ProcessingMode = ProcessingMode.None
        ' Time of the last dialog close or load; mouse input just after it is ignored.
        Public Mausblock As Date = Date.MinValue
        Public Last_Shift_Press As Date = Date.MinValue
        Public Drawing_Reload_File As String = ""
        Public File_ID As String = ""
        ' Simulation views cycled by double click: top, front, side.
        Public Ansichten() As Point4D = {New Point4D(0, 0, 0, 0), New Point4D(-90, 0, 0, 0), New Point4D(-90, 0, -90, 0)}
        Public Ansichtsiterator As Integer = 0

        Public ReadOnly Property dlg_CS As CncSettingsDialog
            Get
                Return My.Forms.CncSettingsDialog
            End Get
        End Property

        Public Function Maus_Blocked() As Boolean
            Return Date_Extensions.Sekunden(Mausblock) < 0.5
        End Function

        ''' <summary>True when the mouse went more than Px screen pixels since the button went down.</summary>
        Public Function Maus_Bewegt(Px As Double) As Boolean
            Return SCR_Dist(VEC_L(Delta(Maus))) > Px
        End Function

        Public Function Maus_Still(Px As Double) As Boolean
            Return Not Maus_Bewegt(Px)
        End Function

        Public Sub Hide_MNU(ParamArray M() As MenuItemControl)
            For Each I In M : I.Visible = False : Next
        End Sub

        Public Startup As Boolean = True
        Public Updating As Boolean = False
        Public Debug_Enabled As Boolean = False
        Public Color_Blau As Color = Color.Blue
        Public Color_Rot As Color = Color.Red
        Public BMP_Delete As String = "Delete"
        Public CAMX As c_CAM

        Public ReadOnly Property mw As MainWindow
            Get
                Return My.Forms.MainWindow
            End Get
        End Property

        Public ReadOnly Property dlg_CNC As CncDialog
            Get
                Return My.Forms.CncDialog
            End Get
        End Property

        Public ReadOnly Property CNC_WND As CncDialog
            Get
                Return My.Forms.CncDialog
            End Get
        End Property

        Public ReadOnly Property dlg_HK As HotkeyDialog
            Get
                Return My.Forms.HotkeyDialog
            End Get
        End Property

        ''' <summary>The project file named on the command line.</summary>
        Public Class Command_Line
            Public Shared Project_File As String = ""
        End Class

        ''' <summary>True when the event is not from a control whose name begins with Prefix.</summary>
        Public Function EV_Filter(e As eInfo, Prefix As String) As Boolean
            Return Not Begins_With(e.Name, Prefix)
        End Function

    End Module

End Namespace
