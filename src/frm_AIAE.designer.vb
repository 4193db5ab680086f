Partial Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements ASToFra.Interfaces.IReceiveObjectChanged, ASToFra.Interfaces.ITransmitObjectChanged, ASToFra.Interfaces.IReceiveEventLogMessage

    'NOTE: das Folgende ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel28 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel31 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboSimFolders = New System.Windows.Forms.ComboBox()
        Me.cmd_SimObjectsRefresh = New System.Windows.Forms.Button()
        Me.ExpTree1 = New ExpTreeLib.ExpTree()
        Me.TableLayoutPanel29 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel32 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboFlightSim = New System.Windows.Forms.ComboBox()
        Me.cmb_DriveList = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel30 = New System.Windows.Forms.TableLayoutPanel()
        Me.tree_drive_view = New System.Windows.Forms.RadioButton()
        Me.tree_folder_view = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.chk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.model = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prop_anim_ratio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_parking_types = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_parking_codes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_model = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_airline = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_flight_number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atc_heavy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ui_createdby = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ui_typerole = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ui_manufacturer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ui_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ui_variation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripGrid_DeleteSection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_DeleteSectionTexture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripGrid_RenumberSections = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_SortSections = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripGrid_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_SelectNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_SelectionToggle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripGrid_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_CopyClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripGrid_CopyRowClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_ShowLog = New System.Windows.Forms.Button()
        Me.btn_MCXViewer = New System.Windows.Forms.Button()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.Btn_Reload = New System.Windows.Forms.Button()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_general_atc_type = New System.Windows.Forms.TextBox()
        Me.txt_general_atc_model = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_Exit_0_0 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_0_1 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_0_2 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_0_3 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_0_4 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_1_0 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_1_1 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_1_2 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_1_3 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_1_4 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_2_0 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_2_1 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_2_2 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_2_4 = New System.Windows.Forms.TextBox()
        Me.txt_Exit_2_3 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chk_Exit_2 = New System.Windows.Forms.CheckBox()
        Me.chk_Exit_0 = New System.Windows.Forms.CheckBox()
        Me.chk_Exit_1 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.fsx_is_wingspan = New System.Windows.Forms.TextBox()
        Me.fsx_is_meter = New System.Windows.Forms.TextBox()
        Me.fsx_is_half = New System.Windows.Forms.TextBox()
        Me.fsx_is_spotsize = New System.Windows.Forms.TextBox()
        Me.fsx_new_wingspan = New System.Windows.Forms.TextBox()
        Me.fsx_new_spotsize = New System.Windows.Forms.TextBox()
        Me.fsx_new_meter = New System.Windows.Forms.TextBox()
        Me.fsx_new_half = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_ChangeFS9Radius = New System.Windows.Forms.Button()
        Me.cmb_fs9_models = New System.Windows.Forms.ComboBox()
        Me.txt_AC_Radius = New System.Windows.Forms.TextBox()
        Me.txt_AC_NewRadius = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_description = New System.Windows.Forms.TextBox()
        Me.btn_description = New System.Windows.Forms.Button()
        Me.txt_title = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmb_modelMulti = New cls_MultiCombobox()
        Me.btn_model = New System.Windows.Forms.Button()
        Me.btn_atc_heavy = New System.Windows.Forms.Button()
        Me.chk_atc_heavy = New System.Windows.Forms.CheckBox()
        Me.btn_airfile = New System.Windows.Forms.Button()
        Me.cmb_sim = New System.Windows.Forms.ComboBox()
        Me.txt_AC_MdlVer = New System.Windows.Forms.TextBox()
        Me.cmb_texture = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_ac_model_status = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_atc_parking_types = New System.Windows.Forms.Button()
        Me.btn_atc_flight_number = New System.Windows.Forms.Button()
        Me.btn_atc_model = New System.Windows.Forms.Button()
        Me.btn_atc_id = New System.Windows.Forms.Button()
        Me.btn_atc_airline = New System.Windows.Forms.Button()
        Me.btn_atc_parking_codes = New System.Windows.Forms.Button()
        Me.cmb_ATC_ParkingTypes = New CheckedComboBox()
        Me.txt_atc_flight_number = New System.Windows.Forms.TextBox()
        Me.txt_atc_model = New System.Windows.Forms.TextBox()
        Me.txt_atc_id = New System.Windows.Forms.TextBox()
        Me.txt_atc_airline = New System.Windows.Forms.TextBox()
        Me.txt_atc_parking_codes = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_CountOwlPanel = New System.Windows.Forms.TextBox()
        Me.cmd_ShowSelection = New System.Windows.Forms.Button()
        Me.txt_CountPanel = New System.Windows.Forms.TextBox()
        Me.cmd_HideSelection = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ui_createdby = New System.Windows.Forms.Button()
        Me.btn_ui_typerole = New System.Windows.Forms.Button()
        Me.btn_ui_manufacturer = New System.Windows.Forms.Button()
        Me.btn_ui_variation = New System.Windows.Forms.Button()
        Me.btn_ui_type = New System.Windows.Forms.Button()
        Me.btn_prop_anim_ratio = New System.Windows.Forms.Button()
        Me.txt_prop_anim_ratio = New System.Windows.Forms.TextBox()
        Me.txt_ui_type = New System.Windows.Forms.TextBox()
        Me.txt_ui_variation = New System.Windows.Forms.TextBox()
        Me.txt_ui_manufacturer = New System.Windows.Forms.TextBox()
        Me.txt_ui_createdby = New System.Windows.Forms.TextBox()
        Me.txt_ui_typerole = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.opt_ac_Unknown = New System.Windows.Forms.RadioButton()
        Me.opt_ac_Normal = New System.Windows.Forms.RadioButton()
        Me.opt_ac_AI = New System.Windows.Forms.RadioButton()
        Me.opt_ac_Helicopter = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txt_Dirty = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel27 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_OpenEffects = New System.Windows.Forms.Button()
        Me.cmd_ApplyEffects = New System.Windows.Forms.Button()
        Me.chk_Effect_Water = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Wake = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Dirt = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Concrete = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Touchdown_L = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Touchdown_S = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Contrail = New System.Windows.Forms.CheckBox()
        Me.chk_Effect_Touchdown_M = New System.Windows.Forms.CheckBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Effect = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txt_DupSectWarning = New System.Windows.Forms.TextBox()
        Me.lst_DuplicateSections = New System.Windows.Forms.ListBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.txt_AIRemovables = New System.Windows.Forms.TextBox()
        Me.lst_AI_removables = New System.Windows.Forms.CheckedListBox()
        Me.TableLayoutPanel33 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_AI_Removables_SelectAll = New System.Windows.Forms.Button()
        Me.btn_AI_Removables_DeleteSections = New System.Windows.Forms.Button()
        Me.btn_AI_Removables_SelectNone = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.StatusStripMCX = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusMCX_SetColor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_LodCounter = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_LodInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_TextureCounter = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_TextureInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_SetViewMode = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripStatusMCX_ViewFreeRotate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_ViewFront = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_ViewBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_ViewTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_ViewBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_ViewLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_ViewRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusMCX_Log = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_CurrentModel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_CurrentTexture = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_Toolbar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_Dummy1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_Screenshot = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_Dummy2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMCX_AboutMCX = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Renderer3DControl1 = New ASToFra.Object.Renderer.Renderer3DControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_LoadTextures = New System.Windows.Forms.Button()
        Me.txt_CountTextures = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel26 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.texture_section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_file = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_format = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_width = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_heigth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_bit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_mip = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.texture_alpha = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.texture_dxt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.texture_Show = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.texture_Edit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.texture_Delete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.grid_Backup_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_Backup_Change = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_Backup_Path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_Backup_Restore = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.grid_Backup_Delete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_DeleteAllBackups = New System.Windows.Forms.Button()
        Me.txt_CountBackup = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStripAIAE = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuFile_OpenCFGFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuFile_OpenFolderExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuFile_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuFile_ConnectNetworkDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuFile_DisconnetNetworkDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuFile_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuFile_ViewLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuFile_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuFile_CloseApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenu_Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_DeleteSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuSettings_StrictModelMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_CFGConfirmUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_CFGAutoBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuSettings_AppCommentSeparator = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_AppCommentColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuSettings_AppAutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_AppRememberPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_AppShowToolTips = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_AppExternalViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_GraphicEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_ConfirmTextureDeletion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_RadiosAutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_RemoveEmptyKeys = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_KeySortOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_AutoLastFltsim = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuSettings_ValidationOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_Report1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_Report2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_Report3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSettings_DisplayColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenu_Tools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_DeleteKeys = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_RenumberSections = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_SortSections = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuTools_FormatComments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_RemoveAllComments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuTools_ValidateAircraft = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_ValidateAllAircraftBelow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuTools_RepairRadio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp_OpenManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuHelp_VisitGalraFen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp_CheckForUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp_ReleaseNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp_WebFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStripAIAE = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusAIAE_FS9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_FSX = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_FSXSE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_P3Dv1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_P3Dv2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_P3Dv3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_P3Dv4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_P3Dv5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_P3Dv6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_Dummy1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_IsAC_Folder = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_AC_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_Dummy5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_ShowError = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_Dummy2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_CountVariations = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_Dummy3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusAIAE_ProgressLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAIAE_Dummy4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel28.SuspendLayout()
        Me.TableLayoutPanel31.SuspendLayout()
        Me.TableLayoutPanel29.SuspendLayout()
        Me.TableLayoutPanel32.SuspendLayout()
        Me.TableLayoutPanel30.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrid.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel27.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TableLayoutPanel33.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.StatusStripMCX.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.TableLayoutPanel26.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStripAIAE.SuspendLayout()
        Me.StatusStripAIAE.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel28)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1384, 925)
        Me.SplitContainer1.SplitterDistance = 276
        Me.SplitContainer1.TabIndex = 13
        '
        'TableLayoutPanel28
        '
        Me.TableLayoutPanel28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel28.ColumnCount = 1
        Me.TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel28.Controls.Add(Me.TableLayoutPanel31, 0, 1)
        Me.TableLayoutPanel28.Controls.Add(Me.ExpTree1, 0, 3)
        Me.TableLayoutPanel28.Controls.Add(Me.TableLayoutPanel29, 0, 0)
        Me.TableLayoutPanel28.Controls.Add(Me.TableLayoutPanel30, 0, 2)
        Me.TableLayoutPanel28.Location = New System.Drawing.Point(9, 8)
        Me.TableLayoutPanel28.Name = "TableLayoutPanel28"
        Me.TableLayoutPanel28.RowCount = 5
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 73.0!))
        Me.TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel28.Size = New System.Drawing.Size(258, 934)
        Me.TableLayoutPanel28.TabIndex = 0
        '
        'TableLayoutPanel31
        '
        Me.TableLayoutPanel31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel31.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel31.ColumnCount = 2
        Me.TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel31.Controls.Add(Me.ComboSimFolders, 0, 0)
        Me.TableLayoutPanel31.Controls.Add(Me.cmd_SimObjectsRefresh, 1, 0)
        Me.TableLayoutPanel31.Location = New System.Drawing.Point(3, 160)
        Me.TableLayoutPanel31.Name = "TableLayoutPanel31"
        Me.TableLayoutPanel31.RowCount = 1
        Me.TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel31.Size = New System.Drawing.Size(252, 40)
        Me.TableLayoutPanel31.TabIndex = 33
        '
        'ComboSimFolders
        '
        Me.ComboSimFolders.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboSimFolders.FormattingEnabled = True
        Me.ComboSimFolders.Location = New System.Drawing.Point(4, 9)
        Me.ComboSimFolders.Name = "ComboSimFolders"
        Me.ComboSimFolders.Size = New System.Drawing.Size(180, 21)
        Me.ComboSimFolders.TabIndex = 29
        '
        'cmd_SimObjectsRefresh
        '
        Me.cmd_SimObjectsRefresh.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_SimObjectsRefresh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_SimObjectsRefresh.Location = New System.Drawing.Point(192, 9)
        Me.cmd_SimObjectsRefresh.Name = "cmd_SimObjectsRefresh"
        Me.cmd_SimObjectsRefresh.Size = New System.Drawing.Size(55, 22)
        Me.cmd_SimObjectsRefresh.TabIndex = 30
        Me.cmd_SimObjectsRefresh.Text = "Refresh"
        Me.cmd_SimObjectsRefresh.UseVisualStyleBackColor = False
        '
        'ExpTree1
        '
        Me.ExpTree1.AllowFolderRename = False
        Me.ExpTree1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExpTree1.AutoScroll = True
        Me.ExpTree1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExpTree1.Location = New System.Drawing.Point(3, 252)
        Me.ExpTree1.Name = "ExpTree1"
        Me.ExpTree1.ShowRootLines = False
        Me.ExpTree1.Size = New System.Drawing.Size(252, 669)
        Me.ExpTree1.StartUpDirectory = ExpTreeLib.ExpTree.StartDir.Desktop
        Me.ExpTree1.TabIndex = 29
        '
        'TableLayoutPanel29
        '
        Me.TableLayoutPanel29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel29.ColumnCount = 1
        Me.TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel29.Controls.Add(Me.TableLayoutPanel32, 0, 0)
        Me.TableLayoutPanel29.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel29.Name = "TableLayoutPanel29"
        Me.TableLayoutPanel29.RowCount = 1
        Me.TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel29.Size = New System.Drawing.Size(252, 151)
        Me.TableLayoutPanel29.TabIndex = 31
        '
        'TableLayoutPanel32
        '
        Me.TableLayoutPanel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel32.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel32.ColumnCount = 1
        Me.TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel32.Controls.Add(Me.Label31, 0, 0)
        Me.TableLayoutPanel32.Controls.Add(Me.Label1, 0, 4)
        Me.TableLayoutPanel32.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel32.Controls.Add(Me.ComboFlightSim, 0, 3)
        Me.TableLayoutPanel32.Controls.Add(Me.cmb_DriveList, 0, 1)
        Me.TableLayoutPanel32.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel32.Name = "TableLayoutPanel32"
        Me.TableLayoutPanel32.RowCount = 5
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.5!))
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.5!))
        Me.TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TableLayoutPanel32.Size = New System.Drawing.Size(246, 145)
        Me.TableLayoutPanel32.TabIndex = 29
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 13)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Select Drive"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "SimObject Folders"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Select Simulator"
        '
        'ComboFlightSim
        '
        Me.ComboFlightSim.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboFlightSim.FormattingEnabled = True
        Me.ComboFlightSim.Location = New System.Drawing.Point(4, 90)
        Me.ComboFlightSim.Name = "ComboFlightSim"
        Me.ComboFlightSim.Size = New System.Drawing.Size(238, 21)
        Me.ComboFlightSim.TabIndex = 21
        '
        'cmb_DriveList
        '
        Me.cmb_DriveList.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_DriveList.FormattingEnabled = True
        Me.cmb_DriveList.Location = New System.Drawing.Point(4, 31)
        Me.cmb_DriveList.Name = "cmb_DriveList"
        Me.cmb_DriveList.Size = New System.Drawing.Size(238, 21)
        Me.cmb_DriveList.TabIndex = 24
        '
        'TableLayoutPanel30
        '
        Me.TableLayoutPanel30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel30.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel30.ColumnCount = 2
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel30.Controls.Add(Me.tree_drive_view, 0, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.tree_folder_view, 1, 0)
        Me.TableLayoutPanel30.Location = New System.Drawing.Point(3, 206)
        Me.TableLayoutPanel30.Name = "TableLayoutPanel30"
        Me.TableLayoutPanel30.RowCount = 1
        Me.TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel30.Size = New System.Drawing.Size(252, 40)
        Me.TableLayoutPanel30.TabIndex = 32
        '
        'tree_drive_view
        '
        Me.tree_drive_view.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tree_drive_view.AutoSize = True
        Me.tree_drive_view.Location = New System.Drawing.Point(25, 11)
        Me.tree_drive_view.Name = "tree_drive_view"
        Me.tree_drive_view.Size = New System.Drawing.Size(76, 17)
        Me.tree_drive_view.TabIndex = 31
        Me.tree_drive_view.TabStop = True
        Me.tree_drive_view.Text = "Drive View"
        Me.tree_drive_view.UseVisualStyleBackColor = True
        '
        'tree_folder_view
        '
        Me.tree_folder_view.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tree_folder_view.AutoSize = True
        Me.tree_folder_view.Location = New System.Drawing.Point(148, 11)
        Me.tree_folder_view.Name = "tree_folder_view"
        Me.tree_folder_view.Size = New System.Drawing.Size(80, 17)
        Me.tree_folder_view.TabIndex = 32
        Me.tree_folder_view.TabStop = True
        Me.tree_folder_view.Text = "Folder View"
        Me.tree_folder_view.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 31.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 69.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1094, 913)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chk, Me.number, Me.title, Me.model, Me.texture, Me.sim, Me.prop_anim_ratio, Me.atc_parking_types, Me.atc_parking_codes, Me.atc_model, Me.atc_id, Me.atc_airline, Me.atc_flight_number, Me.atc_heavy, Me.ui_createdby, Me.ui_typerole, Me.ui_manufacturer, Me.ui_type, Me.ui_variation, Me.description})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuGrid
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(1088, 277)
        Me.DataGridView1.TabIndex = 11
        '
        'chk
        '
        Me.chk.HeaderText = "Sel."
        Me.chk.Name = "chk"
        Me.chk.Width = 31
        '
        'number
        '
        Me.number.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.number.HeaderText = "[fltsim.x]"
        Me.number.Name = "number"
        Me.number.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.number.Width = 69
        '
        'title
        '
        Me.title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.title.HeaderText = "title"
        Me.title.Name = "title"
        Me.title.Width = 48
        '
        'model
        '
        Me.model.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.model.HeaderText = "model"
        Me.model.Name = "model"
        Me.model.Width = 60
        '
        'texture
        '
        Me.texture.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture.HeaderText = "texture"
        Me.texture.Name = "texture"
        Me.texture.Width = 64
        '
        'sim
        '
        Me.sim.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.sim.HeaderText = "sim"
        Me.sim.Name = "sim"
        Me.sim.Width = 47
        '
        'prop_anim_ratio
        '
        Me.prop_anim_ratio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.prop_anim_ratio.HeaderText = "prop_anim_ratio"
        Me.prop_anim_ratio.Name = "prop_anim_ratio"
        Me.prop_anim_ratio.Width = 107
        '
        'atc_parking_types
        '
        Me.atc_parking_types.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_parking_types.HeaderText = "atc_parking_types"
        Me.atc_parking_types.Name = "atc_parking_types"
        Me.atc_parking_types.Width = 119
        '
        'atc_parking_codes
        '
        Me.atc_parking_codes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_parking_codes.HeaderText = "atc_parking_codes"
        Me.atc_parking_codes.Name = "atc_parking_codes"
        Me.atc_parking_codes.Width = 123
        '
        'atc_model
        '
        Me.atc_model.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_model.HeaderText = "atc_model"
        Me.atc_model.Name = "atc_model"
        Me.atc_model.Width = 81
        '
        'atc_id
        '
        Me.atc_id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_id.HeaderText = "atc_id"
        Me.atc_id.Name = "atc_id"
        Me.atc_id.Width = 61
        '
        'atc_airline
        '
        Me.atc_airline.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_airline.HeaderText = "atc_airline"
        Me.atc_airline.Name = "atc_airline"
        Me.atc_airline.Width = 80
        '
        'atc_flight_number
        '
        Me.atc_flight_number.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_flight_number.HeaderText = "atc_flight_number"
        Me.atc_flight_number.Name = "atc_flight_number"
        Me.atc_flight_number.Width = 116
        '
        'atc_heavy
        '
        Me.atc_heavy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.atc_heavy.HeaderText = "atc_heavy"
        Me.atc_heavy.Name = "atc_heavy"
        Me.atc_heavy.Width = 82
        '
        'ui_createdby
        '
        Me.ui_createdby.HeaderText = "ui_createdby"
        Me.ui_createdby.Name = "ui_createdby"
        Me.ui_createdby.Width = 93
        '
        'ui_typerole
        '
        Me.ui_typerole.HeaderText = "ui_typerole"
        Me.ui_typerole.Name = "ui_typerole"
        Me.ui_typerole.Width = 83
        '
        'ui_manufacturer
        '
        Me.ui_manufacturer.HeaderText = "ui_manufacturer"
        Me.ui_manufacturer.Name = "ui_manufacturer"
        Me.ui_manufacturer.Width = 108
        '
        'ui_type
        '
        Me.ui_type.HeaderText = "ui_type"
        Me.ui_type.Name = "ui_type"
        Me.ui_type.Width = 66
        '
        'ui_variation
        '
        Me.ui_variation.HeaderText = "ui_variation"
        Me.ui_variation.Name = "ui_variation"
        Me.ui_variation.Width = 86
        '
        'description
        '
        Me.description.HeaderText = "description"
        Me.description.Name = "description"
        Me.description.Width = 83
        '
        'ContextMenuGrid
        '
        Me.ContextMenuGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripGrid_DeleteSection, Me.ToolStripGrid_DeleteSectionTexture, Me.ToolStripGrid_Separator1, Me.ToolStripGrid_RenumberSections, Me.ToolStripGrid_SortSections, Me.ToolStripGrid_Separator2, Me.ToolStripGrid_SelectAll, Me.ToolStripGrid_SelectNone, Me.ToolStripGrid_SelectionToggle, Me.ToolStripGrid_Separator3, Me.ToolStripGrid_Find, Me.ToolStripGrid_CopyClipboard, Me.ToolStripGrid_CopyRowClipboard})
        Me.ContextMenuGrid.Name = "ContextMenuStrip1"
        Me.ContextMenuGrid.Size = New System.Drawing.Size(301, 242)
        '
        'ToolStripGrid_DeleteSection
        '
        Me.ToolStripGrid_DeleteSection.Name = "ToolStripGrid_DeleteSection"
        Me.ToolStripGrid_DeleteSection.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_DeleteSection.Text = "Delete selected [fltsim.x]"
        '
        'ToolStripGrid_DeleteSectionTexture
        '
        Me.ToolStripGrid_DeleteSectionTexture.Name = "ToolStripGrid_DeleteSectionTexture"
        Me.ToolStripGrid_DeleteSectionTexture.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_DeleteSectionTexture.Text = "Delete selected [fltsim.x] and texture folder"
        '
        'ToolStripGrid_Separator1
        '
        Me.ToolStripGrid_Separator1.Name = "ToolStripGrid_Separator1"
        Me.ToolStripGrid_Separator1.Size = New System.Drawing.Size(297, 6)
        '
        'ToolStripGrid_RenumberSections
        '
        Me.ToolStripGrid_RenumberSections.Name = "ToolStripGrid_RenumberSections"
        Me.ToolStripGrid_RenumberSections.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_RenumberSections.Text = "Renumber [fltsim.x] sections as sorted"
        Me.ToolStripGrid_RenumberSections.ToolTipText = "Renumber and reorder all [fltsim.x] sections"
        '
        'ToolStripGrid_SortSections
        '
        Me.ToolStripGrid_SortSections.Name = "ToolStripGrid_SortSections"
        Me.ToolStripGrid_SortSections.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_SortSections.Text = "Sort aircraft.cfg sections && [fltsim.x] keys"
        Me.ToolStripGrid_SortSections.ToolTipText = "Sort keys in [fltsim.x] sections and reorder all sections"
        '
        'ToolStripGrid_Separator2
        '
        Me.ToolStripGrid_Separator2.Name = "ToolStripGrid_Separator2"
        Me.ToolStripGrid_Separator2.Size = New System.Drawing.Size(297, 6)
        '
        'ToolStripGrid_SelectAll
        '
        Me.ToolStripGrid_SelectAll.Name = "ToolStripGrid_SelectAll"
        Me.ToolStripGrid_SelectAll.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_SelectAll.Text = "Select all [fltsim.x]"
        '
        'ToolStripGrid_SelectNone
        '
        Me.ToolStripGrid_SelectNone.Name = "ToolStripGrid_SelectNone"
        Me.ToolStripGrid_SelectNone.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_SelectNone.Text = "De-select all [fltsim.x]"
        '
        'ToolStripGrid_SelectionToggle
        '
        Me.ToolStripGrid_SelectionToggle.Name = "ToolStripGrid_SelectionToggle"
        Me.ToolStripGrid_SelectionToggle.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_SelectionToggle.Text = "Toggle current [fltsim.x] selection"
        '
        'ToolStripGrid_Separator3
        '
        Me.ToolStripGrid_Separator3.Name = "ToolStripGrid_Separator3"
        Me.ToolStripGrid_Separator3.Size = New System.Drawing.Size(297, 6)
        '
        'ToolStripGrid_Find
        '
        Me.ToolStripGrid_Find.Name = "ToolStripGrid_Find"
        Me.ToolStripGrid_Find.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_Find.Text = "Find in [fltsim.x]"
        '
        'ToolStripGrid_CopyClipboard
        '
        Me.ToolStripGrid_CopyClipboard.Name = "ToolStripGrid_CopyClipboard"
        Me.ToolStripGrid_CopyClipboard.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_CopyClipboard.Text = "Copy all rows to Clipboard"
        '
        'ToolStripGrid_CopyRowClipboard
        '
        Me.ToolStripGrid_CopyRowClipboard.Name = "ToolStripGrid_CopyRowClipboard"
        Me.ToolStripGrid_CopyRowClipboard.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripGrid_CopyRowClipboard.Text = "Copy selected row to Clipboard"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(3, 286)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1088, 624)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.AccessibleName = "TabPage_Aircraft"
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1080, 595)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Aircraft.cfg"
        Me.TabPage1.ToolTipText = "Show [fltsim.x] and aircraft.cfg details "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel15, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 7)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1071, 585)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
