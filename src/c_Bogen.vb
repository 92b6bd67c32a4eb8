Namespace Calleza
''' <summary>
''' One move of an arc contour: a line (B False) or an arc (B True) from LP to P around C. CW is
''' clockwise with Y pointing up, as G2.
''' </summary>
Public Class c_Bogen
    Public LP As _Punkt.Point4D
    Public P As _Punkt.Point4D
    Public C As _Punkt.Point4D
    Public CW As Boolean = False
    Public B As Boolean = False

    Public Sub New()
    End Sub
    Public Sub New(LP As _Punkt.Point4D, P As _Punkt.Point4D)
        Me.LP = LP
        Me.P = P
    End Sub
    Public Sub New(LP As _Punkt.Point4D, P As _Punkt.Point4D, C As _Punkt.Point4D, CW As Boolean)
        Me.LP = LP
        Me.P = P
        Me.C = C
        Me.CW = CW
        B = True
    End Sub
    ''' <summary>
    ''' Counter-clockwise arc around M with radius R from angle SA to EA (degrees).
    ''' </summary>
    Public Sub New(M As _Punkt.Point4D, R As Double, SA As Double, EA As Double)
        Me.New(_Punkt.Winkel_Abstand(M, SA, R), _Punkt.Winkel_Abstand(M, EA, R), M, False)
    End Sub

    Public Function Copy() As c_Bogen
        Return DirectCast(Me.MemberwiseClone(), c_Bogen)
    End Function

    Public Function R() As Double
        Return _Punkt.Distance2D(C, LP)
    End Function

    ''' <summary>
    ''' Degrees the arc turns through, 0 to 360; 0 for a line.
    ''' </summary>
    Public Function Anglespan() As Double
        If Not B Then Return 0
        Dim A As Double = If(CW, Winkel(C, LP) - Winkel(C, P), Winkel(C, P) - Winkel(C, LP))
        Return A - 360 * Math.Floor(A / 360)
    End Function

    Public Function Länge() As Double
        If B Then Return R() * DegreesToRadians(Anglespan())
        Return _Punkt.Distance2D(LP, P)
    End Function

    ''' <summary>
    ''' The point halfway along the move.
    ''' </summary>
    Public Function Kreisbogenmitte() As _Punkt.Point4D
        Return Punkt_bei(Länge() / 2)
    End Function

    ''' <summary>
    ''' The point L along the move from LP.
    ''' </summary>
    Private Function Punkt_bei(L As Double) As _Punkt.Point4D
        Dim Total As Double = Länge()
        If Total <= 0 Then Return LP
        Dim F As Double = Math.Max(0, Math.Min(1, L / Total))
        If B Then
            Dim Q As _Punkt.Point4D = _Punkt.Winkel_Abstand(C, Winkel(C, LP) + Anglespan() * F * If(CW, -1, 1), R())
            Q.Z = LP.Z + (P.Z - LP.Z) * F
            Return Q
        End If
        Return LP + (P - LP) * F
    End Function

    Public Sub Prog(Z As Double, Fast As Boolean)
        If B Then
            Gcode.ArcMove(Me, Z, Fast)
        Else
            Gcode.LinearMoveXYZ(P, Z, Fast)
        End If
    End Sub

    ''' <summary>
    ''' Splits the move L from its start: Before runs to the split point, Nach from there on, and
    ''' Zurück is Before reversed.
    ''' </summary>
    Public Function Teilen(L As Double) As s_Teilbogen
        Dim X As _Punkt.Point4D = Punkt_bei(L)
        Dim T As New s_Teilbogen
        If B Then
            T.Before = New c_Bogen(LP, X, C, CW)
            T.Nach = New c_Bogen(X, P, C, CW)
        Else
            T.Before = New c_Bogen(LP, X)
            T.Nach = New c_Bogen(X, P)
        End If
        T.Zurück = T.Before.Umdrehen()
        Return T
    End Function

    Public Function Umdrehen() As c_Bogen
        Dim U As c_Bogen = Copy()
        U.LP = P
        U.P = LP
        U.CW = Not CW
        Return U
    End Function
End Class
End Namespace
