' Checks one aircraft folder and leaves its findings in the module-level lists and fields for
' other code to read. ValidateAircraft first confirms the folder exists and holds an aircraft.cfg
' or an .air file. It then records each .air file and hands each texture.* and model.* folder to
' its handler. From aircraft.cfg it builds one Configlist entry per [fltsim...] section, sets
' Validate_Radio from the [radios] section, counts texture.cfg files, and adds effect, light and
' smoke entries to new_effectslist. Nothing here resets the shared lists or counters, so results
' pile up across calls unless the caller resets them first; Wait is a separate blocking delay
' helper.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Collections.Specialized
Imports Newtonsoft.Json

Partial Module aiae_helper
    ''' <summary>
    ''' These lists are only appended to here and are never cleared, so the caller must
    ''' clear them before each check.
    ''' </summary>
    Public new_airlist As New List(Of Airlist)
    ''' <summary>
    ''' Gets one Configlist per [fltsim...] section, holding its title, model, sim and texture
    ''' values, whether the matching folder or file was found, and duplicate-key flags.
    ''' </summary>
    Public new_configlist As New List(Of Configlist)
    ''' <summary>
    ''' Gets "effect --&gt; name = value" lines from [effects], plus the position text of each
    ''' light.* and smoke.* key.
    ''' </summary>
    Public new_effectslist As New List(Of Effectslist)
    ''' <summary>
    ''' Gets the bracketed header of each [fltsim...] section in file order, with its numeric suffix
    ''' or -1 when the suffix is not a number.
    ''' </summary>
    Public new_sectionlist As New List(Of Sectionlist)

    'Used by Aircraftfolder Check
    Public SectionMax As Integer
    ''' <summary>
    ''' Only ever set to False here, when a section suffix is not numeric, so any True value has to
    ''' come from the caller.
    ''' </summary>
    Public SectionVal As Boolean
    ''' <summary>
    ''' Counts the [fltsim...] headers whose suffix is not numeric; it only grows here.
    ''' </summary>
    Public SectionValC As Integer
    ''' <summary>
    ''' Number of texture.cfg files anywhere under the checked folder, subfolders included.
    ''' </summary>
    Public TextureCfgCount As Integer
    ''' <summary>
    ''' True only when all eight [radios] keys that ValidateAircraft reads return a non-empty value.
    ''' </summary>
    Public Validate_Radio As Boolean

    'aircraft validation
    Function ValidateAircraft(ByVal ThisPath As String) As Boolean

        Dim ThisModelPath As String
        Dim IniAircraftFilename As String

        Try
            ' Dir returns an empty string when nothing matches, and that compares equal to Nothing
            ' in VB. The Catch handles paths that Dir cannot process at all.
            If Dir(ThisPath, FileAttribute.Directory) = Nothing Then
                MsgBox("The folder '" & ThisPath & "' does not exist - exiting here", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, Nothing)
                Return False
            End If

        Catch
            MsgBox("The folder '" & ThisPath & "' is not accessible - exiting here", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, Nothing)
            Return False
        End Try

        ' The folder counts as an aircraft only if it has aircraft.cfg or at least one .air file;
        ' otherwise the method returns False without showing a message.
        If Dir(ThisPath & "\aircraft.cfg", FileAttribute.Normal) = Nothing And Dir(ThisPath & "\*.air", FileAttribute.Normal) = Nothing Then
            Return False
        End If

        '*** Search for AIR-Files on AIRCRAFT DIRECTORY Level ***'

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(ThisPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.air")

            Dim myFile As New System.IO.FileInfo(foundFile)

            ' The entry added below takes RepAirfileType as it stands after this call returns, so
            ' the read has to come first.
            ReadAirFile(myFile.FullName, True)

            new_airlist.Add(New Airlist(myFile.Name, RepAirfileType))

        Next

        '*** Search for TEXTURE-FOLDERS on AIRCRAFT DIRECTORY Level ***'

        For Each foundFile As String In My.Computer.FileSystem.GetDirectories(ThisPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "texture.*")

            ' A texture folder that has subfolders but no .bmp or .dds files at its top level is
            ' walked with ForEachFileAndFolder. Any other texture folder goes straight to
            ' DirActionTexture.
            If (Directory.GetDirectories(foundFile).Length > 0 And (My.Computer.FileSystem.GetFiles(foundFile.ToString, FileIO.SearchOption.SearchTopLevelOnly, "*.bmp").Count + My.Computer.FileSystem.GetFiles(foundFile.ToString, FileIO.SearchOption.SearchTopLevelOnly, "*.dds").Count) = 0) Then
                ForEachFileAndFolder(foundFile, AddressOf DirActionTexture, Nothing)
            Else
                Dim dirInfo As New DirectoryInfo(foundFile)
                DirActionTexture(dirInfo)
            End If
        Next

        '*** Search for MODEL-FOLDERS on AIRCRAFT DIRECTORY Level ***'

        For Each foundFile As String In My.Computer.FileSystem.GetDirectories(ThisPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "model.*")

            ' Same rule as for textures, with .mdl files as the marker: a folder with subfolders
            ' and no top-level .mdl is walked, anything else is handled directly.
            If Directory.GetDirectories(foundFile).Length > 0 And My.Computer.FileSystem.GetFiles(foundFile.ToString, FileIO.SearchOption.SearchTopLevelOnly, "*.mdl").Count = 0 Then

                ForEachFileAndFolder(foundFile, AddressOf DirActionModel, Nothing)

            Else

                Dim dirInfo As New DirectoryInfo(foundFile)
                DirActionModel(dirInfo)

            End If

        Next

        '*** Search for MODEL-FOLDERS in AIRCRAFT.CFG ***'

        ThisModelPath = "[]"

        ' Section parsing, the per-section checks and the radio check run only when aircraft.cfg
        ' exists. Without it, Validate_Radio keeps its previous value.
        If Dir(ThisPath & "\aircraft.cfg", FileAttribute.Normal) = Nothing Then
        Else

            Dim inLines As String() = File.ReadAllLines(ThisPath & "\aircraft.cfg")

            For ln = 0 To inLines.Length - 1
                ' Matches headers in any letter case, but only when the line starts at column 0,
                ' because the line is not trimmed first.
                If inLines(ln).ToLower.StartsWith("[fltsim") Then
                    Dim smsec As String = inLines(ln)
                    smsec = Left(smsec, InStr(smsec, "]"))

                    ' Takes the text between the first "." and the closing bracket. For example,
                    ' "[fltsim.12]" has its "." at 8 and a length of 11, so Mid(s, 9, 2) gives
                    ' "12". "[fltsim]" has no ".", so the result is "[fltsim", which is not
                    ' numeric and is stored as -1.
                    Dim secnum As String = Mid(smsec, (InStr(smsec, ".")) + 1, Len(smsec) - (InStr(smsec, ".")) - 1)

                    If IsNumeric(secnum) Then
                        new_sectionlist.Add(New Sectionlist(smsec, secnum))
                        If Int(secnum) > SectionMax Then
                            SectionMax = Val(secnum)
                        End If
                    Else
                        SectionVal = False
                        SectionValC = SectionValC + 1

                        new_sectionlist.Add(New Sectionlist(smsec, -1))
                    End If

                End If
            Next

            ' Reused as the output buffer for every single-key lookup. Its capacity of 3200 is
            ' passed as the buffer size, so longer values are cut off.
            Dim new_xsb As New StringBuilder(3200)

            For x = 0 To new_sectionlist.Count - 1
                Dim data(2047) As Char
                Dim rt As String
                Dim Csv As New StringBuilder
                Dim [cstr] As StringCollection = New StringCollection()
                Dim rv As Integer = 0
                Dim k As Integer

                ' Mid(section, 2, Len - 2) strips the brackets, so "[fltsim.12]" is looked up as
                ' section "fltsim.12".
                GetPrivateProfileStringW(Mid(new_sectionlist.Item(x).Section.ToString, 2, Len(new_sectionlist.Item(x).Section.ToString) - 2), "title", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
                rt = new_xsb.ToString.Trim
                GetPrivateProfileStringW(Mid(new_sectionlist.Item(x).Section.ToString, 2, Len(new_sectionlist.Item(x).Section.ToString) - 2), "model", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
                Dim rtm As String = new_xsb.ToString.Trim
                ' Passing Nothing as the key asks for all key names of the section at once,
                ' written into data as null-separated text.
                k = GetPrivateProfileStringC(Mid(new_sectionlist.Item(x).Section.ToString, 2, Len(new_sectionlist.Item(x).Section.ToString) - 2), Nothing, Nothing, data, data.Length, ThisPath & "\aircraft.cfg")

                ' Splits data at each null character into separate key names. A second null in a
                ' row marks the end of the list and stops the loop.
                For i As Integer = 0 To k
                    If data(i) <> vbNullChar Then
                        rv = 0
                        Csv.Append(data(i))
                    Else
                        [cstr].Add(Csv.ToString())
                        Csv.Length = 0
                        rv += 1
                        If rv > 1 Then
                            Exit For
                        End If
                    End If
                Next

                Dim chk_title As Integer = 0
                Dim chk_model As Integer = 0
                Dim chk_sim As Integer = 0
                Dim chk_texture As Integer = 0

                ' ..Loop through entries.
                Dim cse As StringEnumerator = [cstr].GetEnumerator()
                ' Counts each key name without regard to case. A count above 1 means the key
                ' appears more than once in the section, and that is what the Section_condid flags
                ' below record.
                While cse.MoveNext()
                    Select Case cse.Current.ToLower

                        Case "title"
                            chk_title = chk_title + 1
                        Case "model"
                            chk_model = chk_model + 1
                        Case "texture"
                            chk_texture = chk_texture + 1
                        Case "sim"
                            chk_sim = chk_sim + 1
                    End Select
                End While

                Dim Section_condid_title As Boolean = chk_title > 1
                Dim Section_condid_model As Boolean = chk_model > 1

                Dim Section_condid_texture As Boolean = chk_texture > 1
                Dim Section_condid_sim As Boolean = chk_sim > 1

                Dim try_model_dir As Boolean

                ' Drops a trailing "//" comment, so "a320 // note" becomes "a320".
                If InStr(rtm, "//") > 0 Then
                    rtm = Left(rtm, (InStr(rtm, "//")) - 1).Trim
                End If

                If rtm = Nothing Or (rtm = "") Then
                    ' An empty model value means the plain "model" folder; otherwise the folder
                    ' checked is "model." followed by the value, e.g. "model.a320".
                    try_model_dir = Dir(ThisPath & "\model", FileAttribute.Directory) <> Nothing
                Else

                    try_model_dir = Dir(ThisPath & "\model" & "." & rtm, FileAttribute.Directory) <> Nothing
                End If
                GetPrivateProfileStringW(Mid(new_sectionlist.Item(x).Section.ToString, 2, Len(new_sectionlist.Item(x).Section.ToString) - 2), "sim", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
                Dim rtmd As String = new_xsb.ToString.Trim

                If InStr(rtmd, "//") > 0 Then
                    rtmd = Left(rtmd, (InStr(rtmd, "//")) - 1).Trim
                End If

                Dim try_air_file As Boolean

                ' A sim value that already ends in ".air" is looked up as given; otherwise ".air"
                ' is appended before the lookup.
                If Right(rtmd, 4) = ".air" Then
                    try_air_file = Dir(ThisPath & "\" & rtmd, FileAttribute.Normal) <> Nothing
                Else
                    try_air_file = Dir(ThisPath & "\" & rtmd & ".air", FileAttribute.Directory) <> Nothing
                End If
                GetPrivateProfileStringW(Mid(new_sectionlist.Item(x).Section.ToString, 2, Len(new_sectionlist.Item(x).Section.ToString) - 2), "texture", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
                Dim rtmt As String = new_xsb.ToString.Trim

                If InStr(rtmt, "//") > 0 Then
                    rtmt = Left(rtmt, (InStr(rtmt, "//")) - 1).Trim
                End If

                Dim try_texture_dir As Boolean

                ' An empty value or the literal "texture" both point at the plain "texture"
                ' folder.
                If rtmt = Nothing Or rtmt = "" Or rtmt = "texture" Then
                    try_texture_dir = Dir(ThisPath & "\texture", FileAttribute.Directory) <> Nothing
                Else
                    try_texture_dir = Dir(ThisPath & "\texture" & "." & rtmt, FileAttribute.Directory) <> Nothing
                End If

                Dim ModelCfg As String
                ' In VB an empty string also equals Nothing, so an empty model value maps to
                ' "model" as well.
                If rtm = Nothing Or rtm = "model" Then
                    ModelCfg = "model"
                Else
                    ModelCfg = "model" & "." & rtm
                End If
                ' Turns each ".\" into "\", so a value starting with ".\" gives "model.\name"
                ' instead of "model..\name".
                If ModelCfg.IndexOf(".\") > 0 Then
                    ModelCfg = ModelCfg.Replace(".\", "\")
                End If

                Dim TextureCfg As String
                If rtmt = Nothing Or rtmt = "texture" Then
                    TextureCfg = "texture"
                Else
                    TextureCfg = "texture" & "." & rtmt
                End If

                ' The "<default>" texture value is treated as the plain "texture" folder.
                If TextureCfg = "texture.<default>" Then
                    TextureCfg = "texture"
                End If

                ' Order follows new_sectionlist, so the entries here line up one-to-one with the
                ' section entries this call added.
                new_configlist.Add(New Configlist(new_sectionlist.Item(x).Section.ToString, rt, rtm, ModelCfg, rtmt, TextureCfg, rtmd, try_model_dir, try_air_file, try_texture_dir, Section_condid_title, Section_condid_model, Section_condid_texture, Section_condid_sim))

            Next

            'Radiocheck part
            Dim radio As Integer = 0
            Dim sc1 As Integer

            ' Each lookup returns the number of characters it copied, so a count above zero means
            ' the key exists and has a non-empty value.
            sc1 = GetPrivateProfileStringW("radios", "audio.1", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio11 As String = new_xsb.ToString.Trim
            If sc1 > 0 Then
                radio = radio + 1
            End If

            Dim sc2 As Integer
            sc2 = GetPrivateProfileStringW("radios", "com.1", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio12 As String = new_xsb.ToString.Trim
            If sc2 > 0 Then
                radio = radio + 1
            End If

            Dim sc3 As Integer
            sc3 = GetPrivateProfileStringW("radios", "com.2", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio13 As String = new_xsb.ToString.Trim
            If sc3 > 0 Then
                radio = radio + 1
            End If

            Dim sc4 As Integer
            sc4 = GetPrivateProfileStringW("radios", "nav.1", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio14 As String = new_xsb.ToString.Trim
            If sc4 > 0 Then
                radio = radio + 1
            End If

            Dim sc5 As Integer
            sc5 = GetPrivateProfileStringW("radios", "nav.2", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio15 As String = new_xsb.ToString.Trim
            If sc5 > 0 Then
                radio = radio + 1
            End If

            Dim sc6 As Integer
            sc6 = GetPrivateProfileStringW("radios", "adf.1", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio16 As String = new_xsb.ToString.Trim
            If sc6 > 0 Then
                radio = radio + 1
            End If

            Dim sc7 As Integer
            sc7 = GetPrivateProfileStringW("radios", "transponder.1", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio17 As String = new_xsb.ToString.Trim
            If sc7 > 0 Then
                radio = radio + 1
            End If

            Dim sc8 As Integer
            sc8 = GetPrivateProfileStringW("radios", "marker.1", Nothing, new_xsb, new_xsb.Capacity, ThisPath & "\aircraft.cfg")
            Dim rtmd_radio18 As String = new_xsb.ToString.Trim
            If sc8 > 0 Then
                radio = radio + 1
            End If

            ' Every one of the eight keys must be present; seven of eight still gives False.
            If radio = 8 Then
                Validate_Radio = True
            Else
                Validate_Radio = False
            End If

        End If 'End Section Radiocheck

        ' SearchOption.AllDirectories makes the count include texture.cfg files in every nested
        ' folder.
        TextureCfgCount = Directory.GetFiles(ThisPath, "texture.cfg", SearchOption.AllDirectories).Length

        'Effects Check
        Dim inifile As New IniFile
        ' This runs outside the aircraft.cfg check above, so it is also reached for folders that
        ' only have .air files.
        inifile.Load(ThisPath & "\aircraft.cfg", False)

        Dim iniSection As IniFile.IniSection = inifile.GetSection("effects")
        If iniSection IsNot Nothing Then
            For i = 0 To iniSection.Keys.Count - 1
                ' Each key of [effects] is stored as one display line, e.g. "effect --> fx_1 =
                ' fx_vapor".
                new_effectslist.Add(New Effectslist("effect   -->  " & iniSection.Keys(i).name.trim & " = " & iniSection.Keys(i).value.trim))
            Next
        End If

        'Lights Check
        Dim iniSection1 As IniFile.IniSection = inifile.GetSection("lights")

        If iniSection1 IsNot Nothing Then
            For i = 0 To iniSection1.Keys.Count - 1
                ' Only keys whose name starts with "light." (in any case) are used; other keys in
                ' [lights] are skipped.
                If Left(iniSection1.Keys(i).name.trim.tolower, 6) = "light." Then
                    Dim new_rtmd_light_pos As String = Nothing
                    ' Keeps the text after the position GetNthIndex returns for the fourth comma.
                    ' The check that follows drops a leading comma in case that position lands on
                    ' the comma itself.
                    new_rtmd_light_pos = Mid(iniSection1.Keys(i).value.trim, GetNthIndex(iniSection1.Keys(i).value.trim, ","c, 4) + 1)
                    If Left(new_rtmd_light_pos, 1) = "," Then
                        new_rtmd_light_pos = Mid(new_rtmd_light_pos, 2)
                    End If
                    ' Cuts off a "//" or ";" comment, then anything after a further comma, so only
                    ' the single field after the fourth comma remains.
                    If new_rtmd_light_pos.Contains("//") = True Then
                        new_rtmd_light_pos = Left(new_rtmd_light_pos, new_rtmd_light_pos.IndexOf("//")).Trim()
                    End If
                    If new_rtmd_light_pos.Contains(";") = True Then
                        new_rtmd_light_pos = Left(new_rtmd_light_pos, new_rtmd_light_pos.IndexOf(";")).Trim()
                    End If
                    If new_rtmd_light_pos.Contains(",") = True Then
                        new_rtmd_light_pos = Left(new_rtmd_light_pos, new_rtmd_light_pos.IndexOf(",")).Trim()
                    End If
                    new_effectslist.Add(New Effectslist(iniSection1.Keys(i).name.trim & "  -->  " & new_rtmd_light_pos.Trim))
                End If
            Next

        End If

        'Smokes Check
        Dim iniSection2 As IniFile.IniSection = inifile.GetSection("smokesystem")

        If iniSection2 IsNot Nothing Then
            For i = 0 To iniSection2.Keys.Count - 1
                If Left(iniSection2.Keys(i).name.trim.tolower, 6) = "smoke." Then
                    Dim new_rtmd_smoke_pos As String = Nothing
                    ' Smoke keys use the same extraction as lights, but start after the third
                    ' comma instead of the fourth.
                    new_rtmd_smoke_pos = Mid(iniSection2.Keys(i).value.trim, GetNthIndex(iniSection2.Keys(i).value.trim, ","c, 3) + 1)
                    If Left(new_rtmd_smoke_pos, 1) = "," Then
                        new_rtmd_smoke_pos = Mid(new_rtmd_smoke_pos, 2)
                    End If
                    If new_rtmd_smoke_pos.Contains("//") = True Then
                        new_rtmd_smoke_pos = Left(new_rtmd_smoke_pos, new_rtmd_smoke_pos.IndexOf("//")).Trim()
                    End If
                    If new_rtmd_smoke_pos.Contains(";") = True Then
                        new_rtmd_smoke_pos = Left(new_rtmd_smoke_pos, new_rtmd_smoke_pos.IndexOf(";")).Trim()
                    End If
                    If new_rtmd_smoke_pos.Contains(",") = True Then
                        new_rtmd_smoke_pos = Left(new_rtmd_smoke_pos, new_rtmd_smoke_pos.IndexOf(",")).Trim()
                    End If
                    new_effectslist.Add(New Effectslist(iniSection2.Keys(i).name.trim & "  -->  " & new_rtmd_smoke_pos.Trim))
                End If
            Next

        End If
        ' Reaching here returns True whatever the section, radio and effects checks found; those
        ' results live only in the module-level lists and fields.
        Return True

    End Function

    ''' <summary>
    ''' Blocks the calling thread in 10 ms steps. The loop runs seconds * 100 + 1 times, so Wait(0)
    ''' still sleeps once and a negative value returns at once.
    ''' </summary>
    Public Sub Wait(ByVal seconds As Integer)
        For i As Integer = 0 To seconds * 100
            System.Threading.Thread.Sleep(10)
        Next
    End Sub

End Module
