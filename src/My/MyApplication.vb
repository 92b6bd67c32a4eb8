' Sets up the application's global state at startup and handles any exception that nothing else
' catches. Startup runs in a fixed order: display zoom and scale, inch units if the language calls
' for them, tool parameters, keys and undo, then CAM and CNC settings, and finally units, post
' processor, TLS and registry. The exception handler always ends the application and picks one of
' three ways to tell the user.
Imports Calleza

Namespace My
    Partial Class MyApplication


        ' Dieses Ereignis wird nach dem Start der Anwendung ausgelöst, vor
        ' dem Erstellen von Formularen und vor der Anzeige von Startbildschirmen
        Private Sub MyApplication_Startup(ByVal o As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            modul_paint.Screen.ZoomLevel = 1
            Set_Cursor(True)

            Randomize()

            ' Screen height divided by 1200, held to at least 1, then passed to Runden with 0.1;
            ' 1440 pixels gives 1.2, while 1080 gives 0.9, which Max lifts to 1.
            Scale = Runden(Max(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 1200, 1), 0.1)

            ' Without inch, the four unit variables keep whatever values they already have.
            If LNG_Inch() Then
                Length_Calleza = Unit2.Inch
                Length_CNC = Unit2.Inch

                Feed_Calleza = Unit2.inch_min
                Feed_CNC = Unit2.inch_min
            End If

            ' The tool parameters read lengths through the units; they are made again below once
            ' the settings are read.
            EH = New c_Units
            Init_TP()

            KEYS_Init()

            UNDO_CLR()

            AppPaths.Files.V12_Update_Copy()

            CAMX = New c_CAM

            Standards.OS(CStr(AppPaths.Files.ModeDir()), True)

            ' The built-in resource configuration is applied before the CAM file on disk.
            Setup_CAM("", True, My.Resources.CAM_Base_Config)
            Setup_CAM(AppPaths.Files.CAM_Path, True, "")

            State_CAM(True)

            CncMachine.OS_Settings(AppPaths.Files.CNC_Working, True, "", "")

            CncMachine.OS_State(AppPaths.Files.CNC_Current_Settings, True)

            EH = New c_Units
            PP = New PostProcessor
            TLS.Open()
            Check_Registry()

            GC.Collect()

        End Sub

        Private Sub _UnhandledException(o As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Dont_Save is set and ExitApplication is true before any branch, so every path below
            ' ends the application.
            Dont_Save = True
            e.ExitApplication = True

            ' Out of memory is detected only by the message text, and it gets a short notice with
            ' no report.
            If Enthält(e.Exception.Message, "System.OutOfMemoryException") Then
                MsgBox("Nicht genug Arbeitsspeicher")
                Return
            End If

            ' When the running version is not the newest, the user only sees a message and no
            ' report is offered.
            If Newest_Update() <> Calleza.Version.Number Then
                MsgBox("Ein Fehler ist aufgetreten :-(" & vbCrLf &
                       "Schaue auf meiner Homepage ob es eine neue Version gibt, eventuell ist das Problem schon behoben." & vbCrLf &
                       "Exception: " & e.Exception.Message & vbCrLf & vbCrLf &
                       "Source: " & e.Exception.Source)

                Return
            End If

            With dlg_Error
                .ER_txt_Error.Text = "Exception: " & e.Exception.Message & vbCrLf & vbCrLf & "Source: " & e.Exception.Source
                If .ShowDialog() = DialogResult.OK Then
                    ' A report is sent only when the dialog returns OK, and its checkboxes decide
                    ' what goes into it.
                    Call Report_Error(e.Exception, .ER_txt_Comment.Text, .CHK_Comment.Checked, .CHK_Config.Checked, .CHK_Project.Checked, .CHK_Files.Checked)
                End If
            End With


        End Sub


    End Class
End Namespace
