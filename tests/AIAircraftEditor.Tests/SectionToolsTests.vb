''' <summary>
''' The grid's context menu and the Tools menu acting on the loaded
''' aircraft.cfg as a whole (delete, renumber, sort, key order, delete keys, find, copy, comments,
''' grid columns), on an aircraft with sections [fltsim.0], [fltsim.1], [fltsim.5].
''' </summary>
Public Class SectionToolsTests
    ' The fixture's general sections behind three variations numbered 0, 1, 5, with comments behind keys.
    Private Shared ReadOnly Cfg3 As String =
"// test aircraft
[fltsim.0]
title=Test 737 KLM // KLM livery
sim=B737
model=
texture=KLM
atc_id=PH-BXA ; registration
atc_airline=KLM
ui_type=737-800

[fltsim.1]
title=Test 737 DLH
sim=B737
model=
texture=DLH
atc_id=D-ABCD
atc_airline=Lufthansa
ui_type=737-800 // short body

[fltsim.5]
title=Test 737 SAS
sim=B737
model=
texture=SAS
atc_id=SE-RER
atc_airline=Scandinavian
ui_type=737-800

" & Fixtures.Cfg.Substring(Fixtures.Cfg.IndexOf("[General]"))

    ''' <summary>Writes the aircraft (plus texture.SAS), loads it and waits for its rows.</summary>
    Private Shared Function Load(Optional cfgText As String = Nothing) As String
        Dim ac = MakeAircraft(If(cfgText, Cfg3))
        Directory.CreateDirectory(Path.Combine(ac, "texture.SAS"))
        File.WriteAllBytes(Path.Combine(ac, "texture.SAS", "body.bmp"), Bmp(8, 4))
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        ' Waits until the grid has one row per "[fltsim." header line in the written file (three
        ' for Cfg3). The dialog text is the failure message, so a box that stopped the load shows
        ' up in the test output.
        Assert.True(Ui.WaitFor(Function() f.DataGridView1.Rows.Count = CountHeaders(ac)), Ui.DialogText())
        Return ac
    End Function

    ''' <summary>
    ''' Counts only lines that start with "[fltsim." in lower case at column 0, so an indented or
    ''' "[FLTSIM." header is not counted.
    ''' </summary>
    Private Shared Function CountHeaders(ac As String) As Integer
        Return CfgLines(ac).Count(Function(l) l.StartsWith("[fltsim."))
    End Function

    ''' <summary>
    ''' Reads the file again on every call, so each assertion sees what the last tool wrote to disk
    ''' rather than the grid's copy.
    ''' </summary>
    Private Shared Function CfgLines(ac As String) As String()
        Return File.ReadAllLines(Path.Combine(ac, "aircraft.cfg"))
    End Function

    ''' <summary>
    ''' Each tool that rewrites aircraft.cfg is expected to leave one "aircraft.cfg.*.owl" file
    ''' beside it. Two format runs give 2, and a refused tool gives 0.
    ''' </summary>
    Private Shared Function Backups(ac As String) As Integer
        Return Directory.GetFiles(ac, "aircraft.cfg.*.owl").Length
    End Function

    ''' <summary>The value of key in section [name] of the file, "" if missing.</summary>
    Private Shared Function Key(ac As String, section As String, name As String) As String
        ' Set at each header line, so keys are looked up only between "[section]" and the next
        ' header. Headers must start at column 0 to be seen.
        Dim inside = False
        For Each l In CfgLines(ac)
            ' The header match ignores case, but the key name must match exactly, followed by "=".
            ' The Continue keeps a header line from ever being read as a key.
            If l.StartsWith("[") Then inside = l.Equals("[" & section & "]", StringComparison.OrdinalIgnoreCase) : Continue For
            ' Returns the first match with everything after "=", comments included. For example,
            ' title in fltsim.0 of Cfg3 gives "Test 737 KLM // KLM livery".
            If inside AndAlso l.StartsWith(name & "=") Then Return l.Substring(name.Length + 1)
        Next
        Return ""
    End Function

    Private Shared Function Titles() As String()
        ' Cells 1 and 2 hold the section number and title, giving entries such as "0:Test 737
        ' KLM". The grid title shows no trailing comment, unlike Key.
        Return Ui.Get(Function() Ui.MainForm().DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value) & ":" & CStr(r.Cells(2).Value)).ToArray())
    End Function

    ''' <summary>The Log Viewer lines that name this aircraft's aircraft.cfg.</summary>
    Private Shared Function LogLines(ac As String) As String()
        ' Matching the path inside «…» keeps log lines left by earlier tests on other aircraft
        ' folders out of the result.
        Return Ui.Get(Function() AI_Aircraft_Editor.My.MyProject.Forms.frm_LogViewer.txt_error_log.Lines.Where(Function(l) l.Contains("«" & ac & "\aircraft.cfg»")).ToArray())
    End Function

    ''' <summary>The details below the grid show the current row.</summary>
    Private Shared Sub DetailsShowCurrentRow()
        ' Compares the current row's title cell with the title text box, which shows the title
        ' without its comment.
        Assert.Equal(Ui.Get(Function() CStr(Ui.MainForm().DataGridView1.CurrentRow.Cells(2).Value)), Ui.Get(Function() Ui.MainForm().txt_title.Text))
    End Sub

    Private Shared Sub SetCurrentRow(row As Integer)
        Ui.Run(Sub() Ui.MainForm().DataGridView1.CurrentCell = Ui.MainForm().DataGridView1.Rows(row).Cells(2))
    End Sub

    <Fact>
    Public Sub DeleteCurrentSectionRenumbersBacksUpAndReloads()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        SetCurrentRow(0)
        SetCurrentRow(1)
        ' With nothing ticked, the menu text names the current row's own section number.
        Assert.Equal("Delete [fltsim.1] section", Ui.Get(Function() f.ToolStripGrid_DeleteSection.Text))
        Ui.Run(Sub() f.ToolStripGrid_DeleteSection.PerformClick(), "Yes")
        Assert.Contains("Do you really want to delete", Ui.DialogText())
        ' Deleting [fltsim.1] of 0, 1, 5 leaves KLM and SAS, renumbered without gaps: SAS moves
        ' from 5 to 1.
        Assert.Equal({"[fltsim.0]", "[fltsim.1]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        ' The untouched section keeps its trailing comment in the file.
        Assert.Equal("Test 737 KLM // KLM livery", Key(ac, "fltsim.0", "title"))
        Assert.Equal("Test 737 SAS", Key(ac, "fltsim.1", "title"))
        Assert.Equal(1, Backups(ac))
        Assert.Equal({"0:Test 737 KLM", "1:Test 737 SAS"}, Titles())
        DetailsShowCurrentRow()
    End Sub

    <Fact>
    Public Sub DeleteTickedSectionsRemovesAllTickedRows()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        ' Ticking the "Sel." box as a click does (CellClick sets the value of the current row).
        For Each r In {0, 2}
            Ui.Run(Sub()
                       f.DataGridView1.CurrentCell = f.DataGridView1.Rows(r).Cells(0)
                       f.DataGridView1.Rows(r).Cells(0).Value = True
                   End Sub)
        Next
        ' Once any row is ticked, the menu item switches to the plural text and acts on all ticked
        ' rows instead of the current row.
        Assert.Equal("Delete selected [fltsim.x] sections", Ui.Get(Function() f.ToolStripGrid_DeleteSection.Text))
        Ui.Run(Sub() f.ToolStripGrid_DeleteSection.PerformClick(), "Yes")
        Assert.Equal({"[fltsim.0]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        ' Only DLH survives, renumbered from 1 to 0.
        Assert.Equal("Test 737 DLH", Key(ac, "fltsim.0", "title"))
        Assert.Equal({"0:Test 737 DLH"}, Titles())
    End Sub

    ' A section without a texture key deletes no folder; a ticked row whose texture already
    ' names its "texture." folder deletes that folder.
    <Fact>
    Public Sub DeleteSectionAndTextureFolderRemovesBoth()
        ' Inserts a [fltsim.4] "Plain" section with no texture key before [fltsim.5], and makes
        ' SAS's texture value name its folder, "texture.SAS". Grid rows are then 0 KLM, 1 DLH, 4
        ' Plain, 5 SAS.
        Dim ac = Load(Cfg3.Replace("[fltsim.5]", "[fltsim.4]" & vbLf & "title=Test 737 Plain" & vbLf & "sim=B737" & vbLf & vbLf & "[fltsim.5]").Replace("texture=SAS", "texture=texture.SAS"))
        Dim f = Ui.MainForm()
        ' Row 0 is KLM with texture=KLM. Its texture.KLM folder goes, DLH's folder stays, and the
        ' remaining rows renumber to 0, 1, 2.
        SetCurrentRow(0)
        Ui.Run(Sub() f.ToolStripGrid_DeleteSectionTexture.PerformClick(), "Yes")
        Assert.DoesNotContain("not found", Ui.DialogText())
        Assert.False(Directory.Exists(Path.Combine(ac, "texture.KLM")))
        Assert.True(Directory.Exists(Path.Combine(ac, "texture.DLH")))
        Assert.Equal({"0:Test 737 DLH", "1:Test 737 Plain", "2:Test 737 SAS"}, Titles())
        Assert.Equal(1, Backups(ac))
        DetailsShowCurrentRow()
        ' Row 1 is now Plain, which has no texture key. The aircraft's own files such as B737.air
        ' must survive.
        SetCurrentRow(1)
        Ui.Run(Sub() f.ToolStripGrid_DeleteSectionTexture.PerformClick(), "Yes")
        Assert.True(File.Exists(Path.Combine(ac, "B737.air")))
        Assert.Equal({"0:Test 737 DLH", "1:Test 737 SAS"}, Titles())
        ' After Plain is gone, row 1 is SAS. Ticking it checks the ticked-row path, where the
        ' texture value already equals the folder name.
        Ui.Run(Sub()
                   f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(0)
                   f.DataGridView1.Rows(1).Cells(0).Value = True
               End Sub)
        Ui.Run(Sub() f.ToolStripGrid_DeleteSectionTexture.PerformClick(), "Yes")
        Assert.False(Directory.Exists(Path.Combine(ac, "texture.SAS")))
        Assert.Equal({"0:Test 737 DLH"}, Titles())
    End Sub

    <Fact>
    Public Sub RenumberAsSortedTurns015Into012()
        Dim ac = Load()
        Ui.Run(Sub() Ui.MainForm().ToolStripGrid_RenumberSections.PerformClick())
        ' Renumbering 0, 1, 5 gives 0, 1, 2 in grid order. SAS, formerly 5, becomes 2.
        Assert.Contains("All [fltsim.x] sections have been renumbered", Ui.DialogText())
        Assert.Equal({"[fltsim.0]", "[fltsim.1]", "[fltsim.2]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        Assert.Equal("Test 737 SAS", Key(ac, "fltsim.2", "title"))
        Assert.Equal(1, Backups(ac))
        Assert.Equal({"0:Test 737 KLM", "1:Test 737 DLH", "2:Test 737 SAS"}, Titles())
        ' Exactly one log line must report the renumber for this file.
        Assert.Single(LogLines(ac), Function(l) l.EndsWith("has been renumbered as sorted"))
    End Sub

    <Fact>
    Public Sub SortPutsSectionsAndKeysInOrder()
        ' Puts a new [General] at the top and renames the fixture's own [General] to [Unknown].
        ' This checks that sorting moves fltsim sections ahead of [General] and places the unknown
        ' section last.
        Dim ac = Load("[General]" & vbLf & "atc_type=BOEING" & vbLf & vbLf & Cfg3.Replace("[General]", "[Unknown]"))
        Ui.Run(Sub() Ui.MainForm().ToolStripGrid_SortSections.PerformClick())
        Assert.Contains("All [fltsim.x] sections have been sorted", Ui.DialogText())
        Assert.Contains(LogLines(ac), Function(l) l.EndsWith("has been sorted"))
        ' Sorting keeps the section numbers 0, 1, 5, so nothing may be logged as renumbered.
        Assert.DoesNotContain(LogLines(ac), Function(l) l.Contains("renumbered"))
        Dim headers = CfgLines(ac).Where(Function(l) l.StartsWith("[")).ToArray()
        Assert.Equal({"[fltsim.0]", "[fltsim.1]", "[fltsim.5]", "[General]", "[Effects]", "[airplane_geometry]", "[exits]", "[Radios]", "[Unknown]"}, headers)
        Dim lines = CfgLines(ac).ToList()
        Dim first = lines.IndexOf("[fltsim.0]")
        ' The seven keys of [fltsim.0] follow the key sort order title, model, texture, sim,
        ' ui_type, atc_airline, atc_id. Each comment stays on its own key's line.
        Assert.Equal({"title=Test 737 KLM // KLM livery", "model=", "texture=KLM", "sim=B737", "ui_type=737-800", "atc_airline=KLM", "atc_id=PH-BXA ; registration"}, lines.Skip(first + 1).Take(7).ToArray())
    End Sub
    <Fact>
    Public Sub KeySortOrderMovesTextureFirstForTheNextSort()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        ' Opens the settings dialog only to check its caption, then cancels it. The real edit
        ' below uses a separate frm_SortKeys instance.
        Ui.Run(Sub() f.ToolStripMenuSettings_KeySortOrder.PerformClick(), "Cancel")
        Assert.Contains("Sort order of the [fltsim.x] keys", Ui.DialogText())
        ' Snapshots all 24 key-sort settings so the Finally block can restore them for the other
        ' tests, since Save persists them.
        Dim before = Ui.Get(Function() Enumerable.Range(1, 24).Select(Function(n) CStr(Settings("AIA_KeySort_" & n))).ToArray())
        Try
            Ui.Run(Sub()
                       Dim k As New frm_SortKeys
                       k.Show()
                       k.ListBox1.SelectedItem = "texture"
                       ' Texture starts third, after title and model. Two moves up bring it to the
                       ' top, pushing title and model down one place each.
                       k.btnUp.PerformClick()
                       k.btnUp.PerformClick()
                       k.btnSave.PerformClick()
                   End Sub)
            Assert.Equal({"texture", "title", "model", "sim"}, Ui.Get(Function() Enumerable.Range(1, 4).Select(Function(n) CStr(Settings("AIA_KeySort_" & n))).ToArray()))
            Ui.Run(Sub() f.ToolStripGrid_SortSections.PerformClick())
            Dim lines = CfgLines(ac).ToList()
            For Each n In {0, 1, 5}
                ' The next sort applies the saved order in every section: texture first, title
                ' second.
                Assert.StartsWith("texture=", lines(lines.IndexOf("[fltsim." & n & "]") + 1))
                Assert.StartsWith("title=", lines(lines.IndexOf("[fltsim." & n & "]") + 2))
            Next
        Finally
            Ui.Run(Sub()
                       For n = 1 To 24 : Settings("AIA_KeySort_" & n) = before(n - 1) : Next
                       Settings.Save()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteKeysRemovesTheTickedKeyFromEverySection()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        ' The menu click is only checked for its caption and cancelled. The deletion is driven
        ' through a separate frm_DeleteKeys instance.
        Ui.Run(Sub() f.ToolStripMenuTools_DeleteKeys.PerformClick(), "Cancel")
        Assert.Contains("Delete [fltsim.x] keys", Ui.DialogText())
        Ui.Run(Sub()
                   Dim d As New frm_DeleteKeys
                   d.Show()
                   ' The list holds each key name once, sorted alphabetically, although all three
                   ' sections carry every key.
                   Assert.Equal({"atc_airline", "atc_id", "model", "sim", "texture", "title", "ui_type"}, d.CheckedListBox1.Items.Cast(Of String)().ToArray())
                   d.CheckedListBox1.SetItemChecked(d.CheckedListBox1.Items.IndexOf("atc_id"), True)
                   d.btnDelete.PerformClick()
               End Sub, "Yes", "OK")
        Assert.Contains("(atc_id)", Ui.DialogText())
        Assert.DoesNotContain(CfgLines(ac), Function(l) l.StartsWith("atc_id"))
        Assert.Equal("Lufthansa", Key(ac, "fltsim.1", "atc_airline"))
        Assert.Equal(1, Backups(ac))
        ' After the reload the grid's atc_id column is empty, and the other key atc_airline is
        ' untouched in the file.
        Assert.Equal("", Ui.Get(Function() CStr(f.DataGridView1.Rows(0).Cells("atc_id").Value)))
    End Sub

    <Fact>
    Public Sub CtrlFAndFindSelectTheMatchingRow()
        Load()
        Dim f = Ui.MainForm()
        Try
            Ui.InputText = "DLH"
            ' Calls the protected OnKeyDown by reflection so the form handles Ctrl+F as if it were
            ' typed. Ui.InputText supplies "DLH" as the search text, and "No" declines the "Search
            ' next?" prompt.
            Ui.Run(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {New KeyEventArgs(Keys.Control Or Keys.F)}), "OK", "No")
            Assert.Contains("Search next?", Ui.DialogText())
            Assert.Equal(1, Ui.Get(Function() f.DataGridView1.CurrentRow.Index))
            Assert.Equal("Test 737 DLH", Ui.Get(Function() f.txt_title.Text))
            Ui.InputText = "SAS"
            ' The menu Find does the same search as Ctrl+F and moves the current row to SAS, row
            ' 2.
            Ui.Run(Sub() f.ToolStripGrid_Find.PerformClick(), "OK", "No")
            Assert.Equal(2, Ui.Get(Function() f.DataGridView1.CurrentRow.Index))
            Assert.Equal("Test 737 SAS", Ui.Get(Function() f.txt_title.Text))
        Finally
            ' Clears the injected input text so later input boxes in other tests do not receive
            ' it.
            Ui.InputText = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub CopyPutsHeaderAndRowsOnTheClipboard()
        Load()
        Dim f = Ui.MainForm()
        Ui.Run(Sub() f.ToolStripGrid_CopyClipboard.PerformClick())
        ' TrimEnd drops the final line break, so the text splits into the header plus one line per
        ' grid row (4 for Cfg3). Both CRLF and LF are accepted.
        Dim lines = Ui.Get(Function() Clipboard.GetText()).TrimEnd().Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Assert.Equal(4, lines.Length)
        Assert.StartsWith("Sel.|[fltsim.x]|title|model|texture|sim|", lines(0))
        ' Cells are joined with "|". lines(1) is KLM, so DLH is lines(2), with its number 1 in the
        ' second cell.
        Assert.Contains("|1|Test 737 DLH|model|DLH|B737|", lines(2))
        SetCurrentRow(2)
        Ui.Run(Sub() f.ToolStripGrid_CopyRowClipboard.PerformClick())
        Dim row = Ui.Get(Function() Clipboard.GetText())
        Assert.Contains("|5|Test 737 SAS|model|SAS|B737|", row)
        ' Copying a single row yields one line with no line break.
        Assert.DoesNotContain(vbLf, row)
    End Sub

    <Fact>
    Public Sub RemoveAllCommentsKeepsKeysAndDropsComments()
        Dim ac = Load()
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuTools_RemoveAllComments.PerformClick(), "Yes", "OK")
        Assert.Contains("Really remove all comments", Ui.DialogText())
        Assert.DoesNotContain(CfgLines(ac), Function(l) l.Contains("//") OrElse l.Contains(";"))
        Assert.Equal("[fltsim.0]", CfgLines(ac)(0))
        Assert.Equal("Test 737 KLM", Key(ac, "fltsim.0", "title"))
        ' Both "//" and ";" comments go, along with the space before them: "PH-BXA ; registration"
        ' becomes "PH-BXA".
        Assert.Equal("PH-BXA", Key(ac, "fltsim.0", "atc_id"))
        Assert.Equal("737-800", Key(ac, "fltsim.1", "ui_type"))
        Assert.Equal(1, Backups(ac))
    End Sub

    <Fact>
    Public Sub FormatAlignsCommentsAtTheChosenColumnAndSeparator()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Try
            ' The injected "60" answers the column input box, and the menu text shows the new
            ' column.
            Ui.InputText = "60"
            Ui.Run(Sub() f.ToolStripMenuSettings_AppCommentColumn.PerformClick())
            Assert.Equal("Comments aligned at column: 60", Ui.Get(Function() f.ToolStripMenuSettings_AppCommentColumn.Text))
            Ui.Run(Sub() f.ToolStripMenuTools_FormatComments.PerformClick(), "Yes", "OK")
            Assert.Contains("Format this aircraft.cfg?", Ui.DialogText())
            ' Three key lines carry comments: the KLM title, the KLM atc_id and the DLH ui_type.
            ' Each value is padded to 60 characters so "// " starts at index 60.
            Dim commented = CfgLines(ac).Where(Function(l) l.Contains("=") AndAlso (l.Contains("//") OrElse l.Contains(";"))).ToArray()
            Assert.Equal(3, commented.Length)
            Assert.All(commented, Sub(l) Assert.Equal(60, l.IndexOf("// ")))
            Assert.Contains("title=Test 737 KLM".PadRight(60) & "// KLM livery", commented)
            ' The ";" comment is rewritten with the current "//" separator.
            Assert.Contains("atc_id=PH-BXA".PadRight(60) & "// registration", commented)
            Assert.Equal("// test aircraft", CfgLines(ac)(0))

            ' The second click switches the separator to semicolon. A second format then turns
            ' every key comment into "; …" and leaves a second backup.
            Ui.Run(Sub() f.ToolStripMenuSettings_AppCommentSeparator.PerformClick())
            Assert.Contains("semicolon", Ui.DialogText())
            Ui.Run(Sub() f.ToolStripMenuTools_FormatComments.PerformClick(), "Yes", "OK")
            Assert.Contains("ui_type=737-800".PadRight(60) & "; short body", CfgLines(ac))
            Assert.DoesNotContain(CfgLines(ac), Function(l) l.Contains("=") AndAlso l.Contains("//"))
            Assert.Equal(2, Backups(ac))
            Assert.Equal("Test 737 KLM", Ui.Get(Function() f.txt_title.Text))
        Finally
            ' Resets the column to 140. The separator item is clicked only if it is still ";",
            ' because each click switches it.
            Ui.InputText = "140"
            Ui.Run(Sub()
                       f.ToolStripMenuSettings_AppCommentColumn.PerformClick()
                       If CStr(Settings("AIAE_AppCommentSeparator")) = ";" Then f.ToolStripMenuSettings_AppCommentSeparator.PerformClick()
                   End Sub)
            Ui.InputText = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub HiddenGridColumnStaysHiddenAfterRestart()
        Load()
        ' Only the dialog's caption is checked here. The hiding itself is done through a separate
        ' frm_AIAEGridConfig instance.
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuSettings_DisplayColumns.PerformClick(), "Close")
        Assert.Contains("Select which datagrid columns should be hidden", Ui.DialogText())
        Try
            Ui.Run(Sub()
                       Dim g As New frm_AIAEGridConfig
                       g.Show()
                       ' Ticking a name in the list hides that column. Only atc_id is hidden, and
                       ' atc_airline stays visible.
                       Dim i = g.CheckedListBox1.Items.IndexOf("atc_id")
                       g.CheckedListBox1.SetItemChecked(i, True)
                       g.CheckedListBox1.SelectedIndex = i
                       g.btnSaveClose.PerformClick()
                   End Sub)
            Assert.False(Ui.Get(Function() Ui.MainForm().DataGridView1.Columns("atc_id").Visible))
            Assert.True(Ui.Get(Function() Ui.MainForm().DataGridView1.Columns("atc_airline").Visible))
            ' A restart: on exit the settings are saved and the watchdog deleted (FormClosing);
            ' a new main window reads the settings again.
            Ui.Run(Sub()
                       Settings.Save()
                       Settings.Reload()
                       File.Delete(Path.Combine(Path.GetTempPath(), "aiae_watchdog.log"))
                   End Sub)
            ' Load writes and selects the aircraft again, so the new window builds its grid from
            ' the settings reloaded above.
            Ui.NewMainForm()
            Load()
            Assert.False(Ui.Get(Function() Ui.MainForm().DataGridView1.Columns("atc_id").Visible))
            Assert.True(Ui.Get(Function() Ui.MainForm().DataGridView1.Columns("title").Visible))
        Finally
            Ui.Run(Sub()
                       ' Clears the saved hide flag and shows the column again, so later tests see
                       ' all columns.
                       Settings("AIAE_grid_atc_id") = False
                       Settings.Save()
                       Ui.MainForm().DataGridView1.Columns("atc_id").Visible = True
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub GridConfigSelectAllHidesModelToDescriptionAndNoneShowsThem()
        Load()
        Dim f = Ui.MainForm()
        ' Joins the names of the visible columns in grid order, so two snapshots can be compared
        ' as strings.
        Dim visible = Function() Ui.Get(Function() String.Join(",", f.DataGridView1.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Select(Function(c) c.Name)))
        Dim all = visible()
        Ui.Run(Sub()
                   Dim g As New frm_AIAEGridConfig
                   g.Show()
                   g.btnAll.PerformClick()
                   g.btnClose.PerformClick()
               End Sub)
        ' "All" hides every column from model onward. Only the tick box, number and title columns
        ' stay visible, even though the form was closed rather than saved.
        Assert.Equal("chk,number,title", visible())
        Ui.Run(Sub()
                   Dim g As New frm_AIAEGridConfig
                   g.Show()
                   g.btnNone.PerformClick()
                   g.btnClose.PerformClick()
               End Sub)
        ' "None" restores exactly the column set captured before.
        Assert.Equal(all, visible())
    End Sub

    ' ---- refusal while edits are pending ----
    <Fact>
    Public Sub ToolsRefuseWhileEditsArePending()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        Dim before = File.ReadAllText(Path.Combine(ac, "aircraft.cfg"))
        ' Typing into a detail box is enough to leave an unsaved edit.
        Ui.Run(Sub() f.txt_ui_type.Text = "737-900")
        Ui.Run(Sub() f.ToolStripGrid_RenumberSections.PerformClick())
        Assert.Contains("You need to save changed data before you can renumber sections", Ui.DialogText())
        Ui.Run(Sub() f.ToolStripGrid_SortSections.PerformClick())
        Assert.Contains("You need to save changed data before you can sort section values", Ui.DialogText())
        ' Format's own confirmation is answered "Yes" so that its check for pending edits is
        ' reached.
        Ui.Run(Sub() f.ToolStripMenuTools_FormatComments.PerformClick(), "Yes")
        Assert.Contains("You need to save changed data before you can format comments", Ui.DialogText())
        Ui.Run(Sub()
                   Dim d As New frm_DeleteKeys
                   d.Show()
                   d.CheckedListBox1.SetItemChecked(0, True)
                   d.btnDelete.PerformClick()
                   d.Close()
               End Sub)
        Assert.Contains("You need to save changed data before you can delete keys", Ui.DialogText())
        ' None of the refused tools touched the file or made a backup.
        Assert.Equal(before, File.ReadAllText(Path.Combine(ac, "aircraft.cfg")))
        Assert.Equal(0, Backups(ac))
        ' Selecting the folder again, with the same "No" answer Load uses, leaves the window on a
        ' freshly loaded aircraft.
        Ui.SelectFolder(ac, "No")
    End Sub

    ' ---- rules ----
    <Fact>
    Public Sub RenumberAsSortedFollowsGridOrderDeleteFollowsFileOrder()
        ' Swaps two numbers through an unused 9. KLM becomes [fltsim.5] and SAS becomes
        ' [fltsim.0], while the file order stays KLM, DLH, SAS.
        Dim cfg = Cfg3.Replace("[fltsim.5]", "[fltsim.9]").Replace("[fltsim.0]", "[fltsim.5]").Replace("[fltsim.9]", "[fltsim.0]")
        ' File order now: [fltsim.5] KLM, [fltsim.1] DLH, [fltsim.0] SAS; the grid lists them by number.
        Dim ac = Load(cfg)
        Assert.Equal({"0:Test 737 SAS", "1:Test 737 DLH", "5:Test 737 KLM"}, Titles())
        ' Renumbering follows grid order: SAS 0→0, DLH 1→1, KLM 5→2. The sections stay where they
        ' are in the file, so the headers read 2, 1, 0.
        Ui.Run(Sub() Ui.MainForm().ToolStripGrid_RenumberSections.PerformClick())
        Assert.Equal({"[fltsim.2]", "[fltsim.1]", "[fltsim.0]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        Assert.StartsWith("Test 737 KLM", Key(ac, "fltsim.2", "title"))
        ' After a delete the rest is numbered in file order: SAS (grid row 0) goes, KLM becomes 0.
        SetCurrentRow(0)
        Ui.Run(Sub() Ui.MainForm().ToolStripGrid_DeleteSection.PerformClick(), "Yes")
        Assert.StartsWith("Test 737 KLM", Key(ac, "fltsim.0", "title"))
        Assert.Equal("Test 737 DLH", Key(ac, "fltsim.1", "title"))
    End Sub

    <Fact>
    Public Sub SortOrdersKeysByTheirSettingsOthersAfterwardsUpperCaseHeadersKeepTheirKeys()
        ' Calls cls_SortIni directly on a hand-written file, without the grid.
        Dim ac = NewFolder("sort")
        Dim cfgFile = Path.Combine(ac, "aircraft.cfg")
        File.WriteAllText(cfgFile, String.Join(vbCrLf, {"[zeta]", "z=1", "[FLTSIM.1]", "sim=a", "title=b", "[fltsim.0]", "sim=B737", "// note", "foo=bar",
            "ui_typerole=x", "ui_type=y", "atc_id_color=z", "atc_id=w", "title=t", "", "[alpha]", "[General]", "atc_type=BOEING"}))
        Ui.Run(Sub() Call New cls_SortIni().SortIni(cfgFile))
        ' In [fltsim.0], title and sim come first. ui_typerole stays ahead of ui_type, and
        ' atc_id_color ahead of atc_id. The comment line and the unknown foo key follow last, and
        ' the blank line stays at the section end. [FLTSIM.1] keeps its key order. Sections end as
        ' fltsim ones, [General], then [alpha] and [zeta].
        Assert.Equal({"[fltsim.0]", "title=t", "sim=B737", "ui_typerole=x", "ui_type=y", "atc_id_color=z", "atc_id=w", "// note", "foo=bar", "",
                      "[FLTSIM.1]", "sim=a", "title=b", "[General]", "atc_type=BOEING", "[alpha]", "[zeta]", "z=1"}, File.ReadAllLines(cfgFile))
        ' An indented header stays above its keys.
        File.WriteAllText(cfgFile, String.Join(vbCrLf, {"[General]", "atc_type=BOEING", "  [fltsim.0]", "sim=B737", "title=t"}))
        ' The header is matched despite its leading spaces and stays above its keys, which are
        ' sorted as usual.
        Ui.Run(Sub() Call New cls_SortIni().SortIni(cfgFile))
        Assert.Equal({"  [fltsim.0]", "title=t", "sim=B737", "[General]", "atc_type=BOEING"}, File.ReadAllLines(cfgFile))
    End Sub

    <Fact>
    Public Sub RemoveAllCommentsCutsAtSlashesFirstDropsStrayLinesAndBlankRuns()
        ' Adds a whole comment line, a value with both ";" and "//", a line that is neither key
        ' nor header, and a run of blank lines inside the fixture's [General].
        Dim ac = Load(Cfg3.Replace("atc_model=B738", "; a comment line" & vbLf & "atc_model=B738 ; a // b" & vbLf & "stray text" & vbLf & vbLf & vbLf))
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuTools_RemoveAllComments.PerformClick(), "Yes", "OK")
        Dim lines = CfgLines(ac).ToList()
        Dim general = lines.IndexOf("[General]")
        ' The value is cut at "//" and trailing spaces are trimmed, leaving "B738 ; a". The
        ' comment line and stray line are dropped, and the blank run shrinks to one blank line.
        Assert.Equal({"[General]", "atc_type=BOEING", "atc_model=B738 ; a", "", "[airplane_geometry]"}, lines.Skip(general).Take(5).ToArray())
        Assert.DoesNotContain(lines, Function(l) l.Contains("stray"))
    End Sub

    <Fact>
    Public Sub FormatKeepsHeadersAndCommentLinesAndOneSpaceBehindLongValues()
        ' The value is 72 characters, past column 50, so its comment can only follow after a
        ' single space.
        Dim longValue = "description=" & New String("x"c, 60)
        ' Adds a comment padded with extra spaces, a long value with a comment, a whole-line ";"
        ' comment and an empty "//" on DLH's sim line.
        Dim ac = Load(Cfg3.Replace("atc_airline=KLM", "atc_airline=KLM   //   spaced   " & vbLf & longValue & " // long" & vbLf & "; whole line").Replace("sim=B737" & vbLf & "model=" & vbLf & "texture=DLH", "sim=B737 //" & vbLf & "model=" & vbLf & "texture=DLH"))
        Dim f = Ui.MainForm()
        Try
            Ui.InputText = "50"
            Ui.Run(Sub() f.ToolStripMenuSettings_AppCommentColumn.PerformClick())
            Ui.Run(Sub() f.ToolStripMenuTools_FormatComments.PerformClick(), "Yes", "OK")
            Dim lines = CfgLines(ac)
            ' Extra spaces around the separator and text shrink to "// spaced" at column 50.
            Assert.Contains("atc_airline=KLM".PadRight(50) & "// spaced", lines)
            Assert.Contains(longValue & " // long", lines)
            Assert.Contains("; whole line", lines)
            Assert.Contains("[fltsim.1]", lines)
            ' The empty "//" is dropped, so all three sections read plain "sim=B737".
            Assert.Equal(3, lines.Count(Function(l) l = "sim=B737"))
        Finally
            ' Resets the column to 140 for the following tests.
            Ui.InputText = "140"
            Ui.Run(Sub() f.ToolStripMenuSettings_AppCommentColumn.PerformClick())
            Ui.InputText = Nothing
        End Try
    End Sub

    Private Shared ReadOnly Property Settings As AI_Aircraft_Editor.My.MySettings
        Get
            ' Default settings instance of the program under test. KeySort and grid tests write it
            ' and restore it in their Finally blocks.
            Return AI_Aircraft_Editor.My.MySettings.Default
        End Get
    End Property
End Class
