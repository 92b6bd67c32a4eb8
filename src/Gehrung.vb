' Lays a row of alternating blocks along one straight segment, draws it and turns it into tool
' paths through Gcode. Init derives the block count, actual margin and rotation. All geometry
' lives in a local frame (X along the segment, Y across, Z from Top towards Dicke) that Trans maps
' into place. Prog must follow Init: it sets R, DPP and STO, which the path helpers read, while
' PRGL_T and PRGL_L carry the pass direction and the last pass between calls.
Imports Calleza.ControlFields
Namespace Calleza
Public Class _Gehrung
    Implements Interfaces.IStateSaver

    Private Parent As MachiningItem
    Public SideB As Boolean = False
    Public Dicke, Teilung, Rand_Soll As Double
    Private Rand_Ist As Double
    Public Top, BottomOffset, Cutoff, Spiel, Schritt As Double
    Public Line As Contour2
    Public Tab As Double = 0.0

    Private Länge As Double
    Private T As String
    ''' <summary>
    ''' Set only by Prog from the parent's rough tool; R stays 0 until then.
    ''' </summary>
    Private R, DPP, STO As Double
    Private RM As Rotation2D
    Private Zinken As Integer

    Public Sub New()
    End Sub

    Public Sub New(ByVal Parent As MachiningItem, ByVal AB As Boolean, ByVal Dicke As Double, ByVal Teilung As Double, ByVal Rand As Double, ByVal Top As Double, ByVal Bot As Double, ByVal Cutoff As Double, ByVal Spiel As Double, ByVal Schritt As Double, ByVal Tab As Double)
        Me.Parent = Parent
        Me.SideB = AB
        Me.Dicke = Dicke
        Me.Teilung = Teilung
        Me.Rand_Soll = Rand
        Me.Top = Top
        Me.BottomOffset = Bot
        Me.Cutoff = Cutoff
        Me.Spiel = Spiel
        Me.Schritt = Schritt
        Me.Tab = Tab
        Init()
    End Sub

    ''' <summary>
    ''' F either reads or writes each field, so this order must stay the same for both directions
    ''' and for stored files. Tab exists only from version 13001, and Init rebuilds the derived
    ''' layout after reading.
    ''' </summary>
    Public Sub Save(ByVal F As BinaryFile, ByVal Parent As Object) Implements Interfaces.IStateSaver.Save
        Me.Parent = DirectCast(Parent, MachiningItem)
        F.IoBool(SideB)

        F.IoDouble(Dicke)
        F.IoDouble(Teilung)
        F.IoDouble(Rand_Soll)
        F.IoDouble(Top)
        F.IoDouble(BottomOffset)
        F.IoDouble(Cutoff)
        F.IoDouble(Schritt)
        F.IoDouble(Spiel)
        F.IoDouble(Schritt)
        If F.Version >= 13001 Then F.IoDouble(Tab)
        If F.IsReading Then Init()
    End Sub

    Public Sub Init(Optional ByVal L As _Linie.Segment2 = Nothing)
        If Parent IsNot Nothing Then Line = New Contour2(Parent.MainContour.Line_Old(0)) Else Line = New Contour2(L)
        Länge = Line.Länge
        ' Example: Länge 100, Rand_Soll 10, Teilung 20 gives Floor(80/20) = 4, made odd to 3, so
        ' Rand_Ist = (100 - 60) / 2 = 20 keeps the blocks centred. A count of 0 becomes -1 and is
        ' clamped back to 0.
        Zinken = CInt(Math.Floor((Länge - 2 * Rand_Soll) / Teilung))
        If Zinken Mod 2 = 0 Then Zinken -= 1
        mathematik.ClampInPlace(Zinken, 0, 1000)
        Rand_Ist = (Länge - Zinken * Teilung) / 2
        RM = New Rotation2D(Winkel(Line.Line_Old(0)))
    End Sub

    Private Function Rect() As Contour2
        Return Trans(New Contour2(0, 0, 0, Dicke, Länge, Dicke, Länge, 0, 0, 0), False)
    End Function

    Public Sub Paint(ByVal G As Graphics, Optional ByVal SEL As Boolean = False, Optional ByVal Highlight As Boolean = False, Optional ByVal TXT As Boolean = True)
        Dim Stift As Pen = SelectPen(SEL, Pen_Thick_Crimson, Pen_Thick_Gray)
        If Highlight Then Stift = Pen_Thick_Green

        ' Cloned because its dash style changes below; the shared pen stays untouched and the
        ' clone is disposed at the end.
        Stift = CType(Stift.Clone, Pen)

        Rect.Paint(G, Brush_Gray_Transparent)
        Rect.Paint(G, Stift, False)

        If Teilung * modul_paint.Screen.ZoomLevel > 12 Then
            Dim Label_Font As Font = Create_Font(Teilung * modul_paint.Screen.ZoomLevel, "Segoe UI", FontStyle.Regular, Nothing)
            ' Takes every second index, starting at 0 or 1 depending on SideB, so the two sides
            ' take alternate positions; SideB mirrors the index to Zinken - i - 1.
            For i As Integer = SelectInt(SideB, 1, 0) To Zinken - 1 Step 2
                Draw_Block(G, New Point4D(Rand_Ist + SelectInt(SideB, Zinken - i - 1, i) * Teilung, BottomOffset, 0, 0), Dicke - Top - BottomOffset, Stift, Label_Font, TXT)
            Next
            Label_Font.Dispose()
        End If

        For Each Linie As _Linie.Segment2 In {New _Linie.Segment2(Rand_Ist, 0, Rand_Ist, Dicke), New _Linie.Segment2(Länge - Rand_Ist, 0, Länge - Rand_Ist, Dicke)}
            Draw_L(G, Trans(Linie, False), Stift, False)
        Next

        Stift.DashStyle = Drawing2D.DashStyle.Dash
        ' Dashed lines mark the cutoff over the full length and both tab boundaries at Tab from
        ' each end.
        For Each Linie As _Linie.Segment2 In {New _Linie.Segment2(0, Cutoff, Länge, Cutoff), New _Linie.Segment2(Tab, 0, Tab, Cutoff), New _Linie.Segment2(Länge - Tab, 0, Länge - Tab, Cutoff)}
            Draw_L(G, Trans(Linie, False), Stift, False)
        Next
        Stift.Dispose()
    End Sub

    Private Sub Draw_Block(ByVal G As Graphics, ByVal Pos As Point4D, ByVal DY As Double, ByVal Stift As Pen, ByVal F As Font, ByVal TXT As Boolean)
        Trans(New Contour2(0, 0, 0, DY, Teilung, DY, Teilung, 0, 0, 0).Shift(Pos), False).Paint(G, Stift, False)
        If TXT Then
            Using B As New SolidBrush(Stift.Color)
                G.DrawString(SelectText(SideB, "A", "B"), F, B, To_PointF(Trans(Pos + New Point4D(Teilung / 2, DY / 2, 0, 0), True)), Zentriert_Mittig)
            End Using
        End If
    End Sub

    Public Function Abstand(ByVal P As Point4D, ByVal Vorfilter As Double) As Double
        Return Rect.Abstand(P, Vorfilter)
    End Function

    Private Function Trans(ByVal K As Contour2, Optional ByVal Offset As Boolean = True) As Contour2
        Dim MOD_K As New Contour2
        For i As Integer = 0 To K.Count - 1
            MOD_K.Add(Trans(K.Points(i), Offset))
        Next
        Return MOD_K
    End Function

    Private Function Trans(ByVal L As _Linie.Segment2, Optional ByVal Offset As Boolean = True) As _Linie.Segment2
        Return New _Linie.Segment2(Trans(L.Start, Offset), Trans(L.[End], Offset))
    End Function

    ''' <summary>
    ''' With Offset, the point is first shifted by -R in Y, then rotated by RM and moved to the
    ''' segment start.
    ''' </summary>
    Private Function Trans(ByVal P As Point4D, Optional ByVal Offset As Boolean = True) As Point4D
        Return RM.Rotate(P + New Point4D(0, SelectDouble(Offset, -R, 0), 0, 0), True) + Line.First
    End Function

    ''' <summary>
    ''' Margin pass limits: for LR true the pass runs from -L_Plus to Rand_Ist - R (XRE), otherwise
    ''' from Länge - Rand_Ist + R to Länge + L_Plus, keeping the tool radius off the block zone.
    ''' </summary>
    Private Function XRS(ByVal LR As Boolean) As Double
        Return SelectDouble(LR, -L_Plus, Länge - Rand_Ist + R)
    End Function

    Private Function XRE(ByVal LR As Boolean) As Double
        Return SelectDouble(LR, Rand_Ist - R, Länge + L_Plus)
    End Function

    Public Sub Prog()
        T = Parent.ToolRough
        R = T_R(T) : DPP = T_DPP(T, False, False) : STO = T_Stepover(T, 100, 1)
        ' Resets the shared direction flag so every run starts its passes the same way.
        PRGL_T = True

        With Gcode
            .Object_Start(T, False, False, "Gehrung", 2, Parent.Name, False, True)
            .Anfahren(Trans(New Point4D, True), True, False)

            If Top > 0.0 Then Swoop(-L_Plus, Länge + L_Plus, 0.0, Top)

            If Dicke - Top - BottomOffset >= 0.1 Then
                ' Both margins are cleared first, in the order PRGL_T currently gives, each
                ' followed by a rapid to Top.
                For Each LR As Boolean In {PRGL_T, Not PRGL_T}
                    Swoop(XRS(LR), XRE(LR), Top, Dicke - BottomOffset)
                    .RapidMoveZ(Top)
                Next
            End If

            For Each Line_Z As Double In Verteilen(Top, Dicke - BottomOffset, DPP, False, True)
                ' Between the margins, the strip from Y 0 to BottomOffset is cleared at each
                ' level.
                For Each Line_DY As Double In Verteilen(0.0, BottomOffset, STO, True, True)
                    Prog_L(XRE(True), XRS(False), Line_DY, Line_Z)
                Next
            Next

            Back_Off()
            Swoop(-L_Plus, Länge + L_Plus, Dicke - BottomOffset, Dicke - Cutoff)

            If Dicke - Top - BottomOffset > 0.1 Then
                For i As Integer = SelectInt(SideB, 1, 0) To Zinken - 1 Step 2
                    Block(Rand_Ist + i * Teilung)
                Next
                .G00_Sicher(True)

                If Not SideB Then
                    For Each Rand As Boolean In {False, True}
                        ' Relief cuts are made only on side A, at the inner ends of both margins.
                        Freischnitt(SelectDouble(Rand, XRE(True) + R, XRS(False) - R))
                    Next
                End If
            End If

            ' Runs at Y = Cutoff from Tab - L_Plus to Länge - Tab + L_Plus; Z_Start gives a rapid
            ' to Dicke - Cutoff before feeding to Dicke.
            If Cutoff > 0.0 Then Prog_L(Tab - L_Plus, Länge - Tab + L_Plus, Cutoff, Dicke, Dicke - Cutoff)

            .G00_Sicher(False)
        End With
    End Sub

    ''' <summary>
    ''' Relief cut at X: from Y = Dicke - Top + 0.3 R and Z = Top + R, it moves equally in -Y and +Z
    ''' by Dicke - Top - BottomOffset - R. This reaches Z = Dicke - BottomOffset and Y =
    ''' BottomOffset + 1.3 R, then backs off 1.3 R to Y = BottomOffset.
    ''' </summary>
    Private Sub Freischnitt(ByVal X As Double)
        With Gcode
            .Anfahren(Trans(New Point4D(X, Dicke - Top + R * 0.3, 0, 0), True), False, True)

            .RapidMoveZ(Top - c_Bremshöhe)
            Gcode.LinearMoveZ(Top + R, False)

            .LinearMoveRelative(RM.Rotate(New Point4D(0, -(Dicke - Top - BottomOffset - R), Dicke - Top - BottomOffset - R, 0), True), False)
            .LinearMoveRelative(RM.Rotate(New Point4D(0, -R * 1.3, 0, 0), True), False)
            .G00_Sicher(True)
        End With
    End Sub

    ''' <summary>
    ''' Cuts a 45° slope from Z1 to Z2. Each level's passes span DY 0 to Dicke - Line_Z, so DY + Z =
    ''' Dicke; for example, Dicke 20 at Z 5 clears 15 across. The second loop fills the band back to
    ''' the previous level, at most DPP deep, in finer Schritt steps, with depth capped at Z2.
    ''' </summary>
    Private Sub Swoop(ByVal X1 As Double, ByVal X2 As Double, ByVal Z1 As Double, ByVal Z2 As Double)
        Dim Alt As Double = Z1
        For Each Line_Z As Double In Verteilen(Z1, Z2, DPP, False, True)
            For Each Line_DY As Double In Verteilen(0.0, Dicke - Line_Z, STO, True, True)
                Prog_L(X1, X2, Line_DY, Line_Z)
            Next

            For Each Line_DY As Double In Verteilen(Line_Z, mathematik.Max(Line_Z - DPP, Alt), Schritt, False, True)
                Prog_L(X1, X2, Dicke - Line_DY, mathematik.Min(Line_DY, Z2))
            Next
            Alt = Line_Z
        Next

        Back_Off()
    End Sub

    Private Sub Back_Off()
        ' Needs a prior Prog_L, because it goes to Y 0 at the X where PRGL_L ended.
        Gcode.RapidMoveXY(Trans(New Point4D(PRGL_L.[End].X, 0, 0, 0), True))
    End Sub

    Private PRGL_T As Boolean = True, PRGL_L As _Linie.Segment2
    Private Sub Prog_L(ByVal X1 As Double, ByVal X2 As Double, ByVal DY As Double, ByVal Z As Double, Optional ByVal Z_Start As Double = Double.MinValue)
        PRGL_L = New _Linie.Segment2(X1, DY, X2, DY)

        ' Toggle on the shared PRGL_T decides whether this pass runs reversed.
        If Toggle(PRGL_T) Then PRGL_L = _Linie.Umdrehen(PRGL_L)

        With Gcode
            ' Only when above the target depth does it rapid to the pass start, optionally to
            ' Z_Start (Double.MinValue means none), and feed down; otherwise the pass continues
            ' from the current position.
            If .Pos.Z < Z Then
                .RapidMoveXY(Trans(PRGL_L.Start, True))
                If HasValue(Z_Start) Then .RapidMoveZ(Z_Start)
                .LinearMoveZ(Z, False)
            End If
            .LinearMove(Trans(PRGL_L, True), Z, True)
        End With
    End Sub

    Private Sub Block(ByVal Pos As Double)
        Dim Dicke2 As Double = Dicke - Top - BottomOffset
        ' Tool-centre width: for example, Teilung 10, R 3, Spiel 0.1 gives 4.2. The shift by Pos +
        ' R - Spiel below then makes the straight sides cut from Pos - 0.1 to Pos + 10.1.
        Dim Teilung2 As Double = Teilung - 2 * R + 2 * Spiel
        Dim K As New Contour2(0, 0, 0, Dicke2, -0.3 * R, Dicke2 + 0.3 * R, 0, Dicke2, Teilung2, Dicke2, Teilung2 + 0.3 * R, Dicke2 + 0.3 * R, Teilung2, Dicke2, Teilung2, 0)
        ' After the outline, which pokes 0.3 R past both top corners, the path spirals inward,
        ' shortening each leg by STO until the width or height goes negative.
        Do
            Teilung2 -= STO
            If Teilung2 < 0.0 Then Exit Do
            K.Add(K.Last.X - Teilung2, K.Last.Y, 0)
            Dicke2 -= STO
            If Dicke2 < 0.0 Then Exit Do
            K.Add(K.Last.X, K.Last.Y + Dicke2, 0)
            Teilung2 -= STO
            If Teilung2 < 0.0 Then Exit Do
            K.Add(K.Last.X + Teilung2, K.Last.Y, 0)
            Dicke2 -= STO
            If Dicke2 < 0.0 Then Exit Do
            K.Add(K.Last.X, K.Last.Y - Dicke2, 0)
        Loop
        K.T_Shift(Pos + R - Spiel, BottomOffset)
        K = Trans(K.Umdrehen)
        Gcode.Anfahren(K.First, False, True)

        Gcode.RapidMoveZ(Top - c_Bremshöhe)
        For Each Line_Z As Double In Verteilen(Top, Dicke - BottomOffset, DPP, False, True)
            Gcode.Prog_Kontur(K, Line_Z)
        Next
    End Sub

    Private L_Plus As Double = 0.5
End Class

Module Gehrung
    Public Sub Gehrung_Neu(ByVal AB As Boolean)
        Dim O As MachiningItem
        PS.Mausklick(Maus.End)
        If PS.Eingerastet Then
            O = New MachiningItem(SelectionKind.Gehrung, New Contour2(PS.Gerade), False, 0, False, False, "", Double.MinValue, "")
            O.Gehrung = dlg_Gehrung.CreateMiter(O, AB)

            ' Selects only items of kind Gehrung whose line matches the clicked one within 0.001,
            ' and deselects all others.
            For Each O2 As MachiningItem In OBJ.Items : O2.Selected = O2.Kind = SelectionKind.Gehrung AndAlso _Linie.XY_Identisch(O2.MainContour.Line_Old(0), PS.Gerade, 0.001, True) : Next
            ' With no match, O is added; otherwise Del_SEL is called on the matches and O is
            ' dropped.
            If OBJ.Count_Selected = 0 Then
                OBJ.Items.Add(O)
            Else
                OBJ.Del_SEL()
            End If
        End If
    End Sub
End Module
End Namespace
