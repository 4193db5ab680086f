Imports System.Reflection
Imports System.Drawing
Imports System.Text

''' <summary>
''' The files beside aircraft.cfg (.air type, FS9 .mdl radius, panel folders,
''' AI-removable sections, [effects], textures), each through the program's own handlers.
''' </summary>
Public Class BesideCfgTests

    ''' <summary>Loads a new fixture aircraft (a previous aircraft's edits are not saved) and returns its folder.</summary>
    Private Shared Function Load(Optional cfgText As String = Fixtures.Cfg) As String
        Dim ac = MakeAircraft(cfgText)
        Ui.SelectFolder(ac, "No")
        Ui.WaitFor(Function() Ui.MainForm().DataGridView1.Rows.Count > 0)
        Return ac
    End Function

    ''' <summary>Selects the tab page holding the control, as a click on the tab does.</summary>
    Private Shared Sub ShowTab(c As Control)
        Dim p = c.Parent
        Do Until p Is Nothing OrElse TypeOf p Is TabPage
            p = p.Parent
        Loop
        If p IsNot Nothing Then DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage)
    End Sub

    ''' <summary>Clicks the button cell: makes it current and raises CellContentClick as the grid does.</summary>
    Private Shared Sub ClickCell(grid As DataGridView, col As Integer, row As Integer)
        grid.CurrentCell = grid(If(grid.Columns(col).Visible, col, 1), row)
        grid.GetType().GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ''' <summary>Shows the control's tab and clicks it (a button or a radio button).</summary>
    Private Shared Sub Press(b As Object)
        ShowTab(b)
        b.PerformClick()
    End Sub

    Private Shared Sub Reload()
        Ui.Run(Sub()
                   ShowTab(Ui.MainForm().Btn_Reload)
                   Ui.MainForm().Btn_Reload.PerformClick()
               End Sub, "No")
        Ui.WaitFor(Function() Ui.MainForm().DataGridView1.Rows.Count > 0)
    End Sub

    ''' <summary>
    ''' What Settings > "Set default Graphic Editor..." does once its file dialog (WPF, absent on Mono)
    ''' returns a program: path in the setting and in ThisEditorPath, "Edit texture" column shown.
    ''' </summary>
    Private Shared Sub SetEditor(f As frm_AIAE, editorPath As String)
        Ui.Run(Sub()
                   AI_Aircraft_Editor.My.MySettings.Default.AIAE_AppGraphicsPath = editorPath
                   aiae_helper.ThisEditorPath = editorPath
                   aiae_helper.IsGraphicsEditor = editorPath <> ""
                   f.DataGridView2.Columns("texture_Edit").Visible = editorPath <> ""
               End Sub)
    End Sub

    Private Shared Function Rows(grid As DataGridView) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", Enumerable.Range(0, 9).Select(Function(i) CStr(r.Cells(i).Value)))).ToList()
    End Function

    ' ---- Aircraft type in the .air file ----

    <Fact>
    Public Sub TypeRadiosWriteZeroOneTwoIntoAirFileAndReloadShowsThem()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim air = Path.Combine(ac, "B737.air")
        Assert.True(Ui.Get(Function() f.opt_ac_AI.Checked))
        Ui.Run(Sub() Press(f.opt_ac_Normal))
        Assert.Equal(0, BitConverter.ToInt32(File.ReadAllBytes(air), 8))
        Ui.Run(Sub() f.opt_ac_Helicopter.PerformClick())
        Assert.Equal(1, BitConverter.ToInt32(File.ReadAllBytes(air), 8))
        Reload()
        Assert.True(Ui.Get(Function() f.opt_ac_Helicopter.Checked), "reload shows Helicopter")
        Ui.Run(Sub() Press(f.opt_ac_AI))
        Assert.Equal(2, BitConverter.ToInt32(File.ReadAllBytes(air), 8))
        Reload()
        Assert.True(Ui.Get(Function() f.opt_ac_AI.Checked), "reload shows AI")
    End Sub

    <Fact>
    Public Sub AirTypeIsTheFirstIntAfterTheHeaderOfBlock105FoundByWalkingTheRecords()
        Dim ac = MakeAircraft()
        Dim air = Path.Combine(ac, "B737.air")
        ' a record 0x001 of 4 bytes, then the type block 0x105 holding 2 (AI) at file offset 20
        File.WriteAllBytes(air, {1, 0, 0, 0, 4, 0, 0, 0, &HAA, &HBB, &HCC, &HDD, 5, 1, 0, 0, 4, 0, 0, 0, 2, 0, 0, 0})
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        Assert.True(Ui.Get(Function() f.opt_ac_AI.Checked))
        Ui.Run(Sub() Press(f.opt_ac_Normal))
        Assert.Equal(New Byte() {1, 0, 0, 0, 4, 0, 0, 0, &HAA, &HBB, &HCC, &HDD, 5, 1, 0, 0, 4, 0, 0, 0, 0, 0, 0, 0}, File.ReadAllBytes(air))
        ' no type block: the type is unknown and the removable sections are off
        File.WriteAllBytes(air, {1, 0, 0, 0, 4, 0, 0, 0, 2, 0, 0, 0})
        Reload()
        Assert.True(Ui.Get(Function() f.opt_ac_Unknown.Checked))
        Assert.False(Ui.Get(Function() f.GroupBox5.Enabled))
    End Sub

    ' ---- FS9 model radius ----

    <Fact>
    Public Sub ChangeWritesTheNewRadiusByteAndReloadShowsIt()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim mdl = Path.Combine(ac, "model", "b737.mdl")
        Assert.Equal("32", Ui.Get(Function() f.txt_AC_Radius.Text))
        Ui.Run(Sub()
                   ShowTab(f.cmd_ChangeFS9Radius)
                   f.txt_AC_NewRadius.Text = "40"
                   f.cmd_ChangeFS9Radius.PerformClick()
               End Sub, "No")
        Dim bytes = File.ReadAllBytes(mdl)
        Assert.Equal(40, bytes(28))
        Assert.Equal(Fixtures.Mdl("MDL9", 40), bytes)
        Assert.True(Ui.Get(Function() f.txt_AC_Radius.Text) = "40", "box after Change")
        ' another row of the same model shows the new radius from the model list
        Ui.Run(Sub() f.DataGridView1.CurrentCell = f.DataGridView1(1, 1))
        Assert.True(Ui.Get(Function() f.txt_AC_Radius.Text) = "40", "box on another row: " & Ui.Get(Function() f.txt_AC_Radius.Text))
        Reload()
        Assert.Equal("40", Ui.Get(Function() f.txt_AC_Radius.Text))
    End Sub

    ' ---- Hide from / show in the selection screen ----

    <Fact>
    Public Sub HideRenamesPanelToOwlPanelAndShowRenamesItBack()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub() Press(f.cmd_HideSelection))
        Assert.Contains("1 panel folder has been renamed to owl.panel*", Ui.DialogText())
        Assert.True(Directory.Exists(Path.Combine(ac, "owl.panel")))
        Assert.False(Directory.Exists(Path.Combine(ac, "panel")))
        Assert.Equal("0/1", Ui.Get(Function() f.txt_CountPanel.Text & "/" & f.txt_CountOwlPanel.Text))
        Ui.Run(Sub() f.cmd_ShowSelection.PerformClick())
        Assert.Contains("1 renamed owl.* panel folder has been restored", Ui.DialogText())
        Assert.True(Directory.Exists(Path.Combine(ac, "panel")))
        Assert.False(Directory.Exists(Path.Combine(ac, "owl.panel")))
        Assert.Equal("1/0", Ui.Get(Function() f.txt_CountPanel.Text & "/" & f.txt_CountOwlPanel.Text))
    End Sub

    ' ---- AI-removable sections ----

    <Fact>
    Public Sub RemovableSectionIsListedAndRemovedAfterABackup()
        Dim ac = Load(Fixtures.Cfg & vbCrLf & "[views]" & vbCrLf & "eyepoint=1, 2, 3" & vbCrLf)
        Dim f = Ui.MainForm()
        Assert.Equal({"[views]"}, Ui.Get(Function() f.lst_AI_removables.Items.Cast(Of String)().ToArray()))
        Ui.Run(Sub()
                   ShowTab(f.lst_AI_removables)
                   f.btn_AI_Removables_SelectAll.PerformClick()
                   f.btn_AI_Removables_DeleteSections.PerformClick()
               End Sub, "Yes")
        Dim cfg = File.ReadAllText(Path.Combine(ac, "aircraft.cfg"))
        Assert.DoesNotContain("[views]", cfg)
        Assert.DoesNotContain("eyepoint", cfg)
        Assert.Contains("[fltsim.1]", cfg)
        Dim backup = Directory.GetFiles(ac, "aircraft.cfg.*.owl").Single()
        Assert.Contains("[views]", File.ReadAllText(backup))
        Assert.Contains("Non-AI sections removed: (views)", File.ReadAllText(backup))
        Assert.Equal(0, Ui.Get(Function() f.lst_AI_removables.Items.Count))
    End Sub

    ' ---- Quick effects ----

    <Fact>
    Public Sub TickingWaterAndApplyWritesFxSprayAndListsIt()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub()
                   ShowTab(f.cmd_ApplyEffects)
                   f.chk_Effect_Water.Checked = True
                   f.cmd_ApplyEffects.PerformClick()
                   f.cmd_ApplyEffects.PerformClick()
               End Sub)
        Dim cfg = File.ReadAllText(Path.Combine(ac, "aircraft.cfg"))
        Assert.Contains("wake=fx_wake" & vbCrLf & "water=fx_spray", cfg)
        Dim listed = Function() Ui.Get(Function() String.Join(";", f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(0).Text & " " & i.SubItems(1).Text)))
        Assert.Equal("wake fx_wake;water fx_spray", listed())
        ' the next aircraft shows its own effects only, and Apply there writes no tick of the one before
        ac = Load(Fixtures.Cfg.Replace("wake=fx_wake", "dirt=fx_tchdrt"))
        Assert.Equal("dirt fx_tchdrt", listed())
        Assert.Equal("001", Ui.Get(Function() String.Join("", {f.chk_Effect_Wake, f.chk_Effect_Water, f.chk_Effect_Dirt}.Select(Function(c) If(c.Checked, "1", "0")))))
        Ui.Run(Sub() f.cmd_ApplyEffects.PerformClick())
        cfg = File.ReadAllText(Path.Combine(ac, "aircraft.cfg"))
        Assert.DoesNotContain("wake", cfg)
        Assert.DoesNotContain("water", cfg)
    End Sub

    <Fact>
    Public Sub TouchdownSizesAreExclusiveAndWriteOneKey()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim ticks = Ui.Get(Function()
                               ShowTab(f.cmd_ApplyEffects)
                               ' a click sets CheckState (Mono's Checked setter raises no CheckStateChanged)
                               f.chk_Effect_Touchdown_S.CheckState = CheckState.Checked
                               f.chk_Effect_Touchdown_L.CheckState = CheckState.Checked
                               Return String.Join("", {f.chk_Effect_Touchdown_S, f.chk_Effect_Touchdown_M, f.chk_Effect_Touchdown_L}.Select(Function(c) If(c.Checked, "1", "0")))
                           End Function)
        Assert.Equal("001", ticks)
        Ui.Run(Sub() f.cmd_ApplyEffects.PerformClick())
        Assert.Contains("touchdown=fx_nicks_tchdwn_l, 1", File.ReadAllText(Path.Combine(ac, "aircraft.cfg")))
    End Sub

    ' ---- Effect manager ----

    <Fact>
    Public Sub EffectManagerLoadsTickedEffectsAndAppliesANewOne()
        Dim ac = Load(Fixtures.Cfg.Replace("wake=fx_wake", "wake=fx_wake // wake" & vbCrLf & "concrete=fx_sparks, 1" & vbCrLf & "startup=fx_engstrt" & vbCrLf & "water=fx_spray"))
        Dim f = Ui.MainForm()
        ' "Open Effect Manager" opens the form as a dialog (closed here by the test harness)
        Ui.Run(Sub() Press(f.cmd_OpenEffects))
        Assert.Contains("Assign Effects", Ui.DialogText())
        Dim fx As frm_Effects = Nothing
        Ui.Run(Sub()
                   fx = New frm_Effects()
                   fx.Show()
                   ' "Load Effects" unticks a box whose key is not in the file and leaves its flag box (ticked for touchdown)
                   fx.chk_FSX_5.Checked = True
                   fx.cmd_Load_FSX.PerformClick()
               End Sub)
        Assert.True(Ui.Get(Function() fx.chk_FSX_1.Checked))
        Assert.Equal("fx_wake", Ui.Get(Function() fx.txt_FSX_1.Text))
        ' ", 1" ticks the flag box, a value without it unticks it
        Assert.True(Ui.Get(Function() fx.chk_FSX_4.Checked AndAlso fx.chk_FSX_R_4.Checked))
        Assert.Equal("fx_sparks", Ui.Get(Function() fx.txt_FSX_4.Text))
        Assert.True(Ui.Get(Function() fx.chk_FSX_6.Checked AndAlso Not fx.chk_FSX_R_6.Checked))
        Assert.True(Ui.Get(Function() Not fx.chk_FSX_5.Checked AndAlso fx.chk_FSX_R_5.Checked))
        Ui.Run(Sub()
                   fx.chk_FSX_3.Checked = True
                   fx.chk_FSX_5.Checked = True
                   fx.chk_FSX_2.Checked = False
                   fx.cmd_Apply_FSX.PerformClick()
               End Sub)
        Assert.Contains("The effect section has been updated", Ui.DialogText())
        ' Apply FS9 afterwards leaves the water that Apply FSX removed out
        Ui.Run(Sub() fx.cmd_Apply_FS9.PerformClick())
        Assert.DoesNotContain("water", File.ReadAllText(Path.Combine(ac, "aircraft.cfg")))
        ' The P3D tab's rain switch has no name box. It is ticked (Apply FS9 wrote 1); a click
        ' unticks it and the next one ticks it again.
        Dim click = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Ui.Run(Sub()
                   click.Invoke(fx.chk_P3D_28, {EventArgs.Empty})
                   click.Invoke(fx.chk_P3D_28, {EventArgs.Empty})
               End Sub)
        Assert.True(Ui.Get(Function() fx.chk_P3D_28.Checked), Ui.DialogText())
        Ui.Run(Sub() fx.Close())
        Dim lines = File.ReadAllLines(Path.Combine(ac, "aircraft.cfg"))
        Assert.Contains("dirt=fx_tchdrt", lines)
        Assert.Contains("wake=fx_wake", lines)
        Assert.Contains("touchdown=fx_tchdwn, 1", lines)
        Assert.Contains("concrete=fx_sparks, 1", lines)
        Assert.Contains("startup=fx_engstrt", lines)
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("="))
        Assert.Contains("wake fx_wake", Ui.Get(Function() String.Join(";", f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(0).Text & " " & i.SubItems(1).Text))))
        Assert.Contains("dirt fx_tchdrt", Ui.Get(Function() String.Join(";", f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(0).Text & " " & i.SubItems(1).Text))))
    End Sub

    ' ---- Textures ----

    <Fact>
    Public Sub TexturesTabListsTheLiveryAndLoadAllListsEveryTexture()
        Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub() f.TabControl1.SelectedTab = f.TabPage4)
        Dim shown = Ui.Get(Function() Rows(f.DataGridView2))
        Assert.Equal({"texture.KLM|body.bmp|BMP|8|4|24|False|False|None", "texture.KLM|wing.dds|DDS|8|8|4|False|False|DXT1"}, shown)
        Assert.Equal("2 texture(s)", Ui.Get(Function() f.txt_CountTextures.Text))
        Ui.Run(Sub() f.cmd_LoadTextures.PerformClick())
        Assert.Equal({"DLH|body.dds|DDS|8|8|8|True|True|DXT5", "KLM|body.bmp|BMP|8|4|24|False|False|None", "KLM|wing.dds|DDS|8|8|4|False|False|DXT1"},
                     Ui.Get(Function() Rows(f.DataGridView2)).OrderBy(Function(s) s).ToArray())
        Assert.Equal("3 texture(s)", Ui.Get(Function() f.txt_CountTextures.Text))
    End Sub

    <Fact>
    Public Sub ShowOpensTheViewerWithTheImageAndItFollowsTheSelection()
        Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub()
                   f.TabControl1.SelectedTab = f.TabPage4
                   ClickCell(f.DataGridView2, 10, 0)
               End Sub)
        Dim viewer = Ui.Get(Function() Application.OpenForms.OfType(Of frm_textureViewer)().Single())
        Assert.Equal("Texture Viewer - body.bmp (8 x 4)", Ui.Get(Function() viewer.Text))
        Assert.Equal(Color.FromArgb(128, 128, 128).ToArgb(), Ui.Get(Function() CType(viewer.PictureBox1.Image, Bitmap).GetPixel(1, 1).ToArgb()))
        Ui.Run(Sub() f.DataGridView2.CurrentCell = f.DataGridView2(1, 1))
        Assert.Equal("Texture Viewer - wing.dds (8 x 8)", Ui.Get(Function() viewer.Text))
        ' "Load all textures" and another aircraft row fill every row while the viewer is open, which shows the first
        Ui.Run(Sub() f.cmd_LoadTextures.PerformClick())
        Assert.True(Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of frm_LoadScreen)().Any()), "loading window closed")
        Assert.Equal({"DLH|body.dds", "KLM|body.bmp", "KLM|wing.dds"}, Ui.Get(Function() Rows(f.DataGridView2)).Select(Function(r) r.Substring(0, 12)).OrderBy(Function(r) r).ToArray())
        Assert.StartsWith("Texture Viewer - " & Ui.Get(Function() CStr(f.DataGridView2(1, 0).Value)) & " (", Ui.Get(Function() viewer.Text))
        Ui.Run(Sub() f.DataGridView2.CurrentCell = f.DataGridView2(1, 1))
        Assert.StartsWith("Texture Viewer - " & Ui.Get(Function() CStr(f.DataGridView2(1, 1).Value)) & " (", Ui.Get(Function() viewer.Text))
        Ui.Run(Sub() f.DataGridView1.CurrentCell = f.DataGridView1(1, 1))
        Assert.Equal({"texture.DLH|body.dds|DDS|8|8|8|True|True|DXT5"}, Ui.Get(Function() Rows(f.DataGridView2)))
        Assert.Equal("Texture Viewer - body.dds (8 x 8)", Ui.Get(Function() viewer.Text))
        Ui.Run(Sub() viewer.Close())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTextureFileAndItsRow()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub()
                   f.TabControl1.SelectedTab = f.TabPage4
                   ClickCell(f.DataGridView2, 12, 0)
               End Sub, "Yes")
        Assert.False(File.Exists(Path.Combine(ac, "texture.KLM", "body.bmp")))
        Assert.True(File.Exists(Path.Combine(ac, "texture.KLM", "wing.dds")))
        Assert.Equal("1 texture(s)", Ui.Get(Function() f.txt_CountTextures.Text))
        Assert.Equal("wing.dds", Ui.Get(Function() CStr(f.DataGridView2(1, 0).Value)))
    End Sub

    <Fact>
    Public Sub EditStartsTheConfiguredEditorWithTheTexturePath()
        Dim script = Path.Combine(NewFolder("editor"), "editor.sh")
        Dim argsFile = script & ".args"
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > '" & argsFile & "'" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Try
            SetEditor(f, script)
            Ui.Run(Sub()
                       f.TabControl1.SelectedTab = f.TabPage4
                       ClickCell(f.DataGridView2, 11, 0)
                   End Sub)
            Dim until = DateTime.Now.AddSeconds(10)
            Do Until File.Exists(argsFile) OrElse DateTime.Now > until
                Threading.Thread.Sleep(100)
            Loop
            ' the editor gets the row's texture path with this system's separator, a path that exists here
            Assert.Equal(Path.Combine(ac, "texture.KLM", "body.bmp"), File.ReadAllText(argsFile).TrimEnd(ChrW(10)))
        Finally
            SetEditor(f, "")
        End Try
    End Sub

    ' ---- the header reading the texture grid rests on ----

    <Fact>
    Public Sub TextureGridReadsBmpAndDdsHeadersAndReportsUnreadableFiles()
        Dim ac = MakeAircraft()
        Dim t = Path.Combine(ac, "texture.KLM")
        ' 32-bit BMP: bit count at 28 → alpha; a DXT3 DDS with 3 mips; a file that is no image
        Dim bmp32 = Fixtures.Bmp(2, 2) : bmp32(28) = 32
        File.WriteAllBytes(Path.Combine(t, "alpha.bmp"), bmp32)
        File.WriteAllBytes(Path.Combine(t, "mips.dds"), Fixtures.Dds("DXT3", 16, 4, 3))
        File.WriteAllBytes(Path.Combine(t, "broken.bmp"), Encoding.ASCII.GetBytes("not an image"))
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        Ui.Run(Sub() f.TabControl1.SelectedTab = f.TabPage4)
        Assert.Contains("Invalid bitmap file: broken.bmp", Ui.DialogText())
        Dim shown = Ui.Get(Function() Rows(f.DataGridView2))
        Assert.Contains("texture.KLM|alpha.bmp|BMP|2|2|32|False|True|None", shown)
        Assert.Contains("texture.KLM|mips.dds|DDS|16|4|8|True|True|DXT3", shown)
        Assert.Equal(4, shown.Count)
        ' "Load all textures" reports it too and lists every other texture.
        Ui.Run(Sub() f.cmd_LoadTextures.PerformClick())
        Assert.Contains("Invalid bitmap file: broken.bmp", Ui.DialogText())
        Assert.Equal(5, Ui.Get(Function() Rows(f.DataGridView2)).Count)
    End Sub
End Class
