' Builds the main editor window: it asks other running copies of the program to close, optionally
' resets user settings, prepares the model table and the shared texture and object-reading chain,
' and then copies stored preferences into menus, viewer options and controls before attaching
' tooltips. The order matters in several places. A "/reset" request runs before any setting is
' read. The table's columns exist before the combo box is bound to them. The texture cache is
' created before the renderer and readers that receive it. Settings are migrated before the viewer
' settings are read, and those reads fall back to defaults when they throw.
Imports System.IO
Imports System.Globalization
Imports ASToFra.Interfaces
Imports ASToFra.Object.Renderer
Imports ASToFra.FSUtils
Imports ASToFra.Object.Reader
Imports ASToFra.Object.DataModel.Interfaces
Imports ASToFra.Texture.Reader
Imports ASToFra.Object.DataModel
Imports ASToFra.Texture.Object
Imports ASToFra.Object.Processor

Partial Public Class frm_AIAE
    Inherits Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage

    ''' <summary>
    ''' Filled by auto-detection further down in the constructor; distinct from the local wrapper of
    ''' the same type that the constructor also creates.
    ''' </summary>
    Private ReadOnly MCX_FSUtilSettings As New FsUtilsSettingsWrapper()
    ''' <summary>
    ''' Configured once in the constructor so that conditions are ignored.
    ''' </summary>
    Private ReadOnly MCX_ObjectReaderSettings As New ObjectReaderSettingsWrapper()
    ''' <summary>
    ''' Receives either the default viewer look or the stored look inside the retry loop of the
    ''' constructor.
    ''' </summary>
    Private ReadOnly MCX_Renderer3DSettings As New Renderer3DSettingsWrapper()
    ''' <summary>
    ''' A separate reader instance from the one handed to the texture cache in the constructor.
    ''' </summary>
    Private ReadOnly MCX_TextureLoader As New AllTextureReader()
    ''' <summary>
    ''' Its texture search path is assigned as one fixed string in the constructor.
    ''' </summary>
    Private ReadOnly MCX_TextureSettings As New TextureSettingsWrapper()

    ''' <summary>
    ''' Every step runs on the UI thread during form construction, before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Matches processes by the current executable's process name, so the result includes this
        ' process itself; the Id check below skips it.
        Dim processes As Process() = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        For Each proc As Process In processes
            ' For each other instance, the shared watchdog log in the temp folder is deleted if
            ' present, and that instance is then asked to close. CloseMainWindow only sends a
            ' close request to its main window and does not wait for it or terminate the process.
            If Not proc.Id = Process.GetCurrentProcess.Id Then
                With proc
                    ' Path.GetTempPath ends with a directory separator, so plain concatenation
                    ' yields a valid file path.
                    If File.Exists(Path.GetTempPath & "aiae_watchdog.log") Then File.Delete(Path.GetTempPath & "aiae_watchdog.log")
                    .CloseMainWindow()
                End With
            End If
        Next

        ' Only the first argument is checked, case-insensitively via ToLower, so "/RESET" also
        ' works. The reset runs before the settings-import and viewer-init flags are read below,
        ' so those checks see the reset values.
        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs.Item(0).ToLower = "/reset" Then
                My.Settings.Reset()
            End If
        End If

        ' ThreadException receives exceptions thrown in Windows Forms message handling on the UI
        ' thread; UnhandledException receives exceptions not caught on any thread. Both are
        ' attached before most of the setup runs.
        AddHandler Application.ThreadException, AddressOf ApplicationThreadException
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomainOnUnhandledException

        ' Each column is added only when missing, because DataTable.Columns.Add throws on a
        ' duplicate name. All six columns are strings, including Version and Radius.
        If Not ModelDataTable.Columns.Contains("Name") Then ModelDataTable.Columns.Add("Name", GetType(String))
        If Not ModelDataTable.Columns.Contains("Version") Then ModelDataTable.Columns.Add("Version", GetType(String))
        If Not ModelDataTable.Columns.Contains("Valid") Then ModelDataTable.Columns.Add("Valid", GetType(String))
        If Not ModelDataTable.Columns.Contains("Path") Then ModelDataTable.Columns.Add("Path", GetType(String))
        If Not ModelDataTable.Columns.Contains("Radius") Then ModelDataTable.Columns.Add("Radius", GetType(String))
        If Not ModelDataTable.Columns.Contains("ModelFile") Then ModelDataTable.Columns.Add("ModelFile", GetType(String))

        ' Raised before the data binding and control changes below, which can fire change events
        ' while the form is still being built; this constructor never clears it.
        FormIsLoading = True

        ' The table must already contain the "Name" column, because DisplayMember is resolved
        ' against the bound table.
        cmb_modelMulti.DataSource = ModelDataTable
        cmb_modelMulti.DisplayMember = "Name"

        ' This one cache instance is passed to the renderer control, the processor factory and the
        ' reader factory, so all three share the same textures.
        _textureCache = New TextureCache(New AllTextureReader(), New DdsLoader(), New TextureSearcher())
        Renderer3DControl1.InitializeHandlers(_textureCache, Nothing, New RendererState())
        ' The chain is built inside out. Processors come from a factory, a reader factory uses
        ' that factory, and the reader is created from the reader factory.
        Dim factory As IObjectProcessorFactory = New ObjectProcessorFactory(_textureCache, Nothing)
        Dim objectReaderFactory As New ObjectReaderFactory(factory, _textureCache)
        _objectReader = New AllObjectReader(objectReaderFactory, Nothing)

        Dim settings As New FsUtilsSettingsWrapper()
        settings.AutoDetectSettings()

        ' Registers this form with the singleton distributor so it can take part in the
        ' object-changed and event-log messaging it implements.
        EventDistributor.Instance.RegisterComponent(Me)

        ' Auto-detection runs before the search path is assigned on the texture settings.
        MCX_FSUtilSettings.AutoDetectSettings()
        ' Semicolon-separated folder list: bracketed tokens, entries built on those tokens, and
        ' relative entries climbing up to four parent levels. The string ends with a semicolon.
        MCX_TextureSettings.TextureSearchPath = "[MCXTEMP];[FS2004PATH]\texture;[FS2004PATH]\effects\texture;[FSXPATH]\texture;[FSXPATH]\effects\texture;[FSXSEPATH]\texture;[FSXSEPATH]\effects\texture;[P3DPATH]\texture;[P3DPATH]\effects\texture;[P3Dv2PATH]\texture;[P3Dv2PATH]\effects\texture;[P3Dv3PATH]\texture;[P3Dv3PATH]\effects\texture;[P3Dv4PATH]\texture;[P3Dv4PATH]\effects\texture;[P3Dv5PATH]\texture;[P3Dv5PATH]\effects\texture;[P3Dv6PATH]\texture;[P3Dv6PATH]\effects\texture;texture;..\texture;..\..\texture;..\..\..\texture;..\..\..\..\texture;..\texture.default;..\..\texture.default;..\..\..\texture.default;..\texture.common;..\..\texture.common;..\..\..\texture.common;..\..\..\..\MAIW_GLOBAL\MAIW_GLOBAL_TEXTURES;..\effects\texture;..\..\effects\texture;"

        'Apply settings from previous version after .NET change
        If Not My.Settings.AIAE_SettingsImported Then
            ' Upgrade copies user settings from a previous application version. Any exception is
            ' swallowed so startup continues with the current values.
            Try
                My.Settings.Upgrade()
            Catch
            End Try

            ' Setting and saving the flag makes the import run only once. After a "/reset" the
            ' flag takes its reset value again.
            My.Settings.AIAE_SettingsImported = True
            My.Settings.Save()

            ' On the first run after import the window is centred; on later runs the stored
            ' location is restored instead.
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            RestoreWindowLocation()
        End If

        ' The loop exits only through Exit Do, after the viewer settings were read without an
        ' exception. If the read throws, other forms are closed, the viewer defaults are written
        ' instead and the read is tried again.
        Do ' reset model viewer settings after settings reset
            ' Any exception thrown while reading stored viewer values is caught below.
            Try
                ' The default branch is taken on a first run, after a settings reset, and after a
                ' failed read, because the catch clears this flag.
                If Not My.Settings.AIAE_ViewerInit Then
                    ' Alpha 255 makes the default background fully opaque.
                    MCX_Renderer3DSettings.BackgroundColor = Color.FromArgb(255, 0, 64, 128)
                    MCX_Renderer3DSettings.ShowGrid = False
                    MCX_Renderer3DSettings.ViewMode = ViewMode.Solid
                    ' Only set in memory here; this branch does not call Save.
                    My.Settings.AIAE_ViewerInit = True
                Else
                    ' These typed reads and assignments are the step that can throw and trigger
                    ' the fallback.
                    MCX_Renderer3DSettings.BackgroundColor = My.Settings.AIA_Viewer_BackgroundColor
                    MCX_Renderer3DSettings.ShowGrid = My.Settings.AIA_Viewer_ShowGrid
                    MCX_Renderer3DSettings.ViewMode = My.Settings.AIA_Viewer_ViewMode
                End If

            Catch
                ' Iterates backwards because closing a form removes it from OpenForms, which would
                ' shift later indices and skip forms in a forward loop.
                For I As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                    Dim CurrentForm As Form = Application.OpenForms.Item(I)
                    ' Forms are matched by caption. At this point the caption has not yet been
                    ' extended with the version text, so a form with the same designer caption is
                    ' also kept open.
                    If CurrentForm.Text <> Me.Text Then
                        CurrentForm.Close()
                        CurrentForm.Dispose()
                    End If
                Next

                ' Forces the default branch on the next pass of the loop.
                My.Settings.AIAE_ViewerInit = False
                Continue Do
            End Try
            ' Reached only when the try block completed without an exception.
            Exit Do
        Loop


        ' Object reading created from these settings ignores conditions.
        MCX_ObjectReaderSettings.UseCondition = ConditionOption.Ignore

        'ADDED FOR REGISTRY DETECTION ON 32 / 64 bit Windows
        If IntPtr.Size = 8 Then
            ' IntPtr.Size is 8 only in a 64-bit process. In that case the registry segment is
            ' WOW6432Node, under which 64-bit Windows keeps the keys of 32-bit applications.
            ' Otherwise it is a single backslash.
            BaseString = "\WOW6432Node\"
        Else
            BaseString = "\"
        End If

        'Always show the vertical scroll bar
        ShowScrollBar(txt_description.Handle, 1, True)

        'Update system cursor
        Me.Cursor = Cursors.WaitCursor

        ' Lets the form see key presses before the focused control handles them.
        KeyPreview = True

        ' Sets the current thread's culture, so later culture-sensitive parsing and formatting use
        ' '.' as the decimal separator whatever the system locale is. For example, "1.5" parses as
        ' one and a half rather than failing or being misread under a comma-decimal culture. It is
        ' set after the settings reads above.
        Application.CurrentCulture = New CultureInfo("en-GB")

        ' Appends to the designer caption. Year(Now) supplies the current year, so the range
        ' always ends in the running year.
        Text = Text & Application.ProductVersion & "  -  © Example Author 2009-" & Year(Now) & " / Example Software"

        txt_CountBackup.AutoSize = False 'This allows to set the textbox height
        txt_CountBackup.Height = 30
        txt_Dirty.AutoSize = False 'This allows to set the textbox height
        txt_Dirty.Height = 30
        ' Shows a neutral placeholder until an aircraft is loaded.
        txt_Dirty.Text = "<no data>"
        txt_Dirty.BackColor = Color.LightGray

        ' Binds the combo to the drive collection; each entry displays as its drive name.
        cmb_DriveList.DataSource = My.Computer.FileSystem.Drives

        'Settings
        ToolStripMenuSettings_AutoLastFltsim.Checked = My.Settings.AIAE_AutoSelectLastFltsim
        ' Each menu check mirrors one stored setting. The checks are only read here; nothing is
        ' written back to settings in this constructor.
        ToolStripMenuSettings_CFGConfirmUpdates.Checked = My.Settings.AIAE_CFGConfirmChanges
        ToolStripMenuSettings_CFGAutoBackup.Checked = My.Settings.AIAE_CFGAutoBackup
        ToolStripMenuSettings_AppAutoUpdate.Checked = My.Settings.AIAE_AppAutoUpdate
        ToolStripMenuSettings_AppRememberPath.Checked = My.Settings.AIAE_RememberPath
        ToolStripMenuSettings_AppShowToolTips.Checked = My.Settings.AIAE_ShowTooltips
        ToolStripMenuSettings_AppExternalViewer.Checked = My.Settings.AIAE_AppExternalViewer
        ToolStripMenuSettings_ConfirmTextureDeletion.Checked = My.Settings.AIAE_TextureDeleteConfirmation
        ToolStripMenuSettings_RemoveEmptyKeys.Checked = My.Settings.AIAE_AppRemoveEmptyKey
        ToolStripMenuSettings_RadiosAutoUpdate.Checked = My.Settings.AIAE_RadiosAutoUpdate
        ToolStripMenuSettings_StrictModelMode.Checked = My.Settings.AIAE_StrictModelMode

        ' Only an exact "//" shows that separator; any other stored value, including an empty one,
        ' is labelled as ";".
        If (My.Settings.AIAE_AppCommentSeparator = "//") Then
            ToolStripMenuSettings_AppCommentSeparator.Text = "Comment separator: '" & "//" & "'"
        Else
            ToolStripMenuSettings_AppCommentSeparator.Text = "Comment separator: '" & ";" & "'"
        End If
        ' The stored column number is concatenated into the label as text.
        ToolStripMenuSettings_AppCommentColumn.Text = "Comments aligned at column: " & My.Settings.AIAE_AppCommentColumn

        'Enabling Preview Keydown to capture F2 Key Press
        KeyPreview = True

        'Setting up the external Editor
        ThisEditorPath = My.Settings.AIAE_AppGraphicsPath
        ' In Visual Basic a string compared with Nothing also equals the empty string, so both an
        ' unset and an empty path skip this block.
        If ThisEditorPath <> Nothing Then
            ' The editor column is made visible only when the stored path still points to an
            ' existing file; otherwise it keeps its designer state.
            If File.Exists(ThisEditorPath) Then
                IsGraphicsEditor = True
                ThisEditorName = My.Settings.AIAE_AppGraphicsName
                DataGridView2.Columns("texture_Edit").Visible = True
            End If
        End If

        'Switching off the viewer if select is set to external
        If ToolStripMenuSettings_AppExternalViewer.Checked = True Then
            ' With the external viewer selected, the embedded viewer tab is removed and the
            ' external viewer button is enabled and highlighted instead.
            TabControl1.TabPages.Remove(TabPage3)
            btn_MCXViewer.Enabled = True
            btn_MCXViewer.BackColor = Color.LightSteelBlue
        Else
            ' With the embedded viewer in use, the external viewer button is greyed out and
            ' disabled.
            btn_MCXViewer.Enabled = False
            btn_MCXViewer.BackColor = Color.LightGray
        End If

        ' Applied after the renderer control was given its handlers and cache.
        Renderer3DControl1.ShowToolbar = My.Settings.AIAE_ViewerToolbar

        StatusStripAIAE.ShowItemToolTips = ToolStripMenuSettings_AppShowToolTips.Checked
        ' Governs only ToolTip1; the separate ToolTip created below is not switched by this
        ' setting.
        ToolTip1.Active = ToolStripMenuSettings_AppShowToolTips.Checked
        ToolTip1.IsBalloon = True

        'Switching of Website menu / commands not working due to no internet connection
        If CheckForInternetConnection() Then
            ' Connectivity is checked once at construction, so these web menu items keep their
            ' state even if the connection changes later.
            ToolStripMenuHelp_VisitGalraFen.Enabled = True
            ToolStripMenuHelp_ReleaseNotes.Enabled = True
            ToolStripMenuHelp_WebFeedback.Enabled = True
        Else
            ToolStripMenuHelp_VisitGalraFen.Enabled = False
            ToolStripMenuHelp_ReleaseNotes.Enabled = False
            ToolStripMenuHelp_WebFeedback.Enabled = False
        End If

        'Reset Tree view settings
        If My.Settings.AIAE_TreeExp_FolderView Then
            ' Exactly one of the two view options is checked, based on the stored flag.
            tree_folder_view.Checked = True
        Else
            tree_drive_view.Checked = True
        End If

        'setting the right text for the validation report and the correct option
        Select Case My.Settings.AIAE_ReportSettings
            ' Stored values 0, 1 and 2 select Overview, Detailed and Error. Any other value leaves
            ' the menu texts and checks in their designer state.
            Case 0
                ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style (Overview)"
                ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft (Overview)"
                ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below (Overview)"
                ToolStripMenuSettings_Report1.Checked = True
                ToolStripMenuSettings_Report2.Checked = False
                ToolStripMenuSettings_Report3.Checked = False
            Case 1
                ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style (Detailed)"
                ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft (Detailed)"
                ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below (Detailed)"
                ToolStripMenuSettings_Report1.Checked = False
                ToolStripMenuSettings_Report2.Checked = True
                ToolStripMenuSettings_Report3.Checked = False
            Case 2
                ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style (Error)"
                ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft (Error)"
                ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below (Error)"
                ToolStripMenuSettings_Report1.Checked = False
                ToolStripMenuSettings_Report2.Checked = False
                ToolStripMenuSettings_Report3.Checked = True
        End Select

        ' Passing the components container makes the form dispose this tooltip with itself.
        ' Balloon style without an icon applies to every tip set below.
        Dim ToolTip As New ToolTip(components)
        ToolTip.IsBalloon = True
        ToolTip.ToolTipIcon = ToolTipIcon.None

        ' Tips for the drive, simulator and folder selectors at the top of the window.
        ToolTip.SetToolTip(cmb_DriveList, "Select drive")
        ToolTip.SetToolTip(ComboFlightSim, "Select Flight Simulator for quick folder access")
        ToolTip.SetToolTip(ComboSimFolders, "Select simfolder in folder list")
        ToolTip.SetToolTip(cmd_SimObjectsRefresh, "Analyze all Autodiscover Paths from P3D to find addtinonal SimObject folders")

        ' Tips for the view switches and the folder tree.
        ToolTip.SetToolTip(tree_drive_view, "Select drive based view")
        ToolTip.SetToolTip(tree_folder_view, "Select folder based view")
        ToolTip.SetToolTip(ExpTree1, "Navigate local and connected folders ")

        ToolTip.SetToolTip(DataGridView1, "Select the fltsim section for editing in below details area  or for display  in the viewer")

        ' Tips for the section detail fields; each text or combo field is paired with a button
        ' that applies the same value to all or the selected sections.
        ToolTip.SetToolTip(txt_title, "The title of the selected fltsim section")
        ToolTip.SetToolTip(txt_description, "The description of the selected fltsim section")
        ToolTip.SetToolTip(btn_description, "Apply the same description to all / all selected fltsim sections.")
        ToolTip.SetToolTip(cmb_modelMulti, "Specifies the model used for the selected fltsim section.")
        ToolTip.SetToolTip(btn_model, "Apply the same model tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_AC_MdlVer, "Shows what FlightSim this model is compiled for")
        ToolTip.SetToolTip(txt_ac_model_status, "Shows if the model can be displayed correctly")
        ToolTip.SetToolTip(cmb_texture, "Specifies the texture used for the selected fltsim section.")
        ToolTip.SetToolTip(cmb_sim, "Specifies the AIR (flight model) file used for the selected fltsim section.  The file is located in the same folder as the aircraft configuration file. ")
        ToolTip.SetToolTip(btn_airfile, "Apply the same airfile tag to all fltsim / all selected sections.")
        ToolTip.SetToolTip(chk_atc_heavy, "Setting this flag to 1 will result in the ATC system appending the phrase heavy to the aircrafts callsign. ")
        ToolTip.SetToolTip(btn_atc_heavy, "Apply the same atc_heavy tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_ui_createdby, "This value is used to identify the creator of this aircraft. ")
        ToolTip.SetToolTip(btn_ui_createdby, "Apply the same ui_createdby tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_ui_typerole, "This value identifies the role of the aircraft. ")
        ToolTip.SetToolTip(btn_ui_typerole, "Apply the same ui_typerole tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_ui_manufacturer, "This value identifies the manufacturer sub-category used to group aircraft in the Select Aircraft dialog ")
        ToolTip.SetToolTip(btn_ui_manufacturer, "Apply the same ui_manufacturer tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_ui_variation, "This value identifies the variation sub-category used to group aircraft in the Select Aircraft dialog.")
        ToolTip.SetToolTip(btn_ui_variation, "Apply the same ui_variation tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_ui_type, "This value identifies the type sub-category used to group aircraft in the Select Aircraft dialog.")
        ToolTip.SetToolTip(btn_ui_type, "Apply the same ui_type tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_prop_anim_ratio, "The ratio of rotor revolutions rendered to the actual revolutions in the simulator. ")
        ToolTip.SetToolTip(btn_prop_anim_ratio, "Apply the same prop_anim_ratio tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(cmb_ATC_ParkingTypes, "Specifies the preferred parking for this aircraft, used by ATC. If this line is omitted, ATC will determine parking according to the type of aircraft and parking available. ")
        ToolTip.SetToolTip(btn_atc_parking_types, "Apply the same atc_parking_types tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_atc_parking_codes, "Specifies one or more ICAO airline designations so that ATC can direct the aircraft to a gate that has also been designated specifically for that same airline, for example, 'AAL' for American Airlines. ")
        ToolTip.SetToolTip(btn_atc_parking_codes, "Apply the same atc_parking_codes tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_atc_airline, "The ATC system will use the specified airline name with this aircraft. This is dependant on ATC recognizing the name. ATC will treat this aircraft as an airliner when this is used in conjunction with atc_flight_number. ")
        ToolTip.SetToolTip(btn_atc_airline, "Apply the same atc_airlines tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_atc_id, "The tail number displayed on the exterior of the aircraft. This parameter can also be edited from the Select Aircraft dialog (if the atc_id_enable parameter is set to 1). Note that custom tail numbers burned into textures will not be modified by this. ")
        ToolTip.SetToolTip(btn_atc_id, "Apply the same atc_id tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_atc_model, "This is the specific aircraft model that the ATC system recognizes for this type of aircraft. ")
        ToolTip.SetToolTip(btn_atc_model, "Apply the same atc_model tag to all / all selected fltsim sections.")
        ToolTip.SetToolTip(txt_atc_flight_number, "The ATC system will use this number as part of the aircrafts callsign. ATC will treat this aircraft as an airliner when this is used in conjunction with atc_airline. ")
        ToolTip.SetToolTip(btn_atc_flight_number, "Apply the same atc_flight_number tag to all / all selected fltsim sections.")

        ' Tips for the panel-folder counters and the hide and show actions that rename panel
        ' folders.
        ToolTip.SetToolTip(txt_CountPanel, "# of visible panel*.* folders in selected aircraft folder")
        ToolTip.SetToolTip(cmd_HideSelection, "Hide in FSX/P3D aircraft selection screen by renaming the panel folder(s)")
        ToolTip.SetToolTip(txt_CountOwlPanel, "# of hidden (renamed) owl.panel*.* folders in selected aircraft folder")
        ToolTip.SetToolTip(cmd_ShowSelection, "Show in FSX/P3D aircraft selection screen by restoring the panel folder(s) or creating a new one.")

        ToolTip.SetToolTip(txt_general_atc_type, "This is the specific aircraft type that the ATC system recognizes for this type of aircraft")
        ToolTip.SetToolTip(txt_general_atc_model, "This is the specific aircraft model that the ATC system recognizes for this type of aircraft")
        ToolTip.SetToolTip(btn_Save, "Save the changes you have made to the aircraft configuration. If you have disabled 'Confirm 'aircraft.cfg' updates' then changes are applied automatically.")
        ToolTip.SetToolTip(Btn_Reload, "Reload the current aircraft after you have made changes  to update the error log")
        ToolTip.SetToolTip(cmd_ShowLog, "Shows the log in a seperate windows")
        ToolTip.SetToolTip(btn_MCXViewer, "Shows / Hide the selected aircraft model & texture in an external viewer. Changing  the selection in the grid will update the aircraft in the viewer.")
        ' The three exits share one pattern: field 0 is the rate, fields 1 to 3 are the position,
        ' and field 4 is the type.
        ToolTip.SetToolTip(txt_Exit_0_0, "The open and close rate percent per second (where 1.0 is fully open)")
        ToolTip.SetToolTip(txt_Exit_0_1, "Longitudinal position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_0_2, "Lateral position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_0_3, "Vertical position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_0_4, "Exit type: 0 = Main, 1 = Cargo, 2 = Emergency")
        ToolTip.SetToolTip(txt_Exit_1_0, "The open and close rate percent per second (where 1.0 is fully open)")
        ToolTip.SetToolTip(txt_Exit_1_1, "Longitudinal position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_1_2, "Lateral position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_1_3, "Vertical position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_1_4, "Exit type: 0 = Main, 1 = Cargo, 2 = Emergency")
        ToolTip.SetToolTip(txt_Exit_2_0, "The open and close rate percent per second (where 1.0 is fully open)")
        ToolTip.SetToolTip(txt_Exit_2_1, "Longitudinal position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_2_2, "Lateral position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_2_3, "Vertical position. The convention for positions is positive equals forward, to the right, and vertically upward. Units are in feet.")
        ToolTip.SetToolTip(txt_Exit_2_4, "Exit type: 0 = Main, 1 = Cargo, 2 = Emergency")
        ' Tips for the model radius editor and the exit check boxes.
        ToolTip.SetToolTip(cmb_fs9_models, "Show all FS9 models in the selected folder")
        ToolTip.SetToolTip(txt_AC_NewRadius, "The new model radius of the selected FS9 model")
        ToolTip.SetToolTip(fsx_new_wingspan, "New wingspan in feet for the selected aircraft.cfg")
        ToolTip.SetToolTip(chk_Exit_0, "Checked if Exit.1 is correctly defined")
        ToolTip.SetToolTip(chk_Exit_1, "Checked if Exit.2 is correctly defined")
        ToolTip.SetToolTip(chk_Exit_2, "Checked if Exit.3 is correctly defined")
        ToolTip.SetToolTip(txt_AC_Radius, "The current model radius of the selected FS9 model")
        ToolTip.SetToolTip(cmd_ChangeFS9Radius, "Click to write the changed model radius to the FS9 model")
        ' Tips for the wingspan chain: the current wingspan in feet, its value in metres, half of
        ' that, and the resulting spot size, repeated for the new wingspan.
        ToolTip.SetToolTip(fsx_is_wingspan, "Current wingspan in feet defined in the selected aircraft.cfg")
        ToolTip.SetToolTip(fsx_is_meter, "Current wingspan in converted to meter in the aircraft.cfg")
        ToolTip.SetToolTip(fsx_is_half, "Current meter value divided by two")
        ToolTip.SetToolTip(fsx_is_spotsize, "Resulting parking spot size needed to accomodate this model")
        ToolTip.SetToolTip(fsx_new_meter, "New wingspan in converted to meter in the aircraft.cfg")
        ToolTip.SetToolTip(fsx_new_half, "New meter value divided by two")
        ToolTip.SetToolTip(fsx_new_spotsize, "Resulting new parking spot size needed to accomodate this model")

        ToolTip.SetToolTip(txt_Dirty, "Shows if the aircraft configuration details have been changed")

        ToolTip.SetToolTip(lst_DuplicateSections, "Open the aircraft.cfg and decide which of the duplicate sections is the correct one. Then delete the other sections.")
        ToolTip.SetToolTip(lst_AI_removables, "Sections in the aircraft.cfg that 'possibly might(!)' be removed for AI aircraft. Never use without making a backup beforehand.")

        ' Tips for the effects list, the effect assigner and the individual effect check boxes.
        ToolTip.SetToolTip(ListView1, "Effects used in the curent aircraft.cfg")
        ToolTip.SetToolTip(cmd_OpenEffects, "Opens Effect assigner in another form")
        ToolTip.SetToolTip(cmd_ApplyEffects, "Apply selected effects to current aircraft.cfg")
        ToolTip.SetToolTip(chk_Effect_Contrail, "Special effect for AI (used in many MAIW packages)")
        ToolTip.SetToolTip(chk_Effect_Touchdown_S, "Special effect for AI (used in many MAIW packages)")
        ToolTip.SetToolTip(chk_Effect_Touchdown_M, "Special effect for AI (used in many MAIW packages)")
        ToolTip.SetToolTip(chk_Effect_Touchdown_L, "Special effect for AI (used in many MAIW packages)")
        ToolTip.SetToolTip(chk_Effect_Concrete, "Default FS9/FSX/P3D effect ")
        ToolTip.SetToolTip(chk_Effect_Dirt, "Default FS9/FSX/P3D effect ")
        ToolTip.SetToolTip(chk_Effect_Wake, "Default FS9/FSX/P3D effect ")
        ToolTip.SetToolTip(chk_Effect_Water, "Default FS9/FSX/P3D effect ")

        ' Tips for the texture and backup lists and their actions.
        ToolTip.SetToolTip(cmd_LoadTextures, "Analyze all textures assigned to the currently loaded aircraft")
        ToolTip.SetToolTip(txt_CountTextures, "# number of textures in selected texture folder / all texture folders")
        ToolTip.SetToolTip(DataGridView2, "Texture list of currently selected aircraft")
        ToolTip.SetToolTip(txt_CountBackup, "# of aircraft.cfg.*.owl backups - you can delete them in total in  the file menu")
        ToolTip.SetToolTip(btn_DeleteAllBackups, "Delete all backups listed in below list")
        ToolTip.SetToolTip(DataGridView3, "list of aircraft.cfg.*.owl backups in current folder - you can delete them in total in  the file menu")

        ' Tips for the aircraft type options, including the state where the type could not be
        ' identified.
        ToolTip.SetToolTip(opt_ac_Normal, "Set aircraft type to flyable")
        ToolTip.SetToolTip(opt_ac_Helicopter, "Set aircraft type to flyable helicopter")
        ToolTip.SetToolTip(opt_ac_AI, "Set aircraft type to AI")
        ToolTip.SetToolTip(opt_ac_Unknown, "Indicates that the aircraft type could not be identified")

        ' TabPage3 may already have been removed above; setting a tip on it does not depend on it
        ' being shown.
        ToolTip.SetToolTip(TabPage1, "[fltsim.x] and aircraft.cfg details ")
        ToolTip.SetToolTip(TabPage2, "sections and effects")
        ToolTip.SetToolTip(TabPage3, "model viewer")
        ToolTip.SetToolTip(TabPage4, "textures")
        ToolTip.SetToolTip(TabPage5, "backups")
    End Sub
End Class
