' Holds one named parameter set of a tool as a dictionary from every ToolProperty to a
' StringDoubleValue, with Double.MinValue marking a number as undefined. A preset whose Base is
' Nothing is the base set, and every other preset is a variant. Variants may leave more properties
' undefined (Allow_N_Def), and their finish and drill values fall back to the general property in
' Get_D. Set_S checks text or parses numbers and sends numbers through Set_D, which keeps each
' general, finish and drill group equal for drill tools. Serialize writes only entries accepted by
' Worth_Saving, ended by a ToolProperty.Last tag.
Option Explicit On

Namespace Calleza

    Public Class ToolPreset

#Region "Feldbeschreibung"

        ''' <summary>
        ''' Written first by Serialize; Export strips "DEF_PS" from it.
        ''' </summary>
        Public Name As String = ""

        ''' <summary>
        ''' Nothing marks this preset as the base set; see Is_Base.
        ''' </summary>
        Public Base As ToolPreset = Nothing

        ''' <summary>
        ''' The Base constructor fills this for every enum value from None to Last, but the
        ''' parameterless constructor leaves it empty, so Items(E) throws KeyNotFoundException until
        ''' entries are added.
        ''' </summary>
        Public Items As New Dictionary(Of ToolProperty, StringDoubleValue)

#End Region

#Region "Funktionen"


        ''' <summary>
        ''' Removes the _F and _D markers from the enum name and parses the result back, falling
        ''' back to ToolProperty.None when it matches no member; for example Rpm_F gives Rpm.
        ''' </summary>
        Public Function Finish_Drill_Fallback(ByVal E As ToolProperty) As ToolProperty

            Return Strings.To_E(Strings.Remove(E.ToString, "_F", "_D"), ToolProperty.None)

        End Function


        Public Function Get_D(ByVal E As ToolProperty) As Double

            ' Falls back only one level: an undefined finish or drill value reads the general
            ' property's Number, which may itself still be Double.MinValue.
            If Items(E).Number = Double.MinValue AndAlso Strings.Ends_With(E.ToString, {"_F", "_D"}) Then
                Return Items(Finish_Drill_Fallback(E)).Number
            Else
                Return Items(E).Number
            End If

        End Function



        ''' <summary>
        ''' Returns whether the stored value changed; numeric properties are parsed by Matheval in
        ''' the property's unit, with the undefined marker Double.MinValue as third argument, and
        ''' the result is passed to Set_D.
        ''' </summary>
        Public Function Set_S(ByVal E As ToolProperty, ByVal S As String) As Boolean

            S = S.Trim

            S = Strings.Remove_Double_Spaces(S)

            If Tool_Init.TP(E).Data = DepthType.D Then

                Return Set_D(E, M_Matheval.Matheval(S, Tool_Init.TP(E).Unit, Double.MinValue, True))

            ElseIf E = ToolProperty.Name Then

                ' An empty name is refused with a message, and nothing changes.
                If S = "" Then

                    Dialogs.Show_Message("MSG_Toolname_Empty", Nothing, True)

                    Return False

                End If

                ' An unchanged name reports False and skips the rename steps below.
                If S = Items(E).Text Then Return False

                If TLS.Tool_Exists(S) Then

                    ' Tries numbered suffixes on the text before the first "(", so if "Mill (3)"
                    ' is taken, "Mill (2)" is used when free; if every suffix up to 10000 is
                    ' taken, the duplicate name is kept.
                    For I = 2 To 10000

                        Dim S2 As String = Strings.Bis_First(S, "("c, False).Trim & " (" & I & ")"

                        If TLS.Tool_Exists(S2) = False Then

                            Dialogs.Show_Message("MSG_Toolname_Double", New String() {S, S2}, True)

                            S = S2

                            Exit For

                        End If

                    Next

                End If

                ' The old name is captured before it is overwritten, so that
                ' Tool_Wrapper.T_Replace can map it to the new one after TLS.Tool has followed the
                ' rename.
                Dim Old As String = Items(E).Text

                Items(E).Text = S

                TLS.Tool = S

                Tool_Wrapper.T_Replace(Old, S)

                Return True

            Else

                ' For all other text properties, the change flag comes from Strings.Was_Diff.
                Return Strings.Was_Diff(Items(E).Text, S)

            End If

        End Function


        ''' <summary>
        ''' The result tells only whether E itself changed, because the mirrored drill entries below
        ''' are written directly; when neither assignment runs, the implicit False is returned.
        ''' </summary>
        Public Function Set_D(ByVal E As ToolProperty, ByVal V As Double) As Boolean

            ' A drill tool never accepts an undefined value, which also keeps the mirroring below
            ' from spreading Double.MinValue.
            If Tool_Wrapper.T_Typ(TLS.Tool, False) = ToolType.Bohrer AndAlso V = Double.MinValue Then Return False

            ' Defined values pass through mathematik.Clamp with the property's Min and Max before
            ' they are compared and stored.
            If V <> Double.MinValue Then Set_D = Items(E).Number.Was_Diff(mathematik.Clamp(V, Tool_Init.TP(E).Min, Tool_Init.TP(E).Max))

            ' V ist N/Def

            If V = Double.MinValue AndAlso Allow_N_Def(E) Then Set_D = Items(E).Number.Was_Diff(Double.MinValue)

            ' For drill tools the general, finish and drill members of each group get the same
            ' value, each limited to its own range; for example, setting Rpm_D also sets Rpm and
            ' Rpm_F.
            If Tool_Wrapper.T_Typ(TLS.Tool, False) = ToolType.Bohrer Then

                If E.IsInArray(ToolProperty.Dpp, ToolProperty.Dpp_F, ToolProperty.Dpp_D) Then

                    For Each D In {ToolProperty.Dpp, ToolProperty.Dpp_F, ToolProperty.Dpp_D}

                        Items(D).Number = mathematik.Clamp(V, Tool_Init.TP(D).Min, Tool_Init.TP(D).Max)

                    Next

                End If

                If E.IsInArray(ToolProperty.F, ToolProperty.Fz, ToolProperty.F_F, ToolProperty.Fz_F, ToolProperty.Fz_D) Then

                    For Each D In {ToolProperty.F, ToolProperty.Fz, ToolProperty.F_F, ToolProperty.Fz_F, ToolProperty.Fz_D}

                        Items(D).Number = mathematik.Clamp(V, Tool_Init.TP(D).Min, Tool_Init.TP(D).Max)

                    Next

                End If

                If E.IsInArray(ToolProperty.Rpm, ToolProperty.Rpm_F, ToolProperty.Rpm_D) Then

                    For Each D In {ToolProperty.Rpm, ToolProperty.Rpm_F, ToolProperty.Rpm_D}

                        Items(D).Number = mathematik.Clamp(V, Tool_Init.TP(D).Min, Tool_Init.TP(D).Max)

                    Next

                End If

            End If

        End Function


        ''' <summary>
        ''' A property may be undefined when its Tool_Init entry allows it, or in a variant preset
        ''' for the listed feed, depth, speed and stepover properties; otherwise the implicit False
        ''' is returned.
        ''' </summary>
        Public Function Allow_N_Def(ByVal E As ToolProperty) As Boolean

            If Tool_Init.TP(E).Allow_N_Def Then Return True

            If Is_Base() = False AndAlso E.IsInArray(ToolProperty.Dpp, ToolProperty.Plunge_Angle, ToolProperty.F, ToolProperty.Fz, ToolProperty.Rpm,
                                                     ToolProperty.Stepover, ToolProperty.T_Stepover, ToolProperty.T_Width, ToolProperty.T_Osc, ToolProperty.Step_Height) Then
                Return True

            End If


        End Function

#End Region

#Region "New"

        Public Sub New()

        End Sub


        Public Sub New(ByVal Base As ToolPreset, Optional ByVal Name As String = "")

            Me.Name = Name ' passiert ansonsten in Serialize

            Me.Base = Base

            ' Creates an entry for every property, so lookups by key succeed; each
            ' StringDoubleValue receives Base.
            For E As ToolProperty = ToolProperty.None To ToolProperty.Last

                Items(E) = New StringDoubleValue(E, Base)

            Next

        End Sub


        Public Sub New(ByVal F As BinaryFile, ByVal Base As ToolPreset)

            ' Entries must exist before Serialize runs, because only entries read from the file
            ' are replaced and the rest keep the values built here.
            Me.New(Base) ' Einträge anlegen

            Serialize(F)

        End Sub

#End Region

#Region "Kopieren"

        ''' <summary>
        ''' The copy's Base is Nothing, so it counts as a base set until the caller assigns Base, as
        ''' ToolRecord.Copy does.
        ''' </summary>
        Public Function Copy() As ToolPreset

            Dim X As New ToolPreset

            X.Name = Name

            ' Base wird oberen Ebene übernommen -> hier auf Nothing am besten
            For E As ToolProperty = ToolProperty.None To ToolProperty.Last

                X.Items(E) = Items(E).Copy

            Next

            Return X

        End Function


        Public Function Is_Base() As Boolean

            Return Base Is Nothing

        End Function

#End Region

#Region "Öffnen / Speichern"

        Public Sub Serialize(ByVal F As BinaryFile)

            F.IoString(Name)

            Dim X As ToolProperty

            ' Reads pairs of property tag and value until the ToolProperty.Last tag, and rebuilds
            ' each entry from the file without a Base reference.
            If F.IsReading Then
                Do

                    F.IoEnum(X, ToolProperty.None)

                    If X = ToolProperty.Last Then Exit Do

                    Items(X) = New StringDoubleValue(F, X)

                Loop
            Else

                ' Writes only the entries that pass Worth_Saving, then the Last tag that ends the
                ' reading loop.
                For Each KV As KeyValuePair(Of ToolProperty, StringDoubleValue) In Items.Where(Function(Entry) Worth_Saving(Entry.Key))

                    F.IoEnum(KV.Key, Nothing)

                    KV.Value.Transfer(F, KV.Key)

                Next

                F.IoEnum(ToolProperty.Last, Nothing)

            End If

        End Sub


        ''' <summary>
        ''' Skips properties not marked for saving; a text property counts when its text is not
        ''' empty, any property counts when its number is defined, and otherwise the implicit False
        ''' is returned.
        ''' </summary>
        Public Function Worth_Saving(ByVal E As ToolProperty) As Boolean

            If Tool_Init.TP(E).Save = False Then Return False

            If Tool_Init.TP(E).Data = DepthType.S AndAlso Items(E).Text <> "" Then Return True

            If Items(E).Number <> Double.MinValue Then Return True

        End Function


        Public Sub Export(ByVal F As Textfile_Writer, ByVal T As String, ByVal Img As String)


            ' Builds one line separated by semicolons: the tool name, the preset name with
            ' "DEF_PS" removed (so the base set exports an empty name), one field for each
            ' TLS.Export_Order entry, then the image path for the base set only.
            Dim S As String = Strings.Remove(T, ";") & ";" & Strings.Remove(Strings.Remove(Name, ";"), "DEF_PS")

            For Each E As ToolProperty In TLS.Export_Order

                S &= ";"

                ' Text fields escape semicolons as <SK> and every kind of line break as <NL>, so
                ' each record stays on one line; unsaved or undefined values leave the field
                ' empty.
                If Worth_Saving(E) AndAlso Tool_Init.TP(E).Data = DepthType.S Then S &= Strings.Replace(Items(E).Text,
                                                                                                    New String() {";", vbCrLf, vbLf, vbCr},
                                                                                                    New String() {"<SK>", "<NL>", "<NL>", "<NL>"})
                If Worth_Saving(E) AndAlso Tool_Init.TP(E).Data = DepthType.D Then S &= D2S(Items(E).Number, Tool_Init.TP(E).Unit, "", False, 5, False, False, "")

            Next

            S &= ";"

            If Is_Base() Then S &= Img

            F.WriteLine(S)

        End Sub


        ''' <summary>
        ''' Non-numeric properties always count as defined.
        ''' </summary>
        Public Function Param_Defined(ByVal E As ToolProperty) As Boolean

            Return Tool_Init.TP(E).Data <> DepthType.D OrElse Items(E).Number <> Double.MinValue

        End Function


#End Region

#Region "Hash"

        ''' <summary>
        ''' Feeds the name, then each entry's key as an integer, its text and its number, in the
        ''' dictionary's enumeration order.
        ''' </summary>
        Public Sub Hash(ByRef H As HashBuilder)

            H.H(Name)

            For Each KV As KeyValuePair(Of ToolProperty, StringDoubleValue) In Items

                H.H(CInt(KV.Key))

                H.H(KV.Value.Text)

                H.H(KV.Value.Number)

            Next

        End Sub

#End Region

    End Class


End Namespace
