' Holds one language's translation table, keyed by upper-cased ID, and resolves IDs into display
' text. Setting LNG reloads the table from the shipped file and then the user file, so user
' entries override shipped ones. T looks up an entry, falls back to a shorter ID and then to the
' base language. It also expands {…} placeholders through Replace_Klammern, which calls T again,
' up to a fixed depth. The module's Ü functions are the short entry points that route through the
' global Sprache instance.
Namespace Calleza
Public Class c_Sprache
	Public Entries As New Dictionary(Of String, SavedEntry)
	Public Shared Base() As String = {"de", "en"}
	Public Shared Full() As String = {"de", "en", "es", "fr", "nl", "sk", "ru"}
	Public Shared Empty As String = "<empty>"

	Private _LNG As String = ""
	''' <summary>
	''' Changing the language discards all entries and reloads; an unchanged or empty value, or a
	''' closing program, keeps the current table.
	''' </summary>
	Public Property LNG As String
		Get
			Return _LNG
		End Get
		Set(value As String)
			If Einstellungen.Prog_Is_Closing Then : Exit Property
			End If
			If value = "" Then : Exit Property
			End If
			If IS_Same(_LNG, value) Then : Exit Property
			End If
			Entries = New Dictionary(Of String, SavedEntry)
			' The user file is read second, so its entries replace shipped ones with the same ID.
			For Each F As String In {File_LNG(), File_EXP(False)}
				Read(New BinaryFile(F, True, False, False, True, False))
			Next

		End Set
	End Property

	Public Sub New(ByVal S As String)
		' Assigns through the property, so constructing an instance already loads the files.
		LNG = S
	End Sub

	Public Sub Read(ByVal F As BinaryFile)
		If F.Valid = False Then : Exit Sub
		End If

		' Files are a count followed by that many entries; an invalid file is skipped without
		' touching the table.
		For I As Integer = 1 To F.ReadInt()
			Add(New SavedEntry(F))
		Next

		F.Close()
	End Sub

	Private Sub Add(ByVal I As SavedEntry)
		If I.ID <> "" Then
			' Keys are upper-cased, so lookups are case-insensitive and a later entry with the
			' same ID replaces the earlier one.
			Entries(I.ID.ToUpperInvariant) = I
		End If
	End Sub

	Public Function Save(ByVal D As String, ByVal OWN As Boolean) As String
		Dim F As New BinaryFile(D, False, False, False, True, False)
		' Count uses the same filter as the loop, so the prefix matches the number of entries
		' written.
		F.IoInt(Me.Count(OWN))

		For Each I As SavedEntry In Entries.Values.Where(Function(X) Save_Me(X, OWN))
			I.Serialize(F)
		Next

		F.Close()

		Return D
	End Function

	Private Function Save_Me(ByVal I As SavedEntry, ByVal OWN As Boolean) As Boolean
		If OWN = False Then : Return True
		End If
		' With OWN set, only entries carrying their own text are saved; otherwise every entry is.
		Return OWN AndAlso I.HasText
	End Function

	Public Function Count(ByVal OWN As Boolean) As Integer
		Dim C As Integer = 0
		For Each I As SavedEntry In Entries.Values.Where(Function(X) Save_Me(X, OWN))
			C += 1
		Next

		Return C
	End Function


	Public Function File_LNG() As String
		Return AppPaths.Dirs.StartupDir & "lng_" & _LNG & ".dat"
	End Function

	Public Function File_EXP(Optional ByVal Backup As Boolean = False) As String
		Return AppPaths.Dirs.Languages & "lng_" & _LNG & SelectText(Backup, "_backup_" & Now.ToString("yy_MM_dd_HH"), "") & ".dat"
	End Function

	Private Function Res_LNG() As String
		Return "lng_" & _LNG
	End Function

	Public Function ID_Exists(ByVal ID As String) As Boolean
		Return Entries.ContainsKey(ID.ToUpperInvariant)
	End Function

	Public Function ID_Translated(ByVal ID As String) As Boolean
		Return ID_Exists(ID) AndAlso Get_Item(ID).TXT <> ""
	End Function

	Public Function ID_Own(ByVal ID As String) As Boolean 'used to identify the txt that have been already changed
		Return ID_Exists(ID) AndAlso Get_Item(ID).HasText
	End Function

	Public Function ID_Date(ByVal ID As String) As Integer
		If ID_Exists(ID) = False Then
			Return 0
		End If
		Return Get_Item(ID).TIME
	End Function

	Public Function Get_Item(ByVal ID As String) As SavedEntry
		If ID Is Nothing OrElse ID = "" OrElse Entries.ContainsKey(ID.ToUpperInvariant) = False Then
			Return Nothing
		Else
			Return Entries(ID.ToUpperInvariant)
		End If
	End Function

	Public Sub Change_Item(ByVal ID As String, ByVal S As String, ByVal Save_File As Boolean)
		Add(New SavedEntry(ID, S))
		If Save_File Then
			' The backup name carries the hour, so repeated changes within one hour overwrite the
			' same backup file.
			Save(File_EXP(False), True)
			Save(File_EXP(True), True)
		End If
	End Sub

	Public Function Get_Raw(ByVal ID As String) As String
		If ID_Exists(ID) = False Then : Return ""
		End If
		Return Get_Item(ID).TXT
	End Function

	Public Function T(ByVal ID As String, ByVal P() As String) As String
		If P Is Nothing Then : Return T(ID, CType(Nothing, List(Of String)), True, 0)
		End If
		Return T(ID, P.ToList, True, 0)
	End Function

	Public Function T(ByVal ID As String, Optional ByVal P As List(Of String) = Nothing, Optional ByVal Fallback As Boolean = True, Optional ByVal Stack As Integer = 0) As String
		' Stack is incremented on each nested call via Replace_Klammern, so more than ten levels
		' of placeholders yield an empty string.
		If ID Is Nothing OrElse ID = "" OrElse IntHelper.Post_Inc(Stack, 1, Integer.MaxValue) > 10 Then : Return ""
		End If

		' An ID containing quotes is treated as literal text and returned without the quotes.
		If ID.Contains("""") Then : Return Remove(ID, """")
		End If

		Dim Own_ID As String = ID
		If P Is Nothing Then : P = New List(Of String)
		End If
		Dim Shorted_ID As String = Ab_Last(Remove(ID, {"_Tip", "_tip"}), "_"c, False)
		If Shorted_ID.StartsWith("#") Then
			Shorted_ID = T(Remove(Shorted_ID, "#"), Nothing, True, 0)
		End If
		' The shortened ID is appended as the last parameter, available to Var_Insert.
		P.Add(Shorted_ID)
		Dim SE As SavedEntry = Get_Item(ID)
		' An unknown ID is retried with the part after its last underscore cut away, keeping the
		' tip suffix.
		If SE Is Nothing AndAlso ID.Contains("_") Then
			Dim IS_TIP As Boolean = Enthält(ID, "_Tip")
			ID = Remove(ID, {"_Tip", "_tip"})
			ID = Bis_Last(ID, "_"c, False) & "_" & SelectText(IS_TIP, "_Tip", "")
			SE = Get_Item(ID)
		End If

		If SE Is Nothing OrElse SE.TXT = "" Then
			If Fallback Then
				' The base language is called with Fallback off, so it cannot fall back again.
				Return Sprache_Basis.T(Own_ID, P, False, 0)
			Else
				Return ""
			End If
		Else
			Dim TXT As String = SE.TXT
			TXT = Replace_Klammern(TXT, Own_ID, P, Stack)
			TXT = Var_Insert(TXT, P.ToArray)
			TXT = Remove(TXT, Empty)
			Return TXT
		End If
	End Function

	Public Function Replace_Klammern(ByVal S As String, Optional ByVal Own_ID As String = "", Optional ByVal P As List(Of String) = Nothing, Optional ByVal Stack As Integer = 0) As String
		For Each VE As String In List_Klammern(S, "{"c, "}"c)
			' The placeholder name is the first ';' field; any further fields replace the
			' parameter list for this and later placeholders.
			Dim V As String = FieldAt(VE, 0, ";"c, "")
			Dim K As String = "{" & VE & "}"

			If Ab_First(VE, ";"c, True) <> "" Then
				P = New List(Of String)
				For Each WP As String In Ab_First(VE, ";"c, True).Split(";"c)
					P.Add(WP)
				Next
			End If

			If Gleich(V, "me") Then
				S = S.Replace(K, T(Remove_IgnoreCase(Own_ID, "_Tip"), Nothing, True, Stack))
			ElseIf Begins_With(V, "hotkey_", False) Then
				S = S.Replace(K, Quote(To_Hotkey(Hotkeys.Get_Value(Remove_IgnoreCase(VE, "HOTKEY_")))))
			Else
				If Begins_With(V, "hotkeyitem_", False) Then
					Dim HL As String = Hotkeys.Get_Value(Remove_IgnoreCase(VE, "HOTKEYITEM_"))
					If HL <> "" Then
						' A hotkey item with no assigned key falls through to an ordinary
						' translation of the name.
						S = S.Replace(K, Ü("Snipplet_Hotkey_List", Quote(To_Hotkey(HL))))
						Continue For
					End If
				End If
				S = S.Replace(K, T(V, P, True, Stack))
			End If
		Next
		Return S
	End Function

	Public Shared Function LNG_Resources() As List(Of String)
		Dim S As New List(Of String)
		For Each F As String In List_Files(AppPaths.Dirs.StartupDir, "*.dat", True, True, IO.SearchOption.TopDirectoryOnly, False, False, False, "")
			' Files whose name contains "_tmp" are skipped, and the "lng_" prefix is stripped to
			' leave the language code.
			AddIf(S, Enthält(F, "_tmp") = False, Remove(File_Name(F), "lng_"))
		Next
		S.Sort()
		Return S
	End Function

	Public Shared Function LNG_All() As List(Of String)
		Dim S As New List(Of String)
		For Each I As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
			AddIfUnique(S, I.TwoLetterISOLanguageName, True)
		Next
		S.Sort()
		Return S
	End Function

	Public Shared Function LNG_Sort(ByVal L As List(Of String)) As List(Of String)
		Dim N As New List(Of String)
		For Each I As String In L
			' Entries become "name;code" so sorting orders by display name while keeping the code.
			N.Add(LNG_Name(I) & ";" & I)
		Next
		N.Sort()
		Return N
	End Function

	Public Function Item_Count() As Integer
		Dim C As Integer = 0
		For Each I As SavedEntry In Entries.Values
			IntHelper.IncrementIfTrue(C, ContainsNone(I.TXT, {"", c_Sprache.Empty}))
		Next
		Return C
	End Function

End Class

Public Module M_Sprache

	Public Function Ü(ByVal ID As String, ByVal ParamArray P() As String) As String
		Return Sprache.T(ID, P)
	End Function

	Public Function Ü(ByVal ID As String, ByVal P As IEnumerable(Of String)) As String
		' A Nothing parameter list is passed on as Nothing and replaced with an empty list inside
		' T.
		Return Sprache.T(ID, P?.ToList, True, 0)
	End Function

	Public Function LNG_Translated(ByVal S As String) As Integer
		Dim S2 As New c_Sprache(S)
		' Percentage of counted entries against the base language, capped at 100; e.g. 450 of 500
		' gives 90.
		Return CInt(Min(S2.Item_Count / Sprache_Basis.Item_Count * 100, 100))
	End Function

End Module
End Namespace
