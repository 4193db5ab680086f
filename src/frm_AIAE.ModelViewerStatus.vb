' Handles the model-viewer side of the aircraft editor form: status-strip buttons that show LOD
' and texture reports in a modal dialog, open the converter log, toggle the viewer toolbar and
' switch camera views, plus input checks and dirty tracking for two general data fields.
' DisplayModelLoader validates the current MDL and texture paths against the aircraft folder
' before DisplayModel renders, bracketing the work with a loader form that ShowLoaderAnimation
' runs on its own STA thread and CloseLoaderAnimation closes through BeginInvoke. Tool-menu
' handlers rewrite aircraft.cfg files on disk: one appends a complete [Radios] section wherever
' one of eight keys is missing, one strips comments, and one deletes AIAE backup files.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ASToFra.FSUtils
Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Reader
Imports ASToFra.Object.Renderer
Imports AutoUpdaterDotNET
Imports System.Runtime.InteropServices
Imports ASToFra.Object.Processor
Imports Newtonsoft.Json
Imports ExpTreeLib
Imports CrashReporter
Imports System.Data.SqlTypes
Imports System.Security.Permissions
Imports System.Net.NetworkInformation
Imports System.Configuration
Imports ASToFra.Texture.Object

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage


    ''' <summary>
    ''' Builds a plain-text LOD report for the loaded model and shows it modally; nothing is shown
    ''' when no model with a file path is loaded.
    ''' </summary>
    Private Sub ToolStripStatusMCX_LodInfo_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_LodInfo.Click
        Dim _ThisInfoBox As New frm_ModelViewerDialog
        Dim ThisCounter As Integer
        If _currentObject Is Nothing = False AndAlso _currentObject.FilePath <> "" Then
            Dim stat As ObjectStatistics
            ' Each LOD entry supplies its value, draw calls, triangles and vertices, printed as
            ' one block separated by a dashed line; an empty LOD list yields only the header.
            stat = _currentObject.GetStatistics(False)
            _ThisInfoBox.TextBox1.AppendText("*****************************************************")
            _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "LOD information for model: " & _currentObject.Name & ".mdl")
            _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "*****************************************************")

            For ThisCounter = 0 To stat.LOD.Count - 1

                _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "LOD:         " & stat.LOD(ThisCounter).Value)
                _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "Drawcalls:   " & stat.LOD(ThisCounter).DrawCalls)
                _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "Triangles:   " & stat.LOD(ThisCounter).Triangles)
                _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "Vertices:    " & stat.LOD(ThisCounter).Vertices)
                _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "------------------")

            Next

            _ThisInfoBox.Text = "Model LOD Information"
            _ThisInfoBox.ShowDialog()
        End If
        _ThisInfoBox = Nothing
    End Sub


    ''' <summary>
    ''' Opens the converter log only when the file exists and has content, otherwise tells the user
    ''' which of the two cases applies.
    ''' </summary>
    Private Sub ToolStripStatusMCX_Log_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_Log.Click
        ' Dir$ returns an empty string when no file matches the path, so this branch means the log
        ' is present.
        If Dir$(MCXLogPath) <> vbNullString Then
            Dim fInfo As System.IO.FileInfo = New System.IO.FileInfo(MCXLogPath)
            Dim Fsize As Long
            Fsize = fInfo.Length

            If Fsize > 0 Then
                ' ShellExecute opens the log with whatever program is associated with its file
                ' type.
                ShellExecute(MCXLogPath)
            Else
                MsgBox("The log file is empty", vbInformation + vbSystemModal)
            End If
        Else
            MsgBox("No log file found", vbInformation + vbSystemModal)
        End If
    End Sub


    ''' <summary>
    ''' Lists the texture names of the loaded model in a modal dialog, under the same condition as
    ''' the LOD report.
    ''' </summary>
    Private Sub ToolStripStatusMCX_TextureInfo_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_TextureInfo.Click

        Dim _ThisInfoBox As New frm_ModelViewerDialog
        Dim ThisCounter As Integer
        If _currentObject Is Nothing = False AndAlso _currentObject.FilePath <> "" Then
            _ThisInfoBox.TextBox1.AppendText("*****************************************************")
            _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "Texture list for model: " & _currentObject.Name & ".mdl")
            _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & "*****************************************************")

            For ThisCounter = 0 To _currentObject.TextureList.Count - 1

                ' Entries are numbered from 1, so index 0 prints as "1: " followed by the first
                ' texture name.
                _ThisInfoBox.TextBox1.AppendText(Environment.NewLine & Trim(ThisCounter + 1) & ": " & _currentObject.TextureList(ThisCounter))

            Next
            _ThisInfoBox.Text = "Model Texture List"
            _ThisInfoBox.ShowDialog()
        End If
        _ThisInfoBox = Nothing
    End Sub

    Private Sub ToolStripStatusMCX_Toolbar_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_Toolbar.Click

        ' Inverts the current toolbar visibility and stores the new state in the user setting so
        ' it is restored later.
        Renderer3DControl1.ShowToolbar = (Renderer3DControl1.ShowToolbar = False)
        My.Settings.AIAE_ViewerToolbar = Renderer3DControl1.ShowToolbar

    End Sub

    Private Sub ToolStripStatusMCX_ViewBack_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewBack.Click
        ' Each view button sets a fixed camera mode and then forces a repaint so the new view
        ' appears at once.
        Renderer3DControl1.SetViewMode(ViewMode.Back)
        Renderer3DControl1.Refresh()
    End Sub

    Private Sub ToolStripStatusMCX_ViewBottom_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewBottom.Click
        Renderer3DControl1.SetViewMode(ViewMode.Bottom)
        Renderer3DControl1.Refresh()
    End Sub

    Private Sub ToolStripStatusMCX_ViewFreeRotate_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewFreeRotate.Click
        Renderer3DControl1.SetViewMode(ViewMode.Dynamic)
        Renderer3DControl1.Refresh()
    End Sub

    Private Sub ToolStripStatusMCX_ViewFront_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewFront.Click
        Renderer3DControl1.SetViewMode(ViewMode.Front)
        Renderer3DControl1.Refresh()
    End Sub

    Private Sub ToolStripStatusMCX_ViewLeft_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewLeft.Click
        Renderer3DControl1.SetViewMode(ViewMode.Left)
        Renderer3DControl1.Refresh()
    End Sub

    Private Sub ToolStripStatusMCX_ViewRight_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewRight.Click
        Renderer3DControl1.SetViewMode(ViewMode.Right)
        Renderer3DControl1.Refresh()
    End Sub

    Private Sub ToolStripStatusMCX_ViewTop_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_ViewTop.Click
        Renderer3DControl1.SetViewMode(ViewMode.Top)
        Renderer3DControl1.Refresh()
    End Sub

#Region "Change the Explorer Tree start dir"

    Private Sub tree_drive_view_CheckedChanged(sender As Object, e As EventArgs) Handles tree_drive_view.CheckedChanged
        ' CheckedChanged also fires when the button is unchecked, so this assignment runs on every
        ' state change of the button.
        ExpTree1.StartUpDirectory = ExpTree.StartDir.MyComputer
    End Sub

    Private Sub tree_folder_view_CheckedChanged(sender As Object, e As EventArgs) Handles tree_folder_view.CheckedChanged
        ExpTree1.StartUpDirectory = ExpTree.StartDir.Desktop
    End Sub

#End Region

    Private Sub Txt_AC_NewRadius_TextChanged(sender As Object, e As EventArgs) Handles txt_AC_NewRadius.TextChanged
        ' Removes every non-digit, so "12a5" becomes "125"; assigning Text raises TextChanged
        ' again, and that second pass finds nothing to strip.
        Dim regex As New Regex("[^0-9]")
        Me.txt_AC_NewRadius.Text = regex.Replace(Me.txt_AC_NewRadius.Text, "")
        ' The change button is usable only while at least one digit remains.
        cmd_ChangeFS9Radius.Enabled = (txt_AC_NewRadius.Text.Length > 0 And txt_AC_NewRadius.Text <> "n/a")
    End Sub

    ''' <summary>
    ''' Clamps the radius to 1–200 when the box loses focus; an empty box is left alone and the
    ''' button stays disabled.
    ''' </summary>
    Private Sub Txt_AC_NewRadius_Validating(sender As Object, e As CancelEventArgs) Handles txt_AC_NewRadius.Validating
        If txt_AC_NewRadius.TextLength > 0 Then
            ' The text holds only digits here, so Int converts it directly: "0" is reset to "1"
            ' and "250" to "200"; after the first reset the second test sees 1 and passes.
            If Int(txt_AC_NewRadius.Text) = 0 Then
                MsgBox("This value must be between 1 - 200!", vbOKOnly + vbInformation + vbMsgBoxSetForeground)
                txt_AC_NewRadius.Text = "1"
            End If
            If Int(txt_AC_NewRadius.Text) > 200 Then
                MsgBox("This value must be between 1 - 200!", vbOKOnly + vbInformation + vbMsgBoxSetForeground)
                txt_AC_NewRadius.Text = "200"
            End If
        End If
    End Sub

    Private Sub txt_general_atc_model_TextChanged(sender As Object, e As EventArgs) Handles txt_general_atc_model.TextChanged
        ' Programmatic filling during form load must not mark the field as changed.
        If FormIsLoading = True Then
            Exit Sub
        End If

        ' Tag holds the value to compare against, so typing back the original text clears the
        ' highlight and the dirty flag.
        If txt_general_atc_model.Text <> txt_general_atc_model.Tag Then
            txt_general_atc_model.BackColor = Color.LightSalmon
            IsDirty_General_ATC_Model = 1
        Else
            txt_general_atc_model.BackColor = Color.White
            IsDirty_General_ATC_Model = 0
        End If

        ' Decide if the general data fields have changed
        If IsDirty_Exit_0_0 + IsDirty_Exit_0_1 + IsDirty_Exit_0_2 + IsDirty_Exit_0_3 + IsDirty_Exit_0_4 +
           IsDirty_Exit_1_0 + IsDirty_Exit_1_1 + IsDirty_Exit_1_2 + IsDirty_Exit_1_3 + IsDirty_Exit_1_4 +
           IsDirty_Exit_2_0 + IsDirty_Exit_2_1 + IsDirty_Exit_2_2 + IsDirty_Exit_2_3 + IsDirty_Exit_2_4 +
           IsDirty_General_ATC_Model + IsDirty_General_ATC_Type + IsDirty_WingSpan = 0 Then
            ' The status box returns to unchanged only if the detail data is also unchanged, while
            ' the general flag is cleared either way.
            If IsDetailDirty = False Then
                txt_Dirty.Text = "<data unchanged>"
                txt_Dirty.BackColor = Color.LightGreen
            End If
            IsGeneralDirty = False
        Else
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
            IsGeneralDirty = True
        End If
    End Sub
    ''' <summary>
    ''' Prepares and shows the current aircraft model in the viewer, reading the MDL first if no
    ''' model object exists yet; every failed check clears the viewer, shows a message and returns.
    ''' </summary>
    Private Sub DisplayModelLoader()


        If _currentObject Is Nothing Then
            If ThisCurrentMDLPath Is Nothing Then
                MsgBox("The aircraft cannot be displayed due to an error in the model configuration. Please check the fltsim section", vbCritical + vbSystemModal)
                RaiseObjectChangedModelClear()
                Exit Sub
            End If

            ' A read failure is swallowed here and leaves _currentObject empty, which the check
            ' further down reports to the user.
            Try
                scen = _objectReader.Read(ThisCurrentMDLPath, Nothing)
                _currentObject = scen.ActiveObjectModel

            Catch

            End Try

        End If
        ' MSFS aircraft are never rendered; the first tab is selected and any open loader form is
        ' closed before the notice.
        If IsMSFSAircraft = True Then
            TabControl1.SelectedIndex = 0
            CloseLoaderAnimation()
            MsgBox("Display of MSFS aircraft in the viewer is currentlyx not supported", vbInformation)
            Exit Sub
        Else
            If IsValidAircraftFolder = False Then
                Exit Sub
            End If

            ' Check if the model file path is correct and we can access the model
            If ThisCurrentMDLPath = "" Then

                RaiseObjectChangedModelClear()
                MsgBox("The aircraft cannot be displayed due to an error in the model configuration. Please check the fltsim section", vbCritical + vbSystemModal)
                Exit Sub
            End If

            ' Check if the model part of the MDL path exists
            If Dir(ThisCurrentMDLPath, vbDirectory) = vbNullString Then

                RaiseObjectChangedModelClear()
                MsgBox("The aircraft cannot be displayed due to an error in the model configuration. Please check the fltsim section", vbCritical + vbSystemModal)
                Exit Sub
            End If


            ' Check if we have a texture model
            If ThisCurrentTexturePath Is Nothing Then
                RaiseObjectChangedModelClear()
                MsgBox("The aircraft cannot be displayed due to an error in the texture configuration. Please check the fltsim section", vbCritical + vbSystemModal)
                Exit Sub
            End If

            ' An empty texture setting requires the default "texture" folder; a named one passes
            ' if either "<name>" or "texture.<name>" exists, so ThisAircraftPath must already end
            ' with a path separator for these joins to work.
            If ThisCurrentTexturePath = vbNullString Then

                ' Check if the two default alternative subfolders exist
                If Dir(ThisAircraftPath & "texture", vbDirectory) = vbNullString Then
                    RaiseObjectChangedModelClear()
                    MsgBox("The aircraft cannot be displayed due to an error in the texture configuration. Please check the fltsim section", vbCritical + vbSystemModal)
                    Exit Sub
                End If
            Else
                ' Check if TexturePath as stated exist (or the DEFAULT alternative)
                If Dir(ThisAircraftPath & ThisCurrentTexturePath, vbDirectory) = vbNullString And Dir(ThisAircraftPath & "texture." & ThisCurrentTexturePath, vbDirectory) = vbNullString Then
                    RaiseObjectChangedModelClear()
                    MsgBox("The aircraft cannot be displayed due to an error in the texture configuration. Please check the fltsim section", vbCritical + vbSystemModal)
                    Exit Sub
                End If


            End If
            ' Still empty at this point means the earlier read failed or threw.
            If _currentObject Is Nothing = True Then
                MsgBox("This model could not be displayed - it might be copy protected by the author!" & vbCrLf & vbCrLf &
                   "Please check the log and try to view it in ModelConverterX. If it is not displayed there, then AIAE can't diplay it either.", vbOKOnly + vbCritical)
                Exit Sub
            End If


            ' Load the model in the ModelConverterX library => can be detrimental if the aircraft is copy protected since AIAE create crazy stuff
            ' but we can read DATA from the model, so we take the risk!

            If _currentObject.FilePath.ToLower <> ThisCurrentMDLPath.ToLower Or FirstLoadedModel Then
                ' Reached when the loaded object's file differs from the current MDL path
                ' (compared case-insensitively) or FirstLoadedModel is set; otherwise the same
                ' model is kept and only the texture caption is used.
                ShowLoaderAnimation("Loading model in viewer...")
            Else
                ShowLoaderAnimation("Loading new texture...")
            End If

            ' On failure the loader is closed before the viewer is cleared, so the message box is
            ' not hidden behind the loader form.
            If DisplayModel() = False Then
                CloseLoaderAnimation()
                RaiseObjectChangedModelClear()
                If IsMSFSAircraft = False Then
                    MsgBox("This model could not be displayed - it might be copy protected by the author!" & vbCrLf & vbCrLf &
                 "Please check the log and try to view it in ModelConverterX. If it is not displayed there, then AIAE can't diplay it either.", vbOKOnly + vbCritical)
                Else
                    MsgBox("Display of MSFS aircraft in the viewer is currentlyx not supported", vbInformation)
                End If


            Else ' Model is loaded in the viewer
                CloseLoaderAnimation()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts a fresh loader form on a separate thread with the given caption and returns once that
    ''' form is listed as open or the thread has ended.
    ''' </summary>
    Private Sub ShowLoaderAnimation(Optional ThisTitle As String = "Loading AI Aircraft Editor...")
        ' While the program shuts down, closing its forms can fill the details again; no loader is started then.
        If IsShuttingDown Then Exit Sub

        ' Remove any leftover frm_LoadScreen in AppDomain
        Try
            ' The loader lives on its own thread, so it is closed through BeginInvoke on that
            ' form; errors from a form already gone are ignored.
            If Application.OpenForms().OfType(Of frm_LoadScreen)().Any Then
                ' Dispose of the form
                frmLoader.BeginInvoke(New Action(AddressOf frmLoader.Close))
            End If
        Catch ex As Exception
        End Try

        ' The caption is stored in a field before the thread starts, and frmLoader is cleared so
        ' the wait below cannot match the old form.
        ThisLoaderTitle = ThisTitle
        frmLoader = Nothing

        ' Start loading animation
        Dim loadThread As New Thread(AddressOf Task_ShowLoader)
        ' A WinForms form needs a single-threaded apartment on the thread that runs it.
        loadThread.SetApartmentState(ApartmentState.STA)
        loadThread.Start()
        ' CloseLoaderAnimation closes only a loader listed in OpenForms, so this waits until the new one is.
        Do While loadThread.IsAlive
            Try
                If Application.OpenForms().OfType(Of frm_LoadScreen)().Contains(frmLoader) Then Exit Do
            Catch ex As Exception
            End Try
            ' Polls every 10 ms; if the thread ends without the form appearing, the loop still
            ' stops.
            Thread.Sleep(10)
        Loop

    End Sub


    ''' <summary>
    ''' Closes the loader only when one is open; with none open, or if frmLoader no longer refers to
    ''' a live form, nothing happens.
    ''' </summary>
    Private Sub CloseLoaderAnimation()
        Try
            If Application.OpenForms().OfType(Of frm_LoadScreen)().Any Then
                ' Dispose of the form
                frmLoader.BeginInvoke(New Action(AddressOf frmLoader.Close))
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Scans every aircraft.cfg below the selected explorer folder and, for each file missing any
    ''' of eight [Radios] keys, replaces the section with a complete default one.
    ''' </summary>
    Private Sub ToolStripMenuTools_RepairRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuTools_RepairRadio.Click
        Dim GoodCount As Integer
        GoodCount = 0
        ' One 500-character buffer is reused for every key read, so each value is taken from it
        ' right after its call.
        Dim sbText As New System.Text.StringBuilder(500)

        ShowLoaderAnimation("Checking [Radios]...")
        ToolStripStatusAIAE_ProgressLabel.Text = "Analyzing folders..."
        Me.Cursor = Cursors.WaitCursor

        Application.DoEvents()

        Dim allSubdirectories As List(Of String) = Nothing
        Try
            ' Searches all subfolders; only an access error is caught, and other exceptions leave
            ' the handler.
            allSubdirectories = Directory.GetFiles(ExpTree1.SelectedItem.Path, "aircraft.cfg", SearchOption.AllDirectories).ToList
        Catch ex As UnauthorizedAccessException
            ' An inaccessible subfolder ends the scan as a folder without accessible subfolders.
            allSubdirectories = New List(Of String)
        End Try

        If allSubdirectories.Count = 0 Then
            MsgBox("No accessible subfolders found below " & ExpTree1.SelectedItem.Path, vbInformation + vbSystemModal)
        Else
            ' With 3 files the bar runs 0 to 2 and the label shows "0 / 2", "1 / 2", "2 / 2".
            ToolStripStatusAIAE_ProgressBar1.Maximum = allSubdirectories.Count - 1

            For counter = 0 To allSubdirectories.Count - 1
                ToolStripStatusAIAE_ProgressLabel.Text = "   " & CStr(counter) & " / " & CStr(allSubdirectories.Count - 1) & "   "
                ToolStripStatusAIAE_ProgressBar1.Value = counter

                Dim ThisSubDirectory As String = allSubdirectories.Item(counter)

                Dim MissingCount As Integer = 0
                Dim EntryDetected As Boolean = False

                ' Gather list of known entries / based on aircraft.cfg sample provided by Microsoft - we are ignoring the Radio comments at the end of the section!
                Dim Result_Audio_1 As Integer
                Dim CurrentVal_Audio_1 As String
                Dim Result_Com_1 As Integer
                Dim CurrentVal_Com_1 As String
                Dim Result_Com_2 As Integer
                Dim CurrentVal_Com_2 As String
                Dim Result_Nav_1 As Integer
                Dim CurrentVal_Nav_1 As String
                Dim Result_Nav_2 As Integer
                Dim CurrentVal_Nav_2 As String
                Dim Result_Adf_1 As Integer
                Dim CurrentVal_Adf_1 As String
                Dim Result_Transponder_1 As Integer
                Dim CurrentVal_Transponder_1 As String
                Dim Result_Marker_1 As Integer
                Dim CurrentVal_Marker_1 As String

                ' GetPrivateProfileStringW returns the number of characters copied; with no
                ' default, a missing key returns 0, and section and key names match regardless of
                ' case.
                Result_Audio_1 = GetPrivateProfileStringW("radios", "audio.1", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Audio_1 = sbText.ToString.Trim
                ' The counter grows for each key that has a value, so it reaches 8 only when all
                ' eight keys are present.
                If Result_Audio_1 > 0 Then MissingCount += 1

                Result_Com_1 = GetPrivateProfileStringW("radios", "com.1", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Com_1 = sbText.ToString.Trim
                If Result_Com_1 > 0 Then MissingCount += 1


                Result_Com_2 = GetPrivateProfileStringW("radios", "com.2", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Com_2 = sbText.ToString.Trim
                If Result_Com_2 > 0 Then MissingCount += 1

                Result_Nav_1 = GetPrivateProfileStringW("radios", "nav.1", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Nav_1 = sbText.ToString.Trim
                If Result_Nav_1 > 0 Then MissingCount += 1

                Result_Nav_2 = GetPrivateProfileStringW("radios", "nav.2", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Nav_2 = sbText.ToString.Trim
                If Result_Nav_2 > 0 Then MissingCount += 1

                Result_Adf_1 = GetPrivateProfileStringW("radios", "adf.1", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Adf_1 = sbText.ToString.Trim
                If Result_Adf_1 > 0 Then MissingCount += 1

                Result_Transponder_1 = GetPrivateProfileStringW("radios", "transponder.1", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Transponder_1 = sbText.ToString.Trim
                If Result_Transponder_1 > 0 Then MissingCount += 1

                Result_Marker_1 = GetPrivateProfileStringW("radios", "marker.1", Nothing, sbText, sbText.Capacity, ThisSubDirectory)
                CurrentVal_Marker_1 = sbText.ToString.Trim
                If Result_Marker_1 > 0 Then MissingCount += 1

                ' Only a file with all eight keys is left untouched; one missing key is enough to
                ' rewrite the section.
                If MissingCount = 8 Then
                    EntryDetected = True
                Else
                    EntryDetected = False
                End If

                ' Update the radio entries if missing or incomplete
                If EntryDetected = False Then

                    ' A null key name deletes the whole [Radios] section, so the partial entries
                    ' are removed before the full section is appended.
                    WritePrivateProfileString("Radios", Nothing, Nothing, ThisSubDirectory)

                    ' The new section goes at the end of the file, after a blank separator line;
                    ' the Using block closes the file before the next one is read.
                    Using w As StreamWriter = File.AppendText(ThisSubDirectory)
                        w.WriteLine("")
                        w.WriteLine("[Radios]")
                        w.WriteLine("// This section was missing and has been added by AIAE")
                        w.WriteLine("Audio.1       = 1")
                        w.WriteLine("Com.1         = 1, 1")
                        w.WriteLine("Com.2         = 1, 1")
                        w.WriteLine("Nav.1         = 1, 1, 1")
                        w.WriteLine("Nav.2         = 1, 1, 0")
                        w.WriteLine("Adf.1         = 1")
                        w.WriteLine("Transponder.1 = 1")
                        w.WriteLine("Marker.1      = 1")
                    End Using

                    ' Counts rewritten files, reported once the scan ends.
                    GoodCount += 1

                End If

                Application.DoEvents()

            Next


        End If

        Me.Cursor = Cursors.Default
        ToolStripStatusAIAE_ProgressBar1.Value = 0
        ToolStripStatusAIAE_ProgressLabel.Text = Nothing
        CloseLoaderAnimation()

        ' No message is shown when no file was found, because the user was already told above.
        If GoodCount > 0 Then
            MsgBox(CStr(GoodCount) & " [Radios] section have been added / updated", vbInformation + vbSystemModal)
        ElseIf allSubdirectories.Count > 0 Then
            MsgBox("Congratulations - no missing or incomplete [Radios] section found", vbInformation + vbSystemModal)
        End If

    End Sub


    ''' <summary>
    ''' Rewrites the current aircraft.cfg without comments after a confirmation and a backup,
    ''' keeping section headers, key lines and single blank lines.
    ''' </summary>
    Private Sub ToolStripMenuTools_RemoveAllComments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuTools_RemoveAllComments.Click
        If ThisAircraftPath = Nothing Then
            MsgBox("You have to select an aircraft to chose this option!", vbOKOnly + vbInformation + vbMsgBoxSetForeground)

            Exit Sub
        End If
        If MsgBox("Really remove all comments from this aircraft.cfg?", vbYesNo + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground) = vbNo Then
            Exit Sub
        End If
        ' The backup is made before the file is overwritten, so the original text can still be
        ' recovered.
        CreateCFGBackup("Removed all comments")

        ' Read and write both use the system ANSI code page, so the characters written back match
        ' those read.
        Dim thisCfgLines() As String = File.ReadAllLines(ThisAircraftPath & "aircraft.cfg", Encoding.Default)
        Dim strPrevLine As String
        Dim fil As IO.StreamWriter

        strPrevLine = Nothing
        ' Opening with append False truncates the file, so all lines were read into memory first.
        fil = My.Computer.FileSystem.OpenTextFileWriter(ThisAircraftPath & "aircraft.cfg", False, Encoding.Default)

        For Each l As String In thisCfgLines

            ' "//" is checked before ";", so a line holding both is cut at "//"; "ui_type = B ; x"
            ' becomes "ui_type = B", and a line that starts with a comment marker after trimming
            ' is dropped.
            If l.Contains("//") Then
                If l.Trim.Substring(0, 2) <> "//" Then
                    fil.WriteLine(l.Substring(0, l.IndexOf("//")).Trim)
                End If
            ElseIf l.Contains(";") Then
                If l.Trim.Substring(0, 1) <> ";" Then
                    fil.WriteLine(l.Substring(0, l.IndexOf(";")).Trim)
                End If
            Else
                ' Other lines are kept only if they hold "[" or "=", or if they are blank and the
                ' previous raw line was not, so a run of blank lines shrinks to one.
                If l.Contains("[") Or l.Contains("=") Or (l.Trim = Nothing And strPrevLine <> Nothing) Then
                    fil.WriteLine(l)
                End If
            End If

            ' The previous line is the original text, so a blank line after a removed comment line
            ' is still kept.
            strPrevLine = l

        Next
        fil.Close()
        frm_LogViewer.txt_error_log.AppendText("All comments have been removed")

        MsgBox("All comments have been removed", vbInformation)

    End Sub

    ''' <summary>
    ''' Deletes the AIAE backups of aircraft.cfg after a confirmation, then updates the button,
    ''' count box, log and backup grid from a fresh count.
    ''' </summary>
    Private Sub DeleteAllBackups()
        ' The dialog appears only when the selected explorer folder holds at least one file
        ' matching the backup name pattern.
        If Directory.GetFiles(ExpTree1.SelectedItem.Path, "aircraft.cfg.???????????????????.owl").Length > 0 Then
            If MsgBox("Are you absolutely sure that you want to delete all aircraft.cfg backups made by AIAE?", vbYesNo + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground) = vbYes Then
                Dim lstBackupFiles As List(Of String) = New List(Of String)

                ' Deletion takes the matching files in the top level of ThisAircraftPath only, not
                ' in its subfolders.
                lstBackupFiles.AddRange(My.Computer.FileSystem.GetFiles(ThisAircraftPath, FileIO.SearchOption.SearchTopLevelOnly, "aircraft.cfg.???????????????????.owl"))
                ' A file that cannot be deleted is skipped; the count below shows the backups that
                ' remain.
                For Each lf As String In lstBackupFiles
                    Try
                        My.Computer.FileSystem.DeleteFile(lf)
                    Catch

                    End Try

                Next
                ' The count is read again from disk, so backups that failed to delete stay in the
                ' total and keep the button enabled.
                Dim RemainingCount As Integer = Directory.GetFiles(ExpTree1.SelectedItem.Path, "aircraft.cfg.???????????????????.owl").Length
                btn_DeleteAllBackups.Enabled = RemainingCount > 0
                txt_CountBackup.Text = CStr(RemainingCount)
                If RemainingCount = 0 Then
                    frm_LogViewer.txt_error_log.AppendText("All aircraft.cfg backups made by AIAE have been deleted " & vbCrLf)
                Else
                    frm_LogViewer.txt_error_log.AppendText(CStr(RemainingCount) & " aircraft.cfg backups made by AIAE could not be deleted " & vbCrLf)
                End If

                ' The grid is emptied after any deletion attempt, even when some backups remain on
                ' disk.
                If DataGridView3.Rows.Count > 0 Then
                    DataGridView3.Rows.Clear()
                End If
            End If

        End If

    End Sub

    Private Sub Btn_DeleteAllBackups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeleteAllBackups.Click
        DeleteAllBackups()
    End Sub
End Class
