' Produces new lists of contours from existing ones, with each contour copied through its own Copy
' method.
Option Infer On

Namespace Calleza
Module Kopieren
    Public Function Copy_Konturliste(L As List(Of Contour2)) As List(Of Contour2)
        Dim R As New List(Of Contour2)
        For Each K As Contour2 In L
            ' Every contour is copied with both flags False; an empty list yields an empty list.
            R.Add(K.Copy(False, False))
        Next
        Return R
    End Function

    Public Function Copy_Konturliste(L As List(Of List(Of Contour2))) As List(Of List(Of Contour2))
        Dim R As New List(Of List(Of Contour2))
        For Each K As List(Of Contour2) In L
            ' Reuses the flat overload, so both the outer and the inner lists are new.
            R.Add(Copy_Konturliste(K))
        Next
        Return R
    End Function

    Public Function Copy_Bogenkonturliste(L As List(Of _Bogenkontur)) As List(Of _Bogenkontur)
        Dim R As New List(Of _Bogenkontur)
        For Each K As _Bogenkontur In L : R.Add(K.Copy()) : Next
        Return R
    End Function
End Module
End Namespace
