' Reads the newest released version number from a web resource and caches it. If that number is
' above Version.Number, a dialog shows release notes fetched from a second resource.
' _Newest_Update starts at Double.MinValue and is fetched only while NDEF holds and Web.Online is
' true. S2D is given -1 as its fallback argument. Update_Check throttles itself through
' Last_Update_Check and catches every exception.
Namespace Calleza
Module Update

	Private _Newest_Update As Double = Double.MinValue

	Public Function Newest_Update() As Double
		If _Newest_Update.NDEF AndAlso Web.Online() Then _Newest_Update = S2D(Web.Str_Web(Str_Gen.Decode(85, 323, 416, 658, 775, 30, 52, 136, 364, 386, 546, 914, 30, 726, 834), 500), Unit2.None, -1)
		Return _Newest_Update
	End Function

	Public Function Newest_Update_Str() As String
		Return Microsoft.VisualBasic.Format(Newest_Update, Str_Gen.Decode(405, 443, 692, 793, 832))
	End Function

	Public Function Version_Is_Aktuell() As Boolean
		' Compares doubles for exact equality. While offline, the cached Double.MinValue never
		' equals Version.Number, so this returns False.
		Return Newest_Update() = Version.Number
	End Function

	Public Last_Update_Check As Date

	Public Sub Update_Check()
		Try

			' Returns if less than half a day has passed since Last_Update_Check. That field is
			' set only when a newer version exists, so checks that find no update are not
			' throttled.
			If Tage(Last_Update_Check) < 0.5 Then Exit Sub

			If Web.Online() = False Then Exit Sub

			If Newest_Update() <= Version.Number Then Exit Sub

			Last_Update_Check = Now()

			Send_Errors()

			Dim msg = Ü(Str_Gen.Decode(158, 326, 332, 634, 775, 846, 33, 272, 366, 428, 431, 622, 682, 872, 378, 578, 871, 30, 146, 247, 343, 416, 658, 775, 30, 52), Version.Number_Str, Newest_Update_Str).Trim & vbCrLf

			'ab hier Update Liste drucken

			Dim first = True

			' A blank entry is added at both ends so that list(N-1) and list(N+1) exist for every
			' original line, N from 1 to Count-2.
			Dim list = Split_Str(Web.Str_Web(Str_Gen.Decode(51, 249, 273, 416, 558, 593, 831, 864, 970, 134, 364, 386, 546, 914, 98, 323, 672), 500), vbLf, False, False, False)
			list.Add("")
			list.Insert(0, "")
			For N As Integer = 1 To list.Count - 2

				Dim Str = list(N).TrimEnd

				' A blank line sets first, so the next non-blank line is treated as a version
				' header and the later lines as entries.
				If Str = "" Then first = True

				If Str <> "" Then


					If ReadAndReset(first) Then

						Dim Ver = Bis_First(Str, Str_Gen.Decode(297), False)

						' The version is split after its first two characters, so "312" is written
						' as "31", a separator, then "2".
						msg += vbCrLf & Str_Gen.Decode(23, 345, 430, 443, 599, 995, 47, 272, 300, 436, 456) & Ver & Str_Gen.Decode(103, 273, 343, 416, 658, 775, 30, 52, 214) & Sub_Str(Ver, 0, 2) & Str_Gen.Decode(215) & Ver.Substring(2) & Str_Gen.Decode(23, 250)

						' The release-date text and the license comparison are added only when the
						' part after the separator parses to a valid date.
						Dim Dat = To_Date(Ab_First(Str, Str_Gen.Decode(297), True), Str_Gen.Decode(354, 378, 784, 893, 378, 856, 962, 378))

						If Dat.Valid Then

							msg &= Ü(Str_Gen.Decode(158, 326, 332, 634, 775, 846, 33, 272, 366, 428, 431, 539, 995, 118, 214), Dat.ToShortDateString())

							' The note comparing the release date with Lizenz.Lizenzende is
							' added only for a valid license.
							If Lizenz.OK Then
								If Dat > Lizenz.Lizenzende() Then
									msg &= Ü(Str_Gen.Decode(158, 326, 332, 634, 775, 846, 33, 272, 366, 428, 431, 523, 666, 804))
								Else
									msg &= Ü(Str_Gen.Decode(158, 326, 332, 634, 775, 846, 33, 272, 366, 428, 431, 460, 628, 993, 378))
								End If
							End If

						End If

						msg &= Str_Gen.Decode(501) & vbCrLf

					Else

						' Replace changes every occurrence of Element in the line, not just the
						' bracketed one being visited.
						For Each Element In List_Klammern(Str, Str_Gen.Decode(23), Str_Gen.Decode(103))

							If Begins_With(Element, Str_Gen.Decode(478, 606)) Then Str = Str.Replace(Element, Str_Gen.Decode(233, 293, 811, 872, 896) & Element & Str_Gen.Decode(103, 132, 672, 30, 52, 106, 164, 192, 260, 480, 526, 562, 658, 732, 824))
							If Begins_With(Element, Str_Gen.Decode(75, 391)) Then Str = Str.Replace(Element, Str_Gen.Decode(233, 293, 811, 872, 896) & Element & Str_Gen.Decode(103, 132, 672, 30, 52, 106, 164, 192, 260, 276, 444, 831, 864, 250, 460))
							If Begins_With(Element, Str_Gen.Decode(56, 386)) Then Str = Str.Replace(Element, Str_Gen.Decode(233, 293, 811, 872, 896) & Element & Str_Gen.Decode(103) & Element.Substring(2) & Str_Gen.Decode(23))

						Next

						' The prefix is added when this line has fewer leading tabs than the
						' previous line, and the suffix when it has at least as many as the next.
						' For example, tab counts of 1, 0 and 0 (previous, this, next) add both.
						msg &= SelectText((Count_Start_Tabs(Str) < Count_Start_Tabs(list(N - 1))), Str_Gen.Decode(23, 159, 244), "") & Str_Gen.Decode(23, 296, 405) & Str.Trim & SelectText((Count_Start_Tabs(Str) >= Count_Start_Tabs(list(N + 1))), Str_Gen.Decode(23, 250), "") & vbCrLf

					End If

				End If


			Next


			Dialogs.Show_Message(Str_Gen.Decode(158, 326, 332, 634, 775, 846, 33, 272, 366, 428), {msg}, True)

		Catch ex As Exception
		End Try
	End Sub

End Module
End Namespace
