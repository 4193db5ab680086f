' Collects add-on SimObjects folders from add-on.xml manifests into per-simulator-version folder
' arrays, and rebuilds those lists on request. It saves edited aircraft config data and then
' resets the on-screen dirty markers. It validates every aircraft folder below the selected tree
' node into one log file, and tracks edits in the ATC type and exit textboxes. Other handlers
' cover crash reporting, update-check results, deleting checked config sections, and copying a
' textbox value into one grid column for the checked rows or for every row. Dirty state is shared
' through IsDirty_* integer flags (0 or 1) that both TextChanged handlers sum, together with
' IsDetailDirty and IsGeneralDirty, to drive the txt_Dirty indicator.
Imports System.Drawing.Bitmap
Imports System.Drawing.Color
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml
Imports AutoUpdaterDotNET
Imports ExpTreeLib
Imports ExpTreeLib.CExpTree
Imports ASToFra.FSUtils.Utilities
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Imaging

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements ASToFra.Interfaces.IReceiveObjectChanged
    Implements ASToFra.Interfaces.ITransmitObjectChanged
    Implements ASToFra.Interfaces.IReceiveEventLogMessage

    ''' <summary>
    ''' Recursively finds every add-on.xml below ThisPath and turns each SimObjects component whose
    ''' folder exists into one entry at index MyX of the array pair chosen by ThisVer ("4", "5" or
    ''' "6"). MyX is passed ByVal, so the increments stay local and the caller must pass the next
    ''' free index. Each ReDim Preserve sets the upper bound to MyX, so entries at higher indices
    ''' from an earlier fill are dropped.
    ''' </summary>
    Private Sub AnalyszeAddonXML(ThisPath As String, MyX As Integer, ThisVer As String)

        ' Dir returns an empty string when nothing matches, and VB treats that as equal to
        ' Nothing, so a missing folder ends the scan at once.
        If Dir(ThisPath, FileAttribute.Directory) = Nothing Then Return

        Try

            ' GetFiles throws if a subfolder can't be read; the outer Catch then ends the whole
            ' scan, and entries already added stay in the arrays.
            Dim xmlfiles =
                        My.Computer.FileSystem.GetFiles(ThisPath, FileIO.SearchOption.SearchAllSubDirectories,
                                                        "add-on.xml")

            For Each XMLFilename As String In xmlfiles

                Dim myXMLDocument As New Xml.XmlDocument
                ' Stops the parser from resolving external resources the manifest refers to.
                myXMLDocument.XmlResolver = Nothing
                Try
                    ' A manifest that can't be read or parsed is skipped and the scan goes on with
                    ' the next file.
                    myXMLDocument.Load(XMLFilename)
                Catch
                    Continue For
                End Try

                ' SelectNodes returns an empty list rather than Nothing, so the Count check below
                ' is what skips manifests without an AddOn.Name.
                If IsNothing(myXMLDocument.SelectNodes("/SimBase.Document/AddOn.Name")) Then Continue For

                Dim XMLAddonName As String = Nothing
                Dim XMLAddonName_List = myXMLDocument.SelectNodes("/SimBase.Document/AddOn.Name")

                If XMLAddonName_List.Count > 0 Then
                    If Not IsNothing(XMLAddonName_List.Item(0).InnerXml) Then
                        ' Only the first AddOn.Name is used, taken as InnerXml, so any markup
                        ' inside it becomes part of the label.
                        XMLAddonName = XMLAddonName_List.Item(0).InnerXml
                        If IsNothing(XMLAddonName) Then XMLAddonName = "unknown"
                        Dim XMLAddonContents As String = Nothing

                        If Not IsNothing(myXMLDocument.SelectNodes("/SimBase.Document/AddOn.Component")) Then

                            Dim r As XmlNodeList = myXMLDocument.SelectNodes("/SimBase.Document/AddOn.Component")

                            For Each TempNode As XmlNode In r
                                If IsNothing(TempNode.Item("Category")) Then Continue For
                                If IsNothing(TempNode.Item("Category").InnerText) Then Continue For
                                Dim ThisCat As String = TempNode.Item("Category").InnerText

                                ' The category is compared case-insensitively; components of any
                                ' other category are ignored.
                                If ThisCat.ToString.ToLower = "simobjects" Then
                                    If IsNothing(TempNode.Item("Path")) Then Continue For
                                    Dim ThisPathForeXml As String = TempNode.Item("Path").InnerText
                                    ' The label takes the form "Name - Path", e.g. "MyTraffic -
                                    ' C:\Addons\MyTraffic\SimObjects".
                                    XMLAddonContents = XMLAddonName & " - " & ThisPathForeXml

                                    ' An empty name also counts as Nothing here, so nameless
                                    ' add-ons are skipped. With And (not AndAlso), Dir runs even
                                    ' when the name test already failed.
                                    If Not XMLAddonName = Nothing And Dir(ThisPathForeXml, FileAttribute.Directory) <> Nothing Then

                                        ' Any other ThisVer value adds nothing.
                                        Select Case ThisVer

                                            Case "4"

                                                ReDim Preserve SimFolders_P34(MyX)
                                                ReDim Preserve SimFolders_P34_Path(MyX)

                                                SimFolders_P34(MyX) = XMLAddonContents
                                                ' The Path array holds "label¦folder", e.g.
                                                ' "MyTraffic - C:\X¦C:\X", so readers can split on ¦
                                                ' to get the folder back.
                                                SimFolders_P34_Path(MyX) = XMLAddonContents & "¦" & ThisPathForeXml

                                                MyX += 1

                                            Case "5"

                                                ReDim Preserve SimFolders_P35(MyX)
                                                ReDim Preserve SimFolders_P35_Path(MyX)

                                                SimFolders_P35(MyX) = XMLAddonContents
                                                SimFolders_P35_Path(MyX) = XMLAddonContents & "¦" & ThisPathForeXml

                                                MyX += 1

                                            Case "6"

                                                ReDim Preserve SimFolders_P36(MyX)
                                                ReDim Preserve SimFolders_P36_Path(MyX)

                                                SimFolders_P36(MyX) = XMLAddonContents
                                                SimFolders_P36_Path(MyX) = XMLAddonContents & "¦" & ThisPathForeXml

                                                MyX += 1

                                        End Select

                                    End If

                                End If

                            Next

                        End If

                    End If
                End If
            Next
        Catch
            ' Any failure during enumeration ends the scan silently.
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' ThisCase True is the interactive refresh: it asks for confirmation, re-reads the lists and
    ''' shows a message. With ThisCase False, only MySimObjectClass.Init runs.
    ''' </summary>
    Public Sub RefreshP3DAutodiscover(ThisCase As Boolean)

        If ThisCase Then
            If MsgBox("Refreshing the P3D autodiscover paths and adding them to the SimObjects dropdown?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Runs in both modes, before the lists are re-read.
        MySimObjectClass.Init(True)

        ' As at the start, the P3D v3-v6 folder lists are read again and the JSON's folders added;
        ' the start (ThisCase False) adds them itself afterwards.
        If ThisCase Then
            For Each ThisSim As String In {"P33", "P34", "P35", "P36"}
                ReadSimObjects(ThisSim)
            Next
            FillSimObjectStructInit()
            ' Calling the handler directly rebuilds the SimObjects dropdown for the sim already
            ' selected, without a selection change.
            ComboFlightSim_SelectedIndexChanged(ComboFlightSim, EventArgs.Empty)
        End If

        If ThisCase Then MsgBox("The SimObjects paths have been re-analyzed", MsgBoxStyle.Information)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The order matters: dirty fltsim headers are collected, a labelled backup is made, [GENERAL]
    ''' is saved before the rest of the file, the Backups tab is reloaded, and only then are the
    ''' dirty markers cleared.
    ''' </summary>
    Public Sub SaveDataChanges()

        Dim XRows As Integer
        Dim XColumns As Integer
        Dim myDirty As String = Nothing

        ShowLoaderAnimation("Saving changes...")

        Me.Cursor = Cursors.WaitCursor

        ' CHECK the aircraft.cfg and gather dirty fltsim.x
        myDirty = "("
        ' Columns 0 and 1 are skipped. A column counts as dirty when any of its cells is
        ' LightSalmon, and each header is added once, by a substring test on the text collected so
        ' far.
        For XRows = 0 To DataGridView1.RowCount - 1
            For XColumns = 2 To DataGridView1.ColumnCount - 1
                If DataGridView1.Rows(XRows).Cells(XColumns).Style.BackColor = Color.LightSalmon Then If myDirty.Contains(DataGridView1.Columns(XColumns).HeaderText.ToString) = False Then myDirty &= DataGridView1.Columns(XColumns).HeaderText.ToString & "¦"
            Next
        Next

        ' Example: dirty headers fltsim.0 and fltsim.2 give "(fltsim.0¦fltsim.2¦", which is
        ' trimmed to "(fltsim.0¦fltsim.2)". With no dirty cells the text stays "(" and the plain
        ' label is used.
        If myDirty.Contains("¦") Then
            myDirty = myDirty.Substring(0, myDirty.Length - 1)
            myDirty &= ")"
            CreateCFGBackup("Save changes in [fltsim.x] sections " & myDirty)
        Else
            CreateCFGBackup("Save changes in [fltsim.x] sections")
        End If

        SaveGeneralSection()   ' need to save the [GENERAL] ATC Model first in case we updated WingSpan since [Main.x] depends from [GENERAL]
        ' ThisConfigFile may already name the next folder's file (save prompt on folder change).
        SaveINIChanges(ThisAircraftPath & If(File.Exists(ThisAircraftPath & "aircraft.cfg"), "aircraft.cfg", "sim.cfg"), False)
        ' The Backups tab lists the backups just made.
        ReadOwlBackup()

        ' Only the indicator, FormDirtyCounter and the textbox colours are reset here; the
        ' IsDirty_* flags are left as they are.
        txt_Dirty.Text = "<data unchanged>"
        txt_Dirty.BackColor = Color.LightGreen
        FormDirtyCounter = 0

        txt_atc_airline.BackColor = White
        txt_atc_flight_number.BackColor = White
        txt_atc_id.BackColor = White
        txt_atc_model.BackColor = White
        txt_atc_parking_codes.BackColor = White
        txt_description.BackColor = White
        txt_prop_anim_ratio.BackColor = White
        txt_title.BackColor = White
        txt_ui_createdby.BackColor = White
        txt_ui_manufacturer.BackColor = White
        txt_ui_type.BackColor = White
        txt_ui_typerole.BackColor = White
        txt_ui_variation.BackColor = White
        txt_Exit_0_0.BackColor = White
        txt_Exit_0_1.BackColor = White
        txt_Exit_0_2.BackColor = White
        txt_Exit_0_3.BackColor = White
        txt_Exit_0_4.BackColor = White
        txt_Exit_1_0.BackColor = White
        txt_Exit_1_1.BackColor = White
        txt_Exit_1_2.BackColor = White
        txt_Exit_1_3.BackColor = White
        txt_Exit_1_4.BackColor = White
        txt_Exit_2_0.BackColor = White
        txt_Exit_2_1.BackColor = White
        txt_Exit_2_2.BackColor = White
        txt_Exit_2_3.BackColor = White
        txt_Exit_2_4.BackColor = White

        txt_AC_Radius.BackColor = White
        txt_AC_NewRadius.BackColor = White
        fsx_is_wingspan.BackColor = White
        txt_AC_MdlVer.BackColor = White
        txt_ac_model_status.BackColor = White
        cmb_modelMulti.BackColor = White
        txt_AC_NewRadius.BackColor = White
        fsx_is_meter.BackColor = White
        fsx_is_half.BackColor = White
        fsx_is_spotsize.BackColor = White

        Me.Cursor = Cursors.Default

        ' Blocks the UI thread for 300 ms before the loader is closed.
        Thread.Sleep(300)
        CloseLoaderAnimation()

    End Sub

    ''' <summary>
    ''' Removes this form's TabPage3 from the TabControl of frm_ExtModelViewer.
    ''' </summary>
    Public Sub SaveTab()
        frm_ExtModelViewer.TabControl1.TabPages.Remove(TabPage3)
    End Sub

    ''' <summary>
    ''' Validates each subfolder of the selected tree item in turn into one log, then opens or
    ''' reports on that log according to AIAE_ReportSettings.
    ''' </summary>
    Public Sub ToolStripMenuTools_ValidateAllAircraftBelow_Click(sender As Object, e As EventArgs) Handles ToolStripMenuTools_ValidateAllAircraftBelow.Click

        If IsNothing(ExpTree1.SelectedItem) Then Exit Sub
        If IsNothing(ExpTree1.SelectedItem.Path) Then Exit Sub
        If ExpTree1.SelectedItem.Path = "" Then Exit Sub

        ShowLoaderAnimation("Analyzing all aircraft...")

        ToolStripStatusAIAE_ProgressLabel.Text = "Analyzing folders..."

        Me.Cursor = Cursors.WaitCursor

        ' now we need to grab the folder below
        Dim folderList As List(Of String) = GetDirectories(ExpTree1.SelectedItem.Path)
        If folderList.Count = 0 Then
            MsgBox("No accessible subfolders found below " & ExpTree1.SelectedItem.Path, MsgBoxStyle.SystemModal Or MsgBoxStyle.Information)
        Else

            ' Maximum is Count-1 so the zero-based loop index can be used directly as Value; with
            ' 5 folders the bar runs 0..4 and the label shows "0 / 4".
            ToolStripStatusAIAE_ProgressBar1.Maximum = folderList.Count - 1
            ' OpenMode.Output creates the log or truncates an earlier one. It stays open for the
            ' whole loop and is closed only after the last folder.
            FileOpen(ReportFilenum, TempFilePath & "aiae-aircraftcheck.log", OpenMode.Output) 'create/open log file

            For aircraftIndex As Integer = 0 To folderList.Count - 1

                ' The trailing separator is trimmed so GetFileName returns the folder's own name
                ' instead of an empty string.
                ToolStripStatusAIAE_ProgressLabel.Text = "   " & aircraftIndex & " / " & (folderList.Count - 1) & "   -->   " & Path.GetFileName(folderList.Item(aircraftIndex).TrimEnd(Path.DirectorySeparatorChar))

                ToolStripStatusAIAE_ProgressBar1.Value = aircraftIndex

                ' The shared lists and counters are cleared for each folder so results from the
                ' previous aircraft don't carry into the next validation and report.
                new_texturelist.Clear()
                new_modellist.Clear()
                new_airlist.Clear()
                new_sectionlist.Clear()
                new_configlist.Clear()
                new_effectslist.Clear()

                SectionMax = 0
                SectionVal = True
                SectionValC = 0
                TextureCfgCount = 0
                Validate_Radio = False

                ValidateAircraft(folderList.Item(aircraftIndex))
                BuildReport(folderList.Item(aircraftIndex))
            Next

            FileClose(ReportFilenum)

        End If

        Me.Cursor = Cursors.Default

        ' erase progress bar
        ToolStripStatusAIAE_ProgressBar1.Value = 0
        ToolStripStatusAIAE_ProgressLabel.Text = Nothing

        ' With no aircraft below, the message above is all: no report is opened.
        If folderList.Count = 0 Then
            CloseLoaderAnimation()
            Exit Sub
        End If

        ' Setting 2 opens the log only when it has content and otherwise reports that no errors
        ' were found. Any other value opens the log whenever it exists.
        Select Case My.Settings.AIAE_ReportSettings
            Case 2
                If (Dir(TempFilePath & "aiae-aircraftcheck.log", FileAttribute.Normal) <> Nothing) Then
                    Dim logFile As New FileInfo(TempFilePath & "aiae-aircraftcheck.log")
                    Dim FileLen = logFile.Length
                    If FileLen > 0 Then
                        ShellExecute(TempFilePath & "aiae-aircraftcheck.log")
                    Else
                        MsgBox("All aircraft configuration are free of errors", MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                    End If
                End If
            Case Else
                If File.Exists(TempFilePath & "aiae-aircraftcheck.log") Then
                    ShellExecute(TempFilePath & "aiae-aircraftcheck.log")
                End If
        End Select

        CloseLoaderAnimation()
        ' Brings the form back to the front after the log has been opened in another program.
        Me.Activate()
        MsgBox("Completed analyzing all aircraft below folder:" & vbCrLf & vbCrLf & ExpTree1.SelectedItem.Path, MsgBoxStyle.Information)

    End Sub

    Public Sub ToolStripStatusMCX_SetColor_Click(sender As Object, e As EventArgs) Handles ToolStripStatusMCX_SetColor.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The new colour goes into the renderer's settings, and Refresh redraws the 3D view
            ' with it.
            MCX_Renderer3DSettings.BackgroundColor = ColorDialog1.Color
            Renderer3DControl1.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Tag holds the value as loaded; a different Text marks the field dirty (salmon, flag 1), and
    ''' matching text clears it.
    ''' </summary>
    Public Sub txt_general_atc_type_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_general_atc_type.TextChanged

        If FormIsLoading = True Then Exit Sub

        If txt_general_atc_type.Text <> txt_general_atc_type.Tag Then
            txt_general_atc_type.BackColor = LightSalmon
            IsDirty_General_ATC_Type = 1
        Else
            txt_general_atc_type.BackColor = White
            IsDirty_General_ATC_Type = 0
        End If

        ' The sum covers 18 flags, each 0 or 1, so zero means no general field is dirty. The
        ' indicator turns green only if IsDetailDirty is also False, but it turns red on any
        ' general edit. Keep this sum in step with the same sum in txt_Exit_TextChanged.
        If IsDirty_Exit_0_0 + IsDirty_Exit_0_1 + IsDirty_Exit_0_2 + IsDirty_Exit_0_3 + IsDirty_Exit_0_4 + IsDirty_Exit_1_0 + IsDirty_Exit_1_1 + IsDirty_Exit_1_2 + IsDirty_Exit_1_3 + IsDirty_Exit_1_4 + IsDirty_Exit_2_0 + IsDirty_Exit_2_1 + IsDirty_Exit_2_2 + IsDirty_Exit_2_3 + IsDirty_Exit_2_4 + IsDirty_General_ATC_Model + IsDirty_General_ATC_Type + IsDirty_WingSpan = 0 Then
            If IsDetailDirty = False Then
                txt_Dirty.Text = "<data unchanged>"
                txt_Dirty.BackColor = LightGreen
            End If
            IsGeneralDirty = False
        Else
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Red
            IsGeneralDirty = True
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all 15 exit textboxes through a late-bound sender. The control's Name
    ''' selects which flag to set, so a renamed control needs its Case changed too.
    ''' </summary>
    Public Sub txt_Exit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Exit_0_0.TextChanged, txt_Exit_0_1.TextChanged, txt_Exit_0_2.TextChanged, txt_Exit_0_3.TextChanged, txt_Exit_0_4.TextChanged, txt_Exit_1_0.TextChanged, txt_Exit_1_1.TextChanged, txt_Exit_1_2.TextChanged, txt_Exit_1_3.TextChanged, txt_Exit_1_4.TextChanged, txt_Exit_2_0.TextChanged, txt_Exit_2_1.TextChanged, txt_Exit_2_2.TextChanged, txt_Exit_2_3.TextChanged, txt_Exit_2_4.TextChanged

        If FormIsLoading = True Then Exit Sub

        ' Tag holds the value as loaded, as for atc_type.
        Dim Dirty As Integer = 0
        If sender.Text <> sender.Tag Then
            sender.BackColor = LightSalmon
            Dirty = 1
        Else
            sender.BackColor = White
        End If

        Select Case sender.Name
            Case "txt_Exit_0_0" : IsDirty_Exit_0_0 = Dirty
            Case "txt_Exit_0_1" : IsDirty_Exit_0_1 = Dirty
            Case "txt_Exit_0_2" : IsDirty_Exit_0_2 = Dirty
            Case "txt_Exit_0_3" : IsDirty_Exit_0_3 = Dirty
            Case "txt_Exit_0_4" : IsDirty_Exit_0_4 = Dirty
            Case "txt_Exit_1_0" : IsDirty_Exit_1_0 = Dirty
            Case "txt_Exit_1_1" : IsDirty_Exit_1_1 = Dirty
            Case "txt_Exit_1_2" : IsDirty_Exit_1_2 = Dirty
            Case "txt_Exit_1_3" : IsDirty_Exit_1_3 = Dirty
            Case "txt_Exit_1_4" : IsDirty_Exit_1_4 = Dirty
            Case "txt_Exit_2_0" : IsDirty_Exit_2_0 = Dirty
            Case "txt_Exit_2_1" : IsDirty_Exit_2_1 = Dirty
            Case "txt_Exit_2_2" : IsDirty_Exit_2_2 = Dirty
            Case "txt_Exit_2_3" : IsDirty_Exit_2_3 = Dirty
            Case "txt_Exit_2_4" : IsDirty_Exit_2_4 = Dirty
        End Select

        ' Same 18-flag sum and indicator rule as in txt_general_atc_type_TextChanged.
        If IsDirty_Exit_0_0 + IsDirty_Exit_0_1 + IsDirty_Exit_0_2 + IsDirty_Exit_0_3 + IsDirty_Exit_0_4 + IsDirty_Exit_1_0 + IsDirty_Exit_1_1 + IsDirty_Exit_1_2 + IsDirty_Exit_1_3 + IsDirty_Exit_1_4 + IsDirty_Exit_2_0 + IsDirty_Exit_2_1 + IsDirty_Exit_2_2 + IsDirty_Exit_2_3 + IsDirty_Exit_2_4 + IsDirty_General_ATC_Model + IsDirty_General_ATC_Type + IsDirty_WingSpan = 0 Then
            If IsDetailDirty = False Then
                txt_Dirty.Text = "<data unchanged>"
                txt_Dirty.BackColor = LightGreen
            End If
            IsGeneralDirty = False
        Else
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Red
            IsGeneralDirty = True
        End If

    End Sub

    ''' <summary>
    ''' Forwards exceptions from the UI thread to SendReport.
    ''' </summary>
    Private Shared Sub ApplicationThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        SendReport(e.Exception)
    End Sub

    ''' <summary>
    ''' After the report, the process ends with exit code 0; any exception from Environment.Exit is
    ''' swallowed.
    ''' </summary>
    Private Shared Sub CurrentDomainOnUnhandledException(ByVal sender As Object, ByVal unhandledExceptionEventArgs As UnhandledExceptionEventArgs)
        SendReport(CType(unhandledExceptionEventArgs.ExceptionObject, Exception))
        Try
            Environment.Exit(0)
        Catch
        End Try
    End Sub

    Private Sub AutoUpdater_AutoUpdaterEvent(ByVal args As UpdateInfoEventArgs)

        Dim MyResponse As String = "Checking for update..."

        If args.Error Is Nothing Then

            If args.IsUpdateAvailable Then
                MyResponse = String.Format("App version {0} is available", args.CurrentVersion)
                MsgBox(MyResponse, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
            Else
                ' New Version parses the version string from the update feed so the two can be
                ' compared.
                If My.Application.Info.Version > New Version(args.CurrentVersion) Then
                    MyResponse = String.Format("AI-Aircraft Editor V." & My.Application.Info.Version.ToString & " is more recent than the web update which is V." & args.CurrentVersion)
                    MsgBox(MyResponse, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
                Else
                    MyResponse = String.Format("AI-Aircraft Editor V." & args.CurrentVersion & " is up-to-date")
                    MsgBox(MyResponse, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
                End If
            End If
        End If
        ' The handler is detached after every check, also a failed one.
        RemoveHandler AutoUpdater.CheckForUpdateEvent, AddressOf AutoUpdater_AutoUpdaterEvent
    End Sub

    ''' <summary>
    ''' Confirmation is asked before the empty-selection check. The backup label lists the checked
    ''' sections, e.g. "(fltsim.3¦fltsim.4)", before anything is removed.
    ''' </summary>
    Private Sub Btn_AI_Removables_DeleteSections_Click(sender As Object, e As EventArgs) Handles btn_AI_Removables_DeleteSections.Click

        Dim x As Integer
        Dim myAISections As String

        If MsgBox("Are you sure you want to remove the selected section(s)?" & vbNewLine & vbNewLine & "You are strongly advised to make a backup of the aircraft.cfg beforehand!", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

        If lst_AI_removables.CheckedIndices.Count = 0 Then
            MsgBox("You have to select at least one section to be deleted!", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If

        myAISections = Nothing
        myAISections = "("
        For x = 0 To lst_AI_removables.Items.Count - 1
            If lst_AI_removables.GetItemCheckState(x) = CheckState.Checked Then
                ' Brackets are stripped, so "[fltsim.3]" becomes "fltsim.3", the form Ini_Write is
                ' given below.
                myAISections &= lst_AI_removables.Items(x).ToString.Replace("[", "").Replace("]", "") & "¦"
            End If
        Next
        If myAISections.Contains("¦") Then
            myAISections = myAISections.Substring(0, myAISections.Length - 1)
        End If
        myAISections &= ")"

        CreateCFGBackup("Non-AI sections removed: " & myAISections)

        ' RemoveAt shifts later indices down, so after each removal the scan restarts from 0 via
        ' GoTo Again. A full pass with no checked item reaches Exit Do.
        Do While True
            For x = 0 To lst_AI_removables.Items.Count - 1
                If lst_AI_removables.GetItemCheckState(x) = CheckState.Checked Then
                    ' The section name is passed with Nothing as both key and value.
                    Ini_Write(ThisAircraftPath & "aircraft.cfg", lst_AI_removables.Items(x).ToString.Replace("[", "").Replace("]", ""), Nothing, Nothing)
                    lst_AI_removables.Items.RemoveAt(x)
                    GoTo Again
                End If
            Next
            Exit Do
Again:
        Loop

    End Sub

    Private Sub Btn_AI_Removables_SelectAll_Click(sender As Object, e As EventArgs) Handles btn_AI_Removables_SelectAll.Click

        Dim x As Integer

        For x = 0 To lst_AI_removables.Items.Count - 1
            lst_AI_removables.SetItemChecked(x, True)
        Next

    End Sub

    Private Sub Btn_AI_Removables_SelectNone_Click(sender As Object, e As EventArgs) Handles btn_AI_Removables_SelectNone.Click

        Dim x As Integer

        For x = 0 To lst_AI_removables.Items.Count - 1
            lst_AI_removables.SetItemChecked(x, False)
        Next

    End Sub

    ''' <summary>
    ''' Writes cmb_sim.Text into column 5 of the checked rows, or of every row when none is checked.
    ''' Column indices and the "chk" column name are fixed here.
    ''' </summary>
    Private Sub Btn_airfile_Click(sender As System.Object, e As System.EventArgs) Handles btn_airfile.Click

        Dim y As Integer = 0

        If (DataGridView1.Rows.Count < 1) Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        If CheckedRowsCount() = 0 Then
            For y = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(y).Cells(5).Value = cmb_sim.Text
            Next
        Else
            ' y runs in parallel with For Each to address the same row by index.
            y = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim ischecked As Boolean
                ischecked = Convert.ToBoolean(row.Cells("chk").Value)
                If (ischecked = True) Then
                    DataGridView1.Rows(y).Cells(5).Value = cmb_sim.Text
                End If
                y = y + 1
            Next
        End If

        Me.Cursor = Cursors.Default

        ' The log line reports only the current row's Tag (as loaded) and its new Value.
        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All models changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value & "»" & vbNewLine)

    End Sub

    ''' <summary>
    ''' Same pattern as Btn_airfile_Click, with txt_atc_airline written into column 11.
    ''' </summary>
    Private Sub Btn_atc_airline_Click(sender As System.Object, e As System.EventArgs) Handles btn_atc_airline.Click

        Dim y As Integer = 0

        If (DataGridView1.Rows.Count < 1) Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        If CheckedRowsCount() = 0 Then
            For y = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(y).Cells(11).Value = txt_atc_airline.Text
            Next
        Else
            y = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim ischecked As Boolean
                ischecked = Convert.ToBoolean(row.Cells("chk").Value)
                If (ischecked = True) Then
                    DataGridView1.Rows(y).Cells(11).Value = txt_atc_airline.Text
                End If
                y = y + 1
            Next
        End If

        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Airline changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Value & "»" & vbNewLine)

    End Sub

    ''' <summary>
    ''' Same pattern again, with txt_atc_flight_number written into column 12.
    ''' </summary>
    Private Sub Btn_atc_flight_number_Click(sender As System.Object, e As System.EventArgs) Handles btn_atc_flight_number.Click

        Dim y As Integer = 0

        If (DataGridView1.Rows.Count < 1) Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        If CheckedRowsCount() = 0 Then
            For y = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(y).Cells(12).Value = txt_atc_flight_number.Text
            Next
        Else
            y = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                Dim ischecked As Boolean
                ischecked = Convert.ToBoolean(row.Cells("chk").Value)
                If (ischecked = True) Then
                    DataGridView1.Rows(y).Cells(12).Value = txt_atc_flight_number.Text
                End If
                y = y + 1
            Next
        End If

        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Flight_Number changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Value & "»" & vbNewLine)

    End Sub

End Class
