Namespace Calleza
''' <summary>Collects the words of one G-code line and writes them sorted by their order.</summary>
Public Class c_Gcode_Writer
    Private Words As New List(Of Tuple(Of String, Integer))

    Public Sub Add(Text As String, Order As Integer)
        If Text <> "" Then Words.Add(New Tuple(Of String, Integer)(Text, Order))
    End Sub

    ''' <summary>
    ''' Adds the coordinate's word when it is enabled, its value defined and its text changed or
    ''' repeating. A text that begins with a letter (rapid feed, Z up/down command) is written as
    ''' it stands, a number gets the coordinate's letter. LastText takes the new text.
    ''' </summary>
    Public Sub Check(C As c_Coordinate, Value As Double, NewText As String, ByRef LastText As String)
        Dim T As String = NewText.Trim
        If C.Enable AndAlso Value <> Double.MinValue AndAlso T <> "" AndAlso (NewText <> LastText OrElse C.Repeat) Then
            Add(If(Char.IsLetter(T(0)), T, C.Name & T), C.Order)
        End If
        LastText = NewText
    End Sub

    Public Sub Write_Output_Str()
        Gcode.Write_Code_Line(String.Join(PP.Delimiter, Words.OrderBy(Function(x) x.Item2).Select(Function(x) x.Item1)) & PP.Line_End)
    End Sub
End Class
End Namespace
