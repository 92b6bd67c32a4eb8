Imports Xunit
Imports Calleza
Imports System.Windows.Forms
Imports Tests.ControllerTests

Namespace Tests
    ''' <summary>
    ''' The machine-control window (dlg_CNC) and its settings dialog against the stand-in board,
    ''' driven through the window's own handlers as a click raises them.
    ''' </summary>
    Public Class MachineWindowTests
        Private Shared Gezeigt As Boolean

        ''' <summary>The window connected to the stand-in: its first showing connects, as at start.</summary>
        Private Shared Function Fenster(D As Device) As CncDialog
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            Globale_Variablen.CncMachine = New CncController With {.Port = D.Host}
            Dim W = Globale_Variablen.dlg_CNC
            If Gezeigt Then
                Globale_Variablen.CncMachine.Init() : W.Show()
                W.Timer25Ms.Start() : W.Timer100Ms.Start() : W.TProgstart.Start()
            Else
                Gezeigt = True : W.Show()
                Warte(Function() Globale_Variablen.CncMachine.Active, 5)
            End If
            W.Starte_Aufgabe(ProbeMode.CNC, True)
            Return W
        End Function

        Private Shared Sub Schliessen(W As CncDialog)
            W.Timer25Ms.Stop() : W.Timer100Ms.Stop() : W.TProgstart.Stop()
            Disconnect(Globale_Variablen.CncMachine)
            W.Hide()
        End Sub

        ''' <summary>Pumps the window's messages until B holds or S seconds pass.</summary>
        Private Shared Function Warte(B As Func(Of Boolean), S As Double) As Boolean
            Dim T = Now
            While Not B() AndAlso (Now - T).TotalSeconds < S
                Application.DoEvents() : Threading.Thread.Sleep(5)
            End While
            Return B()
        End Function

        ''' <summary>A left click on a button, as the mouse gives it.</summary>
        Private Shared Sub Klick(C As Control)
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
        End Sub

        <Fact>
        Public Sub Play_Runs_The_Open_Program_To_Its_End_Position()
            Using D As New Device
                Dim W = Fenster(D)
                Dim M = Globale_Variablen.CncMachine
                Dim F = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".nc")
                IO.File.WriteAllLines(F, {"G90 G21", "G0 X0 Y0 Z2", "G1 Z-1 F3000", "G1 X4 Y-2", "G0 Z3", "M5"})
                Try
                    Assert.True(M.Active)
                    M.Open(F)
                    Klick(W.CNC_BTN_Play)
                    Assert.True(M.Req_Prog_Start)
                    Assert.True(Warte(Function() Not M.Req_Prog_Start AndAlso Not M.Modus(ControlMessage.Programm), 20))
                    ' X4 Y-2 Z3 at 3200 steps per 5 mm.
                    Assert.Equal("pos 2560 -1280 1920", D.Ask("pos"))
                    Assert.Equal(0, M.Aktuelle_Zeile)
                Finally
                    Schliessen(W)
                    IO.File.Delete(F)
                End Try
            End Using
        End Sub
    End Class
End Namespace
