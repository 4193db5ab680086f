''' <summary>
''' Jobs 21-27, 53, 54, 56, 57: the grid's context menu and the Tools menu acting on the loaded
''' aircraft.cfg as a whole (delete, renumber, sort, key order, delete keys, find, copy, comments,
''' grid columns), on an aircraft with sections [fltsim.0], [fltsim.1], [fltsim.5].
''' </summary>
Public Class SectionToolsTests
    ' F1's general sections behind three variations numbered 0, 1, 5, with comments behind keys.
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
        Assert.True(Ui.WaitFor(Function() f.DataGridView1.Rows.Count = CountHeaders(ac)), Ui.DialogText())
        Return ac
    End Function

    Private Shared Function CountHeaders(ac As String) As Integer
        Return CfgLines(ac).Count(Function(l) l.StartsWith("[fltsim."))
    End Function

    Private Shared Function CfgLines(ac As String) As String()
        Return File.ReadAllLines(Path.Combine(ac, "aircraft.cfg"))
    End Function

    Private Shared Function Backups(ac As String) As Integer
        Return Directory.GetFiles(ac, "aircraft.cfg.*.owl").Length
    End Function

    ''' <summary>The value of key in section [name] of the file, "" if missing.</summary>
    Private Shared Function Key(ac As String, section As String, name As String) As String
        Dim inside = False
        For Each l In CfgLines(ac)
            If l.StartsWith("[") Then inside = l.Equals("[" & section & "]", StringComparison.OrdinalIgnoreCase) : Continue For
            If inside AndAlso l.StartsWith(name & "=") Then Return l.Substring(name.Length + 1)
        Next
        Return ""
    End Function

    Private Shared Function Titles() As String()
        Return Ui.Get(Function() Ui.MainForm().DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value) & ":" & CStr(r.Cells(2).Value)).ToArray())
    End Function

    Private Shared Sub SetCurrentRow(row As Integer)
        Ui.Run(Sub() Ui.MainForm().DataGridView1.CurrentCell = Ui.MainForm().DataGridView1.Rows(row).Cells(2))
    End Sub

    ' ---- job 23 / O31 ----
    <Fact>
    Public Sub DeleteCurrentSectionRenumbersBacksUpAndReloads()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        SetCurrentRow(1)
        SetCurrentRow(0)
        Assert.Equal("Delete [fltsim.0] section", Ui.Get(Function() f.ToolStripGrid_DeleteSection.Text))
        Ui.Run(Sub() f.ToolStripGrid_DeleteSection.PerformClick(), "Yes")
        Assert.Contains("Do you really want to delete", Ui.DialogText())
        Assert.Equal({"[fltsim.0]", "[fltsim.1]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        Assert.Equal("Test 737 DLH", Key(ac, "fltsim.0", "title"))
        Assert.Equal("Test 737 SAS", Key(ac, "fltsim.1", "title"))
        Assert.Equal(1, Backups(ac))
        Assert.Equal({"0:Test 737 DLH", "1:Test 737 SAS"}, Titles())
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
        Assert.Equal("Delete selected [fltsim.x] sections", Ui.Get(Function() f.ToolStripGrid_DeleteSection.Text))
        Ui.Run(Sub() f.ToolStripGrid_DeleteSection.PerformClick(), "Yes")
        Assert.Equal({"[fltsim.0]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        Assert.Equal("Test 737 DLH", Key(ac, "fltsim.0", "title"))
        Assert.Equal({"0:Test 737 DLH"}, Titles())
    End Sub

    ' ---- job 24 ----
    <Fact>
    Public Sub DeleteSectionAndTextureFolderRemovesBoth()
        Dim ac = Load()
        Dim f = Ui.MainForm()
        SetCurrentRow(0)
        Ui.Run(Sub() f.ToolStripGrid_DeleteSectionTexture.PerformClick(), "Yes")
        Assert.False(Directory.Exists(Path.Combine(ac, "texture.KLM")))
        Assert.True(Directory.Exists(Path.Combine(ac, "texture.DLH")))
        Assert.Equal({"0:Test 737 DLH", "1:Test 737 SAS"}, Titles())
        Assert.Equal(1, Backups(ac))
    End Sub

    ' ---- job 25 ----
    <Fact>
    Public Sub RenumberAsSortedTurns015Into012()
        Dim ac = Load()
        Ui.Run(Sub() Ui.MainForm().ToolStripGrid_RenumberSections.PerformClick())
        Assert.Contains("All [fltsim.x] sections have been renumbered", Ui.DialogText())
        Assert.Equal({"[fltsim.0]", "[fltsim.1]", "[fltsim.2]"}, CfgLines(ac).Where(Function(l) l.StartsWith("[fltsim.")).ToArray())
        Assert.Equal("Test 737 SAS", Key(ac, "fltsim.2", "title"))
        Assert.Equal(1, Backups(ac))
        Assert.Equal({"0:Test 737 KLM", "1:Test 737 DLH", "2:Test 737 SAS"}, Titles())
    End Sub

    ' ---- job 26 ----
    <Fact>
    Public Sub SortPutsSectionsAndKeysInOrder()
        Dim ac = Load("[General]" & vbLf & "atc_type=BOEING" & vbLf & vbLf & Cfg3.Replace("[General]", "[Unknown]"))
        Ui.Run(Sub() Ui.MainForm().ToolStripGrid_SortSections.PerformClick())
        Assert.Contains("All [fltsim.x] sections have been sorted", Ui.DialogText())
        Dim headers = CfgLines(ac).Where(Function(l) l.StartsWith("[")).ToArray()
        Assert.Equal({"[fltsim.0]", "[fltsim.1]", "[fltsim.5]", "[General]", "[Effects]", "[airplane_geometry]", "[exits]", "[Radios]", "[Unknown]"}, headers)
        Dim lines = CfgLines(ac).ToList()
        Dim first = lines.IndexOf("[fltsim.0]")
        Assert.Equal({"title=Test 737 KLM // KLM livery", "model=", "texture=KLM", "sim=B737", "ui_type=737-800", "atc_airline=KLM", "atc_id=PH-BXA ; registration"}, lines.Skip(first + 1).Take(7).ToArray())
    End Sub
End Class
