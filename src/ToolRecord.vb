' Holds one tool as an ordered list of presets plus an optional picture; the first preset is the
' base set (named "DEF_PS" when created here), and later ones are variants whose Base points to
' it. Set_D and Set_S use Relevant_PS to pick the base or the selected variant, record an undo
' step and mark the record dirty. Name, Number, Locked and Kind always read the base set. Dirty
' clears the cached hashes and notifies TLS. Snapshot rebuilds the hash from picture and presets
' and writes a snapshot file named by it.
Imports System.Drawing.Drawing2D
Imports Calleza.Bitmapfunktionen
Imports System.Math

Namespace Calleza

    Public Class ToolRecord

        ''' <summary>
        ''' Optional picture; Snapshot hashes it separately, and Export copies it to a file next to
        ''' the export.
        ''' </summary>
        Public BMP As Bitmap = Nothing

        Public Is_Leftover As Boolean = False

        ''' <summary>
        ''' Index 0 is the base set; Base_PS, Copy and Serialize depend on this order.
        ''' </summary>
        Public Items As New List(Of ToolPreset)

#Region "PS Verwaltung"

        ''' <summary>
        ''' Marks the record dirty even when S already exists and nothing is added; each new preset
        ''' takes the current base set as its Base.
        ''' </summary>
        Public Sub PS_Add(ByVal S As String)

            Dirty()

            If Not PS_Exists(S) Then
                Items.Add(New ToolPreset(Base_PS(), S))
            End If

        End Sub

        Public Sub PS_Rename(ByVal S As String, ByVal Alt As String)

            Dirty()

            ' The base set keeps its "DEF_PS" name, and an existing target name blocks the rename;
            ' when Alt is not found, Get_PS returns the selected or base preset instead.
            If Not PS_Exists(S) AndAlso Get_PS(Alt).Name <> "DEF_PS" Then
                Get_PS(Alt).Name = S
            End If

        End Sub


        Public Sub PS_Delete(ByVal S As String)

            Dirty()

            ' Removes every preset whose name matches S according to Strings.Gleich.
            Items.RemoveAll(Function(x) Strings.Gleich(x.Name, S))

        End Sub


        ''' <summary>
        ''' Copies the base set's numbers into the variant's undefined numbers for properties that
        ''' are not base-only, so the variant holds its own values; text entries and the base set
        ''' are not changed.
        ''' </summary>
        Public Sub PS_Decouple(ByVal S As String)

            If PS_Exists(S) Then
                Dim Temp As ToolPreset = Get_PS(S)

                If Not Temp.Is_Base() Then
                    Dim Base As ToolPreset = Base_PS()

                    For E As ToolProperty = ToolProperty.None To ToolProperty.Last

                        If Not Tool_Init.TP(E).Is_Base AndAlso
                            Temp.Items(E).Number = Double.MinValue Then
                            Temp.Items(E).Number = Base.Items(E).Number
                        End If

                    Next

                End If
            End If

        End Sub


        ''' <summary>
        ''' Names come in list order, base set first.
        ''' </summary>
        Public Function PS_List() As List(Of String)

            Dim Temp As New List(Of String)

            For Each X In Items

                Temp.Add(X.Name)

            Next

            Return Temp

        End Function


        Public Function PS_Exists(ByVal S As String) As Boolean

            Return Items.Any(Function(x) Strings.Gleich(x.Name, S))

        End Function


        Public Function Relevant_PS(ByVal E As ToolProperty) As ToolPreset

            ' Properties marked Is_Base in Tool_Init are always edited in the base set; all others
            ' in the selected preset.
            If Tool_Init.TP(E).Is_Base Then Return Base_PS()

            Return Selected_PS()

        End Function


        ''' <summary>
        ''' An empty or unknown TLS.ActivePs selects the base set.
        ''' </summary>
        Public Function Selected_PS() As ToolPreset
            If TLS.ActivePs <> "" AndAlso
               Items.Any(Function(x) Strings.Gleich(x.Name, TLS.ActivePs)) Then

                Return Get_PS(TLS.ActivePs)
            Else
                Return Base_PS()
            End If

        End Function

        ''' <summary>
        ''' Needs at least one preset, since Enumerable.First throws on an empty list.
        ''' </summary>
        Public Function Base_PS() As ToolPreset

            Return Items.First

        End Function

        Public Function Get_PS(ByVal S As String) As ToolPreset
            ' An empty name means the selected preset, and an unknown name falls back to the base
            ' set instead of returning Nothing.
            If S = "" Then Return Selected_PS()

            Dim Found As ToolPreset = Items.Find(Function(x) Strings.Gleich(x.Name, S))
            If Found Is Nothing Then Return Base_PS()
            Return Found

        End Function


        ''' <summary>
        ''' Returns -1 when no preset matches.
        ''' </summary>
        Public Function Get_PS_Index(ByVal S As String) As Integer

            Return Items.FindIndex(Function(x) Strings.Gleich(x.Name, S))

        End Function

#End Region

#Region "Gleichnames"

        ''' <summary>
        ''' Name, Number, Locked and Kind read the base set, whatever preset is selected.
        ''' </summary>
        Public Function Name() As String

            Return Base_PS().Items(ToolProperty.Name).Text

        End Function


        Public Function Number() As Integer

            Return CInt(Base_PS().Items(ToolProperty.Number).Number)

        End Function


        Public Function Locked() As Boolean

            ' Locked only when the stored number is exactly 1.
            Return Base_PS().Items(ToolProperty.Locked).Number = 1

        End Function


        Public Function Kind() As ToolType

            ' Type text that parses to no ToolType gives ToolType.Normal.
            Return Strings.To_E(Base_PS().Items(ToolProperty.Type).Text, ToolType.Normal)

        End Function


        ''' <summary>
        ''' Reads the given or the selected preset and limits the value to 0 through the property's
        ''' Max before CInt rounds it; for example, a stored 3.4 gives 3.
        ''' </summary>
        Public Function Suitability(Optional ByVal PS As String = "") As Integer

            Return CInt(mathematik.Clamp(Get_PS(PS).Items(ToolProperty.Suitability).Number, 0, Tool_Init.TP(ToolProperty.Suitability).Max))

        End Function

#End Region

#Region "New"

        Public Sub New()

            ' Every new record marks itself and TLS dirty.
            Dirty()

        End Sub


        Public Sub New(ByVal Name As String, Optional ByVal Nr As Integer = 1)

            Me.New()

            ' The base set has no Base and carries the reserved name "DEF_PS", which PS_Rename
            ' protects and Export strips.
            Dim X As New ToolPreset(Nothing, "DEF_PS")

            ' Gibt noch keinen Hauptprozess, deshalb ToolType.Normal setzen

            Strings.Set_IE(X.Items(ToolProperty.Type).Text, ToolType.Normal.ToString)

            X.Items(ToolProperty.Name).Text = Name

            X.Items(ToolProperty.Number).Number = Nr

            Items.Add(X)

        End Sub


        Public Sub New(ByVal F As BinaryFile)

            Me.New()

            Serialize(F)

        End Sub


#End Region

#Region "Kopieren"

        ''' <summary>
        ''' Returns a separate record: the bitmap is duplicated, the base set and, if requested, all
        ''' variants are copied, then Name and Number are set on the new base; for example, copying
        ''' a record with three presets with All_PS False keeps only its base set.
        ''' </summary>
        Public Function Copy(ByVal Name As String,
                             ByVal Nr As Integer,
                             ByVal All_PS As Boolean) As ToolRecord

            Dim X As New ToolRecord

            ' Das Bitmap immer kopieren

            If BMP IsNot Nothing Then X.BMP = New Bitmap(BMP)

            ' Als erstes immer den richtigen Basis PS kopieren

            X.Items.Add(Items(0).Copy)

            ' Auf Wunsch alle weiteren anlegen

            If All_PS Then
                For I = 1 To Items.Count - 1

                    ' Variants are copied with their own values and rebased on the new base below.
                    X.Items.Add(Items(I).Copy)

                Next
            End If

            ' Namen korrigieren

            X.Items(0).Items(ToolProperty.Name).Text = Name
            X.Items(0).Items(ToolProperty.Number).Number = Nr

            ' Kopierte Basis DEF_PS, deshalb die Abhängigkeiten neu einrichten

            For I = 1 To X.Items.Count - 1
                ' ToolPreset.Copy leaves Base as Nothing, so each copied variant is pointed at the
                ' new base here; otherwise it would count as a base set itself.
                X.Items(I).Base = X.Items(0)
            Next

            Return X

        End Function

#End Region

#Region "Öffnen / Speichern"

        Public Sub Serialize(ByVal F As BinaryFile)

            If F.IsReading Then
                ' Reads the preset count once, then each preset: the first gets Nothing from
                ' FirstOrDefault on the still empty list and becomes the base, and later ones get
                ' that first preset as Base.
                For I = 0 To F.ReadInt() - 1

                    Items.Add(New ToolPreset(F, Items.FirstOrDefault))

                Next

            End If

            If F.IsWriting() Then

                ' Writes in the same order that reading expects: count, then the presets in list
                ' order, base set first.
                F.IoInt(Items.Count)

                For Each X In Items

                    X.Serialize(F)

                Next

            End If

            ' The image is transferred in both directions after the presets, so reading and
            ' writing must keep it in this place.
            F.I_IMG(BMP)

        End Sub


#End Region

#Region "Export"

        ''' <summary>
        ''' Every preset becomes one line carrying the tool name; the picture is copied once, named
        ''' Tool_IMG_ plus the four-digit index (Index 7 gives Tool_IMG_0007) with the extension of
        ''' the file from JPG_PNG, and only the base set's line lists its path.
        ''' </summary>
        Public Sub Export(ByVal F As Textfile_Writer, ByVal Index As Integer)

            Dim Img As String = ""

            If BMP IsNot Nothing Then

                Dim Temp As String = JPG_PNG(BMP)

                Img = Strings.File_Dir(F.Datei) & "Tool_IMG_" & Microsoft.VisualBasic.Format(Index, "0000") & "." & Strings.File_Ext(Temp)

                File_Copy(Temp, Img)

            End If

            For Each X As ToolPreset In Items

                X.Export(F, Name(), Img)

            Next

        End Sub


#End Region

#Region "Funktionen"

        Public Sub Add_IMG(ByVal D As String)

            Try
                ' Dirty(True) also drops the cached bitmap hash, so Snapshot hashes the new
                ' picture.
                Dirty(True)

                UNDO_ADD(M_UNDO.UndoType.OBJ_TLS, "Tool IMG set")

                If File_Exists(D) Then
                    BMP = BMP_Load(D)
                Else
                    ' A missing file removes the picture.
                    BMP = Nothing
                    Exit Sub
                End If

                ' Scales the longer side to 250 pixels and keeps the ratio; for example, 1000 by
                ' 500 becomes 250 by 125, and 400 by 800 becomes 125 by 250.
                If BMP.Width > BMP.Height Then
                    BMP = BMP_Copy(BMP, 250, CInt(BMP.Height / BMP.Width * 250), InterpolationMode.HighQualityBicubic, True)
                Else
                    BMP = BMP_Copy(BMP, CInt(BMP.Width / BMP.Height * 250), 250, InterpolationMode.HighQualityBicubic, True)
                End If

            Catch ex As Exception
            End Try

        End Sub

#Region "D_Set"

        ''' <summary>
        ''' Records an undo step, then writes to the base or the selected preset, as Relevant_PS
        ''' chooses.
        ''' </summary>
        Public Function Set_D(ByVal P As ToolProperty, ByVal V As Double) As Boolean

            Dirty()

            UNDO_ADD(M_UNDO.UndoType.OBJ_TLS, "Tool Set D")

            Return Relevant_PS(P).Set_D(P, V)

        End Function

#End Region

#Region "S_Set"

        Public Function Set_S(ByVal P As ToolProperty, ByVal S As String) As Boolean

            Dirty()

            UNDO_ADD(M_UNDO.UndoType.OBJ_TLS, "Tool Set S")

            Dim Change As Boolean = Relevant_PS(P).Set_S(P, S)

            ' Wenn das Type geändert wurde, Geschwindigkeiten in jedem PS anpassen

            If P = ToolProperty.Type Then

                ' On a switch to drill type, each preset's undefined drill values are first filled
                ' from the general ones so they are not lost; then the general and finish values
                ' copy the drill values, which gives the equal groups that ToolPreset.Set_D keeps
                ' for drills, and F and F_F take Fz_D too.
                If S.Gleich(ToolType.Bohrer.ToString) Then

                    For Each Preset As ToolPreset In Items

                        ' Ansonsten gehen diese Werte verloren
                        If Preset.Items(ToolProperty.Dpp_D).Number = Double.MinValue Then Preset.Items(ToolProperty.Dpp_D).Number = Preset.Items(ToolProperty.Dpp).Number

                        Preset.Items(ToolProperty.Dpp).Number = Preset.Items(ToolProperty.Dpp_D).Number
                        Preset.Items(ToolProperty.Dpp_F).Number = Preset.Items(ToolProperty.Dpp_D).Number

                        If Preset.Items(ToolProperty.Fz_D).Number = Double.MinValue Then Preset.Items(ToolProperty.Fz_D).Number = Preset.Items(ToolProperty.Fz).Number

                        Preset.Items(ToolProperty.Fz).Number = Preset.Items(ToolProperty.Fz_D).Number
                        Preset.Items(ToolProperty.Fz_F).Number = Preset.Items(ToolProperty.Fz_D).Number
                        Preset.Items(ToolProperty.F).Number = Preset.Items(ToolProperty.Fz_D).Number
                        Preset.Items(ToolProperty.F_F).Number = Preset.Items(ToolProperty.Fz_D).Number

                        If Preset.Items(ToolProperty.Rpm_D).Number = Double.MinValue Then Preset.Items(ToolProperty.Rpm_D).Number = Preset.Items(ToolProperty.Rpm).Number
                        Preset.Items(ToolProperty.Rpm).Number = Preset.Items(ToolProperty.Rpm_D).Number
                        Preset.Items(ToolProperty.Rpm_F).Number = Preset.Items(ToolProperty.Rpm_D).Number

                    Next

                Else

                    For Each Preset As ToolPreset In Items

                        ' Bei Gravur oder Fase die Zustellung neu setzen
                        If Strings.ContainsAny(S, New String() {ToolType.Gravur.ToString, ToolType.Fase.ToString}) Then
                            ' For engraving or chamfer types, the stepover becomes 100 divided by
                            ' the current diameter from Tool_Wrapper.T_D, rounded and limited to 1
                            ' through 20; a diameter of 4 gives 25 and thus 20, and a diameter of
                            ' 10 gives 10.
                            Preset.Items(ToolProperty.Stepover).Number = mathematik.Clamp(Round(1 / Tool_Wrapper.T_D("") * 100), 1, 20)
                        End If

                        ' A finish or drill value equal to the general one is reset to undefined,
                        ' so ToolPreset.Get_D falls back to the general value again.
                        If Preset.Items(ToolProperty.Dpp).Number = Preset.Items(ToolProperty.Dpp_F).Number Then Preset.Items(ToolProperty.Dpp_F).Number = Double.MinValue
                        If Preset.Items(ToolProperty.Dpp).Number = Preset.Items(ToolProperty.Dpp_D).Number Then Preset.Items(ToolProperty.Dpp_D).Number = Double.MinValue

                        If Preset.Items(ToolProperty.F).Number = Preset.Items(ToolProperty.F_F).Number Then Preset.Items(ToolProperty.F_F).Number = Double.MinValue
                        If Preset.Items(ToolProperty.Fz).Number = Preset.Items(ToolProperty.Fz_F).Number Then Preset.Items(ToolProperty.Fz_F).Number = Double.MinValue
                        If Preset.Items(ToolProperty.Fz).Number = Preset.Items(ToolProperty.Fz_D).Number Then Preset.Items(ToolProperty.Fz_D).Number = Double.MinValue

                        If Preset.Items(ToolProperty.Rpm).Number = Preset.Items(ToolProperty.Rpm_F).Number Then Preset.Items(ToolProperty.Rpm_F).Number = Double.MinValue
                        If Preset.Items(ToolProperty.Rpm).Number = Preset.Items(ToolProperty.Rpm_D).Number Then Preset.Items(ToolProperty.Rpm_D).Number = Double.MinValue

                    Next

                End If

            End If

            If Change Then Dirty()

            Return Change

        End Function

#End Region

#End Region

#Region "Hash"

        ''' <summary>
        ''' Cached record hash; an empty string means Snapshot must rebuild it.
        ''' </summary>
        Private _Hash As String = ""

        ''' <summary>
        ''' Cached bitmap hash, cleared only by Dirty(True), so preset edits do not cause the
        ''' picture to be hashed again.
        ''' </summary>
        Private _Hash_BMP As String = ""

        Public Sub Dirty(Optional ByVal BMP_Dirty As Boolean = False)

            _Hash = ""
            If BMP_Dirty Then _Hash_BMP = ""

            ' Passes the change on to TLS only when TLS exists.
            If TLS IsNot Nothing Then TLS.Dirty(False)

        End Sub


        ''' <summary>
        ''' Returns the cached hash when it is set; otherwise it combines the bitmap hash with each
        ''' preset's Hash output in list order and caches the result.
        ''' </summary>
        Public Function Snapshot() As Object

            If _Hash <> "" Then Return _Hash

            If _Hash_BMP = "" Then
                Dim HB As New HashBuilder
                HB.H(BMP)
                _Hash_BMP = HB.To_Str(8, False)
            End If

            Dim H As New HashBuilder
            H.H(_Hash_BMP)

            For Each X In Items

                X.Hash(H)

            Next

            _Hash = H.To_Str(8, False)

            ' Writes the serialized record to a file named after the hash only when no such file
            ' exists, so a state that repeats reuses its file.
            If File_Exists(AppPaths.Dirs.Tools_Snapshots & _Hash) = False Then

                Dim F As New BinaryFile(AppPaths.Dirs.Tools_Snapshots & _Hash, False, False, False, True, False)

                Serialize(F)

                F.Close()

            End If

            Return _Hash

        End Function


#End Region

    End Class


End Namespace
