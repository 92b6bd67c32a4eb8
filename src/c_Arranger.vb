Namespace Calleza
''' <summary>
''' Lays the characters of a text along its contour: rows split at line feeds, alignment on the
''' contour's length, character, word and line spacing, and the glyph outlines turned and scaled into
''' place. Sets each character's Pos, Angle, Zeile, Spalte, Cursor and Contours.
''' </summary>
Public Class c_Arranger

    Public Sub Arrange(T As c_Text)
        If Schrift Is Nothing Then Schrift = New _Schrift(True)
        Dim Basis As Contour2 = T.Contour
        If Basis.Count = 0 Then Exit Sub
        Dim Länge As Double = Basis.Länge()

        Dim Zeile As Integer = 0
        Dim Anfang As Integer = 0
        For I As Integer = 0 To T.Text.Count - 1
            ' A row ends at a line feed, which stays the last character of its row, or at the end.
            If T.Text(I).Character = vbLf OrElse I = T.Text.Count - 1 Then
                Arrange_Zeile(T, Basis, Länge, Anfang, I, Zeile)
                Zeile += 1
                Anfang = I + 1
            End If
        Next
    End Sub

    Private Function Glyph(C As _Char) As _Char
        If C.Character = vbLf OrElse C.Character = ChrW(0) Then Return Nothing
        Return Schrift.Suchen(C.Character, C.Font)
    End Function

    ''' <summary>
    ''' Advance of one character along the baseline: glyph width times size, scaled by Char_Width
    ''' percent, plus the character spacing, plus the word spacing after a space.
    ''' </summary>
    Private Function Vorschub(T As c_Text, C As _Char, G As _Char) As Double
        If G Is Nothing Then Return 0
        Vorschub = Math.Max(G.Width, 0) * C.Size * T.Char_Width / 100 + T.Char_Space
        If C.Character = " " Then Vorschub += T.Word_Space
    End Function

    Private Sub Arrange_Zeile(T As c_Text, Basis As Contour2, Länge As Double, Von As Integer, Bis As Integer, Zeile As Integer)
        Dim Glyphen As New List(Of _Char)
        Dim Breite As Double = 0
        For I As Integer = Von To Bis
            Glyphen.Add(Glyph(T.Text(I)))
            Breite += Vorschub(T, T.Text(I), Glyphen.Last)
        Next
        ' The last character's spacing does not count for the row's width.
        If Bis > Von Then Breite -= T.Char_Space

        Dim S As Double = T.Start_Space
        Dim Lücke As Double = 0
        Select Case T.Align
            Case TextAlignment.Right : S = Länge - Breite - T.Start_Space
            Case TextAlignment.Center : S = (Länge - Breite) / 2
            Case TextAlignment.Justify
                Dim N As Integer = Glyphen.Where(Function(x) x IsNot Nothing).Count
                If N > 1 Then Lücke = Math.Max(0, Länge - T.Start_Space - Breite) / (N - 1)
        End Select

        ' Rows go down by the line spacing, a percentage of the text size; Base_Space lifts the
        ' baseline off the contour.
        Dim Abstand As Double = T.Base_Space - Zeile * T.Size * T.Line_Space / 100
        For I As Integer = Von To Bis
            Dim C As _Char = T.Text(I)
            Dim G As _Char = Glyphen(I - Von)
            Dim W As Double = Richtung(Basis, S)
            Dim P As _Punkt.Point4D = _Punkt.Winkel_Abstand(Punkt(Basis, S, W), W + 90, Abstand)
            C.Pos = P
            C.Angle = W
            C.Zeile = Zeile
            C.Spalte = I - Von
            C.Cursor = New _Linie.Segment2(P, _Punkt.Winkel_Abstand(P, W + 90, C.Size))
            C.Contours = New List(Of Contour2)
            If G IsNot Nothing Then
                C.Width = G.Width
                Dim RM As New Rotation2D(W)
                For Each K As Contour2 In Umrisse(G)
                    Dim K2 As Contour2 = K.Copy(False, False)
                    K2.X_Scale(T.Char_Width / 100)
                    K2.T_Scale(C.Size / 1000, New _Punkt.Point4D)
                    RM.RotateInPlace(K2)
                    K2.Shift_Me(P)
                    C.Contours.Add(K2)
                Next
                S += Vorschub(T, C, G) + Lücke
            End If
        Next
    End Sub

    ''' <summary>
    ''' Outlines of a glyph in font units: TrueType contours, or the arc contours of a single-stroke font.
    ''' </summary>
    Private Function Umrisse(G As _Char) As List(Of Contour2)
        If G.Bögen.Count = 0 Then Return G.Contours
        Umrisse = New List(Of Contour2)
        For Each B As _Bogenkontur In G.Bögen
            Umrisse.Add(B.To_Kontur(SelectionKind.Engraving))
        Next
    End Function

    ''' <summary>
    ''' Point at distance S along the contour; before its start and past its end the first or last
    ''' segment is extended.
    ''' </summary>
    Private Function Punkt(K As Contour2, S As Double, W As Double) As _Punkt.Point4D
        If K.Count < 2 Then Return _Punkt.Winkel_Abstand(K.First, W, S)
        If S < 0 Then Return _Punkt.Winkel_Abstand(K.First, W, S)
        Dim L As Double = K.Länge()
        If S > L Then Return _Punkt.Winkel_Abstand(K.Last, W, S - L)
        Return K.Interpolationspunkt(S).Point
    End Function
    Private Function Richtung(K As Contour2, S As Double) As Double
        If K.Count < 2 Then Return 0
        Dim I As Integer = Math.Min(Math.Max(K.Interpolationspunkt(Math.Max(S, 0)).Index, 0), K.Count - 2)
        Return Winkel(K.Points(I), K.Points(I + 1))
    End Function
End Class
End Namespace
