' Declares a four-step integer scale ordered from None upward.
Namespace Calleza

    Public Enum Level As Integer
        ''' <summary>
        ''' Zero makes None the default of any unassigned Level.
        ''' </summary>
        None = 0
        Low = 1
        Medium = 2
        High = 3
    End Enum

End Namespace
