Imports System.Text

''' <summary>
''' Browse folders and load an aircraft through the folder tree, and
''' the rules the load rests on (profile-string functions, IniFile, BuildModelList, renumber offer).
''' </summary>
Public Class LoadTests

    ' The folder's files by name, without the path.
    Private Shared Function FileNames(folder As String) As String()
        Return Directory.GetFiles(folder).Select(Function(p) Path.GetFileName(p)).ToArray()
    End Function

    ' The root folders the tree shows.
    Private Shared Function TreeRoots(f As frm_AIAE) As String()
        Dim tree = f.ExpTree1.Controls.OfType(Of TreeView)().Single()
        Return tree.Nodes.Cast(Of TreeNode)().Select(Function(n) CType(n.Tag, ExpTreeLib.CShItem).Path).ToArray()
    End Function

    ' A section without atc_heavy shows the default "0". A comment right after a value, or as the
    ' whole value, leaves the value (and its section) as it stands; an upper-case [EXITS] is read.
    <Fact>
    Public Sub SelectingAnAircraftFolderFillsGridDetailsAndStatus()
        Dim ac = MakeAircraft(Fixtures.Cfg.Replace("atc_airline=KLM", "atc_airline=KLM// carrier").Replace("atc_airline=Lufthansa", "atc_airline=Lufthansa" & vbLf & "atc_id= // none").
                             Replace("atc_model=B738", "atc_model=B738// model").Replace("[exits]", "[EXITS]").Replace("7.0, 0", "7.0, 0//door"))
        Ui.SelectFolder(ac)
        Dim f = Ui.MainForm()
        Assert.Equal(2, Ui.Get(Function() f.DataGridView1.Rows.Count))
        Ui.Run(Sub()
                   Assert.Equal("0", CStr(f.DataGridView1.Rows(0).Cells(1).Value))
                   Assert.Equal("1", CStr(f.DataGridView1.Rows(1).Cells(1).Value))
                   Assert.Equal("0", CStr(f.DataGridView1.Rows(1).Cells(13).Value))
                   Assert.Equal("2 aircraft variations defined", f.ToolStripStatusAIAE_CountVariations.Text)
                   Assert.Equal("AC Status: OK", f.ToolStripStatusAIAE_AC_Status.Text)
                   Assert.Equal(Drawing.Color.Green, f.ToolStripStatusAIAE_AC_Status.BackColor)
                   Assert.Equal(Drawing.Color.Green, f.ToolStripStatusAIAE_IsAC_Folder.BackColor)
                   Assert.Equal("Test 737 KLM", f.txt_title.Text)
                   Assert.Equal("KLM", f.txt_atc_airline.Text)
                   Assert.Equal("B738", f.txt_general_atc_model.Text)
                   Assert.Equal("0.4|0", f.txt_Exit_0_0.Text & "|" & f.txt_Exit_0_4.Text.Trim)
                   Assert.Equal("KLM", f.cmb_texture.Text)
                   Assert.Equal({"DLH", "KLM"}, f.cmb_texture.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray())
                   Assert.Equal({"B737"}, f.cmb_sim.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray())
                   Assert.Equal("B737", f.cmb_sim.Text)
                   Assert.Equal("model", f.cmb_modelMulti.Text)
                   Assert.True(f.opt_ac_AI.Checked)
                   Assert.True(f.TabControl1.TabPages("TabPage1").Enabled)
                   Dim log = AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.txt_error_log.Text
                   Assert.Contains("aircraft.cfg  -->  aircraft.cfg loaded at ", log)
                   Assert.Contains("2 aircraft variations loaded", log)
                   Assert.Contains("All sections In this aircraft.cfg are sequentially numbered", log)
               End Sub)
        Assert.False(Ui.Get(Function() Application.OpenForms.OfType(Of frm_LoadScreen)().Any()), "the load screen stayed open")
    End Sub

    <Fact>
    Public Sub SelectingTheSecondRowFillsTheDetailsFromIt()
        Ui.SelectFolder(MakeAircraft())
        Dim f = Ui.MainForm()
        Ui.Run(Sub() f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(2))
        Ui.Run(Sub()
                   Assert.Equal("Test 737 DLH", f.txt_title.Text)
                   Assert.Equal("Lufthansa", f.txt_atc_airline.Text)
                   Assert.Equal("DLH", f.cmb_texture.Text)
                   Assert.Equal("B737", f.cmb_sim.Text)
               End Sub)
        Ui.Run(Sub() f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(2))
        Assert.Equal("Test 737 KLM", Ui.Get(Function() f.txt_title.Text))
    End Sub

    ' A missing .air file and a doubled [EXITS] make the aircraft NOK and are named in the error
    ' list; a key on the header line moves below it as written; an aircraft without errors (its
    ' texture a folder below a texture folder) gets the congratulation instead.
    <Fact>
    Public Sub ErrorListNamesTheMissingAirFile()
        Dim b = MakeAircraft(Fixtures.Cfg.Replace("[fltsim.1]" & vbLf & "title=Test 737 DLH" & vbLf & "sim=B737", "[fltsim.1] title=Test 737 DLH" & vbLf & "sim=B777").Replace("[exits]", "[EXITS]") & "[EXITS]" & vbLf)
        Ui.SelectFolder(b)
        Dim f = Ui.MainForm()
        Assert.Contains("title=Test 737 DLH", File.ReadAllLines(Path.Combine(b, "aircraft.cfg")))
        Assert.Equal("Test 737 DLH", Ui.Get(Function() CStr(f.DataGridView1.Rows(1).Cells(2).Value)))
        Assert.Equal("AC Status: NOK", Ui.Get(Function() f.ToolStripStatusAIAE_AC_Status.Text))
        Assert.Equal(Drawing.Color.Red, Ui.Get(Function() f.ToolStripStatusAIAE_AC_Status.BackColor))
        Ui.Run(Sub() f.ToolStripStatusAIAE_ShowError.PerformClick())
        Ui.Run(Sub()
                   Dim errors = AI_Aircraft_Editor.My.MyProject.Forms.frm_AircraftError
                   Assert.True(errors.Visible)
                   Assert.Contains("aircraft.cfg", errors.RichTextBox1.Text)
                   Assert.Contains("Error - the air file specified in [fltsim.1] sim=B777 does not exist", errors.RichTextBox1.Text)
                   Assert.Contains("Error - duplicate [exits] sctions found", errors.RichTextBox1.Text)
                   errors.Close()
               End Sub)

        Dim ok = MakeAircraft(Fixtures.Cfg.Replace("texture=DLH", "texture=texture.DLH\night"))
        Directory.CreateDirectory(Path.Combine(ok, "texture.DLH", "night"))
        Ui.SelectFolder(ok)
        Ui.Run(Sub() f.ToolStripStatusAIAE_ShowError.PerformClick())
        Assert.Contains("Congratulations! No errors detected for this aircraft", Ui.DialogText())
    End Sub

    <Fact>
    Public Sub LogButtonShowsAndHidesTheLoadLines()
        Ui.SelectFolder(MakeAircraft())
        Dim f = Ui.MainForm()
        Dim wasVisible = Ui.Get(Function() Application.OpenForms.OfType(Of frm_LogViewer)().Any() AndAlso AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.Visible)
        Ui.Run(Sub() f.cmd_ShowLog.PerformClick())
        Assert.NotEqual(wasVisible, Ui.Get(Function() AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.Visible))
        Ui.Run(Sub() If Not AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.Visible Then f.cmd_ShowLog.PerformClick())
        Assert.Contains("2 aircraft variations loaded", Ui.Get(Function() AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.txt_error_log.Text))
        Ui.Run(Sub() f.cmd_ShowLog.PerformClick())
        Assert.False(Ui.Get(Function() AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.Visible))
        ' Closed (the next use makes a new one): under Mono a load that writes to a viewer once
        ' shown can hang after a message box.
        Ui.Run(Sub() AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.Close())
    End Sub

    ' Choosing the drive opens the tree at its root ("/" here, a one-character path).
    <Fact>
    Public Sub ChoosingADriveSelectsItsRootInTheTree()
        Ui.SelectFolder(MakeAircraft())
        Dim f = Ui.MainForm()
        Ui.Run(Sub()
                   f.cmb_DriveList.SelectedIndex = -1
                   f.cmb_DriveList.SelectedIndex = 0
               End Sub)
        Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of frm_LoadScreen)().Any())
        Ui.Run(Sub()
                   Dim drive = f.cmb_DriveList.Text
                   Assert.Equal(My.Computer.FileSystem.Drives(0).Name, drive)
                   Assert.Equal(drive, f.ExpTree1.SelectedItem.Path)
                   Assert.Equal(drive, AI_Aircraft_Editor.My.Settings.AIAE_CurrentDrive)
                   Assert.Equal(0, f.DataGridView1.Rows.Count)
               End Sub)
    End Sub

    ' The radios move the tree's root; "Folder View" ends on the desktop folder.
    <Fact>
    Public Sub ViewRadiosMoveTheTreeRoot()
        Dim f = Ui.MainForm()
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Ui.Run(Sub() If Not f.Visible Then f.Show())
        Ui.Run(Sub() f.tree_folder_view.PerformClick())
        Ui.Run(Sub()
                   Assert.True(f.tree_folder_view.Checked And Not f.tree_drive_view.Checked)
                   Assert.Equal(ExpTreeLib.ExpTree.StartDir.Desktop, f.ExpTree1.StartUpDirectory)
                   Assert.Equal({desktop}, TreeRoots(f))
               End Sub)
        Ui.Run(Sub() f.tree_drive_view.PerformClick())
        Ui.Run(Sub()
                   Assert.True(f.tree_drive_view.Checked And Not f.tree_folder_view.Checked)
                   Assert.Equal(ExpTreeLib.ExpTree.StartDir.MyComputer, f.ExpTree1.StartUpDirectory)
                   Assert.Contains("/", TreeRoots(f))
               End Sub)
        Ui.Run(Sub() f.tree_folder_view.PerformClick())
        Assert.Equal({desktop}, Ui.Get(Function() TreeRoots(f)))
    End Sub

    ' A folder with neither aircraft.cfg nor sim.cfg shows nothing; Reload reads the
    ' selected folder's file again.
    <Fact>
    Public Sub FolderWithoutCfgIsEmptyAndReloadRereads()
        Dim f = Ui.MainForm()
        Ui.SelectFolder(NewFolder("empty"), "No")
        Ui.Run(Sub()
                   Assert.Equal(0, f.DataGridView1.Rows.Count)
                   Assert.All(f.TabControl1.TabPages.Cast(Of TabPage)(), Sub(t) Assert.False(t.Enabled, t.Name))
               End Sub)

        Dim ac = MakeAircraft()
        Ui.SelectFolder(ac)
        File.WriteAllText(Path.Combine(ac, "aircraft.cfg"), Fixtures.Cfg.Replace("Test 737 KLM", "Reloaded KLM").Replace(vbLf, vbCrLf))
        Ui.Run(Sub() f.Btn_Reload.PerformClick())
        Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of frm_LoadScreen)().Any())
        Ui.Run(Sub()
                   Assert.Equal("Reloaded KLM", CStr(f.DataGridView1.Rows(0).Cells(2).Value))
                   Assert.Equal("Reloaded KLM", f.txt_title.Text)
               End Sub)
    End Sub

    ' The renumber offer: unnumbered ([fltsim.x]) and duplicated sections; Yes renumbers with a
    ' backup beside the file, No leaves the file as it is and the grid empty.
    <Theory>
    <InlineData("[fltsim.x]", "unnumbered")>
    <InlineData("[fltsim.0]", "duplicated")>
    Public Sub RenumberOfferRenumbersOnYesOnly(secondHeader As String, kind As String)
        Dim f = Ui.MainForm()
        Dim cfg = Fixtures.Cfg.Replace("[fltsim.1]", secondHeader)
        Dim yes = MakeAircraft(cfg)
        Ui.SelectFolder(yes, "Yes")
        Assert.Contains("This aircraft.cfg contains " & kind & " [fltsim.x] sections and cannot be displayed. Do you want to renumber the sections?", Ui.DialogText())
        Dim headers = File.ReadAllLines(Path.Combine(yes, "aircraft.cfg")).Where(Function(l) l.StartsWith("[fltsim")).ToArray()
        Assert.Equal({"[fltsim.0]", "[fltsim.1]"}, headers)
        Assert.Single(FileNames(yes).Where(Function(n) n Like "aircraft.cfg.*.owl"))
        Assert.Equal(2, Ui.Get(Function() f.DataGridView1.Rows.Count))

        Dim no = MakeAircraft(cfg)
        Ui.SelectFolder(no, "No")
        Assert.Contains("renumber", Ui.DialogText())
        Assert.Equal(cfg.Replace(vbLf, vbCrLf), File.ReadAllText(Path.Combine(no, "aircraft.cfg")))
        Assert.DoesNotContain(FileNames(no), Function(n) n.EndsWith(".owl"))
        Assert.Equal(0, Ui.Get(Function() f.DataGridView1.Rows.Count))
    End Sub

    ' The profile-string functions as the program calls them: reads case-insensitive with a
    ' default and the count of characters copied; writes through Ini_Write.
    <Fact>
    Public Sub ProfileStringsReadWriteAndDeleteAsWindowsDoes()
        Dim ini = Path.Combine(NewFolder("ini"), "test.cfg")
        File.WriteAllText(ini, "[General]" & vbCrLf & "atc_type=BOEING" & vbCrLf & "; note" & vbCrLf &
                          "[fltsim.0]" & vbCrLf & "title = Old" & vbCrLf & "sim=""B737""" & vbCrLf & vbCrLf &
                          "[Other]" & vbCrLf & "k=v" & vbCrLf)

        Dim s = Space(255)
        Assert.Equal(6, GetPrivateProfileString("GENERAL", "ATC_Type", "", s, 255, ini))
        Assert.Equal("BOEING" & vbNullChar, s)
        Assert.Equal(4, GetPrivateProfileString("General", "missing", "dflt", s, 255, ini))
        Assert.Equal("dflt" & vbNullChar, s)
        Assert.Equal(0, GetPrivateProfileString("nosection", "atc_type", Nothing, s, 255, ini))
        Dim sb As New StringBuilder(255)
        Assert.Equal(4, GetPrivateProfileStringW("fltsim.0", "sim", "", sb, 255, ini))
        Assert.Equal("B737", sb.ToString())
        Dim buffer(255) As Char
        Assert.Equal(10, GetPrivateProfileStringC("FLTSIM.0", Nothing, "", buffer, 255, ini))
        Assert.Equal("title" & vbNullChar & "sim" & vbNullChar, New String(buffer, 0, 10))

        Ini_Write(ini, "FltSim.0", "TITLE", "New")        ' replaces the value in place
        Ini_Write(ini, "fltsim.0", "atc_id", "PH-ABC")    ' new key: after the section's last key
        Ini_Write(ini, "Added", "key", "1")               ' new section: at the end
        Ini_Write(ini, "fltsim.0", "sim", Nothing)        ' Nothing value: deletes the key
        Ini_Write(ini, "other", Nothing, Nothing)         ' Nothing key: deletes the section
        Ini_Write(ini, "General", "gone", Nothing)        ' deleting what is not there changes nothing
        Assert.Equal({"[General]", "atc_type=BOEING", "; note", "[fltsim.0]", "title=New", "atc_id=PH-ABC", "", "[Added]", "key=1"},
                     File.ReadAllLines(ini))
    End Sub

    ' IniFile as ReadINIFile uses it.
    <Fact>
    Public Sub IniFileReadsSectionsAndKeys()
        Dim cfg = Path.Combine(NewFolder("ini"), "aircraft.cfg")
        File.WriteAllText(cfg, Fixtures.Cfg & "// comment=no" & vbCrLf & "[FLTSIM.0]" & vbCrLf & "title=Second copy" & vbCrLf & "[Extra] trailing" & vbCrLf & "x = 1 // note" & vbCrLf & "X=2" & vbCrLf)
        Dim ini As New IniFile
        ini.Load(cfg, False)
        Assert.Equal({"fltsim.0", "fltsim.1", "General", "airplane_geometry", "exits", "Radios", "Effects", "Extra"},
                     ini.Sections.Select(Function(s) s.Name).ToArray())
        Assert.Null(ini.GetSection("fltsim.2"))
        Dim f0 = ini.GetSection("FltSim.0")
        Assert.Equal(7, f0.Keys.Count)
        Assert.Equal("title", f0.Keys(0).Name)
        Assert.Equal("Test 737 KLM", f0.Keys(0).Value)
        Assert.Equal("1 // note", ini.GetKeyValue("extra", "X"))
        Assert.Single(ini.GetSection("Extra").Keys)
        Assert.Equal("", ini.GetKeyValue("Effects", "missing"))
        Assert.Equal("", ini.GetKeyValue("missing", "wake"))
        Assert.Same(f0, ini.AddSection("fltsim.0"))

        Dim more = Path.Combine(NewFolder("ini"), "more.cfg")
        File.WriteAllText(more, "[Extra]" & vbCrLf & "y=3" & vbCrLf & "[New]" & vbCrLf & "z=4" & vbCrLf)
        ini.Load(more, True)
        Assert.Equal("3", ini.GetKeyValue("Extra", "y"))
        Assert.Equal("4", ini.GetKeyValue("New", "z"))
        ini.Load(more, False)
        Assert.Equal(2, ini.Sections.Count)
    End Sub

    ' BuildModelList: one row per model / model.X folder, from its model.cfg and .mdl header.
    <Fact>
    Public Sub BuildModelListReadsEveryModelFolder()
        Dim ac = MakeAircraft()
        Dim fsx = Path.Combine(ac, "model.FSX")
        Directory.CreateDirectory(fsx)
        File.WriteAllText(Path.Combine(fsx, "model.cfg"), "[models]" & vbCrLf & "normal=b737x // FSX" & vbCrLf)
        File.WriteAllBytes(Path.Combine(fsx, "b737x.mdl"), Mdl("MDLX", 20))
        Directory.CreateDirectory(Path.Combine(ac, "model.none"))
        Directory.CreateDirectory(Path.Combine(ac, "models_old"))
        Ui.MainForm() ' its constructor gives the table its columns, as at start-up
        Dim rows = Ui.Get(Function()
                              ModelDataTable.Clear()
                              BuildModelList(ac & "\")
                              Return ModelDataTable.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(v)))).ToArray()
                          End Function)
        Assert.Equal({"model|MDL9 (FS9)|OK|" & ac & "\model|32|" & ac & "\model\b737.mdl",
                      "FSX|MDLX (FSX)|OK|" & ac & "\model.FSX||" & ac & "\model.FSX\b737x.mdl",
                      "none||NOK|" & ac & "\model.none||"}, rows)
    End Sub
End Class
