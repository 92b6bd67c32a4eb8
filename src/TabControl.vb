Imports System.ComponentModel
Imports Calleza

''' <summary>
''' Tab strip: Tabs holds the ';'-separated tab IDs (their translations are the captions). A click
''' selects a tab (SEL_TAB) and sends a change whose ContentType is the ConfigText ("TAB").
''' </summary>
Public Class TabControl
    Inherits Control

    <DisplayName("_01_CT")> Public Property ConfigText As String = ""
    <DisplayName("_02_ST")> Public Property SourceText As String = ""
    <DisplayName("_03_SZ")> Public Property NominalSize As Size = New Size(1, 1)
    <DisplayName("_04_LO")> Public Property LayoutKey As String = ""
    Public Property Tabcolor As Color = Color.White
    Public Property Max_Tabs As Integer = Integer.MaxValue

    Private _Tabs As String = ""
    Public Property Tabs As String
        Get
            Return _Tabs
        End Get
        Set(value As String)
            _Tabs = value
            If Not IDs.Contains(SEL_TAB) Then SEL_TAB = IDs.FirstOrDefault
            Invalidate()
        End Set
    End Property

    Public SEL_TAB As String = ""

    Public Props As _Props
    Public Function Get_Props() As _Props
        If Not Props.Loaded Then Props = ControlFields.Get_Props(LayoutKey)
        Return Props
    End Function

    Public Sub New()
        DoubleBuffered = True
        AddHandler Global_Events.Translate, AddressOf Invalidate
    End Sub

    ''' <summary>The visible tab IDs, at most Max_Tabs.</summary>
    Private Function IDs() As List(Of String)
        Return _Tabs.Split(";"c).Where(Function(T) T <> "").Take(Math.Max(0, Max_Tabs)).ToList
    End Function

    Private Function Strip_Height() As Integer
        Return CInt(ControlFields.H_Def * 1.5)
    End Function

    Private Function Tab_Rects() As List(Of Rectangle)
        Dim R As New List(Of Rectangle)
        Dim X As Integer = 0
        For Each T In IDs()
            Dim W As Integer = CInt(Str_W(Ü(T, Nothing), Font)) + 4 * ControlFields.Rand
            R.Add(New Rectangle(X, 0, W, Strip_Height))
            X += W
        Next
        Return R
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim L = IDs(), R = Tab_Rects()
        For N As Integer = 0 To L.Count - 1
            Dim Sel As Boolean = L(N) = SEL_TAB
            Using B As New SolidBrush(If(Sel, Tabcolor, Color.Gainsboro))
                e.Graphics.FillRectangle(B, R(N))
            End Using
            e.Graphics.DrawRectangle(Pens.Gray, R(N).X, R(N).Y, R(N).Width - 1, R(N).Height - 1)
            TextRenderer.DrawText(e.Graphics, Ü(L(N), Nothing), Font, R(N), Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        Next
        Using B As New SolidBrush(Tabcolor)
            e.Graphics.FillRectangle(B, 0, Strip_Height, Width, Height - Strip_Height)
        End Using
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim L = IDs(), R = Tab_Rects()
        For N As Integer = 0 To L.Count - 1
            If R(N).Contains(e.Location) Then
                SEL_TAB = L(N)
                Invalidate()
                Global_Events.Send_Change(New eInfo(Me) With {.TXT = SEL_TAB, .Index = N})
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Places the panel under the strip, shows it and sizes the strip around it.</summary>
    Public Sub Adjust_to_Panel(P As Control)
        Adjust_to_Controls(New Control() {P})
    End Sub

    Public Sub Adjust_to_Controls(C As Control)
        Adjust_to_Controls(New Control() {C})
    End Sub

    ''' <summary>
    ''' Moves the controls (keeping their places to each other) under the strip, shows them and
    ''' makes the tab control span them.
    ''' </summary>
    Public Sub Adjust_to_Controls(C() As Control)
        Dim X0 As Integer = C.Min(Function(K) K.Left), Y0 As Integer = C.Min(Function(K) K.Top)
        For Each K In C
            ControlFields.U(K, Left + K.Left - X0, Top + Strip_Height + K.Top - Y0, -1, -1, TriState.True)
            K.BringToFront()
        Next
        Dim W As Integer = Math.Max(C.Max(Function(K) K.Right) - Left, Tab_Rects.Sum(Function(K) K.Width))
        Dim H As Integer = C.Max(Function(K) K.Bottom) - Top
        ControlFields.U(Me, -1, -1, W, H, TriState.True)
        SendToBack()
    End Sub

    Private Sub _Disposed(o As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Global_Events.Translate, AddressOf Invalidate
    End Sub
End Class
