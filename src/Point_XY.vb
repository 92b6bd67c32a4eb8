' Defines the value type Point2D with arithmetic and exact equality, plus distance, angle, polar
' offset, text I/O and painting helpers. A coordinate equal to Double.MinValue marks an absent
' point, as the line routines return; NDEF and IsDefined are exact complements for that test.
Namespace Calleza
Public Module Point_XY
    Public Structure Point2D
        Public X, Y As Double
        ''' <summary>
        ''' Sets both coordinates; New Point2D(Double.MinValue) is the absent-point marker.
        ''' </summary>
        Public Sub New(ByVal V As Double)
            X = V
            Y = V
        End Sub
        Public Sub New(ByVal X As Double, ByVal Y As Double)
            Me.X = X
            Me.Y = Y
        End Sub
        Public Sub New(P As _Punkt.Point4D)
            X = P.X
            Y = P.Y
        End Sub
        Public Shared Operator +(ByVal A As Point2D, ByVal B As Point2D) As Point2D
            Return New Point2D(A.X + B.X, A.Y + B.Y)
        End Operator
        Public Shared Operator -(ByVal A As Point2D, ByVal B As Point2D) As Point2D
            Return New Point2D(A.X - B.X, A.Y - B.Y)
        End Operator
        ''' <summary>
        ''' Exact comparison with no tolerance, so results of arithmetic may differ by rounding.
        ''' </summary>
        Public Shared Operator =(ByVal A As Point2D, ByVal B As Point2D) As Boolean
            Return A.X = B.X AndAlso A.Y = B.Y
        End Operator
        Public Shared Operator <>(ByVal A As Point2D, ByVal B As Point2D) As Boolean
            Return Not A = B
        End Operator
    End Structure
    ''' <summary>
    ''' X is passed before Y with the same S, so both directions of R keep that order.
    ''' </summary>
    Public Sub STR_IO(ByRef P As Point2D, ByRef S As String, R As Boolean)
        Double_Extensions.STR_IO(P.X, S, R)
        Double_Extensions.STR_IO(P.Y, S, R)
    End Sub
    ''' <summary>
    ''' A goes straight into Cos and Sin, while Angle returns through RadiansToDegrees, so the two
    ''' don't round-trip without converting.
    ''' </summary>
    Public Function OffsetByPolar(P As Point2D, A As Double, D As Double) As Point2D
        Return New Point2D(P.X + D * Cos(A), P.Y + D * Sin(A))
    End Function
    Public Function Angle(P As Point2D, Q As Point2D) As Double
        Return RadiansToDegrees(Math.Atan2(Q.Y - P.Y, Q.X - P.X))
    End Function
    Public Function Distance(P As Point2D, Q As Point2D) As Double
        Return Math.Sqrt((P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y))
    End Function
    ''' <summary>
    ''' Skips the root, for comparisons and when feeding ratios as in Pos.
    ''' </summary>
    Public Function SquaredDistance(P As Point2D, Q As Point2D) As Double
        Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y)
    End Function
    Public Function NDEF(P As Point2D) As Boolean
        Return P.X = Double.MinValue OrElse P.Y = Double.MinValue
    End Function
    Public Function IsDefined(P As Point2D) As Boolean
        Return P.X <> Double.MinValue AndAlso P.Y <> Double.MinValue
    End Function
    Public Sub DB_Paint(P As Point2D, G As Graphics, T As DB_Tag)
        Fill_K(G, New _Punkt.Point4D(P), 8, T.Brush)
        Draw_Str(G, New _Punkt.Point4D(P), T.Str, Nothing, Nothing, Nothing, Nothing)
    End Sub
End Module
End Namespace
