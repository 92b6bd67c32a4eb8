Namespace Calleza
Public Class c_Colormatrix

    Private Colors()()() As Int32
    Private F As Int32 = 8

    Private Max As Int32 = 256 / F
    Private Bereich As Int32 = 64 / F
    Public Colorcount As Int32 = 0
    Private C As BitmapBuffer
    Private W As Int32
    Private H As Int32

    Public Sub New(BMP As Bitmap)
        W = BMP.Width
        H = BMP.Height

        Arrayfunktionen.ReDim_I32_3D(Colors, Max, Max, Max)
        C = New BitmapBuffer(BMP, True)

        For Y As Int32 = 0 To BMP.Height - 1
            For X As Int32 = 0 To BMP.Width - 1
                Dim P As Int32 = C.PixelOffset(X, Y)

                Colors(C.Array(P) \ F)(C.Array(P + 1) \ F)(C.Array(P + 2) \ F) += 1
            Next
        Next

        For R As Int32 = 0 To Max - 1
            For G As Int32 = 0 To Max - 1
                For B As Int32 = 0 To Max - 1
                    IntHelper.IncrementIfTrue(Colorcount, Colors(R)(G)(B) > 0)
                Next
            Next
        Next
    End Sub

    Public Function Return_BMP() As ImageBuffer
        Dim R As Int32
        Dim G As Int32
        Dim B As Int32
        Dim Count As Int32

        For MR As Int32 = 0 To Max - 1
            For MG As Int32 = 0 To Max - 1
                For MB As Int32 = 0 To Max - 1
                    If mathematik.AssignIfHigher(Colors(MR)(MG)(MB), Count) Then
                        R = MR
                        G = MG
                        B = MB
                    End If
                Next
            Next
        Next

        If Count = 0 Then Return Nothing

        For MR As Int32 = 0 To Max
            For MG As Int32 = 0 To Max
                For MB As Int32 = 0 To Max
                    If Math.Abs(MR - R) <= Bereich + 2 AndAlso Math.Abs(MG - G) <= Bereich + 2 AndAlso Math.Abs(MB - B) <= Bereich + 2 Then
                        Colors(MR)(MG)(MB) = 0
                    End If
                Next
            Next
        Next

        Dim BMP As New ImageBuffer(W, H)

        For Y As Int32 = 0 To H - 1
            For X As Int32 = 0 To W - 1
                Dim ARP As Int32 = C.PixelOffset(X, Y)

                Dim ACT_R As Int32 = C.Array(ARP) \ F
                Dim ACT_G As Int32 = C.Array(ARP + 1) \ F
                Dim ACT_B As Int32 = C.Array(ARP + 2) \ F

                If ACT_R < Max - 5 AndAlso ACT_G < Max - 5 AndAlso ACT_B < Max - 5 Then
                    If Math.Abs(ACT_R - R) <= Bereich AndAlso Math.Abs(ACT_G - G) <= Bereich AndAlso Math.Abs(ACT_B - B) <= Bereich Then
                        BMP.S(X, Y, EdgeProcessing.Pocket)
                    End If
                End If
            Next
        Next

        Return BMP
    End Function

End Class
End Namespace
