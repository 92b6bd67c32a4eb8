' Keeps named values keyed by rounded value and translated unit, so a number and unit can be
' looked up for their name. The list is saved and loaded as numbered setting keys.
Namespace Calleza
Public Class c_Fractions
	Private Class FractionEntry
		Public Name As String = ""
		Public Value As Double = 0.0
		Public Unit As Unit2 = Unit2.None
		Public Sub New(Settings As c_Setting, Item As Integer)
			Call Persist(Settings, Item)
		End Sub
		Public Sub New(Name As String, Value As Double, Unit As Unit2)
			Me.Name = Name
			Me.Value = Value
			Me.Unit = Unit
		End Sub
		Public Sub Persist(Settings As c_Setting, Item As Integer)
			Settings.SyncString(Name, "Fraction name " & Item + 1)
			Settings.SyncDouble(Value, "Fraction value " & Item + 1, , , , False)
			Settings.SyncDouble(Unit, "Fraction unit " & Item + 1, , , , False)
		End Sub
	End Class
	Private L As New List(Of FractionEntry)
	Private Function Get_Item(V As Double, U As Unit2) As FractionEntry
		For Each M In L
			If M.Value = V AndAlso M.Unit = U Then Return M
		Next
		Return Nothing
	End Function
	''' <summary>
	''' Values that are equal after rounding to 10 decimals share a key, and an existing entry with
	''' that key is replaced rather than duplicated.
	''' </summary>
	Public Sub Add(Name As String, V As Double, U As Unit2)
		V = Math.Round(V, 10)
		U = EH.Translate_Unit(U)
		L.Remove(Get_Item(V, U))
		L.Add(New FractionEntry(Name, V, U))
	End Sub
	Public Function Check(V As Double, U As Unit2) As String
		V = Math.Round(V, 10)
		U = EH.Translate_Unit(U)
		Dim M As FractionEntry = Get_Item(V, U)
		If M Is Nothing Then Return ""
		Return M.Name
	End Function
	Public Sub Persist(S As c_Setting)
		' Reads keys numbered from 1 until the first missing name, at most 1000, appending them to
		' the current list. Writing numbers the entries from 1 in list order.
		If S.IsReading Then
			For I = 0 To 999
				If Not S.Values.ContainsKey("Fraction name " & I + 1) Then Exit For
				L.Add(New FractionEntry(S, I))
			Next
		Else
			For I = 0 To L.Count - 1
				Call L(I).Persist(S, I)
			Next
		End If
	End Sub
End Class
End Namespace
