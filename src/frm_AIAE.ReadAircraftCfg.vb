' Loads an aircraft.cfg or sim.cfg into the editor form, checks it, and fills the grid, general
' fields, exits, and the model, texture and sim lists from it. The file is first read into sorted
' line lists for structural checks: comment separators, duplicate keys and sections, the [Radios]
' block, keys stuck to [fltsim.x] headers, unnumbered or duplicate section numbers, and duplicate
' titles. Several of these checks rewrite the file and jump back to Rescan, so all lists and
' controls are rebuilt from disk. Once the checks pass, IniFile parses the file into ThisFltsim,
' which feeds DataGridView1 and the per-row dirty arrays. Problems go to the red-highlighted log
' in frm_LogViewer and into ThisErrorList, and ThisACError decides the final OK/NOK status colour.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form

#Region "Read INI file"

    ''' <summary>
    ''' ThisINIFile is the full path of the config file, but the global ThisConfigFile decides
    ''' whether it is handled as aircraft.cfg or sim.cfg. The method returns at once when
    ''' IsValidAircraftFolder is False. Every early exit after the control reset below leaves the
    ''' grids empty and sets IsError; only a run that reaches the end fills the form.
    ''' </summary>
    Public Sub ReadINIFile(ByVal ThisINIFile As String)

        Dim ErrMsg As String = Nothing
        Dim I As Integer = 0
        Dim K As Integer = 0
        Dim L As Integer = 0
        Dim N As Integer = 0

        Dim SectionTxt As String = Nothing
        Dim FSXWingSpan As String = Nothing
        Dim Model_SubPath As String = Nothing
        Dim ModelPath As String = Nothing
        ' Collects the lowercased title= lines that occur more than once, for the duplicate-title
        ' report near the end.
        Dim AltInt() As String = Nothing
        ' Holds all [fltsim.x] suffixes joined together, so one regex test can tell whether every
        ' section number is made of digits only.
        Dim AllInt As String = Nothing

        If Not IsValidAircraftFolder Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Cuts the file name off the path and keeps the trailing backslash that later
        ' concatenations such as & "model\" rely on. For example, "C:\FS\A320\aircraft.cfg" minus
        ' 12 characters gives "C:\FS\A320\". Any other config name is cut by 7 characters, the
        ' length of "sim.cfg".
        If ThisConfigFile = "aircraft.cfg" Then
            ThisAircraftPath = ThisINIFile.Substring(0, ThisINIFile.Length - 12)
        Else
            ThisAircraftPath = ThisINIFile.Substring(0, ThisINIFile.Length - 7)
        End If

        ' LastAircraftPath is filled here only while it is still empty, so on the first load
        ' HasChanged comes out False. It becomes True when a later call passes a file from a
        ' different folder than the stored one.
        If LastAircraftPath = Nothing Then
            LastAircraftPath = ThisAircraftPath
        End If

        HasChanged = ThisAircraftPath <> LastAircraftPath

' Each in-place correction below (comment separators, keys on a header line, renumbering) jumps
' back here. All controls, lists and flags are then reset and the file is read again from disk,
' while the aircraft path and HasChanged computed above are kept.
Rescan:

        ' FormIsLoading stays True for the whole load. Near the end it decides whether
        ' ReadOwlBackup runs and which grid row is selected, and it is cleared just before the
        ' context menu texts are set.
        FormIsLoading = True
        ThisACError = False

        ' Each load starts a new block in the shared error log, separated by a row of asterisks
        ' and stamped with the file path and the current time.
        frm_LogViewer.txt_error_log.ReadOnly = True
        frm_LogViewer.txt_error_log.SelectionColor = Color.Black
        frm_LogViewer.txt_error_log.AppendText("************************************************************************************************" & vbCrLf)

        If ThisConfigFile <> "sim.cfg" Then
            frm_LogViewer.txt_error_log.AppendText(ThisINIFile & "  -->  " + "aircraft.cfg loaded at " & Now & vbCrLf)
        Else
            frm_LogViewer.txt_error_log.AppendText(ThisINIFile & "  -->  " + "sim.cfg loaded at " & Now & vbCrLf)
        End If

        ' The status bar starts green and OK. Blocking checks below switch it to red, and the
        ' final ThisACError test sets it once more at the end of a full load.
        ToolStripStatusAIAE_IsAC_Folder.BackColor = Color.Green
        ToolStripStatusAIAE_IsAC_Folder.ForeColor = Color.White
        ToolStripStatusAIAE_AC_Status.Text = "AC Status: OK"
        ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
        ToolStripStatusAIAE_AC_Status.BackColor = Color.Green
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.Rows.Clear()
        End If
        If DataGridView2.Rows.Count > 0 Then
            DataGridView2.Rows.Clear()
        End If
        cmb_texture.Items.Clear()
        cmb_sim.Items.Clear()
        lst_AI_removables.Items.Clear()
        lst_DuplicateSections.Items.Clear()
        cmb_fs9_models.ResetText()
        cmb_fs9_models.Items.Clear()
        ' ThisErrorList is reset to a single entry holding the file path. Every error after this
        ' grows it by one slot with ReDim Preserve, so index 0 always names the file the following
        ' errors belong to.
        ReDim ThisErrorList(0)
        ThisErrorList(ThisErrorList.Length - 1) = ThisINIFile
        opt_ac_AI.Checked = False
        opt_ac_Helicopter.Checked = False
        opt_ac_Normal.Checked = False
        opt_ac_Unknown.Checked = False

        ' The exit comments are cleared here because the [exits] parsing only writes a comment
        ' when its matching key is found.
        ThisGeneralSectionComments.Exit0 = Nothing
        ThisGeneralSectionComments.Exit1 = Nothing
        ThisGeneralSectionComments.Exit2 = Nothing

        txt_AC_NewRadius.Text = Nothing

        ' Setting DataSource to Nothing before rebinding the cleared ModelDataTable makes the
        ' combo drop its old items. The same rebinding is repeated just before BuildModelList is
        ' called.
        ModelDataTable.clear()
        cmb_modelMulti.DataSource = Nothing
        cmb_modelMulti.DataSource = ModelDataTable
        cmb_modelMulti.DisplayMember = "Name"

        ' varList receives one entry per key line inside [fltsim.x] sections, in the form
        ' "<lowercased header>¦<line>". For example, the line "title=Boeing 737" under
        ' "[FLTSIM.0]" becomes "[fltsim.0]¦title=Boeing 737". Sorting later puts identical lines
        ' of the same section next to each other.
        Dim varList As New List(Of String)
        Dim varLine As String = Nothing
        Dim varFltSim As Boolean = False
        Dim varFltSimLine As String = Nothing
        Dim EntireINI As New List(Of String)
        Dim OneComment As Boolean

        ' First load the entire aircraft.cfg in a list.

        Using srFSX As New StreamReader(ThisINIFile, Encoding.Default)
            ' Each line is trimmed before it is stored, so indented headers and keys are still
            ' found by StartsWith checks later. The fltsim flag changes only at headers longer
            ' than 8 characters. Key lines of 4 characters or fewer, lines starting with "//" or
            ' ";", and the header lines themselves are not added to varList.
            While Not srFSX.EndOfStream
                varLine = srFSX.ReadLine.Trim
                EntireINI.Add(varLine)
                If varLine.Length > 0 Then
                    If varLine.ToLower.Substring(0, 1) = "[" Then
                        If varLine.Length > 8 Then
                            If varLine.ToLower.Substring(0, 8) = "[fltsim." Then
                                varFltSim = True
                                ' The header is cut after its first "]", so trailing text on the
                                ' header line is not part of the prefix. A header without "]"
                                ' gives an empty prefix, because IndexOf returns -1 and
                                ' Substring(0, 0) is taken.
                                varFltSimLine = varLine.ToLower.Substring(0, varLine.IndexOf("]") + 1)
                            Else
                                varFltSim = False
                            End If
                        End If
                    End If
                    If varLine.Length > 4 Then
                        If varFltSim And Not varLine.Substring(0, 1) = "[" Then
                            If varLine.Substring(0, 2) <> "//" And varLine.Substring(0, 1) <> ";" Then
                                varList.Add(varFltSimLine & "¦" & varLine)
                            End If
                        End If
                    End If
                End If
            End While
            srFSX.Close()
            srFSX.Dispose()
        End Using

        ' From here on EntireINI is in sorted order, not file order. The checks below use it to
        ' find which lines exist and how often they occur.
        EntireINI.Sort()
        varList.Sort()

        ' ACHasFltSim is only acted on after the structural checks: a file without any [fltsim.x]
        ' header then stops the load and disables the tabs.
        ACHasFltSim = ContainsSubstring(EntireINI, "[fltsim.", True)

        'New test: Has the aircraft.cfg wrongly formatted comment separators - at all character positions

        If ContainsSubstring(EntireINI, "/ /", False) Then
            ' A "/ /" anywhere in any line counts as a broken comment marker. On Yes,
            ' CreateCFGBackup and FixComments are called and the load restarts from Rescan. On No,
            ' the aircraft is marked NOK and the load ends with an empty grid.
            Dim Correct As MsgBoxResult
            ThisACError = True
            ErrMsg = "Error - wrongly formatted comment separator have been found --> '/ /'" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            ' This colouring pattern is used throughout. After AppendText, the new message is the
            ' last ErrMsg.Length characters of the log, so selecting that range and setting
            ' SelectionColor paints only this message red.
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ' Growing by one works like this: an array of length 1 is redimensioned to upper bound
            ' 1, which gives two slots, and the message goes into the new last slot at index 1.
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            Correct = MsgBox("This aircraft.cfg contains wrongly formatted comment separator '/ /' and cannot be loaded. Do you want to correct this?",
                             CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)
            If Correct = MsgBoxResult.Yes Then
                ' dispose resources and create aircraft.cfg backup
                CreateCFGBackup("Correct wrongly formatted comment separator --> '/ /'")
                FixComments(ThisINIFile)
                GoTo Rescan
            Else
                ToolStripStatusAIAE_AC_Status.Text = "AC Status: NOK"
                ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
                ToolStripStatusAIAE_AC_Status.BackColor = Color.Red
                IsError = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If


        'New test: Has the aircraft.cfg wrongly formatted comment separators - at all character positions

        If ContainsSubstring(EntireINI, "\\", False) Then
            ' This follows the same flow as the "/ /" check, but for a doubled backslash, and
            ' FixComments2 is called instead. Both checks run on every pass, so a file containing
            ' both is offered two repairs, each followed by a reload.
            Dim Correct As MsgBoxResult
            ThisACError = True
            ErrMsg = "Error - wrongly formatted comment separator have been found --> '\\'" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            Correct = MsgBox("This aircraft.cfg contains wrongly formatted comment separator '\\' and cannot be loaded. Do you want to correct this?",
                             CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)
            If Correct = MsgBoxResult.Yes Then
                ' dispose resources and create aircraft.cfg backup
                CreateCFGBackup("Correct wrongly formatted comment separator --> '\\'")
                FixComments2(ThisINIFile)
                GoTo Rescan
            Else
                ToolStripStatusAIAE_AC_Status.Text = "AC Status: NOK"
                ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
                ToolStripStatusAIAE_AC_Status.BackColor = Color.Red
                IsError = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        'Test if there are duplicate values in same section
        If HasDuplicateValues(varList.ToArray) Then
            ' varList holds the whole key line, so only lines repeated with the same key and the
            ' same value in the same section end up adjacent after sorting. These duplicates mark
            ' the aircraft in error but do not stop the load.
            ThisACError = True
            ErrMsg = "Error - the following keys are duplicated in the specified sections" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            ' Only neighbours are compared, so an entry that occurs n times is logged n-1 times.
            ' For a sorted list [a, b, b, b], the pairs at indexes 1 and 2 match and "b" is logged
            ' twice.
            I = UBound(varList.ToArray)
            For E = 0 To I
                If E < I Then
                    If varList.Item(E) = varList.Item(E + 1) Then
                        ErrMsg = "  -->  " + varList.Item(E) + vbCrLf
                        frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                        frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                        frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                        ReDim Preserve ThisErrorList(ThisErrorList.Length)
                        ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                    End If
                End If
            Next
            ' The hint to remove the duplicates by hand is composed only for aircraft.cfg.
            If ThisConfigFile <> "sim.cfg" Then
                ErrMsg = "You must remove these duplicates manually --> Menu File --> Open Aircraft.CFG'" & vbCrLf
            End If
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
        End If

        lst_DuplicateSections.Items.Clear()
        OneComment = False

        ' MyValue holds every header line in sorted order with its original case. It drives the
        ' [Radios] test, the AI-removables list and the duplicate-section search.
        Dim MySections As String() = EntireINI.ToArray()
        Dim MyValue As String() = Array.FindAll(MySections, Function(x As String) x.StartsWith("["))

        If ThisConfigFile <> "sim.cfg" Then

            ' Walks all headers, testing for [Radios] until one complete section has been found,
            ' and collecting every header listed in AIRemovables.
            For SectionIndex As Integer = 0 To UBound(MyValue)

                If Not OneComment Then
                    ' The header is matched case-insensitively on its first 8 characters. The
                    ' values, however, are read through the Windows profile API from the file on
                    ' disk, which finds a [radios] section regardless of case. OneComment becomes
                    ' True only when all eight keys return a non-empty value; a key that is
                    ' present but empty returns 0 characters and counts as missing.
                    If Strings.Left(MyValue(SectionIndex).ToLower, 8) = "[radios]" Then
                        Dim MyStringBuilder As New StringBuilder(500)
                        Dim bufferCounter As Integer = 0
                        ' The same 500-character StringBuilder is refilled by each call. Only
                        ' whether rc, the number of characters copied, is above zero counts toward
                        ' bufferCounter.
                        Dim rc As Integer = GetPrivateProfileStringW("radios", "audio.1", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim audio1 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 1
                        rc = GetPrivateProfileStringW("radios", "com.1", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim com1 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 2
                        rc = GetPrivateProfileStringW("radios", "com.2", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim com2 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 3
                        rc = GetPrivateProfileStringW("radios", "nav.1", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim nav1 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 4
                        rc = GetPrivateProfileStringW("radios", "nav.2", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim nav2 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 5
                        rc = GetPrivateProfileStringW("radios", "adf.1", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim adf1 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 6
                        rc = GetPrivateProfileStringW("radios", "transponder.1", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim tran1 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 7
                        rc = GetPrivateProfileStringW("radios", "marker.1", vbNullString, MyStringBuilder, MyStringBuilder.Capacity, ThisINIFile)
                        Dim marker1 As String = MyStringBuilder.ToString.Trim
                        If rc > 0 Then bufferCounter += 1 ' = 8
                        OneComment = (bufferCounter = 8)
                    Else
                        ' A non-radios header resets the flag to False only while no complete
                        ' [Radios] section has been seen yet. Once the flag is True, the remaining
                        ' headers are not tested.
                        OneComment = False
                    End If
                End If
                ' Headers are compared to AIRemovables as whole lowercased lines, so a header with
                ' trailing text on its line does not match.
                If Array.IndexOf(AIRemovables, MyValue(SectionIndex).ToLower) <> -1 Then
                    lst_AI_removables.Items.Add(MyValue(SectionIndex).ToLower)
                End If
            Next

            Dim myIni As New IniFile
            ' A missing or incomplete [Radios] section offers a repair only when the auto-update
            ' setting is checked. Otherwise the problem is logged and the aircraft is marked in
            ' error.
            If Not OneComment Then
                If ToolStripMenuSettings_RadiosAutoUpdate.Checked Then
                    Dim Response As MsgBoxResult = MsgBox("No or no complete [Radios] section found in aircraft.cfg --> this aircraft will not work as AI. Should the section be added?",
                        CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.SystemModal, MsgBoxStyle), Nothing)

                    If Response = MsgBoxResult.Yes Then

                        ' Passing Nothing as both key and value to WritePrivateProfileString
                        ' deletes the whole [Radios] section, so an incomplete section is replaced
                        ' rather than merged. The full default section is then appended at the end
                        ' of the file. There is no jump to Rescan, so the in-memory line lists
                        ' lack the new section, while the IniFile load further down reads the
                        ' updated file.
                        WritePrivateProfileString("Radios", Nothing, Nothing, ThisINIFile)
                        Using writer As StreamWriter = File.AppendText(ThisINIFile)
                            writer.WriteLine("")
                            writer.WriteLine("[Radios]")
                            writer.WriteLine("// This section was missing and has been added by AIAE")
                            writer.WriteLine("Audio.1       = 1")
                            writer.WriteLine("Com.1         = 1, 1")
                            writer.WriteLine("Com.2         = 1, 1")
                            writer.WriteLine("Nav.1         = 1, 1, 1")
                            writer.WriteLine("Nav.2         = 1, 1, 0")
                            writer.WriteLine("Adf.1         = 1")
                            writer.WriteLine("Transponder.1 = 1")
                            writer.WriteLine("Marker.1      = 1")
                        End Using
                        frm_LogViewer.txt_error_log.AppendText("missing [Radios] section added" & vbCrLf)

                    Else
                        ErrMsg = "Error - missing [Radios] section was not added - this aircraft will not work as AI" & vbCrLf
                        frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                        frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                        frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                        ReDim Preserve ThisErrorList(ThisErrorList.Length)
                        ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                        ThisACError = True
                    End If
                Else
                    ErrMsg = "Error - missing [Radios] section was not added - this aircraft will not work as AI" & vbCrLf
                    frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                    frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                    frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                    ReDim Preserve ThisErrorList(ThisErrorList.Length)
                    ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                    ThisACError = True
                End If
            End If
        End If

        ' We need to look for the first sections only - the following sections are encountered once the Title key is found (sections are not nested!)

        Dim MySectionsShort As String() = MyValue.GroupBy(Function(sec) sec).
            Where(Function(g) g.Count > 1).
            Select(Function(g) g.First()).
            ToList().
            ToArray()

        ' Keeps one copy of each header text that appears more than once, comparing the exact text
        ' including case. For example, ["[exits]", "[exits]", "[fltsim.0]"] gives ["[exits]"].
        ' [fltsim.x] duplicates have their own check, so they are removed from this list next.
        Dim Duplic As List(Of String) = MySectionsShort.ToList

Restart:

        ' The For bounds are fixed when the loop starts, so after a removal the guard below leaves
        ' the loop once J passes the shrunk list. While more than two entries remain, a removal
        ' restarts the scan from the beginning so that shifted entries are looked at again.
        For J As Integer = LBound(Duplic.ToArray) To UBound(Duplic.ToArray)
            If J > UBound(Duplic.ToArray) Then
                Exit For
            End If
            If Duplic.Item(J).Length >= 8 Then
                If Duplic.Item(J).ToLower.Substring(0, 8) = "[fltsim." Then
                    Duplic.Remove(Duplic.Item(J).ToString)
                    If UBound(Duplic.ToArray) > 1 Then
                        GoTo Restart
                    End If
                End If
            End If
        Next

        If ThisConfigFile <> "sim.cfg" Then
            ' IsExitsOK is False only when an "[exits]" header, in any case, is among the
            ' duplicates. The same match decides below whether the exit fields are filled at all.
            IsExitsOK = Not Array.IndexOf(Duplic.Select(Function(x) x.ToLower).ToArray, "[exits]") <> -1

            SectionTxt = Nothing

            ' Builds the log text with " ¦ " between names. The trailing 3 characters are cut
            ' afterwards, so "[a] ¦ [b] ¦ " becomes "[a] ¦ [b]".
            For J As Integer = LBound(Duplic.ToArray) To UBound(Duplic.ToArray)
                lst_DuplicateSections.Items.Add(Duplic.Item(J))
                SectionTxt += Duplic.Item(J) & " ¦ "
            Next

            ' Duplicate general sections are logged and mark the aircraft in error, but the load
            ' continues.
            If Duplic.Count <> 0 Then
                SectionTxt = SectionTxt.Substring(0, Len(SectionTxt) - 3)
                ErrMsg = "Error - " & Duplic.Count & " duplicate general sections (Not [fltsim] sections!) found: " & SectionTxt & vbCrLf

                frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                ReDim Preserve ThisErrorList(ThisErrorList.Length)
                ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                ThisACError = True
            End If
        End If

        ' Each flag starts True and is cleared by its own check below. They are read later to
        ' decide whether loading stops or the user is offered a renumbering.
        IsFltsimOK = True
        IsTitleOK = True
        IsModelOK = True
        IsFltsimXX = True

        ' At this stage we must detect if sections are bound together i.e. on one line

        Dim Sections As String() = Array.FindAll(EntireINI.ToArray(),
            Function([name] As String) [name].ToLower.StartsWith("[fltsim.".ToLower))

        ' Sections, Titles and Models are taken from the whole file, not only from [fltsim.x]
        ' sections. Titles and Models only match lines with no space before "=", because the lines
        ' were trimmed at both ends but not changed inside.
        Dim Titles As String() = Array.FindAll(EntireINI.ToArray(),
            Function([name] As String) [name].ToLower.StartsWith("title=".ToLower))
        Dim Models As String() = Array.FindAll(EntireINI.ToArray(),
            Function([name] As String) [name].ToLower.StartsWith("model=".ToLower))

        ' Titles are lowercased, so titles that differ only by case count as duplicates.
        Titles = Array.ConvertAll(Of String, String)(
            Titles,
            Function(d) d.ToLower)

        ' ConvertAll returns a new array, so HeaderLines keeps the original-case header lines
        ' while Sections becomes lowercased. Both arrays share the same indexes K.
        Dim HeaderLines As String() = Sections
        Sections = Array.ConvertAll(Of String, String)(
            Sections,
            Function(d) d.ToLower)

        ' SectionNum grows by one slot per header inside the loop and is cut back afterwards. With
        ' three headers, K ends at 3 and the final ReDim to K - 1 leaves indexes 0 to 2. With no
        ' headers the loop does not run, K stays 0 and SectionNum becomes empty.
        Dim SectionNum(0) As String

        For K = LBound(Sections) To UBound(Sections) ' determine if section number is integer or sections are bound together
            ' Takes the text between "[fltsim." and the last character of the line. For
            ' "[fltsim.12]" (11 characters), L is 2 and the number is "12".
            L = Len(Sections(K)) - 9
            SectionNum(K) = Sections(K).Substring(8, L)
            ' A header line that runs past its "]" still carries a key. The file on disk is
            ' rewritten line by line: each line containing the whole lowercased header line,
            ' compared case-insensitively, is replaced by the bare header, and the key or comment
            ' is inserted below it. The load then restarts from Rescan, so each pass fixes the
            ' first such header in sorted order.
            If Sections(K).Length > Sections(K).IndexOf("]") + 1 Then
                'Section is 1 line only
                Dim Section As String = Sections(K).Substring(0, Sections(K).IndexOf("]") + 1)
                ' Section comes from the lowercased Sections entry, so the header written back to
                ' the file is in lower case; Keyvalue keeps the line's own case. Trailing text
                ' without "=" is kept as a "// " comment line instead of a key.
                Dim Keyvalue As String = HeaderLines(K).Substring(HeaderLines(K).IndexOf("]") + 1).Trim
                Dim IniFileName As String = ThisINIFile
                Dim NewComment As String
                If Keyvalue.Contains("=") Then
                    Dim keyComment As String = Keyvalue.Substring(0, Keyvalue.IndexOf("="))
                    Dim keySetting As String = Keyvalue.Substring(Keyvalue.IndexOf("=") + 1)
                    NewComment = Keyvalue
                Else
                    NewComment = "// " & Keyvalue
                End If
                If File.Exists(IniFileName) Then
                    ' The file is read and written back with Encoding.Default, the same encoding
                    ' used by the initial StreamReader, so non-ASCII characters keep their system
                    ' code page bytes.
                    Dim FLT_File As String() = File.ReadAllLines(IniFileName, Encoding.Default)
                    For L = 0 To FLT_File.Length - 1
                        If FLT_File(L).ToLower.Contains(Sections(K).ToLower) Then
                            FLT_File(L) = Section
                            InsertArrayElement(FLT_File, L + 1, NewComment)
                        End If
                    Next
                    File.WriteAllLines(IniFileName, FLT_File, Encoding.Default)
                End If

                ErrMsg = "Error - section " & Section & " was followed by key " & Keyvalue & " on the same line. This has been corrected, restart reading the file..." & vbCrLf
                frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                ReDim Preserve ThisErrorList(ThisErrorList.Length)
                ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                GoTo Rescan
            Else
            End If
            ReDim Preserve SectionNum(K + 1)
        Next

        ReDim Preserve SectionNum(K - 1)

        AllInt = String.Join("", SectionNum)

        ' AllInt holds every section number concatenated, so a single non-digit anywhere fails the
        ' test. For example, "0", "1" and "a1" give "01a1", and IsFltsimXX becomes False.
        IsFltsimXX = System.Text.RegularExpressions.Regex.IsMatch(AllInt, "^[0-9]+$")

        ReDim AltInt(0) ' initialize storage for duplicate titles if any

        ' The lowercased header lines are passed, so headers that differ only in case are compared
        ' in lowercase form.
        If HasDuplicateValues(Sections) Then IsFltsimOK = False

        If HasDuplicateValues(Titles) Then

            IsTitleOK = False

            Array.Sort(Titles)
            I = 0
            For K = LBound(Titles) To UBound(Titles) - 1 ' check for duplicates titles now and create an array of duplicate [fltsim.x] sections names
                If Titles(K) = Titles(K + 1) Then    ' sections are sorted and alphabetical
                    ReDim Preserve AltInt(I)
                    AltInt(I) = Titles(K)
                    I += 1
                End If
            Next
            ReDim Preserve AltInt(I - 1)

        End If

        ' Without any [fltsim.x] section nothing can be shown. The model view is cleared, the
        ' general fields are reset, and IsValidAircraftFolder is set False, so further calls
        ' return at once until it is set again. The tab pages stay disabled until a valid file is
        ' loaded.
        If Not ACHasFltSim Then
            RaiseObjectChangedModelClear()
            If ThisConfigFile <> "sim.cfg" Then
                MsgBox("This aircraft.cfg does not contain any [fltsim.x] section and cannot be processed!",
                       CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)
                ErrMsg = "Error - this aircraft.cfg does not contain any [fltsim.x] section and cannot be processed" & vbCrLf
            Else
                MsgBox("This sim.cfg does not contain any [fltsim.x] section and cannot be processed!",
                       CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)
                ErrMsg = "Error - this sim.cfg does not contain any [fltsim.x] section and cannot be processed" & vbCrLf
            End If
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            IsError = True

            ' Disable tabs until aircraft.cfg with valid [fltsim.x] section is loaded

            GeneralSectionReset()
            IsValidAircraftFolder = False
            ' Looking up a TabPage by name gives Nothing when no page has that key, which is why
            ' each page is tested before it is disabled.
            If Not TabControl1.TabPages("TabPage1") Is Nothing Then
                TabControl1.TabPages("TabPage1").Enabled = False
            End If
            If Not TabControl1.TabPages("TabPage2") Is Nothing Then
                TabControl1.TabPages("TabPage2").Enabled = False
            End If
            Try
                If Not TabControl1.TabPages("TabPage3") Is Nothing Then
                    TabControl1.TabPages("TabPage3").Enabled = False
                End If
            Catch ex As Exception
            End Try
            If Not TabControl1.TabPages("TabPage4") Is Nothing Then
                TabControl1.TabPages("TabPage4").Enabled = False
            End If
            If Not TabControl1.TabPages("TabPage5") Is Nothing Then
                TabControl1.TabPages("TabPage5").Enabled = False
            End If
            cmd_ShowLog.BackColor = Color.LightGray
            Me.Cursor = Cursors.Default
            FormIsLoading = False

            Exit Sub

        End If

        ' Non-numeric section numbers stop the load. On Yes, CreateCFGBackup and RenumberSections
        ' are called and the load restarts from Rescan. This check runs before the duplicate
        ' check, so a file with both problems is offered renumbering here first.
        If Not IsFltsimXX Then

            ' FSX-SE has a problem if the sections are named [fltsim.xx] with xx being string and not integer

            If ThisConfigFile <> "sim.cfg" Then
                ErrMsg = "Error - this aircraft.cfg contains unnumbered [fltsim] sections (like [fltsim.xxx] provided by repainters) - loading of aircraft.cfg terminated" & vbCrLf
            Else
                ErrMsg = "Error - this sim.cfg contains unnumbered [fltsim] sections (like [fltsim.xxx] provided by repainters) - loading of sim.cfg terminated" & vbCrLf
            End If
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg

            ' Offer automatic renumbering

            If ThisConfigFile <> "sim.cfg" Then
                Dim Renum As MsgBoxResult = MsgBox("This aircraft.cfg contains unnumbered [fltsim.x] sections and cannot be displayed. Do you want to renumber the sections?",
                   CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)

                If Renum = MsgBoxResult.Yes Then
                    ' write to log BEFORE taking backup
                    CreateCFGBackup("Correct unnumbered [fltsim.x] sections")
                    RenumberSections(ThisINIFile)
                    GoTo Rescan
                Else
                    ' On No, the load stops with the grid empty, AlreadyLoaded is set, and the
                    ' File open entry is enabled so another file can be chosen.
                    IsError = True
                    FormIsLoading = False
                    ResetDetails()
                    AlreadyLoaded = True
                    RaiseObjectChangedModelClear()
                    Me.Cursor = Cursors.Default
                    ToolStripMenuFile_OpenCFGFile.Enabled = True
                    Exit Sub
                End If
            Else
                Dim Renum As MsgBoxResult = MsgBox("This sim.cfg contains unnumered [fltsim.x] sections and cannot be displayed. Do you want to renumber the sections?",
                    CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)
                If Renum = MsgBoxResult.Yes Then
                    ' write to log BEFORE taking backup
                    CreateCFGBackup("Correct unnumbered [fltsim.x] sections")
                    RenumberSections(ThisINIFile)
                    GoTo Rescan
                Else
                    IsError = True
                    FormIsLoading = False
                    ResetDetails()
                    AlreadyLoaded = True
                    RaiseObjectChangedModelClear()
                    Me.Cursor = Cursors.Default
                    ToolStripMenuFile_OpenCFGFile.Enabled = True
                    Exit Sub
                End If
            End If

        End If

        ' Two headers with the same lowercased name stop the load in the same way; the renumbering
        ' offer and its Yes path match the unnumbered case.
        If Not IsFltsimOK Then

            ' FSX-SE has a problem if the sections exist as duplicate

            If ThisConfigFile <> "sim.cfg" Then
                ErrMsg = "Error - this aircraft.cfg contains duplicate [fltsim] sections - loading of aircraft.cfg terminated" & vbCrLf
            Else
                ErrMsg = "Error - this sim.cfg contains duplicate [fltsim] sections - loading of sim.cfg terminated" & vbCrLf
            End If
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg

            ' Offer automatic renumbering

            If ThisConfigFile <> "sim.cfg" Then
                Dim Renum As MsgBoxResult = MsgBox("This aircraft.cfg contains duplicated [fltsim.x] sections and cannot be displayed. Do you want to renumber the sections?",
                                                   CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)

                If Renum = MsgBoxResult.Yes Then
                    ' write to log BEFORE taking backup
                    CreateCFGBackup("Correct duplicate [fltsim.x] sections")
                    RenumberSections(ThisINIFile)
                    GoTo Rescan
                Else
                    IsError = True
                    Me.Cursor = Cursors.Default

                    RaiseObjectChangedModelClear()

                    ToolStripMenuFile_OpenCFGFile.Enabled = True
                    ResetDetails()
                    Exit Sub
                End If
            Else
                Dim Renum As MsgBoxResult = MsgBox("This sim.cfg contains duplicated [fltsim.x] sections and cannot be displayed. Do you want to renumber the sections?",
                                                   CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle), Nothing)
                If Renum = MsgBoxResult.Yes Then
                    ' write to log BEFORE taking backup
                    CreateCFGBackup("Correct duplicate [fltsim.x] sections")
                    RenumberSections(ThisINIFile)
                    GoTo Rescan
                Else
                    IsError = True
                    Me.Cursor = Cursors.Default

                    RaiseObjectChangedModelClear()

                    ToolStripMenuFile_OpenCFGFile.Enabled = True
                    ResetDetails()
                    Exit Sub
                End If
            End If

        End If

        ' FlightSimSections counts header lines, not parsed sections. The sequential-numbering
        ' test later compares the highest parsed number against it.
        FlightSimSections = UBound(Sections) + 1

        If ThisConfigFile <> "sim.cfg" Then
            ToolStripStatusAIAE_CountVariations.Text = UBound(Sections) + 1 & " aircraft variations defined"
            frm_LogViewer.txt_error_log.AppendText(UBound(Sections) + 1 & " aircraft variations loaded" & vbCrLf)
        Else
            ToolStripStatusAIAE_CountVariations.Text = UBound(Sections) + 1 & " ship variations defined"
            frm_LogViewer.txt_error_log.AppendText(UBound(Sections) + 1 & " ship variations loaded" & vbCrLf)
        End If

        ' CorrectedText collects the messages for every value rewritten in the file during the
        ' parse below.
        CorrectedText = Nothing
        Dim Value As String = Nothing
        Dim Comment As String = Nothing
        Dim CommentStartPos As Integer = 0

        ' ThisFltsim starts with one slot and gains another after each parsed section, so it
        ' always ends with one unused slot at the top. This is why the dirty arrays and the grid
        ' loop stop at UBound - 1.
        ReDim ThisFltsim(0)
        I = 0

        ' aircraft.cfg values

        Dim ini As New IniFile
        ini.Load(ThisINIFile, False)
        ' "//" is tested before ";", so a value containing both is split at "//". The text shown
        ' stops before the comment and is then trimmed. For example, "B737 // note" has the
        ' comment at 5 and shows "B737".
        SectionTxt = ini.GetKeyValue("general", "atc_model").Trim
        If SectionTxt.Contains("//") Then
            CommentStartPos = SectionTxt.IndexOf("//")
            Comment = SectionTxt.Substring(CommentStartPos)
            ThisGeneralSectionComments.General_atc_model = Comment
        ElseIf SectionTxt.Contains(";") Then
            CommentStartPos = SectionTxt.IndexOf(";")
            Comment = SectionTxt.Substring(CommentStartPos)
            ThisGeneralSectionComments.General_atc_model = Comment
        Else
            ThisGeneralSectionComments.General_atc_model = Nothing
        End If
        ' CommentStartPos must be above zero here, so a value that starts with its comment
        ' (position 0) is shown with the comment text included.
        If CommentStartPos > 0 Then ' there is a comment on the same line as model
            txt_general_atc_model.Text = SectionTxt.Substring(0, CommentStartPos).Trim
            txt_general_atc_model.Tag = SectionTxt.Substring(0, CommentStartPos).Trim
        Else
            txt_general_atc_model.Text = SectionTxt.Trim
            txt_general_atc_model.Tag = SectionTxt.Trim
        End If

        CommentStartPos = 0
        SectionTxt = ini.GetKeyValue("general", "atc_type").Trim
        If SectionTxt.Contains("//") Then
            CommentStartPos = SectionTxt.IndexOf("//")
            Comment = SectionTxt.Substring(CommentStartPos)
            ThisGeneralSectionComments.General_atc_type = Comment
        ElseIf SectionTxt.Contains(";") Then
            CommentStartPos = SectionTxt.IndexOf(";")
            Comment = SectionTxt.Substring(CommentStartPos)
            ThisGeneralSectionComments.General_atc_type = Comment
        Else
            ThisGeneralSectionComments.General_atc_type = Nothing
        End If
        If CommentStartPos > 0 Then
            txt_general_atc_type.Text = SectionTxt.Substring(0, CommentStartPos).Trim
            txt_general_atc_type.Tag = SectionTxt.Substring(0, CommentStartPos).Trim
        Else
            txt_general_atc_type.Text = SectionTxt.Trim
            txt_general_atc_type.Tag = SectionTxt.Trim
        End If

        FSXWingSpan = ini.GetKeyValue("airplane_geometry", "wing_span")

        ' Check for comments at the end of lines

        CommentStartPos = 0
        SectionTxt = FSXWingSpan.Trim
        If SectionTxt.Contains("//") Then
            CommentStartPos = SectionTxt.IndexOf("//")
            Comment = SectionTxt.Substring(CommentStartPos)
            ThisGeneralSectionComments.FSX_WingSpan = Comment
        ElseIf SectionTxt.Contains(";") Then
            CommentStartPos = SectionTxt.IndexOf(";")
            Comment = SectionTxt.Substring(CommentStartPos)
            ThisGeneralSectionComments.FSX_WingSpan = Comment
        Else
            ThisGeneralSectionComments.FSX_WingSpan = Nothing
        End If

        ' Get rid of separators (comma, point, etc.) if any before the wingspan decimal value

        Dim p As New Regex("[^0-9][.][^0-9]")
        ' The pattern matches a dot with a non-digit on each side, and it is only applied to a
        ' value that already passes IsNumeric. A non-numeric value with more than one dot loses
        ' its last dot: "1.234.5" becomes "1.2345" before CDec. A non-numeric value with at most
        ' one dot leaves FSX_Wingspan as it was.
        If CommentStartPos > 0 Then
            If FSXWingSpan <> Nothing Then
                Dim SectionTemp As String = FSXWingSpan.Substring(0, CommentStartPos).Trim
                If IsNumeric(SectionTemp) Then
                    FSX_Wingspan = CDec(p.Replace(FSXWingSpan.Substring(0, CommentStartPos).Trim, String.Empty))
                Else
                    If SectionTemp.Count(Function(x) x = CStr(".")) > 1 Then
                        Dim DotPos As Integer = SectionTemp.LastIndexOf(".")
                        SectionTemp = SectionTemp.Remove(DotPos, 1)
                        FSX_Wingspan = CDec(SectionTemp)
                    End If
                End If
            End If
        Else
            If SectionTxt <> Nothing Then
                Dim SectionTemp As String = SectionTxt
                If IsNumeric(SectionTemp) Then
                    FSX_Wingspan = CDec(p.Replace(SectionTxt, String.Empty))
                Else
                    If SectionTemp.Count(Function(x) x = CStr(".")) > 1 Then
                        Dim DotPos As Integer = SectionTemp.LastIndexOf(".")
                        SectionTemp = SectionTemp.Remove(DotPos, 1)
                        FSX_Wingspan = CDec(SectionTemp)
                    End If
                End If
            Else
                ' CDec(Nothing) yields 0, so an empty wing_span sets the wingspan to zero.
                FSX_Wingspan = CDec(Nothing)
            End If
        End If

        Dim SeparatorReplaced As Boolean = False
        Dim fltsimLoaded As Boolean = False

        ' Parses the [fltsim.x] sections from the IniFile section list, whose names carry no
        ' brackets. For "fltsim.3", the text after the 7-character prefix gives No = 3. A
        ' non-numeric suffix, or any other exception, skips the rest of that section through
        ' Continue For without advancing I.
        For Each Fltsim As IniFile.IniSection In ini.Sections
            Try

                ' fltsimLoaded records whether this section has an atc_heavy key; without one,
                ' atc_heavy defaults to "0" after the key loop.
                If Fltsim.Name.Length > 7 Then
                    fltsimLoaded = False
                    If Fltsim.Name.Substring(0, 7).ToLower = "fltsim." Then
                        ThisFltsim(I).No = Int(Fltsim.Name.Substring(7))
                        For Each keyvalue As IniFile.IniSection.IniKey In Fltsim.Keys
                            ' Key values are split like the general ones, testing "//" before ";".
                            ' Here, though, a comment at position 0 also counts, so a value that
                            ' is only a comment becomes empty. A key with no value becomes an
                            ' empty string.
                            If keyvalue.Value IsNot Nothing Then
                                If keyvalue.Value.Contains("//") Then
                                    CommentStartPos = keyvalue.Value.IndexOf("//")
                                    Comment = keyvalue.Value.Substring(CommentStartPos)
                                    Value = keyvalue.Value.Substring(0, CommentStartPos)
                                ElseIf keyvalue.Value.Contains(";") Then
                                    CommentStartPos = keyvalue.Value.IndexOf(";")
                                    Comment = keyvalue.Value.Substring(CommentStartPos)
                                    Value = keyvalue.Value.Substring(0, CommentStartPos)
                                Else
                                    Value = keyvalue.Value
                                    Comment = Nothing
                                End If
                            Else
                                Value = keyvalue.Value & ""
                                Comment = Nothing
                            End If
                            Value = Value.Trim
                            ' Quotes are removed in a first pass. Title keeps them. Model and
                            ' texture lose them only when a "model.<name>" or "texture.<name>"
                            ' folder exists for the unquoted name. Every other key loses a leading
                            ' and a trailing double quote, then a single quote, when present, so
                            ' "\"B737\"" becomes B737.
                            Select Case keyvalue.Name.ToLower
                                Case "model"
                                    ' Dir returns an empty string when nothing matches, and VB
                                    ' treats that as equal to Nothing, so the test is False when
                                    ' the folder is absent.
                                    If Dir(ThisAircraftPath & "model." & Regex.Replace(Value, "^""|""$", ""), FileAttribute.Directory) <> Nothing Then
                                        Value = Regex.Replace(Value, "^""|""$", "")
                                    End If
                                    If Dir(ThisAircraftPath & "model." & Regex.Replace(Value, "^'|'$", ""), FileAttribute.Directory) <> Nothing Then
                                        Value = Regex.Replace(Value, "^'|'$", "")
                                    End If
                                Case "texture"
                                    If Dir(ThisAircraftPath & "texture." & Regex.Replace(Value, "^""|""$", ""), FileAttribute.Directory) <> Nothing Then
                                        Value = Regex.Replace(Value, "^""|""$", "")
                                    End If
                                    If Dir(ThisAircraftPath & "texture." & Regex.Replace(Value, "^'|'$", ""), FileAttribute.Directory) <> Nothing Then
                                        Value = Regex.Replace(Value, "^'|'$", "")
                                    End If
                                Case Else
                                    If keyvalue.Name.ToLower <> "title" Then
                                        Value = Regex.Replace(Value, "^""|""$", "")
                                        Value = Regex.Replace(Value, "^'|'$", "")
                                    End If
                            End Select
                            Select Case LCase(keyvalue.Name)
                                Case "title"
                                    ThisFltsim(I).title = Value
                                    ThisFltsim(I).title_comment = Comment
                                Case "model"
                                    ' correct the model path separator '/' to '\'
                                    If Mid(Value, 1, 1) = "\" Then
                                        ' A leading backslash is removed so the value reads as a
                                        ' path relative to the aircraft folder.
                                        Value = Mid(Value, 2, Len(Value))
                                    End If
                                    ' A value made of just two double quotes stands for an empty
                                    ' value.
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ' When the value is not a folder directly in the aircraft
                                    ' folder but does exist inside "model\", it is prefixed with
                                    ' "model\" and written back to the file with Ini_Write.
                                    If Dir(ThisAircraftPath & "\" & Value, FileAttribute.Directory) = Nothing And Dir(ThisAircraftPath & "\model\" & Value, FileAttribute.Directory) <> Nothing Then
                                        Value = "model\" & Value
                                        ErrMsg = "Error - the model specified in [" & Fltsim.Name & "] model=" & Value & " begins with '\'. This character has been removed." & vbCrLf
                                        CorrectedText += ErrMsg
                                        frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                        frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                        frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                        ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                        ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                        ' CreateCFGBackup is called at most once per parse, shared
                                        ' by the model, texture and sim corrections, and only when
                                        ' the auto-backup setting is checked.
                                        If ToolStripMenuSettings_CFGAutoBackup.Checked And Not SeparatorReplaced Then
                                            SeparatorReplaced = True
                                            CreateCFGBackup("Correct '/' separator in model key")
                                        End If
                                        Ini_Write(ThisINIFile, Fltsim.Name, "model", Value)
                                    End If
                                    ' An empty model value is shown as "model".
                                    If Value.Trim = "" Then
                                        ThisFltsim(I).model = "model"
                                    Else
                                        ThisFltsim(I).model = Value
                                    End If
                                    ThisFltsim(I).model_comment = Comment
                                    ' Forward slashes are turned into backslashes, written back to
                                    ' the file, and used for the rest of this key's checks.
                                    If Value.Contains("/") Then
                                        ErrMsg = "Error - the model specified in [" & Fltsim.Name & "] model=" & Value & " contains the character '/' to delimit the path. This has been replaced with the character '\'." & vbCrLf
                                        CorrectedText += ErrMsg
                                        frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                        frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                        frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                        ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                        ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                        Dim ModelToSave = Value.Replace("/", "\")
                                        If ToolStripMenuSettings_CFGAutoBackup.Checked And Not SeparatorReplaced Then
                                            SeparatorReplaced = True
                                            CreateCFGBackup("Correct '/' separator in model key")
                                        End If
                                        Ini_Write(ThisINIFile, Fltsim.Name, "model", ModelToSave)
                                        Value = ModelToSave
                                        ThisFltsim(I).model = ModelToSave
                                    End If
                                    ' ModelPath is set to 255 spaces, and that length is passed as
                                    ' the buffer size to GetPrivateProfileString. Null characters
                                    ' and padding are stripped from the result.
                                    ModelPath = ""
                                    ModelPath = Space(255)
                                    Dim ModelLPath As Integer = Len(ModelPath)
                                    ' Three layouts are handled. An empty value reads
                                    ' "model\model.cfg"; a value starting with "model" is used as
                                    ' the folder itself; any other value names a "model.<value>"
                                    ' folder. In each case the normal= entry, with its comment and
                                    ' tabs removed and ".mdl" added when missing, must exist as a
                                    ' file in that folder. For example, A320 with normal=a320
                                    ' checks model.A320\a320.mdl under the aircraft folder.
                                    If Value.Trim = "" Then
                                        GetPrivateProfileString("models", "normal", "", ModelPath, ModelLPath, ThisAircraftPath & "model\model.cfg")
                                        ModelPath = ModelPath.Replace(vbNullChar, "").Trim
                                        If ModelPath.Contains("//") Then
                                            ' Left stops before "//" to drop the comment, and the
                                            ' Trim below drops the space in front of it. For
                                            ' example, "b737.mdl //x" has "//" at 9, so Left(…, 9)
                                            ' gives "b737.mdl ".
                                            ModelPath = Strings.Left(ModelPath, ModelPath.IndexOf("//"))
                                        End If
                                        ModelPath = Trim(Replace(ModelPath, vbTab, Nothing))

                                        If Not ModelPath.EndsWith(".mdl") Then
                                            ModelPath = ModelPath & ".mdl"
                                        End If
                                        ' A missing model.cfg or normal= entry gives an empty
                                        ' name, so the check looks for ".mdl" alone and logs the
                                        ' model as missing.
                                        If Not File.Exists(ThisAircraftPath & "model\" & ModelPath) Then
                                            ErrMsg = "Error - the model specified in [" & Fltsim.Name & "] model=""""" + " (model) does not exist" & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                            ThisACError = True
                                        End If

                                    ElseIf Value.StartsWith("model") Then
                                        Try
                                            GetPrivateProfileString("models", "normal", "", ModelPath, ModelLPath, ThisAircraftPath & Value.Trim & "\model.cfg")
                                            ModelPath = ModelPath.Replace(vbNullChar, "").Trim
                                            If ModelPath.Contains("//") Then
                                                ModelPath = Strings.Left(ModelPath, ModelPath.IndexOf("//"))
                                            End If
                                            ModelPath = Trim(Replace(ModelPath, vbTab, Nothing))
                                            If Not ModelPath.EndsWith(".mdl") Then
                                                ModelPath = ModelPath & ".mdl"
                                            End If
                                        Catch
                                        End Try
                                        If Not File.Exists(ThisAircraftPath & Value.Trim & "\" & ModelPath) Then
                                            ErrMsg = "Error - the model specified in [" & Fltsim.Name & "] model=" & Value.Trim & " does not exist" & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                            ThisACError = True
                                        End If
                                    Else
                                        Try
                                            GetPrivateProfileString("models", "normal", "", ModelPath, ModelLPath, ThisAircraftPath & "model." & Value.Trim & "\model.cfg")
                                            ModelPath = ModelPath.Replace(vbNullChar, "").Trim
                                            If ModelPath.Contains("//") Then
                                                ModelPath = Strings.Left(ModelPath, ModelPath.IndexOf("//"))
                                            End If
                                            ModelPath = Trim(Replace(ModelPath, vbTab, Nothing))
                                            If Not ModelPath.EndsWith(".mdl") Then
                                                ModelPath = ModelPath & ".mdl"
                                            End If
                                        Catch
                                        End Try
                                        If Not File.Exists(ThisAircraftPath & "model." & Value.Trim & "\" & ModelPath) Then
                                            ErrMsg = "Error - the model specified in [" & Fltsim.Name & "] model=" & Value.Trim & " does not exist" & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                            ThisACError = True
                                        End If
                                    End If
                                ' An empty texture value stands for the default "texture" folder.
                                ' A value containing a backslash is kept when it names an existing
                                ' folder; otherwise it is stored as "texture.<value>" when that
                                ' folder exists. A value without a backslash is stored as written.
                                Case "texture"        ' FSX
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    If Value.Trim = "" Then
                                        ThisFltsim(I).texture = "texture"
                                    Else
                                        If Value.Contains("\") Then
                                            If Dir(ThisAircraftPath & Value, FileAttribute.Directory) <> Nothing Then
                                                ThisFltsim(I).texture = Value
                                            Else
                                                If Dir(ThisAircraftPath & "texture." & Value, FileAttribute.Directory) <> Nothing Then
                                                    ThisFltsim(I).texture = "texture." & Value
                                                End If
                                            End If
                                        Else
                                            ThisFltsim(I).texture = Value
                                        End If
                                    End If
                                    ThisFltsim(I).texture_comment = Comment
                                    If Value.Contains("/") Then
                                        ErrMsg = "Error - the texture specified in [" & Fltsim.Name & "] texture=" & Value & " contains the character '/' to delimit the path. This has been replaced with the character '\'." & vbCrLf
                                        frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                        frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                        frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                        ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                        ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                        CorrectedText += ErrMsg
                                        Dim TxtToSave = Value.Replace("/", "\")
                                        If ToolStripMenuSettings_CFGAutoBackup.Checked And Not SeparatorReplaced Then
                                            SeparatorReplaced = True
                                            CreateCFGBackup("Correct '/' separator in texture key")
                                        End If
                                        Ini_Write(ThisINIFile, Fltsim.Name, "texture", TxtToSave)
                                        Value = TxtToSave
                                        ThisFltsim(I).texture = TxtToSave
                                    End If
                                    ' The default "texture" folder is checked by name. Any other
                                    ' value is checked as "texture.<value>", or, when it holds "\",
                                    ' as the relative folder it names.
                                    If ThisFltsim(I).texture = "texture" Then
                                        If Not Directory.Exists(ThisAircraftPath & "texture") Then
                                            ThisACError = True
                                            ErrMsg = "Error - the texture specified in [" & Fltsim.Name & "] texture=""""" & " (texture) does not exist" & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                        End If
                                    Else
                                        If Not Directory.Exists(ThisAircraftPath & "texture." & Value) AndAlso Not (Value.Contains("\") AndAlso Directory.Exists(ThisAircraftPath & Value)) Then
                                            ThisACError = True
                                            ErrMsg = "Error - the texture specified in [" & Fltsim.Name & "] texture=" & Value.Trim & " does not exist" & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                        End If
                                    End If
                                Case "sim"
                                    ' The sim key is only read for aircraft.cfg; sim.cfg rows get
                                    ' no air file.
                                    If ThisConfigFile <> "sim.cfg" Then
                                        '  aircraft.cfg
                                        'The "sim" entry points to the name of the .SIM file for this particular model of the aircraft. Do not add the .SIM extension.
                                        'The window title bar in the status window will display the value specified here
                                        If Value.EndsWith(".air") Then
                                            ' The ".air" extension is removed, matched
                                            ' case-sensitively.
                                            ThisFltsim(I).sim = Value.Substring(0, Value.Length - 4)
                                        Else
                                            ThisFltsim(I).sim = Value
                                        End If
                                        ' A drive colon or a backslash means the value holds a
                                        ' path, so only the text after the last backslash is kept,
                                        ' written back and used. InStrRev gives the 1-based
                                        ' position of that backslash, which is also the 0-based
                                        ' start of the name. For "C:\sims\b737.air" it returns 8,
                                        ' Substring(8, 8) gives "b737.air", and the extension is
                                        ' then cut to leave "b737".
                                        If Value.Contains(":") OrElse Value.Contains("\") Then
                                            ErrMsg = "Error - the air file specified in [" & Fltsim.Name & "] sim=" & Value & " contains a path. This has been replaced with the file name only." & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                            CorrectedText += ErrMsg
                                            Dim FileToSave As String = Value.Substring(InStrRev(Value, "\"), Value.Length - InStrRev(Value, "\"))
                                            If ToolStripMenuSettings_CFGAutoBackup.Checked And Not SeparatorReplaced Then
                                                SeparatorReplaced = True
                                                CreateCFGBackup("Correct '/' separator in sim key")
                                            End If
                                            If FileToSave.EndsWith(".air") Then
                                                FileToSave = FileToSave.Substring(0, FileToSave.Length - 4)
                                            End If
                                            Ini_Write(ThisINIFile, Fltsim.Name, "sim", FileToSave)
                                            Value = FileToSave
                                            ThisFltsim(I).sim = FileToSave
                                        End If
                                        ' The .air file is looked up through
                                        ' GetCaseSensitiveFileName. When that yields a name, its
                                        ' file name without extension becomes sim; otherwise the
                                        ' air file is logged as missing.
                                        If IO.Path.GetFileNameWithoutExtension(GetCaseSensitiveFileName(ThisAircraftPath & ThisFltsim(I).sim & ".air")) <> Nothing Then
                                            ThisFltsim(I).sim = IO.Path.GetFileNameWithoutExtension(GetCaseSensitiveFileName(ThisAircraftPath & ThisFltsim(I).sim & ".air"))
                                        Else
                                            ThisFltsim(I).sim = ThisFltsim(I).sim
                                            ThisACError = True
                                            ErrMsg = "Error - the air file specified in [" & Fltsim.Name & "] sim=" & Value.Trim & " does not exist" & vbCrLf
                                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                        End If
                                        ThisFltsim(I).sim_comment = Comment
                                    End If
                                Case "prop_anim_ratio"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).prop_anim_ratio = Value
                                    ThisFltsim(I).prop_anim_ratio_comment = Comment
                                Case "atc_parking_types"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ' Parking types are stored upper-cased.
                                    ThisFltsim(I).atc_parking_types = Value.ToUpper
                                    ThisFltsim(I).atc_parking_types_comment = Comment
                                Case "atc_parking_codes"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).atc_parking_codes = Value
                                    ThisFltsim(I).atc_parking_codes_comment = Comment
                                Case "atc_model"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).atc_model = Value
                                    ThisFltsim(I).atc_model_comment = Comment
                                Case "atc_id"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).atc_id = Value
                                    ThisFltsim(I).atc_id_comment = Comment
                                Case "atc_airline"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).atc_airline = Value
                                    ThisFltsim(I).atc_airline_comment = Comment
                                Case "atc_flight_number"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).atc_flight_number = Value
                                    ThisFltsim(I).atc_flight_number_comment = Comment
                                Case "atc_heavy"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).atc_heavy = Value
                                    ThisFltsim(I).atc_heavy_comment = Comment
                                    fltsimLoaded = True
                                Case "ui_createdby"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).ui_createdby = Value
                                    ThisFltsim(I).ui_createdby_comment = Comment
                                Case "ui_typerole"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).ui_typerole = Value
                                    ThisFltsim(I).ui_typerole_comment = Comment
                                Case "ui_manufacturer"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).ui_manufacturer = Value
                                    ThisFltsim(I).ui_manufacturer_comment = Comment
                                Case "ui_type"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).ui_type = Value
                                    ThisFltsim(I).ui_type_comment = Comment
                                Case "ui_variation"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).ui_variation = Value
                                    ThisFltsim(I).ui_variation_comment = Comment
                                Case "description"
                                    If Value = """""" Then
                                        Value = ""
                                    End If
                                    ThisFltsim(I).description = Value
                                    ThisFltsim(I).description_comment = Comment
                            End Select
                        Next
                        If Not fltsimLoaded Then ThisFltsim(I).atc_heavy = "0"
                        I += 1
                        ' ThisFltsim grows only after a whole section has been parsed.
                        ReDim Preserve ThisFltsim(I)
                    End If
                End If

            Catch
                Continue For
            End Try
        Next

        ClearEffectList()
        FillEffectList()

        ' A width of -2 makes a ListView column size itself to fit its header.
        ListView1.Columns(0).Width = -2
        ListView1.Columns(1).Width = -2

        ' Count highest fltsim id

        Dim highest As Integer = Integer.MinValue
        ' Sections count as sequential when the highest number plus one equals the number of
        ' headers, as with numbering from 0 to n-1 without gaps. For 0,1,2 the highest is 2 and
        ' three headers give True; 0,1,3 and 1,2,3 both give False.
        For id As Integer = 0 To UBound(ThisFltsim)
            highest = Math.Max(highest, ThisFltsim(id).No)
        Next
        IsSectionsSequential = (highest + 1 = FlightSimSections)
        If IsSectionsSequential Then
            ErrMsg = "All sections In this aircraft.cfg are sequentially numbered" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
        Else
            ErrMsg = "Error - the sections In this aircraft.cfg are not sequentially numbered - consider renumbering" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
        End If

        ' The dirty arrays get one slot per parsed section, indexes 0 to UBound - 1, and are
        ' zeroed in the grid loop below.
        ReDim IsDirty_Title(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Model(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Texture(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Sim(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Prop_Anim_Ratio(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_Parkin_Types(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_Parking_Codes(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_Model(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_Airline(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_Flight_Number(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_ID(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ATC_Heavy(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ui_Created_by(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ui_Manufacturer(UBound(ThisFltsim) - 1)
        ReDim IsDirty_ui_Variation(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Type(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Typerole(UBound(ThisFltsim) - 1)
        ReDim IsDirty_Description(UBound(ThisFltsim) - 1)

        ' Rows are added in parse order. The cells are: 0 the delete checkbox, 1 the section
        ' number, 2 title, 3 model, 4 texture, 5 sim, then the ATC and ui keys up to 19 for
        ' description. Appending "" turns Nothing values into empty strings, and each value's
        ' comment becomes the tooltip of its cell.
        For I = LBound(ThisFltsim) To UBound(ThisFltsim) - 1

            DataGridView1.Rows.Add(False, ThisFltsim(I).No, ThisFltsim(I).title, ThisFltsim(I).model & "", ThisFltsim(I).texture & "", ThisFltsim(I).sim & "",
                ThisFltsim(I).prop_anim_ratio & "", ThisFltsim(I).atc_parking_types & "", ThisFltsim(I).atc_parking_codes & "",
                ThisFltsim(I).atc_model & "", ThisFltsim(I).atc_id & "", ThisFltsim(I).atc_airline & "", ThisFltsim(I).atc_flight_number & "",
                ThisFltsim(I).atc_heavy & "", ThisFltsim(I).ui_createdby & "", ThisFltsim(I).ui_typerole & "", ThisFltsim(I).ui_manufacturer & "",
                ThisFltsim(I).ui_type & "", ThisFltsim(I).ui_variation & "", ThisFltsim(I).description & "")

            DataGridView1.Rows.Item(I).Cells(2).ToolTipText = ThisFltsim(I).title_comment
            DataGridView1.Rows.Item(I).Cells(3).ToolTipText = ThisFltsim(I).model_comment
            DataGridView1.Rows.Item(I).Cells(4).ToolTipText = ThisFltsim(I).texture_comment
            DataGridView1.Rows.Item(I).Cells(5).ToolTipText = ThisFltsim(I).sim_comment
            DataGridView1.Rows.Item(I).Cells(6).ToolTipText = ThisFltsim(I).prop_anim_ratio_comment
            DataGridView1.Rows.Item(I).Cells(7).ToolTipText = ThisFltsim(I).atc_parking_types_comment
            DataGridView1.Rows.Item(I).Cells(8).ToolTipText = ThisFltsim(I).atc_parking_codes_comment
            DataGridView1.Rows.Item(I).Cells(9).ToolTipText = ThisFltsim(I).atc_model_comment
            DataGridView1.Rows.Item(I).Cells(10).ToolTipText = ThisFltsim(I).atc_id_comment
            DataGridView1.Rows.Item(I).Cells(11).ToolTipText = ThisFltsim(I).atc_airline_comment
            DataGridView1.Rows.Item(I).Cells(12).ToolTipText = ThisFltsim(I).atc_flight_number_comment
            DataGridView1.Rows.Item(I).Cells(13).ToolTipText = ThisFltsim(I).atc_heavy_comment
            DataGridView1.Rows.Item(I).Cells(14).ToolTipText = ThisFltsim(I).ui_createdby_comment
            DataGridView1.Rows.Item(I).Cells(15).ToolTipText = ThisFltsim(I).ui_typerole_comment
            DataGridView1.Rows.Item(I).Cells(16).ToolTipText = ThisFltsim(I).ui_manufacturer_comment
            DataGridView1.Rows.Item(I).Cells(17).ToolTipText = ThisFltsim(I).ui_type_comment
            DataGridView1.Rows.Item(I).Cells(18).ToolTipText = ThisFltsim(I).ui_variation_comment
            DataGridView1.Rows.Item(I).Cells(19).ToolTipText = ThisFltsim(I).description_comment

            For J As Integer = 0 To DataGridView1.ColumnCount - 1
                ' Each cell's Tag receives its loaded value as a string, because concatenation
                ' turns Nothing into an empty string.
                DataGridView1.Rows(I).Cells(J).Tag = DataGridView1.Rows.Item(I).Cells(J).Value & Nothing
                Select Case J
                    ' Empty title, model and texture cells, and empty sim cells for aircraft.cfg
                    ' only, are logged as missing keys and mark the aircraft in error.
                    Case 2
                        If DataGridView1.Rows.Item(I).Cells(J).Value Is Nothing Or DataGridView1.Rows.Item(I).Cells(J).Value = Nothing Then
                            ErrMsg = "Error - [fltsim." & DataGridView1.Rows.Item(I).Cells(1).Value & "] has no title= entry" & vbCrLf
                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                            ThisACError = True
                        End If
                    Case 3
                        If DataGridView1.Rows.Item(I).Cells(J).Value Is Nothing Or DataGridView1.Rows.Item(I).Cells(J).Value = Nothing Then
                            ErrMsg = "Error - [fltsim." & DataGridView1.Rows.Item(I).Cells(1).Value & "] has no model= entry" & vbCrLf
                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                            ThisACError = True
                        End If
                    Case 4
                        If DataGridView1.Rows.Item(I).Cells(J).Value Is Nothing Or DataGridView1.Rows.Item(I).Cells(J).Value = Nothing Then
                            ErrMsg = "Error - [fltsim." & DataGridView1.Rows.Item(I).Cells(1).Value & "] has no texture= entry" & vbCrLf
                            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                            ReDim Preserve ThisErrorList(ThisErrorList.Length)
                            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                            ThisACError = True
                        End If
                    Case 5
                        If ThisConfigFile <> "sim.cfg" Then
                            If DataGridView1.Rows.Item(I).Cells(J).Value Is Nothing Or DataGridView1.Rows.Item(I).Cells(J).Value = Nothing Then
                                ErrMsg = "Error - [fltsim." & DataGridView1.Rows.Item(I).Cells(1).Value & "] has no sim= entry" & vbCrLf
                                frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                                ReDim Preserve ThisErrorList(ThisErrorList.Length)
                                ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                                ThisACError = True
                            End If
                        End If
                End Select
            Next

            IsDirty_Title(I) = 0
            IsDirty_Model(I) = 0
            IsDirty_Texture(I) = 0
            IsDirty_Sim(I) = 0
            IsDirty_Prop_Anim_Ratio(I) = 0
            IsDirty_ATC_Parkin_Types(I) = 0
            IsDirty_ATC_Parking_Codes(I) = 0
            IsDirty_ATC_Model(I) = 0
            IsDirty_ATC_Airline(I) = 0
            IsDirty_ATC_Flight_Number(I) = 0
            IsDirty_ATC_ID(I) = 0
            IsDirty_ATC_Heavy(I) = 0
            IsDirty_ui_Created_by(I) = 0
            IsDirty_ui_Manufacturer(I) = 0
            IsDirty_ui_Variation(I) = 0
            IsDirty_Type(I) = 0
            IsDirty_Typerole(I) = 0
            IsDirty_Description(I) = 0
        Next

        ' Rows are sorted by section number only after all checks, and then the first row is made
        ' current.
        DataGridView1.Sort(DataGridView1.Columns(1), ListSortDirection.Ascending)
        DataGridView1.AutoResizeColumns()
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        If DataGridView1.RowCount > 0 Then
            DataGridView1.ClearSelection()
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
            DataGridView1.Rows(0).Selected = True
        End If

        ' set datagrid color
        If DataGridView1.Rows.Count > 0 Then
            ' FormDataGridColor stores the selection colour of the first cell, read after that row
            ' was selected.
            FormDataGridColor = DataGridView1.Rows(0).Cells(0).Style.SelectionBackColor
        End If

        ' fs2004 sim.cfg contains duplicate sections of all kinds [fltsim.xx][fltsim.xx] and the 2nd must be ignored to display a valid ship name
        ' duplicate title values can't be sent to AIAE
        If Not IsTitleOK Then
            ErrMsg = "Error - " & UBound(AltInt) + 1 & " duplicate [fltsim.x] titles found" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            For J As Integer = LBound(AltInt) To UBound(AltInt)
                ErrMsg = "Duplicate title: " & AltInt(J) & vbCrLf
                frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                ReDim Preserve ThisErrorList(ThisErrorList.Length)
                ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            Next
            ToolStripStatusAIAE_AC_Status.Text = "AC Status: NOK"
            ThisACError = True
            ToolStripStatusAIAE_AC_Status.BackColor = Color.Red
            ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
        End If

        ' look for [exits] sections --> should either do not exist, else exist only ONE not 2

        If Not IsExitsOK And ThisConfigFile <> "sim.cfg" Then
            ' With duplicate [exits] headers the exit fields are left as they are and flagged.
            ' Otherwise, when an [exits] header exists, the exit.0 to exit.2 keys are parsed; when
            ' none exists, all exit fields are emptied.
            ErrMsg = "Error - duplicate [exits] sctions found (you cannot update the exits on the General tab until this is solved)" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrMsg)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
            ToolStripStatusAIAE_AC_Status.Text = "AC Status: NOK"
            ThisACError = True
            ToolStripStatusAIAE_AC_Status.BackColor = Color.Red
            ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
        ElseIf Not Array.IndexOf(MyValue.Select(Function(x) x.ToLower).ToArray, "[exits]") = -1 Then

            ' following code crashes if more than one [exits] sections exist

            Dim Section As String = Nothing

            With ini
                ' Keys are read from the section returned by ini.AddSection("exits") and matched
                ' by lowercased name. Each exit.N value has its comment stripped, then is split at
                ' commas into at most five boxes. Extra fields are ignored and fields are not
                ' trimmed, so "0.5, 90, 0, 1, 0" puts " 90", with its leading space, into the
                ' second box. The exit's checkbox is ticked when all five of its boxes are
                ' non-empty.
                For Each keyvalue1 In ini.AddSection("exits").Keys
                    If keyvalue1.Name.ToLower = "exit.0" Then
                        Section = keyvalue1.value
                        Dim SectionArray0() As String
                        If Section.Contains("//") Then
                            CommentStartPos = Section.IndexOf("//")
                            Comment = Section.Substring(CommentStartPos)
                            ThisGeneralSectionComments.Exit0 = Comment
                            SectionArray0 = Split(Section.Substring(0, CommentStartPos).Trim, ",")
                        ElseIf Section.Contains(";") Then
                            CommentStartPos = Section.IndexOf(";")
                            Comment = Section.Substring(CommentStartPos)
                            ThisGeneralSectionComments.Exit0 = Comment
                            SectionArray0 = Split(Section.Substring(0, CommentStartPos).Trim, ",")
                        Else
                            ThisGeneralSectionComments.Exit0 = Nothing
                            SectionArray0 = Split(keyvalue1.value.ToString, ",")
                        End If

                        For J As Integer = LBound(SectionArray0) To UBound(SectionArray0)
                            Select Case J
                                Case 0
                                    txt_Exit_0_0.Text = SectionArray0(J)
                                    txt_Exit_0_0.Tag = SectionArray0(J)
                                Case 1
                                    txt_Exit_0_1.Text = SectionArray0(J)
                                    txt_Exit_0_1.Tag = SectionArray0(J)
                                Case 2
                                    txt_Exit_0_2.Text = SectionArray0(J)
                                    txt_Exit_0_2.Tag = SectionArray0(J)
                                Case 3
                                    txt_Exit_0_3.Text = SectionArray0(J)
                                    txt_Exit_0_3.Tag = SectionArray0(J)
                                Case 4
                                    txt_Exit_0_4.Text = SectionArray0(J)
                                    txt_Exit_0_4.Tag = SectionArray0(J)
                            End Select
                            chk_Exit_0.Checked = txt_Exit_0_0.Text <> Nothing And txt_Exit_0_1.Text <> Nothing And
                            txt_Exit_0_2.Text <> Nothing And txt_Exit_0_3.Text <> Nothing And txt_Exit_0_4.Text <> Nothing
                        Next
                    End If
                    If keyvalue1.Name.ToLower = "exit.1" Then
                        Section = keyvalue1.value
                        Dim SectionArray1() As String
                        If Section.Contains("//") Then
                            CommentStartPos = Section.IndexOf("//")
                            Comment = Section.Substring(CommentStartPos)
                            ThisGeneralSectionComments.Exit1 = Comment
                            SectionArray1 = Split(Section.Substring(0, CommentStartPos).Trim, ",")
                        ElseIf Section.Contains(";") Then
                            CommentStartPos = Section.IndexOf(";")
                            Comment = Section.Substring(CommentStartPos)
                            ThisGeneralSectionComments.Exit1 = Comment
                            SectionArray1 = Split(Section.Substring(0, CommentStartPos).Trim, ",")
                        Else
                            ThisGeneralSectionComments.Exit1 = Nothing
                            SectionArray1 = Split(keyvalue1.value.ToString, ",")
                        End If

                        For J As Integer = LBound(SectionArray1) To UBound(SectionArray1)
                            Select Case J
                                Case 0
                                    txt_Exit_1_0.Text = SectionArray1(J)
                                    txt_Exit_1_0.Tag = SectionArray1(J)
                                Case 1
                                    txt_Exit_1_1.Text = SectionArray1(J)
                                    txt_Exit_1_1.Tag = SectionArray1(J)
                                Case 2
                                    txt_Exit_1_2.Text = SectionArray1(J)
                                    txt_Exit_1_2.Tag = SectionArray1(J)
                                Case 3
                                    txt_Exit_1_3.Text = SectionArray1(J)
                                    txt_Exit_1_3.Tag = SectionArray1(J)
                                Case 4
                                    txt_Exit_1_4.Text = SectionArray1(J)
                                    txt_Exit_1_4.Tag = SectionArray1(J)
                            End Select
                            chk_Exit_1.Checked = txt_Exit_1_0.Text <> Nothing And txt_Exit_1_1.Text <> Nothing And
                            txt_Exit_1_2.Text <> Nothing And txt_Exit_1_3.Text <> Nothing And txt_Exit_1_4.Text <> Nothing
                        Next
                    End If
                    If keyvalue1.Name.ToLower = "exit.2" Then
                        Section = keyvalue1.value
                        Dim SectionArray2() As String
                        If Section.Contains("//") Then
                            CommentStartPos = Section.IndexOf("//")
                            Comment = Section.Substring(CommentStartPos)
                            ThisGeneralSectionComments.Exit2 = Comment
                            SectionArray2 = Split(Section.Substring(0, CommentStartPos).Trim, ",")
                        ElseIf Section.Contains(";") Then
                            CommentStartPos = Section.IndexOf(";")
                            Comment = Section.Substring(CommentStartPos)
                            ThisGeneralSectionComments.Exit2 = Comment
                            SectionArray2 = Split(Section.Substring(0, CommentStartPos).Trim, ",")
                        Else
                            ThisGeneralSectionComments.Exit2 = Nothing
                            SectionArray2 = Split(keyvalue1.value.ToString, ",")
                        End If

                        For J As Integer = LBound(SectionArray2) To UBound(SectionArray2)
                            Select Case J
                                Case 0
                                    txt_Exit_2_0.Text = SectionArray2(J)
                                    txt_Exit_2_0.Tag = SectionArray2(J)
                                Case 1
                                    txt_Exit_2_1.Text = SectionArray2(J)
                                    txt_Exit_2_1.Tag = SectionArray2(J)
                                Case 2
                                    txt_Exit_2_2.Text = SectionArray2(J)
                                    txt_Exit_2_2.Tag = SectionArray2(J)
                                Case 3
                                    txt_Exit_2_3.Text = SectionArray2(J)
                                    txt_Exit_2_3.Tag = SectionArray2(J)
                                Case 4
                                    txt_Exit_2_4.Text = SectionArray2(J)
                                    txt_Exit_2_4.Tag = SectionArray2(J)
                            End Select
                            chk_Exit_2.Checked = txt_Exit_2_0.Text <> Nothing And txt_Exit_2_1.Text <> Nothing And
                            txt_Exit_2_2.Text <> Nothing And txt_Exit_2_3.Text <> Nothing And txt_Exit_2_4.Text <> Nothing
                        Next
                    End If
                Next
            End With
        Else
            ' No [exits] header: every exit box and its Tag are emptied.
            txt_Exit_0_0.Text = Nothing
            txt_Exit_0_0.Tag = Nothing
            txt_Exit_0_1.Text = Nothing
            txt_Exit_0_1.Tag = Nothing
            txt_Exit_0_2.Text = Nothing
            txt_Exit_0_2.Tag = Nothing
            txt_Exit_0_3.Text = Nothing
            txt_Exit_0_3.Tag = Nothing
            txt_Exit_0_4.Text = Nothing
            txt_Exit_0_4.Tag = Nothing
            txt_Exit_1_0.Text = Nothing
            txt_Exit_1_0.Tag = Nothing
            txt_Exit_1_1.Text = Nothing
            txt_Exit_1_1.Tag = Nothing
            txt_Exit_1_2.Text = Nothing
            txt_Exit_1_2.Tag = Nothing
            txt_Exit_1_3.Text = Nothing
            txt_Exit_1_3.Tag = Nothing
            txt_Exit_1_4.Text = Nothing
            txt_Exit_1_4.Tag = Nothing
            txt_Exit_2_0.Text = Nothing
            txt_Exit_2_0.Tag = Nothing
            txt_Exit_2_1.Text = Nothing
            txt_Exit_2_1.Tag = Nothing
            txt_Exit_2_2.Text = Nothing
            txt_Exit_2_2.Tag = Nothing
            txt_Exit_2_3.Text = Nothing
            txt_Exit_2_3.Tag = Nothing
            txt_Exit_2_4.Text = Nothing
            txt_Exit_2_4.Tag = Nothing
        End If

        ' The aircraft path is derived again from the file name, in the same way as at the start.
        If ThisConfigFile = "aircraft.cfg" Then
            ThisAircraftPath = ThisINIFile.Substring(0, Len(ThisINIFile) - 12)
        Else
            ThisAircraftPath = ThisINIFile.Substring(0, Len(ThisINIFile) - 7)
        End If

        ' After sorting, row 0 holds the lowest section number, so its model, texture and sim
        ' become the current ones. With no rows, the previous values stay.
        If DataGridView1.RowCount <> 0 Then
            ThisModel = CStr(DataGridView1.Item(3, 0).Value)
            ThisTexture = CStr(DataGridView1.Item(4, 0).Value)
            ThisSim = CStr(DataGridView1.Item(5, 0).Value)
        End If
        ' ".air" is added unless the name already contains it (case-insensitive), and the aircraft
        ' path is put in front. An empty sim yields "<aircraft path>.air", which ends in "\.air",
        ' so ReadAirFile is not called for it.
        If ThisSim IsNot Nothing Then
            If Not ThisSim.ToLower.Contains(".air") Then
                ThisSim = ThisSim & ".air"
            End If
        End If
        ThisSim = ThisAircraftPath & ThisSim
        If ThisConfigFile <> "sim.cfg" Then
            If ThisSim.Substring(ThisSim.Length - 5, 5) <> "\.air" Then
                ReadAirFile(ThisSim, False)
            End If
        End If

        ModelDataTable.clear()
        cmb_modelMulti.DataSource = Nothing
        cmb_modelMulti.DataSource = ModelDataTable
        cmb_modelMulti.DisplayMember = "Name"

        ' Look for subfolders containing models to be displayed in Combobox cmb_modelMulti

        Model_SubPath = Dir(ThisAircraftPath & "model.*", FileAttribute.Directory)
        ' BuildModelList is called with the aircraft folder after ModelDataTable was rebound; the
        ' rows read from cmb_modelMulti further down come from that table.
        BuildModelList(ThisAircraftPath)
        ' Dir with the Directory attribute also returns ordinary files, so each match is checked
        ' for the directory attribute. A match named plain "texture" is added directly as
        ' "texture", without counting its images.
        Model_SubPath = Dir(ThisAircraftPath & "texture.*", FileAttribute.Directory)
        Do While Not Model_SubPath = Nothing
            If Model_SubPath.ToLower <> "texture" Then      ' exclude subfolders names "texture" to avoid same texture values to be displayed twice

                Dim att As FileAttributes = System.IO.File.GetAttributes(ThisAircraftPath & Model_SubPath)
                If (att And FileAttributes.Directory) = FileAttributes.Directory Then
                    Dim NbrBMP = 0
                    Try
                        Dim tempFile As String() = Directory.GetFiles(ThisAircraftPath & Model_SubPath, "*.bmp").ToArray()
                        Dim tempFile2 As String() = Directory.GetFiles(ThisAircraftPath & Model_SubPath, "*.dds").ToArray()
                        NbrBMP = tempFile.Length + tempFile2.Length
                        If NbrBMP > 0 Then
                            ' A folder counts only when it holds .bmp or .dds files directly. Its
                            ' name is listed without the 8-character "texture." prefix, so
                            ' "texture.red" appears as "red".
                            cmb_texture.Items.Add(Model_SubPath.Substring(8, CInt(Trim(Len(Model_SubPath) - 8))))
                        End If
                        ' File.Exists is False for a directory path, so the subfolders returned by
                        ' GetAllFolders are scanned as well. DotPos is the 1-based position of the
                        ' last dot in the texture folder path, which is also the 0-based start of
                        ' the text after it. A subfolder whose path below the aircraft folder has
                        ' no backslash is listed by that text; any other is listed by its relative
                        ' path, such as "texture.red\night".
                        If Not System.IO.File.Exists(ThisAircraftPath & Model_SubPath) Then
                            For Each s2 As String In GetAllFolders(ThisAircraftPath & Model_SubPath).ToArray
                                Dim PathSearch As String = ThisAircraftPath & Model_SubPath
                                Dim DotPos As Integer = InStrRev(PathSearch, ".", , CompareMethod.Binary)
                                Dim tempFile3 As String() = Directory.GetFiles(s2, "*.bmp").ToArray()
                                Dim tempFile4 As String() = Directory.GetFiles(s2, "*.dds").ToArray
                                NbrBMP = tempFile3.Length + tempFile4.Length
                                If NbrBMP > 0 Then
                                    If Not Mid(s2, (Len(ThisAircraftPath) + 1), Len(s2)).Contains("\") Then
                                        cmb_texture.Items.Add(s2.Substring(DotPos, Len(s2) - DotPos))
                                    Else
                                        cmb_texture.Items.Add(Mid(s2, (Len(ThisAircraftPath) + 1), Len(s2)))
                                    End If
                                End If
                            Next
                        End If
                    Catch ex As Exception
                        ' An unreadable folder is logged and added to ThisErrorList but does not
                        ' set ThisACError.
                        ErrMsg = "Error - can't access folder --> '" & ThisAircraftPath & Model_SubPath & "'" & vbCrLf
                        frm_LogViewer.txt_error_log.AppendText(ErrMsg)
                        frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrMsg.Length, ErrMsg.Length)
                        frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                        ReDim Preserve ThisErrorList(ThisErrorList.Length)
                        ThisErrorList(ThisErrorList.Length - 1) = ErrMsg
                    End Try
                End If
            Else
                cmb_texture.Items.Add("texture")
            End If
            Model_SubPath = Dir()
        Loop

        ' Each .air file in the aircraft folder is offered in cmb_sim without its 4-character
        ' extension, so "b737.air" appears as "b737".
        Model_SubPath = Dir(ThisAircraftPath & "*.air", FileAttribute.Normal)
        Do While Model_SubPath <> Nothing
            cmb_sim.Items.Add(Model_SubPath.Substring(0, CInt(Trim(Len(Model_SubPath) - 4))))
            Model_SubPath = Dir()
        Loop

        Dim tmpline As String = Nothing
        ' ThisModelFilePath gets one slot per model row. Item array columns are used by position:
        ' column 3 goes to MDLFilePath and column 1 holds the format text. For MDL8 and MDL9 rows,
        ' the FS9ModelInfo entry is "col0¦col5¦col4" and column 0 is listed in cmb_fs9_models. A
        ' row with an empty column 3 sets ThisACError.
        ReDim ThisModelFilePath(cmb_modelMulti.Items.Count - 1)

        cmb_fs9_models.Items.Clear()
        cmb_fs9_models.ResetText()

        ' FS9ModelInfo keeps a spare slot while it is filled and is trimmed only when at least one
        ' MDL8 or MDL9 model was found; otherwise it keeps a single slot.
        N = 0
        ReDim Preserve FS9ModelInfo(N)

        For I = 0 To cmb_modelMulti.Items.Count - 1
            If cmb_modelMulti.Items.Item(I).row.itemarray(3).ToString <> Nothing Then
                ThisModelFilePath(I).MDLFilePath = cmb_modelMulti.Items.Item(I).row.itemarray(3).ToString
                If cmb_modelMulti.Items.Item(I).row.itemarray(1).ToString = "MDL8 (FS2002)" Or
                    cmb_modelMulti.Items.Item(I).row.itemarray(1).ToString = "MDL9 (FS9)" Then
                    FS9ModelInfo(N) = cmb_modelMulti.Items.Item(I).row.itemarray(0).ToString & "¦" &
             cmb_modelMulti.Items.Item(I).row.itemarray(5).ToString & "¦" &
             cmb_modelMulti.Items.Item(I).row.itemarray(4).ToString
                    N = N + 1
                    ReDim Preserve FS9ModelInfo(N)
                    cmb_fs9_models.Items.Add(cmb_modelMulti.Items.Item(I).row.itemarray(0))
                End If
            Else
                ThisACError = True
            End If
        Next
        If cmb_fs9_models.Items.Count > 0 Then
            ReDim Preserve FS9ModelInfo(N - 1)
            cmb_fs9_models.SelectedIndex = 0
        End If

        ' The dirty indicator shows unchanged data, since every value was just read from the file.
        txt_Dirty.Text = "<data unchanged>"
        txt_Dirty.BackColor = Color.LightGreen

        txt_Dirty.Text = "<data unchanged>"
        txt_Dirty.BackColor = Color.LightGreen

        ' The final status follows ThisACError as set by all the checks and the parse, replacing
        ' any colour set earlier.
        If Not ThisACError Then
            ToolStripStatusAIAE_AC_Status.Text = "AC Status: OK"
            ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
            ToolStripStatusAIAE_AC_Status.BackColor = Color.Green
        Else
            ToolStripStatusAIAE_AC_Status.Text = "AC Status: NOK"
            ToolStripStatusAIAE_AC_Status.ForeColor = Color.White
            ToolStripStatusAIAE_AC_Status.BackColor = Color.Red
        End If

        ' Distinct model= lines are reduced to their values by cutting the 6-character "model="
        ' prefix.
        Dim distinctSimSections As Object = Models.Distinct().ToArray()

        For K = 0 To UBound(distinctSimSections)
            distinctSimSections(K) = distinctSimSections(K).substring(6)
        Next

        If FormIsLoading Then
            ReadOwlBackup()
        End If

        ' IsGeneralDirty is cleared because the general fields now hold what the file contains.
        IsGeneralDirty = False

        ' Select last or first fltsim dataline depending on AIAE_AutoSelectLastFltsim settings

        If FormIsLoading Then
            ' A DataGridRowAfterDelete of -1 means no row is waiting to be reselected, and the
            ' AIAE_AutoSelectLastFltsim setting then chooses the last or the first row. Otherwise,
            ' that row is selected and the marker is reset to -1.
            If DataGridRowAfterDelete = -1 Then
                If My.Settings.AIAE_AutoSelectLastFltsim Then
                    If DataGridView1.Rows.Count > 0 Then
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0)
                    End If

                Else
                    If DataGridView1.Rows.Count > 0 Then
                        DataGridView1.Rows(0).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
                    End If
                End If
            Else
                If DataGridView1.Rows.Count > 0 Then
                    DataGridView1.Rows(DataGridRowAfterDelete).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(DataGridRowAfterDelete).Cells(0)
                    DataGridRowAfterDelete = -1
                End If
            End If
        End If

        FormIsLoading = False

        ' The context menu wording follows the delete checkbox of the current row: a ticked row
        ' gets the texts for selected sections, otherwise the texts name this row's section
        ' number.
        If DataGridView1.CurrentCell IsNot Nothing AndAlso DataGridView1.CurrentCell.RowIndex > -1 Then
            Dim IsDelete As Boolean
            IsDelete = CBool(DataGridView1.CurrentRow.Cells.Item(0).Value)
            If IsDelete Then
                ContextMenuGrid.Items(0).Text = "Delete selected [fltsim.x] sections"
                ContextMenuGrid.Items(1).Text = "Delete selected [fltsim.x] sections and texture folders"
            Else
                ContextMenuGrid.Items(0).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section"
                ContextMenuGrid.Items(1).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section and texture folder"
            End If
        End If

        ' The model is read through the ObjectReader only while no object is loaded, using
        ' ThisCurrentMDLPath, and its active object model becomes _currentObject.
        If _currentObject Is Nothing Then
            Scen = DirectCast(_objectReader, ASToFra.Object.Reader.ObjectReader).Read(ThisCurrentMDLPath, Nothing)
            _currentObject = Scen.ActiveObjectModel

        End If

        ' Tab pages 2 and 3 are enabled only when IsMSFSAircraft is False. TabPage3 is accessed
        ' inside a Try whose exceptions are ignored.
        If Not TabControl1.TabPages("TabPage2") Is Nothing Then
            TabControl1.TabPages("TabPage2").Enabled = Not IsMSFSAircraft
        End If

        Try
            If Not TabControl1.TabPages("TabPage3") Is Nothing Then
                TabControl1.TabPages("TabPage3").Enabled = Not IsMSFSAircraft
            End If
        Catch ex As Exception
        End Try

        ' All editable fields and the exit, radius and model boxes are set back to white, dropping
        ' any colours set before this load.
        txt_atc_airline.BackColor = Color.White
        txt_atc_flight_number.BackColor = Color.White
        txt_atc_id.BackColor = Color.White
        txt_atc_model.BackColor = Color.White
        txt_atc_parking_codes.BackColor = Color.White
        txt_description.BackColor = Color.White
        txt_prop_anim_ratio.BackColor = Color.White
        txt_title.BackColor = Color.White
        txt_ui_createdby.BackColor = Color.White
        txt_ui_manufacturer.BackColor = Color.White
        txt_ui_type.BackColor = Color.White
        txt_ui_typerole.BackColor = Color.White
        txt_ui_variation.BackColor = Color.White

        ' exit 0
        txt_Exit_0_0.BackColor = Color.White
        txt_Exit_0_1.BackColor = Color.White
        txt_Exit_0_2.BackColor = Color.White
        txt_Exit_0_3.BackColor = Color.White
        txt_Exit_0_4.BackColor = Color.White
        'exit 1
        txt_Exit_1_0.BackColor = Color.White
        txt_Exit_1_1.BackColor = Color.White
        txt_Exit_1_2.BackColor = Color.White
        txt_Exit_1_3.BackColor = Color.White
        txt_Exit_1_4.BackColor = Color.White
        'exit 2
        txt_Exit_2_0.BackColor = Color.White
        txt_Exit_2_1.BackColor = Color.White
        txt_Exit_2_2.BackColor = Color.White
        txt_Exit_2_3.BackColor = Color.White
        txt_Exit_2_4.BackColor = Color.White

        txt_AC_Radius.BackColor = Color.White
        txt_AC_NewRadius.BackColor = Color.White

        fsx_is_wingspan.BackColor = Color.White
        txt_AC_MdlVer.BackColor = Color.White

        txt_ac_model_status.BackColor = Color.White

        cmb_modelMulti.BackColor = Color.White

        txt_AC_NewRadius.BackColor = Color.White

        fsx_is_meter.BackColor = Color.White
        fsx_is_half.BackColor = Color.White
        fsx_is_spotsize.BackColor = Color.White

        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
