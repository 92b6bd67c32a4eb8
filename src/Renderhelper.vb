' Renders named vector images to bitmaps through c_Vektorrenderer and caches each result under its
' full argument list.
Namespace Calleza
Public Module Renderhelper

    Public Pic_Cache As New Dictionary(Of String, Bitmap)

    Public Function Render_BMP(P As String, W As Integer, H As Integer, Optional A As Boolean = False, Optional R As Double = Nothing, Optional E As Boolean = True) As Bitmap
        If P Is Nothing OrElse P = "" Then
            Return New Bitmap(1, 1)
        End If
        ' The key uses the caller's R, before R is replaced from the field after ';' in P.
        Dim Schl = Verketten({P, W, H, A.YesNoLetter, R, E.YesNoLetter}, ";", "", "", True, -1)
        If Pic_Cache.ContainsKey(Schl) Then
            Return Pic_Cache(Schl)
        End If
        R = FieldDouble(P, 1, ";"c, R)
        Render_BMP = New c_Vektorrenderer(Bis_First(P, ";"c, False)).Render_BMP(W, H, A, R)
        If Not E Then
            Render_BMP = Desaturate_and_Lighten(Render_BMP, True)
        End If
        Pic_Cache.Add(Schl, Render_BMP)
        ' Callers share the cached Bitmap instances, and the whole cache is emptied once it passes
        ' 500 entries.
        If Pic_Cache.Count > 500 Then
            Pic_Cache.Clear()
        End If
    End Function

End Module
End Namespace
