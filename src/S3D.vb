' Sweeps a tool footprint along consecutive simulation points to build a height grid that keeps
' the lowest depth for each cell, then saves it as a greyscale PNG and a binary dump that Open can
' reload. SIM_3D sets LX and LY before sizing BMP, and Save relies on both.
Namespace Calleza
Module S3D
    Public S3D_A As Sim_3d
    Public S3D_B As Sim_3d
    Public S3D_Flag As Boolean = False
End Module

Public Class Sim_3d
    ''' <summary>
    ''' With 0.05, SIM_3D sizes the grid at 200/0.05 = 4000 by 170/0.05 = 3400 cells.
    ''' </summary>
    Public Res As Double = 0.05

    Public MX As Integer
    Public MY As Integer
    Public LX As Integer
    Public LY As Integer

    Public BMP()() As Int16

    ''' <summary>
    ''' X=10 with Res 0.05 and MX 0 gives column 200, and Z=-1.5 becomes -150.
    ''' </summary>
    Private Function P2B(P As _Punkt._P) As _Punkt._P
        Return New _Punkt._P((P.X / Res) - MX, (P.Y / Res) - MY, P.Z * 100, 0)
    End Function

    Public Sub SIM_3D()

        LX = 200 / Res
        LY = 170 / Res

        Dim F As New _Fräser("Gravierfräser", Res, 0)

        Call ReDim_I16_2D(BMP, LX, LY, 0)

        Dim PF As c_Simpunkt = Gcode.Sim.First

        ' PF trails P, so each pass covers the segment from the previous point to the current one.
        For Each P As c_Simpunkt In Gcode.Sim
            Dim KX As New _K({PF.P, P.P})
            Dim K As _K = KX.Interpolationskontur(Res, 0, False, False)
            Call K.Resize()

            For Each PX As _Punkt._P In K.P
                PX -= Nullpunkt

                Dim PB As _Punkt._P = P2B(PX)
                Dim X As Integer = PB.X
                Dim Y As Integer = PB.Y
                Dim Z As Integer = PB.Z

                If X > F.R AndAlso X < LX - F.R Then
                    If Y > F.R AndAlso Y < LY - F.R Then
                        For I = 0 To F.R
                            For J = 0 To F.Halbbreiten(I)
                                Dim D As Integer = F.BMP(I)(J) + Z
                                ' Each mirrored quadrant keeps the lower value, so repeated passes
                                ' only ever deepen a cell.
                                If BMP(X + I)(Y + J) > D Then BMP(X + I)(Y + J) = D
                                If BMP(X + I)(Y - J) > D Then BMP(X + I)(Y - J) = D
                                If BMP(X - I)(Y + J) > D Then BMP(X - I)(Y + J) = D
                                If BMP(X - I)(Y - J) > D Then BMP(X - I)(Y - J) = D
                            Next
                        Next
                    End If
                End If
            Next PX
            PF = P
        Next
        Call DP("Done", "", "", "", "", "", "", "", "", "", "", "")

        Call Save()

    End Sub

    Public Sub Save()

        Dim BX As New c_BMP(LX, LY, Imaging.PixelFormat.Format24bppRgb, -1)

        Dim A(BX.Size - 1) As Byte

        Dim M As Int16 = Min(BMP)

        For X = 0 To LX - 1
            For Y = 0 To LY - 1
                ' Rows are read bottom up, so grid row LY-1 becomes the image's first line.
                Dim H As Int16 = BMP(X)(LY - 1 - Y)
                Dim O As Integer = Y * BX.Stride + X * 3
                ' With M=-150, H=-75 gives 127.5, which rounds to 128, and H=0 stays black.
                Dim B As Byte = If(M = 0, 0, H / M * 255)
                A(O) = B
                A(O + 1) = B
                A(O + 2) = B
            Next
        Next

        Call BX.Save_Array("D:\temp\" & Format(BMP_Counter, "0000") & ".png", A)

        Dim B2 As New BIN_F("D:\temp\S2.dat", False, False, False, True)
        Call B2.IO(BMP)
        Call B2.Close()

    End Sub

    Public Sub Open(D As String)
        Dim B2 As New BIN_F("D:\temp\" & D & ".dat", True, False, False, True)
        Call B2.IO(BMP)
        Call B2.Close()

        LX = UBound(BMP, 1)
        LY = UBound(BMP(0), 1)
    End Sub

End Class
End Namespace
