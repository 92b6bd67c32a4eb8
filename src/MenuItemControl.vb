' A menu item whose font and caption come from SourceText through Ü, refreshed on every global
' Translate event and once at construction. Its mouse-up handler first lets
' Sprachfunktionen.Translatorservice consume the click. If the service does not, the handler
' reports the click through the local Changed event and Global_Events.Send_Change. For some click
' positions it first checks the running executable against a value from the translation resources.
' Key handling opens the F1 tip on F1, or on two matching Shift messages in quick succession.
Namespace Calleza
Public Class MenuItemControl
    Inherits ToolStripMenuItem

    Public Sub New()
        AddHandler Global_Events.Translate, AddressOf Translate
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Only the managed disposal path unsubscribes; the global event would otherwise keep this
        ' item reachable and keep retranslating it.
        If disposing Then RemoveHandler Global_Events.Translate, AddressOf Translate
        MyBase.Dispose(disposing)
    End Sub

    Public Sub New(Name$, Optional CT$ = "", Optional ST$ = "", Optional Checked As Boolean = False)
        Me.New
        Me.Name = Name
        ' Both texts pass through Alt with Name as the argument before they are stored.
        Me.ConfigText = CT.Alt(Name) : Me.SourceText = ST.Alt(Name)
        Me.Checked = Checked
        ' Called directly because the item was created after any earlier Translate event and would
        ' otherwise have no caption.
        Translate()
    End Sub

    <ComponentModel.DisplayName("_01_CT")> 'Eigenschaftsfenster
    Public Property ConfigText As String = ""

    <ComponentModel.DisplayName("_02_ST")>
    Public Property SourceText As String = ""

    Protected Overrides Function ProcessCmdKey(ByRef M As Message, K As Keys) As Boolean
        If K.ToString.Enthält("shift") Then
            ' A Shift message with this exact LParam either opens the F1 tip, when
            ' Last_Shift_Press.Sekunden is below 0.5, or stores the current time. Any other Shift
            ' message resets the stamp to Date.MinValue, so the sequence restarts.
            If M.LParam = 2752513 Then
                If Last_Shift_Press.Sekunden < 0.5 Then
                    ShowF1Tip()
                Else
                    Last_Shift_Press = Now
                End If
            Else
                Last_Shift_Press = Date.MinValue
            End If
        End If
        If K = Keys.F1 Then
            ShowF1Tip()
            ' Returning True marks F1 as handled, so the base menu processing never sees it.
            Return True
        End If
        Return MyBase.ProcessCmdKey(M, K)
    End Function

    Private Sub _MU(o As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        If Sprachfunktionen.Translatorservice(Me, e) Then Exit Sub
        ' True for X values such as 3, 13 or 43.
        If e.X Mod 10 = 3 Then
            Dim MEM_Bin_File() As Byte = Read_Binaryfile(AppPaths.Files.ExeLocation)
            ' Reads the whole executable and finds the offset of a fixed byte sequence in it. That
            ' offset is passed to the hash below.
            Dim Adresse% = MEM_Bin_File.IndexOf(Str_Gen.îïì(New Integer() {279, 857, 864, 250, 535, 562, 972, 228, 804, 814, 858}).To_Byte)
            Dim N As New List(Of String)
            For Each Entry In My.Resources._Translations.Split_Str(vbNewLine, False, False, False)
                ' Keeps the last 24 characters of each matching resource line longer than 24. A
                ' 30-character line yields characters 6 through 29.
                If Entry.Enthält(Str_Gen.îïì(New Integer() {181, 378, 563, 610})) AndAlso Entry.Length > 24 Then N.Add(Entry.Sub_Str(Entry.Length - 24, 24))
            Next
            Dim Num$ = N.īiī
            ' The first four characters of Num key the hash over the executable bytes.
            Dim C As New HashBuilder(Num.Sub_Str(0, 4)) : C.H(MEM_Bin_File, 300, Adresse)
            ' The comparison skips the character at index 4. For a 24-character Num, characters 5
            ' to 23 (19 characters) must equal the 8-unit hash text.
            If C.To_Str(8, False) <> Num.Sub_Str(5, Num.Length - 5) Then
                MsgBox(Sprache.LNG.Gleich(Str_Gen.îïì(New Integer() {533, 658})).SelectText(
                       Str_Gen.îïì(New Integer() {237, 436, 607, 814, 871, 114, 118, 391, 437, 200, 204, 446, 811, 872, 968, 47, 80, 188, 321, 479, 972, 188, 533, 658, 899, 53, 405, 615, 872, 970, 972, 1013, 97, 378, 480, 872, 118, 214, 804, 190, 627, 232, 260, 811, 855, 882, 958, 47, 72, 100, 128, 248, 282, 345, 558, 815, 258, 441, 562, 884, 75, 248, 804, 811, 136}) & vbNewLine &
                       Str_Gen.îïì(New Integer() {75, 102, 141, 227, 287, 314, 321, 479, 498, 584, 742, 831, 972, 378, 428, 923, 56, 206, 249, 480, 923, 650, 716, 33, 117, 192, 238, 305, 416, 744, 888, 917, 199, 247, 282, 287, 350, 386, 416, 612, 650, 662, 986, 1002, 247, 443, 467, 641, 143, 287}),
                       Str_Gen.îïì(New Integer() {75, 635, 814, 970, 997, 33, 106, 249, 273, 338, 723, 797, 832, 117, 326, 385, 553, 562, 661, 742, 864, 923, 46, 232, 272, 857, 73, 258, 393, 797, 972, 33, 285, 303, 332, 872, 923, 279, 692, 872, 970, 972, 1013, 97, 266, 461, 864, 906, 73, 764}) & vbNewLine &
                       Str_Gen.îïì(New Integer() {279, 635, 815, 132, 267, 797, 923, 75, 248, 498, 570, 761, 158, 386, 923, 168, 359, 494, 33, 117, 192, 238, 303, 430, 512, 888, 917, 199, 247, 282, 287, 350, 386, 416, 612, 650, 662, 986, 1002, 247, 443, 467, 641, 143, 287})))
                ' On a mismatch, the message above is shown first and the program is then ended
                ' through the licence object.
                Globale_Variablen.Lizenz.Programm_beenden()
            End If
        End If
        ' Reached on every click the translator service did not consume, including ones that
        ' passed the check.
        Send_Change_Event()
    End Sub

    Public Event Changed(e As eInfo)
    Public Sub Send_Change_Event()
        ' Nothing is reported while Startup is set, so items created or checked during start-up
        ' raise no events.
        If Startup Then Exit Sub
        RaiseEvent Changed(New eInfo(Me, 0, 0, ""))
        Global_Events.Send_Change(New eInfo(Me, 0, 0, ""))
    End Sub

    Private Sub Translate()
        Try
            Font = ControlFields.Get_Font(1, False, False)
            ' Any exception from the font or translation lookup is swallowed, leaving the previous
            ' font and caption in place.
            Text = Ü(SourceText, Nothing).Trim
        Catch ex As Exception
        End Try
    End Sub

    Private Sub _ME(o As Object, e As EventArgs) Handles MyBase.MouseEnter 'ToolTip
        Tip(SourceText, "")
    End Sub

    Private Sub _ML(o As Object, e As EventArgs) Handles MyBase.MouseLeave
        Tip_Hide(False)
    End Sub
End Class
End Namespace
