Namespace Calleza

    ''' <summary>Loads G-code programs into the machine-control window (CncController.Open).</summary>
    Public Class c_Program_Loader

        ''' <summary>The window shows no lines of the old program while the new one is parsed.</summary>
        Public Sub Prepare()
            CNC_WND.CNC_LST_Code.Items = Nothing
        End Sub

    End Class

End Namespace
