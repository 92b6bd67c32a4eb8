' Backs up and restores settings files as a ZIP archive picked through the save or open dialog.
' Config_Files is the list both directions use: Zip_Settings stores each existing file under its
' bare file name, and UNZip_Settings extracts only the entries whose name matches one of those
' files into the profile directory.
Imports System.IO.Compression

Namespace Calleza
Public Module Zipper

    ''' <summary>
    ''' The paths are read once, when the module is first initialised.
    ''' </summary>
    Public Config_Files As String() = {AppPaths.Files.CAM_Path, AppPaths.Files.Tool, AppPaths.Files.ModeDir, AppPaths.Files.PP_Path, AppPaths.Files.CNC_Working, AppPaths.Files.CNC_Current_Settings, AppPaths.Files.Tools_Def(False)}

    Public Sub Zip_Settings()
        Dim FI As FileFormat = FileFormat.ZIP
        Dim D As String = ""
        If DLG_Save(FI, D, "Einstellungen Calleza V13", "zip", Nothing) Then
            ' ZipFile.Open in Create mode fails on an existing file, so any old archive is removed
            ' first.
            File_Delete(D_Save.FileName)
            Dim Archive As ZipArchive = ZipFile.Open(D_Save.FileName, ZipArchiveMode.Create)
            For Each S As String In Config_Files
                If File_Exists(S) Then
                    Archive.CreateEntryFromFile(S, File_Name_Ext(S))
                End If
            Next
            ' Disposing the archive writes its central directory; the file is incomplete before
            ' this.
            Archive.Dispose()
            Archive = Nothing
        End If
    End Sub

    Public Sub UNZip_Settings()
        Dim FI As FileFormat = FileFormat.ZIP
        Dim D As String = ""
        If DLG_Open(FI, D, "", Nothing, False) Then
            Dim Archive As ZipArchive = ZipFile.OpenRead(D_Open.FileName)
            Dim R As Boolean = False
            For Each e As ZipArchiveEntry In Archive.Entries
                If Config_Files.Any(Function(x)
                                        Return File_Name_Ext(x) = e.Name
                                    End Function) Then
                    ' ExtractToFile without overwrite fails on an existing file, hence the delete.
                    File_Delete(AppPaths.Dirs.ProfileDir & e.Name)
                    e.ExtractToFile(AppPaths.Dirs.ProfileDir & e.Name)
                    R = True
                End If
            Next
            Archive.Dispose()
            If R Then
                ' Dont_Save is set as soon as at least one file was restored, before the restart
                ' message is shown.
                Dont_Save = True
                Dialogs.Show_Message("MSG_Setup_Restore_Restart", Nothing, True)
            Else
                Dialogs.Show_Message("MSG_Setup_Restore_Fail", Nothing, True)
            End If
            Archive = Nothing
        End If
    End Sub

End Module
End Namespace
