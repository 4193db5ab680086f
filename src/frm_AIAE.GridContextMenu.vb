' Manages the grid of [fltsim.N] variations read from an aircraft.cfg file, plus some form
' housekeeping. In the grid, column 0 is the checkbox used for bulk actions, column 1 holds a
' section's number and column 4 its texture folder name. Each delete action first backs up the
' file, removes the section through Ini_Write and drops the grid row. It then renumbers the
' remaining sections and rereads the file with ReadINIFile and FillFltsimDetails, so the grid
' always reflects the file on disk. Tab switching hides and reshows the embedded 3D renderer and
' loads the model or texture on demand, while window bounds and state are kept in My.Settings
' between runs.
Option Explicit On
Option Infer Off

Imports System.Text
Imports System.IO
Imports System.Linq
Imports System.Resources
Imports ExpTreeLib
Imports AutoUpdaterDotNET
Imports ASToFra.BGLXML.TMFManager
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Reader
Imports ASToFra.Texture.Reader
Imports ASToFra.Object.Processor
Imports ASToFra.Interfaces
Imports ASToFra.Texture.Object
Imports ASToFra.Object.Renderer
Imports ASToFra.Sim.Details
Imports ASToFra.FSUtils

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage

    ''' <summary>
    ''' Rewrites each [fltsim.N] header so that N becomes the grid index of the row whose "number"
    ''' cell matches the old N. For example, if the grid rows hold numbers 3, 0 and 1 in that order,
    ''' then [fltsim.3] becomes [fltsim.0], [fltsim.0] becomes [fltsim.1] and [fltsim.1] becomes
    ''' [fltsim.2]. It returns True once the file is written and logged, and False on any exception,
    ''' in which case the file is left unwritten.
    ''' </summary>
    Private Function RenumberSectionsSorted(ThisINIFile As String) As Boolean

        'renumbers sections in given aircraft.cfg file,
        'depending on the order of the variations in the grid

        Dim ThisLogMessage As String
        Dim TargetLines() As String
        Dim DataGridLine As Integer
        Dim LineNumber As Integer
        Dim ReplaceTargetPos As String
        Dim ThisTargetSection As String

        Try

            Cursor = Cursors.WaitCursor
            ' The file is read and later written with Encoding.Default, so the same code page is
            ' used both ways and non-ASCII titles survive the round trip.
            TargetLines = System.IO.File.ReadAllLines(ThisINIFile, Encoding.Default)
            DataGridLine = 0
            LineNumber = 0
            ReplaceTargetPos = Nothing

            For LineNumber = 0 To TargetLines.Length - 1

                ' A header must be longer than 8 characters so that an actual number can follow
                ' "[fltsim.". The match is made at column 0 and ignores case, so headers with
                ' leading whitespace are not renumbered.
                If TargetLines(LineNumber).Length > 8 Then

                    If TargetLines(LineNumber).Substring(0, 8).ToLower = "[fltsim." Then

                        ' The cut is made at the first "]" in the line, so "[fltsim.12]" yields
                        ' "12". A header with no "]" makes IndexOf return -1, Substring throws,
                        ' and the catch block returns False before anything is written. Because
                        ' the header is rebuilt from scratch below, any text after the closing
                        ' bracket on that line is not kept.
                        ThisTargetSection = TargetLines(LineNumber).ToLower.Substring(0, TargetLines(LineNumber).IndexOf("]"))
                        ThisTargetSection = ThisTargetSection.Replace("[fltsim.", "").Replace("]", "")

                        ' The comparison is a linear scan over the grid, and the first row whose
                        ' "number" cell equals the section text supplies the new index.
                        For Each dgv As DataGridViewRow In DataGridView1.Rows
                            If dgv.Cells("number").Value = ThisTargetSection Then
                                ReplaceTargetPos = dgv.Index.ToString
                                Exit For
                            End If
                        Next
                        TargetLines(LineNumber) = "[fltsim." & ReplaceTargetPos & "]"
                        DataGridLine += 1

                    End If

                End If

            Next

            System.IO.File.WriteAllLines(ThisINIFile, TargetLines, Encoding.Default)

            ThisLogMessage = "«" & ThisINIFile & "» has been renumbered as sorted" & vbNewLine
            frm_LogViewer.txt_error_log.AppendText(ThisLogMessage)

            Cursor = Cursors.Default

            Return True

        Catch
            ' On failure, the message is appended to the log and coloured red by selecting its
            ' last ThisLogMessage.Length characters. It is also added to ThisErrorList, growing
            ' that array by one entry.
            ThisLogMessage = "Error - could not renumber the file «" & ThisINIFile & "»" & vbNewLine
            frm_LogViewer.txt_error_log.AppendText(ThisLogMessage)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ThisLogMessage.Length, ThisLogMessage.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red

            'add the error to the collection list
            Array.Resize(ThisErrorList, ThisErrorList.Length + 1)
            ThisErrorList(ThisErrorList.Length - 1) = ThisLogMessage

            Cursor = Cursors.Default
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Returns the settings tab to its empty state: both grids are cleared, every field and
    ''' highlight is blanked, and the file-dependent menus and tabs are disabled. The method
    ''' finishes by clearing IsGeneralDirty, so a reset form is never reported as holding unsaved
    ''' changes.
    ''' </summary>
    Private Sub ResetDetails()

        'clear all comboboxes and data
        'in settings tab

        Try

            ' DataGridViewClear is raised while rows are cleared, the same way the delete handler
            ' raises it around Rows.Remove. It is lowered again both on failure and afterwards.
            DataGridViewClear = True
            If DataGridView1.Rows.Count > 0 Then DataGridView1.Rows.Clear()
            If DataGridView2.Rows.Count > 0 Then DataGridView2.Rows.Clear()

        Catch

            DataGridViewClear = False

        End Try

        DataGridViewClear = False

        'reset status bar
        ToolStripStatusAIAE_IsAC_Folder.BackColor = SystemColors.Control
        ToolStripStatusAIAE_IsAC_Folder.ForeColor = System.Drawing.Color.Black

        'disable main menu
        'objects
        ToolStripMenuFile_OpenCFGFile.Enabled = False

        'reset form
        chk_atc_heavy.Checked = False
        opt_ac_AI.Checked = False
        opt_ac_Helicopter.Checked = False
        opt_ac_Normal.Checked = False
        opt_ac_Unknown.Checked = False

        'clear lists
        lst_DuplicateSections.Items.Clear()

        'clear controls
        cmb_texture.Items.Clear()
        cmb_sim.Items.Clear()
        cmb_fs9_models.ResetText()
        cmb_fs9_models.Items.Clear()

        'clear backcolors
        txt_atc_airline.BackColor = Color.White
        txt_atc_flight_number.BackColor = Color.White
        txt_atc_id.BackColor = Color.White
        txt_atc_model.BackColor = Color.White
        txt_atc_parking_codes.BackColor = Color.White
        txt_description.BackColor = Color.White
        txt_prop_anim_ratio.BackColor = Color.White
        txt_title.BackColor = Color.White
        txt_ui_createdby.BackColor = Color.White
        txt_ui_manufacturer.BackColor = Color.White
        txt_ui_type.BackColor = Color.White
        txt_ui_typerole.BackColor = Color.White
        txt_ui_variation.BackColor = Color.White
        txt_Exit_0_0.BackColor = Color.White
        txt_Exit_0_1.BackColor = Color.White
        txt_Exit_0_2.BackColor = Color.White
        txt_Exit_0_3.BackColor = Color.White
        txt_Exit_0_4.BackColor = Color.White
        txt_Exit_1_0.BackColor = Color.White
        txt_Exit_1_1.BackColor = Color.White
        txt_Exit_1_2.BackColor = Color.White
        txt_Exit_1_3.BackColor = Color.White
        txt_Exit_1_4.BackColor = Color.White
        txt_Exit_2_0.BackColor = Color.White
        txt_Exit_2_1.BackColor = Color.White
        txt_Exit_2_2.BackColor = Color.White
        txt_Exit_2_3.BackColor = Color.White
        txt_Exit_2_4.BackColor = Color.White
        txt_AC_Radius.BackColor = Color.White
        txt_AC_NewRadius.BackColor = Color.White
        fsx_is_wingspan.BackColor = Color.White
        txt_AC_MdlVer.BackColor = Color.White
        txt_ac_model_status.BackColor = Color.White
        cmb_modelMulti.BackColor = Color.White
        txt_AC_NewRadius.BackColor = Color.White
        fsx_is_meter.BackColor = Color.White
        fsx_is_half.BackColor = Color.White
        fsx_is_spotsize.BackColor = Color.White

        'clear data
        txt_atc_airline.Text = Nothing
        txt_atc_flight_number.Text = Nothing
        txt_atc_id.Text = Nothing
        txt_atc_model.Text = Nothing
        txt_atc_parking_codes.Text = Nothing
        txt_description.Text = Nothing
        txt_prop_anim_ratio.Text = Nothing
        txt_title.Text = Nothing
        txt_ui_createdby.Text = Nothing
        txt_ui_manufacturer.Text = Nothing
        txt_ui_type.Text = Nothing
        txt_ui_typerole.Text = Nothing
        txt_ui_variation.Text = Nothing
        txt_Exit_0_0.Text = Nothing
        txt_Exit_0_1.Text = Nothing
        txt_Exit_0_2.Text = Nothing
        txt_Exit_0_3.Text = Nothing
        txt_Exit_0_4.Text = Nothing
        txt_Exit_1_0.Text = Nothing
        txt_Exit_1_1.Text = Nothing
        txt_Exit_1_2.Text = Nothing
        txt_Exit_1_3.Text = Nothing
        txt_Exit_1_4.Text = Nothing
        txt_Exit_2_0.Text = Nothing
        txt_Exit_2_1.Text = Nothing
        txt_Exit_2_2.Text = Nothing
        txt_Exit_2_3.Text = Nothing
        txt_Exit_2_4.Text = Nothing
        txt_AC_Radius.Text = Nothing
        txt_AC_NewRadius.Text = Nothing
        fsx_is_wingspan.Text = Nothing
        txt_AC_MdlVer.Text = Nothing
        txt_ac_model_status.Text = Nothing
        cmb_modelMulti.Text = Nothing
        txt_AC_NewRadius.BackColor = Color.White
        fsx_is_meter.Text = Nothing
        fsx_is_half.Text = Nothing
        fsx_is_spotsize.Text = Nothing
        ' Besides the text boxes, the parking-type checklist is unchecked, so no parking codes
        ' from the previous aircraft remain selected.
        cmb_ATC_ParkingTypes.ClearAllChecks()

        'reset footer details
        txt_Dirty.Text = "<no data>"
        ToolStripStatusAIAE_CountVariations.Text = "xx aircraft variations defined"
        ToolStripStatusAIAE_CountVariations.BackColor = SystemColors.Control
        ToolStripStatusAIAE_AC_Status.Text = "AC Status: n/a"
        ToolStripStatusAIAE_AC_Status.ForeColor = Color.Black
        ToolStripStatusAIAE_AC_Status.BackColor = SystemColors.Control
        txt_Dirty.BackColor = System.Drawing.Color.LightGray

        'disable some menu functions
        ToolStripMenuTools_DeleteKeys.Enabled = False
        ToolStripMenuTools_RenumberSections.Enabled = False
        ToolStripMenuTools_SortSections.Enabled = False
        ToolStripMenuTools_FormatComments.Enabled = False
        ToolStripMenuTools_RemoveAllComments.Enabled = False
        'disable some toolbar buttons
        btn_DeleteAllBackups.Enabled = False
        'disable all tabs
        If TabControl1.TabPages.Item("TabPage1") IsNot Nothing Then TabControl1.TabPages.Item("TabPage1").Enabled = False
        If TabControl1.TabPages.Item("TabPage2") IsNot Nothing Then TabControl1.TabPages.Item("TabPage2").Enabled = False
        ' Only the TabPage3 lookup is guarded by its own Try, so an exception there does not stop
        ' the later tabs from being disabled.
        Try
            If TabControl1.TabPages.Item("TabPage3") IsNot Nothing Then TabControl1.TabPages.Item("TabPage3").Enabled = False
        Catch ex As Exception
        End Try
        If TabControl1.TabPages.Item("TabPage4") IsNot Nothing Then TabControl1.TabPages.Item("TabPage4").Enabled = False
        If TabControl1.TabPages.Item("TabPage5") IsNot Nothing Then TabControl1.TabPages.Item("TabPage5").Enabled = False

        'reset dirty status
        IsGeneralDirty = False

    End Sub
    ''' <summary>
    ''' The saved bounds are applied only if IsRectangleVisible accepts them, which keeps the window
    ''' from opening off-screen. A saved Minimized state is never restored, so the form never starts
    ''' minimized.
    ''' </summary>
    Private Sub RestoreWindowLocation()
        If IsRectangleVisible(My.Settings.AIAE_WindowBounds) Then
            Me.StartPosition = FormStartPosition.Manual
            Me.DesktopBounds = My.Settings.AIAE_WindowBounds
        End If
        If My.Settings.AIAE_WindowState <> FormWindowState.Minimized Then Me.WindowState = My.Settings.AIAE_WindowState
    End Sub
    ''' <summary>
    ''' Saving follows the same rule: a minimized state is not stored. Bounds are saved only for
    ''' Normal or Maximized, so that minimized coordinates are never saved. My.Settings.Save
    ''' persists both values at once.
    ''' </summary>
    Private Sub SaveWindowLocation()
        'stores position, to reload it on next start
        If Me.WindowState <> FormWindowState.Minimized Then My.Settings.AIAE_WindowState = Me.WindowState
        If Me.WindowState = FormWindowState.Normal Or Me.WindowState = FormWindowState.Maximized Then
            My.Settings.AIAE_WindowBounds = Me.DesktopBounds
        End If
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Hides the embedded renderer while tabs change. TabControl1_Selected shows it again; in both
    ''' places this is skipped while an frm_ExtModelViewer window is open.
    ''' </summary>
    Private Sub TabControl1_Deselecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Deselecting
        If Not Application.OpenForms().OfType(Of frm_ExtModelViewer).Any Then Renderer3DControl1.Visible = False
    End Sub
    ''' <summary>
    ''' Runs after a tab is chosen and does nothing for a disabled tab. For the model tab, it
    ''' reloads only when needed. For the texture tab, it turns the current row's folder name into
    ''' the folder passed to LoadSpecificTexture.
    ''' </summary>
    Private Sub TabControl1_Selected(sender As System.Object, e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected

        'load the selected texture in the Texture file list
        'or load the model in the model viewer (tab 3)

        'abort if tab isn't enabled
        If TabControl1.SelectedTab.Enabled = False Then Exit Sub

        If TabControl1.SelectedTab Is TabPage1 Then
            'we need to refresh this tab, as the text edit box has
            'the event that the lines are being focused only fires up the first time.
            'Force the refresh so the event will fire up every time the tab is loaded.
            TabControl1.SelectedTab.Refresh()
            Me.Refresh()
        ElseIf TabControl1.SelectedTab Is TabPage3 Then
            Try
                ' The model is reloaded only when the loaded object's path differs from
                ' ThisCurrentMDLPath (compared case-insensitively) or when FirstLoadedModel is
                ' set. Any null along the chain skips the reload, and any exception from the
                ' loader is ignored.
                If Not IsNothing(_currentObject) AndAlso Not IsNothing(_currentObject.FilePath) AndAlso Not IsNothing(ThisCurrentMDLPath) Then
                    If _currentObject.FilePath.ToLower <> ThisCurrentMDLPath.ToLower Or FirstLoadedModel = True Then
                        DisplayModelLoader()
                    End If
                End If

            Catch
            End Try
        ElseIf TabControl1.SelectedTab Is TabPage4 Then
            'Selected Texture Tab
            'load images from selected texture folder.
            If DataGridView1(4, DataGridView1.CurrentRow.Index).Value = "texture" Then
                'show texture if texture folder
                LoadSpecificTexture("texture")
            Else
                'check if texture folder contains "texture."
                If Strings.Left(DataGridView1(4, DataGridView1.CurrentRow.Index).Value.tolower, 8) <> "texture." Then
                    'if "texture." is not included, it needs to be added
                    LoadSpecificTexture("texture." & DataGridView1(4, DataGridView1.CurrentRow.Index).Value)
                Else
                    'show texture if texture folder contains "texture."
                    LoadSpecificTexture(DataGridView1(4, DataGridView1.CurrentRow.Index).Value)
                End If
            End If
        End If

        If Not Application.OpenForms().OfType(Of frm_ExtModelViewer).Any Then Renderer3DControl1.Visible = True

        frm_LogViewer.txt_error_log.Refresh()

    End Sub
    Private Sub ToolStripGrid_CopyClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_CopyClipboard.Click
        'if complete grid is requested
        DataGridView1.ExportToClipboard(True)
    End Sub
    Private Sub ToolStripGrid_CopyRowClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_CopyRowClipboard.Click
        'if only current row is requested
        DataGridView1.CurrentRow.ExportToClipboardCurrentRow()
    End Sub
    ''' <summary>
    ''' Deletes either the current row's section or every checked row's section, backing up
    ''' aircraft.cfg first. Afterwards the remaining sections are renumbered and the file is reread,
    ''' so the grid indexes match the file again.
    ''' </summary>
    Private Sub ToolStripGrid_DeleteSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_DeleteSection.Click

        Dim i As Integer = 0

        ' FormAskDelete controls whether a confirmation is asked for. Answering No leaves the file
        ' and the grid untouched, because the backup has not yet been made.
        If FormAskDelete Then

            If MsgBox("Do you really want to delete the selected [fltsim.x] section(s)?", vbYesNo + vbQuestion + vbMsgBoxSetForeground) = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

        CreateCFGBackup("[fltsim.x] section deleted")

        ' Single or bulk mode is chosen by comparing the context menu's first item text with the
        ' label built from the current row's number. If they match, only that row is deleted;
        ' otherwise every checked row is.
        If ContextMenuGrid.Items(0).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section" Then

            frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] has been deleted" & vbNewLine)
            ' The section is removed through Ini_Write with no key and no value, as the log line
            ' above records. The grid row is then removed and the count in the status bar updated.
            Ini_Write(ThisAircraftPath & "aircraft.cfg", "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString, Nothing, Nothing)
            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))
            ToolStripStatusAIAE_CountVariations.Text = DataGridView1.RowCount & " aircraft variations defined"

        Else

            'If more than one one entry is selected
nextIteration:
            ' The For loop's upper bound is computed once and indexes shift after each removal, so
            ' the scan restarts at row 0 after every deletion. For example, with rows 1 and 2
            ' checked, removing row 1 moves the old row 2 to index 1, and the fresh scan finds it.
            ' The loop ends when a full pass finds no checked row.
            If DataGridView1.RowCount > 0 Then

                For i = 0 To DataGridView1.RowCount - 1

                    If DataGridView1.Rows(i).Cells(0).Value = True Then

                        frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(i).Cells(1).Value & "] has been deleted" & vbNewLine)
                        Ini_Write(ThisAircraftPath & "aircraft.cfg", "fltsim." & DataGridView1.Rows(i).Cells(1).Value.ToString, Nothing, Nothing)
                        DataGridView1.Rows.Remove(DataGridView1.Rows(i))
                        ToolStripStatusAIAE_CountVariations.Text = DataGridView1.RowCount & " aircraft variations defined"
                        GoTo nextIteration

                    End If

                Next

            End If

            ToolStripStatusAIAE_CountVariations.Text = DataGridView1.RowCount & " aircraft variations defined"

        End If

        'renumber all remaining sections
        Wait(1)
        RenumberSections(ThisAircraftPath & "aircraft.cfg")

        'reload model
        ThisACError = False
        ReadINIFile(ThisAircraftPath & "aircraft.cfg")
        FillFltsimDetails()

    End Sub
    ''' <summary>
    ''' Does the same as ToolStripGrid_DeleteSection_Click, but also deletes each removed section's
    ''' texture folder from disk, which the backup cannot restore.
    ''' </summary>
    Private Sub ToolStripGrid_DeleteSectionTexture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_DeleteSectionTexture.Click

        Dim i As Integer = 0

        If FormAskDelete Then

            If MsgBox("Do you really want to delete the selected [fltsim.x] section(s)?", vbYesNo + vbQuestion + vbMsgBoxSetForeground) = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

        CreateCFGBackup("[fltsim.x] section and texture deleted (texture deletion can't be undone)")

        DataGridViewClear = True ' Rows.Remove below fires SelectionChanged while the removed row, whose texture folder is gone, is current
        If ContextMenuGrid.Items(0).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section" Then

            If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value.ToLower = "texture" Then

                Dim texpath As String = ThisAircraftPath & "texture"
                If Directory.Exists(texpath) Then

                    ' This sets which row should be selected after the removal. Row 0 stays at 0.
                    ' The last row moves back one, so deleting row 4 of 5 gives 3. Any other index
                    ' stays the same, because the next row moves up into it.
                    If DataGridView1.CurrentRow.Index = 0 Then
                        'row stays the same after delete
                        DataGridRowAfterDelete = 0
                    ElseIf DataGridView1.CurrentRow.Index = DataGridView1.Rows.Count - 1 Then
                        'row index will be -1
                        DataGridRowAfterDelete = DataGridView1.CurrentRow.Index - 1
                    Else
                        DataGridRowAfterDelete = DataGridView1.CurrentRow.Index
                    End If
                    ' Read-only attributes are removed first, so that DeleteDirectory can remove
                    ' the protected files under the folder.
                    RemoveReadOnlyAttributes(texpath)
                    DeleteDirectory(texpath)

                End If

            Else

                ' The folder name is "texture." followed by the cell value, with a doubled prefix
                ' collapsed. So a cell holding "texture.Blue" gives "texture.Blue" and not
                ' "texture.texture.Blue".
                Dim dirpath As String = ThisAircraftPath & "texture." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value

                If dirpath.ToLower.Contains("texture.texture.") Then
                    dirpath = dirpath.Replace("texture.texture.", "texture.")
                End If

                If Directory.Exists(dirpath) Then

                    If DataGridView1.CurrentRow.Index = 0 Then
                        'row stays the same after delete
                        DataGridRowAfterDelete = 0
                    ElseIf DataGridView1.CurrentRow.Index = DataGridView1.Rows.Count - 1 Then
                        'row index will be -1
                        DataGridRowAfterDelete = DataGridView1.CurrentRow.Index - 1
                    Else
                        DataGridRowAfterDelete = DataGridView1.CurrentRow.Index
                    End If
                    RemoveReadOnlyAttributes(dirpath)
                    DeleteDirectory(dirpath)

                Else

                    ' Falls back to using the cell value directly as the folder name under the
                    ' aircraft path. An empty cell names no folder, not the aircraft folder itself.
                    dirpath = ThisAircraftPath & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value

                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value <> "" AndAlso Directory.Exists(dirpath) Then

                        If DataGridView1.CurrentRow.Index = 0 Then
                            'row stays the same after delete
                            DataGridRowAfterDelete = 0
                        ElseIf DataGridView1.CurrentRow.Index = DataGridView1.Rows.Count - 1 Then
                            'row index will be -1
                            DataGridRowAfterDelete = DataGridView1.CurrentRow.Index - 1
                        Else
                            DataGridRowAfterDelete = DataGridView1.CurrentRow.Index
                        End If
                        RemoveReadOnlyAttributes(dirpath)
                        DeleteDirectory(dirpath)

                    End If

                End If
            End If

            ' The section is deleted from the file and the row removed only after the folder step,
            ' whether or not a matching folder was found.
            frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] and texture folder has been deleted" & vbNewLine)
            Ini_Write(ThisAircraftPath & "aircraft.cfg", "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value.ToString, Nothing, Nothing)

            DataGridView1.Rows.Remove(DataGridView1.Rows(DataGridView1.CurrentRow.Index))

            ToolStripStatusAIAE_CountVariations.Text = DataGridView1.RowCount & " aircraft variations defined"

        Else

            'If more than one one entry is selected
nextIteration:
            If DataGridView1.RowCount > 0 Then

                For i = 0 To DataGridView1.RowCount - 1

                    If DataGridView1.Rows(i).Cells(0).Value = True Then

                        ' In bulk mode the folder is built the same way, "texture" or "texture."
                        ' plus the cell value with a doubled prefix collapsed, and passed straight
                        ' to DeleteDirectory.
                        If DataGridView1.Rows(i).Cells(4).Value.ToLower = "texture" Then
                            DeleteDirectory(ThisAircraftPath & "texture")
                        Else
                            DeleteDirectory((ThisAircraftPath & "texture." & DataGridView1.Rows(i).Cells(4).Value).Replace("texture.texture.", "texture."))
                        End If

                        frm_LogViewer.txt_error_log.AppendText("Section [fltsim." & DataGridView1.Rows(i).Cells(1).Value & "] and texture folder has been deleted" & vbNewLine)
                        Ini_Write(ThisAircraftPath & "aircraft.cfg", "fltsim." & DataGridView1.Rows(i).Cells(1).Value.ToString, Nothing, Nothing)

                        DataGridView1.Rows.Remove(DataGridView1.Rows(i))

                        ToolStripStatusAIAE_CountVariations.Text = DataGridView1.RowCount & " aircraft variations defined"

                        ' As in the section-only delete, the scan restarts from row 0 after each
                        ' removal because the row indexes have shifted.
                        GoTo nextIteration

                    End If

                Next

            End If

            ToolStripStatusAIAE_CountVariations.Text = DataGridView1.RowCount & " aircraft variations defined"

        End If
        ' DataGridViewClear is lowered only once all rows and folders have been handled, and
        ' before the reload below repopulates the grid.
        DataGridViewClear = False

        'renumber all remaining sections
        Wait(1)
        RenumberSections(ThisAircraftPath & "aircraft.cfg")

        'reload model
        ThisACError = False
        ReadINIFile(ThisAircraftPath & "aircraft.cfg")
        FillFltsimDetails()

    End Sub
    Private Sub ToolStripGrid_Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_Find.Click

        'Let user enter a search criterion for the [fltsim.x] grid
        Dim f As String

        ' The prompt opens with a single space, so Trim is needed. Cancel or blank input only
        ' resets GridSearchIndex and searches nothing.
        f = InputBox("Search in [fltsim.x] section", "Enter Search criterion", " ")

        If f.Trim = Nothing Then

            GridSearchIndex = 0
            Exit Sub

        Else
            'Calling method to select next match starting at
            'current index, passing search criteria
            FindItems(f)
            ' GridSearchIndex is reset after FindItems, so each new search criterion starts from
            ' the top of the grid.
            GridSearchIndex = 0

        End If

    End Sub
    ''' <summary>
    ''' Renumbers every section to match the current grid order by calling RenumberSectionsSorted,
    ''' then rereads the file.
    ''' </summary>
    Private Sub ToolStripGrid_RenumberSections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_RenumberSections.Click

        'renumber all sections according to their order in the grid

        If FormDirtyCounter > 0 Then
            MsgBox("You need to save changed data before you can renumber sections", vbInformation + vbOKOnly + vbMsgBoxSetForeground)
            Exit Sub
        End If

        CreateCFGBackup("Renumbered [fltsim.x] sections as sorted")

        Cursor = Cursors.WaitCursor
        ' RenumberSectionsSorted logs the result itself.
        RenumberSectionsSorted(ThisAircraftPath & "aircraft.cfg")

        Cursor = Cursors.Default

        ThisACError = False

        ReadINIFile(ThisAircraftPath & "aircraft.cfg")
        FillFltsimDetails()

        MsgBox("All [fltsim.x] sections have been renumbered", vbInformation + vbOKOnly)

    End Sub
    ''' <summary>
    ''' Sets the column 0 checkbox on every row. That column decides which rows the bulk delete
    ''' handlers act on.
    ''' </summary>
    Private Sub ToolStripGrid_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_SelectAll.Click

        'used to select checkboxes in grid

        If DataGridView1.Rows.Count > 0 Then

            For i As Integer = 0 To DataGridView1.RowCount - 1
                DataGridView1.Rows(i).Cells(0).Value = True     ' check the checkbox
            Next

        End If

    End Sub
    Private Sub ToolStripGrid_SelectionToggle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_SelectionToggle.Click

        'used to toggle checkboxes in grid

        If DataGridView1.Rows.Count > 0 Then

            For i As Integer = 0 To DataGridView1.RowCount - 1

                ' Each checkbox value is inverted, so checked rows become unchecked and the other
                ' way round.
                DataGridView1.Rows(i).Cells(0).Value = Not DataGridView1.Rows(i).Cells(0).Value    ' toggles the checkbox

            Next

        End If

    End Sub
    Private Sub ToolStripGrid_SelectNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripGrid_SelectNone.Click

        'used to clear checkboxes in grid

        If DataGridView1.Rows.Count > 0 Then

            For i As Integer = 0 To DataGridView1.RowCount - 1

                ' Only rows that are currently checked are written, which leaves unchecked cells
                ' unchanged.
                If DataGridView1.Rows(i).Cells(0).Value Then
                    DataGridView1.Rows(i).Cells(0).Value = False    ' un-check the checkbox
                End If

            Next

        End If

    End Sub

End Class
