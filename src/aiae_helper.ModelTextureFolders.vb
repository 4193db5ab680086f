Imports System.IO
Imports System.Text

Partial Module aiae_helper

    ''' <summary>
    ''' Copies the loaded configuration file to "aircraft.cfg.yyyy-MM-dd_HH-mm-ss.owl" in the
    ''' aircraft folder and writes [owl] changedate and change into the copy, as ReadOwlBackup
    ''' reads them. A ship folder (sim.cfg only) gets "sim.cfg.<stamp>.owl", so it is never
    ''' restored as aircraft.cfg.
    ''' </summary>
    Public Sub CreateCFGBackup(ByVal changeDescription As String)
        Dim cfgFile As String = ThisAircraftPath & "aircraft.cfg"
        If Not File.Exists(cfgFile) Then cfgFile = ThisAircraftPath & "sim.cfg"
        If Not File.Exists(cfgFile) Then Exit Sub

        ' The stamp is 19 characters. A second backup within the same second takes the next free
        ' second, so the names stay unique and keep their order.
        Dim stamp As Date = Now
        Dim backupFile As String = cfgFile & "." & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".owl"
        Do While File.Exists(backupFile)
            stamp = stamp.AddSeconds(1)
            backupFile = cfgFile & "." & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".owl"
        Loop

        File.Copy(cfgFile, backupFile)
        WritePrivateProfileString("owl", "changedate", Now.ToString("dd.MM.yyyy HH:mm:ss"), backupFile)
        WritePrivateProfileString("owl", "change", changeDescription, backupFile)
    End Sub

    ''' <summary>
    ''' Walks all folders below path. folderAction gets every sub-folder, fileAction every file;
    ''' either may be Nothing. The start folder itself is not passed to folderAction.
    ''' </summary>
    Public Sub ForEachFileAndFolder(ByVal path As String, ByVal folderAction As Action(Of DirectoryInfo), ByVal fileAction As Action(Of FileInfo))
        For Each subFolder As String In Directory.GetDirectories(path)
            If folderAction IsNot Nothing Then folderAction(New DirectoryInfo(subFolder))
            ForEachFileAndFolder(subFolder, folderAction, fileAction)
        Next
        If fileAction IsNot Nothing Then
            For Each oneFile As String In Directory.GetFiles(path)
                fileAction(New FileInfo(oneFile))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds one texture folder to new_texturelist. Texture is the folder path relative to the
    ''' aircraft folder ("texture.KLM" or "texture.KLM\sub"), as compared with
    ''' Configlist.TexturePath. TextureList stays Nothing for a folder without .bmp or .dds files.
    ''' </summary>
    Public Sub DirActionTexture(ByVal dir As DirectoryInfo)
        Dim bmpFiles As FileInfo() = dir.GetFiles("*.bmp")
        Dim ddsFiles As FileInfo() = dir.GetFiles("*.dds")
        Dim textureNames As String = Nothing
        For Each oneFile As FileInfo In bmpFiles.Concat(ddsFiles)
            If textureNames = Nothing Then
                textureNames = oneFile.Name
            Else
                textureNames &= ", " & oneFile.Name
            End If
        Next
        Dim relativeName As String = SimObjectSubFolderName(dir, "texture")
        new_texturelist.Add(New Texturelist(relativeName, textureNames, relativeName.Contains("\"), bmpFiles.Length, ddsFiles.Length))
    End Sub

    ''' <summary>
    ''' Adds one model folder to new_modellist. Model is the folder path relative to the aircraft
    ''' folder ("model" or "model.X"), as compared with Configlist.ModelPath. The model is valid
    ''' when the .mdl named by [models] normal= of its model.cfg exists.
    ''' </summary>
    Public Sub DirActionModel(ByVal dir As DirectoryInfo)
        Dim mdlFile As String = ReadModelCfgNormal(dir.FullName)
        Dim isValid As Boolean = mdlFile <> "" AndAlso File.Exists(dir.FullName & "\" & mdlFile)
        Dim versionText As String = ""
        If isValid Then versionText = MDLVersionDisplayText(MDLVersion(dir.FullName & "\" & mdlFile, True))
        Dim relativeName As String = SimObjectSubFolderName(dir, "model")
        new_modellist.Add(New Modellist(relativeName, mdlFile, dir.FullName, relativeName.Contains("\"), isValid, versionText))
    End Sub

    ''' <summary>
    ''' Whether a network connection is available. No host is contacted.
    ''' </summary>
    Public Function CheckForInternetConnection() As Boolean
        Return System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    End Function

    Public Function CountCharacter(ByVal value As String, ByVal ch As Char) As Integer
        Return value.Count(Function(c) c = ch)
    End Function

    ''' <summary>
    ''' Number of rows of DataGridView1 whose "Sel." column (chk) is ticked.
    ''' </summary>
    Public Function CheckedRowsCount() As Integer
        Dim count As Integer = 0
        For Each Rw As DataGridViewRow In frm_AIAE.DataGridView1.Rows
            If Convert.ToBoolean(Rw.Cells("chk").Value) Then count += 1
        Next
        Return count
    End Function

    ''' <summary>
    ''' Entries look like "name¦rest". Returns the rest of the first entry whose name equals
    ''' startText (ignoring case), e.g. "Name¦ModelFile¦Radius" gives "ModelFile¦Radius", or
    ''' Nothing when no entry matches.
    ''' </summary>
    Public Function FindSubstringPath(ByVal entries As String(), ByVal startText As String) As String
        If entries Is Nothing Then Return Nothing
        Dim key As String = startText & "¦"
        For Each entry As String In entries
            If entry IsNot Nothing AndAlso entry.StartsWith(key, StringComparison.OrdinalIgnoreCase) Then
                Return entry.Substring(key.Length)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Renames a file larger than maxBytes to "name_yyyy-MM-dd_HH-mm-ss.ext" in the same folder,
    ''' so the next write starts a new file.
    ''' </summary>
    Public Sub ArchiveFileIfOverSize(ByVal fileName As String, ByVal maxBytes As Long)
        If File.Exists(fileName) AndAlso New FileInfo(fileName).Length > maxBytes Then
            Dim extension As String = Path.GetExtension(fileName)
            File.Move(fileName, fileName.Substring(0, fileName.Length - extension.Length) & "_" & Now.ToString("yyyy-MM-dd_HH-mm-ss") & extension)
        End If
    End Sub

    ''' <summary>
    ''' Timer callback started 2.5 s after Application.Exit; ends the process if it still runs.
    ''' </summary>
    Public Sub ShutDownAIAE(ByVal state As Object)
        Environment.Exit(0)
    End Sub

    ''' <summary>
    ''' Deletes a folder with all its files and sub-folders. A folder that is already gone (e.g.
    ''' shared by two deleted sections) is skipped.
    ''' </summary>
    Public Sub DeleteDirectory(ByVal path As String)
        If Directory.Exists(path) Then
            RemoveReadOnlyAttributes(path)
            Directory.Delete(path, True)
        End If
    End Sub

    ''' <summary>
    ''' Aligns every trailing comment of the loaded configuration file at column
    ''' AIAE_AppCommentColumn behind the separator AIAE_AppCommentSeparator. Header and pure
    ''' comment lines stay as they are. With reload True the aircraft is read in again afterwards.
    ''' </summary>
    Public Sub FormatAircraftCFG(ByVal reload As Boolean)
        If FormDirtyCounter > 0 Then
            MsgBox("You need to save changed data before you can format comments", 262208)
            Exit Sub
        End If

        Dim cfgFile As String = ThisAircraftPath & ThisConfigFile
        Dim commentColumn As Integer = CInt(My.Settings.AIAE_AppCommentColumn)
        Dim separator As String = CStr(My.Settings.AIAE_AppCommentSeparator)

        CreateCFGBackup("Format aircraft.cfg")

        Dim cfgLines As String() = File.ReadAllLines(cfgFile, Encoding.Default)
        For i As Integer = 0 To cfgLines.Length - 1
            Dim trimmedLine As String = cfgLines(i).Trim
            If trimmedLine = "" OrElse trimmedLine.StartsWith("[") OrElse trimmedLine.StartsWith("//") OrElse trimmedLine.StartsWith(";") Then Continue For

            ' Like RemoveAllComments, "//" is looked for first, then ";".
            Dim commentStart As Integer = trimmedLine.IndexOf("//")
            Dim separatorLength As Integer = 2
            If commentStart < 0 Then
                commentStart = trimmedLine.IndexOf(";")
                separatorLength = 1
            End If
            If commentStart < 0 OrElse Not trimmedLine.Substring(0, commentStart).Contains("=") Then Continue For

            Dim keyValue As String = trimmedLine.Substring(0, commentStart).Trim
            Dim commentText As String = trimmedLine.Substring(commentStart + separatorLength).Trim
            If commentText = "" Then
                cfgLines(i) = keyValue
            Else
                ' As in SaveINIChanges, the separator starts at index commentColumn; a longer
                ' key=value keeps one space before it.
                cfgLines(i) = keyValue.PadRight(Math.Max(commentColumn, keyValue.Length + 1)) & separator & " " & commentText
            End If
        Next
        File.WriteAllLines(cfgFile, cfgLines, Encoding.Default)

        frm_LogViewer.txt_error_log.AppendText("«" & cfgFile & "» comments have been aligned at column " & commentColumn & vbNewLine)

        If reload Then
            frm_AIAE.Cursor = Cursors.WaitCursor
            ThisACError = False
            frm_AIAE.ReadINIFile(cfgFile)
            frm_AIAE.FillFltsimDetails()
            frm_AIAE.Cursor = Cursors.Default
        End If

        MsgBox("All comments have been aligned at column " & commentColumn, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' With atLineStart True: whether a line starts with text. With False: whether text appears
    ''' anywhere in a line. Case is ignored in both.
    ''' </summary>
    Public Function ContainsSubstring(ByVal lines As List(Of String), ByVal text As String, ByVal atLineStart As Boolean) As Boolean
        For Each oneLine As String In lines
            If atLineStart Then
                If oneLine.StartsWith(text, StringComparison.OrdinalIgnoreCase) Then Return True
            Else
                If oneLine.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces the comment separator "/ /" with "//" in the whole file.
    ''' </summary>
    Public Sub FixComments(ByVal iniFile As String)
        File.WriteAllText(iniFile, File.ReadAllText(iniFile, Encoding.Default).Replace("/ /", "//"), Encoding.Default)
    End Sub

    ''' <summary>
    ''' Replaces the comment separator "\\" with "//" in the whole file.
    ''' </summary>
    Public Sub FixComments2(ByVal iniFile As String)
        File.WriteAllText(iniFile, File.ReadAllText(iniFile, Encoding.Default).Replace("\\", "//"), Encoding.Default)
    End Sub

    ''' <summary>
    ''' Adds one ModelDataTable row per folder "model" or "model.X" of the aircraft folder
    ''' (aircraftPath ends with a separator). Name is "model" or "X" (what model= holds and
    ''' FindByTextCaseInsensitiveMulti matches), Version the format label FillFltsimDetails
    ''' compares, Valid "OK"/"NOK", Path the model folder, Radius the FS9 parking size (MDL8/MDL9
    ''' only) and ModelFile the full .mdl path ("" when the .mdl does not exist).
    ''' </summary>
    Public Sub BuildModelList(ByVal aircraftPath As String)
        Dim folderNames As New List(Of String)
        For Each folder As String In Directory.GetDirectories(aircraftPath)
            Dim folderName As String = Path.GetFileName(folder)
            If folderName.ToLower = "model" OrElse folderName.ToLower.StartsWith("model.") Then folderNames.Add(folderName)
        Next
        folderNames.Sort(StringComparer.OrdinalIgnoreCase)

        For Each folderName As String In folderNames
            Dim modelFolder As String = aircraftPath & folderName
            Dim modelName As String = "model"
            If folderName.Length > 6 Then modelName = folderName.Substring(6)

            Dim mdlFile As String = ReadModelCfgNormal(modelFolder)
            Dim versionText As String = ""
            Dim radius As String = ""
            Dim modelFile As String = ""
            If mdlFile <> "" AndAlso File.Exists(modelFolder & "\" & mdlFile) Then
                modelFile = modelFolder & "\" & mdlFile
                Dim versionCode As Integer = MDLVersion(modelFile)
                versionText = MDLVersionDisplayText(versionCode)
                If versionCode = 1 Or versionCode = 2 Then radius = CStr(FSParkingSize)
            End If

            ModelDataTable.Rows.Add(modelName, versionText, If(modelFile <> "", "OK", "NOK"), modelFolder, radius, modelFile)
        Next
    End Sub

    ''' <summary>
    ''' The .mdl file named by [models] normal= of folder\model.cfg, with ".mdl" added when
    ''' missing and a "//" comment removed; "" when there is none.
    ''' </summary>
    Private Function ReadModelCfgNormal(ByVal folder As String) As String
        If Not File.Exists(folder & "\model.cfg") Then Return ""
        Dim valueStr As String = Space(255)
        GetPrivateProfileString("models", "normal", "", valueStr, Len(valueStr), folder & "\model.cfg")
        valueStr = valueStr.Replace(vbNullChar, "").Trim
        If valueStr.Contains("//") Then valueStr = valueStr.Substring(0, valueStr.IndexOf("//"))
        valueStr = valueStr.Replace(vbTab, "").Trim
        If valueStr <> "" AndAlso Not valueStr.ToLower.EndsWith(".mdl") Then valueStr &= ".mdl"
        Return valueStr
    End Function

    ''' <summary>
    ''' Format label of an MDLVersion return code, as FillFltsimDetails compares it.
    ''' </summary>
    Private Function MDLVersionDisplayText(ByVal versionCode As Integer) As String
        Select Case versionCode
            Case 1 : Return "MDL8 (FS2002)"
            Case 2 : Return "MDL9 (FS9)"
            Case 3 : Return "MDLX (FSX)"
            Case 4 : Return "P3Dv2 (P3Dv2/v3/v4)"
            Case 5 : Return "FS98/FS2000"
            Case 6 : Return "P3Dv44 (P3Dv4.4/v5/v6)"
            Case Else : Return "unknown"
        End Select
    End Function

    ''' <summary>
    ''' Path of dir from its nearest folder named prefix or prefix.* on, joined with "\", e.g.
    ''' "texture.KLM" or "texture.KLM\night".
    ''' </summary>
    Private Function SimObjectSubFolderName(ByVal dir As DirectoryInfo, ByVal prefix As String) As String
        Dim parts As String() = dir.FullName.TrimEnd("\"c, "/"c).Split("\"c, "/"c)
        Dim first As Integer = parts.Length - 1
        For i As Integer = parts.Length - 1 To 0 Step -1
            If parts(i).ToLower = prefix OrElse parts(i).ToLower.StartsWith(prefix & ".") Then
                first = i
                Exit For
            End If
        Next
        Return String.Join("\", parts, first, parts.Length - first)
    End Function

End Module
