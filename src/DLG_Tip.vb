' Shows a borderless tip window with text and an optional picture, and makes links inside it
' clickable. Anzeigen measures the content with Render, then sizes the window and places it next
' to the cursor or over Tip_Center. Paint draws the same content again and keeps the RenderResult
' in Info. MouseMove hit-tests Info.Links against that layout, and a click opens the last hovered
' target and hides the window.
Imports Calleza.Renderer

Namespace Calleza
Public Class DLG_Tip

	Private Str As String = "" 'Text
	Private Pic As Bitmap = Nothing 'Bild
	Private Info As RenderResult

	Private Link As String = ""

	''' <summary>
	''' Load replays the stored text and picture, so the first showing goes through the same sizing
	''' and placement as later calls.
	''' </summary>
	Private Sub _L(o As Object, e As EventArgs) Handles Me.Load
		Anzeigen(Str, Pic)
	End Sub

	Private Sub _P(o As Object, e As PaintEventArgs) Handles Me.Paint
		Fill_Control(e.Graphics, Me, Brushes.Purple)

		' The box is inset by one pixel, with a white fill when a picture is shown and light
		' yellow for text only.
		Draw_Rounded_Box(e.Graphics, 1, 1, Width - 3, Height - 3, 20, If(Pic Is Nothing, Brushes.LightYellow, Brushes.White), Pens.Black)

		' Info is refreshed on every paint, so the link hit areas always match the last drawn
		' layout.
		Info = Render(e.Graphics, Nothing, Width, Height, Str, False, 10, 10, Pic, 1)

	End Sub

	Public Sub Anzeigen(Str As String, Pic As Bitmap)

		' Empty text with no picture leaves the stored content and the window unchanged.
		If Str = "" AndAlso Pic Is Nothing Then Exit Sub

		Me.Str = Str
		Me.Pic = Pic

		Dim Maus = Cursor.Position
		Dim B = System.Windows.Forms.Screen.GetBounds(Maus)
		Dim S As Point4D
		Using G = Me.CreateGraphics
			' This is measuring mode with an 800 by 100 scaled bound; the 20 scaled pixels added
			' match the 10-pixel drawing offset used in Paint on each side.
			S = Render(G, Nothing, CInt(800 * modul_paint.Scale), CInt(100 * modul_paint.Scale), Str, True, 0, 0, Pic, 1).Size + New Point4D(20 * modul_paint.Scale, 20 * modul_paint.Scale, 0, 0)
		End Using

		If Tip_Center IsNot Nothing Then

			Tip_Autoclose_Strecke = 50

			If F1TipId = "MW_Anzeige_Sim" Then
				Maus = Tip_Center.PointToScreen(New Point(CInt(Tip_Center.Width - S.X), 0))
			Else
				Maus = Tip_Center.PointToScreen(New Point(CInt(Tip_Center.Width / 2 - S.X / 2), CInt(Tip_Center.Height / 2 - S.Y / 2)))
			End If

		Else

			' Example: cursor X 1800, screen right edge 1920, tip width 200 gives 1800 + 50 + 200
			' > 1920, so X becomes 1800 - 250 = 1550, left of the cursor.
			If Maus.X + 50 + S.X > B.Width + B.X Then
				Maus.X = CInt(Maus.X - (S.X + 50))
			Else
				Maus.X += 50
			End If
			If Maus.Y + 20 + S.Y > B.Height + B.Y Then
				Maus.Y = CInt(Maus.Y - (S.Y + 20))
			Else
				Maus.Y += 20
			End If

			' The clamp runs after the flip, so a tip too large for either side starts at that
			' screen's edge.
			If Maus.X < B.X Then Maus.X = B.X
			If Maus.Y < B.Y Then Maus.Y = B.Y

		End If

		Size = New Size(CInt(S.X), CInt(S.Y)) : Location = Maus

		If Visible = False Then
			NativeMethods.ShowWindow(Handle, 8) 'Anzeigen, ohne das Fenster zu aktivieren
		Else
			Refresh()
		End If

		' Tip_Center applies to a single call only.
		Tip_Center = Nothing

	End Sub

	Private Sub _MM(o As Object, e As MouseEventArgs) Handles Me.MouseMove
		If Info Is Nothing Then Exit Sub

		Dim P As New Point4D(e.X, e.Y, 0, 0)

		Link = ""
		' A later matching link overwrites an earlier one, so the last hit area containing the
		' pointer wins.
		For Each R In Info.Links
			If Not R.HitArea.Inside(P, 0) Then Continue For
			Link = R.Target
		Next

		If Link <> "" Then Cursor = Cursors.Hand Else Cursor = Cursors.Default

	End Sub

	Private Sub _MC(o As Object, e As MouseEventArgs) Handles Me.MouseClick
		Web.Browse(Link)
		Visible = False
	End Sub

End Class
End Namespace
