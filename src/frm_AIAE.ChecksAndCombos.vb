' Event handlers that edit the selected aircraft's data. Most handlers write into fixed columns of
' DataGridView1: 7, 13 and 18, with column 1 used in log lines. Each change is logged to
' frm_LogViewer, using a cell's Tag as the old value where it logs one, and several handlers then
' refresh the txt_Dirty indicator from IsDetailDirty and IsGeneralDirty. Other handlers work on
' files: effect keys in the selected folder's config file, model sizes kept in the "¦"-separated
' FS9ModelInfo cache, and panel folders that are renamed with an "owl." prefix.
Imports ASToFra.FSUtils.FS_AptData
Imports ASToFra.FSUtils.FS_Flightplan
Imports ASToFra.FSUtils.FS_Utils
Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Processor
Imports ASToFra.Object.Reader
Imports ASToFra.Object.Renderer
Imports ASToFra.Texture.Reader
Imports ASToFra.Texture.Object
Imports AutoUpdaterDotNET
Imports ExpTreeLib
Imports System.IO

Imports CrashReporterDotNET
Imports ASToFra.FSUtils

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form

    Private Sub Btn_ui_variation_Click(sender As Object, e As EventArgs) Handles btn_ui_variation.Click
        Dim irow As Integer = 0

        ' An empty grid does nothing, so the cursor is never switched and no log line is written.
        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor

            Dim chk_value As Boolean
            ' With no rows ticked, every row gets the new value; otherwise only rows whose "chk"
            ' cell converts to True do, and a Nothing cell converts to False.
            If CheckedRowsCount() = 0 Then
                For irow = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows(irow).Cells(18).Value = txt_ui_variation.Text
                Next irow
            Else
                ' irow is kept in step with the For Each so that the ticked row and the row
                ' written are the same one.
                irow = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    chk_value = Convert.ToBoolean(row.Cells("chk").Value)
                    If chk_value = True Then DataGridView1.Rows(irow).Cells(18).Value = txt_ui_variation.Text
                    irow = irow + 1
                Next
            End If
            Me.Cursor = Cursors.Default
            ' Only the current row's Tag and new value go into the log, even when several rows
            ' were changed.
            frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All UI_Variation changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Value & "»" & vbNewLine)
        End If
    End Sub


    Private Sub Chk_atc_heavy_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_atc_heavy.CheckStateChanged
        ' Returning while FormIsLoading keeps check-state changes made during setup from being
        ' written to the grid or logged.
        If FormIsLoading Then Exit Sub
        Try
            If DataGridView1.Rows.Count = 0 Then Exit Sub
        Catch
            Exit Sub
        End Try

        ' Column 13 holds "1" or "0" as text, and the log line takes the old value to be the
        ' opposite of the new one rather than reading it from the cell.
        If chk_atc_heavy.CheckState = CheckState.Checked Then
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(13).Value = "1"
            frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] --> ATC_Heavy changed from «" & "0" & "» To «" & "1" & "»" & vbNewLine)
        Else
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(13).Value = "0"
            frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] --> ATC_Heavy changed from «" & "1" & "» To «" & "0" & "»" & vbNewLine)
        End If

        ' Red is shown when detail data is dirty, and green only when general data is clean too;
        ' if only general data is dirty, the indicator is left unchanged.
        If IsDetailDirty Then
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
        ElseIf Not IsGeneralDirty Then
            txt_Dirty.Text = "<data unchanged>"
            txt_Dirty.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Checking one touchdown size unchecks the other two. Those uncheck calls raise this handler
    ''' again, but because the sender is then unchecked nothing more happens. The sender's members
    ''' are bound late.
    ''' </summary>
    Private Sub chk_Effect_Touchdown_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Effect_Touchdown_S.CheckStateChanged, chk_Effect_Touchdown_M.CheckStateChanged, chk_Effect_Touchdown_L.CheckStateChanged

        Select Case sender.name
            Case "chk_Effect_Touchdown_S"
                If sender.checked Then
                    Me.chk_Effect_Touchdown_M.Checked = False
                    Me.chk_Effect_Touchdown_L.Checked = False
                End If
            Case "chk_Effect_Touchdown_M"
                If sender.checked Then
                    Me.chk_Effect_Touchdown_S.Checked = False
                    Me.chk_Effect_Touchdown_L.Checked = False
                End If
            Case "chk_Effect_Touchdown_L"
                If sender.checked Then
                    Me.chk_Effect_Touchdown_S.Checked = False
                    Me.chk_Effect_Touchdown_M.Checked = False
                End If
        End Select
    End Sub

    Private Sub Cmb_ATC_ParkingTypes_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_ATC_ParkingTypes.SelectedValueChanged
        ' The handler runs only while a frm_AIAE is in OpenForms, so selection events fired before
        ' the form is shown are ignored.
        If Application.OpenForms.OfType(Of frm_AIAE)().Any Then
            ' form is open
        Else
            Exit Sub
        End If

        Dim test As String
        test = Nothing

        ' Checked items are joined with a trailing comma, which is then cut off: "GATE" and "RAMP"
        ' become "GATE,RAMP,", then "GATE,RAMP". With nothing checked the value is "".
        If cmb_ATC_ParkingTypes.CheckedItems.Count > 0 Then
            For iii = 0 To cmb_ATC_ParkingTypes.CheckedItems.Count - 1
                test = test & cmb_ATC_ParkingTypes.CheckedItems(iii) & ","
            Next iii
            test = test.Substring(0, (Len(test)) - 1)
        Else
            test = ""
        End If

        ' The cell is written and logged only when the joined text differs from it, so selecting
        ' the same set again adds no log line.
        If test <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Value Then
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Value = test
            frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] --> ATC_Parking_Types changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Tag.ToString() & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Value & "»" & vbNewLine)
        End If

        If IsDetailDirty Then
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
        ElseIf Not IsGeneralDirty Then
            txt_Dirty.Text = "<data unchanged>"
            txt_Dirty.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub cmb_DriveList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DriveList.SelectedIndexChanged
        ' Resetting the combo text after a failed drive can raise this event again. The flag makes
        ' that next call clear itself and return without probing the drive a second time.
        If driveListException Then
            driveListException = False
            Exit Sub
        End If
        If FormIsLoading Then Exit Sub

        Try
            ' Dir on a drive that isn't ready throws, and that is what sends control to the error
            ' branch.
            Dir(cmb_DriveList.Text, vbDirectory)
        Catch ex As Exception
            MsgBox("The device Is Not ready Or you don't have access to it!", vbCritical + vbMsgBoxSetForeground)
            driveListException = True
            If cmb_drives_oldvalue <> Nothing Then
                cmb_DriveList.Text = cmb_drives_oldvalue
            End If
            Exit Sub
        End Try

        ' A drive that opens is saved to settings, expanded in the tree and kept as the fallback
        ' value. The simulator combos are then cleared because they no longer match the drive.
        My.Settings.AIAE_CurrentDrive = cmb_DriveList.Text
        ExpTree1.ExpandANode(CShItem.GetCShItem(cmb_DriveList.Text), True)
        cmb_drives_oldvalue = cmb_DriveList.Text

        ComboFlightSim.Text = Nothing
        ComboSimFolders.Text = Nothing
    End Sub

    Private Sub Cmb_fs9_models_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_fs9_models.SelectedIndexChanged
        ' The radius is the text after the last "¦". InStrRev is 1-based and Substring is 0-based,
        ' so in "abc¦path¦12.5" InStrRev gives 9 and Substring(9) gives "12.5". The box is not
        ' overwritten while it shows "n/a".
        Dim testString = FindSubstringPath(FS9ModelInfo, cmb_fs9_models.Text)
        If testString IsNot Nothing And testString <> Nothing And txt_AC_Radius.Text <> "n/a" Then
            txt_AC_Radius.Text = testString.Substring(InStrRev(testString, "¦"))
        End If

    End Sub

    Private Sub cmb_modelMulti_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_modelMulti.SelectedValueChanged
        If FormIsLoading Then Exit Sub
        ' Nothing or empty text leaves the grid unchanged, but the dirty indicator below is still
        ' refreshed.
        If cmb_modelMulti.Text IsNot Nothing Then
            If cmb_modelMulti.Text <> "" Then
                UpdateGrid(3, cmb_modelMulti.Text)
            End If
        End If

        If IsDetailDirty Then
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
        ElseIf Not IsGeneralDirty Then
            txt_Dirty.Text = "<data unchanged>"
            txt_Dirty.BackColor = Color.LightGreen
        End If
    End Sub

    Private Sub cmd_ApplyEffects_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_ApplyEffects.Click
        Dim file1 As New IniFile
        Dim testpath As String

        If IsNothing(ExpTree1.SelectedItem) Then
            Exit Sub
        End If
        If ExpTree1.SelectedItem.Path = "" Then
            Exit Sub
        End If
        ' Effects are written only when the selected folder already holds the config file. Each
        ' unchecked effect has its key written with Nothing.
        testpath = ExpTree1.SelectedItem.Path & "\" & ThisConfigFile
        If File.Exists(testpath) Then
            If chk_Effect_Wake.Checked Then
                Ini_Write(testpath, "Effects", "wake", "fx_wake")
            Else
                Ini_Write(testpath, "Effects", "wake", Nothing)
            End If
            If chk_Effect_Water.Checked Then
                Ini_Write(testpath, "Effects", "water", "fx_spray")
            Else
                Ini_Write(testpath, "Effects", "water", Nothing)
            End If
            If chk_Effect_Concrete.Checked Then
                Ini_Write(testpath, "Effects", "concrete", "fx_sparks")
            Else
                Ini_Write(testpath, "Effects", "concrete", Nothing)
            End If
            If chk_Effect_Dirt.Checked Then
                Ini_Write(testpath, "Effects", "dirt", "fx_tchdrt")
            Else
                Ini_Write(testpath, "Effects", "dirt", Nothing)
            End If
            If chk_Effect_Contrail.Checked Then
                Ini_Write(testpath, "Effects", "contrail", "fx_ai_fighter_contrail")
            Else
                Ini_Write(testpath, "Effects", "contrail", Nothing)
            End If
            ' If more than one size were checked, S would win over M and M over L. The exclusivity
            ' handler normally leaves at most one checked.
            If chk_Effect_Touchdown_S.Checked Or chk_Effect_Touchdown_M.Checked Or chk_Effect_Touchdown_L.Checked Then
                If chk_Effect_Touchdown_S.Checked Then
                    Ini_Write(testpath, "Effects", "touchdown", "fx_nicks_tchdwn_s, 1")
                ElseIf chk_Effect_Touchdown_M.Checked Then
                    Ini_Write(testpath, "Effects", "touchdown", "fx_nicks_tchdwn_m, 1")
                ElseIf chk_Effect_Touchdown_L.Checked Then
                    Ini_Write(testpath, "Effects", "touchdown", "fx_nicks_tchdwn_l, 1")
                End If
            Else
                Ini_Write(testpath, "Effects", "touchdown", Nothing)
            End If
        End If

        ListView1.Items.Clear()

        ' The file is read back, and the list and checkboxes show what the file actually holds
        ' after the writes.
        file1.Load(testpath, False)
        Dim oSection As IniFile.IniSection

        oSection = file1.GetSection("Effects")

        For Each oKey As IniFile.IniSection.IniKey In oSection.Keys

            ListView1.Font = New Font(ListView1.Font, System.Drawing.FontStyle.Regular)
            ListView1.Items.Add(New System.Windows.Forms.ListViewItem(New String() {oKey.Name.ToLower, oKey.value.ToLower}))

            ' Spaces are removed before matching, so the stored "fx_nicks_tchdwn_s, 1" matches
            ' "fx_nicks_tchdwn_s,1". A matching value only ever sets its box to Checked, and
            ' values not listed appear only in the list.
            Select Case oKey.value.ToLower.Replace(" ", "")
                Case "fx_wake"
                    chk_Effect_Wake.Checked = True

                Case "fx_spray"
                    chk_Effect_Water.Checked = True

                Case "fx_sparks"
                    chk_Effect_Concrete.Checked = True

                Case "fx_tchdrt"
                    chk_Effect_Dirt.Checked = True

                Case "fx_ai_fighter_contrail"
                    chk_Effect_Contrail.Checked = True

                Case "fx_nicks_tchdwn_s,1"
                    chk_Effect_Touchdown_S.Checked = True

                Case "fx_nicks_tchdwn_m,1"
                    chk_Effect_Touchdown_M.Checked = True

                Case "fx_nicks_tchdwn_l,1"
                    chk_Effect_Touchdown_L.Checked = True

            End Select
        Next

        ' A width of -2 sizes each column to fit both its header and its contents.
        ListView1.Columns(0).Width = -2
        ListView1.Columns(1).Width = -2
    End Sub

    Private Sub Cmd_ChangeFS9Radius_Click(sender As Object, e As EventArgs) Handles cmd_ChangeFS9Radius.Click
        Dim myPath As String = Nothing
        Dim myLine As String() = Nothing

        myPath = FindSubstringPath(FS9ModelInfo, cmb_fs9_models.Text)
        ' Only the text before the first "¦" is kept as the model path passed to WriteMDLSize.
        myPath = myPath.Substring(0, myPath.IndexOf("¦"))
        ' vbOKCancel plus vbAbortRetryIgnore add up to the Yes/No/Cancel button set, which is why
        ' vbYes and vbNo are the cases handled. vbDefaultButton2 makes No the default button.
        Select Case MsgBox("Change all " & cmb_fs9_models.Items.Count & " listed FS9 models to the new size?" & vbNewLine &
                           "(answer 'No' to change only the selected one)",
                           vbOKCancel + vbQuestion + vbAbortRetryIgnore + vbDefaultButton2 + vbSystemModal, Nothing)
            Case vbCancel
                txt_AC_NewRadius.Text = Nothing
                txt_AC_NewRadius.BackColor = Color.White

            Case vbNo
                If WriteMDLSize(myPath, txt_AC_NewRadius.Text) Then
                    txt_AC_Radius.Text = txt_AC_NewRadius.Text
                    txt_AC_NewRadius.Text = Nothing
                    txt_AC_NewRadius.BackColor = Color.White

                    ' Every cache entry that starts with the selected model name keeps everything
                    ' up to and including its last "¦" and gets the new radius: "abc¦path¦12.5"
                    ' with 15 becomes "abc¦path¦15".
                    For iii = 0 To UBound(FS9ModelInfo)
                        If FS9ModelInfo(iii).Substring(0, cmb_fs9_models.Text.Length) = cmb_fs9_models.Text Then
                            FS9ModelInfo(iii) = FS9ModelInfo(iii).Substring(0, InStrRev(FS9ModelInfo(iii), "¦")) & txt_AC_Radius.Text
                        End If
                    Next
                Else
                    MsgBox("The size change could not be written to the model!", vbCritical + vbMsgBoxSetForeground, Nothing)
                End If

            Case vbYes
                ' Every cached entry whose model file was written is resized. Its model path is the
                ' second "¦" field.
                Dim AllWritten As Boolean = True
                For jjj = 0 To UBound(FS9ModelInfo)
                    myLine = Split(FS9ModelInfo(jjj), "¦")
                    If WriteMDLSize(myLine(1), txt_AC_NewRadius.Text) Then
                        FS9ModelInfo(jjj) = FS9ModelInfo(jjj).Substring(0, InStrRev(FS9ModelInfo(jjj), "¦")) & txt_AC_NewRadius.Text
                    Else
                        AllWritten = False
                    End If
                Next
                ' The edit box is cleared only if every file was written, so after a partial
                ' failure the requested size is still there to try again.
                If AllWritten Then
                    txt_AC_Radius.Text = txt_AC_NewRadius.Text
                    txt_AC_NewRadius.Text = Nothing
                    txt_AC_NewRadius.BackColor = Color.White
                Else
                    ' The box shows the selected model's cached radius, which matches its file.
                    Cmb_fs9_models_SelectedIndexChanged(cmb_fs9_models, EventArgs.Empty)
                    MsgBox("The size change could not be written to the model!", vbCritical + vbMsgBoxSetForeground, Nothing)
                End If
        End Select

    End Sub

    Private Sub cmd_HideSelection_Click(sender As Object, e As EventArgs) Handles cmd_HideSelection.Click
        Dim path() As String
        Dim cntx As Integer = 0
        Dim i As Integer
        ' GetDirectories returns full paths. The pattern matches names that start with "panel", so
        ' folders already renamed to "owl.panel…" are not picked up again.
        path = Directory.GetDirectories(ThisAircraftPath, "panel*.*")
        If path.Count = 0 Then
            MsgBox("No panel folder found in this aircraft folder", vbOKOnly + vbInformation + vbMsgBoxSetForeground, Nothing)
            Exit Sub
        Else
            Dim count = path.Length
            ' The loop runs one index past the last path, and that extra pass exits at once.
            For i = 0 To path.Length
                If i = path.Length Then Exit For
                ' GetFileName keeps the folder name, so "C:\ac\panel.1" gives
                ' "panel.1". ThisAircraftPath is joined directly here, so it must end with a
                ' backslash for the existence check.
                If Not Directory.Exists(ThisAircraftPath & "owl." & IO.Path.GetFileName(path(i))) Then
                    ' RenameDirectory takes only the new name, so the folder stays in the same
                    ' parent and becomes "owl." plus its old name.
                    My.Computer.FileSystem.RenameDirectory(path(i), "owl." & IO.Path.GetFileName(path(i)))
                Else
                    MsgBox("Can't rename «" & path(i) & "»:" & vbNewLine & "Folder «" & "owl." & IO.Path.GetFileName(path(i)) & "» already exists" & vbNewLine & vbNewLine &
                           "You need to manually correct this in the File Explorer", vbOKOnly + vbInformation + vbSystemModal, Nothing)
                    cntx += 1
                End If
            Next
            ' count - cntx is the number of folders renamed: 3 panel folders with 1 name clash
            ' gives "2 panel folders have been renamed".
            If count - cntx > 0 Then
                If count - cntx = 1 Then
                    MsgBox((count - cntx).ToString & " panel folder has been renamed to owl.panel*", vbOKOnly + vbInformation + vbMsgBoxSetForeground, Nothing)
                Else
                    MsgBox((count - cntx).ToString & " panel folders have been renamed to owl.panel*", vbOKOnly + vbInformation + vbMsgBoxSetForeground, Nothing)
                End If
            Else
                MsgBox("No panel folders have been renamed", vbOKOnly + vbInformation + vbMsgBoxSetForeground, Nothing)
            End If
        End If
        ' After the renames the tree node is refreshed, and both folder counts are read again from
        ' disk rather than worked out from the loop.
        ExpTree1.SelectedItem.UpdateRefresh(True, True)
        path = Directory.GetDirectories(ThisAircraftPath, "panel*.*")
        txt_CountPanel.Text = Trim(path.Count)
        path = Directory.GetDirectories(ThisAircraftPath, "owl.panel*.*")
        txt_CountOwlPanel.Text = Trim(path.Count)
    End Sub

End Class
