Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Editing the loaded aircraft's [fltsim.N], [General], wingspan and
''' exits, saving, and the Backups tab; and the rules the save rests on.
''' </summary>
Public Class EditSaveTests

    ' The fixture written and loaded through the folder tree (a leftover edit of an earlier test is not saved).
    Private Shared Function Load(Optional cfgText As String = Fixtures.Cfg, Optional mdlTag As String = "MDL9") As String
        Dim ac = MakeAircraft(cfgText)
        File.WriteAllBytes(Path.Combine(ac, "model", "b737.mdl"), Mdl(mdlTag, 32))
        Ui.SelectFolder(ac, "No")
        Assert.True(Ui.WaitFor(Function() Ui.MainForm().DataGridView1.Rows.Count = 2), Ui.DialogText())
        Return ac
    End Function

    Private Shared Function CfgOf(ac As String, Optional name As String = "aircraft.cfg") As String
        Return File.ReadAllText(Path.Combine(ac, name))
    End Function

    ' The key lines of one section of the file, e.g. "title=Test 737 KLM".
    Private Shared Function Section(ac As String, name As String) As String()
        Return Regex.Match(CfgOf(ac), "^\[" & Regex.Escape(name) & "\]\r\n((?:[^\[\r\n].*\r\n)*)", RegexOptions.Multiline).Groups(1).Value.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Function Owls(ac As String) As String()
        Dim names = Directory.GetFiles(ac, "aircraft.cfg.*.owl").Select(Function(p) Path.GetFileName(p)).ToArray()
        Array.Sort(names, StringComparer.Ordinal)
        Return names
    End Function

    ' A mouse click on a grid cell: the cell becomes current and the grid raises the event
    ' (CellClick / CellContentClick) through its own protected On... method.
    Private Shared Sub ClickCell(grid As DataGridView, eventMethod As String, col As Integer, row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.GetType().GetMethod(eventMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(DataGridViewCellEventArgs)}, Nothing).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ' A mouse click as Mono's grid gets it: button down, click and up in the middle of the cell.
    Private Shared Sub MouseClick(grid As DataGridView, col As Integer, row As Integer)
        Dim r = grid.GetCellDisplayRectangle(col, row, False)
        For Each m In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            grid.GetType().GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)})
        Next
    End Sub

    ' A button clicks only where the user sees it: its tab is brought to the front first.
    Private Shared Sub Press(button As Button)
        Dim page As Control = button.Parent
        Do Until page Is Nothing OrElse TypeOf page Is TabPage
            page = page.Parent
        Loop
        If page IsNot Nothing Then DirectCast(page.Parent, TabControl).SelectedTab = DirectCast(page, TabPage)
        button.PerformClick()
    End Sub

    Private Shared Function Ticks(f As frm_AIAE) As String
        Return Ui.Get(Function() String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CBool(r.Cells(0).Value))))
    End Function

    ' Select row 2 ([fltsim.1]) and type a new title, as a user does.
    Private Shared Sub TypeTitleInRow2(f As frm_AIAE, title As String)
        Ui.Run(Sub()
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(2)
                   f.txt_title.Text = title
               End Sub)
    End Sub

    <Fact>
    Public Sub TypingATitleChangesTheRowsCellAndMarksItChanged()
        Load()
        Dim f = Ui.MainForm()
        TypeTitleInRow2(f, "Test 737 LH")
        Assert.Equal("Test 737 LH", Ui.Get(Function() CStr(f.DataGridView1.Rows(1).Cells(2).Value)))
        Assert.Equal("Test 737 KLM", Ui.Get(Function() CStr(f.DataGridView1.Rows(0).Cells(2).Value)))
        Assert.Equal(Drawing.Color.LightSalmon, Ui.Get(Function() f.DataGridView1.Rows(1).Cells(2).Style.BackColor))
        Assert.Equal("<data changed>", Ui.Get(Function() f.txt_Dirty.Text))
        ' Typing the loaded value back makes the cell and the form clean again.
        Ui.Run(Sub() f.txt_title.Text = "Test 737 DLH")
        Assert.Equal(Drawing.Color.White, Ui.Get(Function() f.DataGridView1.Rows(1).Cells(2).Style.BackColor))
        Assert.Equal("<data unchanged>", Ui.Get(Function() f.txt_Dirty.Text))
        ' A click on "atc_heavy" (Mono's Checked setter raises no CheckStateChanged) sets the cell
        ' to 1; a second click puts it back.
        Dim click = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Ui.Run(Sub()
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(2)
                   click.Invoke(f.chk_atc_heavy, {EventArgs.Empty})
               End Sub)
        Assert.Equal("1", Ui.Get(Function() CStr(f.DataGridView1.Rows(0).Cells(13).Value)))
        Assert.Equal(Drawing.Color.LightSalmon, Ui.Get(Function() f.DataGridView1.Rows(0).Cells(13).Style.BackColor))
        Ui.Run(Sub() click.Invoke(f.chk_atc_heavy, {EventArgs.Empty}))
        Assert.Equal("<data unchanged>", Ui.Get(Function() f.txt_Dirty.Text))
    End Sub

    <Fact>
    Public Sub ApplyButtonsChangeAllRowsOrOnlyTheTickedOnesAndReachTheFile()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub()
                   f.txt_ui_type.Text = "737-900"
                   Press(f.btn_ui_type)
               End Sub)
        Assert.Equal("737-900,737-900", Ui.Get(Function() f.DataGridView1.Rows(0).Cells(17).Value & "," & f.DataGridView1.Rows(1).Cells(17).Value))
        Ui.Run(Sub()
                   ClickCell(f.DataGridView1, "OnCellClick", 0, 1)
                   f.txt_atc_airline.Text = "Condor"
                   Press(f.btn_atc_airline)
               End Sub)
        Assert.Equal("KLM,Condor", Ui.Get(Function() f.DataGridView1.Rows(0).Cells(11).Value & "," & f.DataGridView1.Rows(1).Cells(11).Value))
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.Contains("ui_type=737-900", Section(ac, "fltsim.0"))
        Assert.Contains("atc_airline=KLM", Section(ac, "fltsim.0"))
        Assert.Contains("ui_type=737-900", Section(ac, "fltsim.1"))
        Assert.Contains("atc_airline=Condor", Section(ac, "fltsim.1"))
    End Sub

    <Fact>
    Public Sub SelColumnSpaceKeyAndContextMenuTickRows()
        Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub() MouseClick(f.DataGridView1, 0, 0))
        Assert.Equal("True,False", Ticks(f))
        ' Space on a data cell (with the key's messages behind it) ticks row 1; after a click
        ' elsewhere both ticks and the cell's text stay.
        Ui.Run(Sub()
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(2)
                   f.DataGridView1.GetType().GetMethod("OnPreviewKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView1, {New PreviewKeyDownEventArgs(Keys.Space)})
                   For Each msg In {&H100, &H102, &H101}
                       f.DataGridView1.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.DataGridView1, {Message.Create(f.DataGridView1.Handle, msg, New IntPtr(&H20), IntPtr.Zero)})
                   Next
                   f.DataGridView1.Refresh()
               End Sub)
        Ui.Run(Sub() MouseClick(f.DataGridView1, 2, 0))
        Assert.Equal("True,True", Ticks(f))
        Assert.Equal("Test 737 DLH", Ui.Get(Function() CStr(f.DataGridView1.Rows(1).Cells(2).Value)))
        Assert.Equal(Drawing.Color.LightSkyBlue, Ui.Get(Function() f.DataGridView1.Rows(1).DefaultCellStyle.BackColor))
        Ui.Run(Sub() f.ToolStripGrid_SelectNone.PerformClick())
        Assert.Equal("False,False", Ticks(f))
        Ui.Run(Sub() f.ToolStripGrid_SelectAll.PerformClick())
        Assert.Equal("True,True", Ticks(f))
        Ui.Run(Sub() f.ToolStripGrid_SelectionToggle.PerformClick())
        Assert.Equal("False,False", Ticks(f))
    End Sub

    <Fact>
    Public Sub SaveWritesOnlyTheChangedKeyAndTheBackupAppearsInTheBackupsTab()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim before = CfgOf(ac)
        TypeTitleInRow2(f, "Test 737 LH")
        Ui.Run(Sub() Press(f.btn_Save))
        ' Only the changed cell is written; every other line, blank lines included, stays.
        Assert.Equal(before.Replace("title=Test 737 DLH", "title=Test 737 LH"), CfgOf(ac))
        Assert.Equal("<data unchanged>", Ui.Get(Function() f.txt_Dirty.Text))
        Dim rows = Ui.Get(Function() f.DataGridView3.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(1).Value).ToArray())
        Assert.Equal(Owls(ac).Length.ToString, Ui.Get(Function() f.txt_CountBackup.Text))
        Assert.Contains(rows, Function(r) Regex.IsMatch(r, "^\d\d\.\d\d\.\d{4} \d\d:\d\d:\d\d\|Save changes in \[fltsim\.x\] sections \(title\)$"))
        ' Nothing but the title was dirty: the loaded exits did not count as edits.
        Assert.Contains(rows, Function(r) r.EndsWith("|Save changes in general sections"))
    End Sub

    <Fact>
    Public Sub Rule_BackupIsACopyNamedByTimeStampWithOwlKeys()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim before = CfgOf(ac)
        Ui.Run(Sub() f.txt_general_atc_type.Text = "AIRBUS")
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.NotEmpty(Owls(ac))
        For Each owl In Owls(ac)
            Assert.Matches("^aircraft\.cfg\.\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d\.owl$", owl)
            Dim text = CfgOf(ac, owl)
            Assert.StartsWith(before.TrimEnd(), text)
            Assert.Matches("\[owl\]\r\nchangedate=\d\d\.\d\d\.\d{4} \d\d:\d\d:\d\d\r\nchange=Save changes in ", text)
        Next
    End Sub

    <Fact>
    Public Sub AtcTypeAndModelAreSavedToGeneral()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub()
                   f.txt_general_atc_type.Text = "AIRBUS"
                   f.txt_general_atc_model.Text = "A320"
               End Sub)
        Assert.Equal(Drawing.Color.LightSalmon, Ui.Get(Function() f.txt_general_atc_type.BackColor))
        Assert.Equal("<data changed>", Ui.Get(Function() f.txt_Dirty.Text))
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.Equal({"atc_type=AIRBUS", "atc_model=A320"}, Section(ac, "General"))
    End Sub

    <Fact>
    Public Sub AnEditedExitIsSavedToExits()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Assert.Equal(0, Ui.Get(Function() IsDirty_Exit_0_4))
        Ui.Run(Sub() f.txt_Exit_0_4.Text = "1")
        Assert.Equal(1, Ui.Get(Function() IsDirty_Exit_0_4))
        Assert.Equal(Drawing.Color.LightSalmon, Ui.Get(Function() f.txt_Exit_0_4.BackColor))
        Assert.Equal("<data changed>", Ui.Get(Function() f.txt_Dirty.Text))
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.Equal({"number_of_exits=1", "exit.0=0.4, 50.0, -5.0, 7.0,1"}, Section(ac, "exits"))

        ' A row cleared in full goes, comment and all, and the save goes on to [General].
        ac = Load(Fixtures.Cfg.Replace("7.0, 0", "7.0, 0 // main door"))
        Ui.Run(Sub()
                   For Each box In {f.txt_Exit_0_0, f.txt_Exit_0_1, f.txt_Exit_0_2, f.txt_Exit_0_3, f.txt_Exit_0_4}
                       box.Text = ""
                   Next
                   f.txt_general_atc_type.Text = "AIRBUS"
               End Sub)
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.DoesNotContain("main door", CfgOf(ac))
        Assert.Equal({"atc_type=AIRBUS", "atc_model=B738"}, Section(ac, "General"))
    End Sub

    <Fact>
    Public Sub NewFsxWingspanIsConvertedAndSavedToAirplaneGeometry()
        Dim ac = Load(mdlTag:="MDLX")
        Dim f = Ui.MainForm()
        Assert.True(Ui.Get(Function() f.fsx_new_wingspan.Enabled))
        Ui.Run(Sub() f.fsx_new_wingspan.Text = "120")
        Assert.Equal("36.576|18.288|19", Ui.Get(Function() f.fsx_new_meter.Text & "|" & f.fsx_new_half.Text & "|" & f.fsx_new_spotsize.Text))
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.Equal({"wing_span=120"}, Section(ac, "airplane_geometry"))
        Assert.Equal("120", Ui.Get(Function() f.fsx_is_wingspan.Text))
    End Sub

    <Fact>
    Public Sub Rule_NumberBoxesDropOtherCharacters()
        Load(mdlTag:="MDLX")
        Dim f = Ui.MainForm()
        ' A letter in the new span box was kept and made Convert.ToDecimal throw.
        Ui.Run(Sub() f.fsx_new_wingspan.Text = "12a")
        Assert.Equal("12", Ui.Get(Function() f.fsx_new_wingspan.Text))
        ' Typed key by key, a letter between two digits leaves the digits in order.
        Ui.Run(Sub()
                   f.fsx_new_wingspan.Text = ""
                   For Each c In "1b2"
                       f.fsx_new_wingspan.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.fsx_new_wingspan, {Message.Create(f.fsx_new_wingspan.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
                   Next
               End Sub)
        Assert.Equal("12|3.6576", Ui.Get(Function() f.fsx_new_wingspan.Text & "|" & f.fsx_new_meter.Text))
        ' Text that is no number is taken as an empty box.
        For Each t In {".", "1.2.3"}
            Ui.Run(Sub() f.fsx_new_wingspan.Text = t)
            Assert.Equal("", Ui.Get(Function() f.fsx_new_meter.Text))
        Next
        ' + ( ) * $ passed the prop_anim_ratio filter.
        Ui.Run(Sub() f.txt_prop_anim_ratio.Text = "-1.5)*+$x")
        Assert.Equal("-1.5", Ui.Get(Function() f.txt_prop_anim_ratio.Text))
        Ui.Run(Sub()
                   f.fsx_new_wingspan.Text = ""
                   f.txt_prop_anim_ratio.Text = ""
               End Sub)
    End Sub

    <Fact>
    Public Sub RestoringTheFirstBackupBringsTheOldFileBackAndReloads()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim original = CfgOf(ac)
        TypeTitleInRow2(f, "Test 737 LH")
        Ui.Run(Sub() Press(f.btn_Save))
        Ui.Run(Sub() f.txt_general_atc_type.Text = "AIRBUS")
        Ui.Run(Sub() Press(f.btn_Save))
        Dim first = Owls(ac)(0)
        Dim firstText = CfgOf(ac, first)
        Dim later = Owls(ac).Skip(1).ToArray()
        Assert.Equal(first, Path.GetFileName(Ui.Get(Function() CStr(f.DataGridView3.Rows(0).Cells(2).Value))))
        Ui.Run(Sub() ClickCell(f.DataGridView3, "OnCellContentClick", 3, 0), "Yes")
        Assert.Contains("Do you want to restore the selected backup", Ui.DialogText())
        Assert.Equal(firstText, CfgOf(ac))
        Assert.StartsWith(original.TrimEnd(), CfgOf(ac))
        Assert.False(File.Exists(Path.Combine(ac, first)))
        Assert.All(later, Sub(o) Assert.False(File.Exists(Path.Combine(ac, o))))
        ' Auto-Backup (on by default) kept the file as it was before the restore.
        Assert.Equal(1, Owls(ac).Length)
        Assert.Equal("1", Ui.Get(Function() f.txt_CountBackup.Text))
        Assert.Equal("Test 737 DLH|BOEING", Ui.Get(Function() f.DataGridView1.Rows(1).Cells(2).Value & "|" & f.txt_general_atc_type.Text))
    End Sub

    <Fact>
    Public Sub Rule_RestoreDiscardsOnlyTheBackupsNewerThanTheChosenOne()
        Dim ac = MakeAircraft(Fixtures.Cfg.Replace("exit.0=", "exit.1=1, 2, 3, 4, 5" & vbLf & "exit.0="))
        ' Made newest first, so the folder's order differs from the time order.
        For Each n In {5, 1, 4, 2, 3}
            File.WriteAllText(Path.Combine(ac, $"aircraft.cfg.2020-01-0{n}_00-00-00.owl"), Fixtures.Cfg.Replace("Test 737 KLM", "Version " & n) & "[owl]" & vbCrLf & "change=v" & n & vbCrLf)
        Next
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        Assert.Equal("1", Ui.Get(Function() f.txt_Exit_1_0.Text))
        Assert.Equal("v1,v2,v3,v4,v5", Ui.Get(Function() String.Join(",", f.DataGridView3.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))))
        Ui.Run(Sub() ClickCell(f.DataGridView3, "OnCellContentClick", 3, 2), "Yes")
        Assert.Contains("title=Version 3", CfgOf(ac))
        Dim left = Owls(ac)
        Assert.Equal({"aircraft.cfg.2020-01-01_00-00-00.owl", "aircraft.cfg.2020-01-02_00-00-00.owl"}, left.Take(2))
        Assert.Equal(3, left.Length) ' plus the Auto-Backup made before restoring
        Assert.Equal("Version 3", Ui.Get(Function() CStr(f.DataGridView1.Rows(0).Cells(2).Value)))
        ' The restored file has no exit.1, so its boxes are empty.
        Assert.Equal("", Ui.Get(Function() f.txt_Exit_1_0.Text & f.txt_Exit_1_4.Text))
    End Sub

    <Fact>
    Public Sub DeleteAndDeleteAllRemoveBackupsAndTheCountFollows()
        Dim ac = MakeAircraft()
        For n = 1 To 3
            File.Copy(Path.Combine(ac, "aircraft.cfg"), Path.Combine(ac, $"aircraft.cfg.2020-01-0{n}_00-00-00.owl"))
        Next
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        Assert.Equal("3", Ui.Get(Function() f.txt_CountBackup.Text))
        Ui.Run(Sub() ClickCell(f.DataGridView3, "OnCellContentClick", 4, 1), "Yes")
        Assert.Equal({"aircraft.cfg.2020-01-01_00-00-00.owl", "aircraft.cfg.2020-01-03_00-00-00.owl"}, Owls(ac))
        Assert.Equal("2|2", Ui.Get(Function() f.txt_CountBackup.Text & "|" & f.DataGridView3.Rows.Count))
        Ui.Run(Sub() Press(f.btn_DeleteAllBackups), "Yes")
        Assert.Contains("delete all aircraft.cfg backups", Ui.DialogText())
        Assert.Empty(Owls(ac))
        Assert.Equal("0|0|False", Ui.Get(Function() f.txt_CountBackup.Text & "|" & f.DataGridView3.Rows.Count & "|" & f.btn_DeleteAllBackups.Enabled))
        ' Back to the first tab: under Mono a shown grid that scrolls while the loading animation
        ' runs can freeze the X11 layer (the next load fills this grid).
        Ui.Run(Sub() f.TabControl1.SelectedTab = f.TabPage1)
    End Sub

    <Fact>
    Public Sub PickingAnotherFolderAsksToSave_NoKeepsTheFile_YesSaves_SilentWhenNotConfirmed()
        Dim f = Ui.MainForm()
        Dim ac = Load()
        Dim before = CfgOf(ac)
        TypeTitleInRow2(f, "Test 737 LH")
        ' A row ticked after the edit leaves the edit pending.
        Ui.Run(Sub() MouseClick(f.DataGridView1, 0, 0))
        Ui.SelectFolder(MakeAircraft(), "No")
        Assert.Contains("Do you want to save the changes", Ui.DialogText())
        Assert.Equal(before, CfgOf(ac))

        ac = Load()
        Ui.Run(Sub() f.txt_general_atc_type.Text = "AIRBUS")
        Ui.SelectFolder(MakeAircraft(), "Yes")
        Assert.Contains("atc_type=AIRBUS", Section(ac, "General"))

        ac = Load()
        Ui.Run(Sub() f.ToolStripMenuSettings_CFGConfirmUpdates.PerformClick())
        Try
            Assert.False(Ui.Get(Function() f.ToolStripMenuSettings_CFGConfirmUpdates.Checked))
            TypeTitleInRow2(f, "Test 737 LH")
            Ui.Run(Sub() f.txt_general_atc_model.Text = "B739")
            Ui.SelectFolder(MakeAircraft())
            Assert.Empty(Ui.Dialogs)
            Assert.Contains("title=Test 737 LH", Section(ac, "fltsim.1"))
            Assert.Contains("atc_model=B739", Section(ac, "General"))
            Assert.NotEmpty(Owls(ac))
        Finally
            Ui.Run(Sub() f.ToolStripMenuSettings_CFGConfirmUpdates.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub Rule_SaveKeepsExitsItDidNotLoadAndWritesAShipsSimCfg()
        ' An [EXITS] header (other case) is not loaded into the boxes; a save dropped it.
        Dim ac = Load(Fixtures.Cfg.Replace("[exits]", "[EXITS]"))
        Dim f = Ui.MainForm()
        Ui.Run(Sub() f.txt_general_atc_type.Text = "AIRBUS")
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.Contains("exit.0=0.4, 50.0, -5.0, 7.0, 0", CfgOf(ac))

        ' A ship's edit went to a new aircraft.cfg ("Cannot find aircraft.cfg"), sim.cfg stayed.
        Dim ship = MakeAircraft(Fixtures.Cfg.Replace("[exits]" & vbLf & "number_of_exits=1" & vbLf & "exit.0=0.4, 50.0, -5.0, 7.0, 0", ""))
        File.Move(Path.Combine(ship, "aircraft.cfg"), Path.Combine(ship, "sim.cfg"))
        Ui.SelectFolder(ship, "No")
        Assert.True(Ui.WaitFor(Function() f.DataGridView1.Rows.Count = 2))
        TypeTitleInRow2(f, "Ship 2")
        Ui.Run(Sub() Press(f.btn_Save))
        Assert.Empty(Ui.Dialogs)
        Assert.False(File.Exists(Path.Combine(ship, "aircraft.cfg")))
        Assert.Contains("title=Ship 2", CfgOf(ship, "sim.cfg"))
    End Sub
End Class
