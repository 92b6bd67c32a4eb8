' Integer point and line value types, with conversions to and from Point4D and a squared-distance
' helper. Building an IntPoint from a Point4D reads only its X and Y, and ToPoint fills the other
' two constructor arguments with zero.
Namespace Calleza
Public Module PointLineHelpers
    Public Structure IntPoint
        Public X, Y As Integer
        Public Sub New(X As Integer, Y As Integer)
            Me.X = X
            Me.Y = Y
        End Sub
        Public Sub New(P As Point4D)
            X = P.X
            Y = P.Y
        End Sub
        Public Shared Operator +(A As IntPoint, B As IntPoint) As IntPoint
            Return New IntPoint(A.X + B.X, A.Y + B.Y)
        End Operator
    End Structure

    Public Structure IntLine
        Public Start, [End] As IntPoint
        Public Sub New(P As IntPoint, Q As IntPoint)
            Me.Start = P
            Me.[End] = Q
        End Sub
        ''' <summary>
        ''' Assigns the fields of the default-initialised Start and End directly, so no IntPoint
        ''' constructor runs here.
        ''' </summary>
        Public Sub New(X1 As Integer, Y1 As Integer, X2 As Integer, Y2 As Integer)
            Start.X = X1
            Start.Y = Y1
            [End].X = X2
            [End].Y = Y2
        End Sub
    End Structure
    ''' <summary>
    ''' Skips the square root, so the result stays an Integer. For example, (1,2) and (4,6) give
    ''' 9+16=25. A coordinate difference above about 46340 makes its square overflow Integer.
    ''' </summary>
    Public Function SquaredDistance(P As IntPoint, Q As IntPoint) As Integer
        Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y)
    End Function
    Public Function ToPoint(A As IntPoint) As Point4D
        Return New Point4D(A.X, A.Y, 0, 0)
    End Function
End Module
End Namespace
