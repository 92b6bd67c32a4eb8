Namespace Calleza
''' <summary>
''' Collects one property of the selected items for a field of the main window: C counts the
''' distinct values, S and V hold the first one, MIN and MAX the smallest and largest number
''' (Double.MinValue while no number was added).
''' </summary>
Public Class SelectionState
    Private ReadOnly Values As New List(Of Object)
    Public MIN As Double = Double.MinValue
    Public MAX As Double = Double.MinValue

    ''' <summary>Adds the value of one item; Applies False leaves it out.</summary>
    Public Sub Add(Value As Object, Optional Applies As Boolean = True)
        If Not Applies OrElse Values.Contains(Value) Then Exit Sub
        Values.Add(Value)
        If TypeOf Value Is Double Then
            Dim D As Double = CDbl(Value)
            If MIN = Double.MinValue OrElse D < MIN Then MIN = D
            If MAX = Double.MinValue OrElse D > MAX Then MAX = D
        End If
    End Sub

    Public ReadOnly Property C As Integer
        Get
            Return Values.Count
        End Get
    End Property

    Public ReadOnly Property S As String
        Get
            If Values.Count = 0 Then Return ""
            Return CStr(Values(0))
        End Get
    End Property

    Public ReadOnly Property V As Double
        Get
            If Values.Count = 0 Then Return 0
            Return CDbl(Values(0))
        End Get
    End Property
End Class
End Namespace
