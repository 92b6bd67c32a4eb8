Namespace Calleza
''' <summary>
''' Line halftone of a picture with a V-bit: rows at a fixed distance across the picture, each
''' point as wide (R) as the picture is dark there, at most the row distance, and as deep (Z) as the
''' tool must go for that width. The picture fills Width by Length with Y upwards.
''' </summary>
Public Class c_Halftoner

    Private ReadOnly Bild As Bitmap
    Public Linien As New List(Of Contour2)
    Public Tool As String = ""

    Public Sub New(D As String)
        Using B As Image = Image.FromFile(D)
            Bild = New Bitmap(B)
        End Using
    End Sub

    ''' <summary>Darkness 0 (white) to 1 (black) at X, Y of a Width by Length area.</summary>
    Private Function Dunkel(X As Double, Y As Double, Width As Double, Length As Double) As Double
        Dim PX = CInt(Math.Min(Math.Max(X / Width * Bild.Width, 0), Bild.Width - 1))
        Dim PY = CInt(Math.Min(Math.Max((1 - Y / Length) * Bild.Height, 0), Bild.Height - 1))
        Return 1 - Bild.GetPixel(PX, PY).GetBrightness
    End Function

    Public Sub Calc(Width As Double, Length As Double, Abstand As Double, Tool As String, Invert As Boolean)
        Me.Tool = Tool
        Linien = New List(Of Contour2)
        If Abstand <= 0 OrElse Width <= 0 OrElse Length <= 0 Then Exit Sub
        Dim Schritt = Abstand / 4
        For YI = Abstand / 2 To Length Step Abstand
            Dim K As New Contour2
            For X = 0 To Width + Schritt / 2 Step Schritt
                Dim D = Dunkel(X, YI, Width, Length)
                If Invert Then D = 1 - D
                Dim B = D * Abstand
                K.Add(New Point4D(Math.Min(X, Width), YI, T_R2Z(Tool, B / 2), B))
            Next
            Linien.Add(K)
        Next
    End Sub

    ''' <summary>Row by row, every other one backwards; dark-free stretches are skipped above the surface.</summary>
    Public Sub Prog()
        With Gcode
            .Object_Start(Tool, False, False, Ü("OP_Halftoner"), 2, "", False, True)
            Dim Rück = False
            For Each L In Linien
                Dim K = If(Rück, L.Umdrehen, L)
                Rück = Not Rück
                Dim Unten = False
                For I = 0 To K.Count - 1
                    Dim P = K.Points(I)
                    If P.R <= 0.01 Then
                        If Unten Then .RapidMoveZ(-Einstellungen.Fly_Low) : Unten = False
                        Continue For
                    End If
                    If Not Unten Then .Anfahren(P, True, True) : .LinearMoveZ(P.Z, False) : Unten = True
                    .LinearMoveXYZ(P, P.Z, True)
                Next
                .G00_Sicher(True)
            Next
            .G00_Sicher(False)
        End With
    End Sub

End Class
End Namespace
