Imports System.IO
Imports AutoUpdaterDotNET
Imports ASToFra.Interfaces

Partial Public Class frm_AIAE

    Inherits Form
    Implements IReceiveObjectChanged, ITransmitObjectChanged, IReceiveEventLogMessage

    ''' <summary>
    ''' Menu and status-strip click handlers for the main editor form. They act on the aircraft
    ''' configuration file under ThisAircraftPath or on the folder selected in ExpTree1, flip
    ''' options that are saved at once into My.Settings, and open helper dialogs. The commands that
    ''' rewrite the file follow one order: refuse while FormDirtyCounter shows unsaved edits, write
    ''' a backup with CreateCFGBackup, change the file on disk, clear ThisACError, then reload it
    ''' with ReadINIFile and FillFltsimDetails so the form shows the file's new state. Validation
    ''' resets shared lists and counters, runs ValidateAircraft, then has BuildReport write a
    ''' temporary log that is opened afterwards. Two handlers restart the application after closing
    ''' every other open form.
    ''' </summary>
    Private Sub ToolStripGrid_SortSections_Click(sender As Object, e As EventArgs) Handles ToolStripGrid_SortSections.Click
        'Check if the [flt] data is still in dirty state (unsaved changes)
        If FormDirtyCounter > 0 Then
            'You need to save changed data before you can sort section values
            MsgBox("You need to save changed data before you can sort section values", 262208)
            ' Stopping here, before the backup and the rewrite, matters because the reload at the
            ' end rereads the file from disk and would drop any edits not yet saved.
            Exit Sub
        End If

        'Create a backup file of current aircraft.cfg
        CreateCFGBackup("Sort keys in [fltsim.x] sections")

        ' The wait cursor covers only the sort itself and is put back before the form is reloaded.
        Cursor = Cursors.WaitCursor

        Dim ThisSortedIniResult As String
        ' The sort works on the file on disk, not on the form's fields, which is why ReadINIFile
        ' and FillFltsimDetails must run afterwards to show the new key order.
        Dim SortCFG As New cls_SortIni
        SortCFG.SortIni(ThisAircraftPath & "aircraft.cfg")

        ' The path is wrapped in «» and the line ends in a newline so that each entry added to the
        ' log viewer's text box stays on its own line.
        ThisSortedIniResult = "«" & ThisAircraftPath & "aircraft.cfg» has been sorted" & vbNewLine
        frm_LogViewer.txt_error_log.AppendText(ThisSortedIniResult)

        Cursor = Cursors.Default
        ThisACError = False 'clear flag 

        'Update the Fltsim tab fields
        ReadINIFile(ThisAircraftPath & "aircraft.cfg")

        'Update the [fltsim.x] datagridviews
        FillFltsimDetails()
        ' The message comes only after the reload, so the grids already show the sorted sections
        ' when it appears.
        MsgBox("All [fltsim.x] sections have been sorted", MsgBoxStyle.Information)
    End Sub

    Private Sub ToolStripMenuFile_CloseApp_Click(sender As Object, e As EventArgs) Handles ToolStripMenuFile_CloseApp.Click
        ' Application.Exit closes every open form of the application, not just this one.
        Application.Exit()
    End Sub
    ''' <summary>
    ''' WNetConnectionDialog shows the Windows map-network-drive dialog and returns when it closes,
    ''' so the drive list read on the next line already includes a drive the user has just mapped.
    ''' </summary>
    Private Sub ToolStripMenuFile_ConnectNetworkDrive_Click(sender As Object, e As EventArgs) Handles ToolStripMenuFile_ConnectNetworkDrive.Click
        'update drive list
        FormIsLoading = True
        ' The form's window handle is passed as the owner of the dialog, and only disk resources
        ' are offered.
        WNetConnectionDialog(CLng(Me.Handle), RESOURCETYPE_DISK)
        ' Assigning DataSource again rebuilds the combo from the current drive list, and this
        ' happens while FormIsLoading is True.
        cmb_DriveList.DataSource = My.Computer.FileSystem.Drives
        FormIsLoading = False
    End Sub
    ''' <summary>
    ''' Mirrors the connect handler: after the disconnect dialog closes, the drive list is read
    ''' again so a removed drive no longer appears in the combo.
    ''' </summary>
    Private Sub ToolStripMenuFile_DisconnetNetworkDrive_Click(sender As Object, e As EventArgs) Handles ToolStripMenuFile_DisconnetNetworkDrive.Click
        'update drive list
        FormIsLoading = True
        WNetDisconnectDialog(CLng(Me.Handle), RESOURCETYPE_DISK)
        cmb_DriveList.DataSource = My.Computer.FileSystem.Drives
        FormIsLoading = False
    End Sub

    ''' <summary>
    ''' Opens whichever file ThisConfigFile names, but only if that file exists in the folder
    ''' selected in the tree. Dir returns an empty string when it finds nothing, and VB treats an
    ''' empty string as equal to Nothing, so a missing file makes the test false. Any other value of
    ''' ThisConfigFile does nothing.
    ''' </summary>
    Private Sub ToolStripMenuFile_OpenCFGFile_Click(sender As Object, e As EventArgs) Handles ToolStripMenuFile_OpenCFGFile.Click
        Dim ThisCFGFile As String
        If ThisConfigFile = "aircraft.cfg" And Dir(ExpTree1.SelectedItem.Path & "\aircraft.cfg", FileAttribute.Normal) <> Nothing Then
            ThisCFGFile = ExpTree1.SelectedItem.Path & "\aircraft.cfg"
            ShellExecute(ThisCFGFile)
        ElseIf ThisConfigFile = "sim.cfg" And Dir(ExpTree1.SelectedItem.Path & "\sim.cfg", FileAttribute.Normal) <> Nothing Then
            ThisCFGFile = ExpTree1.SelectedItem.Path & "\sim.cfg"
            ShellExecute(ThisCFGFile)
        End If
    End Sub
    Private Sub ToolStripMenuFile_OpenFolderExplorer_Click(sender As Object, e As EventArgs) Handles ToolStripMenuFile_OpenFolderExplorer.Click
        ' Needs a selected tree item with a non-empty path; otherwise the click does nothing.
        If Not IsNothing(ExpTree1.SelectedItem) AndAlso ExpTree1.SelectedItem.Path <> "" Then
            Dim pInfo As ProcessStartInfo
            ' The path is put inside double quotes so that a folder name with spaces reaches
            ' explorer.exe as one argument.
            pInfo = New ProcessStartInfo With {
            .FileName = "explorer.exe",
            .Arguments = """" & ExpTree1.SelectedItem.Path & """"
            }
            System.Diagnostics.Process.Start(pInfo)
        End If
    End Sub
    Private Sub ToolStripMenuFile_ViewLogs_Click(sender As Object, e As EventArgs) Handles ToolStripMenuFile_ViewLogs.Click
        Dim frm As New frm_LogFiles
        With frm
            .StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog blocks this form until the log list window is closed.
            .ShowDialog()
        End With
    End Sub

    Private Sub ToolStripMenuHelp_About_Click(sender As Object, e As EventArgs) Handles ToolStripMenuHelp_About.Click
        Dim frm As New frm_About
        With frm
            .StartPosition = FormStartPosition.CenterScreen
            ' Shown modally and centred on the screen, like the other helper dialogs in this file.
            .ShowDialog()
        End With
    End Sub
    Private Sub ToolStripMenuHelp_CheckForUpdate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuHelp_CheckForUpdate.Click
        ' The update check only starts when CheckForInternetConnection returns True; otherwise the
        ' click does nothing and shows no message.
        If CheckForInternetConnection() Then
            AutoUpdater.Start("https://www.appvendor.example/app_patches/aiae_update.xml")
            ' The result of the check is passed to AutoUpdater_AutoUpdaterEvent through the
            ' library's CheckForUpdateEvent.
            AddHandler AutoUpdater.CheckForUpdateEvent,
            AddressOf AutoUpdater_AutoUpdaterEvent
        End If
    End Sub
    Private Sub ToolStripMenuHelp_OpenManual_Click(sender As Object, e As EventArgs) Handles ToolStripMenuHelp_OpenManual.Click
        ' The manual is expected in a Manual subfolder next to the program's executable.
        ShellExecute(My.Application.Info.DirectoryPath & "\Manual\AI-Editor-Readme.pdf")
    End Sub
    Private Sub ToolStripMenuHelp_ReleaseNotes_Click(sender As Object, e As EventArgs) Handles ToolStripMenuHelp_ReleaseNotes.Click
        ' As with the update check, the web page is opened only after the connection test passes,
        ' and nothing is shown when it fails.
        If CheckForInternetConnection() Then
            ShellExecute("http://www.appvendor.example/app_patches/aiae-releasenotes.html")
        End If
    End Sub
    Private Sub ToolStripMenuHelp_VisitGalraFen_Click(sender As Object, e As EventArgs) Handles ToolStripMenuHelp_VisitGalraFen.Click
        If CheckForInternetConnection() Then
            ' Same pattern: open the page only when a connection is found.
            ShellExecute("http://www.appvendor.example/")
        End If
    End Sub
    Private Sub ToolStripMenuHelp_WebFeedback_Click(sender As Object, e As EventArgs) Handles ToolStripMenuHelp_WebFeedback.Click
        If CheckForInternetConnection() Then
            ' Same pattern: the feedback form opens only when a connection is found.
            ShellExecute("https://forms.office.com/Pages/ResponsePage.aspx?id=YOUR_FORM_ID")
        End If
    End Sub

    'Application settings
    Private Sub ToolStripMenuSettings_AppAutoUpdate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AppAutoUpdate.Click
        ' Toggle pattern used by most settings below: flip the check mark first, then copy it to
        ' the setting, so the menu and the stored value cannot differ.
        ToolStripMenuSettings_AppAutoUpdate.Checked = Not ToolStripMenuSettings_AppAutoUpdate.Checked
        My.Settings.AIAE_AppAutoUpdate = ToolStripMenuSettings_AppAutoUpdate.Checked
    End Sub
    Private Sub ToolStripMenuSettings_AppCommentColumn_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AppCommentColumn.Click
        'Comment column position
        Dim myResult As String

        Dim bGoodToClose As Boolean
        ' Keeps asking until it gets a number from 50 to 200, inclusive, or an empty answer. For
        ' example, "120" is stored and shown in the menu text, "30" or "abc" asks again, and
        ' Cancel (InputBox returns "") leaves the setting unchanged.
        Do Until bGoodToClose = True
            myResult = InputBox("Enter numeric value between 50 and 200")
            ' Val("abc") returns 0 rather than failing, so both range tests can be evaluated
            ' safely even though And does not short-circuit.
            If IsNumeric(myResult) And Val(myResult) >= 50 And Val(myResult) <= 200 Then
                My.Settings.AIAE_AppCommentColumn = myResult
                ToolStripMenuSettings_AppCommentColumn.Text = "Comments aligned at column: " & myResult
                bGoodToClose = True
            Else
                ' An empty reply, from Cancel or a cleared box, is the only way out of the loop
                ' without a valid value.
                If myResult = "" Then
                    bGoodToClose = True
                    Exit Sub
                End If
                bGoodToClose = False
            End If
        Loop
    End Sub
    Private Sub ToolStripMenuSettings_AppCommentSeparator_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AppCommentSeparator.Click
        'Toggle comment separator
        Select Case ToolStripMenuSettings_AppCommentSeparator.Text
            Case "Comment separator: '//'"
                ToolStripMenuSettings_AppCommentSeparator.Text = "Comment separator: ';'"
                My.Settings.AIAE_AppCommentSeparator = ";"
                MsgBox("The comment separator has been set to semicolon (';')", 262208)
            Case "Comment separator: ';'"
                ToolStripMenuSettings_AppCommentSeparator.Text = "Comment separator: '//'"
                My.Settings.AIAE_AppCommentSeparator = "//"
                MsgBox("The comment separator has been set to double slash ('//')", 262208)
        End Select
    End Sub
    Private Sub ToolStripMenuSettings_AppExternalViewer_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AppExternalViewer.Click
        'Restart and toggle External Viewer
        If ToolStripMenuSettings_AppExternalViewer.Checked Then
            If MsgBox("Changing this setting requires AIAE to restart. Do you want to continue?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.SystemModal, MsgBoxStyle)) = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            If MsgBox("Changing this setting requires AIAE to restart." & vbNewLine & vbNewLine & "Afterwards you need to open the external viewer window with the 'aircraft magnifing glass' button beside the aircraft title on the 'aircraft.cfg' tab." & vbNewLine & vbNewLine & "Do you want to continue?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.SystemModal, MsgBoxStyle)) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If


        ' The setting is flipped only after the user agrees to the restart.
        ToolStripMenuSettings_AppExternalViewer.Checked = Not ToolStripMenuSettings_AppExternalViewer.Checked
        My.Settings.AIAE_AppExternalViewer = ToolStripMenuSettings_AppExternalViewer.Checked

        If ToolStripMenuSettings_AppExternalViewer.Checked = True Then
            My.Settings.AIAE_AppExternalViewer = True
            ' With the external viewer on, TabPage3 is taken out of TabControl1; turning it off
            ' puts it back at index 2, the third tab position.
            TabControl1.TabPages.Remove(TabPage3)
        Else
            My.Settings.AIAE_AppExternalViewer = False
            TabControl1.TabPages.Insert(2, TabPage3)
        End If

        'Restart AIAE
        'Close opened AIAE forms
        For i As Integer = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
            Dim Frm = System.Windows.Forms.Application.OpenForms.Item(i)
            If Frm.Text <> Me.Text Then
                Frm.Close()
                Frm.Dispose()
            End If
        Next

        'Exit this instance of AIAE
        System.Threading.Thread.Sleep(1000)
        Application.Exit()

        'Restart AIAE
        System.Windows.Forms.Application.Restart()
    End Sub
    ''' <summary>
    ''' Same toggle pattern as the auto-update item.
    ''' </summary>
    Private Sub ToolStripMenuSettings_AppRememberPath_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AppRememberPath.Click
        ToolStripMenuSettings_AppRememberPath.Checked = Not ToolStripMenuSettings_AppRememberPath.Checked
        My.Settings.AIAE_RememberPath = ToolStripMenuSettings_AppRememberPath.Checked
    End Sub
    Private Sub ToolStripMenuSettings_AppShowToolTips_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AppShowToolTips.Click
        ' The change takes effect at once: both the form's ToolTip1 and the status strip's item
        ' tooltips follow the new check state.
        ToolStripMenuSettings_AppShowToolTips.Checked = Not ToolStripMenuSettings_AppShowToolTips.Checked
        My.Settings.AIAE_ShowTooltips = ToolStripMenuSettings_AppShowToolTips.Checked
        'toggle status strip tooltips
        ToolTip1.Active = ToolStripMenuSettings_AppShowToolTips.Checked
        StatusStripAIAE.ShowItemToolTips = ToolStripMenuSettings_AppShowToolTips.Checked
    End Sub
    Private Sub ToolStripMenuSettings_AutoLastFltsim_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_AutoLastFltsim.Click
        'Automatically select last [fltsim.x] when opening aircraft
        If ToolStripMenuSettings_AutoLastFltsim.Checked = True Then
            ToolStripMenuSettings_AutoLastFltsim.Checked = False
            My.Settings.AIAE_AutoSelectLastFltsim = False
        Else
            ToolStripMenuSettings_AutoLastFltsim.Checked = True
            My.Settings.AIAE_AutoSelectLastFltsim = True
        End If
    End Sub
    Private Sub ToolStripMenuSettings_CFGAutoBackup_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_CFGAutoBackup.Click
        ' Same toggle pattern for automatic backups of the configuration file.
        ToolStripMenuSettings_CFGAutoBackup.Checked = Not ToolStripMenuSettings_CFGAutoBackup.Checked
        My.Settings.AIAE_CFGAutoBackup = ToolStripMenuSettings_CFGAutoBackup.Checked
    End Sub
    Private Sub ToolStripMenuSettings_CFGConfirmUpdates_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_CFGConfirmUpdates.Click
        ' Same toggle pattern for confirming changes to the configuration file.
        ToolStripMenuSettings_CFGConfirmUpdates.Checked = Not ToolStripMenuSettings_CFGConfirmUpdates.Checked
        My.Settings.AIAE_CFGConfirmChanges = ToolStripMenuSettings_CFGConfirmUpdates.Checked
    End Sub
    Private Sub ToolStripMenuSettings_ConfirmTextureDeletion_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_ConfirmTextureDeletion.Click

        ' Same toggle pattern.
        ToolStripMenuSettings_ConfirmTextureDeletion.Checked = Not ToolStripMenuSettings_ConfirmTextureDeletion.Checked
        ' Stores the setting read at start-up for this item (it used to store AIAE_ShowTooltips).
        My.Settings.AIAE_TextureDeleteConfirmation = ToolStripMenuSettings_ConfirmTextureDeletion.Checked
    End Sub
    Private Sub ToolStripMenuSettings_DeleteSettings_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_DeleteSettings.Click
        Dim CurrentSettingsFile As String = Nothing
        Dim SettingsDir As String = Nothing

        ' GetConfigurationFile gives the full path of the user settings file; its folder is the
        ' starting point for what gets deleted.
        CurrentSettingsFile = GetConfigurationFile()
        SettingsDir = System.IO.Path.GetDirectoryName(CurrentSettingsFile)
        ' Windows keeps a folder per version in the program's settings folder; Mono keeps the file in that folder itself.
        If System.IO.Path.DirectorySeparatorChar = "\"c Then SettingsDir = Mid(SettingsDir, 1, InStrRev(SettingsDir.ToString, "\", InStrRev(SettingsDir.ToString, "\") + 1))

        ' The prompt names the current settings file and asks Yes/No; only a Yes answer goes on to
        ' delete and restart.
        If MsgBox("You only need to delete the application settings if they are corrupted, e.g. the colors of the viewer are not sticking." & vbNewLine & vbNewLine & "Do you want to delete the current setting file:" & vbNewLine & vbNewLine & CurrentSettingsFile, 16 + 4) = MsgBoxResult.Yes Then
            IsDeleteSettings = True
            ' Directory.Delete is called only when Dir finds the folder. The True argument removes
            ' it with everything inside it.
            If Dir(SettingsDir, FileAttribute.Directory) <> Nothing Then
                Directory.Delete(SettingsDir, True)
            End If

            'Close opened AIAE forms
            For i As Integer = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                Dim Frm = System.Windows.Forms.Application.OpenForms.Item(i)
                If Frm.Text <> Me.Text Then
                    Frm.Close()
                    Frm.Dispose()
                End If
            Next

            'Exit this instance of AIAE
            System.Threading.Thread.Sleep(1000)
            Application.Exit()

            'Restart AIAE
            System.Windows.Forms.Application.Restart()
        End If
    End Sub
    Private Sub ToolStripMenuSettings_DisplayColumns_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_DisplayColumns.Click
        'Open form
        Dim frm As New frm_AIAEGridConfig
        With frm
            .StartPosition = FormStartPosition.CenterScreen
            ' The column configuration dialog is modal, so the grids are not used while it is
            ' open.
            .ShowDialog()
        End With
    End Sub
    Private Sub ToolStripMenuSettings_GraphicEditor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_GraphicEditor.Click
        ' This is the WPF file dialog. Its ShowDialog returns a nullable Boolean, so the test
        ' below is true only for an explicit OK; a cancel or a Nothing result leaves the old
        ' editor path in place.
        Dim ds As New Microsoft.Win32.OpenFileDialog
        ds.Filter = "Graphic Editor (.exe)|*.exe"
        ds.FilterIndex = 1
        ds.FileName = vbNullString

        'get last folder
        If ThisEditorPath <> vbNullString And File.Exists(ThisEditorPath) Then
            ds.InitialDirectory = Path.GetDirectoryName(ThisEditorPath)
        Else
            ds.InitialDirectory = "C:\"
        End If
        Dim result = ds.ShowDialog()
        If result = True Then
            ThisEditorPath = ds.FileName
            My.Settings.AIAE_AppGraphicsPath = ThisEditorPath

            ' Find out which application the user selected
            Dim ThisEditorVer As FileVersionInfo
            ' The editor's name is taken from the FileDescription in the executable's version
            ' resource, not from its file name, and is stored next to its path.
            ThisEditorVer = FileVersionInfo.GetVersionInfo(ThisEditorPath)
            ThisEditorName = ThisEditorVer.FileDescription
            My.Settings.AIAE_AppGraphicsName = ThisEditorName

            IsGraphicsEditor = True
            'show texture name column 
            DataGridView2.Columns("texture_Edit").Visible = True
        End If
    End Sub
    Private Sub ToolStripMenuSettings_KeySortOrder_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_KeySortOrder.Click
        'Open form
        Dim frm As New frm_SortKeys
        With frm
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Same toggle pattern for radio auto-update.
    ''' </summary>
    Private Sub ToolStripMenuSettings_RadiosAutoUpdate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_RadiosAutoUpdate.Click
        ToolStripMenuSettings_RadiosAutoUpdate.Checked = Not ToolStripMenuSettings_RadiosAutoUpdate.Checked
        My.Settings.AIAE_RadiosAutoUpdate = ToolStripMenuSettings_RadiosAutoUpdate.Checked
    End Sub
    ''' <summary>
    ''' Same toggle pattern for removing empty keys.
    ''' </summary>
    Private Sub ToolStripMenuSettings_RemoveEmptyKeys_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_RemoveEmptyKeys.Click
        ToolStripMenuSettings_RemoveEmptyKeys.Checked = Not ToolStripMenuSettings_RemoveEmptyKeys.Checked
        My.Settings.AIAE_AppRemoveEmptyKey = ToolStripMenuSettings_RemoveEmptyKeys.Checked
    End Sub
    ''' <summary>
    ''' The three report-style items act as one group: each checks itself, clears the other two,
    ''' relabels the validation menu items, and stores 0, 1 or 2 in AIAE_ReportSettings. The value 2
    ''' is what the validation handler tests to decide whether an empty log means no errors.
    ''' </summary>
    Private Sub ToolStripMenuSettings_Report1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_Report1.Click
        ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style (Overview)"
        ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft (Overview)"
        ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below (Overview)"
        ToolStripMenuSettings_Report1.Checked = True
        ToolStripMenuSettings_Report2.Checked = False
        ToolStripMenuSettings_Report3.Checked = False
        ' The overview style is stored as 0.
        My.Settings.AIAE_ReportSettings = 0
    End Sub
    Private Sub ToolStripMenuSettings_Report2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_Report2.Click
        ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style (Detailed)"
        ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft (Detailed)"
        ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below (Detailed)"
        ToolStripMenuSettings_Report1.Checked = False
        ToolStripMenuSettings_Report2.Checked = True
        ToolStripMenuSettings_Report3.Checked = False
        ' The detailed style is stored as 1.
        My.Settings.AIAE_ReportSettings = 1
    End Sub
    Private Sub ToolStripMenuSettings_Report3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSettings_Report3.Click
        ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style (Error)"
        ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft (Error)"
        ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below (Error)"
        ToolStripMenuSettings_Report1.Checked = False
        ToolStripMenuSettings_Report2.Checked = False
        ToolStripMenuSettings_Report3.Checked = True
        ' The error-only style is stored as 2.
        My.Settings.AIAE_ReportSettings = 2
    End Sub

    'Tools
    Private Sub ToolStripMenuTools_DeleteKeys_Click(sender As Object, e As EventArgs) Handles ToolStripMenuTools_DeleteKeys.Click
        ' An empty ThisAircraftPath means no aircraft is loaded, so the key deletion dialog is not
        ' opened.
        If ThisAircraftPath = vbNullString Then
            MsgBox("You have to select an aircraft to chose this option!", 262208)
            Exit Sub
        End If
        'Open form
        Dim frm As New frm_DeleteKeys
        With frm
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
        End With
    End Sub
    Private Sub ToolStripMenuTools_FormatComments_Click(sender As Object, e As EventArgs) Handles ToolStripMenuTools_FormatComments.Click
        ' No is the default button, so pressing Enter does not reformat the file.
        If MsgBox("Format this aircraft.cfg?", CType(MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxStyle)) = MsgBoxResult.Yes Then
            FormatAircraftCFG(True)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same guard, backup, rewrite and reload order as sorting, so unsaved edits are
    ''' never overwritten by the reload.
    ''' </summary>
    Private Sub ToolStripMenuTools_RenumberSections_Click(sender As Object, e As EventArgs) Handles ToolStripMenuTools_RenumberSections.Click
        'Check if the [flt] data is still in dirty state (unsaved changes)
        If FormDirtyCounter > 0 Then
            'You need to save changed data before you can renumber sections
            MsgBox("You need to save changed data before you can renumber sections", 262208)
            Exit Sub
        End If

        'Create backup file
        CreateCFGBackup("Renumbered [fltsim.x] sections as sorted")

        ' The wait cursor covers only the renumbering and is put back before the reload.
        Cursor = Cursors.WaitCursor

        'rename fltsim entries (RenumberSectionsSorted logs the result)
        RenumberSectionsSorted(ThisAircraftPath & "aircraft.cfg")

        Cursor = Cursors.Default
        ThisACError = False 'clear flag 

        'Update the Fltsim tab fields
        ReadINIFile(ThisAircraftPath & "aircraft.cfg")

        'Update the [fltsim.x] datagridviews
        FillFltsimDetails()

        ' The message comes after the grids have been filled again.
        MsgBox("All [fltsim.x] sections have been renumbered", MsgBoxStyle.Information)

    End Sub
    ''' <summary>
    ''' Does exactly the same as the grid toolbar's sort button; if one of the two changes, the
    ''' other must change with it.
    ''' </summary>
    Private Sub ToolStripMenuTools_SortSections_Click(sender As Object, e As EventArgs) Handles ToolStripMenuTools_SortSections.Click

        'Check if the [flt] data is still in dirty state (unsaved changes)
        If FormDirtyCounter > 0 Then
            'You need to save changed data before you can sort section values
            MsgBox("You need to save changed data before you can sort section values", 262208)
            Exit Sub
        End If

        'Create backup file
        CreateCFGBackup("Sort keys in [fltsim.x] sections")

        Cursor = Cursors.WaitCursor

        Dim ThisSortedIniResult As String
        Dim SortCFG As New cls_SortIni
        ' The sort works on the file on disk, so the reload below is needed to show the result.
        SortCFG.SortIni(ThisAircraftPath & "aircraft.cfg")

        ThisSortedIniResult = "«" & ThisAircraftPath & "aircraft.cfg» has been sorted" & vbNewLine
        frm_LogViewer.txt_error_log.AppendText(ThisSortedIniResult)

        Cursor = Cursors.Default
        ThisACError = False 'clear flag 

        'Update the Fltsim tab fields
        ReadINIFile(ThisAircraftPath & "aircraft.cfg")

        'Update the [fltsim.x] datagridviews
        FillFltsimDetails()
        MsgBox("All [fltsim.x] sections have been sorted", MsgBoxStyle.Information)
    End Sub

    Private Sub ToolStripMenuTools_ValidateAircraft_Click(sender As Object, e As EventArgs) Handles ToolStripMenuTools_ValidateAircraft.Click
        ' Resets the module-level lists and counters before ValidateAircraft runs, so results from
        ' an earlier validation do not carry over into this report.
        new_texturelist.Clear()
        new_modellist.Clear()
        new_airlist.Clear()
        new_sectionlist.Clear()
        new_configlist.Clear()
        new_effectslist.Clear()

        SectionMax = 0
        SectionVal = True
        SectionValC = 0

        TextureCfgCount = 0
        Validate_Radio = False

        ' The loading animation stays visible through the validation and the report writing, and
        ' is closed only at the end of the handler.
        ShowLoaderAnimation("Analyzing aircraft...")

        Cursor = Cursors.WaitCursor

        'Run the validation
        ValidateAircraft(ExpTree1.SelectedItem.Path)

        Cursor = Cursors.Default

        'Create the error file
        FileOpen(ReportFilenum, TempFilePath & "aiae-aircraftcheck.log", OpenMode.Output)
        BuildReport(ExpTree1.SelectedItem.Path)
        ' The file is closed before it is opened in the viewer, so everything written to it is on
        ' disk first.
        FileClose(ReportFilenum)

        'Show the error logfile
        If My.Settings.AIAE_ReportSettings = 2 Then
            If Dir(TempFilePath & "aiae-aircraftcheck.log") <> vbNullString Then
                Dim fi As New System.IO.FileInfo(TempFilePath & "aiae-aircraftcheck.log")
                Dim FileSizeInBytes As Long = fi.Length
                If FileSizeInBytes > 0 Then
                    ShellExecute(TempFilePath & "aiae-aircraftcheck.log")
                Else
                    MsgBox("This aircraft configuration is free of errors", 262208)
                End If
            End If
        Else
            If File.Exists(TempFilePath & "aiae-aircraftcheck.log") Then
                ShellExecute(TempFilePath & "aiae-aircraftcheck.log")
            End If
        End If

        CloseLoaderAnimation()
    End Sub

    Private Sub ToolStripStatusLabel_ShowError_Click(sender As Object, e As EventArgs) Handles ToolStripStatusAIAE_ShowError.Click
        ' Nothing, or an array whose only element is index 0, counts as no errors. Element 0 is
        ' shown first as a heading with a newline added.
        If ThisErrorList Is Nothing Then
            MsgBox("Congratulations! No errors detected for this aircraft", 262208)
        Else
            If UBound(ThisErrorList) = 0 Then
                MsgBox("Congratulations! No errors detected for this aircraft", 262208)
            Else
                ' The form's default instance is shown only if it is not already open, then its
                ' text is replaced each time.
                If Not Application.OpenForms().OfType(Of frm_AircraftError).Any Then
                    frm_AircraftError.Show()
                End If

                frm_AircraftError.RichTextBox1.Clear()
                frm_AircraftError.RichTextBox1.AppendText(ThisErrorList(0) & vbNewLine)
                ' The remaining entries are added without an extra newline, so each is expected to
                ' carry its own line break. Blank or whitespace-only entries are skipped; for
                ' example, {"Header", "E1" & vbNewLine, "  "} shows the heading and E1 only.
                For i As Integer = LBound(ThisErrorList) + 1 To UBound(ThisErrorList)
                    If ThisErrorList(i).Trim() <> "" Then
                        frm_AircraftError.RichTextBox1.AppendText(ThisErrorList(i))
                    End If
                Next
                If Application.OpenForms().OfType(Of frm_AircraftError).Any Then
                    'Bring to focus
                    frm_AircraftError.BringToFront()
                End If
            End If
        End If
    End Sub
    Private Sub ToolStripStatusMCX_AboutMCX_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_AboutMCX.Click
        ' The renderer DLL has to be in the startup folder; FileVersionInfo.GetVersionInfo throws
        ' FileNotFoundException if it is not there.
        Dim AppPath As String = Application.StartupPath + "\ASToFra.Object.Renderer.dll"
        Dim mvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(AppPath)
        ' The DLL's last-write time is turned into text with the current culture's date format.
        Dim myText As String = CStr(File.GetLastWriteTime(AppPath))
        MsgBox("ModelConverterX Module © Pat Sample" + vbNewLine +
               "Ver." + mvi.FileVersion + vbNewLine + myText, MsgBoxStyle.Information + MsgBoxStyle.SystemModal)

    End Sub

End Class
