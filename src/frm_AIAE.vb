Imports ASToFra.FSUtils
Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Processor
Imports ASToFra.Object.Reader
Imports ASToFra.Object.Renderer
Imports ASToFra.Texture.Object
Imports ASToFra.Texture.Reader
Imports CrashReporterDotNET
Imports ASToFra.Texture.Object.TextureClasses.TExtureConverter
Imports ExpTreeLib
Imports ASToFra.MCX.License

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_AIAE
    Inherits Form
    Implements ITransmitObjectChanged, IReceiveObjectChanged, IReceiveEventLogMessage
#Region "Components"
    ''' <summary>
    ''' ToolTip1 and ColorDialog1 are components rather than controls, so they never appear in any
    ''' Controls collection. Code that walks the control tree will not reach them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents binds every Handles clause that names this field to whatever item the field
    ''' holds. Assigning a new item to the field detaches those handlers from the old item and
    ''' attaches them to the new one, so an item replaced in code keeps its handlers.
    ''' </summary>
    Friend WithEvents ToolStripMenuTools_FormatComments As ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_RemoveAllComments As ToolStripMenuItem
    ''' <summary>
    ''' Separators sit in the same Items or DropDownItems collection as the menu entries, so
    ''' index-based access counts them too. With entry A, a separator, then entry B, B is at index
    ''' 2, not 1.
    ''' </summary>
    Friend WithEvents ToolStripMenuTools_Separator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuTools_ValidateAircraft As ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_ValidateAllAircraftBelow As ToolStripMenuItem
    Friend WithEvents ToolStripMenuTools_RepairRadio As ToolStripMenuItem
    ''' <summary>
    ''' Clicking a menu item that has drop-down items opens its list. Those items live in its
    ''' DropDownItems collection, not in the form's Controls, so walking Controls never reaches
    ''' them.
    ''' </summary>
    Friend WithEvents ToolStripMenu_Help As ToolStripMenuItem
    Friend WithEvents ToolStripMenuHelp_OpenManual As ToolStripMenuItem
    Friend WithEvents ToolStripMenuHelp_Separator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuHelp_VisitGalraFen As ToolStripMenuItem
    Friend WithEvents ToolStripMenuHelp_CheckForUpdate As ToolStripMenuItem
    Friend WithEvents ToolStripMenuHelp_ReleaseNotes As ToolStripMenuItem
    Friend WithEvents ToolStripMenuHelp_WebFeedback As ToolStripMenuItem
    Friend WithEvents ToolStripMenuHelp_Separator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuHelp_About As ToolStripMenuItem
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents StatusStripAIAE As StatusStrip
    Friend WithEvents ToolStripStatusAIAE_FS9 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_FSX As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_FSXSE As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_P3Dv1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_P3Dv2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_P3Dv3 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_P3Dv4 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_P3Dv5 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_Dummy1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_IsAC_Folder As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_AC_Status As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_CountVariations As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_Dummy2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_ShowError As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_Dummy3 As ToolStripStatusLabel
    ''' <summary>
    ''' The progress bar accepts a Value only from Minimum through Maximum inclusive. With the
    ''' defaults of 0 and 100, setting 100 fills it and setting 101 throws
    ''' ArgumentOutOfRangeException, so any count fed to it has to be scaled or clamped first.
    ''' </summary>
    Friend WithEvents ToolStripStatusAIAE_ProgressBar1 As ToolStripProgressBar
    Friend WithEvents ToolStripStatusAIAE_ProgressLabel As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusAIAE_Dummy4 As ToolStripStatusLabel
    ''' <summary>
    ''' A status strip lays out its labels in the order of its Items collection, not the order of
    ''' these field declarations. Declaring this label after the Dummy4 label does not by itself
    ''' place it there.
    ''' </summary>
    Friend WithEvents ToolStripStatusAIAE_P3Dv6 As ToolStripStatusLabel
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label37 As Label
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' A context menu strip opens on right-click only for controls whose ContextMenuStrip property
    ''' refers to it. Its SourceControl says which control opened it, but not which row or cell was
    ''' under the pointer, so row-specific items have to work from the grid's current or selected
    ''' cells.
    ''' </summary>
    Friend WithEvents ContextMenuGrid As ContextMenuStrip
    Friend WithEvents ToolStripGrid_DeleteSection As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_DeleteSectionTexture As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_Separator1 As ToolStripSeparator
    Friend WithEvents ToolStripGrid_RenumberSections As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_Separator2 As ToolStripSeparator
    Friend WithEvents ToolStripGrid_SortSections As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_Separator3 As ToolStripSeparator
    Friend WithEvents ToolStripGrid_SelectAll As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_SelectNone As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_SelectionToggle As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_Find As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_CopyClipboard As ToolStripMenuItem
    Friend WithEvents ToolStripGrid_CopyRowClipboard As ToolStripMenuItem
    ''' <summary>
    ''' The dialog keeps its last Color between calls and updates it only when the user confirms. A
    ''' handler should read Color only when ShowDialog returns DialogResult.OK, and it can set Color
    ''' beforehand to preselect a value.
    ''' </summary>
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    ''' <summary>
    ''' Each column field refers to the same object as the matching entry in this grid's Columns
    ''' collection. A column's Index is its position in that collection and does not change when
    ''' columns are dragged; only DisplayIndex does, so cell access by Index survives a reorder on
    ''' screen.
    ''' </summary>
    Friend WithEvents DataGridView1 As DataGridView
    ''' <summary>
    ''' Cells in a check box column can hold Nothing until they are first set. Reads from this
    ''' column should not assume the value is already a Boolean.
    ''' </summary>
    Friend WithEvents chk As DataGridViewCheckBoxColumn
    ''' <summary>
    ''' A text box column keeps whatever object is assigned to a cell. If the cells hold strings,
    ''' automatic sorting compares them as text, so "10" sorts before "9". Cells holding integers
    ''' sort by number.
    ''' </summary>
    Friend WithEvents number As DataGridViewTextBoxColumn
    Friend WithEvents title As DataGridViewTextBoxColumn
    Friend WithEvents model As DataGridViewTextBoxColumn
    Friend WithEvents texture As DataGridViewTextBoxColumn
    Friend WithEvents sim As DataGridViewTextBoxColumn
    Friend WithEvents prop_anim_ratio As DataGridViewTextBoxColumn
    Friend WithEvents atc_parking_types As DataGridViewTextBoxColumn
    Friend WithEvents atc_parking_codes As DataGridViewTextBoxColumn
    Friend WithEvents atc_model As DataGridViewTextBoxColumn
    Friend WithEvents atc_id As DataGridViewTextBoxColumn
    Friend WithEvents atc_airline As DataGridViewTextBoxColumn
    Friend WithEvents atc_flight_number As DataGridViewTextBoxColumn
    Friend WithEvents atc_heavy As DataGridViewTextBoxColumn
    Friend WithEvents ui_createdby As DataGridViewTextBoxColumn
    Friend WithEvents ui_typerole As DataGridViewTextBoxColumn
    Friend WithEvents ui_manufacturer As DataGridViewTextBoxColumn
    Friend WithEvents ui_type As DataGridViewTextBoxColumn
    Friend WithEvents ui_variation As DataGridViewTextBoxColumn
    Friend WithEvents description As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The index of a tab page comes from its position in the TabPages collection, not from its
    ''' field name or from the order of these declarations. TabPage3 being declared before TabPage2
    ''' says nothing about which one is shown first.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents StatusStripMCX As StatusStrip
    Friend WithEvents ToolStripStatusMCX_SetColor As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_LodCounter As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_LodInfo As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_TextureCounter As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_TextureInfo As ToolStripStatusLabel
    ''' <summary>
    ''' A split button raises ButtonClick when its main part is pressed, while the arrow only opens
    ''' the drop-down. Each view item below raises its own Click, so the two paths need separate
    ''' handling.
    ''' </summary>
    Friend WithEvents ToolStripStatusMCX_SetViewMode As ToolStripSplitButton
    Friend WithEvents ToolStripStatusMCX_ViewFreeRotate As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_ViewFront As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_ViewBack As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_ViewTop As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_ViewBottom As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_ViewLeft As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_ViewRight As ToolStripMenuItem
    Friend WithEvents ToolStripStatusMCX_Log As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_CurrentModel As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_CurrentTexture As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_Toolbar As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_Dummy1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_AboutMCX As ToolStripStatusLabel
    Friend WithEvents Renderer3DControl1 As Renderer3DControl
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents txt_description As TextBox
    Friend WithEvents btn_description As Button
    Friend WithEvents txt_title As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents txt_Dirty As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    ''' <summary>
    ''' Radio buttons in one container uncheck each other automatically while AutoCheck is on.
    ''' CheckedChanged fires for the button turning off as well as the one turning on, so a single
    ''' switch reaches a handler twice and the handler must test Checked.
    ''' </summary>
    Friend WithEvents opt_ac_Unknown As RadioButton
    Friend WithEvents opt_ac_Normal As RadioButton
    Friend WithEvents opt_ac_AI As RadioButton
    Friend WithEvents opt_ac_Helicopter As RadioButton
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents cmb_modelMulti As cls_MultiCombobox
    Friend WithEvents btn_model As Button
    Friend WithEvents btn_atc_heavy As Button
    ''' <summary>
    ''' CheckedChanged fires when Checked is set from code too, not only on a user click. Filling
    ''' the form from loaded data therefore runs the same handlers that a user edit would.
    ''' </summary>
    Friend WithEvents chk_atc_heavy As CheckBox
    Friend WithEvents btn_airfile As Button
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected, and SelectedIndexChanged also fires when the
    ''' index is set from code. A handler reading SelectedItem has to allow for Nothing.
    ''' </summary>
    Friend WithEvents cmb_sim As ComboBox
    Friend WithEvents txt_AC_MdlVer As TextBox
    Friend WithEvents cmb_texture As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txt_ac_model_status As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents btn_atc_parking_types As Button
    Friend WithEvents btn_atc_flight_number As Button
    Friend WithEvents btn_atc_model As Button
    Friend WithEvents btn_atc_id As Button
    Friend WithEvents btn_atc_airline As Button
    Friend WithEvents btn_atc_parking_codes As Button
    Friend WithEvents cmb_ATC_ParkingTypes As CheckedComboBox
    Friend WithEvents txt_atc_flight_number As TextBox
    Friend WithEvents txt_atc_model As TextBox
    Friend WithEvents txt_atc_id As TextBox
    Friend WithEvents txt_atc_airline As TextBox
    Friend WithEvents txt_atc_parking_codes As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents TableLayoutPanel22 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel23 As TableLayoutPanel
    Friend WithEvents Label44 As Label
    Friend WithEvents txt_CountBackup As TextBox
    Friend WithEvents btn_DeleteAllBackups As Button
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents TableLayoutPanel24 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As TableLayoutPanel
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    Friend WithEvents cmd_LoadTextures As Button
    Friend WithEvents txt_CountTextures As TextBox
    Friend WithEvents TableLayoutPanel26 As TableLayoutPanel
    ''' <summary>
    ''' The grid's CellClick also fires for header cells, with RowIndex -1, so a handler must check
    ''' that RowIndex is at least 0 before reading Rows(e.RowIndex).
    ''' </summary>
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents texture_section As DataGridViewTextBoxColumn
    Friend WithEvents texture_file As DataGridViewTextBoxColumn
    Friend WithEvents texture_format As DataGridViewTextBoxColumn
    Friend WithEvents texture_width As DataGridViewTextBoxColumn
    Friend WithEvents texture_heigth As DataGridViewTextBoxColumn
    Friend WithEvents texture_bit As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A check box cell's new value is committed only when the cell leaves edit mode.
    ''' CellValueChanged therefore fires late unless CurrentCellDirtyStateChanged calls CommitEdit.
    ''' </summary>
    Friend WithEvents texture_mip As DataGridViewCheckBoxColumn
    Friend WithEvents texture_alpha As DataGridViewCheckBoxColumn
    Friend WithEvents texture_dxt As DataGridViewTextBoxColumn
    Friend WithEvents texture_path As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Button columns raise no click event of their own. Presses arrive through the grid's
    ''' CellClick or CellContentClick, identified by column index, so reordering these columns
    ''' changes what a handler matching on that index sees.
    ''' </summary>
    Friend WithEvents texture_Show As DataGridViewButtonColumn
    ''' <summary>
    ''' A button cell shows its own Value as caption unless UseColumnTextForButtonValue is set. In
    ''' that case every cell in the column shows the column's Text.
    ''' </summary>
    Friend WithEvents texture_Edit As DataGridViewButtonColumn
    Friend WithEvents texture_Delete As DataGridViewButtonColumn
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents txt_DupSectWarning As TextBox
    Friend WithEvents lst_DuplicateSections As ListBox
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TableLayoutPanel27 As TableLayoutPanel
    Friend WithEvents cmd_OpenEffects As Button
    Friend WithEvents cmd_ApplyEffects As Button
    Friend WithEvents chk_Effect_Water As CheckBox
    Friend WithEvents chk_Effect_Wake As CheckBox
    Friend WithEvents chk_Effect_Dirt As CheckBox
    Friend WithEvents chk_Effect_Concrete As CheckBox
    Friend WithEvents chk_Effect_Touchdown_L As CheckBox
    Friend WithEvents chk_Effect_Touchdown_S As CheckBox
    Friend WithEvents chk_Effect_Contrail As CheckBox
    Friend WithEvents chk_Effect_Touchdown_M As CheckBox
    ''' <summary>
    ''' Column headers show only in Details view. The first column shows each item's Text, which is
    ''' also SubItems(0), so the second column reads from SubItems(1).
    ''' </summary>
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Type As ColumnHeader
    Friend WithEvents Effect As ColumnHeader
    Friend WithEvents TableLayoutPanel28 As TableLayoutPanel
    Friend WithEvents ExpTree1 As ExpTree
    Friend WithEvents TableLayoutPanel29 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel30 As TableLayoutPanel
    Friend WithEvents tree_drive_view As RadioButton
    Friend WithEvents tree_folder_view As RadioButton
    Friend WithEvents TableLayoutPanel31 As TableLayoutPanel
    Friend WithEvents ComboSimFolders As ComboBox
    Friend WithEvents cmd_SimObjectsRefresh As Button
    Friend WithEvents TableLayoutPanel32 As TableLayoutPanel
    Friend WithEvents Label31 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboFlightSim As ComboBox
    Friend WithEvents cmb_DriveList As ComboBox
    Friend WithEvents GroupBox17 As GroupBox
    Friend WithEvents txt_AIRemovables As TextBox
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so CheckedItems still holds the old set
    ''' inside that handler. The new state is available only from e.NewValue.
    ''' </summary>
    Friend WithEvents lst_AI_removables As CheckedListBox
    Friend WithEvents TableLayoutPanel33 As TableLayoutPanel
    Friend WithEvents btn_AI_Removables_SelectAll As Button
    Friend WithEvents btn_AI_Removables_DeleteSections As Button
    Friend WithEvents btn_AI_Removables_SelectNone As Button
    Friend WithEvents grid_Backup_Date As DataGridViewTextBoxColumn
    Friend WithEvents grid_Backup_Change As DataGridViewTextBoxColumn
    Friend WithEvents grid_Backup_Path As DataGridViewTextBoxColumn
    ''' <summary>
    ''' These button columns also report presses only through the owning grid's cell events, in the
    ''' same way as the texture grid's buttons.
    ''' </summary>
    Friend WithEvents grid_Backup_Restore As DataGridViewButtonColumn
    Friend WithEvents grid_Backup_Delete As DataGridViewButtonColumn
    Friend WithEvents ToolStripStatusAIAE_Dummy5 As ToolStripStatusLabel
    ''' <summary>
    ''' Status labels raise Click like other tool strip items, so a label here can act as a button
    ''' even though it draws no button frame by default.
    ''' </summary>
    Friend WithEvents ToolStripStatusMCX_Screenshot As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMCX_Dummy2 As ToolStripStatusLabel
    Friend WithEvents ToolStripMenuSettings_StrictModelMode As ToolStripMenuItem
#End Region

    ''' <summary>
    ''' This is a public field, not a property. Any code holding the form can overwrite it, and
    ''' nothing is told when it changes.
    ''' </summary>
    Public ThisSimConnectDebugMsg As String

    ''' <summary>
    ''' This field has no initializer, so it is Nothing until code assigns it. Any read has to
    ''' handle that case.
    ''' </summary>
    Private _currentObject As ObjectModel

    ''' <summary>
    ''' This field is also Nothing until assigned.
    ''' </summary>
    Private _objectReader As AllObjectReader

    ''' <summary>
    ''' Typed as the interface, this field can hold any ITextureCache implementation. Only the
    ''' interface's members are reachable through it without a cast.
    ''' </summary>
    Private _textureCache As ITextureCache

    ''' <summary>
    ''' This field is also Nothing until assigned.
    ''' </summary>
    Private scen As Scenery

    ''' <summary>
    ''' This event implements ITransmitObjectChanged.ObjectChanged under a different name. Callers
    ''' that hold the form as ITransmitObjectChanged subscribe to this event. Only RaiseEvent
    ''' ITransmitObjectChanged_ObjectChanged reaches them.
    ''' </summary>
    Public Event ITransmitObjectChanged_ObjectChanged As ASToFra.Interfaces.ObjectChanged Implements ITransmitObjectChanged.ObjectChanged

    ''' <summary>
    ''' This is a separate event of the same delegate type, and it implements no interface member.
    ''' Raising it does not reach subscribers attached through ITransmitObjectChanged. Raising the
    ''' interface event does not reach handlers attached here. To notify both kinds of listener,
    ''' both events have to be raised.
    ''' </summary>
    Public Event ObjectChanged As ASToFra.Interfaces.ObjectChanged
End Class
