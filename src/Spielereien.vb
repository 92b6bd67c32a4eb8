Namespace Calleza
Module Spielereien

	Public Sub Wave3D()

		DP("WAVE 3D", "", "", "", "", "", "", "", "", "", "", "")

		Dim Anzahl As Integer = 10
		Dim A(Anzahl) As _Punkt._P
		Dim W(Anzahl) As Double
		Dim H(Anzahl) As Double
		For I = 0 To Anzahl - 1
			A(I) = New _Punkt._P(Rnd() * 5000, Rnd() * 5000, 0, 0)
			W(I) = Rnd() * 5
			H(I) = Rnd() * 20
		Next
		Debugpunkte.Clear()


		Dim Out As New Textfile_Writer("D:\temp\Pattern" & Int.Post_Inc(Debugcounter, 1, Integer.MaxValue) & ".xyz", _ENC.ASCII)
		Const Groeße As Double = 500
		For Y = 0 To Groeße
			For X = 0 To Groeße
				Dim H2 As Double = 0
				Dim P0 As New _Punkt._P(X, Y, 0, 0)
				For K = 0 To Anzahl - 1
					H2 += Cos(A(K).A2D(P0) * W(K)) * H(K)
				Next
				Debugpunkte.Add(New _Punkt._P(X, Y, H2, 0))
				Out.WL(X & ";" & Y & ";" & H2)
			Next
		Next
		Out.Close()

	End Sub


	Public Sub Spiro()

Restart:

		Debugkonturen.Clear()
		Dim Anzahlsegmente As Integer = 4
		Dim MA(Anzahlsegmente) As Double
		Dim MB(Anzahlsegmente) As Double
		Dim FV(Anzahlsegmente) As Double
		Dim FA(Anzahlsegmente) As Double
		Dim FB(Anzahlsegmente) As Double

		Dim Seed As Integer = Rnd() * Integer.MaxValue
		DP("", "", "", "", "", "", "", "", "", "", "", "")
		DP(Seed, "", "", "", "", "", "", "", "", "", "", "")
		Seed = 2109436672
		Dim Zufall As New Random(Seed)

		For K = 0 To Anzahlsegmente - 1
			MA(K) = Zufall.NextDouble * 100.0 - 50.0
			MB(K) = (0.5 + Zufall.NextDouble * 1) * MA(K)
			FA(K) = 1
			FB(K) = 1
			FV(K) = Math.Round(Zufall.NextDouble * 20) / 20 - 0.5
			DP(MA(K), MB(K), FA(K), FB(K), FV(K), "", "", "", "", "", "", "")
		Next

		Dim KN As New _K
		Dim SW As New Textfile_Writer("d:\temp\Kontur.csv", _ENC.ASCII)
		Dim Geschrieben As Integer = 0

		Debugkonturen.Add(KN)
		For D As Double = 0 To Integer.MaxValue
L201:
			For K = 0 To 10000

				D += 1
				Dim N1 As New _Punkt._P
				For I = 0 To Anzahlsegmente - 1
					N1.X += Cos(D * FV(I)) * MA(I)
					N1.Y += Sin(D * FV(I)) * MB(I)
					MA(I) *= FA(I)
					MB(I) *= FB(I)
				Next

				KN.Add(N1)
			Next
			Neuzeichnen(_PO.Normal, "")
			KN.Resize()

			Dim Idx As Integer = 0
			For Each Pkt In KN.P
				If Idx >= Geschrieben Then SW.WL(To_Str(Pkt, "XY_CSV"))
				Idx += 1
			Next
			Geschrieben = Idx

			Do
				If KEY_P(Keys.Space, True, False) Then GoTo L201
				If KEY_P(Keys.Enter, True, False) Then SW.Close() : GoTo Restart
				If KEY_P(Keys.Escape, True, False) Then SW.Close() : Exit Sub
				Application.DoEvents()
			Loop
		Next
	End Sub

End Module
End Namespace
