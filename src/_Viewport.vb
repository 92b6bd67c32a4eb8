Namespace Calleza
''' <summary>
''' The machine window's view: the loaded program (CncMachine.NcLines) from above, rapids grey,
''' cuts blue, the run part darker, and the tool position as a red cross. Rotation.Z turns the
''' view (degrees); Reset_Ansicht fits the program into the view.
''' </summary>
Public Class _Viewport
    Inherits PictureBox

    Public Rotation As New _Punkt.Point4D(0)
    Private Mitte As New _Punkt.Point4D(0)
    Private Massstab As Double = 1
    Private Bild As Bitmap

    Public Sub New()
        DoubleBuffered = True
        BackColor = Color.White
    End Sub

    ''' <summary>Forgets the drawn program (a new one is being loaded).</summary>
    Public Sub Reset()
        Bild = Nothing
        Invalidate()
    End Sub

    ''' <summary>Centres and scales the view on the program's extent and redraws.</summary>
    Public Sub Reset_Ansicht()
        With CncMachine.Bereich
            Dim W As Double = Math.Max(.MaxPoint.X - .MinPoint.X, 1), H As Double = Math.Max(.MaxPoint.Y - .MinPoint.Y, 1)
            If Double.IsInfinity(W) OrElse Double.IsNaN(W) OrElse .MaxPoint.X < .MinPoint.X Then W = 100 : H = 100 : Mitte = New _Punkt.Point4D(0) Else Mitte = New _Punkt.Point4D((.MaxPoint.X + .MinPoint.X) / 2, (.MaxPoint.Y + .MinPoint.Y) / 2, 0, 0)
            Massstab = 0.9 * Math.Min(Math.Max(Width, 1) / W, Math.Max(Height, 1) / H)
        End With
        Repaint()
    End Sub

    Private Function Bildpunkt(P As _Punkt.Point4D) As PointF
        Dim A As Double = Rotation.Z * Math.PI / 180
        Dim X As Double = P.X - Mitte.X, Y As Double = P.Y - Mitte.Y
        Return New PointF(CSng(Width / 2 + (X * Math.Cos(A) - Y * Math.Sin(A)) * Massstab), CSng(Height / 2 - (X * Math.Sin(A) + Y * Math.Cos(A)) * Massstab))
    End Function

    ''' <summary>Draws the program again (after a change or a run).</summary>
    Public Sub Repaint()
        If Width < 1 OrElse Height < 1 Then Exit Sub
        Bild = New Bitmap(Width, Height)
        Using G As Graphics = Graphics.FromImage(Bild), Eil As New Pen(Color.Silver), Fräs As New Pen(Color.CornflowerBlue), Fertig As New Pen(Color.Navy, 2)
            G.Clear(BackColor)
            With CncMachine
                For I As Integer = 1 To .NcLines.Count - 1
                    Dim P As Pen = If(.NcLines(I).G00, Eil, If(.NcLines(I).Zeile < .Aktuelle_Zeile, Fertig, Fräs))
                    G.DrawLine(P, Bildpunkt(.NcLines(I - 1).Position), Bildpunkt(.NcLines(I).Position))
                Next
            End With
        End Using
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        If Bild IsNot Nothing Then e.Graphics.DrawImageUnscaled(Bild, 0, 0) Else e.Graphics.Clear(BackColor)
        Dim T As PointF = Bildpunkt(CncMachine.Pos.MillimeterValue)
        e.Graphics.DrawLine(Pens.Red, T.X - 6, T.Y, T.X + 6, T.Y)
        e.Graphics.DrawLine(Pens.Red, T.X, T.Y - 6, T.X, T.Y + 6)
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        Repaint()
    End Sub
End Class
End Namespace
