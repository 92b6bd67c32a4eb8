Imports System.ComponentModel

Namespace Calleza
''' <summary>
''' Owner-drawn list of rows (c_Zeile) with columns (c_Spalten_Def). A click selects a row, a double
''' click on an editable column edits the cell; both report through Changed and the global change
''' event (a list opened by a DropDown leaves the global event to its DropDown).
''' </summary>
Public Class EntryList
    Inherits cB_USER

    <DisplayName("_05_Options")> Public Property Options As String = ""
    Public Property Has_Header As Boolean = False
    Public Property Leftalign As Boolean = False
    ''' <summary>Rows shown at once; -1 shows all that fit.</summary>
    Public Property Linecount As Integer = -1
    Public Property Paint_Grid As Boolean = False

    Public Zeilen As New List(Of c_Zeile)
    Public I_Zeile As Integer = -1
    Public I_Spalte As Integer = -1
    Private _Preview_Zeile As Integer = -1
    Public DD_Pos As _Punkt.Point4D
    Public DD_Tag_I As Integer = -1

    Public Event Changed(e As eInfo)

    Private WithEvents SB As New ScrollBarControl
    Private WithEvents EDT As New TextBox With {.Visible = False, .BorderStyle = BorderStyle.FixedSingle}
    ''' <summary>The DropDown that opened this list as its popup, else Nothing.</summary>
    Public DD As DropDown = Nothing

    Public Sub New()
        DoubleBuffered = True
        BackColor = Color.White
        SB.Visible = False
        Controls.Add(SB)
        Controls.Add(EDT)
    End Sub

    Public Property Preview_Zeile As Integer
        Get
            Return _Preview_Zeile
        End Get
        Set(value As Integer)
            If _Preview_Zeile = value Then Exit Property
            _Preview_Zeile = value
            Invalidate()
        End Set
    End Property

#Region "Zeilen"

    Public Sub Add_Zeile(S As String, Optional Einrückung As Integer = 0, Optional Tag_S As String = "", Optional Tag_O As Object = Nothing, Optional Tag_I As Integer = -1, Optional Farbe As Color = Nothing, Optional Font As String = "", Optional Selectable As Boolean = True)
        Add_Zeile(Standardspaltendef, {S}, Einrückung, Tag_S, Tag_O, Tag_I, Farbe, Font, Selectable, False)
    End Sub

    Public Sub Add_Zeile(Def As c_Spalten_Def, Zellen() As String, Optional Einrückung As Integer = 0, Optional Tag_S As String = "", Optional Tag_O As Object = Nothing, Optional Tag_I As Integer = 0, Optional Farbe As Color = Nothing, Optional Font As String = "", Optional Selectable As Boolean = True, Optional Bold As Boolean = False)
        Zeilen.Add(New c_Zeile(Def, Zellen, Einrückung, Tag_S, Tag_O, Tag_I, Farbe, Font, Selectable, Bold))
        Invalidate()
    End Sub

    Public Sub Clear()
        Zeilen.Clear()
        I_Zeile = -1 : I_Spalte = -1 : _Preview_Zeile = -1
        SB.Value = 0
        Invalidate()
    End Sub

    Public Function Count() As Integer
        Return Zeilen.Count
    End Function

    ''' <summary>Sorts the rows by column Spalte, numbers by value; Richtung 1 sorts descending. A header row stays first.</summary>
    Public Sub Sort(Spalte As Integer, Richtung As Integer)
        Dim Sel As c_Zeile = If(IntHelper.I_Range(I_Zeile, 0, Zeilen.Count - 1), Zeilen(I_Zeile), Nothing)
        Dim Start As Integer = If(Has_Header AndAlso Zeilen.Count > 0, 1, 0)
        Dim Rest = Zeilen.Skip(Start).ToList
        Rest.Sort(Function(A, B) Vergleich(A, B, Spalte) * If(Richtung = 1, -1, 1))
        Zeilen = Zeilen.Take(Start).Concat(Rest).ToList
        If Sel IsNot Nothing Then I_Zeile = Zeilen.IndexOf(Sel)
        Invalidate()
    End Sub

    Private Shared Function Vergleich(A As c_Zeile, B As c_Zeile, Spalte As Integer) As Integer
        Dim SA As String = If(Spalte < A.Zellen.Count, A.Zellen(Spalte).Data, "")
        Dim SB As String = If(Spalte < B.Zellen.Count, B.Zellen(Spalte).Data, "")
        Dim DA, DB As Double
        If Double.TryParse(SA, DA) AndAlso Double.TryParse(SB, DB) Then Return DA.CompareTo(DB)
        Return String.Compare(SA, SB, StringComparison.CurrentCultureIgnoreCase)
    End Function

    Public Function Enthält(S As String, Tag_O As Object, Tag_S As String, Tag_I As Integer) As Boolean
        Return Zeilen.Any(Function(Z) Z.Zellen.Count > 0 AndAlso Z.Zellen(0).Data = S AndAlso Equals(Z.Tag_O, Tag_O) AndAlso Z.Tag_S = Tag_S AndAlso Z.Tag_I = Tag_I)
    End Function

    Public Function Tag_S_Exists(S As String) As Boolean
        Return Zeilen.Any(Function(Z) Z.Tag_S = S)
    End Function

#End Region

#Region "Auswahl"

    Private Function Sel() As c_Zeile
        If IntHelper.I_Range(I_Zeile, 0, Zeilen.Count - 1) Then Return Zeilen(I_Zeile)
        Return Nothing
    End Function

    Public Function Selected_Text() As String
        Dim Z = Sel()
        If Z Is Nothing OrElse Z.Zellen.Count = 0 Then Return ""
        Return Z.Zellen(Math.Max(0, Math.Min(I_Spalte, Z.Zellen.Count - 1))).Data
    End Function

    Public Function Selected_Tag_S() As String
        Return If(Sel()?.Tag_S, "")
    End Function

    Public Function Selected_Tag_I() As Integer
        Dim Z = Sel()
        Return If(Z Is Nothing, -1, Z.Tag_I)
    End Function

    Public Function Get_Tag_S() As String
        Return Selected_Tag_S()
    End Function

    Public Sub Set_Zeile(I As Integer, Send As Boolean)
        I_Zeile = If(IntHelper.I_Range(I, 0, Zeilen.Count - 1), I, -1)
        If I_Spalte < 0 Then I_Spalte = 0
        Scroll_To_Selection()
        Invalidate()
        If Send AndAlso I_Zeile >= 0 Then Send_Change(UiEvent.M_L_Click, Selected_Text)
    End Sub

    Public Sub Set_Tag_S(V As String, Send As Boolean)
        Set_Zeile(Zeilen.FindIndex(Function(Z) Z.Tag_S = V), Send)
    End Sub

    Public Sub Set_Tag_O(V As Object, Send As Boolean)
        Set_Zeile(Zeilen.FindIndex(Function(Z) Equals(Z.Tag_O, V)), Send)
    End Sub

    Public Sub Set_Tag_I(V As Integer, Send As Boolean)
        Set_Zeile(Zeilen.FindIndex(Function(Z) Z.Tag_I = V), Send)
    End Sub

    ''' <summary>Selects the row whose first cell reads S.</summary>
    Public Sub Set_S(S As String, Send As Boolean)
        Set_Zeile(Zeilen.FindIndex(Function(Z) Z.Zellen.Count > 0 AndAlso Z.Zellen(0).Data = S), Send)
    End Sub

    Private Sub Send_Change(EVNT As UiEvent, TXT As String)
        Dim Z = Sel()
        Dim E As New eInfo(Me, I_Zeile, 0, TXT) With {.EVNT = EVNT, .Index = I_Zeile, .Spalte = I_Spalte}
        If Z IsNot Nothing Then
            E.Tag_S = Z.Tag_S : E.Tag_I = Z.Tag_I : E.Tag_O = Z.Tag_O
            If IntHelper.I_Range(I_Spalte, 0, Z.Spaltendef.Spalten.Count - 1) Then E.Spalte_Tag_S = Z.Spaltendef.Spalten(I_Spalte).Tag_S
        End If
        RaiseEvent Changed(E)
        If DD Is Nothing Then Global_Events.Send_Change(E)
    End Sub

#End Region

#Region "Maße und Zeichnen"

    Private Function H_Zeile() As Integer
        Return CInt(ControlFields.H_Def * Get_Props.Scale)
    End Function

    Private Function Sichtbare_Zeilen() As Integer
        Return Math.Max(1, (Height - 2) \ H_Zeile())
    End Function

    ''' <summary>Column widths of a row definition: set widths, free ones (-1) as wide as their widest cell.</summary>
    Private Function Breiten(Def As c_Spalten_Def) As Integer()
        Dim N As Integer = Math.Max(1, Def.Spalten.Count)
        Dim W(N - 1) As Integer
        For S As Integer = 0 To N - 1
            If S < Def.Spalten.Count AndAlso Def.Spalten(S).Soll_Breite > 0 Then W(S) = CInt(Def.Spalten(S).Soll_Breite * modul_paint.Scale) : Continue For
            For Each Z In Zeilen
                If Z.Spaltendef Is Def AndAlso S < Z.Zellen.Count Then W(S) = Math.Max(W(S), CInt(Str_W(Z.Zellen(S).Data, Z.Zellen(S).Font(Font))) + Z.Einrückung + 2 * ControlFields.Rand)
            Next
        Next
        Return W
    End Function

    Public Function Suggest_Width() As Integer
        Dim W As Integer = 0
        For Each D In Zeilen.Select(Function(Z) Z.Spaltendef).Distinct
            W = Math.Max(W, Breiten(D).Sum)
        Next
        Return Math.Max(W + SB.Width, CInt(NominalSize.Width * modul_paint.Scale))
    End Function

    Public Function Suggest_Height() As Integer
        Dim N As Integer = If(Linecount > 0, Linecount, Zeilen.Count)
        Return Math.Max(N, 1) * H_Zeile() + 2
    End Function

    Public Sub Adjust_Width(W As Integer)
        Width = W
    End Sub

    Public Sub Adjust_Height(H As Integer)
        Height = H
    End Sub

    ''' <summary>Sizes the list as the popup of C: at least W wide, at most 20 rows high.</summary>
    Public Sub Prepare_Dropdown(C As DropDown, W As Integer)
        DD = C
        Font = C.Font
        Width = Math.Max(W, Suggest_Width)
        Height = Math.Min(Zeilen.Count, 20) * H_Zeile() + 2
        Location = New Point(0, 0)
        Upd_SB()
    End Sub

    Private Sub Upd_SB()
        Dim Fix As Integer = If(Has_Header, 1, 0)
        SB.Max = Math.Max(0, Zeilen.Count - Fix - (Sichtbare_Zeilen() - Fix))
        SB.Visible = SB.Max > 0
        SB.Bounds = New Rectangle(Width - ControlFields.W_Box, 0, ControlFields.W_Box, Height)
    End Sub

    Public Sub Scroll_To_Selection()
        Upd_SB()
        If I_Zeile < 0 Then Exit Sub
        Dim Fix As Integer = If(Has_Header, 1, 0)
        Dim Sicht As Integer = Sichtbare_Zeilen() - Fix
        If I_Zeile - Fix < SB.Value Then SB.Value = Math.Max(0, I_Zeile - Fix)
        If I_Zeile - Fix >= SB.Value + Sicht Then SB.Value = I_Zeile - Fix - Sicht + 1
    End Sub

    ''' <summary>Row index at screen row R (0 = top), or -1.</summary>
    Private Function Zeile_bei(Y As Integer) As Integer
        Dim R As Integer = (Y - 1) \ H_Zeile()
        If Has_Header AndAlso R = 0 Then Return If(Zeilen.Count > 0, 0, -1)
        Dim I As Integer = R + SB.Value
        Return If(IntHelper.I_Range(I, 0, Zeilen.Count - 1), I, -1)
    End Function

    Private Function Spalte_bei(Z As c_Zeile, X As Integer) As Integer
        Dim W = Breiten(Z.Spaltendef)
        Dim L As Integer = 0
        For S As Integer = 0 To W.Length - 1
            L += W(S)
            If X < L Then Return S
        Next
        Return W.Length - 1
    End Function

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        Upd_SB()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G = e.Graphics
        G.Clear(BackColor)
        Dim HZ As Integer = H_Zeile()
        For R As Integer = 0 To Sichtbare_Zeilen()
            Dim I As Integer = If(Has_Header AndAlso R = 0, 0, R + SB.Value)
            If I >= Zeilen.Count Then Exit For
            Dim Z = Zeilen(I)
            Dim Y As Integer = 1 + R * HZ
            If I = I_Zeile Then G.FillRectangle(Brushes.LightSkyBlue, 0, Y, Width, HZ)
            If I = _Preview_Zeile Then G.FillRectangle(Brushes.LightYellow, 0, Y, Width, HZ)
            Dim W = Breiten(Z.Spaltendef)
            Dim X As Integer = 0
            For S As Integer = 0 To Math.Min(W.Length, Z.Zellen.Count) - 1
                Dim C = Z.Zellen(S)
                Dim Typ As LabelContentType = If(S < Z.Spaltendef.Spalten.Count, Z.Spaltendef.Spalten(S).ColumnType, LabelContentType.TXT)
                Dim Feld As New Rectangle(X + If(S = 0, Z.Einrückung, 0) + ControlFields.Rand, Y, W(S) - ControlFields.Rand, HZ)
                Select Case Typ
                    Case LabelContentType.PIC, LabelContentType.CHK
                        Dim N As Integer = 0
                        Integer.TryParse(C.Data, N)
                        If Typ = LabelContentType.CHK Then N = If(Gleich(C.Data, "True") OrElse N <> 0, 1, 0)
                        G.DrawImage(Z.Spaltendef.Spalten(S).Get_Pic(N), Feld.X, Y)
                    Case Else
                        Using B = C.Brush
                            G.DrawString(C.Data, C.Font(Font), B, Feld, If(Leftalign OrElse S = 0, StringFormat.GenericDefault, Rechtsbündig))
                        End Using
                End Select
                If Paint_Grid Then G.DrawLine(Pens.LightGray, X + W(S) - 1, Y, X + W(S) - 1, Y + HZ)
                X += W(S)
            Next
            If Paint_Grid Then G.DrawLine(Pens.LightGray, 0, Y + HZ - 1, Width, Y + HZ - 1)
        Next
        G.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
    End Sub

#End Region

#Region "Maus und Bearbeiten"

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        DD_Pos = New _Punkt.Point4D(e.X, e.Y, 0, 0)
        Dim I As Integer = Zeile_bei(e.Y)
        DD_Tag_I = If(I >= 0, Zeilen(I).Tag_I, -1)
        FWD(UiEvent.M_Dn)
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim I As Integer = Zeile_bei(e.Y)
        If I < 0 OrElse Not Zeilen(I).Selectable Then Exit Sub
        I_Spalte = Spalte_bei(Zeilen(I), e.X)
        I_Zeile = I
        Invalidate()
        Send_Change(If(e.Button = MouseButtons.Right, UiEvent.M_R_Click, UiEvent.M_L_Click), Selected_Text)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        Dim I As Integer = Zeile_bei(e.Y)
        If I < 0 OrElse Not Zeilen(I).Selectable Then Exit Sub
        Dim Z = Zeilen(I)
        Dim S As Integer = Spalte_bei(Z, e.X)
        If S >= Z.Spaltendef.Spalten.Count OrElse Not Z.Spaltendef.Spalten(S).Can_Edit Then Exit Sub
        I_Zeile = I : I_Spalte = S
        Dim W = Breiten(Z.Spaltendef)
        Dim R As Integer = If(Has_Header AndAlso I = 0, 0, I - SB.Value)
        EDT.Bounds = New Rectangle(W.Take(S).Sum, 1 + R * H_Zeile(), W(S), H_Zeile())
        EDT.Font = Z.Zellen(S).Font(Font)
        EDT.Text = Z.Zellen(S).Data
        EDT.Visible = True
        EDT.Focus()
        EDT.SelectAll()
    End Sub

    Private Sub _EDT_KD(o As Object, e As KeyEventArgs) Handles EDT.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            EDT.Visible = False
            Dim Z = Sel()
            If Z Is Nothing OrElse I_Spalte >= Z.Zellen.Count Then Exit Sub
            Z.Zellen(I_Spalte).Data = EDT.Text
            Invalidate()
            Send_Change(UiEvent.Edit, EDT.Text)
        ElseIf e.KeyCode = Keys.Escape Then
            EDT.Visible = False
        End If
    End Sub

    Private Sub _EDT_Leave(o As Object, e As EventArgs) Handles EDT.Leave
        EDT.Visible = False
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        SB.Value -= Math.Sign(e.Delta)
        Invalidate()
    End Sub

    Private Sub _SB_Changed(e As eInfo) Handles SB.Changed
        Invalidate()
    End Sub

#End Region

End Class
End Namespace
