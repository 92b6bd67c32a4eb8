Namespace Calleza

    ''' <summary>
    ''' The program's version numbers and which of the two programs this process is.
    ''' </summary>
    Public Module Version

        ''' <summary>Program version, compared with the update server's.</summary>
        Public Const Number As Double = 13.021

        ''' <summary>Highest file and settings version this program writes and reads.</summary>
        Public Const File_Version As Integer = 13021

        Public Const VS As Integer = File_Version

        Public Const Tool_Version As Double = 13.021

        Public Const Build As Integer = 1

        Public ReadOnly Datum As Date = New Date(2026, 12, 1)

        Public ReadOnly Property Number_Str As String
            Get
                Return Microsoft.VisualBasic.Format(Number, "0.000")
            End Get
        End Property

        Public ReadOnly Property Rechte_JJJJMMDD As Integer
            Get
                Return CInt(Datum.ToString("yyyyMMdd"))
            End Get
        End Property

        ''' <summary>
        ''' The machine-control program is the same assembly started under the CNC program's name.
        ''' </summary>
        Public Function CNC_Mode() As Boolean
            Return IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) = Str_Gen.Decode({56, 215, 287, 386, 480, 593, 855, 121, 250, 379, 384, 972, 166})
        End Function

    End Module

End Namespace
