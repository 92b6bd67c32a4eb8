Namespace Calleza
''' <summary>
''' The main window's tool list: one row per tool of TLS with its name and the tool properties whose
''' column is shown (Tool_Init.TP(P).Show). A click reports the tool through the global change
''' event; dragging a row carries its tool index (taken by DropDown tool lists).
''' </summary>
Public Class ToolListControl
    Inherits cB_USER

    ''' <summary>The visible tool property columns; Nothing makes Measure collect them again.</summary>
    Public Visible_Props As List(Of ToolProperty) = Nothing
    Public Highlight_Tool As String = ""
    Public Reassignment_Tool As String = ""
    Public Preview_PS As String = ""

    Private Erste_Zeile As Integer = 0
    Private Spalten_W As New List(Of Integer)
    Private Down_Pos As Point = Point.Empty
    Private Down_Index As Integer = -1

    Public Sub New()
        DoubleBuffered = True
        BackColor = Color.White
    End Sub

    Public Sub Init()
        AddHandler Global_Events.Tool_Change, AddressOf Measure
        AddHandler Global_Events.Unit_Change, AddressOf Measure
        AddHandler Global_Events.Translate, AddressOf Measure
        Measure()
    End Sub

    Private Function H_Zeile() As Integer
        Return ControlFields.H_Def
    End Function

    Private Function Zelle(T As ToolRecord, Spalte As Integer) As String
        If Spalte = 0 Then Return T.Name
        Dim P As ToolProperty = Visible_Props(Spalte - 1)
        If Preview_PS <> "" Then
            Dim I = T.Get_PS(Preview_PS).Items(P)
            If Tool_Init.TP(P).Data = DepthType.S Then Return I.Text
            Return D2S(I.Number, Tool_Init.TP(P).Unit, "", False, -1, False, False, "")
        End If
        Return TLS.GetString(P, T.Name, False)
    End Function

    ''' <summary>Collects the shown columns, measures them and sizes the list; a new size is reported.</summary>
    Public Sub Measure()
        If Visible_Props Is Nothing Then
            Visible_Props = [Enum].GetValues(GetType(ToolProperty)).Cast(Of ToolProperty).Where(Function(P) Tool_Init.TP(P).Show).ToList
        End If
        Spalten_W.Clear()
        For S As Integer = 0 To Visible_Props.Count
            Dim W As Integer = CInt(Str_W(If(S = 0, "", Ü("TP_" & Visible_Props(S - 1).ToString, Nothing)), Font))
            For Each T In TLS.Items
                W = Math.Max(W, CInt(Str_W(Zelle(T, S), Font)))
            Next
            Spalten_W.Add(W + 2 * ControlFields.Rand)
        Next
        Dim Alt As Size = Size
        Dim Max_H As Integer = If(Parent Is Nothing, Integer.MaxValue, Parent.ClientSize.Height \ 2)
        Size = New Size(Spalten_W.Sum + 2, Math.Min((TLS.Items.Count + 1) * H_Zeile() + 2, Max_H))
        Invalidate()
        If Size <> Alt Then Global_Events.Send_Tool_List_Size_Change()
    End Sub

    ''' <summary>Scrolls so the named tool is visible; Highlight marks it until cleared.</summary>
    Public Sub Scroll_To_Tool(Name As String, Highlight As Boolean)
        Highlight_Tool = If(Highlight, Name, "")
        Dim I As Integer = TLS.Get_Index(Name)
        Dim Sicht As Integer = Math.Max(1, Height \ H_Zeile() - 1)
        If I < 0 Then
            Erste_Zeile = 0
        ElseIf I < Erste_Zeile Then
            Erste_Zeile = I
        ElseIf I >= Erste_Zeile + Sicht Then
            Erste_Zeile = I - Sicht + 1
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G = e.Graphics
        G.Clear(BackColor)
        If Visible_Props Is Nothing OrElse Spalten_W.Count <> Visible_Props.Count + 1 Then Exit Sub
        Dim X As Integer = 0
        For S As Integer = 1 To Visible_Props.Count
            X += Spalten_W(S - 1)
            G.DrawString(Ü("TP_" & Visible_Props(S - 1).ToString, Nothing), Font, Brushes.DimGray, X + ControlFields.Rand, 1)
        Next
        For R As Integer = Erste_Zeile To TLS.Items.Count - 1
            Dim Y As Integer = 1 + (R - Erste_Zeile + 1) * H_Zeile()
            If Y > Height Then Exit For
            Dim T = TLS.Items(R)
            Dim Hinter As Brush = Nothing
            If Gleich(T.Name, TLS.Tool) Then Hinter = Brushes.LightSkyBlue
            If Gleich(T.Name, Reassignment_Tool) Then Hinter = Brushes.Orange
            If Gleich(T.Name, Highlight_Tool) Then Hinter = Brushes.LightYellow
            If Hinter IsNot Nothing Then G.FillRectangle(Hinter, 0, Y, Width, H_Zeile())
            X = 0
            For S As Integer = 0 To Visible_Props.Count
                G.DrawString(Zelle(T, S), Font, If(Preview_PS = "", Brushes.Black, Brushes.DarkBlue), X + ControlFields.Rand, Y)
                X += Spalten_W(S)
            Next
        Next
        G.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
    End Sub

    Private Function Index_bei(Y As Integer) As Integer
        Dim I As Integer = (Y - 1) \ H_Zeile() - 1 + Erste_Zeile
        Return If(Y > H_Zeile() AndAlso IntHelper.I_Range(I, 0, TLS.Items.Count - 1), I, -1)
    End Function

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Down_Pos = e.Location
        Down_Index = Index_bei(e.Y)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If e.Button = MouseButtons.Left AndAlso Down_Index >= 0 AndAlso Math.Abs(e.X - Down_Pos.X) + Math.Abs(e.Y - Down_Pos.Y) > 10 Then
            Dim I As Integer = Down_Index
            Down_Index = -1
            DoDragDrop(I, DragDropEffects.Copy)
        End If
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim I As Integer = Index_bei(e.Y)
        If I < 0 Then Exit Sub
        Dim T = TLS.Items(I)
        Global_Events.Send_Change(New eInfo(Me, I, 0, T.Name) With {.Index = I, .Tag_S = T.Name, .Button = e.Button})
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        Erste_Zeile = Math.Max(0, Math.Min(TLS.Items.Count - 1, Erste_Zeile - Math.Sign(e.Delta)))
        Invalidate()
    End Sub

    Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Global_Events.Tool_Change, AddressOf Measure
        RemoveHandler Global_Events.Unit_Change, AddressOf Measure
        RemoveHandler Global_Events.Translate, AddressOf Measure
    End Sub
End Class
End Namespace
