Imports System.Drawing
Imports System.Reflection
Imports System.Reflection.Emit
Imports Microsoft.Win32

''' <summary>
''' Simulators and their SimObjects folders, the File
''' menu's system actions, session log, update check, Help and Settings menus.
''' </summary>
Public Class SystemTests
    Private Const FsxKey As String = "SOFTWARE\WOW6432Node\Microsoft\Microsoft Games\Flight Simulator\10.0"
    Private Const P3D1Key As String = "SOFTWARE\WOW6432Node\Lockheed Martin\Prepar3D"
    Private Const P3D2Key As String = "SOFTWARE\WOW6432Node\Lockheed Martin\Prepar3D v2"
    Private Const P3D4Key As String = "SOFTWARE\Lockheed Martin\Prepar3D v4"

    Private Shared ReadOnly AppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private Shared ReadOnly LocalAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    ' A managed exe carrying a PE version resource with the given file version, as a sim's exe.
    Private Shared Sub MakeExe(file As String, version As String)
        Dim name As New AssemblyName(Path.GetFileNameWithoutExtension(file))
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(name, AssemblyBuilderAccess.Save, Path.GetDirectoryName(file))
        ab.SetCustomAttribute(New CustomAttributeBuilder(GetType(AssemblyFileVersionAttribute).GetConstructor({GetType(String)}), New Object() {version}))
        ab.DefineDynamicModule(name.Name, Path.GetFileName(file))
        ab.DefineVersionInfoResource()
        ab.Save(Path.GetFileName(file))
    End Sub

    Private Shared Sub Register(key As String, valueName As String, folder As String)
        Using k = Registry.LocalMachine.CreateSubKey(key)
            k.SetValue(valueName, folder.Replace("/", "\"))
        End Using
    End Sub

    Private Shared Sub Unregister(ParamArray keys As String())
        For Each k In keys
            Registry.LocalMachine.DeleteSubKeyTree(k, False)
        Next
    End Sub

    ' A fresh main form, so its Load runs AnalyzeFlightSims again with what the test has set up.
    Private Shared Function StartNewMainForm() As frm_AIAE
        Ui.NewMainForm()
        Ui.Run(Sub() Ui.MainForm().Show())
        Ui.WaitFor(Function() Not Ui.MainForm().UseWaitCursor AndAlso Not Application.OpenForms.OfType(Of frm_LoadScreen)().Any())
        Return Ui.MainForm()
    End Function

    ' ---- A registered FSX is found with its version; its SimObjects folder opens in the tree.
    <Fact>
    Public Sub RegisteredFsxIsListedAndItsSimObjectsFolderOpensInTheTree()
        Dim root = NewFolder("FSX")
        MakeExe(Path.Combine(root, "fsx.exe"), "10.0.61637.0")
        Directory.CreateDirectory(Path.Combine(root, "SimObjects", "Airplanes"))
        Directory.CreateDirectory(Path.Combine(root, "SimObjects", "Boats"))
        Dim cfg = Path.Combine(AppData, "Microsoft", "FSX", "fsx.cfg")
        Directory.CreateDirectory(Path.GetDirectoryName(cfg))
        File.WriteAllText(cfg, "[Main]" & vbCrLf & "SimObjectPaths.0=SimObjects\Airplanes" & vbCrLf &
                          "SimObjectPaths.1=SimObjects\Boats" & vbCrLf & "SimObjectPaths.2=""SimObjects\Missing""" & vbCrLf & "SimObjectPaths.3=D:/Fleet" & vbCrLf)
        ' An absolute entry is taken as it is: under Mono a drive path is found in the current folder (written with "/").
        Dim drives = NewFolder("cwd")
        Directory.CreateDirectory(Path.Combine(drives, "D:", "Fleet"))
        Dim cwd = Environment.CurrentDirectory
        Register(FsxKey, "SetupPath", root)
        Try
            Environment.CurrentDirectory = drives
            Dim f = StartNewMainForm()
            Environment.CurrentDirectory = cwd
            Assert.Equal("FSX (10.0.61637.0-Acc)", Ui.Get(Function() f.ToolStripStatusAIAE_FSX.Text))
            Assert.Equal(Color.Green, Ui.Get(Function() f.ToolStripStatusAIAE_FSX.BackColor))
            Assert.Contains("FSX", Ui.Get(Function() f.ComboFlightSim.Items.Cast(Of String)().ToList()))

            Ui.Run(Sub() f.ComboFlightSim.SelectedItem = "FSX")
            ' Boats is excluded, Missing does not exist.
            Assert.Equal({"SimObjects\Airplanes", "D:/Fleet"}, Ui.Get(Function() f.ComboSimFolders.Items.Cast(Of String)().ToArray()))
            Ui.Run(Sub() f.ComboSimFolders.SelectedIndex = -1)
            Ui.Run(Sub() f.ComboSimFolders.SelectedIndex = 0)
            Assert.Equal(Path.Combine(root, "SimObjects", "Airplanes"), Ui.Get(Function() f.ExpTree1.SelectedItem.Path))
            Assert.Equal("", Ui.DialogText())
        Finally
            Environment.CurrentDirectory = cwd
            Unregister(FsxKey)
            File.Delete(cfg)
        End Try
    End Sub

    ' ---- Sim detection rules: registry path + exe + its version; P3D v4 add-on.xml components.
    <Fact>
    Public Sub SimsAreListedOnlyWithTheirExeAndVersionAndP3DAddOnXmlAddsFolders()
        Dim f = StartNewMainForm()
        Assert.False(Ui.Get(Function() f.ComboFlightSim.Enabled), "nothing registered: combos disabled")
        Assert.False(Ui.Get(Function() f.ComboSimFolders.Enabled))
        Assert.NotEqual(Color.Green, Ui.Get(Function() f.ToolStripStatusAIAE_FSX.BackColor))

        Dim noExe = NewFolder("FSX")
        Dim p3d1 = NewFolder("P3D")
        File.WriteAllText(Path.Combine(p3d1, "prepar3d.exe"), "no version resource")
        Dim p3d2 = NewFolder("P3Dv2")
        Dim p3d4 = NewFolder("P3Dv4")
        MakeExe(Path.Combine(p3d4, "prepar3d.exe"), "4.5.14.34698")
        Dim fleet = NewFolder("Fleet")
        Dim xml = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Prepar3D v4 Add-ons", "Test Fleet", "add-on.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(xml))
        File.WriteAllText(xml, "<?xml version=""1.0""?><SimBase.Document Type=""AddOnXml"" version=""4,0"" id=""add-on""><AddOn.Name>Test Fleet</AddOn.Name>" &
                          "<AddOn.Component><Category>Scenery</Category><Path>" & fleet & "</Path></AddOn.Component>" &
                          "<AddOn.Component><Path>" & fleet & "</Path></AddOn.Component>" &
                          "<AddOn.Component><Category>SimObjects</Category><Path>" & fleet & "</Path></AddOn.Component></SimBase.Document>")
        Register(FsxKey, "SetupPath", noExe)
        Register(P3D1Key, "SetupPath", p3d1)
        Register(P3D2Key, "SetupPath", p3d2)
        Register(P3D4Key, "SetupPath", p3d4)
        Try
            f = StartNewMainForm()
            Assert.Equal(Color.Red, Ui.Get(Function() f.ToolStripStatusAIAE_FSX.BackColor))
            Assert.Equal(Color.Red, Ui.Get(Function() f.ToolStripStatusAIAE_P3Dv1.BackColor))
            Assert.Equal(Color.Red, Ui.Get(Function() f.ToolStripStatusAIAE_P3Dv2.BackColor))
            Assert.Equal("P3Dv4 (4.5.14.34698)", Ui.Get(Function() f.ToolStripStatusAIAE_P3Dv4.Text))
            Assert.Equal({"P3Dv4"}, Ui.Get(Function() f.ComboFlightSim.Items.Cast(Of String)().ToArray()))

            Ui.Run(Sub() f.ComboFlightSim.SelectedItem = "P3Dv4")
            Assert.Equal({"Test Fleet - " & fleet}, Ui.Get(Function() f.ComboSimFolders.Items.Cast(Of String)().ToArray()))
            Assert.Equal(fleet, Ui.Get(Function() f.ExpTree1.SelectedItem.Path))
        Finally
            Unregister(FsxKey, P3D1Key, P3D2Key, P3D4Key)
            File.Delete(xml)
        End Try
    End Sub

    ' ---- "Refresh" reads add-ons.cfg's discovery paths and rewrites AIAE-SimObjects.json.
    <Fact>
    Public Sub RefreshRereadsAddOnPathsAndRewritesTheSimObjectsJson()
        Dim disc = NewFolder("Addons")
        Dim pkg = Path.Combine(disc, "Pkg")
        Directory.CreateDirectory(Path.Combine(pkg, "SimObjects", "Airplanes"))
        Directory.CreateDirectory(Path.Combine(pkg, "Effects"))
        ' A component without Category must not make the whole file be ignored.
        File.WriteAllText(Path.Combine(pkg, "add-on.xml"), "<?xml version=""1.0""?><SimBase.Document Type=""AddOnXml"" version=""4,0"" id=""add-on""><AddOn.Name>Pkg</AddOn.Name>" &
                          "<AddOn.Component><Name>no category</Name><Path>Effects</Path></AddOn.Component>" &
                          "<AddOn.Component><Category>SimObjects</Category><Path>SimObjects\Airplanes</Path></AddOn.Component>" &
                          "<AddOn.Component><Category>effects</Category><Path>Effects</Path></AddOn.Component></SimBase.Document>")
        Dim cfg = Path.Combine(AppData, "Lockheed Martin", "Prepar3D v4", "add-ons.cfg")
        Directory.CreateDirectory(Path.GetDirectoryName(cfg))
        Dim json = Path.Combine(Ui.Get(Function() Application.StartupPath), "AIAE-SimObjects.json")
        ' P3D v4 with no simobjects.cfg entries, chosen in the dropdown before the add-on is there.
        Dim p3d4 = NewFolder("P3Dv4")
        MakeExe(Path.Combine(p3d4, "prepar3d.exe"), "4.5.14.34698")
        Register(P3D4Key, "SetupPath", p3d4)
        Dim f = StartNewMainForm()
        Ui.Run(Sub() f.ComboFlightSim.SelectedItem = "P3Dv4")
        ' A discovery path that is gone is passed over.
        File.WriteAllText(cfg, "[DiscoveryPath.0]" & vbCrLf & "Path=" & Path.Combine(disc, "Gone") & vbCrLf & "[DiscoveryPath.1]" & vbCrLf & "Path=" & disc & vbCrLf & "Title=Addons" & vbCrLf)
        Try
            Ui.Run(Sub() f.cmd_SimObjectsRefresh.PerformClick(), "Yes", "OK")
            Assert.Contains("The SimObjects paths have been re-analyzed", Ui.DialogText())
            ' The dropdown holds the add-on's SimObjects folder at once, and it opens in the tree.
            Assert.Equal(1, Ui.Get(Function() f.ComboSimFolders.Items.Count))
            Assert.Equal(Path.Combine(pkg, "SimObjects", "Airplanes"), Ui.Get(Function() f.ExpTree1.SelectedItem.Path))
            Dim written = Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(json))
            Dim v4 = written("SimObjects4").Select(Function(t) t("Category").ToString() & "=" & t("Path").ToString().Replace("\", "/")).ToArray()
            Assert.Equal({"SimObjects=" & Path.Combine(pkg, "SimObjects", "Airplanes"), "effects=" & Path.Combine(pkg, "Effects", "texture")}, v4)
            Assert.Empty(written("SimObjects5"))

            Ui.Run(Sub() f.cmd_SimObjectsRefresh.PerformClick(), "No")
            Assert.DoesNotContain("re-analyzed", Ui.DialogText())
        Finally
            File.Delete(cfg)
            Ui.Run(Sub() f.cmd_SimObjectsRefresh.PerformClick(), "Yes", "OK")
            Unregister(P3D4Key)
        End Try
        Assert.Empty(Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(json))("SimObjects4"))
    End Sub

    ' ---- Network drive dialogs (cancelled), folder in Explorer, cfg in the default program.
    <Fact>
    Public Sub FileMenuOpensFolderInExplorerAndCfgInDefaultProgram()
        Dim ac = MakeAircraft()
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        Ui.Run(Sub() f.ToolStripMenuFile_ConnectNetworkDrive.PerformClick())
        Ui.Run(Sub() f.ToolStripMenuFile_DisconnetNetworkDrive.PerformClick())
        Assert.Equal(My.Computer.FileSystem.Drives.Count, Ui.Get(Function() f.cmb_DriveList.Items.Count))
        Assert.False(Ui.Get(Function() FormIsLoading))

        Ui.RecordOpener()
        Ui.Run(Sub() f.ToolStripMenuFile_OpenCFGFile.PerformClick())
        Assert.True(Ui.Opened(ac & "/aircraft.cfg"), "aircraft.cfg not handed to xdg-open")

        ' Mono finds explorer.exe in the current folder (or PATH): the stand-in sits beside the program.
        Dim programDir = Path.GetDirectoryName(GetType(frm_AIAE).Assembly.Location)
        Dim cwd = Environment.CurrentDirectory
        Environment.CurrentDirectory = programDir
        Try
            Ui.Run(Sub() f.ToolStripMenuFile_OpenFolderExplorer.PerformClick())
        Finally
            Environment.CurrentDirectory = cwd
        End Try
        Dim explorer As Process = Nothing
        Ui.WaitFor(Function()
                       explorer = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("explorer.exe" & vbNullChar & ac))
                       Return explorer IsNot Nothing
                   End Function)
        Assert.NotNull(explorer)
        explorer.Kill()
    End Sub

    Private Shared Function CommandLine(p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch
            Return ""
        End Try
    End Function

    ' ---- "Log-Files..." lists the logs, opens and deletes the selected one.
    <Fact>
    Public Sub LogFilesListsAndDeletesTheLogs()
        Dim logDir = Path.Combine(AppData, "AI-Aircraft Editor")
        Directory.CreateDirectory(logDir)
        For Each old In Directory.GetFiles(logDir)
            File.Delete(old)
        Next
        File.WriteAllText(Path.Combine(logDir, "AI-Aircraft-Editor.log"), "session 2" & vbLf)
        File.WriteAllText(Path.Combine(logDir, "AI-Aircraft-Editor_2020-01-01_00-00-00.log"), "session 1" & vbLf)
        Dim f = Ui.MainForm()
        Ui.Run(Sub() If Not f.Visible Then f.Show())
        Ui.RecordOpener()
        Ui.Run(Sub()
                   AddHandler Application.Idle, AddressOf NoteLogList
                   f.ToolStripMenuFile_ViewLogs.PerformClick()
                   RemoveHandler Application.Idle, AddressOf NoteLogList
               End Sub, "Open", "Delete")
        Assert.Equal({"AI-Aircraft-Editor.log   (0.0 KB)", "AI-Aircraft-Editor_2020-01-01_00-00-00.log   (0.0 KB)"}, LogList)
        Assert.True(Ui.Opened(Path.Combine(logDir, "AI-Aircraft-Editor.log")), "log not handed to xdg-open")
        Assert.Contains("Do you want to delete this log file?", ConfirmText)
        Assert.Equal({"AI-Aircraft-Editor_2020-01-01_00-00-00.log"}, Directory.GetFiles(logDir).Select(Function(x) Path.GetFileName(x)).ToArray())
    End Sub

    Private Shared LogList As String(), ConfirmText As String
    ' Notes the dialog's list, and answers its delete question with Yes (the harness's timer is
    ' busy in the click that opened it).
    Private Shared Sub NoteLogList(sender As Object, e As EventArgs)
        Dim dlg = Application.OpenForms.OfType(Of frm_LogFiles)().FirstOrDefault()
        If dlg IsNot Nothing AndAlso LogList Is Nothing Then LogList = dlg.ListBox1.Items.Cast(Of String)().ToArray()
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not TypeOf x Is frm_LogFiles).ToList()
            Dim yes = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
            If yes Is Nothing Then Continue For
            ConfirmText = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(box))
            yes.PerformClick()
        Next
    End Sub
    ' Runs the program in a process of its own (Program.vb), which clicks File > Exit; a restart
    ' writes the state from a process of its own.
    Private Shared Function StartProgram(ParamArray args As String()) As Dictionary(Of String, String)
        Dim state = Path.Combine(Path.GetTempPath(), "start-state.txt")
        File.Delete(state)
        File.Delete(Path.Combine(Path.GetTempPath(), "start-clicked.txt"))
        File.Delete(Path.Combine(Path.GetTempPath(), "aiae_watchdog.log")) ' left by the main form of this process
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & GetType(SystemTests).Assembly.Location & """ " & String.Join(" ", args.Select(Function(a) """" & a & """")) & " start") With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(90000), "the program did not end after File > Exit")
        Assert.True(Not File.Exists(state) OrElse File.GetLastWriteTime(state) > DateTime.Now.AddSeconds(-15), "File > Exit took longer than 15 s")
        Dim until = DateTime.Now.AddSeconds(60)
        Do Until File.Exists(state) OrElse DateTime.Now > until
            Threading.Thread.Sleep(200)
        Loop
        Threading.Thread.Sleep(500)
        Return File.ReadAllLines(state).ToDictionary(Function(l) l.Split("="c)(0), Function(l) l.Substring(l.IndexOf("="c) + 1))
    End Function

    ' ---- Exit appends the session log and moves it aside past 2,500,000 bytes;
    ' each Settings toggle stores its own setting, which the next start shows.
    <Fact>
    Public Sub ExitArchivesTheLogPastItsSizeAndSettingsTogglesSurviveARestart()
        Dim logDir = Path.Combine(AppData, "AI-Aircraft Editor")
        Dim log = Path.Combine(logDir, "AI-Aircraft-Editor.log")
        Directory.CreateDirectory(logDir)
        For Each old In Directory.GetFiles(logDir)
            File.Delete(old)
        Next
        File.WriteAllText(log, New String("x"c, 2500000))
        Dim toggles = {"ToolStripMenuSettings_ConfirmTextureDeletion", "ToolStripMenuSettings_CFGAutoBackup", "ToolStripMenuSettings_StrictModelMode"}
        ' Loading the aircraft logs its model's lines.
        ' Exit from the Model Viewer tab ends the program as well.
        Dim s1 = StartProgram("select=" & MakeAircraft(), "viewer", "click=" & String.Join(",", toggles))
        ' The session's lines push the log past the limit: it is moved aside, with them.
        Dim archived = Directory.GetFiles(logDir, "AI-Aircraft-Editor_*.log")
        Assert.Single(archived)
        Assert.Matches("_\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d\.log$", archived(0))
        Assert.True(New FileInfo(archived(0)).Length > 2500000)
        Assert.False(File.Exists(log))

        Dim s2 = StartProgram("click=" & String.Join(",", toggles))
        ' A new log holds only the last session and stays (under the limit); the archive is kept.
        Assert.True(File.Exists(log))
        Assert.True(New FileInfo(log).Length < 2500000)
        Assert.Single(Directory.GetFiles(logDir, "AI-Aircraft-Editor_*.log"))

        ' Each toggle flipped its own item and the restart shows it; clicking again flips it back.
        Dim flipped = Function(a As String) a.Split(","c).Where(Function(x) x <> "").Concat(toggles).GroupBy(Function(x) x).Where(Function(g) g.Count() = 1).Select(Function(g) g.Key).OrderBy(Function(x) x)
        Assert.Equal(flipped(s1("checkedAtStart")), s1("checked").Split(","c).Where(Function(x) x <> "").OrderBy(Function(x) x))
        Assert.Equal(s1("checked"), s2("checkedAtStart"))
        Assert.Equal(s1("checkedAtStart"), s2("checked"))
    End Sub
    ' ---- "Delete AIAE settings..." (here from the Model Viewer tab) deletes the settings file; the restart shows the defaults.
    <Fact>
    Public Sub DeleteSettingsRestartsWithTheDefaults()
        For Each old In Directory.GetDirectories(LocalAppData, "AIAircraftEditor.Tests.exe_Url_*", SearchOption.AllDirectories)
            Directory.Delete(old, True)
        Next
        Dim defaults = StartProgram()("checkedAtStart")
        Assert.NotEqual(defaults, StartProgram("click=ToolStripMenuSettings_StrictModelMode")("checked"))
        ' The first process deletes and restarts; the state comes from the restarted one.
        Assert.Equal(defaults, StartProgram("yes", "select=" & MakeAircraft(), "viewer", "click=ToolStripMenuSettings_DeleteSettings")("checkedAtStart"))
    End Sub

    ' ---- About box (version; Esc closes); Open Manual hands the pdf to xdg-open;
    ' the web items enabled, and opening their page, only when the network is there.
    <Fact>
    Public Sub HelpMenuShowsAboutOpensManualAndWebItemsFollowTheNetwork()
        Dim f = Ui.MainForm()
        Ui.Run(Sub() If Not f.Visible Then f.Show())
        Ui.RecordOpener()
        Ui.Run(Sub() f.ToolStripMenuHelp_About.PerformClick())
        Assert.StartsWith("About AI-Aircraft Editor: ", Ui.DialogText())
        Assert.Contains("Version " & Ui.Get(Function() Application.ProductVersion), Ui.DialogText())
        ' A credit link hands its page to xdg-open; Esc (the form previews keys) closes the box.
        Ui.RecordOpener()
        Assert.True(Ui.Get(Function()
                               Dim about As New frm_About()
                               about.Show()
                               GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(about.lbl_AutoUpdate, {EventArgs.Empty})
                               GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(about, {New KeyEventArgs(Keys.Escape)})
                               Return about.IsDisposed
                           End Function))
        Assert.True(Ui.Opened("https://github.com/ravibpatel/AutoUpdater.NET/"), "link not handed to xdg-open")

        Ui.RecordOpener()
        Ui.Run(Sub() f.ToolStripMenuHelp_OpenManual.PerformClick())
        Assert.Equal("", Ui.DialogText())
        Dim manual = Path.Combine(Path.GetDirectoryName(GetType(frm_AIAE).Assembly.Location), "Manual", "AI-Editor-Readme.pdf")
        Assert.True(Ui.Opened(manual), "manual not handed to xdg-open")
        Assert.StartsWith("%PDF-", File.ReadAllText(manual))

        Dim online = Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
        Assert.Equal({online, online, online}, Ui.Get(Function() {f.ToolStripMenuHelp_VisitGalraFen.Enabled, f.ToolStripMenuHelp_ReleaseNotes.Enabled, f.ToolStripMenuHelp_WebFeedback.Enabled}))
        Ui.RecordOpener()
        Ui.Run(Sub() f.ToolStripMenuHelp_ReleaseNotes.PerformClick())
        Assert.Equal(online, Ui.Opened(If(online, "http://www.appvendor.example/app_patches/aiae-releasenotes.html", Nothing)))
    End Sub
    ' ---- "Check for update..." against a feed file on this machine (the program's https requests
    ' to the feed's host read it, so the real host is never asked): newer (also by the last part
    ' only) -> available; same -> up-to-date; older -> the program is more recent. The last two
    ' compare with My.Application's version, which only the program's own process has.
    <Fact>
    Public Sub CheckForUpdateComparesTheFeedVersionWithTheProgram()
        Dim f = Ui.MainForm()
        Ui.Run(Sub() If Not f.Visible Then f.Show())
        Dim running = GetType(frm_AIAE).Assembly.GetName().Version
        FeedFile.Register()
        ' A failed check (no feed file) says nothing, and the next one shows its result once.
        FeedFile.Feed = Path.Combine(NewFolder("feed"), "none.xml")
        Ui.Run(Sub() f.ToolStripMenuHelp_CheckForUpdate.PerformClick())
        Ui.Pump(2000)
        Assert.Equal("", Ui.DialogText())
        Assert.Equal("App version 99.0.0.0 is available", CheckUpdate(f, "99.0.0.0"))
        Ui.WaitFor(Function() Ui.Dialogs.Count > 1, 2)
        Assert.Single(Ui.Dialogs)
        Dim nextRevision = New Version(running.Major, running.Minor, running.Build, running.Revision + 1).ToString()
        Assert.Equal("App version " & nextRevision & " is available", CheckUpdate(f, nextRevision))
        For Each feed In {running.ToString(), "0.9.0.0"}
            Dim s = StartProgram("feed=" & WriteFeed(feed), "click=ToolStripMenuHelp_CheckForUpdate")
            Assert.Equal(If(feed = "0.9.0.0", "AI-Aircraft Editor V." & running.ToString() & " is more recent than the web update which is V.0.9.0.0",
                            "AI-Aircraft Editor V." & running.ToString() & " is up-to-date"), s("messages"))
        Next
    End Sub

    ' Writes an update feed offering the version and returns its path.
    Private Shared Function WriteFeed(version As String) As String
        Dim feed = Path.Combine(NewFolder("feed"), "aiae_update.xml")
        File.WriteAllText(feed, "<?xml version=""1.0""?><item><version>" & version & "</version><url>http://127.0.0.1/aiae.zip</url></item>")
        Return feed
    End Function

    ' Clicks "Check for update..." with a feed offering the version; returns what the program says.
    Private Shared Function CheckUpdate(f As frm_AIAE, version As String) As String
        FeedFile.Feed = WriteFeed(version)
        Ui.Run(Sub() f.ToolStripMenuHelp_CheckForUpdate.PerformClick())
        Ui.WaitFor(Function() Ui.Dialogs.Count > 0)
        Return Ui.DialogText().Substring(Ui.DialogText().IndexOf(": ") + 2)
    End Function
End Class

''' <summary>Answers https requests to the update feed's host from the file Feed names.</summary>
Public Class FeedFile
    Implements Net.IWebRequestCreate
    Public Shared Feed As String

    Public Shared Sub Register()
        Net.WebRequest.RegisterPrefix("https://www.appvendor.example/", New FeedFile)
    End Sub

    Public Function Create(uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
        Return Net.WebRequest.Create(New Uri(Feed))
    End Function
End Class
