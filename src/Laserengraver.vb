Namespace Calleza
''' <summary>
''' Raster engraving of a picture with a laser: rows Abstand apart over Width by Length, row by
''' row back and forth, the power of each stretch set by the darkness of the picture there, up to
''' the tool's speed (power) value. White stretches are crossed at zero power.
''' </summary>
Public Module Laserengraver

    Public Bild As Bitmap
    Public Width As Double = 100, Length As Double = 100, Abstand As Double = 0.1

    Public Sub Laden(D As String)
        Using B As Image = Image.FromFile(D)
            Bild = New Bitmap(B)
        End Using
    End Sub

    ''' <summary>Darkness 0 (white) to 1 (black) at picture pixel X of row Y (Y up).</summary>
    Private Function Dunkel(PX As Integer, Y As Double) As Double
        Dim PY = CInt(Math.Min(Math.Max((1 - Y / Length) * Bild.Height, 0), Bild.Height - 1))
        Return 1 - Bild.GetPixel(PX, PY).GetBrightness
    End Function

    Public Sub Prog()
        If Bild Is Nothing OrElse Abstand <= 0 Then Exit Sub
        Dim T = TLS.Tool
        Dim Leistung = T_RPM(T)
        Dim PW = Width / Bild.Width
        With Gcode
            .Object_Start(T, False, False, Ü("OP_Laser"), 2, "", False, True)
            Dim Rück = False
            For YI = Abstand / 2 To Length Step Abstand
                .Anfahren(New Point4D(If(Rück, Width, 0), YI), True, True)
                .LinearMoveZ(0, False)
                For I = 0 To Bild.Width - 1
                    Dim PX = If(Rück, Bild.Width - 1 - I, I)
                    Dim X = If(Rück, PX * PW, (PX + 1) * PW)
                    .WriteMove(1, X, YI, 0, 0, 0, .FeedXY, Leistung * Dunkel(PX, YI))
                Next
                Rück = Not Rück
            Next
            .G00_Sicher(False)
        End With
    End Sub

End Module
End Namespace
