Namespace Calleza
Module Durchprobierer

	Function Variationen_Next(ByRef A() As Integer) As Boolean
		Dim D As Integer = A.CNT
		Dim W As Boolean

		Do
			W = True
			A(0) += 1
			For I = 0 To D
				If A(I) = D + 1 Then
					A(I) = 0
					If I = D Then Return False
					A(I + 1) += 1
				End If
				If W Then
					For K = 0 To I - 1
						If A(K) = A(I) Then W = False
					Next
				End If
			Next
		Loop Until W

		Return True
	End Function

	Public Sub Font_Optimizer()
		Schrift = New _Schrift(False)
		Schrift.OS(New BIN_F("C:\ProgramData\Calleza\V13\Fonts\Calleza Matrix.dat", True, False, False, True))
		For Each C In Schrift.BS
			If C.Bögen.Count > 0 Then
				Time_Start(0)
				Dim Endpunkt As Object = New _Punkt._P(818.75, 0, 0, 0)
				Dim Pattern As New _K
				For K = 0 To C.Bögen.Count - 1
					Pattern.Add(C.Bögen(K).First)
				Next
				Dim Muster As New _K
				Muster.Add(New _Punkt._P)
				Muster.Add(Pattern)
				Muster.Add(Endpunkt)
				Dim MUL As Double = Muster.Länge

				Dim Teile As New List(Of _K)
				Dim Reste As New List(Of _K)
				Teile.Add(New _K(New _Punkt._P))
				Reste.Add(Pattern.Copy(False, False))

				Dim Kurz As New _K

				Do
					Dim KL As Double = Double.MaxValue
					Dim STmp As New List(Of _K)
					Dim RTmp As New List(Of _K)

					Dim Nichtkomponier As Integer = 0
					For K = 0 To Teile.Count - 1
						For KK = 0 To Reste(K).C - 1
							Dim T1 As _K = Teile(K).Copy(False, False)
							T1.Add(Reste(K).P(KK))
							If T1.Länge + T1.Last.A2D(Endpunkt) <= MUL Then
								Dim L As Double = T1.Länge + T1.Last.A2D(Endpunkt)
								If L < KL Then
									KL = L
									Kurz = T1
								End If
								T1.Resize()
								STmp.Add(T1)
								Dim R As _K = Reste(K).Copy(False, False)
								R.Delete(KK, 1)
								R.Resize()
								RTmp.Add(R)
							Else
								Nichtkomponier += 1
							End If
						Next
					Next

					If STmp.Count > 100000 Then
						Dim Maxlänge2 As Double = MUL
						Dim Count As Integer
						Do

							Count = 0
							Maxlänge2 *= 0.9
							For Each K In STmp
								If K.Länge < Maxlänge2 Then Count += 1
							Next
						Loop Until Count < 100000

						Dim S22 As New List(Of _K)
						Dim R22 As New List(Of _K)
						For K = 0 To STmp.Count - 1
							If STmp(K).Länge < Maxlänge2 Then
								S22.Add(STmp(K))
								R22.Add(RTmp(K))
							End If
						Next
						STmp = S22
						RTmp = R22


					End If

					Debugkonturen.Clear()
					Debugkonturen2.Clear()
					Debugkonturen2.Add(Muster)
					Debugkonturen.Add(Kurz)

					Neuzeichnen(_PO.Normal, "")
					For I = 0 To 5
						DoEvents_Sleep(10)
					Next
					If RTmp.First.C = 0 Then DP(C.C, "Zweige", STmp.Count, "vs", Nichtkomponier, "Kürzester", KL, KL / MUL, "", "", "", "")
					If RTmp.First.C = 0 Then Exit Do
					Teile = STmp
					Reste = RTmp
				Loop

				For K = 1 To Kurz.C - 1
					C.Bögen(K - 1).L.First.P = Kurz.P(K)
					C.Bögen(K - 1).L.First.LP = Kurz.P(K)
				Next
				Time_Print(0, "", False)
			End If
		Next

	End Sub

End Module
End Namespace
