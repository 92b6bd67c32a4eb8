' Provides a point with X, Y and Z plus a fourth component R, and free functions for 2D/3D
' geometry, comparison, undefined-point checks and conversion to screen and drawing types. R is
' mostly carried along without being used: unary minus, * and / set it to 0, and most length and
' axis helpers ignore it. Kreismitte uses R to return a circle radius. An undefined point is
' marked by Double.MinValue in X, Y or Z. Several helpers return Nothing on degenerate input,
' which for this structure is the all-zero point.
Imports System.Runtime.CompilerServices
Imports Calleza

Namespace Calleza
Public Module _Punkt

    Public Structure Point4D
        Public X, Y, Z, R As Double
        ''' <summary>
        ''' Fields start zeroed, so the Point2D, IntPoint and PointF constructors leave Z and R at
        ''' 0.
        ''' </summary>
        Public Sub New(P As Point2D)
            X = P.X
            Y = P.Y
        End Sub
        ''' <summary>
        ''' Sets all four components to V, so New Point4D() gives the zero point.
        ''' </summary>
        Public Sub New(Optional V As Double = 0)
            X = V
            Y = V
            Z = V
            R = V
        End Sub
        ''' <summary>
        ''' Only AxisX, AxisY and AxisZ are stored by the indexer's setter, so any other axis yields
        ''' the all-zero point.
        ''' </summary>
        Public Sub New(A As Axis, V As Double)
            Me(A) = V
        End Sub
        Public Sub New(X As Double, Y As Double, Optional Z As Double = 0, Optional R As Double = 0)
            Me.X = X
            Me.Y = Y
            Me.Z = Z
            Me.R = R
        End Sub
        Public Sub New(P As Point4D, Z As Double, Optional R As Double = 0)
            Me.X = P.X
            Me.Y = P.Y
            Me.Z = Z
            Me.R = R
        End Sub
        Public Sub New(P As IntPoint)
            Me.X = P.X
            Me.Y = P.Y
        End Sub
        Public Sub New(P As PointF)
            X = P.X
            Y = P.Y
        End Sub

        Public Shared Operator <>(A As Point4D, B As Point4D) As Boolean
            Return Not A = B
        End Operator
        ''' <summary>
        ''' Exact floating-point comparison of all four components with no tolerance; XY_Gleich and
        ''' XYZ_Gleich accept a tolerance.
        ''' </summary>
        Public Shared Operator =(A As Point4D, B As Point4D) As Boolean
            Return A.X = B.X AndAlso A.Y = B.Y AndAlso A.Z = B.Z AndAlso A.R = B.R
        End Operator
        Public Shared Operator +(A As Point4D, B As Point4D) As Point4D
            Return New Point4D(A.X + B.X, A.Y + B.Y, A.Z + B.Z, A.R + B.R)
        End Operator
        Public Shared Operator -(A As Point4D, B As Point4D) As Point4D
            Return New Point4D(A.X - B.X, A.Y - B.Y, A.Z - B.Z, A.R - B.R)
        End Operator
        Public Shared Operator -(P As Point4D) As Point4D
            ' The result's R is 0, not -P.R.
            Return New Point4D(-P.X, -P.Y, -P.Z)
        End Operator
        ''' <summary>
        ''' Component-wise product and quotient over X, Y and Z only; the result's R is 0.
        ''' </summary>
        Public Shared Operator *(A As Point4D, B As Point4D) As Point4D
            Return New Point4D(A.X * B.X, A.Y * B.Y, A.Z * B.Z)
        End Operator
        Public Shared Operator *(A As Point4D, B As Double) As Point4D
            Return New Point4D(A.X * B, A.Y * B, A.Z * B)
        End Operator
        Public Shared Operator /(A As Point4D, B As Point4D) As Point4D
            Return New Point4D(A.X / B.X, A.Y / B.Y, A.Z / B.Z)
        End Operator
        Public Shared Operator /(A As Point4D, B As Double) As Point4D
            Return New Point4D(A.X / B, A.Y / B, A.Z / B)
        End Operator


        ''' <summary>
        ''' The getter returns Z for every axis other than X and Y, while the setter ignores any
        ''' axis other than X, Y and Z.
        ''' </summary>
        Default Public Property Achse(A As Axis) As Double
            Get
                Select Case A
                    Case Axis.AxisX
                        Return X
                    Case Axis.AxisY
                        Return Y
                    Case Else
                        Return Z
                End Select
            End Get
            Set(Value As Double)
                Select Case A
                    Case Axis.AxisX
                        X = Value
                    Case Axis.AxisY
                        Y = Value
                    Case Axis.AxisZ
                        Z = Value
                End Select
            End Set
        End Property


        ''' <summary>
        ''' Treats the stored coordinates as step counts. CInt rounds them to the nearest integer,
        ''' with ties to even, before S2MM converts them to millimetres. The getter's R is 0, and
        ''' the setter leaves R untouched.
        ''' </summary>
        Public Property MillimeterValue As Point4D
            Get
                Return New Point4D(CncMachine.S2MM(CInt(X), Axis.AxisX), CncMachine.S2MM(CInt(Y), Axis.AxisY), CncMachine.S2MM(CInt(Z), Axis.AxisZ))
            End Get
            Set(Value As Point4D)
                X = CncMachine.MM2S(Value.X, Axis.AxisX)
                Y = CncMachine.MM2S(Value.Y, Axis.AxisY)
                Z = CncMachine.MM2S(Value.Z, Axis.AxisZ)
            End Set
        End Property
        ''' <summary>
        ''' The mirror image of MillimeterValue: it treats the stored coordinates as millimetres and
        ''' reads them out through MM2S. Its setter turns incoming step counts into stored
        ''' millimetres.
        ''' </summary>
        Public Property StepValue As Point4D
            Get
                Return New Point4D(CncMachine.MM2S(X, Axis.AxisX), CncMachine.MM2S(Y, Axis.AxisY), CncMachine.MM2S(Z, Axis.AxisZ))
            End Get
            Set(Value As Point4D)
                X = CncMachine.S2MM(CInt(Value.X), Axis.AxisX)
                Y = CncMachine.S2MM(CInt(Value.Y), Axis.AxisY)
                Z = CncMachine.S2MM(CInt(Value.Z), Axis.AxisZ)
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Returns True when P already equals Q and was left alone, and False after it overwrote P.
    ''' </summary>
    Public Function AssignIfChanged(ByRef P As Point4D, Q As Point4D) As Boolean
        If P = Q Then
            AssignIfChanged = True
        Else
            P = Q
            AssignIfChanged = False
        End If
    End Function
    Public Function XY_Gleich(P As Point4D, Q As Point4D, Optional T As Double = 0) As Boolean
        Return P.X.Gleich(Q.X, T) AndAlso P.Y.Gleich(Q.Y, T)
    End Function
    Public Function XYZ_Gleich(P As Point4D, Q As Point4D, Optional T As Double = 0) As Boolean
        Return P.X.Gleich(Q.X, T) AndAlso P.Y.Gleich(Q.Y, T) AndAlso P.Z.Gleich(Q.Z, T)
    End Function
    ''' <summary>
    ''' Scales X and Y about centre C, and a negative factor mirrors. For example, P.X=5, C.X=2,
    ''' DX=-1 gives (5-2)*-1+2 = -1. Z and R of P are kept.
    ''' </summary>
    Public Sub Scale_Mirror_Me(ByRef P As Point4D, DX As Double, DY As Double, C As Point4D)
        P.X = (P.X - C.X) * DX + C.X
        P.Y = (P.Y - C.Y) * DY + C.Y
    End Sub
    Public Function Scale_Mirror(P As Point4D, DX As Double, DY As Double, C As Point4D) As Point4D
        ' Same mapping as Scale_Mirror_Me, but it builds a new point, so Z and R are 0.
        Scale_Mirror = New Point4D((P.X - C.X) * DX + C.X, (P.Y - C.Y) * DY + C.Y)
    End Function
    'Spiegelt einen Punkt an P
    Public Function Mirror(P As Point4D, Q As Point4D) As Point4D
        ' Reflects Q through P, giving 2P-Q. For example, P=(1,1) and Q=(3,2) give (-1,0).
        Return New Point4D(P.X - (Q.X - P.X), P.Y - (Q.Y - P.Y))
    End Function

    'Länge des Vektors zurückgeben
    Public Function VEC_L(P As Point4D) As Double
        ' Length over X, Y and Z; R is ignored.
        Return Math.Sqrt(P.X * P.X + P.Y * P.Y + P.Z * P.Z)
    End Function
    <Extension>
    Public Function VEC_LXY(P As Point4D) As Double
        Return Math.Sqrt(P.X * P.X + P.Y * P.Y)
    End Function
    Public Function VEC_L(X As Double, Y As Double, Optional Z As Double = 0) As Double
        Return Math.Sqrt(X * X + Y * Y + Z * Z)
    End Function

    'Punkt normiert zurückgeben
    Public Function E_Vec(P As Point4D) As Point4D
        Dim T As Double = VEC_L(P)
        ' A zero-length vector returns the zero point rather than dividing by zero.
        If T = 0 Then Return Nothing
        Return P / T
    End Function

    'Punkt basierend auf Winkel un abstand zurückgeben
    Public Function Winkel_Abstand(P As Point4D, A As Double, D As Double) As Point4D
        Return New Point4D(P.X + D * Cos(A), P.Y + D * Sin(A), P.Z)
    End Function

    Public Function Distance2D(P As Point4D, Q As Point4D) As Double
        Return Math.Sqrt((P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y))
    End Function
    Public Function Distance3D(P As Point4D, Q As Point4D) As Double
        Return Math.Sqrt((P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y) + (P.Z - Q.Z) * (P.Z - Q.Z))
    End Function
    Public Function Distance4D(P As Point4D, Q As Point4D) As Double
        Return Math.Sqrt((P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y) + (P.Z - Q.Z) * (P.Z - Q.Z) + (P.R - Q.R) * (P.R - Q.R))
    End Function
    Public Function SquaredDistance2D(P As Point4D, Q As Point4D) As Double
        Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y)
    End Function
    Public Function WeightedSquaredDistance2D(P As Point4D, Q As Point4D, BXM As Double, BXP As Double, BYM As Double, BYP As Double) As Double
        Dim X As Double = P.X - Q.X
        ' Weights each axis difference by sign: positive differences use BXP/BYP, and others use
        ' BXM/BYM. For example, dX=2 with BXP=3 becomes 6, which contributes 36.
        X *= If(X > 0, BXP, BXM)
        Dim Y As Double = P.Y - Q.Y
        Y *= If(Y > 0, BYP, BYM)
        Return X * X + Y * Y
    End Function
    Public Function SA_XPref(P As Point4D, Q As Point4D) As Double
        ' The Y term counts double, so horizontal offsets are cheaper. A difference of (1,1)
        ' scores 1+2=3.
        Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y) * 2
    End Function
    Public Function SquaredDistance3D(P As Point4D, Q As Point4D) As Double
        Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y) + (P.Z - Q.Z) * (P.Z - Q.Z)
    End Function
    Public Function Kreismitte(P As Point4D, Q As Point4D, R As Point4D) As Point4D
        ' Finds the circumcentre. The perpendicular bisectors of PQ and QR are built as segments
        ' from each midpoint to midpoint plus unit normal, and those lines are intersected.
        Dim MPQ As Point4D = Center(P, Q), MQR As Point4D = Center(Q, R)
        Dim NPQ As Point4D = NVEC(P, Q) + MPQ, NQR As Point4D = NVEC(Q, R) + MQR
        Dim M As Point4D = _Linie.Geradenschnitt(New Segment2(MPQ, NPQ), New Segment2(MQR, NQR))
        ' An undefined intersection returns the zero point.
        If NDEF(M) Then Return Nothing
        ' Stores the circle radius in R of the returned centre.
        M.R = Distance2D(M, P)
        Return M
    End Function

    Public Function Winkelhalbierende(P As Point4D, Q As Point4D, R As Point4D) As Double
        Return Winkel(Q, R) + P_Linienwinkel(P, Q, R) / 2 - 90
    End Function

    Public Function CrossProduct(P As Point4D, Q As Point4D) As Point4D
        Return New Point4D(P.Y * Q.Z - P.Z * Q.Y, P.Z * Q.X - P.X * Q.Z, P.X * Q.Y - P.Y * Q.X)
    End Function
    <Extension>
    Public Function Null(P As Point4D) As Boolean
        Return P.X = 0 AndAlso P.Y = 0 AndAlso P.Z = 0
    End Function
    Public Function Valid(P As Point4D) As Boolean
        Return P.X.Valid AndAlso P.Y.Valid AndAlso P.Z.Valid AndAlso P.R.Valid
    End Function
    Public Function IsDefined(P As Point4D) As Boolean
        ' Exact complement of NDEF; R is never checked for the sentinel.
        Return P.X <> Double.MinValue AndAlso P.Y <> Double.MinValue AndAlso P.Z <> Double.MinValue
    End Function
    <Extension>
    Public Function NDEF(P As Point4D) As Boolean
        Return P.X = Double.MinValue OrElse P.Y = Double.MinValue OrElse P.Z = Double.MinValue
    End Function

    Public Function PickDefined(P As Point4D, Q As Point4D) As Point4D
        If IsDefined(P) Then Return P Else Return Q
    End Function

    ''' <summary>
    ''' Keeps a running nearest point. If candidate R is closer to Q than the squared distance M, it
    ''' updates both M and P. M must start large, for example Double.MaxValue, for the first
    ''' candidate to win.
    ''' </summary>
    <Extension>
    Public Sub ReplaceIfCloser(ByRef P As Point4D, Q As Point4D, R As Point4D, ByRef M As Double)
        If SquaredDistance2D(Q, R) < M Then
            M = SquaredDistance2D(Q, R)
            P = R
        End If
    End Sub
    Public Sub SITC(ByRef P As Point4D, B As Boolean, Q As Point4D, R As Point4D, ByRef M As Double)
        ' Same as ReplaceIfCloser, but only when B is True.
        If B AndAlso SquaredDistance2D(Q, R) < M Then
            M = SquaredDistance2D(Q, R)
            P = R
        End If
    End Sub
    Public Function Interp_Pos(P As Point4D, Q As Point4D, Pos As Double) As Point4D
        Return Interp_P3D(New Segment2(P, Q), Pos)
    End Function

    Public Sub Write_to_UDs(P As Point4D, U1 As SteppedNumberBox, U2 As SteppedNumberBox, Optional U3 As SteppedNumberBox = Nothing)
        U1.Value = P.X
        U2.Value = P.Y
        If U3 IsNot Nothing Then U3.Value = P.Z
    End Sub
    'Liniewinkel von P-Q-R in Grad zurückgeben
    Public Function P_Linienwinkel(P As Point4D, Q As Point4D, R As Point4D) As Double
        ' Any zero side length returns 0 because the angle at Q is undefined.
        Dim A As Double = Distance2D(Q, R) : If A = 0 Then Return Nothing
        Dim B As Double = Distance2D(P, R) : If B = 0 Then Return Nothing
        Dim C As Double = Distance2D(P, Q) : If C = 0 Then Return Nothing
        ' Law of cosines at Q, with A=|QR|, C=|PQ| and B=|PR|, so W is the cosine of the angle
        ' P-Q-R.
        Dim W As Double = (A * A + C * C - B * B) / (2 * A * C)
        ' W near 1 means P and R lie in the same direction from Q, a full reversal, reported as
        ' 180.
        If W > 0.99999999 Then Return 180
        ' W near -1 means P, Q and R are collinear going straight on, reported as 0.
        If W < -0.99999999 Then Return Nothing
        ' The sign of the 2D cross product picks the turn direction. For example, P=(0,0),
        ' Q=(1,0), R=(1,1) gives (-1)(-1)-0*0=1>0 and takes the negative branch.
        If (P.X - Q.X) * (Q.Y - R.Y) - (P.Y - Q.Y) * (Q.X - R.X) > 0 Then
            Return -(180 - Acos(W))
        Else
            Return (180 - Acos(W))
        End If
    End Function
    'Rechtwinkligen Vektor zu P-Q zurückgeben
    Public Function NVEC(P As Point4D, Q As Point4D) As Point4D
        ' Returns the unit normal (dy,-dx)/D of P-Q. For example, P=(0,0) and Q=(2,0) give (0,-1).
        ' Coincident points return the zero point.
        Dim D As Double = Distance2D(P, Q)
        If D = 0 Then Return Nothing
        Return New Point4D((Q.Y - P.Y) / D, -(Q.X - P.X) / D)
    End Function
    'Punkt in der Mitte von P und Q zurückgeben
    Public Function Center(P As Point4D, Q As Point4D) As Point4D
        Return New Point4D((P.X + Q.X) / 2, (P.Y + Q.Y) / 2, (P.Z + Q.Z) / 2, (P.R + Q.R) / 2)
    End Function

    Public Function Abs(P As Point4D) As Point4D
        Return New Point4D(System.Math.Abs(P.X), System.Math.Abs(P.Y), System.Math.Abs(P.Z), System.Math.Abs(P.R))
    End Function
    'Aussgen der hauptachse sofern der P nicht totzpunkt ist, sonst Default
    Public Function Main_Axis(P As Point4D, Optional DEF As Axis = Axis.AxisN) As Axis
        Dim Q As Point4D = Abs(P)
        If Q.X = 0 AndAlso Q.Y = 0 AndAlso Q.Z = 0 Then Return DEF
        ' Ties prefer X, then Y. For example, (3,-3,1) gives AxisX. R never takes part.
        If Q.X >= Q.Y AndAlso Q.X >= Q.Z Then Return Axis.AxisX
        If Q.Y >= Q.X AndAlso Q.Y >= Q.Z Then Return Axis.AxisY
        Return Axis.AxisZ
    End Function
    'Punkt zurückgeben, nur der Wert auf der hauptachse bleibt, alle anderen gehen auf 0
    Public Function Single_Axis(P As Point4D) As Point4D
        ' For the zero point Main_Axis returns AxisN, which the indexer neither stores nor reads
        ' as non-zero, so the result is the zero point.
        Dim A As Axis = Main_Axis(P)
        Return New Point4D(A, P(A))
    End Function

    'Sign bildung auf alle koordinaten
    Public Function Sign(P As Point4D) As Point4D
        Return New Point4D(System.Math.Sign(P.X), System.Math.Sign(P.Y), System.Math.Sign(P.Z), System.Math.Sign(P.R))
    End Function
    ''' <summary>
    ''' Bit 1 is set when Q lies right of P and bit 2 when Q has smaller Y. For example, Q-P=(1,-1)
    ''' gives 3.
    ''' </summary>
    Public Function Quadrant(P As Point4D, Q As Point4D) As Integer
        Dim X As Integer = 0
        If Q.X - P.X > 0 Then X = 1
        If Q.Y - P.Y < 0 Then X += 2
        Return X
    End Function

    Public Function ProjectXY(P As Point4D) As Point4D
        Return New Point4D(P.X, P.Y)
    End Function

    Public Function To_PointF(P As Point4D) As PointF
        Return New PointF(WorldXToScreenFloat(P.X), WorldYToScreenFloat(P.Y))
    End Function
    Public Function To_PointF_US(P As Point4D) As PointF
        Return New PointF(P.X, P.Y)
    End Function
    Public Function To_Point_US(P As Point4D) As Point
        ' The Double coordinates are converted to Integer with VB's round-to-nearest conversion.
        Return New Point(P.X, P.Y)
    End Function

    Public Sub DB_Paint(P As Point4D, G As Graphics, T As DB_Tag)
        Fill_K(G, P, 8, T.Brush)
    End Sub
    Public Function Change_X(P As Point4D, V As Double) As Point4D
        ' P is a copy passed by value, so the caller's point is unchanged and only the returned
        ' copy differs.
        P.X = V
        Return P
    End Function
    Public Function Change_Y(P As Point4D, V As Double) As Point4D
        P.Y = V
        Return P
    End Function
    Public Function Change_Z(P As Point4D, V As Double) As Point4D
        P.Z = V
        Return P
    End Function
    Public Function Change_R(P As Point4D, V As Double) As Point4D
        P.R = V
        Return P
    End Function


End Module
End Namespace
