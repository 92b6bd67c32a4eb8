' Starts a thread and waits until it has stopped, yielding the processor while it waits.
Namespace Calleza
Module Threads
    Public Sub Run(F As Threading.Thread)

        F.Start()
        While F.ThreadState <> Threading.ThreadState.Stopped
            Threading.Thread.Yield()
        End While
    End Sub

    Public Sub Run_Escapable(F As Threading.Thread)

        'Für Funktionen die aufgrund von Endlosschleifen nie enden. (EX: Hohlkehlen )

        F.Start()
        ' Application.DoEvents keeps the message loop running so key presses are handled, and the
        ' wait ends early once m_Tastatur.EscapePressed is set.
        While F.ThreadState <> Threading.ThreadState.Stopped AndAlso m_Tastatur.EscapePressed = False
            Threading.Thread.Yield()
            Application.DoEvents()
        End While

        If m_Tastatur.EscapePressed Then F.Abort()

    End Sub

End Module
End Namespace
