Namespace Calleza
''' <summary>
''' One buffered move while roughing: the XY point, Z beside it, rapid or feed. Making one moves
''' Gcode.Pos on, so the moves after it start from there.
''' </summary>
Public Class c_Floop
    Public P As _Punkt.Point4D
    Public Rapid As Boolean
    Public Fast As Boolean
    Public Z As Double

    ' Buffer state of the roughing passes (global Flooper).
    Public Flooping As Boolean = False
    Public Buffer As New List(Of c_Floop)
    Private Start_Pos As _Punkt.Point4D

    Public Sub New()
    End Sub
    Public Sub New(P As _Punkt.Point4D, Rapid As Boolean, Fast As Boolean, Z As Double)
        Me.P = P
        Me.Rapid = Rapid
        Me.Fast = Fast
        Me.Z = Z
        Gcode.Pos = New _Punkt.Point4D(P.X, P.Y, Z, 0)
    End Sub

    ''' <summary>
    ''' From now on Gcode's rapid and linear moves go into Buffer.
    ''' </summary>
    Public Sub Start()
        Buffer.Clear()
        Start_Pos = Gcode.Pos
        Flooping = True
    End Sub

    ''' <summary>
    ''' Ends buffering and writes the buffered moves out from where buffering began. Low is the
    ''' caller's exit height choice; the retract itself follows with G00_Sicher(Low).
    ''' </summary>
    Public Sub Stoppen(Low As Boolean)
        If Not Flooping Then Exit Sub
        Flooping = False
        Gcode.Pos = Start_Pos
        For Each F As c_Floop In Buffer
            If F.Rapid Then
                Gcode.RapidMove(F.P.X, F.P.Y, F.Z)
            Else
                Gcode.LinearMove(F.P.X, F.P.Y, F.Z, F.Fast)
            End If
        Next
        Buffer.Clear()
    End Sub
End Class
End Namespace
