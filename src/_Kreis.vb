Namespace Calleza
''' <summary>
''' A circle or arc of a drawing, counter-clockwise from SA to EA (degrees). P is the centre and P.R
''' the radius; its line segments in DxfDrawing.Lines point here through Segment2.Kreis.
''' </summary>
Public Class _Kreis
    Public P As _Punkt.Point4D
    Public SA As Double
    Public EA As Double
    ''' <summary>
    ''' Arcs over 120 degrees show their centre.
    ''' </summary>
    Public Mitte As Boolean
    Public Layer As Integer
    Public Altindex As Integer = -1
    Public Aktiv As Boolean = True
    Public Visible As Boolean = True
    Public Selected As Boolean = False

    Public Sub New(M As _Punkt.Point4D, Durchmesser As Double, SA As Double, EA As Double, Half_Arc As Boolean, Layer As Integer, Drehwinkel As Double)
        P = New _Punkt.Point4D(M, M.Z, Durchmesser / 2)
        Me.SA = SA
        Me.EA = EA
        Mitte = Half_Arc
        Me.Layer = Layer
    End Sub
    Public Sub New(F As BinaryFile)
        OS(F)
    End Sub

    Public Sub OS(F As BinaryFile)
        F.IoPoint(P)
        F.IoDouble(SA)
        F.IoDouble(EA)
        F.IoBool(Mitte)
        F.IoInt(Layer)
    End Sub

    Public Function P_Sweep() As Double
        Return EA - SA
    End Function
    Public Function Länge() As Double
        Return P.R * DegreesToRadians(P_Sweep)
    End Function

    Public Function Copy(Altindex As Integer) As _Kreis
        Dim K As _Kreis = DirectCast(Me.MemberwiseClone(), _Kreis)
        K.Altindex = Altindex
        Return K
    End Function

    Public Sub Shift_Me_XY(Q As _Punkt.Point4D)
        P.X += Q.X
        P.Y += Q.Y
    End Sub
    Public Sub Rotate_Me(RM As Rotation2D)
        P = RM.Rotate(P, True)
        SA += RM.Angle
        EA += RM.Angle
    End Sub
    ''' <summary>
    ''' Scales by X and Y about Ref (a negative factor mirrors); the radius takes |X|. A mirror on
    ''' one axis swaps the ends so the arc still runs counter-clockwise.
    ''' </summary>
    Public Sub Mirror_Me(X As Double, Y As Double, Ref As _Punkt.Point4D)
        Dim Sweep As Double = P_Sweep()
        Dim A As Double = If(X * Y < 0, EA, SA)
        SA = Winkel(New _Punkt.Point4D(0, 0), New _Punkt.Point4D(Cos(A) * X, Sin(A) * Y))
        EA = SA + Sweep
        Dim R As Double = P.R * Math.Abs(X)
        _Punkt.Scale_Mirror_Me(P, X, Y, Ref)
        P.R = R
    End Sub
    Public Sub Scale_Me(X As Double, Y As Double, Ref As _Punkt.Point4D)
        Mirror_Me(X, Y, Ref)
    End Sub
End Class
End Namespace
