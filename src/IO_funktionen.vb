' Gathers file, folder and embedded-resource helpers, most of which report failure through their
' return value instead of throwing. Resource lookups go through the application's ResourceManager
' with case-insensitive names. File helpers wrap System.IO calls in Try blocks and give False, 0
' or an empty string on error. List_Files turns a folder into sorted strings that can carry size
' and date fields joined with ';', and Clear_Temp_Files depends on that layout to delete the least
' recently accessed files first. Dir_Create shows a message box on failure, and File_Copy reaches
' it whenever the target folder is missing.
Namespace Calleza
Public Module IO_funktionen

    Public File_Access_Lock As New Object()

    ''' <summary>
    ''' IgnoreCase is set on the shared ResourceManager and stays set for later lookups; a name with
    ''' no resource gives Nothing.
    ''' </summary>
    Public Function Get_Res(S As String) As Byte()
        With My.Resources.Resources.ResourceManager
            .IgnoreCase = True
            Get_Res = .GetObject(S)
        End With
    End Function

    Public Function Get_Res_Str(S As String) As String
        With My.Resources.Resources.ResourceManager
            .IgnoreCase = True
            Get_Res_Str = .GetString(S)
        End With
    End Function

    Public Function Get_Res_Img(S As String) As BinaryFile
        If Leer(S) Then
            Return Nothing
        End If

        ' Keeps the text before the first ';', drops any 'img_' and puts one back, so the lookup
        ' uses the prefixed key whether or not the caller wrote the prefix.
        S = "img_" & Remove(Bis_First(S, ";"c), "img_")

        If Not (Get_Res(S) Is Nothing) Then
            Return New BinaryFile(Get_Res(S), True, S)
        End If

        Return Nothing
    End Function

    Public Function List_Res(S As String) As List(Of String)
        List_Res = New List(Of String)

        ' The two True arguments let the invariant-culture set be created if needed and fall back
        ' to parent cultures; matching keys are sorted afterwards.
        For Each Entry As DictionaryEntry In My.Resources.Resources.ResourceManager.GetResourceSet(
        Globalization.CultureInfo.InvariantCulture, True, True)

            AddIf(List_Res, Begins_With(Entry.Key.ToString, S), Entry.Key.ToString)
        Next

        List_Res.Sort()
    End Function

    Public Function File_Exists(S As String) As Boolean
        If Leer(S) Then
            Return False
        End If

        Return IO.File.Exists(S)
    End Function

    ''' <summary>
    ''' Polls until the file opens for reading with FileShare.None, which fails while any other
    ''' handle has it open, retrying every 20 ms through DoEvents_Sleep. If Timeout seconds pass
    ''' first, or Timeout is 0 or less, the loop ends and End Function yields False.
    ''' </summary>
    Public Function File_Readable(S As String, Optional Timeout As Double = 5) As Boolean
        If Not File_Exists(S) Then
            Return False
        End If

        Dim Start As Date = Now

        While Sekunden(Start) < Timeout
            Dim Test As IO.FileStream = Nothing

            Try
                Test = New System.IO.FileStream(S, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                Test.Close()

                Return True
            Catch ex As Exception
                If Not (Test Is Nothing) Then
                    Test.Dispose()
                End If

                DoEvents_Sleep(20)
                Continue While
            End Try
        End While
    End Function

    ''' <summary>
    ''' Any exception from the delete is swallowed, so the file may still exist afterwards.
    ''' </summary>
    Public Sub File_Delete(S As String)
        Try
            If File_Exists(S) Then
                IO.File.Delete(S)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates the target folder and overwrites B. Nothing happens if A is missing, and copy errors
    ''' are only logged. True when B was written.
    ''' </summary>
    Public Function File_Copy(A As String, B As String) As Boolean
        ' When Dir_Create fails it shows a message box; the copy below is still tried and its
        ' exception lands in the Catch.
        If Not Dir_Exists(File_Dir(B)) Then
            Dir_Create(File_Dir(B))
        End If

        If File_Exists(A) Then
            Try
                IO.File.Copy(A, B, True)
                Return True
            Catch ex As Exception
                Debugging.Write("File_Copy(): Exception copying [] to []", {A, B})
            End Try
        End If
        Return False
    End Function

    Public Sub File_Rename(A As String, B As String)
        ' A is deleted only once the copy has succeeded, so a failed copy loses no data.
        If File_Copy(A, B) Then File_Delete(A)
    End Sub

    ''' <summary>
    ''' The yyMMdd_HHmmss format makes these strings sort in time order within one century, which
    ''' List_Files and Clear_Temp_Files rely on; any failure gives an empty string.
    ''' </summary>
    Public Function File_Access_Date(S As String) As String
        Try
            Return IO.File.GetLastAccessTime(S).ToString("yyMMdd_HHmmss")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function File_Creation_Date(S As String) As String
        Try
            Return IO.File.GetCreationTime(S).ToString("yyMMdd_HHmmss")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Length is converted to Integer inside the Try, so a missing file or a size beyond Integer's
    ''' range ends in the Catch and returns 0.
    ''' </summary>
    Public Function File_Size(S As String) As Integer
        Try
            Return New System.IO.FileInfo(S).Length
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' TempDir is joined to the file name without a separator, so it must already end with one.
    ''' </summary>
    Public Function Temp_File() As String
        Try
            Return AppPaths.Dirs.TempDir & Make_GUID() & ".tmp"
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Prefixes are added in the order size, creation date, access date, so an entry reads
    ''' access;creation;size;name for the enabled fields. Clear_Temp_Files asks for access date and
    ''' size with full paths, giving access;size;path, and the final sort puts the least recently
    ''' accessed file first.
    ''' </summary>
    Public Function List_Files(Dir As String, Optional Typ As String = "*.*", Optional Include_Dir As Boolean = True, Optional Include_Ext As Boolean = True,
                               Optional Optionen As IO.SearchOption = IO.SearchOption.TopDirectoryOnly, Optional Add_Access_Date As Boolean = False,
                               Optional Add_Creation_Date As Boolean = False, Optional Add_Size As Boolean = False, Optional Setting_Type As String = "") As List(Of String)
        Dim L As New List(Of String)

        If Not Dir_Exists(Dir) Then
            Return L
        End If

        For Each S As String In System.IO.Directory.GetFiles(Dir, Typ, Optionen)
            Dim New_S As String = S

            If Not Include_Dir Then
                If Include_Ext Then
                    New_S = File_Name_Ext(S)
                Else
                    New_S = File_Name(S)
                End If
            End If

            If Add_Size Then
                New_S = File_Size(S) & ";" & New_S
            End If

            If Add_Creation_Date Then
                New_S = File_Creation_Date(S) & ";" & New_S
            End If

            If Add_Access_Date Then
                New_S = File_Access_Date(S) & ";" & New_S
            End If

            ' With Setting_Type set, a c_Setting is built from each path with that type and the
            ' file is kept only when it is not Invalid.
            If Setting_Type = "" OrElse Not New c_Setting(S, True, "", "", False, Setting_Type).Invalid Then
                L.Add(New_S)
            End If
        Next

        L.Sort()
        Return L
    End Function

    ''' <summary>
    ''' The size limit is one twentieth of the free space on the drive whose name starts with Dir's
    ''' first character, or ULong.MaxValue when none matches. Files are deleted from the front of
    ''' the sorted list until the total is under the limit and at most Max_Files remain; 10 small
    ''' files with Max_Files 3 lose indices 0 to 6. Any exception, an empty Dir included, ends the
    ''' cleanup silently.
    ''' </summary>
    Public Sub Clear_Temp_Files(Dir As String, Max_Files As Integer)
        Dim Max_Größe As ULong
        Dim Size_Sum As Long = 0
        Dim L As List(Of String)

        Try
            Max_Größe = ULong.MaxValue

            For Each DriveInfo As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
                If DriveInfo.Name(0) = Dir(0) Then
                    Max_Größe = DriveInfo.AvailableFreeSpace / 20
                End If
            Next

            L = List_Files(Dir, , , , , True, , True)

            For Each S As String In L
                ' Field 1 is the size and field 2 the path in the access;size;path layout from
                ' List_Files.
                Size_Sum += FieldInt(S, 1, ";"c, 0)
            Next

            For S = 0 To L.Count - 1
                ' S >= L.Count - Max_Files holds once the files from index S onward number
                ' Max_Files or fewer.
                If Size_Sum < Max_Größe AndAlso S >= L.Count - Max_Files Then
                    Exit Sub
                End If

                File_Delete(FieldAt(L(S), 2, ";"c, ""))
                Size_Sum -= FieldInt(L(S), 1, ";"c, 0)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Function Dir_Create(S As String) As String
        ' Verzeichnis anlegen und Namen zurückgeben, Rückgabewert leer bei Fehler
        Dim Requested As String = S

        Try
            If Not Dir_Exists(S) Then
                IO.Directory.CreateDirectory(S)

                ' Checks again after CreateDirectory, so a folder that still does not exist counts
                ' as a failure.
                If Not Dir_Exists(S) Then
                    S = ""
                End If
            End If
        Catch ex As Exception
            S = ""
        End Try

        ' The message uses Requested because S has been blanked on failure.
        If Leer(S) Then
            MsgBox(Strings.Format("Ordner [] kann nicht erzeugt werden!<nl>Netzlaufwerk nicht verfügbar?<nl>Eingeschränkte Zugriffsrechte?", Requested))
        End If

        Return S
    End Function

    ''' <summary>
    ''' An exception reaches End Function without a Return, which yields False.
    ''' </summary>
    Public Function Dir_Exists(ByVal S As String) As Boolean
        Try
            Return IO.Directory.Exists(S)
        Catch
        End Try
    End Function

End Module
End Namespace
