' Shows a grid of picture buttons and returns the user's choice in SelectedPicture. The buttons
' cover fixed names plus the SVG files in AppPaths.Dirs.Kundenbilder. A click arrives as a global
' change event whose name starts with ID; adding a file copies it into that folder. Either way the
' dialog hides itself, which also detaches the global handler.
Namespace Calleza
Public Class SvgPickerDialog
    Public SelectedPicture As String = ""
    Public ID As String = "BS_"
    Private Sub _L() Handles Me.Load
        Dim X As Integer = 1, Y As Integer = 1
        Dim L As New List(Of String)(New String() {"None", "", "Spindle", "Compressor", "Clamp", "Cylinder", "Flood", "Light", "Mist", "Vac", "Ventil", "Toolchange"})
        L.AddRange(List_Files(AppPaths.Dirs.Kundenbilder, "*.svg", False, False, IO.SearchOption.TopDirectoryOnly, False, False, False, ""))
        For Each PF As String In L
            Dim B As New ImageButton(ID & PF, PF, "", New Size(80, 80), "X=" & Post_Inc(X, 1, Integer.MaxValue) & ";Y=" & Y & ";NO_TEXT;NO_TIP", PF, Y <> 0, Me)
            ' Row 1 holds two buttons before wrapping at X=3; later rows hold five, wrapping once
            ' X passes 5.
            If (X = 3 AndAlso Y = 1) OrElse (X > 5) Then X = 1 : Y += 1
        Next
        Btn_Add_SVG_Pic.LayoutKey = "X=1;Y=" & Y + 1 & ";L=5"
        RemoveHandler Global_Events.Change, AddressOf _C
        AddHandler Global_Events.Change, AddressOf _C
    End Sub
    Private Sub _V() Handles Me.VisibleChanged
        ' Only a visible dialog listens for picks; hiding it detaches the global handler.
        RemoveHandler Global_Events.Change, AddressOf _C
        If Visible Then AddHandler Global_Events.Change, AddressOf _C
    End Sub
    Private Sub _SN() Handles Me.Shown
        ControlFields.Grid_Layout(Me, "RS", Nothing)
    End Sub
    Private Sub _C(e As eInfo)
        ' Any event whose name has the ID prefix counts as a pick, and its ContentType becomes the
        ' selection.
        If Not e.Name.StartsWith(ID) Then Exit Sub
        SelectedPicture = e.ContentType
        Visible = False
    End Sub
    Private Sub Add(e As eInfo) Handles Btn_Add_SVG_Pic.Changed
        Dim D As FileFormat = FileFormat.SVG, s As String = ""
        If DLG_Open(D, s, "", Me, False) Then
            ' The chosen file is copied into the picture folder first, so the selected name refers
            ' to a file there.
            File_Copy(D_Open.FileName, AppPaths.Dirs.Kundenbilder & "\" & File_Name_Ext(D_Open.FileName))
            SelectedPicture = File_Name(D_Open.FileName)
            Visible = False
        End If
    End Sub
End Class
End Namespace
