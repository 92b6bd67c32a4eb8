' Part of the main form that runs a staged startup, applies flip, scale, tile and stamp transforms
' to the current selection, and switches the processing mode. A timer runs startup one step per
' tick, stopping itself during each step so that steps never overlap. Every transform changes both
' OBJ and DXF with matching arguments, so the two stay in step. Tiling and stamping first build a
' temporary preview, which T_Tile_Finish or a non-temporary stamp then commits after recording an
' undo step. PM_Start hides the mode-dependent menus and then lets ApplyModeVisibility show the
' ones the new mode allows.
Namespace Calleza
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Private Sub t_Init_T() Handles T_Init.Tick

        ' The timer is stopped while a step runs and restarted only at the end, so a slow step
        ' cannot be re-entered by the next tick.
        T_Init.Stop()

        ' The step number comes from T_Init_C through Post_Inc. Values without a case, such as 4,
        ' 18 and 19, only wait one more tick.
        Select Case Post_Inc(T_Init_C, 1, Integer.MaxValue)

            Case 0 : Set_Caption("") : Reset(RepaintPacer, 25)

            Case 1 : Send_Translate()

            Case 2
                Startup = False
                Updating = False

            Case 3 : DLG_Tip.Anzeigen(" ", Nothing) : Tip_Hide(False)

            Case 5 : Add_Tool_Menus()

            Case 6 : Set_Cursor(False)

            Case 7
                'Datei CMDL öffnen
                If File_Exists(Command_Line.Project_File) AndAlso CMDL_Open_File = "" Then Projekt_Öffnen(Command_Line.Project_File, False, False)

            Case 8
                Open_File(CMDL_Open_File, False, False, False, False)

            Case 9
                Reset(t_Info, 500)

            Case 10 : Restore_Screen(Me, 0)
            Case 11 : Update_License_Menu()
            Case 12 : Screen.ID += 1

            Case 13 : If Not CNC_Mode() Then Update_Recent_File_List("")


            Case 14
                MW_MNU_Auto_RO.Visible = False
                MW_MNU_Setup_Preset.Visible = False

            Case 15 : If Debug_Enabled Then dlg_Debug.Show()

            Case 16
                ' F Cache starten
                F_Cache_Service = New Threading.Thread(AddressOf F_Cache_Fred)
                F_Cache_Service.IsBackground = True
                F_Cache_Service.Start()

            Case 17
                If Not Tips_Hide Then
                    F1TipId = "MW_Anzeige"
                    Tip_Center = MW_Anzeige
                    ShowF1Tip()
                End If

            Case 20
                ' Exits before the timer is restarted, which ends the startup sequence for good.
                Exit Sub
        End Select

        DoEvents_Sleep(2)

        T_Init.Start()


    End Sub

    Sub Update_License_Menu() ' MW_MNU_Lizenz
        MW_MNU_Lizenz.Text = Lizenz.Lizenz_Str()
    End Sub

    Sub Set_Caption(ByVal Datei As String)
        Text = Captiontext("CAM", Datei, "")
    End Sub

    Sub Add_Tool_Menus()

        ' Once View holds entries, a repeated call returns here and adds no duplicate items.
        If MW_MNU_Tools_View.DropDownItems.Count > 0 Then Exit Sub

        MW_MNU_Tools_Save.DropDownItems.Add(New MenuItemControl("MW_MNU_Tools_Save_Complete", "", "", False))
        MW_MNU_Tools_Save.DropDownItems.Add(New MenuItemControl("MW_MNU_Tools_Save_Tool", "", "", False))

        ' The range includes both ends, None through Last. Only properties with Can_Hide get a View
        ' entry.
        For T As ToolProperty = ToolProperty.None To ToolProperty.Last
            With TP(T)
                If .Can_Hide Then MW_MNU_Tools_View.DropDownItems.Add(New MenuItemControl("MW_MNU_Tools_View_" & T.ToString, T.ToString, "TP_" & T.ToString, .Show))
            End With
        Next
    End Sub

    Sub T_Flip(ByVal XY As Integer)

        ' The undo step is recorded before mirroring, so undo restores the state before the flip.
        UNDO_ADD(UndoType.ALL, "T Flip")

        'T Flip Objekte
        DXF.Scale_Mirror_Selected(XY, (XY * -1))
        OBJ.Mirror_Selected(XY, (XY * -1))

    End Sub


    Sub T_Scale(ByVal V As Double, Optional NO As SteppedNumberBox = Nothing)

        ' Every size box is multiplied by V except NO, which the caller has already changed. For
        ' example, V = 2 turns a width of 10 into 20.
        For Each NC As SteppedNumberBox In {MW_UD_T_Scale_Width, MW_UD_T_Scale_Height, MW_UD_T_Scale_Faktor}
            If NC IsNot NO Then NC.Value *= V
        Next

        'Objekte
        DXF.Scale_Mirror_Selected(V, V)
        OBJ.Scale_Selected(V)

        'Zeichnen
        Neuzeichnen(RenderQuality.Normal, "")

    End Sub

    Sub T_Tile(Optional ByVal TMP As Boolean = True)

        ' Clears the previous preview so that repeated calls don't stack copies.
        Transform.Del_Temp()

        If T_Tile_Modus = TileMode.Tile_R Then
            ' With distribution on, the angle step spreads the copies over a full circle. For
            ' example, 6 copies give |360 / 6| = 60.
            If MW_CHK_T_Tile_Verteilen.Checked Then MW_UD_T_Tile_A.Value = Math.Abs(360 / MW_UD_T_Tile_AA.Value)
            OBJ.Tile(TMP, MW_UD_T_Tile_AA.Value, 1, 0, 0, -MW_UD_T_Tile_A.Value, MW_CHK_T_Tile_Einzeln.Checked, MW_CHK_T_Tile_Group.Checked)
            DXF.Tile(MW_UD_T_Tile_AA.Value, 1, 0, 0, -MW_UD_T_Tile_A.Value)
        Else
            ' In grid mode, OBJ receives Double.MinValue as its angle argument, while DXF receives
            ' 0.
            OBJ.Tile(TMP, MW_UD_T_Tile_AX.Value, MW_UD_T_Tile_AY.Value, MW_UD_T_Tile_X.Value, MW_UD_T_Tile_Y.Value, Double.MinValue, MW_CHK_T_Tile_Einzeln.Checked, MW_CHK_T_Tile_Group.Checked)
            DXF.Tile(MW_UD_T_Tile_AX.Value, MW_UD_T_Tile_AY.Value, MW_UD_T_Tile_X.Value, MW_UD_T_Tile_Y.Value, 0)
        End If

        Neuzeichnen(RenderQuality.Normal, "")

    End Sub

    Sub T_Tile_Finish()

        ' The preview is dropped and rebuilt with TMP = False after the undo step, so undo
        ' captures the untiled state.
        OBJ.TMP_Del()

        UNDO_ADD(UndoType.ALL, "Tile Finish")
        T_Tile(False)

        'TMP in OBJ übernehmen
        OBJ.Untemp_All()
        DXF.TMP_Confirm()

        'Abbruch
        AM_Start(MachiningOperation.Selektieren)

    End Sub


    Sub T_Stamp(ByVal TMP As Boolean)

        ' Nothing is stamped while Transform.Schritt is 0.
        If Transform.Schritt = 0 Then Exit Sub

        Transform.Del_Temp()
        If Not TMP Then UNDO_ADD(UndoType.ALL, "T_Stamp")

        Dim Z As Double = MW_UD_T_Stamp_Angle.Value
        ' Shift discards the accumulated angle and uses the suggested angle instead of the box
        ' value.
        If KEY_SHIFT() Then Transform.Winkel = 0 : Z = Transform.Winkelvorschlag

        OBJ.Stamp(PS.SnapPoint, TMP, Transform.Winkel + Z)
        ' DXF is shifted by the offset from the reference point to the snap point and rotated by
        ' the negated total angle.
        DXF.Tile(1, 1, PS.SnapPoint.X - Transform.P_Ref.X, PS.SnapPoint.Y - Transform.P_Ref.Y, -Transform.Winkel - Z)

        If Not TMP Then
            ' Only a real stamp adds Z to the running angle, so previews leave the transform state
            ' unchanged.
            Transform.Winkel += Z
            DXF.TMP_Confirm()
        End If

        Neuzeichnen(RenderQuality.Normal, "")

    End Sub


    Sub PM_Start(ByVal New_Mode As ProcessingMode)

        ' Choosing the current mode again does nothing.
        If New_Mode = PM Then Exit Sub

        Hide_MNU(MW_MNU_Update, MW_MNU_Save_Project, MW_MNU_Save_Project_as, MW_MNU_Save_CNC, MW_MNU_Machine, MW_MNU_Edit, MW_MNU_Layers, MW_MNU_Auto)

        PM = New_Mode

        Select Case PM

            Case ProcessingMode.DXF
                Automatik = New c_Automatik
                ApplyModeVisibility(True, True, True, True, True, True, MachiningOperation.Selektieren)
            Case ProcessingMode.PicturesMode
                ApplyModeVisibility(False, True, True, False, False, False, MachiningOperation.None)
                DLG_Halftoner.Init_Me()
            Case ProcessingMode.Laserpic : ApplyModeVisibility(False, False, True, False, False, False, MachiningOperation.None)
            Case ProcessingMode.SIM : ApplyModeVisibility(False, True, False, False, False, False, MachiningOperation.None)
            Case ProcessingMode.STL_PREVIEW
                ApplyModeVisibility(True, False, False, False, False, False, MachiningOperation.None)
                dlg_3DP.Init_Me()
            Case ProcessingMode.STL_FREI, ProcessingMode.STL_BLOCK
                ' STL_BLOCK turns block processing on, while STL_FREI turns it off.
                STL.Blockbearbeitung = (PM = ProcessingMode.STL_BLOCK)
                ApplyModeVisibility(True, False, True, False, False, False, MachiningOperation.None) : dlg_3D.Init_Me()
            Case ProcessingMode.Rotationskörper
                ApplyModeVisibility(False, True, True, True, False, False, MachiningOperation.None)
        End Select

        Anzeige_Skalieren()
        Update_MW(RenderQuality.Overlay)

        ' SIM tips are requested only while the simulation mode is active.
        CAM_Status_Messages.SIM_TIP_Request = (PM = ProcessingMode.SIM)

    End Sub

    Private Sub ApplyModeVisibility(ByVal Saveable As Boolean, ByVal Zoomable As Boolean, ByVal Progable As Boolean, ByVal Machinable As Boolean, ByVal Grid As Boolean, ByVal Rest As Boolean, ByVal Modus As MachiningOperation)

        AM_Start(Modus)

        For Each M As MenuItemControl In {MW_MNU_Save_Project, MW_MNU_Save_Project_as, MW_MNU_Add, MW_MNU_Update, MW_MNU_DXF_Edit}
            M.Visible = Saveable
        Next
        MW_MNU_Save_CNC.Visible = Progable
        MW_MNU_Machine.Visible = Machinable


        ' MW_MNU_Update also appears in the first loop, but this loop runs later, so Rest decides
        ' its final visibility.
        For Each M As MenuItemControl In {MW_MNU_Update, MW_MNU_Edit, MW_MNU_Layers, MW_MNU_Auto}
            M.Visible = Rest
        Next

    End Sub


    Sub Init_Ctrls()

        ' The controls are filled from Screen only when ReadAndSet on Init_Ctrls_Done returns
        ' False.
        If ReadAndSet(Init_Ctrls_Done) Then Exit Sub

        MW_UD_Grid_X.Value = Screen.Grid.X
        MW_UD_Grid_Y.Value = Screen.Grid.Y

        MW_UD_Arbeitsbereich_X.Value = Screen.Arbeitsbereich.X
        MW_UD_Arbeitsbereich_Y.Value = Screen.Arbeitsbereich.Y

    End Sub


End Class
End Namespace
