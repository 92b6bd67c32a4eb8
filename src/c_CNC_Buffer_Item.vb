Namespace Calleza
''' <summary>
''' One step-batch entry for the board: the move in steps, the program line, the
''' direction/motion/laser byte, the count of finest steps, the laser PWM and the remaining time.
''' </summary>
Public Class c_CNC_Buffer_Item
    Public Delta As _Punkt.Point4D
    Public Zeile As Integer
    Public Acc_Dec_Dir As Byte
    Public Length As Integer
    Public PWM As Byte
    Public Restzeit As Double
    Public Sub New(Delta As _Punkt.Point4D, Zeile As Integer, Acc_Dec_Dir As Byte, Length As Integer, PWM As Byte, Restzeit As Double)
        Me.Delta = Delta : Me.Zeile = Zeile : Me.Acc_Dec_Dir = Acc_Dec_Dir : Me.Length = Length : Me.PWM = PWM : Me.Restzeit = Restzeit
    End Sub
End Class
End Namespace
