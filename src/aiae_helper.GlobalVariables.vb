Imports System.IO

Partial Module aiae_helper

    'Validation report
    Public ReportFilenum As Integer = 100
    ''' <summary>
    ''' Read once when the module is first used. A temp folder change later in the session is not
    ''' seen.
    ''' </summary>
    Public TempFilePath As String = Path.GetTempPath()
    ''' <summary>
    ''' DirActionModel appends one Modellist per model folder it is given. Each entry holds the
    ''' folder path relative to the aircraft folder, as Configlist.ModelPath is compared.
    ''' </summary>
    Public new_modellist As New List(Of Modellist)
    ''' <summary>
    ''' DirActionTexture appends one Texturelist per texture folder. A folder without .bmp or .dds
    ''' files is still added, with its texture names left Nothing.
    ''' </summary>
    Public new_texturelist As New List(Of Texturelist)
    ''' <summary>
    ''' The report labels are padded with dots to one width, so the counts written after them line
    ''' up in a column.
    ''' </summary>
    Public Const Rep_SecNum As String = "Number of [fltsim.x] sections ............: "
    Public Const Rep_SecSeq As String = "Sections in sequence ......................: "
    Public Const Rep_SecVal As String = "Sections numbered .........................: "
    Public Const Rep_TitDup As String = "Sections with duplicate title keys ........: "
    Public Const Rep_TitVal As String = "Titles unique .............................: "
    Public Const Rep_ModNum As String = "Number of model folders ...................: "
    Public Const Rep_ModVal As String = "Models valid ..............................: "
    Public Const Rep_ModUse As String = "Models used ...............................: "
    Public Const Rep_ModNot As String = "Models not used ...........................: "
    Public Const Rep_ModMis As String = "Models missing ............................: "
    Public Const Rep_ModDup As String = "Sections with duplicate model keys ........: "
    Public Const Rep_AirNum As String = "Number of air files .......................: "
    Public Const Rep_AirUse As String = "Air files used ............................: "
    Public Const Rep_AirNot As String = "Air files not used ........................: "
    Public Const Rep_AirMis As String = "Air files missing .........................: "
    Public Const Rep_AirDup As String = "Sections with duplicate sim keys ..........: "
    Public Const Rep_TexNum As String = "Number of texture folders .................: "
    Public Const Rep_TexUse As String = "Texture folders used ......................: "
    Public Const Rep_TexMul As String = "Texture folders used more than once .......: "
    Public Const Rep_TexNot As String = "Texture folders not used ..................: "
    Public Const Rep_TexEmp As String = "Empty texture folders .....................: "
    Public Const Rep_TexMis As String = "Texture folders missing ...................: "
    Public Const Rep_TexDup As String = "Sections with duplicate texture keys ......: "
    Public Const Rep_TexCfg As String = "texture.cfg files .........................: "
    Public Const Rep_RadVal As String = "[Radios] section valid ....................: "

    'Loaded aircraft
    Public FormDirtyCounter As Integer
    ''' <summary>
    ''' Like the other Boolean fields here without an initializer, this starts False until code sets
    ''' it.
    ''' </summary>
    Public IsValidAircraftFolder As Boolean
    ''' <summary>
    ''' The array is Nothing until assigned. Code must check or assign it before indexing or reading
    ''' Length.
    ''' </summary>
    Public FS9ModelInfo As String()
    Public DataGridViewClear As Boolean
    Public txt_title_oldvalue As String
    Public IsMSFSAircraft As Boolean
    Public ThisCurrentMDLPath As String
    Public ThisCurrentTexturePath As String
    ''' <summary>
    ''' This is the only field in this group that starts True.
    ''' </summary>
    Public FirstLoadedModel As Boolean = True
    Public LastAircraftPath As String
    Public ThisACError As Boolean
    Public AlreadyLoaded As Boolean
    Public CorrectedText As String
    Public IsError As Boolean
    Public GridSearchIndex As Integer
    Public ThisSim As String
    Public DataGridRowAfterDelete As Integer
    ''' <summary>
    ''' BuildModelList adds rows of six values in this order: name, version label, "OK"/"NOK",
    ''' folder, radius and .mdl path. The table's columns must exist before that call, or Rows.Add
    ''' fails.
    ''' </summary>
    Public ModelDataTable As New DataTable
    Public FSX_Wingspan As Decimal
    ''' <summary>
    ''' All entries are lowercase and include their brackets. A caller comparing them with section
    ''' headers read from a file has to match that form.
    ''' </summary>
    Public AIRemovables As String() = {"[views]", "[keyboard_response]", "[direction_indicators]", "[attitude_indicators]",
        "[turn_indicators]", "[autopilot]", "[forcefeedback]", "[stall_warning]", "[pitot_static]", "[vacuum_system]",
        "[pneumatic_system]", "[hydraulic_system]", "[electrical]", "[deice_system]", "[gear_warning_system]"}
    Public FlightSimSections As Integer
    ''' <summary>
    ''' Both arrays are Nothing until sized by the loading code.
    ''' </summary>
    Public ThisFltsim As MyFltsim()
    Public ThisModel As String
    Public ThisTexture As String
    Public ThisModelFilePath As MyModelFilePath()
    ''' <summary>
    ''' Each of these arrays is Nothing until it is sized. A single As clause gives all eighteen
    ''' names the type Integer().
    ''' </summary>
    Public IsDirty_Title, IsDirty_Model, IsDirty_Texture, IsDirty_Sim, IsDirty_Prop_Anim_Ratio, IsDirty_ATC_Parkin_Types,
        IsDirty_ATC_Parking_Codes, IsDirty_ATC_Model, IsDirty_ATC_ID, IsDirty_ATC_Airline, IsDirty_ATC_Flight_Number,
        IsDirty_ATC_Heavy, IsDirty_ui_Created_by, IsDirty_Typerole, IsDirty_ui_Manufacturer, IsDirty_Type,
        IsDirty_ui_Variation, IsDirty_Description As Integer()
    ''' <summary>
    ''' All eight flags start False.
    ''' </summary>
    Public HasChanged, ACHasFltSim, IsExitsOK, IsFltsimOK, IsTitleOK, IsModelOK, IsFltsimXX, IsSectionsSequential As Boolean

    'Simulators
    Public IsFSX As Boolean = True
    ''' <summary>
    ''' One shared instance is created when the module initializes.
    ''' </summary>
    Public MySimObjectClass As New cls_SaveSimObjects
    Public BaseString As String
    ''' <summary>
    ''' Each of these paths is Nothing until it is found or set.
    ''' </summary>
    Public FSXPath, FSXSEPath, P3Dv1Path, P3Dv2Path, P3Dv3Path, P3Dv4Path, P3Dv5Path, P3Dv6Path, FS9Path As String
    Public SimFolders_FSX, SimFolders_FSXSE, SimFolders_P31, SimFolders_P32, SimFolders_P33, SimFolders_P34, SimFolders_P35,
        SimFolders_P36, SimFolders_FSX_Path, SimFolders_FSXSE_Path, SimFolders_P31_Path, SimFolders_P32_Path,
        SimFolders_P33_Path, SimFolders_P34_Path, SimFolders_P35_Path, SimFolders_P36_Path, SimFolders_FS9_Path As String()

    'Application
    Public driveListException As Boolean
    Public cmb_drives_oldvalue As String
    Public ThisEditorPath As String
    Public ThisTempPath As String
    Public ThisAppData As String
    Public loadingComplete As Boolean
    ''' <summary>
    ''' The log path is fixed at startup under the temp folder, with the name aiae_mcx.log.
    ''' </summary>
    Public MCXLogPath As String = Path.Combine(Path.GetTempPath(), "aiae_mcx.log")
    Public ThisWatchdog As Boolean
    Public ThisDrive As String
    Public ThisStartupPath As String
    ''' <summary>
    ''' This starts True, so deletion asks for confirmation until the user turns it off.
    ''' </summary>
    Public FormAskDelete As Boolean = True
    Public Const RESOURCETYPE_DISK As Integer = 1
    Public ThisEditorName As String
    Public ThisLoaderTitle As String
    Public IsShuttingDown, IsDeleteSettings, IsGraphicsEditor As Boolean

End Module
