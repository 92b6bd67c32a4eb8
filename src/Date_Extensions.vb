' Measures the time since a Date by subtracting OLE Automation day values from Now and scaling the
' days, and builds a restartable timeout on it.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Namespace Calleza
Module Date_Extensions

Function Tage(ByVal D As Date) As Double
    Return Now.ToOADate - D.ToOADate
End Function


Function Stunden(ByVal D As Date) As Double
    Return (Now.ToOADate - D.ToOADate) * 24
End Function

Function Millisekunden(ByVal D As Date) As Double
    Return (Now.ToOADate - D.ToOADate) * 1000 * 60 * 60 * 24
End Function

<Runtime.CompilerServices.Extension> Function Sekunden(ByVal D As Date) As Double
    Return (Now.ToOADate - D.ToOADate) * 60 * 60 * 24
End Function

<Runtime.CompilerServices.Extension> Public Function Valid(ByVal D As Date) As Boolean
    Return D <> #12:00:00 AM#
End Function

''' <summary>
''' When more than T seconds have passed since D, D restarts at Now and the result is True;
''' otherwise D is left alone and the result is False.
''' </summary>
<Runtime.CompilerServices.Extension> Public Function Timeout(ByRef D As Date, ByVal T As Double) As Boolean

    If T < ((Now.ToOADate - D.ToOADate) * 60 * 60 * 24) Then D = Now : Return True

End Function


End Module
End Namespace
