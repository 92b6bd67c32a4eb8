Namespace Calleza
''' <summary>
''' Outcome of a console or program command: Valid when it was recognised, Go_On False when the run
''' must stop after it, Delay the seconds it adds to the time estimate.
''' </summary>
Public Structure CMD_Result
    Public Valid As Boolean
    Public Go_On As Boolean
    Public Delay As Double
    Public Sub New(Valid As Boolean, Go_On As Boolean, Delay As Double)
        Me.Valid = Valid : Me.Go_On = Go_On : Me.Delay = Delay
    End Sub
End Structure
End Namespace
