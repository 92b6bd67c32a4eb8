' One table row. It keeps its column definition, creates one c_Zelle per input string, and stores
' indentation, selection flags and three tag fields. A colour or font given to the constructor is
' copied into each of the row's cells.
Namespace Calleza
Public Class c_Zeile
    Public Spaltendef As New c_Spalten_Def
    Public Zellen As New List(Of c_Zelle)
    Public Einrückung As Integer = 0
    Public Selectable As Boolean = True
    Public Selected As Boolean = False
    Public Tag_S As String = ""
    Public Tag_O = Nothing
    Public Tag_I As Integer = 0
    ''' <summary>
    ''' Colour and font are applied after the cells exist, because Set_Color and Set_Font only
    ''' change cells already in Zellen. An unset Color or an empty font name leaves each cell's own
    ''' defaults.
    ''' </summary>
    Public Sub New(Spaltendef As c_Spalten_Def, Zellen() As String, Optional Einrückung As Integer = 0, Optional Tag_S As String = "", Optional Tag_O As Object = Nothing, Optional Tag_I As Integer = 0, Optional Farbe As Color = Nothing, Optional Font As String = "", Optional Selectable As Boolean = True, Optional Bold As Boolean = False)
        Me.Spaltendef = Spaltendef
        For Each Z In Zellen
            Me.Zellen.Add(New c_Zelle(Z))
        Next
        Me.Einrückung = Einrückung
        Me.Tag_S = Tag_S
        Me.Tag_O = Tag_O
        Me.Tag_I = Tag_I
        If Not Farbe = Nothing Then Set_Color(Farbe)
        If Not Font = "" Then Set_Font(Font, Bold)
        Me.Selectable = Selectable
    End Sub
    Public Sub Set_Color(C As Color)
        For i = 0 To Zellen.Count - 1
            Zellen(i).Farbe = C
        Next
    End Sub
    ''' <summary>
    ''' The constructor calls this only when a font name is given, so its Bold argument has no
    ''' effect with an empty Font.
    ''' </summary>
    Public Sub Set_Font(F As String, Bold As Boolean)
        For i = 0 To Zellen.Count - 1
            Zellen(i).Font_Name = F
            Zellen(i).Bold = Bold
        Next
    End Sub
End Class
End Namespace
