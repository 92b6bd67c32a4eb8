' Normalizes a command and value (trimmed, upper-cased), evaluates the value with Matheval as
' unitless, length and feed, and stores CncMachine.MM2S of the length for axes X through Z.
Namespace Calleza
Public Class CommandValue
    Public CMD As String
    Public VAL As String
    Public ValueOnly, LengthValue, FeedValue As Double
    Public Steps As _Punkt.Point4D
    Sub New(C As String, V As String)
        CMD = C.Trim().ToUpperInvariant()
        Me.VAL = V.Trim().ToUpperInvariant()
        Me.ValueOnly = Matheval(Me.VAL, Unit2.None, Nothing, False)
        Me.LengthValue = Matheval(Me.VAL, Unit2.Length, Nothing, False)
        Me.FeedValue = Matheval(Me.VAL, Unit2.Feed, Nothing, False)

        For A As Axis = Axis.AxisX To Axis.AxisZ
            Me.Steps(A) = Globale_Variablen.CncMachine.MM2S(Me.LengthValue, A)
        Next
    End Sub
End Class
End Namespace
