' Builds Windows Forms filter strings for file types and runs the module's shared open, save and
' folder dialogs. DLG_Open and DLG_Save each set one option on their own dialog and then hand over
' to DLG_OS. DLG_OS sets the filter, start folder and file name, shows the dialog, writes the
' chosen folder back through the ByRef Dir and adds some file types to the recent list. The dialog
' objects live as long as the module, so DLG_OS resets filter, index, name and folder on every
' call.
Namespace Calleza
Module Dateidialoge
    Public D_Save As New SaveFileDialog
    Public D_Open As New OpenFileDialog
    Public D_Folder As New FolderBrowserDialog

    ''' <summary>
    ''' Returns description|pattern pairs joined by '|'. The {ft_...} placeholders go through
    ''' Sprache.Replace_Klammern, while the ANY and EXT results are returned untranslated.
    ''' </summary>
    Public Function Create_Filefilter(ByVal Typ As FileFormat, ByVal Optional Ext As String = "") As String
        Dim drawings = "*.dxf;*.svg;*.plt;*.gbr;*.drl", pics = "*.jpg;*.gif;*.png", Code = "*.nc;*.din;*.ngc;*.tap"
        ' PP.Endung is put in front of the CNC patterns when Code does not already contain it, so
        ' it appears in every filter built from Code.
        If Not Code.Enthält(PP.Endung) Then Code = "*." + PP.Endung + ";" + Code
        With Sprache
            Select Case Typ
                Case FileFormat.ANY
                    Return "Any file|*.*"
                Case FileFormat.Calleza
                    Return .Replace_Klammern("{ft_calleza}|*.e12;" + drawings + ";" + Code + ";" + pics + ";*.stl;*.txt;*.csv;*.xyz" +
                                       "|{ft_e12}|*.e12|{ft_drawings}|" + drawings + "|{ft_stl}|*.stl|{ft_cnc}|" + Code + "|{ft_pic}|" + pics + "|{ft_all}|*.*", "", Nothing, 0)
                Case FileFormat.CNC
                    Return .Replace_Klammern("{ft_cnc}|" + Code, "", Nothing, 0)
                Case FileFormat.CNC_SAVE
                    Return .Replace_Klammern("{ft_cnc}|*.", "", Nothing, 0) + PP.Endung
                Case FileFormat.Drawings
                    Return .Replace_Klammern("{ft_drawings}|" + drawings, "", Nothing, 0)
                Case FileFormat.PIC
                    Return .Replace_Klammern("{ft_pic}|" + pics, "", Nothing, 0)
                Case FileFormat.E12_DXF
                    Return .Replace_Klammern("{ft_e12}|*.e12|{ft_dxf}|*.dxf", "", Nothing, 0)
                Case FileFormat.EXT
                    Return Ext + " file|*." + Ext
                Case Else
                    ' Any other member takes its placeholder and pattern from its lowercased enum
                    ' name, so a member named Abc would yield "{ft_abc}|*.abc".
                    Return .Replace_Klammern("{ft_" + Typ.ToString.ToLowerInvariant + "}|*." + Typ.ToString.ToLowerInvariant, "", Nothing, 0)
            End Select
        End With
    End Function

    Public Function DLG_Open(ByVal Typ As FileFormat, ByRef Dir As String, Optional ByVal Name As String = "", Optional Parent As Object = Nothing, Optional ByVal Multi As Boolean = False) As Boolean
        D_Open.Multiselect = Multi
        Return DLG_OS(D_Open, Typ, Dir, Name, "", Parent)
    End Function

    Public Function DLG_Save(ByVal Typ As FileFormat, ByRef Optional Dir As String = "", Optional ByVal Name As String = "", Optional ByVal Ext As String = "", Optional Parent As Object = Nothing) As Boolean
        D_Save.OverwritePrompt = True
        Return DLG_OS(D_Save, Typ, Dir, Name, Ext, Parent)
    End Function

    Private Function DLG_OS(ByVal DLG As Object, ByVal Typ As FileFormat, ByRef Dir As String, ByVal Name As String, ByVal Ext As String, ByVal Parent As Object) As Boolean
        DLG_OS = False
        With DLG
            Try
                If Parent Is Nothing Then Parent = mw
                .Filter = Create_Filefilter(Typ, Ext)
                .FilterIndex = 0
                ' FileName is cleared so that a name from an earlier call on the shared dialog
                ' does not carry over.
                .FileName = ""
                If Dir_Exists(Dir) Then .InitialDirectory = Dir Else .InitialDirectory = ""
                If Name = "Reload" Then
                    .FileName = File_Name_Ext(Drawing_Reload_File)
                ElseIf Not Name = "" Then
                    ' Dir is put directly in front of Name, so it needs a trailing separator to
                    ' form a full path.
                    .FileName = Dir + Name + "." + Alt(Ext, Bis_First(Typ.ToString, "_"c, False))
                End If
                DLG_OS = (.ShowDialog = System.Windows.Forms.DialogResult.OK)
                If DLG_OS Then Dir = File_Dir(.Filename.ToString)
                If DLG_OS Then
                    If ContainsAny(File_Ext(.Filename.ToString), {"e12", "dxf", "svg", "stl", "gif", "jpg", "png", "nc", "txt"}) Then Update_Recent_File_List(.Filename.ToString)
                End If
            Catch ex As Exception
            End Try
        End With
    End Function
End Module
End Namespace
