' When the aircraft grid's current row changes, this copies that row's cells into the form's
' editing controls. It also sets shared aiae_helper state: the current model path, the current
' texture path and the FormIsLoading flag. The model, texture and sim combo boxes are matched to
' the row's text without regard to case. A comma-separated cell rebuilds the parking-type
' checklist. The matched model's format decides which radius and wingspan controls can be used and
' which installed simulator becomes PreferredFsVersion, and finally the texture folder is loaded
' and the model loader may be refreshed.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.IO
Imports ASToFra.FSUtils

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every value comes from the grid's current row, and the column numbers used below must match
    ''' the grid's layout. Column 2 is the title, 3 the model name, 4 the texture folder, 5 the sim,
    ''' 6 the prop animation ratio and 7 the parking types.
    ''' </summary>
    Public Sub FillFltsimDetails()
        Dim row As Integer
        Dim CurrentRowIdx As Integer = -1
        ' Reading CurrentRow is wrapped in a Try, so an exception while the grid is changing ends
        ' the method quietly instead of surfacing.
        Try
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Catch
            Exit Sub
        End Try
        ' While FormIsLoading is set, this exits. The same flag is raised again further down,
        ' which also blocks any re-entry caused by the controls this method writes.
        If aiae_helper.FormIsLoading = True Then Exit Sub
        Cursor = Cursors.WaitCursor

        ' The row index is taken once and used for every cell read that follows, except the
        ' texture step near the end, which reads CurrentRow again.
        row = DataGridView1.CurrentRow.Index


        ' load model of selected aircraft (15.09.24)
        If DataGridView1(3, row).Value <> Nothing Then
            cmb_modelMulti.SelectedIndex = FindByTextCaseInsensitiveMulti(cmb_modelMulti, CStr(DataGridView1(3, row).Value))
            ' This index is kept so the format checks further down can read the matched model's
            ' data row. It stays -1 when the model cell is empty.
            CurrentRowIdx = cmb_modelMulti.SelectedIndex
        Else
            cmb_modelMulti.SelectedIndex = -1
            txt_AC_MdlVer.Text = Nothing
            txt_ac_model_status.Text = Nothing
        End If
        If cmb_modelMulti.SelectedIndex <> -1 Then
            ' Items of cmb_modelMulti are read late-bound as data rows. Column 5 of the row array
            ' gives the model path, and column 1 gives the format string used further down.
            aiae_helper.ThisCurrentMDLPath = cmb_modelMulti.Items.Item(cmb_modelMulti.SelectedIndex).row.itemarray(5).ToString
        Else
            aiae_helper.ThisCurrentMDLPath = Nothing
        End If
        ' load texture of selected aircraft
        If DataGridView1(4, row).Value <> Nothing Then
            cmb_texture.SelectedIndex = FindByTextCaseInsensitive(cmb_texture, CStr(DataGridView1(4, row).Value))
        Else
            cmb_texture.SelectedIndex = -1
        End If

        ' procedure to load the texture (13.08.23)

        If Not IsNothing(cmb_texture.SelectedItem) Then

            ' The plain folder name "texture" is stored as an empty path, so it goes through the
            ' existence check below; any other selection is stored as its text. When nothing is
            ' selected, ThisCurrentTexturePath keeps whatever value it already had.
            If cmb_texture.SelectedItem = "texture" Then
                aiae_helper.ThisCurrentTexturePath = ""
            Else
                aiae_helper.ThisCurrentTexturePath = cmb_texture.SelectedItem.ToString
            End If

        End If

        ' Dir returns an empty string when nothing matches, and VB's string comparison treats that
        ' as equal to Nothing. So a missing folder under ThisAircraftPath sets the path to
        ' Nothing. Dir with FileAttribute.Directory also returns matching plain files.
        If aiae_helper.ThisCurrentTexturePath = "" Then
            If Dir(aiae_helper.ThisAircraftPath & DataGridView1(4, row).Value, FileAttribute.Directory) = Nothing Then
                aiae_helper.ThisCurrentTexturePath = Nothing ' texture does not exist
            Else
                aiae_helper.ThisCurrentTexturePath = DataGridView1(4, row).Value ' texture exists
            End If

        Else
            ' The first eight characters are compared without regard to case. A stored path that
            ' already starts with "texture." is checked using the raw cell value; otherwise the
            ' prefix is added, so a cell value "ABC" is looked up as ThisAircraftPath &
            ' "texture.ABC".
            If Microsoft.VisualBasic.Left(aiae_helper.ThisCurrentTexturePath, 8).ToLower = "texture." Then
                If Dir(aiae_helper.ThisAircraftPath & DataGridView1(4, row).Value, FileAttribute.Directory) = Nothing Then
                    aiae_helper.ThisCurrentTexturePath = Nothing
                End If
            Else
                If Dir(aiae_helper.ThisAircraftPath & "texture." & DataGridView1(4, row).Value, FileAttribute.Directory) = Nothing Then
                    aiae_helper.ThisCurrentTexturePath = Nothing
                End If
            End If
        End If


        If DataGridView1(5, row).Value <> Nothing Then
            ' This is the same lookup for the sim column; an empty cell clears the selection.
            cmb_sim.SelectedIndex = FindByTextCaseInsensitive(cmb_sim, CStr(DataGridView1(5, row).Value))
        Else
            cmb_sim.SelectedIndex = -1
        End If

        If DataGridView1(7, row).Value IsNot Nothing Then

            ' The cell is upper-cased before splitting and each token is trimmed. For example,
            ' "ramp, Gate" yields RAMP and GATE and checks list items 2 and 4; tokens other than
            ' the six known names are ignored.
            Dim Types() As String = Split(DataGridView1(7, row).Value.ToString.ToUpper, ",")
            Dim newtypes As String = Nothing

            ' Clearing first stops the previous row's checks from carrying over, because the loop
            ' only ever sets checks and never clears them.
            cmb_ATC_ParkingTypes.ClearAllChecks()

            Dim i As Integer
            For i = LBound(Types) To UBound(Types)
                Dim TmpType As String = Types(i).Trim
                Select Case TmpType

                    Case "MIL_COMBAT"
                        ' Each known name maps to a fixed item position in cmb_ATC_ParkingTypes,
                        ' from 0 to 5, so the checklist's item order must match this mapping.
                        cmb_ATC_ParkingTypes.SetCheckRange(New Integer() {0}, True)
                        If Len(newtypes) = Nothing Then
                            newtypes = "MIL_COMBAT"
                        Else
                            newtypes = newtypes & "," & "MIL_COMBAT"
                        End If

                    Case "MIL_CARGO"
                        cmb_ATC_ParkingTypes.SetCheckRange(New Integer() {1}, True)
                        If Len(newtypes) = Nothing Then
                            newtypes = "MIL_CARGO"
                        Else
                            newtypes = newtypes & "," & "MIL_CARGO"
                        End If

                    Case "RAMP"
                        cmb_ATC_ParkingTypes.SetCheckRange(New Integer() {2}, True)
                        If Len(newtypes) = Nothing Then
                            newtypes = "RAMP"
                        Else
                            newtypes = newtypes & "," & "RAMP"
                        End If

                    Case "CARGO"
                        cmb_ATC_ParkingTypes.SetCheckRange(New Integer() {3}, True)
                        If Len(newtypes) = Nothing Then
                            newtypes = "CARGO"
                        Else
                            newtypes = newtypes & "," & "CARGO"
                        End If

                    Case "GATE"
                        cmb_ATC_ParkingTypes.SetCheckRange(New Integer() {4}, True)
                        If Len(newtypes) = Nothing Then
                            newtypes = "GATE"
                        Else
                            newtypes = newtypes & "," & "GATE"
                        End If

                    Case "DOCK"
                        cmb_ATC_ParkingTypes.SetCheckRange(New Integer() {5}, True)
                        If Len(newtypes) = Nothing Then
                            newtypes = "MIL_COMBAT"
                        Else
                            newtypes = newtypes & "," & "MIL_COMBAT"
                        End If

                End Select

            Next

        End If

        ' The flag is raised for the block of Text and Tag assignments below and lowered again
        ' straight after. This way the early return at the top of this method applies while these
        ' controls change.
        aiae_helper.FormIsLoading = True

        ' Each Tag receives the same cell value as its Text. This keeps the value as it was loaded
        ' alongside the text the user can edit.
        txt_title.Text = DataGridView1(2, row).Value
        txt_title.Tag = DataGridView1(2, row).Value
        txt_atc_parking_codes.Text = DataGridView1(8, row).Value
        txt_atc_parking_codes.Tag = DataGridView1(8, row).Value
        txt_atc_model.Text = DataGridView1(9, row).Value
        ' 18.02.22: added support for more than 4 characters
        txt_atc_id.Text = DataGridView1(10, row).Value
        txt_atc_id.Tag = DataGridView1(10, row).Value
        ' 18.02.22: added support for more than 4 characters
        txt_atc_airline.Text = DataGridView1(11, row).Value
        txt_atc_airline.Tag = DataGridView1(11, row).Value

        txt_atc_flight_number.Text = DataGridView1(12, row).Value
        txt_atc_flight_number.Tag = DataGridView1(12, row).Value
        ' The box is checked only when the cell equals "1"; any other value, including an empty
        ' cell, leaves it unchecked.
        chk_atc_heavy.Checked = DataGridView1(13, row).Value = "1"
        chk_atc_heavy.Tag = DataGridView1(13, row).Value

        txt_ui_createdby.Text = DataGridView1(14, row).Value
        txt_ui_createdby.Tag = DataGridView1(14, row).Value
        txt_ui_typerole.Text = DataGridView1(15, row).Value
        txt_ui_typerole.Tag = DataGridView1(15, row).Value
        txt_ui_manufacturer.Text = DataGridView1(16, row).Value
        txt_ui_manufacturer.Tag = DataGridView1(16, row).Value
        txt_ui_type.Text = DataGridView1(17, row).Value
        txt_ui_type.Tag = DataGridView1(17, row).Value
        txt_ui_variation.Text = DataGridView1(18, row).Value
        txt_ui_variation.Tag = DataGridView1(18, row).Value
        txt_description.Text = DataGridView1(19, row).Value
        txt_description.Tag = DataGridView1(19, row).Value
        txt_prop_anim_ratio.Text = DataGridView1(6, row).Value
        txt_prop_anim_ratio.Tag = DataGridView1(6, row).Value


        aiae_helper.FormIsLoading = False


        ' 16.09.24: added new code

        If cmb_modelMulti.Items.Count <> 0 And Not CurrentRowIdx = -1 Then

            ' The format string in column 1 of the matched model's row decides the layout.
            ' FS98/FS2000 allows no radius or wingspan edit; MDL8 and MDL9 enable the FS9 radius
            ' edit; the FSX and P3D formats enable the wingspan edit; any other format clears the
            ' wingspan fields.
            Select Case cmb_modelMulti.Items.Item(CurrentRowIdx).row.itemarray(1).ToString

                Case "FS98/FS2000"

                    txt_AC_NewRadius.Text = ""
                    txt_AC_Radius.Text = "n/a"

                    txt_AC_NewRadius.Enabled = False
                    fsx_new_wingspan.Enabled = False
                    fsx_new_wingspan.BackColor = System.Drawing.SystemColors.Control
                    fsx_is_wingspan.Text = Nothing
                    fsx_is_wingspan.Tag = Nothing
                    fsx_is_meter.Text = Nothing
                    fsx_is_half.Text = Nothing
                    fsx_is_spotsize.Text = Nothing

                    fsx_new_spotsize.Text = Nothing
                    fsx_new_spotsize.Tag = Nothing

                    ' added (27.08.24)
                    cmb_fs9_models.Enabled = False
                    cmb_fs9_models.SelectedIndex = -1
                    cmd_ChangeFS9Radius.Enabled = False

                Case "MDL8 (FS2002)", "MDL9 (FS9)"

                    ' ########### for .mdl FS9 ######################
                    txt_AC_NewRadius.Text = ""
                    txt_AC_NewRadius.Enabled = True
                    fsx_new_wingspan.Enabled = False
                    fsx_new_wingspan.BackColor = System.Drawing.SystemColors.Control
                    fsx_is_wingspan.Text = Nothing
                    fsx_is_wingspan.Tag = Nothing
                    fsx_is_meter.Text = Nothing
                    fsx_is_half.Text = Nothing

                    fsx_is_spotsize.Text = Nothing
                    fsx_new_spotsize.Text = Nothing
                    fsx_new_spotsize.Tag = Nothing

                    ' added (27.08.24)
                    cmb_fs9_models.Enabled = True
                    ' The FS9 model list is matched on the visible model name. Its text is then
                    ' used as the key into aiae_helper.FS9ModelInfo.
                    cmb_fs9_models.SelectedIndex = FindByTextCaseInsensitive(cmb_fs9_models, cmb_modelMulti.Text)

                    Dim SubString As String = aiae_helper.FindSubstringPath(aiae_helper.FS9ModelInfo, cmb_fs9_models.Text)

                    If Not SubString Is Nothing And SubString <> Nothing Then
                        ' The radius is the text after the last separator. For "a¦b¦12.5",
                        ' InStrRev returns the 1-based position 4, and Substring treats 4 as a
                        ' 0-based start, giving "12.5".
                        txt_AC_Radius.Text = SubString.Substring(InStrRev(SubString, "¦"))
                    End If

                    cmd_ChangeFS9Radius.Enabled = True

                    ' An FS2004 install is preferred over FSX. When neither path is set, the
                    ' preferred version is left unchanged.
                    If MCX_FSUtilSettings.Fs2004Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fs2004
                    ElseIf MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    End If

                Case "MDLX (FSX)", "P3Dv2 (P3Dv2/v3/v4)", "P3Dv44 (P3Dv4.4/v5/v6)"

                    txt_AC_Radius.Text = "n/a"
                    txt_AC_NewRadius.Text = "n/a"


                    txt_AC_NewRadius.Enabled = False
                    txt_AC_NewRadius.BackColor = System.Drawing.SystemColors.Control

                    fsx_new_wingspan.Enabled = True
                    fsx_new_wingspan.BackColor = System.Drawing.Color.White
                    ' The current wingspan is shown as aiae_helper.FSX_Wingspan already holds it;
                    ' this method does not read it from the model itself.
                    fsx_is_wingspan.Text = aiae_helper.FSX_Wingspan.ToString.Trim
                    fsx_is_wingspan.Tag = aiae_helper.FSX_Wingspan.ToString.Trim
                    fsx_new_spotsize.Text = Nothing
                    fsx_new_spotsize.Tag = Nothing

                    ' added (27.08.24)
                    cmb_fs9_models.SelectedIndex = -1
                    cmb_fs9_models.Enabled = False
                    cmd_ChangeFS9Radius.Enabled = False

                    ' FSX is tried first, then the P3D versions from oldest to newest, and the
                    ' first one with a non-empty path is taken.
                    If MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    ElseIf MCX_FSUtilSettings.P3DPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3D
                    ElseIf MCX_FSUtilSettings.P3Dv2Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv2
                    ElseIf MCX_FSUtilSettings.P3Dv3Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv3
                    ElseIf MCX_FSUtilSettings.P3Dv4Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv4
                    ElseIf MCX_FSUtilSettings.P3Dv5Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv5
                    ElseIf MCX_FSUtilSettings.P3Dv6Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv6
                    End If

                ' For unknown formats, the wingspan, half, meter and spot-size fields are cleared
                ' in both the current and the new columns.
                Case Else

                    txt_AC_Radius.Text = "n/a"
                    txt_AC_NewRadius.Text = "n/a"
                    txt_AC_NewRadius.Enabled = False
                    txt_AC_NewRadius.BackColor = System.Drawing.SystemColors.Control

                    fsx_new_wingspan.Enabled = True
                    fsx_new_wingspan.BackColor = System.Drawing.SystemColors.Control
                    fsx_is_half.Text = Nothing
                    fsx_new_half.Text = Nothing
                    fsx_is_meter.Text = Nothing
                    fsx_new_meter.Text = Nothing
                    fsx_is_wingspan.Text = Nothing
                    fsx_new_wingspan.Text = Nothing
                    fsx_is_spotsize.Text = Nothing
                    fsx_new_spotsize.Text = Nothing

                    ' added (27.08.24)
                    cmb_fs9_models.Enabled = False
                    cmd_ChangeFS9Radius.Enabled = False


            End Select

        End If

        ' This second pass sets PreferredFsVersion again from the same format string, and because
        ' it runs after the first, its choice is the one that stays. For the two P3D formats it
        ' differs by trying the newest P3D install first and FSX last.
        If cmb_modelMulti.Items.Count <> 0 And Not CurrentRowIdx = -1 Then

            Select Case cmb_modelMulti.Items.Item(CurrentRowIdx).row.itemarray(1).ToString

                Case "FS98/FS2000"

                    If MCX_FSUtilSettings.Fs2004Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fs2004
                    ElseIf MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    End If

                Case "MDL8 (FS2002)"

                    If MCX_FSUtilSettings.Fs2004Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fs2004
                    ElseIf MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    End If

                Case "MDL9 (FS9)"

                    If MCX_FSUtilSettings.Fs2004Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fs2004
                    ElseIf MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    End If

                Case "MDLX (FSX)"

                    If MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    ElseIf MCX_FSUtilSettings.P3DPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3D
                    ElseIf MCX_FSUtilSettings.P3Dv2Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv2
                    ElseIf MCX_FSUtilSettings.P3Dv3Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv3
                    ElseIf MCX_FSUtilSettings.P3Dv4Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv4
                    ElseIf MCX_FSUtilSettings.P3Dv5Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv5
                    ElseIf MCX_FSUtilSettings.P3Dv6Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv6
                    End If

                Case "P3Dv2 (P3Dv2/v3/v4)"

                    If MCX_FSUtilSettings.P3Dv6Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv6
                    ElseIf MCX_FSUtilSettings.P3Dv5Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv5
                    ElseIf MCX_FSUtilSettings.P3Dv4Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv4
                    ElseIf MCX_FSUtilSettings.P3Dv3Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv3
                    ElseIf MCX_FSUtilSettings.P3Dv2Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv2
                    ElseIf MCX_FSUtilSettings.P3DPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3D
                    ElseIf MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    End If

                Case "P3Dv44 (P3Dv4.4/v5/v6)"

                    If MCX_FSUtilSettings.P3Dv6Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv6
                    ElseIf MCX_FSUtilSettings.P3Dv5Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv5
                    ElseIf MCX_FSUtilSettings.P3Dv4Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv4
                    ElseIf MCX_FSUtilSettings.P3Dv3Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv3
                    ElseIf MCX_FSUtilSettings.P3Dv2Path <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3Dv2
                    ElseIf MCX_FSUtilSettings.P3DPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.P3D
                    ElseIf MCX_FSUtilSettings.FsxPath <> "" Then
                        MCX_FSUtilSettings.PreferredFsVersion = FsVersion.Fsx
                    End If

            End Select

        End If

        ' load texture of selected aircraft

        If aiae_helper.IsMSFSAircraft = False Then

            If DataGridView1(4, DataGridView1.CurrentRow.Index).Value = "texture" Then

                LoadSpecificTexture("texture")

            Else

                If Microsoft.VisualBasic.Left(CStr(DataGridView1(4, DataGridView1.CurrentRow.Index).Value), 8).ToLower <> "texture." Then
                    LoadSpecificTexture("texture." & DataGridView1(4, DataGridView1.CurrentRow.Index).Value)
                Else
                    LoadSpecificTexture(DataGridView1(4, DataGridView1.CurrentRow.Index).Value)
                End If

            End If

        End If

        ' added functioning of menu items (24.02.22)
        If aiae_helper.IsValidAircraftFolder = True Then ToolStripMenuFile_OpenCFGFile.Enabled = True

        ' The model loader is refreshed only when its tab is selected or the external viewer form
        ' is visible.
        If Me.TabControl1.SelectedTab Is Me.TabPage3 Or My.Forms.frm_ExtModelViewer.Visible = True Then
            DisplayModelLoader()
        End If

        ' This restores the cursor from the wait cursor set near the top. Both early exits happen
        ' before the wait cursor is set.
        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Returns the index of the first item whose text equals the given text, ignoring case. It
    ''' returns -1 when there is no match or the control is Nothing; for example, with items "Alpha"
    ''' and "BETA", the text "beta" returns 1.
    ''' </summary>
    Public Function FindByTextCaseInsensitive(ctl As ComboBox, text As String) As Integer
        Dim idx As Integer = -1 ' Default to "not found" (like Combobox.FindStringExact)

        ' Exit if there's no ComboBox to examine
        If ctl Is Nothing Then Return -1

        ' Loop through the list of items
        For idx = 0 To (ctl.Items.Count - 1)
            ' Find the item? Then, exit Function, returning its location
            If String.Compare(CStr(ctl.Items(idx)), text, True) = 0 Then
                Return idx
            End If
        Next

        ' Not found? Return -1, like Combobox.FindStringExact
        Return -1
    End Function


End Class
