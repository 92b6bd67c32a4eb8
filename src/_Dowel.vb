Imports Calleza.ControlFields
Namespace Calleza
''' <summary>
''' Dowel joint at the middle of one edge, with the settings of the dowel dialog: a slot of
''' PocketLength along the edge and PocketDepth deep, cut with the pocket tool at DrillPosition
''' from the edge, and a hole of DrillDiameter at its centre, cut with the top tool.
''' </summary>
Public Class _Dowel
    Implements Interfaces.IStateSaver

    Private Parent As MachiningItem
    Public Tool_Top As String = DowelSettings.Tool_Top
    Public Tool_Pocket As String = DowelSettings.Tool_Pocket
    Public PocketLength As Double = DowelSettings.PocketLength
    Public PocketDepth As Double = DowelSettings.PocketDepth
    Public DrillPosition As Double = DowelSettings.DrillPosition
    Public DrillDiameter As Double = DowelSettings.DrillDiameter

    Public Sub New()
    End Sub

    Public Function Copy(Owner As MachiningItem) As _Dowel
        Dim C = CType(MemberwiseClone(), _Dowel)
        C.Parent = Owner
        Return C
    End Function

    Public Sub Save(F As BinaryFile, Parent As Object) Implements Interfaces.IStateSaver.Save
        Me.Parent = DirectCast(Parent, MachiningItem)
        F.IoString(Tool_Top)
        F.IoString(Tool_Pocket)
        F.IoDouble(PocketLength)
        F.IoDouble(PocketDepth)
        F.IoDouble(DrillPosition)
        F.IoDouble(DrillDiameter)
    End Sub

    ''' <summary>
    ''' Local X along the edge from its middle, Y into the part, to drawing coordinates. The edge
    ''' comes with the material on its left, and the item stores a straight line reversed (it counts
    ''' as clockwise), so the material lies on the right of MainContour.
    ''' </summary>
    Private Function Trans(X As Double, Y As Double) As Point4D
        Dim L = Parent.MainContour.Line_Old(0)
        Dim RM As New Rotation2D(Winkel(L))
        Return RM.Rotate(New Point4D(X, -Y), False) + _Linie.Mitte(L)
    End Function

    ''' <summary>Centre line of the slot for the pocket tool; its first point is the start.</summary>
    Public Function Preview() As Contour2
        Dim H = Math.Max(PocketLength / 2 - T_R(Tool_Pocket), 0)
        Return New Contour2({Trans(-H, DrillPosition), Trans(H, DrillPosition)})
    End Function

    Public Function Abstand(P As Point4D, Vorfilter As Double) As Double
        Return Math.Min(Preview.Abstand(P, Vorfilter), Distance2D(Trans(0, DrillPosition), P))
    End Function

    ''' <summary>
    ''' The slot in levels going back and forth, then the hole down to the slot depth: a helix
    ''' when it is wider than the tool, else drilled.
    ''' </summary>
    Public Sub Prog()
        Dim K = Preview()
        With Gcode
            .Object_Start(Tool_Pocket, False, False, Ü("OP_Dowel"), 2, Parent.Name, False, True)
            .Anfahren(K.First, False, False)
            For Each Tiefe In Parent.Z_Levels(PocketDepth, T_DPP(Tool_Pocket))
                .Eintauchen(Tiefe)
                .LinearMoveXYZ(K.Last, Tiefe.ZPosition, True)
                K = K.Umdrehen
            Next
            .G00_Sicher(False)
            If DrillDiameter <= 0 OrElse Tool_Top = "" Then Exit Sub
            Dim M = Trans(0, DrillPosition), R = DrillDiameter / 2 - T_R(Tool_Top)
            .Object_Start(Tool_Top, False, R <= 0, Ü("OP_Drill"), 2, Parent.Name, False, True)
            If R <= 0 Then
                .Anfahren(M, False, False)
                For Each Tiefe In Parent.Z_Levels(PocketDepth, T_DPP(Tool_Top, False, True)) : .Eintauchen(Tiefe) : Next
            Else
                .Anfahren(M + New Point4D(R, 0), False, False)
                .RapidMoveZ(Parent.Tiefe_Start - c_Bremshöhe)
                Parent.Helix_2_Level(Tool_Top, False, M, R, Parent.Tiefe_Start + PocketDepth, 0, True)
            End If
            .G00_Sicher(False)
        End With
    End Sub

    Public Sub Paint(G As Graphics, Optional SEL As Boolean = False, Optional Highlight As Boolean = False)
        Dim Stift As Pen = SelectPen(SEL, Pen_Thick_Crimson, Pen_Thick_Gray)
        If Highlight Then Stift = Pen_Thick_Green
        Preview.Paint(G, Stift, False)
        If DrillDiameter > 0 Then Draw_K(G, Trans(0, DrillPosition), 6, Stift)
    End Sub

End Class
End Namespace
