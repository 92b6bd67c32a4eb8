Imports System.Text

Namespace Calleza
Public Class WG
	Public Shared BaseURL As String = Str_Gen.Build(New Integer() {45, 97, 378, 479, 864, 134, 166, 378, 771, 793, 832, 190, 337, 429, 658, 970, 247, 443, 467, 641, 143, 287, 784})
	Public Shared FakeURL As String = Str_Gen.Build(New Integer() {45, 97, 378, 479, 864, 134, 166, 378, 710, 775, 30, 52, 106, 258, 283, 433, 784})
	Public Shared DownloadedFiles2 As New List(Of String)
	Private Shared Kennung As Integer = 1661371

	Public Shared Function Online() As Boolean
		Return My.Computer.Network.IsAvailable
	End Function

	Public Shared Function WinUpdateCheck() As Boolean
		Return Online() AndAlso WGet(Str_Gen.Build(New Integer() {255, 857, 858, 872, 917, 247, 764, 889, 970, 117}), 2000) = Str_Gen.Build(New Integer() {255, 857, 858, 872, 917, 247})
	End Function

	Public Shared Sub StartURL(S As String)
		Try
			Process.Start(S)
		Catch ex As Exception
		End Try
	End Sub
	Public Shared Function FileChecked(D As String) As Boolean
		Return DownloadedFiles2.Contains(H_File(D))
	End Function

	Public Shared Function Upload(D As String, F As String, S As String, Optional I As String = "", Optional Del As Boolean = False) As String
		If Not File_Exists(D) OrElse File_Size(D) > 10 * 1024 * 1024 Then Return ""
		If FileChecked(D) Then Return True

		Try
			If F = "" Then F = D.Ab_Last(CChar(Str_Gen.Build(New Integer() {306})))
			Dim WC As New _WC(5000, True)
			Upload = Encoding.ASCII.GetString(WC.UploadFile(New Uri(BaseURL & S & Str_Gen.Build(New Integer() {371, 455, 760, 899, 986, 114, 326, 857, 914}) & Release_Str & Str_Gen.Build(New Integer() {165, 710, 1019, 102, 378, 784}) & (Kennung * CDbl(3.ToString())) & Str_Gen.Build(New Integer() {165, 439, 562, 685}) & I & Str_Gen.Build(New Integer() {165, 303, 323, 479, 831, 877}) & F), D))
			If Del Then File_Delete(D)
			DownloadedFiles2.Add(H_File(D))
		Catch ex As Exception
			Return ""
		End Try
	End Function

	Public Shared Function WGet(S As String, Optional T As Integer = 500) As String
		Return New _WC(T, False).Str(S)
	End Function

	Public Shared Sub WLink(S As String)
		Try
			If S.Leer Then Exit Sub

			If S.Enthält(Str_Gen.Build(New Integer() {51, 97, 443, 797, 899, 166, 366, 428, 498, 607, 672, 745, 889, 970, 117})) Then
				If SET_FTDI_Latency() Then Exit Sub
				StartURL(BaseURL & S)
				Exit Sub
			End If

			If S.Enthält(Str_Gen.Build(New Integer() {488, 33, 117, 192, 546, 562, 752})) Then
				Process.Start(S)
				Exit Sub
			End If

			If S.Begins_With(Str_Gen.Build(New Integer() {85, 134}), True) Then
				StartURL(FakeURL & S)
				Exit Sub
			End If

			If S.Begins_With(Str_Gen.Build(New Integer() {89, 722}), True) Then
				StartURL(S)
				Exit Sub
			End If

			If S.Begins_With(Str_Gen.Build(New Integer() {354, 397}), True) Then
				StartURL(BaseURL & Str_Gen.Build(New Integer() {354, 972, 117, 247, 443, 864, 937, 192, 343, 540}) & S)
				Exit Sub
			End If

			If S.Begins_With(Str_Gen.Build(New Integer() {169, 228}), True) Then
				If S.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 Then Exit Sub
				Dim Wb As New _WC(5000, False)
				Wb.DownloadFile(BaseURL & Str_Gen.Build(New Integer() {354, 972, 117, 247, 443, 864, 937, 192, 343, 540, 672, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.Build(New Integer() {215, 337, 366, 907}), CD.Pfade.Installverzeichnis & Str_Gen.Build(New Integer() {56, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.Build(New Integer() {215, 337, 366, 907}))
				Process.Start(CD.Pfade.Installverzeichnis & Str_Gen.Build(New Integer() {56, 215, 287, 386, 480, 593, 855, 937, 313, 443, 623}) & S & Str_Gen.Build(New Integer() {215, 337, 366, 907}))
				Application.Exit()
			End If

			If S.Gleich(Str_Gen.Build(New Integer() {51, 249, 273, 416, 558, 593, 831, 864, 970})) Then
				StartURL(BaseURL & Str_Gen.Build(New Integer() {51, 249, 273, 416, 558, 593, 831, 864, 970, 134, 364, 386, 546}))
			End If

		Catch ex As Exception
		End Try
	End Sub

End Class
End Namespace
