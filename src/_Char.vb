' Holds one text character as glyph data: its font, stroke contours, single-line arc contours
' (Bögen), carving contours and layout metrics. A single Serialize routine both reads and writes
' all of this through a BinaryFile, depending on whether the file is reading. Copy builds a new
' character from copied contour lists, scaled horizontally. Order_Optimize reorders the arc
' contours to shorten the empty moves between them. Those moves run from the fixed point P_Start
' to a point P_End that is derived from Width. Branch is a recursive branch-and-bound search over
' the same ordering problem and shares P_Start and P_End with Order_Optimize.
Namespace Calleza
Public Class _Char
    Public Character As String = "", Font As New _Font, Contours As New List(Of Contour2)
    Public Bögen As New List(Of _Bogenkontur), Carved As Boolean = False, Carves As New List(Of Contour2)
    Public Carve_Paint As New List(Of List(Of Contour2))
    Public Scale, Shift, Width As Double, Size As Double = 1, Kerning As Double = Double.MinValue, Pos As New Point4D, Angle As Double
    Public Zeile As Integer = 0, Spalte As Integer = 0, Cursor As Segment2
    Public Used As Boolean = False  'Dummy-Variable für TEK-Übersetzung im CODE
    Public Replaces As String = ""
    Public Sub New() : End Sub
    Public Sub New(C As String, F As _Font, Optional ByVal Size As Double = 1)
        Me.Character = C
        Me.Font = F
        Me.Size = Size
    End Sub
    ''' <summary>
    ''' Fills the character by running Serialize on B, so B is expected to be in reading mode.
    ''' </summary>
    Public Sub New(B As BinaryFile, Optional ByVal CP As Boolean = False)
        Serialize(B, CP)
    End Sub
    ''' <summary>
    ''' Reads or writes the fields in a fixed order that forms the file layout. The caller must pass
    ''' the same CP when reading as was used when writing, because Carve_Paint is stored only when
    ''' CP is true.
    ''' </summary>
    Public Sub Serialize(B As BinaryFile, Optional ByVal CP As Boolean = False)
        With B
            .IoString(Character)
            ' When reading, a new _Font is built from the stream; when writing, the existing Font
            ' writes itself.
            If .IsReading Then Font = New _Font(B) Else Font.Serialize(B)
            .IoContourItems(Contours) : .IoArcContours(Bögen, True) : .IoBool(Carved) : .IoContourItems(Carves)
            .IoDouble(Scale) : .IoDouble(Shift) : .IoDouble(Width) : .IoDouble(Size) : .IoDouble(Kerning)
            ' Files older than version 12041 hold no Replaces, so on reading it keeps its current
            ' value.
            If .Version >= 12041 Then .IoString(Replaces)
            If CP Then .IoContourItemGroups(Carve_Paint)
        End With
    End Sub
    Public Function Endbreite(Extra As Double) As Double
        ' Final width is Width scaled by Size plus Extra, clamped at zero; e.g. Width 0.6, Size 2,
        ' Extra -1.5 gives -0.3, returned as 0.
        Endbreite = Max(Width * Size + Extra, 0)
    End Function
    ''' <summary>
    ''' Passing Double.MinValue for Size keeps this character's own size. Char_Width is a
    ''' percentage, so 80 scales every contour X by 0.8. Bögen is copied unscaled, and Zeile,
    ''' Spalte, Cursor, Angle and Used keep their defaults in the copy.
    ''' </summary>
    Public Function Copy(Optional ByVal Size As Double = Double.MinValue, Optional ByVal Char_Width As Double = 100) As _Char
        If Size = Double.MinValue Then Size = Me.Size
        Copy = New _Char
        With Copy
            .Character = Character
            .Font = Font
            .Contours = Copy_Konturliste(Contours) : For i As Integer = 0 To .Contours.Count - 1 : .Contours(i).X_Scale(Char_Width / 100) : Next
            .Bögen = Copy_Bogenkonturliste(Bögen)
            .Carved = Carved
            .Carves = Copy_Konturliste(Carves) : For i As Integer = 0 To .Carves.Count - 1 : .Carves(i).X_Scale(Char_Width / 100) : Next
            ' Copies the nested Carve_Paint groups, then scales each contour in each group by the
            ' same X factor.
            .Carve_Paint = Copy_Konturliste(Carve_Paint) : For i As Integer = 0 To .Carve_Paint.Count - 1
                For j As Integer = 0 To .Carve_Paint(i).Count - 1
                    .Carve_Paint(i)(j).X_Scale(Char_Width / 100)
                Next
            Next
            .Scale = Scale
            .Shift = Shift
            .Width = Width
            .Size = Size
            .Kerning = Kerning
            .Pos = Pos
            .Replaces = Replaces
        End With
    End Function
    Public Function IS_Einlinienschrift() As Boolean
        ' A character counts as single-line when it has at least one arc contour.
        IS_Einlinienschrift = Bögen.Count > 0
    End Function
    Public Function Is_Braille() As Boolean
        Is_Braille = Font.FamilyName.Enthält("Braille")
    End Function
    ''' <summary>
    ''' Fixed start point left of the origin; P_End is set in Order_Optimize and read by Branch.
    ''' </summary>
    Private P_Start As Point4D = New Point4D(-100, 0)
    Private P_End As New Point4D
    Public Sub Order_Optimize()
        'Theory: https://algorithms.tutorialhorizon.com/travelling-salesman-problem/
        'Best Practice: https://msdn.microsoft.com/en-us/magazine/hh781029.aspx
        Dim L0, L, Ls, Best_D, Alt, Opt, min As Double, CNT As Integer
        Dim L_Weg1, L_Weg2, L_Rest2 As List(Of _Bogenkontur)
        ' Flips each arc so that its end nearer P_Start comes first; this also happens when there
        ' is only one arc.
        For i As Integer = 0 To Bögen.Count - 1
            If Distance2D(P_Start, Bögen(i).First) > Distance2D(P_Start, Bögen(i).Last) Then Bögen(i) = Bögen(i).Umdrehen
        Next
        If Bögen.Count >= 2 Then
            ' Places the end point on the X axis at Width times 1000; e.g. Width 0.5 gives X 500.
            P_End = New Point4D(Width * 1000, 0)
            ' DB_CNT shifts each call's debug drawings 2000 units to the right. The rows at Y
            ' 4000, 2000 and 0 show the greedy result, the randomized result and the final result.
            DB_CNT += 1
            AddDebug(P_End + New Point4D(DB_CNT * 2000, 4000))
            AddDebug(P_Start + New Point4D(DB_CNT * 2000, 4000))
            ' Ls is the length of the current order, counting only the connecting moves from
            ' P_Start, between arcs and to P_End.
            Ls = Distance2D(P_Start, Bögen(0).First)
            For i As Integer = 0 To Bögen.Count - 2
                Ls += Distance2D(Bögen(i).Last, Bögen(i + 1).First)
            Next
            Ls += Distance2D(Bögen.Last.Last, P_End)
            L_Weg1 = Bögen
            L0 = Ls
            ' Tries every arc as the first arc and chains nearest neighbours from it, keeping the
            ' order with the smallest total. Bögen itself is left unchanged because L_Rest2 is a
            ' copy.
            For i As Integer = 0 To Bögen.Count - 1
                L_Weg2 = New List(Of _Bogenkontur)
                L_Rest2 = New List(Of _Bogenkontur)
                For Each B As _Bogenkontur In Bögen : L_Rest2.Add(B) : Next
                Dim Bk As _Bogenkontur = L_Rest2(i)
                L_Rest2.Remove(Bk)
                L_Weg2.Add(Bk)
                L = Distance2D(P_Start, Bk.First)
                Do
                    Dim Bn As _Bogenkontur = Nearest(L_Rest2, Bk)
                    If Bn Is Nothing Then Exit Do
                    L += Distance2D(Bk.Last, Bn.First)
                    L_Weg2.Add(Bn) : L_Rest2.Remove(Bn) : Bk = Bn
                Loop
                L += Distance2D(L_Weg2.Last.Last, P_End)
                If L < L0 Then
                    L0 = L
                    L_Weg1 = L_Weg2
                End If
            Next
            ' Alt is the best greedy length as a percentage of the original, rounded to one
            ' decimal; e.g. L0 80 and Ls 120 give 66.7.
            Alt = Runden(L0 / Ls * 100, 1)
            For Each B As _Bogenkontur In L_Weg1 : AddDebug(B.First + New Point4D(DB_CNT * 2000, 4000)) : Next
            For i As Integer = 0 To L_Weg1.Count - 2 : AddDebug(New Segment2(L_Weg1(i).Last + New Point4D(DB_CNT * 2000, 4000), L_Weg1(i + 1).First + New Point4D(DB_CNT * 2000, 4000))) : Next

            ' Runs 501 rounds, since test stops only after passing 500. Each round passes four
            ' random weights between 0 and 3 to Nearest and repeats the greedy pass from every
            ' start arc.
            Dim test As Integer = 0
            Do
                Dim f1 As Double = Rnd() * 3, f2 As Double = Rnd() * 3, f3 As Double = Rnd() * 3, f4 As Double = Rnd() * 3
                For i As Integer = 0 To Bögen.Count - 1
                    Best_D = 0
                    L_Weg2 = New List(Of _Bogenkontur)
                    L_Rest2 = New List(Of _Bogenkontur)
                    For Each B As _Bogenkontur In Bögen : L_Rest2.Add(B) : Next
                    Dim Bk As _Bogenkontur = L_Rest2(i)
                    L_Rest2.Remove(Bk)
                    L_Weg2.Add(Bk)
                    Best_D += Distance2D(P_Start, Bk.First)
                    Do
                        Dim Bn As _Bogenkontur = Nearest(L_Rest2, Bk, f1, f2, f3, f4)
                        If Bn Is Nothing Then Exit Do
                        Best_D += Distance2D(Bk.Last, Bn.First)
                        L_Weg2.Add(Bn) : L_Rest2.Remove(Bn) : Bk = Bn
                    Loop
                    Best_D += Distance2D(L_Weg2.Last.Last, P_End)
                    ' The comparison is strict, so an equal length keeps the order found earlier.
                    If Best_D < L0 Then
                        L0 = Best_D
                        L_Weg1 = L_Weg2
                    End If
                Next
                test += 1
            Loop Until test > 500

            ' L0 only ever decreases, so Opt is never above Alt; the lines are drawn red when the
            ' random rounds improved the result.
            Opt = Runden(L0 / Ls * 100, 1)
            For Each B As _Bogenkontur In L_Weg1 : AddDebug(B.First + New Point4D(DB_CNT * 2000, 2000)) : Next
            For i As Integer = 0 To L_Weg1.Count - 2 : AddDebug(New Segment2(L_Weg1(i).Last + New Point4D(DB_CNT * 2000, 2000), L_Weg1(i + 1).First + New Point4D(DB_CNT * 2000, 2000)), SelectColor(Opt < Alt, Color.Red, Color.Blue), 5) : Next

            CNT = 0
            min = Runden(L0 / Ls * 100, 1)
            Debugging.Write(Character, Runden(L0, 1), Alt, Opt, min, CNT)

            For Each B As _Bogenkontur In L_Weg1 : AddDebug(B.First + New Point4D(DB_CNT * 2000, 0)) : Next
            For i As Integer = 0 To L_Weg1.Count - 2 : AddDebug(New Segment2(L_Weg1(i).Last + New Point4D(DB_CNT * 2000, 0), L_Weg1(i + 1).First + New Point4D(DB_CNT * 2000, 0)), SelectColor(min < Opt, Color.Red, Color.Blue), 5) : Next
            ' Lets the UI process pending messages, such as repainting the debug drawing, before
            ' the arcs are replaced.
            Application.DoEvents()
            ' If no order beat the original, L_Weg1 still refers to the original list.
            Bögen = L_Weg1
        End If
    End Sub
    ''' <summary>
    ''' Extends the partial order Weg with each arc from Rest in turn, trying the cheapest extension
    ''' first. Länge is the connecting length of Weg so far. Best_D and Best_L are updated by
    ''' reference whenever a complete order is shorter.
    ''' </summary>
    Private Sub Branch(Weg As List(Of _Bogenkontur), Rest As List(Of _Bogenkontur), ByRef Best_D As Double, ByRef Best_L As List(Of _Bogenkontur), ByRef CNT As Integer, Länge As Double)
        'Theory: https://algorithms.tutorialhorizon.com/travelling-salesman-problem/
        'Best Practice: https://msdn.microsoft.com/en-us/magazine/hh781029.aspx
        Dim Weg_IDX As Integer = Weg.Count + 1, Rest_IDX As Integer = Rest.Count - 1, Rikwa As Double = Weg_IDX / (Weg_IDX + Rest_IDX)
        CNT += 1
        Dim Ws As New List(Of List(Of _Bogenkontur)), Rs As New List(Of List(Of _Bogenkontur)), Ds As New List(Of Double)
        Dim first As Boolean = Weg.Count = 0
        For i As Integer = 0 To Rest.Count - 1
            Dim Weg_2 As New List(Of _Bogenkontur)(Weg), Rest_2 As New List(Of _Bogenkontur)(Rest)
            Weg_2.Add(Rest_2(i)) : Rest_2.RemoveAt(i)
            Dim Dist As Double = Länge
            ' A Länge of zero is taken to mean the path is empty, so the first move starts from
            ' P_Start.
            If Dist = 0 Then
                Dist = Distance2D(P_Start, Weg_2(0).First)
            Else
                Dist += Distance2D(Weg_2(Weg_IDX - 2).Last, Weg_2(Weg_IDX - 1).First)
            End If
            Ws.Add(Weg_2) : Rs.Add(Rest_2) : Ds.Add(Dist)
        Next
        Do While Ds.Count > 0
            Dim idx0 As Integer = Min_IDX(Ds)
            Dim w0 As List(Of _Bogenkontur) = Ws(idx0), r0 As List(Of _Bogenkontur) = Rs(idx0)
            Ws.RemoveAt(idx0) : Rs.RemoveAt(idx0)
            ' At the top level, CNT restarts for each first arc, so the pruning tolerance resets
            ' per branch.
            If first Then CNT = 0
            Dim d0 As Double = Ds(idx0)
            Ds.RemoveAt(idx0)
            ' The tolerance starts at 0.3 and shrinks as more calls are made; at CNT 50000 it is
            ' 0.15.
            Dim Strafe As Double = 0.3 - 0.3 * (CNT / 100000)
            Dim Skip As Boolean = False
            ' After more than four arcs, a branch is pruned when its length exceeds Best_D scaled
            ' by progress. For example, Best_D 1000, Rikwa 0.5 and Strafe 0.3 give a limit of 575.
            If Weg_IDX > 4 AndAlso d0 > Best_D * Rikwa * (1 + Strafe - 0.3 * Rikwa) Then Skip = True
            If Not Skip AndAlso Rest_IDX > 0 Then Branch(w0, r0, Best_D, Best_L, CNT, d0)
            ' A complete order adds the final move to P_End before it is compared with Best_D.
            If Rest_IDX = 0 Then
                If d0 + Distance2D(w0.Last.Last, P_End) < Best_D Then
                    Best_D = d0 + Distance2D(w0.Last.Last, P_End) : Best_L = w0
                End If
            End If
        Loop
    End Sub
End Class

End Namespace
