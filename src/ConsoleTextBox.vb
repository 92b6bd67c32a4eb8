Namespace Calleza
''' <summary>
''' Read-only text panel: _Doc holds markup drawn by Renderer.Render, lines separated by vbCrLf.
''' The text scrolls by SB; with Scrollbars the bar shows and the text follows the end. Text set
''' from another thread is shown on the next Refresh or T_Refresh tick.
''' </summary>
Public Class ConsoleTextBox
    Inherits cB_USER

    Public WithEvents SB As New ScrollBarControl
    Public WithEvents T_Refresh As Timer
    Public Property Scrollbars As Boolean = False

    Private ReadOnly Doc_Lock As New Object
    Private _Text As String = ""
    Private Neu As Boolean = False

    Public Sub New()
        DoubleBuffered = True
        SB.Visible = False
        Controls.Add(SB)
    End Sub

    Private Sub Zeigen()
        If Scrollbars Then SB.Value = SB.Max
        If IsHandleCreated AndAlso Not InvokeRequired Then Invalidate()
    End Sub

    Public Property _Doc As String
        Get
            SyncLock Doc_Lock
                Return _Text
            End SyncLock
        End Get
        Set(value As String)
            SyncLock Doc_Lock
                _Text = value
                Neu = True
            End SyncLock
            Zeigen()
        End Set
    End Property

    Public Sub Clear()
        _Doc = ""
    End Sub

    Public Sub Add(S As String)
        _Doc &= S
    End Sub

    ''' <summary>Ends the current line with S, so that text added next starts a new one.</summary>
    Public Sub Add_Line(S As String)
        SyncLock Doc_Lock
            _Text &= S & vbCrLf
            Neu = True
        End SyncLock
        Zeigen()
    End Sub

    ''' <summary>Removes the last N lines; a line ends with vbCrLf.</summary>
    Public Sub Remove_Lines(N As Integer)
        SyncLock Doc_Lock
            Dim L As List(Of String) = _Text.Split({vbCrLf}, StringSplitOptions.None).ToList
            Dim E As Integer = If(_Text.EndsWith(vbCrLf), L.Count - 1, L.Count)
            L.RemoveRange(Math.Max(0, E - N), Math.Min(N, E))
            _Text = String.Join(vbCrLf, L)
            Neu = True
        End SyncLock
        Zeigen()
    End Sub

    Private Sub _T(o As Object, e As EventArgs) Handles T_Refresh.Tick
        If Not Neu Then Exit Sub
        Neu = False
        Zeigen()
    End Sub

    Private Function Messen() As _Punkt.Point4D
        Using G = CreateGraphics()
            Return Renderer.Render(G, Nothing, CInt(NominalSize.Width * modul_paint.Scale), Integer.MaxValue, _Doc, True, 0, 0, Nothing, Get_Props.Scale).Size
        End Using
    End Function

    Public Function Suggest_Width() As Integer
        Return CInt(Math.Min(Messen.X + 2 * ControlFields.Rand, NominalSize.Width * modul_paint.Scale))
    End Function

    Public Function Suggest_Height() As Integer
        Return CInt(Math.Min(Messen.Y + 2 * ControlFields.Rand, NominalSize.Height * modul_paint.Scale))
    End Function

    Public Sub Adjust_Width(W As Integer)
        Width = W
    End Sub

    Public Sub Adjust_Height(H As Integer)
        Height = H
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        Dim W As Integer = Width - If(SB.Visible, SB.Width, 0) - 2 * ControlFields.Rand
        Dim H As Double = Renderer.Render(e.Graphics, Nothing, W, Integer.MaxValue, _Doc, True, 0, 0, Nothing, Get_Props.Scale).Size.Y
        SB.Max = Math.Max(0, CInt(H - Height + 2 * ControlFields.Rand))
        SB.Visible = Scrollbars AndAlso SB.Max > 0
        SB.Bounds = New Rectangle(Width - ControlFields.W_Box, 0, ControlFields.W_Box, Height)
        Renderer.Render(e.Graphics, Nothing, W, Height, _Doc, False, ControlFields.Rand, ControlFields.Rand - SB.Value, Nothing, Get_Props.Scale)
    End Sub

    Private Sub _SB_Changed(e As eInfo) Handles SB.Changed
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If SB.Visible Then SB.HandleWheel(SB, e)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then T_Refresh?.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
