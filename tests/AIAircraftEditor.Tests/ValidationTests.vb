''' <summary>Validation reports (Tools ▸ Validate…, Settings ▸ report style) and the [Radios] repair.</summary>
Public Class ValidationTests
    ''' <summary>
    ''' The program writes every validation report to this one temp file; RunReport deletes it
    ''' first, so a run that writes nothing returns Nothing rather than an earlier run's text.
    ''' </summary>
    Private Shared ReadOnly Report As String = Path.Combine(Path.GetTempPath(), "aiae-aircraftcheck.log")

    ''' <summary>Picks Settings ▸ report style n (0 Overview, 1 Detailed, 2 Error), then clicks the Tools item; returns the report text.</summary>
    Private Shared Function RunReport(style As Integer, clickTool As Func(Of frm_AIAE, ToolStripMenuItem), ParamArray answers As String()) As String
        Dim f = Ui.MainForm()
        File.Delete(Report)
        ' Clears the opener's record, so Ui.Opened only sees what this run hands to xdg-open.
        Ui.RecordOpener()
        ' The style click and the tool click share one Run, so the queued answers go, in order, to
        ' whatever dialogs either click opens; a style outside 0 to 2 clicks no setting and keeps
        ' the current one.
        Ui.Run(Sub()
                   Select Case style
                       Case 0 : f.ToolStripMenuSettings_Report1.PerformClick()
                       Case 1 : f.ToolStripMenuSettings_Report2.PerformClick()
                       Case 2 : f.ToolStripMenuSettings_Report3.PerformClick()
                   End Select
                   clickTool(f).PerformClick()
               End Sub, answers)
        ' Read only after Run returns, which waits for both clicks on the UI thread while timer
        ' ticks answer the dialogs.
        Return If(File.Exists(Report), File.ReadAllText(Report), Nothing)
    End Function

    ''' <summary>
    ''' Called from each Finally, so the next test starts in the default Overview style whatever
    ''' this one chose.
    ''' </summary>
    Private Shared Sub BackToOverview()
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuSettings_Report1.PerformClick())
    End Sub

    ''' <summary>
    ''' Counts non-overlapping occurrences from the length lost by removing them: "ab-ab" with "ab"
    ''' gives (5 - 1) \ 2 = 2. An empty part divides by zero.
    ''' </summary>
    Private Shared Function Count(text As String, part As String) As Integer
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

    ' ---- Validate one aircraft, Overview and Detailed ----
    <Fact>
    Public Sub ValidateAircraftWritesTheOverviewOrDetailedReportAndOpensIt()
        Dim ac = MakeAircraft()
        ' "No" answers a prompt to save a previous aircraft's edits, if one appears.
        Ui.SelectFolder(ac, "No")
        Dim f = Ui.MainForm()
        ' A single aircraft folder enables only the one-aircraft item; the parent-folder test
        ' below checks the reverse.
        Assert.True(Ui.Get(Function() f.ToolStripMenuTools_ValidateAircraft.Enabled))
        Assert.False(Ui.Get(Function() f.ToolStripMenuTools_ValidateAllAircraftBelow.Enabled))
        Try
            Dim text = RunReport(0, Function(m) m.ToolStripMenuTools_ValidateAircraft)
            ' Waits up to five seconds for the recording xdg-open to receive exactly the report
            ' path.
            Assert.True(Ui.Opened(Report), "report not opened")
            ' The menu text follows the report style picked in Settings.
            Assert.Equal("Validate aircraft (Overview)", Ui.Get(Function() f.ToolStripMenuTools_ValidateAircraft.Text))
            Assert.Contains("Overview Report for """ & ac & """ *", text)
            For Each line In {Rep_SecNum & "2", Rep_SecSeq & "yes", Rep_SecVal & "yes", Rep_TitDup & "no", Rep_TitVal & "yes",
                              Rep_ModNum & "1", Rep_ModVal & "yes", Rep_ModMis & "0", Rep_ModDup & "no",
                              Rep_AirNum & "1", Rep_AirUse & "1", Rep_AirMis & "0", Rep_AirDup & "no",
                              Rep_TexNum & "2", Rep_TexUse & "2", Rep_TexMis & "0", Rep_TexDup & "no", Rep_TexCfg & "no", Rep_RadVal & "yes"}
                ' The trailing CRLF stops a value such as "1" from also matching "10".
                Assert.Contains(line & vbCrLf, text)
            Next
            Assert.DoesNotContain("Detailed Model Report", text)

            ' The same aircraft again in Detailed style adds per-key lines under each entry.
            text = RunReport(1, Function(m) m.ToolStripMenuTools_ValidateAircraft)
            Assert.True(Ui.Opened(Report), "report not opened")
            Assert.Equal("Validate aircraft (Detailed)", Ui.Get(Function() f.ToolStripMenuTools_ValidateAircraft.Text))
            Assert.Contains("Detailed Report for", text)
            Assert.Contains("Detailed Model Report", text)
            Assert.Contains("airfile  =  ""B737.air""" & vbCrLf & "-->   version  =  AI", text)
            Assert.Contains("texture  =  texture.KLM" & vbCrLf & "-->   # *.bmp  =  1" & vbCrLf & "-->   # *.dds  =  1", text)
            Assert.Contains("effect   -->  wake = fx_wake", text)
        Finally
            BackToOverview()
        End Try
    End Sub

    ' ---- Error style: a clean aircraft ----
    <Fact>
    Public Sub ErrorReportOfACleanAircraftIsEmptyAndSaysFreeOfErrors()
        Ui.SelectFolder(MakeAircraft(), "No")
        Try
            Dim text = RunReport(2, Function(m) m.ToolStripMenuTools_ValidateAircraft)
            ' An empty string, not Nothing, means the Error style still creates the report file
            ' but writes nothing into it.
            Assert.Equal("", text)
            ' With nothing to write, a message box reports the result instead.
            Assert.Contains("This aircraft configuration is free of errors", Ui.DialogText())
            ' Opened(Nothing) waits only one second; false means nothing at all was opened.
            Assert.False(Ui.Opened(Nothing))
        Finally
            BackToOverview()
        End Try
    End Sub

    ' ---- Report rules: header once, duplicates and missing parts named ----
    Private Const BadCfg As String =
"[fltsim.0]
title=Test 737 KLM
title=Test 737 KLM second
sim=B737
model=
texture=KLM

[fltsim.1]
title=Test 737 KLM
sim=B737
sim=B737
model=
texture=XYZ

[Radios]
Audio.1=1
"

    ''' <summary>
    ''' BadCfg repeats a title key in [fltsim.0], a sim key in [fltsim.1], uses one title in both
    ''' sections, names a texture XYZ, and has a [Radios] with only Audio.1, so each check below has
    ''' exactly one finding.
    ''' </summary>
    <Fact>
    Public Sub ErrorReportWritesTheHeaderOnceAndNamesDuplicatesAndMissingParts()
        Dim ac = MakeAircraft(BadCfg)
        ' With body.dds gone, texture.DLH is expected to be reported as an empty texture folder.
        File.Delete(Path.Combine(ac, "texture.DLH", "body.dds"))
        ' One "No" for each prompt that selecting this aircraft may raise; answers left unused are
        ' cleared by the next Run.
        Ui.SelectFolder(ac, "No", "No", "No", "No")
        Try
            Dim text = RunReport(2, Function(m) m.ToolStripMenuTools_ValidateAircraft)
            Assert.True(Ui.Opened(Report), "report not opened")
            ' Many errors still give a single header line.
            Assert.Equal(1, Count(text, "Error Report for """ & ac & """ *"))
            Assert.True(text.StartsWith("*"), text)
            ' only errors: no "yes" lines of passed checks
            Assert.DoesNotContain(Rep_SecSeq, text)
            Assert.DoesNotContain(Rep_ModVal, text)
            Assert.Contains(Rep_TitDup & "yes --> 1 section(s) with more than 1 titel key found" & vbCrLf & "-->  section [fltsim.0]" & vbCrLf, text)
            Assert.Contains(Rep_TitVal & "no --> 1 duplicate titel(s) found", text)
            Assert.Contains("--> [fltsim.0]   -->  Test 737 KLM" & vbCrLf & "--> [fltsim.1]   -->  Test 737 KLM" & vbCrLf, text)
            Assert.Contains(Rep_AirDup & "yes --> 1 section(s) with more than 1 sim key found" & vbCrLf & "-->  section [fltsim.1]" & vbCrLf, text)
            ' No texture is listed twice, so the duplicate-texture line is absent.
            Assert.DoesNotContain(Rep_TexDup, text)
            Assert.Contains(Rep_TexMis & "1" & vbCrLf & "-->  [fltsim.1]  -->  XYZ" & vbCrLf, text)
            Assert.Contains(Rep_TexEmp & "1" & vbCrLf & "  -->  !!! empty texture folder !!!   texture.DLH" & vbCrLf, text)
            Assert.Contains(Rep_RadVal & "no", text)
            ' The sim key matches the air file, so no missing-air line appears.
            Assert.DoesNotContain(Rep_AirMis, text)

            ' The same faulty aircraft in Overview style: counts are given, but not the sections
            ' behind them.
            text = RunReport(0, Function(m) m.ToolStripMenuTools_ValidateAircraft)
            Assert.Equal(1, Count(text, "Overview Report for"))
            Assert.Contains(Rep_TexUse & "1" & vbCrLf, text)
            Assert.Contains(Rep_TexNot & "1" & vbCrLf, text)
            Assert.Contains(Rep_TexDup & "no" & vbCrLf, text)
            ' The 60 characters after the title-duplicate label must hold no section list, which
            ' only the Error style adds.
            Assert.DoesNotContain("-->  section", text.Substring(text.IndexOf(Rep_TitDup) + Rep_TitDup.Length, 60))
        Finally
            BackToOverview()
        End Try
    End Sub

    ' ---- Validate all aircraft below a parent folder ----
    <Fact>
    Public Sub ValidateAllBelowWritesOneReportForEveryAircraftAndNamesTheFolder()
        ' One clean and one faulty aircraft below a common parent, so each report must carry its
        ' own figures.
        Dim parent = NewFolder("Airplanes")
        Dim a = MakeAircraft(folder:=Path.Combine(parent, "A737"))
        Dim b = MakeAircraft(BadCfg, Path.Combine(parent, "B737"))
        Ui.SelectFolder(parent, "No")
        Dim f = Ui.MainForm()
        Assert.True(Ui.Get(Function() f.ToolStripMenuTools_ValidateAllAircraftBelow.Enabled))
        Assert.False(Ui.Get(Function() f.ToolStripMenuTools_ValidateAircraft.Enabled))
        Dim progress As New List(Of String)
        ' Records label text and bar maximum at every label change; it is added and removed
        ' through Ui.Run, so it is attached on the UI thread.
        Dim record As EventHandler = Sub() progress.Add(f.ToolStripStatusAIAE_ProgressLabel.Text & "|" & f.ToolStripStatusAIAE_ProgressBar1.Maximum)
        Ui.Run(Sub() AddHandler f.ToolStripStatusAIAE_ProgressLabel.TextChanged, record)
        Try
            ' Detailed style is used so each aircraft's air-file version line shows up.
            Dim text = RunReport(1, Function(m) m.ToolStripMenuTools_ValidateAllAircraftBelow)
            Assert.True(Ui.Opened(Report), "report not opened")
            Assert.Contains("Completed analyzing all aircraft below folder:" & vbCrLf & vbCrLf & parent, Ui.DialogText())
            Assert.Equal(2, Count(text, "Detailed Report for"))
            Assert.Contains("Report for """ & a, text)
            Assert.Contains("Report for """ & b, text)
            ' each aircraft's own figures, the .air type read while the report file is open
            Assert.Equal(2, Count(text, "-->   version  =  AI" & vbCrLf))
            ' Only B737 names the texture without a folder.
            Assert.Equal(1, Count(text, Rep_TexMis & "1"))
            ' folders come in directory order
            Assert.True(progress.Any(Function(p) p.EndsWith("   -->   A737|1")) AndAlso progress.Any(Function(p) p.EndsWith("   -->   B737|1")) AndAlso
                        progress.Any(Function(p) p.StartsWith("   0 / 1   ")) AndAlso progress.Any(Function(p) p.StartsWith("   1 / 1   ")), String.Join(vbLf, progress))
            ' The bar is back at zero once the run ends.
            Assert.Equal(0, Ui.Get(Function() f.ToolStripStatusAIAE_ProgressBar1.Value))

            ' A folder without aircraft: only the message; the last report is not opened again.
            Dim empty = NewFolder("Empty")
            Ui.SelectFolder(empty, "No")
            ' Clears the record again, so the report opened above does not count for the empty
            ' folder.
            Ui.RecordOpener()
            Ui.Run(Sub() f.ToolStripMenuTools_ValidateAllAircraftBelow.PerformClick())
            ' Dialogs is cleared at the start of each Run, so Single proves this was the only
            ' dialog.
            Assert.EndsWith(": No accessible subfolders found below " & empty, Assert.Single(Ui.Dialogs))
            Assert.False(Ui.Opened(Nothing))
            ' Waits for the cursor and loading screen to clear, so the next test does not start
            ' during the tool's cleanup.
            Assert.True(Ui.WaitFor(Function() f.Cursor Is Cursors.Default AndAlso Not Application.OpenForms.OfType(Of frm_LoadScreen)().Any()))
        Finally
            ' Removed in Finally, so later tests on the shared main form do not add to this list.
            Ui.Run(Sub() RemoveHandler f.ToolStripStatusAIAE_ProgressLabel.TextChanged, record)
            BackToOverview()
        End Try
    End Sub

    ' ---- Add missing [Radios] in every aircraft.cfg below ----
    <Fact>
    Public Sub AddMissingRadiosRebuildsOnlyTheIncompleteSection()
        Dim parent = NewFolder("Airplanes")
        Dim good = MakeAircraft(folder:=Path.Combine(parent, "A737"))
        ' An empty Marker.1 value is enough to make the [Radios] section incomplete.
        Dim bad = MakeAircraft(Cfg.Replace("Marker.1=1", "Marker.1="), Path.Combine(parent, "B737"))
        ' Byte snapshot to prove that a complete file is not rewritten.
        Dim goodBefore = File.ReadAllBytes(Path.Combine(good, "aircraft.cfg"))
        Ui.SelectFolder(parent, "No")
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuTools_RepairRadio.PerformClick())
        Assert.Contains("1 [Radios] section have been added / updated", Ui.DialogText())
        Assert.Equal(goodBefore, File.ReadAllBytes(Path.Combine(good, "aircraft.cfg")))
        ' the appended lines end with the platform's new line (LF under Mono)
        Dim text = File.ReadAllText(Path.Combine(bad, "aircraft.cfg")).Replace(vbCrLf, vbLf)
        ' Exactly one section after repair: the incomplete one is rebuilt, not joined by a second.
        Assert.Equal(1, Count(text.ToLower, "[radios]"))
        Assert.EndsWith(vbLf & "[Radios]" & vbLf & "// This section was missing and has been added by AIAE" & vbLf &
                        "Audio.1       = 1" & vbLf & "Com.1         = 1, 1" & vbLf & "Com.2         = 1, 1" & vbLf &
                        "Nav.1         = 1, 1, 1" & vbLf & "Nav.2         = 1, 1, 0" & vbLf & "Adf.1         = 1" & vbLf &
                        "Transponder.1 = 1" & vbLf & "Marker.1      = 1" & vbLf, text)
        ' Sections around the repaired one keep their content.
        Assert.Contains("[Effects]" & vbLf & "wake=fx_wake", text)

        ' a second run finds nothing left to do
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuTools_RepairRadio.PerformClick())
        ' The rebuilt section now counts as complete.
        Assert.Contains("Congratulations - no missing or incomplete [Radios] section found", Ui.DialogText())

        ' a folder without aircraft.cfg: only the message
        Dim empty = NewFolder("Empty")
        ' An empty folder gets only the message and changes no files.
        Ui.SelectFolder(empty, "No")
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuTools_RepairRadio.PerformClick())
        Assert.EndsWith(": No accessible subfolders found below " & empty, Assert.Single(Ui.Dialogs))
    End Sub

    ' ---- Radios completeness rule: all 8 keys with a value, section name in any case ----
    <Fact>
    Public Sub RadiosAreCompleteOnlyWithAllEightKeysHavingValues()
        Dim parent = NewFolder("Airplanes")
        ' Four variants: a lowercase section name, a missing key, an empty value, and a
        ' differently named section.
        Dim lowerCase = MakeAircraft(Cfg.Replace("[Radios]", "[radios]"), Path.Combine(parent, "A"))
        Dim keyMissing = MakeAircraft(Cfg.Replace("Transponder.1=1", ""), Path.Combine(parent, "B"))
        Dim valueEmpty = MakeAircraft(Cfg.Replace("Com.2=1, 1", "Com.2="), Path.Combine(parent, "C"))
        Dim otherName = MakeAircraft(Cfg.Replace("[Radios]", "[Radio]"), Path.Combine(parent, "D"))
        Dim lowerBefore = File.ReadAllBytes(Path.Combine(lowerCase, "aircraft.cfg"))
        Ui.SelectFolder(parent, "No")
        Try
            ' the report applies the same rule to every aircraft below
            Dim text = RunReport(0, Function(m) m.ToolStripMenuTools_ValidateAllAircraftBelow)
            ' Only the lowercase variant passes; the other three fail the rule.
            Assert.Equal(1, Count(text, Rep_RadVal & "yes"))
            Assert.Equal(3, Count(text, Rep_RadVal & "no"))
            ' The search starts at the lowercase aircraft's own header.
            Assert.Contains(Rep_RadVal & "yes", text.Substring(text.IndexOf("Report for """ & lowerCase & """")))
        Finally
            BackToOverview()
        End Try
        Ui.Run(Sub() Ui.MainForm().ToolStripMenuTools_RepairRadio.PerformClick())
        ' The same rule drives the repair: the three failing files are changed.
        Assert.Contains("3 [Radios] section have been added / updated", Ui.DialogText())
        ' The lowercase section is complete, so its file stays byte for byte the same.
        Assert.Equal(lowerBefore, File.ReadAllBytes(Path.Combine(lowerCase, "aircraft.cfg")))
        ' [Radio] is another section: it stays, and a [Radios] section is added
        Dim d = File.ReadAllText(Path.Combine(otherName, "aircraft.cfg"))
        Assert.Contains("[Radio]", d)
        Assert.Contains("[Radios]", d)
    End Sub
End Class
