Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Xml
Imports System.Runtime.InteropServices
Imports ASToFra.FSUtils.FSUPaths.FSConfigPaths
Imports System.Text.RegularExpressions
Imports AI_Aircraft_Editor.aiae_helper
Imports AI_Aircraft_Editor.PropEditorDialog
Imports ASToFra.FSUtils
Imports ASToFra.Texture.Object
Imports ASToFra.Texture.Reader
Imports ASToFra.Object.Reader
Imports ASToFra.Object.Renderer
Imports ASToFra.Object.DataModel
Imports ASToFra.Interfaces
Imports ASToFra.Object.Processor.ModelFitting
Imports AutoUpdaterDotNET

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage


    ''' <summary>
    ''' Starts the main editor window and handles edits on its general page. The Load handler
    ''' detects simulators and runs Initialize_AIAE, which handles the crash watchdog, the start
    ''' drive and folder, and the grid columns. It then checks whether the folder selected in
    ''' ExpTree1 holds an aircraft.cfg with an .air file, or a sim.cfg, and enables the tabs to
    ''' match. It reads that config only once, guarded by the shared AlreadyLoaded flag. State
    ''' passes through aiae_helper: FormIsLoading mutes the Enter, Leave, option-button and texture
    ''' handlers until setup clears it, and ThisConfigFile and IsValidAircraftFolder carry the
    ''' folder's status between steps. Text boxes compare their Text with their Tag to colour edits,
    ''' LoadSpecificTexture lists one texture folder in DataGridView2, and the RaiseObjectChanged
    ''' methods send the object last received through OnObjectChanged to handlers of the
    ''' ObjectChanged event.
    ''' </summary>
    Private Sub frm_AIAE_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Runs before Initialize_AIAE, which disables the simulator combos if ComboFlightSim has
        ' no items at that point.
        AnalyzeFlightSims()

        Initialize_AIAE()


        'Reset the skip check likewise allow the update check to work - by created entries in Auto-Updater
        Try
            ' OpenSubKey returns Nothing when the key does not exist yet, so both values are only
            ' touched for an existing key.
            Dim AutoUpdaterKey As Microsoft.Win32.RegistryKey
            ' The key is opened writable (second argument True), which SetValue and DeleteValue
            ' need.
            AutoUpdaterKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Sample Vendor\AI-Aircraft Editor\AutoUpdater", True)

            If AutoUpdaterKey IsNot Nothing Then
                AutoUpdaterKey.SetValue("skip", 0)
            End If
            If AutoUpdaterKey IsNot Nothing Then
                ' DeleteValue throws when "remindlater" is absent. The empty Catch swallows that,
                ' and "skip" has already been reset by then.
                AutoUpdaterKey.DeleteValue("remindlater")
            End If
        Catch

        End Try

        'Configure the UI for performance
        aiae_helper.FormIsLoading = False

        'This will be used to store the settings of prop_editor.exe and do other stuff too, like MDF reg, etc
        aiae_helper.ThisAppData = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\AI-Aircraft Editor"

        'This will create a global mutex that AI-A Editor does not run multiple times and could be used by other tools to indicate it the AIAE is active - for data sync
        CreateMutex(CType(0, IntPtr), False, "AIAEIsRunning")

        'Save Splitter Position - available
        If My.Settings.AIAE_SplitterDistance <> 0 Then
            ' A stored distance of 0 means no position was saved, so the designer's splitter
            ' position is kept.
            SplitContainer1.SplitterDistance = My.Settings.AIAE_SplitterDistance
        End If

        'No aircraft unless we see a valid config
        If Not IsNothing(ExpTree1.SelectedItem) Then
            ' A folder counts as an aircraft when aircraft.cfg exists together with at least one
            ' *.air file, or when sim.cfg exists. Dir returns an empty string when nothing
            ' matches, and VB treats that as equal to Nothing, so a folder with aircraft.cfg but
            ' no .air file fails the first part. Because And does not short-circuit, Dir is called
            ' even when aircraft.cfg is missing.
            If (File.Exists(ExpTree1.SelectedItem.Path & "\aircraft.cfg") And Dir(ExpTree1.SelectedItem.Path & "\*.air") <> Nothing) Or File.Exists(ExpTree1.SelectedItem.Path & "\sim.cfg") Then
                ToolStripMenuFile_OpenCFGFile.Enabled = True
                aiae_helper.IsValidAircraftFolder = True

                ' Looking up a tab page by key gives Nothing when no page has that name, so each
                ' page is enabled only if it exists.
                If Not TabControl1.TabPages.Item("TabPage1") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage1").Enabled = True
                End If
                If Not TabControl1.TabPages.Item("TabPage2") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage2").Enabled = True
                End If
                Try
                    If Not TabControl1.TabPages.Item("TabPage3") Is Nothing Then
                        TabControl1.TabPages.Item("TabPage3").Enabled = True
                    End If
                Catch
                End Try
                If Not TabControl1.TabPages.Item("TabPage4") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage4").Enabled = True
                End If
                If Not TabControl1.TabPages.Item("TabPage5") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage5").Enabled = True
                End If
                ' The log button's colour shows whether a valid aircraft folder is selected:
                ' LightSteelBlue for valid, LightGray for invalid.
                cmd_ShowLog.BackColor = Color.LightSteelBlue
            Else
                aiae_helper.IsValidAircraftFolder = False


                If Not TabControl1.TabPages.Item("TabPage1") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage1").Enabled = False
                End If
                If Not TabControl1.TabPages.Item("TabPage2") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage2").Enabled = False
                End If
                Try
                    If Not TabControl1.TabPages.Item("TabPage3") Is Nothing Then
                        TabControl1.TabPages.Item("TabPage3").Enabled = False
                    End If
                Catch
                End Try
                If Not TabControl1.TabPages.Item("TabPage4") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage4").Enabled = False
                End If
                If Not TabControl1.TabPages.Item("TabPage5") Is Nothing Then
                    TabControl1.TabPages.Item("TabPage5").Enabled = False
                End If
                cmd_ShowLog.BackColor = Color.LightGray
            End If

            ' aircraft.cfg wins when both files exist and the folder is valid. sim.cfg is used
            ' otherwise. If neither matches, ThisConfigFile keeps whatever value it had before.
            If File.Exists(ExpTree1.SelectedItem.Path & "\aircraft.cfg") And IsValidAircraftFolder = True Then
                aiae_helper.ThisConfigFile = "aircraft.cfg"
                ToolStripMenuFile_OpenCFGFile.Text = "Open Aircraft.CFG..."
            ElseIf File.Exists(ExpTree1.SelectedItem.Path & "\sim.cfg") Then
                aiae_helper.ThisConfigFile = "sim.cfg"
                ToolStripMenuFile_OpenCFGFile.Text = "Open Sim.CFG..."
            End If

            ' Both layout panels are disabled when the folder is driven by sim.cfg and enabled for
            ' aircraft.cfg.
            TableLayoutPanel3.Enabled = Not ThisConfigFile = "sim.cfg"
            TableLayoutPanel4.Enabled = Not ThisConfigFile = "sim.cfg"

        End If

        'Here we load the aircraft.cfg to memory and parse the choosen fields
        'only if the file has been read and we do not have that
        If Not ThisConfigFile Is Nothing And AlreadyLoaded = False Then

            ' The config is read at most once per start. AlreadyLoaded is set right after the read
            ' so that later steps, including the node-selection call below, do not read it again.
            If File.Exists(ExpTree1.SelectedItem.Path & "\" & ThisConfigFile) Then
                ReadINIFile(ExpTree1.SelectedItem.Path & "\" & ThisConfigFile)
                AlreadyLoaded = True
                ' The node-selected path that counts the panel folders is skipped now that AlreadyLoaded is set.
                txt_CountPanel.Text = Trim(Directory.GetDirectories(ExpTree1.SelectedItem.Path, "panel*.*").Count)
                ' Trim turns the directory counts into text for the boxes. Folders named
                ' owl.panel… do not match "panel*.*", so the two counts are separate.
                txt_CountOwlPanel.Text = Trim(Directory.GetDirectories(ExpTree1.SelectedItem.Path, "owl.panel*.*").Count)
            Else
                ' Reached when a config name was chosen but the file no longer exists in the
                ' selected folder.
                MsgBox("Some strange error occured here - can't read this aircraft.cfg" & vbCrLf & ExpTree1.SelectedItem.Path & "\" & ThisConfigFile, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
            End If
        End If

        'Create the actual details but do not save them yet
        FillFltsimDetails()


        ' Marks the end of loading only after FillFltsimDetails has built the details from the
        ' config just read.
        aiae_helper.loadingComplete = True


        'Clear the log
        If File.Exists(aiae_helper.MCXLogPath) = True Then

            ' A log that cannot be deleted, for example because another program holds it open, is
            ' left in place without a message.
            Try
                File.Delete(aiae_helper.MCXLogPath)
            Catch
            End Try

        End If

        ' Expand view to load aircraft tree at start
        If aiae_helper.AlreadyLoaded = False And Not IsNothing(ExpTree1.SelectedItem) Then
            ' When no config was read above, this calls the tree's selection handler directly,
            ' exactly as if the user had picked the selected folder.
            ExpTree1_ExpTreeNodeSelected(ExpTree1.SelectedItem.Path, ExpTree1.SelectedItem)
        End If

        ' Restore normal cursor
        Me.Cursor = Windows.Forms.Cursors.Default


    End Sub


    ''' <summary>
    ''' Runs once the window is visible. The update check happens only when the auto-update menu
    ''' item is checked and an internet connection is reported.
    ''' </summary>
    Private Sub frm_AIAE_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If ToolStripMenuSettings_AppAutoUpdate.Checked = True Then

            If aiae_helper.CheckForInternetConnection = True Then
                AutoUpdater.Start("https://www.sample-vendor.example/app_patches/aiae_update.xml")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Converts the current wingspan from feet to metres, half span and spot size. Example: 36 ft
    ''' gives 36 × 0.3048 = 10.9728 m, half 5.4864, and a spot size of Ceiling(5.4864) = 6.
    ''' Assigning Text inside its own TextChanged raises the event again, which ends once the
    ''' replace no longer changes the text.
    ''' </summary>
    Private Sub Fsx_is_wingspan_TextChanged(sender As Object, e As EventArgs) Handles fsx_is_wingspan.TextChanged

        'Initializes a new instance of the Regex class.
        Dim CharsAllowed As New Regex("[^0-9][.][^0-9]")
        'Removes any characters from text that are Not listed in Chars Allowed.
        fsx_is_wingspan.Text = CharsAllowed.Replace(fsx_is_wingspan.Text, "")

        Dim temp As Decimal

        If fsx_is_wingspan.Text.Length > 0 Then
            temp = Convert.ToDecimal(fsx_is_wingspan.Text) * 0.3048
            fsx_is_meter.Text = temp.ToString
            temp = temp / 2
            fsx_is_half.Text = temp.ToString
            fsx_is_spotsize.Text = Math.Ceiling(temp)
        End If

    End Sub


    ''' <summary>
    ''' Keeps only digits and dots and puts the caret back after the characters kept in front of it.
    ''' Example: "1a2|3" with the caret after "1a2" becomes "123", and the caret goes to position 2,
    ''' because "1a2" filtered is "12". Without this, setting Text would move the caret to the
    ''' start.
    ''' </summary>
    Private Sub Fsx_new_wingspan_TextChanged(sender As Object, e As EventArgs) Handles fsx_new_wingspan.TextChanged

        'Initializes a new instance of the Regex class.
        Dim CharsAllowed As New Regex("[^0-9.]")
        'Removes any characters from text that are Not listed in Chars Allowed; the caret stays behind the characters kept before it.
        Dim Caret As Integer = CharsAllowed.Replace(fsx_new_wingspan.Text.Substring(0, fsx_new_wingspan.SelectionStart), "").Length
        ' The second pass of TextChanged caused by this assignment finds nothing to strip, so the
        ' handler does not loop.
        fsx_new_wingspan.Text = CharsAllowed.Replace(fsx_new_wingspan.Text, "")
        fsx_new_wingspan.SelectionStart = Caret

        Dim temp As Decimal

        'If L=0 or no number (".", "1.2.3") then reset
        If Decimal.TryParse(fsx_new_wingspan.Text, temp) Then
            ' Example: 40 ft gives 12.192 m, a half span of 6.096 and a spot size of 7.
            ' IsDirty_WingSpan is set to 1 only when the text parses as a number.
            temp = temp * 0.3048
            fsx_new_meter.Text = temp.ToString
            temp = temp / 2
            fsx_new_half.Text = temp.ToString
            fsx_new_spotsize.Text = Math.Ceiling(temp)

            'This is only valid for wingspan change in result
            IsDirty_WingSpan = 1
        Else
            ' An empty text, "." or "1.2.3" fails TryParse. The derived boxes are cleared and the
            ' wingspan no longer counts as a change.
            fsx_new_half.Text = Nothing
            fsx_new_meter.Text = Nothing
            fsx_new_spotsize.Text = Nothing
            IsDirty_WingSpan = 0
        End If

        'Check if anything has changed
        If (IsDirty_Exit_0_0 + IsDirty_Exit_0_1 + IsDirty_Exit_0_2 + IsDirty_Exit_0_3 + IsDirty_Exit_0_4 +
            IsDirty_Exit_1_0 + IsDirty_Exit_1_1 + IsDirty_Exit_1_2 + IsDirty_Exit_1_3 + IsDirty_Exit_1_4 +
            IsDirty_Exit_2_0 + IsDirty_Exit_2_1 + IsDirty_Exit_2_2 + IsDirty_Exit_2_3 + IsDirty_Exit_2_4 +
            IsDirty_General_ATC_Model + IsDirty_General_ATC_Type + IsDirty_WingSpan) = 0 Then
            ' The 18 dirty flags are summed, and only a total of 0 counts as unchanged.
            ' IsGeneralDirty mirrors the result for the rest of the program.
            txt_Dirty.Text = "<data unchanged>"
            txt_Dirty.BackColor = Color.LightGreen
            aiae_helper.IsGeneralDirty = False
        Else
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
            aiae_helper.IsGeneralDirty = True
        End If

    End Sub

    'After loading change background color to better identify what has changed and highlight it as well
    Private Sub General_Enter(sender As Object, e As EventArgs) Handles txt_Exit_0_0.Enter, _
        txt_Exit_0_1.Enter, _
        txt_Exit_0_2.Enter, _
        txt_Exit_0_3.Enter, _
        txt_Exit_0_4.Enter, _
        txt_Exit_1_0.Enter, _
        txt_Exit_1_1.Enter, _
        txt_Exit_1_2.Enter, _
        txt_Exit_1_3.Enter, _
        txt_Exit_1_4.Enter, _
        txt_Exit_2_0.Enter, _
        txt_Exit_2_1.Enter, _
        txt_Exit_2_2.Enter, _
        txt_Exit_2_4.Enter, _
        txt_Exit_2_3.Enter, _
        txt_general_atc_model.Enter, _
        txt_general_atc_type.Enter, _
        fsx_new_wingspan.Enter, _
        txt_AC_NewRadius.Enter

        ' Focus colouring is skipped while setup is still filling the boxes.
        If FormIsLoading = True Then Exit Sub

        Dim thisobject As TextBox = sender

        ' Tag holds the reference value. A box whose text differs from it is marked LightSalmon;
        ' an unchanged box gets BlanchedAlmond while it has focus.
        If thisobject.Text <> thisobject.Tag Then
            thisobject.BackColor = Color.LightSalmon
        Else
            thisobject.BackColor = Color.BlanchedAlmond
        End If

        'this textbox is disjoined - so we track it's value seperately
        If thisobject.Name = "txt_AC_NewRadius" Then
            ' For this box the reference is reset on every Enter. Leave therefore marks it as
            ' changed only when it was edited during the current focus.
            txt_AC_NewRadius.Tag = txt_AC_NewRadius.Text
        End If

    End Sub


    Private Sub General_Leave(sender As Object, e As EventArgs) Handles txt_Exit_0_0.Leave, _
        txt_Exit_0_1.Leave, _
        txt_Exit_0_2.Leave, _
        txt_Exit_0_3.Leave, _
        txt_Exit_0_4.Leave, _
        txt_Exit_1_0.Leave, _
        txt_Exit_1_1.Leave, _
        txt_Exit_1_2.Leave, _
        txt_Exit_1_3.Leave, _
        txt_Exit_1_4.Leave, _
        txt_Exit_2_0.Leave, _
        txt_Exit_2_1.Leave, _
        txt_Exit_2_2.Leave, _
        txt_Exit_2_4.Leave, _
        txt_Exit_2_3.Leave, _
        txt_general_atc_model.Leave, _
        txt_general_atc_type.Leave, _
        fsx_new_wingspan.Leave, _
        txt_AC_NewRadius.Leave

        ' Same guard as General_Enter. While loading, the focus colours are left alone.
        If FormIsLoading = True Then Exit Sub

        'Restore the readonly color to white as it was with textbox and not labels
        If sender.Text <> sender.Tag Then
            ' sender is used late-bound here. Edited boxes stay LightSalmon after losing focus,
            ' and unchanged ones go back to White.
            sender.BackColor = Color.LightSalmon
        Else
            sender.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Sets the start state before the Load handler checks the selected folder: crash detection,
    ''' start drive and folder, tree expansion, and grid column visibility.
    ''' </summary>
    Private Sub Initialize_AIAE()

        '   ************* Initialize defaults ********************

        'Retrieve path
        aiae_helper.ThisTempPath = Path.GetTempPath
        ' GetTempPath ends with a directory separator, so the file name can be appended directly.
        aiae_helper.ThisTempPath = aiae_helper.ThisTempPath & "aiae_watchdog.log"

        'CHeck app status last time 
        If Dir(aiae_helper.ThisTempPath) <> Nothing Then
            ' A watchdog file found at start is taken as a crash of the previous run. Settings are
            ' reset, and ThisWatchdog later makes the window open maximized.
            MsgBox("It looks like AIAE has crashed the last time - please apologize!" & vbCrLf & "We will now delete the saved AIAE settings." & vbCrLf & vbCrLf & "The reason is to avoid pointing to an aircraft that has caused the crash and to allow the update check to work.", CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
            My.Settings.Reset()
            aiae_helper.ThisWatchdog = True '  we need to maximize the window if it has crashed last time - as Settings.DEFAULTS might have crashed - need to examine that problem 
        End If

        'Create new watchdog
        File.Create(aiae_helper.ThisTempPath).Dispose()

        ' The drive and folder come from the saved settings. After a reset they hold their default
        ' values.
        aiae_helper.ThisDrive = My.Settings.AIAE_CurrentDrive
        aiae_helper.ThisStartupPath = My.Settings.AIAE_CurrentFolderPath

        ' Only a three-character root such as "C:\" is accepted. Anything else falls back to
        ' "C:\".
        If Not Len(aiae_helper.ThisDrive) = 3 Then
            aiae_helper.ThisDrive = "C:\"
        End If

        ' A root that no longer exists, for example a removed drive, also falls back to "C:\".
        If Not Directory.Exists(aiae_helper.ThisDrive) Then
            aiae_helper.ThisDrive = "C:\"
        End If

        'Initialize the features
        '********************************************************************'


        cmb_DriveList.SelectedIndex = cmb_DriveList.FindStringExact(aiae_helper.ThisDrive)
        ' A drive that is not in the list (no "C:\" here) gives way to the list's first drive.
        If cmb_DriveList.SelectedIndex < 0 AndAlso cmb_DriveList.Items.Count > 0 Then cmb_DriveList.SelectedIndex = 0
        ' Records the drive now shown in the combo as the previous drive selection.
        aiae_helper.cmb_drives_oldvalue = cmb_DriveList.Text

        'Select the startup path

        ExpTree1.ExpandANode(ExpTreeLib.CShItem.GetCShItem(cmb_DriveList.Text), True) ' - this is a bad hack
        ' The remembered folder is expanded only when the option is on and the path is neither
        ' empty nor missing. VB's = Nothing is also true for "".
        If My.Settings.AIAE_RememberPath = True Then
            If Not aiae_helper.ThisStartupPath = Nothing Then
                If Directory.Exists(aiae_helper.ThisStartupPath) Then
                    ExpTree1.ExpandANode(ExpTreeLib.CShItem.GetCShItem(aiae_helper.ThisStartupPath), True)
                End If
            End If
        End If

        ' From here on, handlers that check FormIsLoading respond, including those fired by the
        ' config read in the Load handler.
        aiae_helper.FormIsLoading = False

        'No proper flight simulator found - disable the forms
        If ComboFlightSim.Items.Count = 0 Then
            ComboFlightSim.Enabled = False
            ComboSimFolders.Enabled = False
        End If


        ' Each setting set to True hides its column. For example, AIAE_grid_model = True gives
        ' Visible = False.
        GetColByHeaderText(DataGridView1, "model").Visible = If(My.Settings.AIAE_grid_model = True, False, True)
        GetColByHeaderText(DataGridView1, "texture").Visible = If(My.Settings.AIAE_grid_texture = True, False, True)
        GetColByHeaderText(DataGridView1, "sim").Visible = If(My.Settings.AIAE_grid_sim = True, False, True)
        GetColByHeaderText(DataGridView1, "prop_anim_ratio").Visible = If(My.Settings.AIAE_grid_prop_anim_ratio = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_parking_types").Visible = If(My.Settings.AIAE_grid_atc_parking_types = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_parking_codes").Visible = If(My.Settings.AIAE_grid_atc_parking_codes = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_model").Visible = If(My.Settings.AIAE_grid_atc_model = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_id").Visible = If(My.Settings.AIAE_grid_atc_id = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_airline").Visible = If(My.Settings.AIAE_grid_atc_airline = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_flight_number").Visible = If(My.Settings.AIAE_grid_atc_flight_number = True, False, True)
        GetColByHeaderText(DataGridView1, "atc_heavy").Visible = If(My.Settings.AIAE_grid_atc_heavy = True, False, True)
        GetColByHeaderText(DataGridView1, "ui_createdby").Visible = If(My.Settings.AIAE_grid_ui_createdby = True, False, True)
        GetColByHeaderText(DataGridView1, "ui_typerole").Visible = If(My.Settings.AIAE_grid_ui_typerole = True, False, True)
        GetColByHeaderText(DataGridView1, "ui_manufacturer").Visible = If(My.Settings.AIAE_grid_ui_manufacturer = True, False, True)
        GetColByHeaderText(DataGridView1, "ui_type").Visible = If(My.Settings.AIAE_grid_ui_type = True, False, True)
        GetColByHeaderText(DataGridView1, "ui_variation").Visible = If(My.Settings.AIAE_grid_ui_variation = True, False, True)
        GetColByHeaderText(DataGridView1, "description").Visible = If(My.Settings.AIAE_grid_description = True, False, True)

        ' Freezing column index 1 also freezes the columns to its left, so the first two columns
        ' stay in view when scrolling sideways.
        DataGridView1.Columns(1).Frozen = True

        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' The window opens maximized when the program was started with command-line arguments or
        ' after a detected crash.
        If My.Application.CommandLineArgs.Count > 0 Or ThisWatchdog = True Then
            Me.WindowState = FormWindowState.Maximized
        End If


        ' **************** Step 1:  Verify flight simulator options **********************

        'Now - read in the information which flight simulators we can detect
        'This is a very late call - typically we need to detect the currently installend flight simulators and offer edit options

        If ComboFlightSim.Items.Count = 0 Then
            ComboFlightSim.Enabled = False
            ComboSimFolders.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Only the object is kept. The level, sender and description are ignored, and the
    ''' RaiseObjectChanged methods send this stored object on.
    ''' </summary>
    Sub OnObjectChanged(level As ObjectChangeLevel, obj As Object, sender As Object, changeDescription As String) Implements IReceiveObjectChanged.OnObjectChanged
        _currentObject = obj
    End Sub
    ''' <summary>
    ''' Lists every BMP and then every DDS file of one texture folder in DataGridView2. Each row has
    ''' 11 cells: folder, file name, source format, width, height, bit depth, mipmaps, alpha, DXT
    ''' compression, full path and "Show".
    ''' </summary>
    Private Sub LoadSpecificTexture(ByVal ThisTexture As String)


        'Don't read Texture if we not yet finished the FormLoad_Handler
        If aiae_helper.FormIsLoading Then Exit Sub

        Dim IsDxt As String = Nothing

        Dim counter As Integer
        'Load this specific texture subfolder
        'Empty DataGridView2 

        If Not Directory.Exists(aiae_helper.ThisAircraftPath & ThisTexture) Then
            MsgBox("Defined texture folder not found:" & vbCrLf & aiae_helper.ThisAircraftPath & ThisTexture,
                  MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If
        counter = 0


        'Writing bitmap to the datagridview

        If Not IsNothing(DataGridView2) Then
            If DataGridView2.Rows.Count > 0 Then
                ' Clearing first means rows from the previous folder never remain, even when the
                ' new folder has no images.
                DataGridView2.Rows.Clear()
            End If
        End If

        ' Declared as Object, so the texture properties below are resolved late-bound at run time.
        Dim SimProp As Object      'MCX because we dont really now this object and can be anything
        Dim m As Integer = 0

        Dim thisbmpFiles = Directory.GetFiles(aiae_helper.ThisAircraftPath & ThisTexture, "*.bmp").ToArray()
        Dim thisddsFiles = Directory.GetFiles(aiae_helper.ThisAircraftPath & ThisTexture, "*.dds").ToArray()
        ' m is the total number of images. When it is 0, both loops are skipped and the grid stays
        ' empty.
        m = thisbmpFiles.Length + thisddsFiles.Length

        If m > 0 Then
            ' For an empty array the bounds are 0 To -1, so the loop does not run. A folder with
            ' only DDS files is therefore handled correctly.
            For counter = LBound(thisbmpFiles) To UBound(thisbmpFiles)

                Try
                    SimProp = MCX_TextureLoader.Read(thisbmpFiles(counter))
                    If Not SimProp Is Nothing Then
                        IsDxt = SimProp.DXTCompression.ToString
                        Dim Row1 As String() = New String() {ThisTexture, Path.GetFileName(thisbmpFiles(counter)),
                                                             SimProp.SourceFormat.ToString, SimProp.Size.Width.ToString,
                                                             SimProp.Size.Height.ToString, CStr(SimProp.ColorDepthbit),
                                                             CStr(SimProp.hasmipmaps), CStr(SimProp.HasAlphaChannel),
                                                             IsDxt, thisbmpFiles(counter), "Show"}
                        DataGridView2.Rows.Add(Row1)
                    Else
                        ' A BMP the loader returns as Nothing is reported. An exception from the
                        ' loader is reported the same way by the Catch below.
                        MsgBox("Invalid bitmap file: " & Path.GetFileName(thisbmpFiles(counter)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                    End If
                Catch
                    MsgBox("Invalid bitmap file: " & Path.GetFileName(thisbmpFiles(counter)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                End Try

            Next counter

            For counter = LBound(thisddsFiles) To UBound(thisddsFiles)

                Try
                    SimProp = MCX_TextureLoader.Read(thisddsFiles(counter))
                    ' A DDS the loader returns as Nothing is skipped without a message. Only
                    ' exceptions are reported.
                    If Not IsNothing(SimProp) Then
                        IsDxt = SimProp.DXTCompression.ToString
                        Dim Row1 As String() = New String() {ThisTexture, Path.GetFileName(thisddsFiles(counter)),
                                                             SimProp.SourceFormat.ToString, SimProp.Size.Width.ToString,
                                                             SimProp.Size.Height.ToString, CStr(SimProp.ColorDepthbit),
                                                             CStr(SimProp.hasmipmaps), CStr(SimProp.HasAlphaChannel),
                                                             IsDxt, thisddsFiles(counter), "Show"}
                        DataGridView2.Rows.Add(Row1)
                    End If

                Catch
                    MsgBox("Invalid bitmap file: " & Path.GetFileName(thisddsFiles(counter)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                End Try

            Next counter
        End If

        ' An open texture viewer shows the first row of the new list.
        DataGridView2_SelectionChanged(DataGridView2, EventArgs.Empty)

    End Sub


    ''' <summary>
    ''' CheckedChanged fires both for the button losing its check and for the one gaining it. The
    ''' Checked = False exit makes only the newly selected button write the air file, once. AI
    ''' passes 2, Helicopter 1 and Normal 0.
    ''' </summary>
    Private Sub Opt_ac_AI_CheckedChanged(sender As Object, e As EventArgs) Handles opt_ac_AI.CheckedChanged

        If aiae_helper.FormIsLoading = True Then Exit Sub

        If opt_ac_AI.Checked = False Then Exit Sub
        aiae_helper.WriteAirFile(aiae_helper.ThisSim, 2)

    End Sub

    Private Sub Opt_ac_Helicopter_CheckedChanged(sender As Object, e As EventArgs) Handles opt_ac_Helicopter.CheckedChanged

        If aiae_helper.FormIsLoading = True Then Exit Sub
        If opt_ac_Helicopter.Checked = False Then Exit Sub
        aiae_helper.WriteAirFile(aiae_helper.ThisSim, 1)

    End Sub

    Private Sub Opt_ac_Normal_CheckedChanged(sender As Object, e As EventArgs) Handles opt_ac_Normal.CheckedChanged

        If aiae_helper.FormIsLoading = True Then Exit Sub
        If opt_ac_Normal.Checked = False Then Exit Sub
        aiae_helper.WriteAirFile(aiae_helper.ThisSim, 0)

    End Sub


    ''' <summary>
    ''' Nothing is raised while no object has been received. RaiseEvent calls the handlers
    ''' synchronously, so an exception inside a handler lands in this Catch.
    ''' </summary>
    Private Sub RaiseObjectChangedModel()

        'Do some checks if the object is valid
        If IsNothing(_currentObject) Then
            Exit Sub
        End If

        Try
            RaiseEvent ITransmitObjectChanged_ObjectChanged(ObjectChangeLevel.Model, _currentObject, Me, "Loaded new object")
        Catch
            MsgBox("Something unexpected happened when trying to display the model in the viewer. You can help solve this bug by providing me the model.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same as RaiseObjectChangedModel, but sent with the ModelChangeKeepView level instead of
    ''' Model.
    ''' </summary>
    Private Sub RaiseObjectChangedModelKeepView()

        'Do some checks if the object is valid
        If IsNothing(_currentObject) Then
            Exit Sub
        End If

        Try
            RaiseEvent ITransmitObjectChanged_ObjectChanged(ObjectChangeLevel.ModelChangeKeepView, _currentObject, Me, "Loaded new object")
        Catch
            MsgBox("Something unexpected happened when trying to display the model in the viewer. You can help solve this bug by providing me the model.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern at Texture level, for a change of livery on the current object.
    ''' </summary>
    Private Sub RaiseObjectChangedTexture()

        'Do some checks if the object is valid
        If IsNothing(_currentObject) Then
            Exit Sub
        End If

        Try
            RaiseEvent ITransmitObjectChanged_ObjectChanged(ObjectChangeLevel.Texture, _currentObject, Me, "New livery")
        Catch
            MsgBox("Something unexpected happened when trying to display the model in the viewer. You can help solve this bug by providing me the model.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Empties the stored object's FilePath and resets the status bar to its empty-model texts. It
    ''' then raises ModelClear with no object. There is no Try here, so an exception in a handler
    ''' reaches the caller.
    ''' </summary>
    Private Sub RaiseObjectChangedModelClear()

        If Not IsNothing(_currentObject) Then
            _currentObject.FilePath = ""
        End If
        ToolStripStatusMCX_CurrentModel.Text = "no model"
        ToolStripStatusMCX_CurrentTexture.Text = "no texture"
        ToolStripStatusMCX_LodCounter.Text = "0 LODs"
        ToolStripStatusMCX_TextureCounter.Text = "0 Textures"

        RaiseEvent ITransmitObjectChanged_ObjectChanged(ObjectChangeLevel.ModelClear, Nothing, Me, "New model")

    End Sub

End Class
