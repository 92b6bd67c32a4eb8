Namespace Calleza
''' <summary>
''' Lets a message dialog wait for the machine's OK button: while Waiting_For_OK is set, an OK
''' press sets CncMachine.Req_DLG_Close.
''' </summary>
Public Class c_Dialog_Sync
    Public ReadOnly Lock_Object As New Object
    Public Waiting_For_OK As Boolean
End Class
End Namespace
