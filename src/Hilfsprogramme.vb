' Moves keyboard focus between a form's input controls by their on-screen position instead of
' their tab order, and adds color-blending extensions. Tab_Key_Handling sends Tab and Shift+Tab to
' Focus_Next. Focus_Next filters candidates through Tab_Valid and keeps the nearest one with
' SetIfSmaller. It searches the current row first, then the next row, and finally wraps around the
' whole parent.
Imports Calleza
Namespace Calleza
Module Controls
    ''' <summary>
    ''' Keeps the smallest value seen so far; the test is strict, so on a tie the candidate found
    ''' first stays chosen.
    ''' </summary>
    Public Sub SetIfSmaller(ByRef O As Control, ByRef Merker As Double, Wert As Double, Ziel As Object)
        If Not (Wert < Merker) Then Exit Sub
        O = Ziel : Merker = Wert
    End Sub
    Public Function Mouse_Inside(C As Control) As Boolean
        Return C.ClientRectangle.Contains(C.PointToClient(Cursor.Position))
    End Function
    ''' <summary>
    ''' Climbs to the topmost parent first, then collects every descendant depth-first; the top
    ''' control itself is not in the list.
    ''' </summary>
    Public Function List_Form_Controls(C As Control) As List(Of Control)
        If C.Parent IsNot Nothing Then Return List_Form_Controls(C.Parent)
        Dim L As New List(Of Control)
        Add_Controls(C, L)
        List_Form_Controls = L
    End Function
    Public Sub Add_Controls(C As Control, L As List(Of Control))
        For Each C2 As Control In C.Controls
            L.Add(C2)
            Add_Controls(C2, L)
        Next
    End Sub
    Public Function Tab_Valid(C As Control) As Boolean
        ' Controls with TabIndex below 100 never take part; types are compared exactly, so
        ' subclasses of the listed types are rejected.
        If C.Visible = False OrElse C.Enabled = False OrElse C.TabIndex < 100 Then Return False
        Select Case C.GetType
            Case GetType(EditField) : Return DirectCast(C, EditField).Multiline = False
            Case GetType(EntryList), GetType(DropDown), GetType(SteppedNumberBox), GetType(ImageCheckBox) : Return True
        End Select
        Return False
    End Function
    Public Sub Focus_Next(C As Control, Optional DIR As Boolean = False)
        Try
            If Not Tab_Valid(C) OrElse C.Parent Is Nothing Then C.Select() : Exit Sub
            ' An EntryList with a DD steers the search from DD's position, and a DropDown being
            ' left is closed first.
            If (C.GetType = GetType(EntryList)) AndAlso (DirectCast(C, EntryList).DD IsNot Nothing) Then
                C = DirectCast(C, EntryList).DD
            End If
            If C.GetType = GetType(DropDown) Then DirectCast(C, DropDown).Drop_Up()
            Dim D As Double = SelectDouble(DIR, 1, -1), V As Point = C.Location, N As Control
            Do
                Dim S As Double = Double.MaxValue : N = Nothing
                For Each C2 As Control In C.Parent.Controls
                    If Tab_Valid(C2) Then
                        ' Same row means the top edges are within 5 pixels; multiplying by D keeps
                        ' only controls ahead in the travel direction.
                        If Math.Abs(C2.Location.Y - V.Y) < 5 Then
                            If (C2.Location.X - V.X) * D > 0 Then SetIfSmaller(N, S, (C2.Location.X - V.X) * D, C2)
                        End If
                    End If
                Next
                If N IsNot Nothing Then Exit Do
                S = Double.MaxValue : N = Nothing
                For Each C2 As Control In C.Parent.Controls
                    If Tab_Valid(C2) Then
                        If (C2.Location.Y - V.Y) * D > 0 Then SetIfSmaller(N, S, (C2.Location.Y - V.Y) * D, C2)
                    End If
                Next
                If N Is Nothing Then Exit Do
                ' Restarts the row search from a virtual point at the start of the found row (X 0
                ' or 10000, by direction), so the row's first control in travel order wins.
                V = New Point(If(DIR, 0, 10000), N.Location.Y)
            Loop
            If N Is Nothing Then
                Dim S As Double = Double.MaxValue : N = Nothing
                For Each C2 As Control In C.Parent.Controls
                    ' Wraps around: the key Y*10000+X orders controls row by row, e.g. X 30, Y 20
                    ' gives 200030; depending on D, the smallest or the largest key wins.
                    If Tab_Valid(C2) Then SetIfSmaller(N, S, (C2.Location.Y * (10000) + C2.Location.X) * D, C2)
                Next
            End If

            If N IsNot Nothing Then
                N.Focus()
                If N.GetType = GetType(DropDown) Then DirectCast(N, DropDown).Drop_Down()
                If N.GetType = GetType(ImageCheckBox) Then DirectCast(N, ImageCheckBox).Tabkeyselected = True : N.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Function Tab_Key_Handling(C As Control, K As Keys) As Boolean
        ' Keys.ToString gives "Tab" only for a bare Tab and "Tab, Shift" with Shift; any other
        ' combination returns False as unhandled.
        If K.ToString = "Tab" Then
            Focus_Next(C, True) : Return True
        ElseIf K.ToString = "Tab, Shift" Then
            Focus_Next(C, False) : Return True
        End If
        Return False
    End Function
End Module
Module Color_Extensions
    <Runtime.CompilerServices.Extension> Public Function Color_Lighten(C As Color, F As Double) As Color
        ' F=1 keeps the color and F=0 gives white; R 55 at F 0.5 becomes 155.
        Return Color.FromArgb(255 - (255 - C.R) * F, 255 - (255 - C.G) * F, 255 - (255 - C.B) * F)
    End Function
    <Runtime.CompilerServices.Extension> Public Function Color_Desaturate(C As Color, F As Double) As Color
        ' CInt widens the first Byte so that the sum of three channels is an Integer and does not
        ' overflow a Byte.
        Dim I As Integer = (CInt(C.R) + C.G + C.B) / 3
        Return Color.FromArgb(C.R + (I - C.R) * F, C.G + (I - C.G) * F, C.B + (I - C.B) * F)
    End Function
    <Runtime.CompilerServices.Extension> Public Function Color_Darken(C As Color, F As Double) As Color
        Return Color.FromArgb(C.R * F, C.G * F, C.B * F)
    End Function
    <Runtime.CompilerServices.Extension> Public Function Color_Transparancy(C As Color, A As Double) As Color
        Return Color.FromArgb(A, C.R, C.G, C.B)
    End Function
End Module
End Namespace
