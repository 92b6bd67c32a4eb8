' Helpers for lists: conditional adds, duplicate-free adds, element copies, random picks and
' nearest or shortest searches. The Integer and Double AddUnique overloads and Unique_Double_List
' keep values in ascending order and find their place by binary search, while the other AddUnique
' overloads rely on List.Contains. Most Copy overloads build a new list holding the same elements,
' whereas the Contour2 overload copies each contour through its own Copy. Shuffle and īiī draw
' indexes from Visual Basic's Rnd.
Namespace Calleza
Module Lists

    Public Sub AddIfDefined(L As List(Of Point_XY.Point2D), B As Point_XY.Point2D)
        ' Only points that Point_XY.IsDefined accepts are added.
        If Point_XY.IsDefined(B) Then L.Add(B)
    End Sub
    Public Sub AddIfNotNull(L As List(Of PathSegment), B As PathSegment)
        If B IsNot Nothing Then L.Add(B)
    End Sub


    Public Sub AddIf(ByRef L As List(Of Object), B As Boolean, I As Object)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of Integer), B As Boolean, I As Integer)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of Double), B As Boolean, I As Double)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of _Linie.Segment2), B As Boolean, I As _Linie.Segment2)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of ToolProperty), B As Boolean, I As ToolProperty)
        If B Then L.Add(I)
    End Sub
    ''' <summary>
    ''' Uniqueness here is decided by List.Contains, so by Segment2's own equality.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Sub AddUnique(ByRef L As List(Of _Linie.Segment2), I As _Linie.Segment2)
        If L.Contains(I) = False Then L.Add(I)
    End Sub

    Public Sub AddUniqueSegments(ByRef L As List(Of _Linie.Segment2), K As Contour2, Close As Boolean)
        ' The bound is fixed before the loop, so each line of K is compared only with entries L
        ' had on entry. Two equal lines within K itself are therefore both added.
        Dim IDX_Stop As Integer = L.Count - 1
        For Each Line As _Linie.Segment2 In K.Lines(Close)
            Dim Is_New As Boolean = True
            For IDX As Integer = 0 To IDX_Stop
                Dim CL As _Linie.Segment2 = L(IDX)
                ' Coordinates must be exactly equal, in the same or the opposite direction:
                ' (0,0)-(1,0) matches (1,0)-(0,0).
                If (Line.Start.X = CL.Start.X AndAlso Line.Start.Y = CL.Start.Y AndAlso Line.End.X = CL.End.X AndAlso Line.End.Y = CL.End.Y) OrElse
                   (Line.Start.X = CL.End.X AndAlso Line.Start.Y = CL.End.Y AndAlso Line.End.X = CL.Start.X AndAlso Line.End.Y = CL.Start.Y) Then
                    Is_New = False
                    Exit For
                End If
            Next
            If Is_New Then L.Add(Line)
        Next
    End Sub

    Public Function Copy(L As List(Of _Linie.Segment2)) As List(Of _Linie.Segment2)
        Copy = New List(Of _Linie.Segment2)
        For Each e As _Linie.Segment2 In L
            Copy.Add(e)
        Next
    End Function

    Public Sub AddIf(ByRef L As List(Of MachiningItem), B As Boolean, I As MachiningItem)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of Windows.Forms.Control), B As Boolean, I As Windows.Forms.Control)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of ImageButton), B As Boolean, I As ImageButton)
        If B Then L.Add(I)
    End Sub
    Public Sub AddIf(ByRef L As List(Of Contour2), B As Boolean, I As Contour2)
        If B Then L.Add(I)
    End Sub
    ''' <summary>
    ''' L must already be sorted ascending. For L = {1,3,5} and V = 4 the search narrows to index 2
    ''' without a match, so 4 is appended and the list is re-sorted to {1,3,4,5}.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Sub AddUnique(ByRef L As List(Of Integer), V As Integer)
        If L.Count = 0 Then
            L.Add(V)
            Exit Sub
        End If
        Dim BR As Integer = L.Count - 1
        Dim BL As Integer = 0
        Do While True
            Dim C As Integer = CInt(BL + (BR - BL) / 2)
            Dim VC As Integer = L.Item(C)

            If VC = V Then
                Exit Sub
            ElseIf BL >= BR Then
                ' The search ended without a match: V goes in front if it is below the first
                ' value, otherwise at the end, and a sort follows only when that breaks the order.
                If V < L.Item(0) Then
                    L.Insert(0, V)
                Else
                    L.Add(V)
                    If V < L.Item(L.Count - 2) Then L.Sort()
                End If
                Exit Sub
            ElseIf VC > V Then
                BR = C - 1
            Else
                BL = C + 1
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Duplicates are judged by List.Contains, so by Point4D's equality.
    ''' </summary>
    <Runtime.CompilerServices.Extension> Public Sub AddUnique(ByRef L As List(Of _Punkt.Point4D), V As _Punkt.Point4D)
        If Not L.Contains(V) Then L.Add(V)
    End Sub

    ''' <summary>
    ''' V is added through the sorted Integer AddUnique, so L must be ascending here too.
    ''' </summary>
    Public Sub AITU(ByRef L As List(Of Integer), B As Boolean, V As Integer)
        If B Then AddUnique(L, V)
    End Sub


    Public Function Simplify(L As List(Of Contour2), ByVal Max_Abweichung As Double, Optional Kreise As Boolean = True) As List(Of Contour2)
        Simplify = New List(Of Contour2)
        For Each K As Contour2 In L
            ' The result holds each contour's Simplify result in the input order.
            Simplify.Add(K.Simplify(Max_Abweichung, Kreise))
        Next
    End Function


    ''' <summary>
    ''' Each contour of L is turned in place through its Umdrehen_Me.
    ''' </summary>
    Sub Umdrehen_Me(L As List(Of Contour2))
        For Each K As Contour2 In L
            K.Umdrehen_Me()
        Next
    End Sub

    Public Function Copy(L As List(Of Integer)) As List(Of Integer)
        Copy = New List(Of Integer)
        For Each e As Integer In L
            Copy.Add(e)
        Next
    End Function

    Public Function Copy(L As List(Of NcCommand)) As List(Of NcCommand)
        Copy = New List(Of NcCommand)
        For Each e As NcCommand In L
            Copy.Add(e)
        Next
    End Function

    Public Sub Print(ByRef L As List(Of Double), Optional S As String = "", Optional F As String = "0.000")
        Dim S2 As String = ""
        For Each i As Double In L
            ' Every value is formatted with F and followed by a tab, so S2 ends in a tab.
            S2 += Microsoft.VisualBasic.Strings.Format(i, F) + vbTab
        Next
        Call Debugging.Write(Strings.Alt(S, "DBL_LST"), "C=", L.Count, S2, "", "", "", "", "", "", "", "")
    End Sub


    Public Function Copy(L As List(Of Contour2)) As List(Of Contour2)
        Copy = New List(Of Contour2)
        For Each e As Contour2 In L
            ' Each contour is duplicated with Copy(False, False) rather than shared with L.
            Copy.Add(e.Copy(False, False))
        Next
    End Function

    Public Sub Unuse_All(L As List(Of Contour2))
        For Each K As Contour2 In L
            K.Used = False
        Next
    End Sub

    <Runtime.CompilerServices.Extension> Public Function Shortest(L As List(Of Contour2), Optional Ignore_Tag As Integer = Integer.MinValue) As Contour2
        ' SL holds the running shortest length that Konturen.SIL compares against. Contours whose
        ' Tag_I equals Ignore_Tag are skipped, and the default Integer.MinValue lets every contour
        ' take part.
        Dim SL = Double.MaxValue, SK As Contour2 = Nothing
        For Each K As Contour2 In L
            If K.Tag_I <> Ignore_Tag Then Call Konturen.SIL(SK, K.Länge, SL, K)
        Next
        Return SK
    End Function


    <Runtime.CompilerServices.Extension> Public Function īiī(L As List(Of String)) As String
        ' A null or empty list gives an empty string.
        If L Is Nothing OrElse L.Count = 0 Then
            īiī = ""
        Else
            ' The index is (Count - 1) * Rnd() rounded by CInt, so it stays within 0 to Count - 1.
            Return L(CInt((L.Count - 1) * Rnd()))
        End If
    End Function

    <Runtime.CompilerServices.Extension> Public Sub AddUnique(ByRef L As List(Of Double), V As Double)
        ' L must be ascending. Values above the last or below the first skip the search.
        If L.Count = 0 OrElse V > L.Last Then
            L.Add(V)
        ElseIf V < L.First Then
            L.Insert(0, V)
        Else
            ' For L = {1,3,5} and V = 4: index 1 holds 3, so BL becomes 2. Index 2 holds 5, so BR
            ' becomes 1. BL > BR, so 4 is inserted at 2. Equality is exact, so 1.0 and 1.0000001
            ' are both kept.
            Dim BR As Integer = L.Count - 1
            Dim BL As Integer = 0
            Do While True
                Dim C As Integer = CInt(BL + (BR - BL) / 2)
                Dim VC As Double = L.Item(C)
                If VC = V Then
                    Exit Sub
                ElseIf BL > BR Then
                    L.Insert(BL, V)
                    Exit Sub
                ElseIf VC > V Then
                    BR = C - 1
                Else
                    BL = C + 1
                End If
            Loop
        End If
    End Sub

    Public Sub Remove_Ab(ByRef L As List(Of MachiningItem), I As Integer)
        L.RemoveRange(I, L.Count - I)
    End Sub

    Public Function Shuffle(ByRef L As List(Of String)) As List(Of String)
        Dim TMP As New List(Of String)
        ' L is emptied as its items are moved, so the caller's list ends up empty and the shuffled
        ' order exists only in the returned list.
        If L Is Nothing OrElse L.Count = 0 Then Return TMP
        Do While L.Count > 0
            Dim IDX As Integer
            IDX = CInt(Rnd() * (L.Count - 1))
            TMP.Add(L(IDX))
            L.RemoveAt(IDX)
        Loop
        Return TMP
    End Function

    Public Function Nearest(L As List(Of _Bogenkontur), A As _Bogenkontur) As _Bogenkontur
        'A ist ein Bogen, der Letzte Punkt muss mindestens mit dem ersten Punkt eines Bogens aus L übereinstimmen
        If L.Count = 0 Then
            Return Nothing
        Else
            ' SL is the running minimum of squared distances from A's last point to each arc's
            ' first point. SK starts at 0.
            Dim SL = Double.MaxValue, SK As Integer
            For I As Integer = 0 To L.Count - 1
                Call SetLowestWithIndex(SK, SquaredDistance2D(A.Last, L(I).First), SL, I)
            Next
            Return L(SK)
        End If
    End Function

    Public Function Nearest(L As List(Of _Bogenkontur), A As _Bogenkontur, BXM As Double, BXP As Double, BYM As Double, BYP As Double) As _Bogenkontur
        'A ist ein Bogen, der Letzte Punkt muss mindestens mit dem ersten Punkt eines Bogens aus L übereinstimmen
        If L.Count = 0 Then
            Return Nothing
        Else
            Dim SL = Double.MaxValue, SK As Integer
            For I As Integer = 0 To L.Count - 1
                ' This is the same search, but each distance is weighted by BXM, BXP, BYM and BYP
                ' through WeightedSquaredDistance2D.
                Call SetLowestWithIndex(SK, WeightedSquaredDistance2D(A.Last, L(I).First, BXM, BXP, BYM, BYP), SL, I)
            Next
            Return L(SK)
        End If
    End Function

    Public Function Min_IDX(L As List(Of Double)) As Integer
        ' An empty list leaves CI at its default, so the result is 0.
        Dim LEN = Double.MaxValue, CI As Integer
        For I As Integer = 0 To L.Count - 1
            Call SetLowestWithIndex(CI, L(I), LEN, I)
        Next

        Min_IDX = CI
    End Function

    ''' <summary>
    ''' The index of the entry closest to V, as Min_IDX picks it among the distances.
    ''' </summary>
    Public Function Doublelist_Nearest_Index(L As List(Of Double), V As Double) As Integer
        ' For L = {1, 4, 9} and V = 5 the distances are {4, 1, 4}, so the result is index 1.
        Return Min_IDX(L.Select(Function(x) Math.Abs(x - V)).ToList)
    End Function


    ''' <summary>
    ''' A sorted, duplicate-free set of doubles held in an array, where C counts the used slots and
    ''' _V remembers the last value passed to Add.
    ''' </summary>
    Public Class Unique_Double_List
        Private A(10) As Double
        Private C As Integer
        Private _V As Double = Double.NaN

        Sub Add(V As Double)
            ' _V starts as NaN, which is unequal to every value, so the first Add always proceeds.
            ' A value repeated right away is skipped without searching.
            If V <> _V Then
                _V = V
                If C = 0 OrElse V > A(C - 1) Then
                    A(C) = V
                    C += 1
                ElseIf V < A(0) Then
                    Array.Copy(A, 0, A, 1, C)
                    A(0) = V
                    C += 1
                Else
                    Dim BR As Integer = C - 1
                    Dim BL As Integer = 0
                    Do While True
                        Dim I As Integer = CInt(BL + (BR - BL) / 2)
                        Dim VI As Double = A(I)
                        If VI = V Then
                            ' A duplicate leaves C unchanged, so the growth check is not needed.
                            Exit Sub
                        ElseIf BL > BR Then
                            ' The entries from BL upward move up one slot to free index BL.
                            Array.Copy(A, BL, A, BL + 1, C - BL)
                            A(BL) = V
                            C += 1
                            Exit Do
                        ElseIf VI > V Then
                            BR = I - 1
                        Else
                            BL = I + 1
                        End If
                    Loop

                End If
                ' A(10) has an upper bound of 10, so once 10 values are stored the array grows to
                ' A(20). This keeps at least one free slot for the next Add and its shift.
                If C >= UBound(A) Then ReDim Preserve A(2 * C)
            End If
        End Sub
        Public Function ToList() As List(Of Double)
            If C = 0 Then
                Return New List(Of Double)
            Else
                ' Takes only the C used slots, so only stored values are returned.
                Return A.Take(C).ToList
            End If
        End Function

    End Class


    <Runtime.CompilerServices.Extension>
    Public Sub AddIf(ByRef L As List(Of String), ByVal B As Boolean, ByVal S As String)
        If B Then L.Add(S)
    End Sub
End Module
End Namespace
