' When a folder is picked in the explorer tree, this code first saves or discards pending edits to
' the previously loaded configuration. It then decides whether the new folder holds an
' aircraft.cfg or a sim.cfg, counts panel folders and backups, reads the file, and enables or
' disables the editing controls to match. FillSimObjectStruct builds per-version title and path
' arrays and a texture search path from the sim object lists. FindItems and the Ctrl+F handler
' search the grid. The closing handler saves settings and the log before a delayed shutdown.
Imports System.Threading
Imports System.IO
Imports System.Security.Permissions
Imports System.Windows.Forms.ListView
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Renderer
Imports ASToFra.Object.Reader
Imports ASToFra.Texture.Object

Partial Public Class frm_AIAE
	Inherits System.Windows.Forms.Form
	Implements IReceiveObjectChanged, ITransmitObjectChanged, IReceiveEventLogMessage

	''' <summary>
	''' Kept as a field so the one-shot shutdown timer created on closing stays referenced until it
	''' fires; a System.Threading.Timer with no live reference can be garbage collected before its
	''' callback runs.
	''' </summary>
	Private TimerTask As System.Threading.Timer

#Region "Setup Model Viewer"


#End Region

	''' <summary>
	''' Flow: guards, then config-file detection, then resolving unsaved changes of the previous
	''' aircraft, then folder counts, then reading the file, then enabling the UI. If the file was
	''' not read, the details and model view are cleared instead.
	''' </summary>
	Private Sub ExpTree1_ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As ExpTreeLib.CShItem) Handles ExpTree1.ExpTreeNodeSelected

		Dim general_save As Boolean = False
		Dim IsFolderReadable As Boolean = True
		Dim IsAircraftRead As Boolean = False

		' Selection events raised while the form is still loading, or with an empty path or item,
		' are ignored.
		If FormIsLoading Then
			Exit Sub
		End If

		If IsNothing(SelPath) Then
			Exit Sub
		End If
		If SelPath = "" Then
			Exit Sub
		End If
		If IsNothing(Item) Then
			Exit Sub
		End If
		If Item.ToString = "" Then
			Exit Sub
		End If

		' A drive-letter path such as "C:\Old" that no longer exists means the tree is stale, so
		' it is refreshed and nothing is loaded.
		If Mid(SelPath, 2, 2) = ":\" And Not Directory.Exists(SelPath) Then
			ExpTree1.Refresh()
			Exit Sub
		End If

		IsMSFSAircraft = False
		' MAY NOT BE RIGHT CONCEPT FOR MSFS ACFT
		If My.Settings.AIAE_StrictModelMode Then
			' does the path actually contain both an aircraft.cfg and a rendering file? 
			IsValidAircraftFolder = ((File.Exists(SelPath & "\aircraft.cfg") And Dir(SelPath & "\*.air") <> vbNullString) Or File.Exists(SelPath & "\sim.cfg"))
		Else
			' In non-strict mode, the presence of either config file is enough; strict mode also
			' requires at least one .air file next to aircraft.cfg.
			IsValidAircraftFolder = (File.Exists(SelPath & "\aircraft.cfg") Or File.Exists(SelPath & "\sim.cfg"))
		End If
		' If the folder has neither file, ThisConfigFile keeps the value from the previous
		' selection and no loader animation is shown.
		If File.Exists(ExpTree1.SelectedItem.Path & "\aircraft.cfg") And IsValidAircraftFolder Then
			ThisConfigFile = "aircraft.cfg"
			ShowLoaderAnimation("Analyzing aircraft...")
		ElseIf File.Exists(ExpTree1.SelectedItem.Path & "\sim.cfg") Then
			ThisConfigFile = "sim.cfg"
			ShowLoaderAnimation("Analyzing ship...")
		End If

		' Both panels are disabled only for sim.cfg folders; any other value, including a stale
		' one, leaves them enabled.
		TableLayoutPanel3.Enabled = (ThisConfigFile <> "sim.cfg")
		TableLayoutPanel4.Enabled = (ThisConfigFile <> "sim.cfg")

		' Selected node is the drive key and has no folders - ignore it (return). 
		If Strings.Left(ExpTree1.SelectedItem.Path, 2) = "::" Then
			Exit Sub
		End If

		' MsgBoxSetForeground keeps the prompt in front. Yes saves
		' everything and No discards only the general section. Closing the box without an answer
		' leaves both dirty flags set.
		If ToolStripMenuSettings_CFGConfirmUpdates.Checked Then
			If IsGeneralDirty Or IsDetailDirty Then
				Select Case MsgBox("Do you want to save the changes to the aircraft configuration file?" & vbNewLine &
													   "(this dialog can be disabled in the settings menu)", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground,)
					Case MsgBoxResult.Yes
						SaveDataChanges()
						txt_Dirty.Text = "<data unchanged>"
						txt_Dirty.BackColor = Color.LightGreen
						IsGeneralDirty = False
						IsDetailDirty = False
						general_save = True
					Case MsgBoxResult.No
						GeneralSectionReset()
						txt_Dirty.Text = "<data unchanged>"
						txt_Dirty.BackColor = Color.LightGreen
						IsGeneralDirty = False
						IsDetailDirty = False
				End Select
			End If
		Else
			' Without confirmation, edits are saved silently. The general section goes first, then
			' any detail edits counted by FormDirtyCounter.
			If IsGeneralDirty Then
				SaveGeneralSection()
				GeneralSectionReset()
				txt_Dirty.Text = "<data unchanged>"
				txt_Dirty.BackColor = Color.LightGreen
				IsGeneralDirty = False
				IsDetailDirty = False
				general_save = True

			End If
			' A backup is made only when auto-backup is on and the general section was not just
			' saved, so at most one save path triggers it.
			If FormDirtyCounter > 0 Then
				If ToolStripMenuSettings_CFGAutoBackup.Checked And Not general_save Then CreateCFGBackup("Auto-Save [general] section changes because different aircraft was selected")
				' This writes to the previous aircraft's path, not SelPath. ThisAircraftPath is
				' concatenated without a separator, so it must already end with one. ThisConfigFile
				' already names the new folder's file, so the previous one is found by its name.
				SaveINIChanges(ThisAircraftPath & If(File.Exists(ThisAircraftPath & "aircraft.cfg"), "aircraft.cfg", "sim.cfg"), False)
				txt_Dirty.Text = "<data unchanged>"
				txt_Dirty.BackColor = Color.LightGreen
				FormDirtyCounter = 0
			End If
		End If

		' The general section is reset on every selection before the new folder is read, whichever
		' branch ran above.
		GeneralSectionReset()
		' Dir returns the first matching name or an empty string. Single-aircraft validation
		' therefore needs both aircraft.cfg and a .air file here.
		ToolStripMenuTools_ValidateAircraft.Enabled = Dir(SelPath & "\aircraft.cfg") <> vbNullString And Dir(SelPath & "\*.air") <> vbNullString
		' Bulk validation is offered only for folders that themselves hold neither file, such as a
		' parent of many aircraft folders.
		ToolStripMenuTools_ValidateAllAircraftBelow.Enabled = (Dir(SelPath & "\aircraft.cfg") = vbNullString And Dir(SelPath & "\*.air") = vbNullString)
		Dim Folders() As String
		Try
			' Only this first directory listing is guarded; a failure here marks the folder
			' unreadable and skips all further reading.
			Folders = Directory.GetDirectories(ExpTree1.SelectedItem.Path, "panel*.*")
		Catch ex As Exception
			MsgBox("You do not have read access to this folder - stopping read operation", vbCritical + vbSystemModal)
			IsFolderReadable = False
		End Try

		'----------------------------------------------------------------------------

		If IsFolderReadable Then
			txt_CountPanel.Text = Trim(CStr(Folders.Count))

			' The same Folders variable is reused for the owl.panel count, which "panel*.*" does
			' not match because those names start with "owl.".
			Folders = Directory.GetDirectories(ExpTree1.SelectedItem.Path, "owl.panel*.*")
			txt_CountOwlPanel.Text = Trim(CStr(Folders.Count))

			ReadOwlBackup()
		End If

		' The config file must exist and the folder must pass the validity check; otherwise only
		' the counts above are updated.
		If IsFolderReadable AndAlso (File.Exists(ExpTree1.SelectedItem.Path & "\" & ThisConfigFile) And IsValidAircraftFolder = True) Then

			cmd_ShowLog.BackColor = Color.LightSteelBlue
			If ToolStripMenuSettings_AppExternalViewer.Checked Then
				btn_MCXViewer.BackColor = Color.LightSteelBlue
			End If

			If TabControl1.TabPages("TabPage1") IsNot Nothing Then TabControl1.TabPages("TabPage1").Enabled = True
			If TabControl1.TabPages("TabPage2") IsNot Nothing Then TabControl1.TabPages("TabPage2").Enabled = True

			Try
				If TabControl1.TabPages("TabPage3") IsNot Nothing Then TabControl1.TabPages("TabPage3").Enabled = True
			Catch
			End Try

			If TabControl1.TabPages("TabPage4") IsNot Nothing Then TabControl1.TabPages("TabPage4").Enabled = True
			If TabControl1.TabPages("TabPage5") IsNot Nothing Then TabControl1.TabPages("TabPage5").Enabled = True

			ToolStripMenuTools_DeleteKeys.Enabled = True
			ToolStripMenuTools_RenumberSections.Enabled = True
			ToolStripMenuTools_SortSections.Enabled = True
			ToolStripMenuTools_FormatComments.Enabled = True
			ToolStripMenuTools_RemoveAllComments.Enabled = True

			' Each ? in the pattern matches zero or one character, so backup names with up to 19
			' characters between "aircraft.cfg." and ".owl" are counted. Only aircraft.cfg backups
			' are looked for, even in a sim.cfg folder.
			Dim arrOWLfiles() As String = Directory.GetFiles(ExpTree1.SelectedItem.Path, "aircraft.cfg.???????????????????.owl")

			If arrOWLfiles.Length > 0 Then
				btn_DeleteAllBackups.Enabled = True
				txt_CountBackup.Text = arrOWLfiles.Length.ToString
			Else
				btn_DeleteAllBackups.Enabled = False
				txt_CountBackup.Text = "0"
			End If

			ToolStripStatusAIAE_IsAC_Folder.BackColor = Color.Green
			ToolStripStatusAIAE_IsAC_Folder.ForeColor = Color.White
			ToolStripMenuFile_OpenCFGFile.Enabled = True

			ThisACError = False

			' Any exception from ReadINIFile is swallowed and leaves IsAircraftRead False, which
			' sends control to the reset block below. The error message branch still counts as
			' read.
			Try
				If File.Exists(ExpTree1.SelectedItem.Path & "\" & ThisConfigFile) Then
					ReadINIFile(ExpTree1.SelectedItem.Path & "\" & ThisConfigFile)
				Else
					MsgBox("Some strange error occured here - can't read this aircraft.cfg" & vbNewLine & ExpTree1.SelectedItem.Path & "\" & ThisConfigFile, vbCritical + vbSystemModal)
				End If
				IsAircraftRead = True
			Catch
			End Try

			If IsAircraftRead Then
				' CorrectedText is cleared after it is reported, so the auto-correction notice
				' appears once per read.
				If AlreadyLoaded = True Then
					If Not IsNothing(CorrectedText) Then
						If CorrectedText.Length > 0 Then
							MsgBox("Some errors have been automatically corrected. Please click on the 'Show Aircraft Errors' button to see the details.", vbInformation + vbOKOnly + vbMsgBoxSetForeground)
						End If
					End If
					CorrectedText = Nothing
				End If

				txt_AC_NewRadius.BackColor = Color.White

				' IsError is consumed here. When it is set, the group boxes and menus keep their
				' previous enabled state.
				If IsError Then
					IsError = False
					FormIsLoading = False
				Else
					If ThisConfigFile = "aircraft.cfg" Then
						GroupBox2.Enabled = True : GroupBox3.Enabled = True : GroupBox4.Enabled = True
						txt_title.Enabled = True
						txt_description.Enabled = True : btn_description.Enabled = True
						GroupBox5.Enabled = True : GroupBox6.Enabled = True : GroupBox7.Enabled = True : GroupBox10.Enabled = True

						If TabControl1.TabPages.Item(3).Visible Then TabControl1.TabPages.Item(3).Enabled = True

						ToolStripMenu_Tools.Enabled = True
						ToolStripMenuFile_OpenCFGFile.Enabled = True
						ToolStripMenuFile_OpenCFGFile.Text = "Open Aircraft.CFG..."
					Else
						GroupBox2.Enabled = False : GroupBox3.Enabled = False : GroupBox4.Enabled = False
						txt_title.Enabled = False
						txt_description.Enabled = False : btn_description.Enabled = False
						GroupBox5.Enabled = False : GroupBox6.Enabled = False : GroupBox7.Enabled = False : GroupBox10.Enabled = False

						If TabControl1.TabPages.Item(3).Visible Then TabControl1.TabPages.Item(3).Enabled = False

						ToolStripMenu_Tools.Enabled = False
						ToolStripMenuFile_OpenCFGFile.Enabled = True
						ToolStripMenuFile_OpenCFGFile.Text = "Open Sim.CFG..."

					End If

					If IsValidAircraftFolder Then
						FillFltsimDetails()

						' Column 4 of the current row names the texture folder. The exact value
						' "texture" is used as is, "blue" becomes "texture.blue", and a value
						' already starting with "texture." in any case (e.g. "Texture.Blue") is
						' passed unchanged.
						If DataGridView1.Item(4, DataGridView1.CurrentRow.Index).Value = "texture" Then
							LoadSpecificTexture("texture")
						ElseIf Strings.Left(DataGridView1.Item(4, DataGridView1.CurrentRow.Index).Value.tolower, 8) <> "texture." Then
							LoadSpecificTexture("texture." & DataGridView1.Item(4, DataGridView1.CurrentRow.Index).Value)
						Else
							LoadSpecificTexture(DataGridView1.Item(4, DataGridView1.CurrentRow.Index).Value)
						End If
					Else
						' The model is cleared only when it is on screen, either in the model tab
						' or the external viewer.
						If TabControl1.SelectedTab Is TabPage3 Or frm_ExtModelViewer.Visible Then
							RaiseObjectChangedModelClear()
						End If
						ResetDetails()
					End If
				End If
			End If

		End If

		' Also reached when the folder was unreadable or invalid, so the previous aircraft's model
		' and details never remain shown for a non-aircraft folder.
		If Not IsAircraftRead Then
			If Not IsNothing(_currentObject) Then RaiseObjectChangedModelClear()
			cmd_ShowLog.BackColor = Color.LightGray
			btn_MCXViewer.BackColor = Color.LightGray
			ResetDetails()
		End If
		' Exceptions from closing the animation are ignored, since it may not have been shown for
		' this selection.
		Try
			CloseLoaderAnimation()
		Catch ex As Exception
		End Try
		ExpTree1.Select()

	End Sub

	''' <summary>
	''' Appends to the arrays for the given version rather than rebuilding them, so calling it twice
	''' for one version duplicates entries. It declares no return type and returns nothing.
	''' </summary>
	Private Function FillSimObjectStruct(ThisVersion As Integer)

		Dim ThisSimObjectList As List(Of SimObjectStruct)

		Select Case ThisVersion
			Case 3
				ThisSimObjectList = MySimObjectClass.SimObjects.SimObjects3
			Case 4
				ThisSimObjectList = MySimObjectClass.SimObjects.SimObjects4
			Case 5
				ThisSimObjectList = MySimObjectClass.SimObjects.SimObjects5
			Case 6
				ThisSimObjectList = MySimObjectClass.SimObjects.SimObjects6
			Case Else
				' Any version outside 3–6 reads the version 6 list, but the Select below has no
				' Case Else. Its "simobjects" entries are dropped, while other entries still
				' extend the texture path.
				ThisSimObjectList = MySimObjectClass.SimObjects.SimObjects6
		End Select

		Dim MyIndex As Integer
		For MyCounter As Integer = 0 To ThisSimObjectList.Count - 1
			Dim MyCategory As String
			MyCategory = ThisSimObjectList.Item(MyCounter).Category.tolower ' must be "simobjects"
			' The category comparison is lowercase, so "SimObjects" and "SIMOBJECTS" both count as
			' sim object folders.
			If MyCategory <> "simobjects" Then

			Else
				Dim ThisTitle As String = ThisSimObjectList(MyCounter).GetTitle
				Dim ThisPath As String = ThisSimObjectList(MyCounter).Path

				Select Case ThisVersion
					Case 3
						' For example, with three titles stored, Count() is 3, the arrays grow to
						' indices 0..3, and the title goes to index 3, with "title¦path" at the
						' same index.
						MyIndex = If(SimFolders_P33 Is Nothing, 0, SimFolders_P33.Count())
						' This grows each pair of arrays by one and keeps them index-aligned. An
						' array that is Nothing (sim not installed) starts at index 0.
						ReDim Preserve SimFolders_P33(MyIndex), SimFolders_P33_Path(MyIndex)
						SimFolders_P33(MyIndex) = ThisTitle		 ' SimFolders(X) does not have the version encoded
						SimFolders_P33_Path(MyIndex) = ThisTitle & "¦" & ThisPath
					Case 4
						MyIndex = If(SimFolders_P34 Is Nothing, 0, SimFolders_P34.Count())
						ReDim Preserve SimFolders_P34(MyIndex), SimFolders_P34_Path(MyIndex)
						SimFolders_P34(MyIndex) = ThisTitle		 ' SimFolders(X) does not have the version encoded
						SimFolders_P34_Path(MyIndex) = ThisTitle & "¦" & ThisPath
					Case 5
						MyIndex = If(SimFolders_P35 Is Nothing, 0, SimFolders_P35.Count())
						ReDim Preserve SimFolders_P35(MyIndex), SimFolders_P35_Path(MyIndex)
						SimFolders_P35(MyIndex) = ThisTitle		 ' SimFolders(X) does not have the version encoded
						SimFolders_P35_Path(MyIndex) = ThisTitle & "¦" & ThisPath
					Case 6
						MyIndex = If(SimFolders_P36 Is Nothing, 0, SimFolders_P36.Count())
						ReDim Preserve SimFolders_P36(MyIndex), SimFolders_P36_Path(MyIndex)
						SimFolders_P36(MyIndex) = ThisTitle		 ' SimFolders(X) does not have the version encoded
						SimFolders_P36_Path(MyIndex) = ThisTitle & "¦" & ThisPath
				End Select

				' Skips the texture-path line, so only entries of other categories reach it.
				Continue For
			End If
			' Each path is appended with a trailing ";". The search path keeps growing across all
			' four version calls and is never reset here.
			MCX_TextureSettings.TextureSearchPath = MCX_TextureSettings.TextureSearchPath & ThisSimObjectList(MyCounter).Path & ";"
		Next
	End Function

	''' <summary>
	''' Runs versions 3 to 6 in order; running it again appends everything a second time.
	''' </summary>
	Private Function FillSimObjectStructInit()
		FillSimObjectStruct(3)
		FillSimObjectStruct(4)
		FillSimObjectStruct(5)
		FillSimObjectStruct(6)

	End Function

	''' <summary>
	''' Scans every cell row by row. On each substring hit it selects and scrolls to the cell,
	''' refreshes the details and asks whether to continue. Answering Yes resumes with the next cell
	''' of the same row, so a row with two matching cells prompts twice. It returns True whether or
	''' not anything matched.
	''' </summary>
	Private Function FindItems(strSearchString As String) As Boolean
		Dim CellV As DataGridViewCell
		Dim ThisRow As DataGridViewRow

		DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
		DataGridView1.ClearSelection()

		For Each ThisRow In DataGridView1.Rows
			For Each CellV In ThisRow.Cells
				' Empty cells are skipped; InStr returns 0 when the text is absent.
				If CellV.Value IsNot Nothing AndAlso InStr(CellV.Value.ToString, strSearchString) <> 0 Then
					ThisRow.Selected = True
					DataGridView1.FirstDisplayedScrollingColumnIndex = CellV.ColumnIndex
					DataGridView1.FirstDisplayedScrollingRowIndex = ThisRow.Index
					GridSearchIndex = ThisRow.Index
					DataGridView1.CurrentCell = DataGridView1.Rows(ThisRow.Index).Cells(CellV.ColumnIndex)
					DataGridView1.Rows(GridSearchIndex).Selected = True
					FillFltsimDetails()
					' Only No stops the search early and resets GridSearchIndex. Yes falls through
					' to keep scanning.
					Select Case MsgBox("Search next?", vbQuestion + vbYesNo)
						Case vbYes
						Case vbNo
							GridSearchIndex = 0
							Return True
					End Select

				End If
			Next
		Next

		Return True

	End Function

	''' <summary>
	''' The IsShuttingDown guard makes this block run once. Application.Exit at the end can raise
	''' FormClosing again, and that second pass then does nothing.
	''' </summary>
	Private Sub frm_AIAE_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		If Not IsShuttingDown Then
			If Application.OpenForms.OfType(Of frm_ExtModelViewer).Any Then
				' The external viewer is closed asynchronously on its own thread if open. The
				' direct Close below is wrapped because the form may already be gone.
				frm_ExtModelViewer.BeginInvoke(Sub() frm_ExtModelViewer.Close())
			End If

			Try
				frm_ExtModelViewer.Close()
			Catch ex As Exception
				'Form is probably already disposed
			End Try

			My.Settings.AIAE_SplitterDistance = Me.SplitContainer1.SplitterDistance
			SaveWindowLocation()
			EventDistributor.Instance.UnRegisterComponent(Me)

			If File.Exists(ThisTempPath) Then File.Delete(ThisTempPath)

			' Settings, including the last drive and folder and the viewer options, are kept only
			' when the user has not asked to delete them.
			If Not IsDeleteSettings Then
				' Save the last used drive in the combobox
				My.Settings.AIAE_CurrentDrive = cmb_DriveList.Text
				If ExpTree1.SelectedItem IsNot Nothing Then My.Settings.AIAE_CurrentFolderPath = ExpTree1.SelectedItem.Path

				My.Settings.AIA_Viewer_BackgroundColor = MCX_Renderer3DSettings.BackgroundColor
				My.Settings.AIA_Viewer_ShowGrid = MCX_Renderer3DSettings.ShowGrid
				My.Settings.AIA_Viewer_ViewMode = MCX_Renderer3DSettings.ViewMode
				My.Settings.Save()
			End If

			' The on-screen log is appended to an existing log file, or written to a new file
			' after creating the data folder. Write errors are ignored.
			Dim CurrentLog As String = ThisAppData & "\AI-Aircraft-Editor.log"
			If File.Exists(CurrentLog) Then
				Try
					Dim SW As New IO.StreamWriter(CurrentLog, True)
					For Each Logline As String In frm_LogViewer.txt_error_log.Lines
						SW.WriteLine(Logline)
					Next
					SW.Close()
				Catch
				End Try
			Else
				Try
					If Not Directory.Exists(ThisAppData) Then Directory.CreateDirectory(ThisAppData)
					Dim SW As IO.StreamWriter = File.CreateText(CurrentLog)
					For Each Logline As String In frm_LogViewer.txt_error_log.Lines
						SW.WriteLine(Logline)
					Next
					SW.Close()
				Catch
				End Try
			End If

			' The log is archived once it passes 2,500,000 in size, as measured by
			' ArchiveFileIfOverSize.
			ArchiveFileIfOverSize(ThisAppData & "\AI-Aircraft-Editor.log", 2500000)

			IsShuttingDown = True
			' Dispatches ShutDownAIAE once after 2500 ms; the Infinite period stops it from
			' repeating.
			TimerTask = New System.Threading.Timer(AddressOf ShutDownAIAE, Nothing, 2500, System.Threading.Timeout.Infinite)
			Application.Exit()
		End If
	End Sub

	Private Sub Frm_AIAE_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
		' Find all occurences of User Input inside the [fltsim.x] section
		Dim ThisSimObject As String
		' Fires only for Ctrl+F with no other modifier, since Modifiers must equal Control
		' exactly.
		If e.KeyCode = Keys.F And e.Modifiers = Keys.Control Then
			ThisSimObject = InputBox("Search in [fltsim.x] section", "Enter Search criterion", " ")
			' The default " " trims to "", and Cancel also returns "". VB treats Nothing as equal
			' to "" for strings, so a blank or cancelled entry ends the search without running it.
			If ThisSimObject.Trim = Nothing Then
				GridSearchIndex = 0
				Exit Sub
			Else
				FindItems(ThisSimObject)
				GridSearchIndex = 0
			End If
		End If

	End Sub

End Class
