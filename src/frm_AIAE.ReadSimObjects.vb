' Collects the SimObjects folders that one simulator install lists in its config files, and
' records each folder that exists on disk in that simulator's pair of shared form arrays.
' ReadSimObjects picks the config file by the ThisCase key. For FSX, FSX-SE, P31 and P32 it walks
' the simobjectpaths keys of the [main] section; for P325 to P36 it walks the entry sections. In
' both, it drops values or titles on a fixed exclude list and resolves each path against the
' simulator root. Each surviving folder appends a display name to SimFolders_FSX and its
' counterparts, and a name¦path string at the same index in the matching _Path array, with
' LastZeroBasedIndex as the running next-free slot. For P34, P35 and P36 it then reads add-ons.cfg
' and the Documents add-ons folder, handing each location and that counter to AnalyszeAddonXML.
Imports System.IO
Imports ASToFra.FSUtils
Imports ASToFra.Interfaces

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged,
               ITransmitObjectChanged,
               IReceiveEventLogMessage

#Region "shared private Instance Methods"

    'reads all simobjects in Config File
    Sub ReadSimObjects(ThisCase As String)
        ' The file and folder locals stay Nothing unless the Select below sets them, and each
        ' later stage runs only when its value is set, so an unrecognised ThisCase reads no file
        ' and touches no array.
        Dim SimObjectsFile As String = Nothing
        Dim AddOnsFile As String = Nothing
        Dim P4PackagesFile As String = Nothing
        Dim P5AddOnFolder As String = Nothing
        Dim P6AddOnFolder As String = Nothing

        Dim SimObjectPath As String = Nothing
        Dim FSXSESimObjectPath As String = Nothing
        Dim SimRootPath As String = Nothing
        ' Next free zero-based slot in whichever array pair is being filled; it starts at 0, grows
        ' by one per recorded folder, and is then handed to AnalyszeAddonXML by the add-ons stage.
        Dim LastZeroBasedIndex As Integer = 0

        ' One IniFile instance serves both config files; Load is called on it again later for
        ' add-ons.cfg.
        Dim MyObjects As New IniFile

        Dim SectionName As String = Nothing

        ' Lower-case strings matched whole-string against a lowered simobjects value or entry
        ' title. For example, SimObjects\Animals lowers to simobjects\animals and is skipped,
        ' while SimObjects\Airplanes matches nothing and is kept. List(Of String).Contains
        ' compares exactly and case-sensitively, which is why both sides are lower case.
        Dim ExcludeList As New List(Of String)

        ExcludeList.Add("simobjects\animals")
        ExcludeList.Add("default animals")

        ExcludeList.Add("simobjects\avatars")
        ExcludeList.Add("default avatars")

        ExcludeList.Add("simobjects\boats")
        ExcludeList.Add("default boats")

        ExcludeList.Add("simobjects\countermeasures")
        ExcludeList.Add("default countermeasures")

        ExcludeList.Add("simobjects\groundvehicles")
        ExcludeList.Add("default groundvehicles")

        ExcludeList.Add("simobjects\misc")
        ExcludeList.Add("default misc")

        ExcludeList.Add("simobjects\submersible")
        ExcludeList.Add("default submersible")

        ExcludeList.Add("simobjects\weapons")
        ExcludeList.Add("default weapons")

        ' These entries are matched the same way, so a path written with another drive letter or
        ' different spacing is not excluded.
        ExcludeList.Add("sode common simobjects")
        ExcludeList.Add("sode main simobjects")
        ExcludeList.Add("c \program files (x86)\12bpilot\sode\data\simobjects")
        ExcludeList.Add("c\programdata\12bpilot\sode\simobjects")
        ExcludeList.Add("sode")

        ' Each case fixes the config file location and resets that simulator's arrays. FSX,
        ' FSX-SE, P31 and P32 read per-user files under ApplicationData, while P325 and later read
        ' simobjects.cfg under CommonApplicationData.
        Select Case ThisCase
            Case Is = "FSX"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\FSX\fsx.cfg"
                If IsNothing(FSXPath) = False Then
                    ' ReDim leaves one empty slot, which the first folder found overwrites at
                    ' index 0; if none is found, the array keeps that single empty element. In
                    ' this case the reset happens only when FSXPath is set.
                    ReDim SimFolders_FSX(0)
                    FSXSESimObjectPath = (FSXPath).Substring(0, 3)
                    ' SimRootPath is the base for relative entries resolved below; Substring(0, 3)
                    ' takes the drive prefix, e.g. C:\ from C:\FSX, and needs at least three
                    ' characters.
                    SimRootPath = FSXPath
                End If
            Case Is = "FSX-SE"
                ' When IsFSX is not True the FSX config is read. Otherwise fsx-se.cfg in the
                ' FSX-SE folder is preferred, with fsx.cfg there as the fallback, leaving
                ' SimObjectsFile Nothing if neither exists.
                If Not IsFSX = True Then
                    SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\FSX\fsx.cfg"
                Else
                    If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\FSX-SE\fsx-se.cfg") Then
                        SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\FSX-SE\fsx-se.cfg"
                    Else
                        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\FSX-SE\fsx.cfg") Then
                            SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\FSX-SE\fsx.cfg"
                        End If

                    End If
                End If
                ' Unlike the FSX case, this reset happens whether or not FSXSEPath is set.
                ReDim SimFolders_FSXSE(0)
                If Not (FSXSEPath) Is Nothing Then
                    FSXSESimObjectPath = (FSXSEPath).Substring(0, 3)
                    SimRootPath = FSXSEPath
                End If
            Case Is = "P31"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Lockheed Martin\Prepar3D\prepar3d.cfg"
                ReDim SimFolders_P31(0)
                If Not (P3Dv1Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv1Path).Substring(0, 3)
                    SimRootPath = P3Dv1Path
                End If
            Case Is = "P32"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Lockheed Martin\Prepar3D v2\prepar3d.cfg"
                ReDim SimFolders_P32(0)
                If Not (P3Dv2Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv2Path).Substring(0, 3)
                    SimRootPath = P3Dv2Path
                End If

                ' Starting with P3D V3
            Case Is = "P325"
                ' P325 reads the entry-section format from the v2 simobjects.cfg but fills the
                ' same SimFolders_P32 arrays as P32, so running one case after the other replaces
                ' the earlier list.
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v2\simobjects.cfg"
                ReDim SimFolders_P32(0)
                If Not (P3Dv2Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv2Path).Substring(0, 3)
                    SimRootPath = P3Dv2Path
                End If
            Case Is = "P33"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v3\simobjects.cfg"
                ' Emptied to Nothing, not to one empty element, so the folders that
                ' FillSimObjectStruct appends later start at index 0.
                SimFolders_P33 = Nothing
                If Not (P3Dv3Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv3Path).Substring(0, 3)
                    SimRootPath = P3Dv3Path
                End If
            Case Is = "P34"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v4\simobjects.cfg"
                AddOnsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v4\add-ons.cfg"
                ' P4PackagesFile holds a folder under the user's Documents
                ' (SpecialFolder.Personal), which is passed unchanged to AnalyszeAddonXML at the
                ' end.
                P4PackagesFile = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Prepar3D v4 Add-ons"
                SimFolders_P34 = Nothing
                If Not (P3Dv4Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv4Path).Substring(0, 3)
                    SimRootPath = P3Dv4Path
                End If
            Case Is = "P35"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v5\simobjects.cfg"
                AddOnsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v5\add-ons.cfg"
                P5AddOnFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Prepar3D v5 Add-ons"
                SimFolders_P35 = Nothing
                If Not (P3Dv5Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv5Path).Substring(0, 3)
                    SimRootPath = P3Dv5Path
                End If
            Case Is = "P36"
                SimObjectsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v6\simobjects.cfg"
                AddOnsFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Lockheed Martin\Prepar3D v6\add-ons.cfg"
                P6AddOnFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Prepar3D v6 Add-ons"
                SimFolders_P36 = Nothing
                If Not (P3Dv6Path) Is Nothing Then
                    FSXSESimObjectPath = (P3Dv6Path).Substring(0, 3)
                    SimRootPath = P3Dv6Path
                End If
        End Select

        ' VB treats Nothing and an empty string as equal under =, so this skips both an unset and
        ' an empty path.
        If Not SimObjectsFile = Nothing Then
            If File.Exists(SimObjectsFile) Then
                MyObjects.Load(SimObjectsFile, False)
                Select Case ThisCase
                    Case Is = "FSX", "FSX-SE", "P31", "P32"
                        ' Only keys of the [main] section are read, and every key is tested in
                        ' order.
                        Dim MainSection As IniFile.IniSection = MyObjects.GetSection("main")
                        If Not (MainSection.Keys.Count < 1) Then
                            For Counter As Integer = 0 To MainSection.Keys.Count - 1
                                ' The prefix simobjectpaths. has 15 characters, so a name must be
                                ' longer than 15 to carry an index. For example, SimObjectPaths.3
                                ' (16 characters) lowers to a match, while the bare prefix or any
                                ' shorter name is skipped before Substring could run past its end.
                                If MainSection.Keys(Counter).Name.length > 15 Then

                                    If Not MainSection.Keys(Counter).Name.ToString.ToLower.Substring(0, 15) = "simobjectpaths." Then
                                        Continue For
                                    End If
                                Else
                                    Continue For
                                End If

                                ' Values of three characters or fewer are skipped; longer ones are
                                ' lowered only for the exclude test, and ObjectValue keeps the
                                ' original case.
                                If MainSection.Keys(Counter).Value.ToString.Length > 3 Then

                                    If ExcludeList.Contains(MainSection.Keys(Counter).Value.ToString.ToLower) Then
                                        Continue For
                                    End If
                                Else
                                    Continue For
                                End If

                                Dim ObjectValue As String = Nothing
                                ObjectValue = MainSection.Keys(Counter).Value.ToString

                                ' Double quotes (Chr 34) are removed anywhere in the value, and
                                ' the unquoted text is also the name stored in the name array.
                                If CountCharacter(ObjectValue, Chr(34)) > 0 Then
                                    ObjectValue = ObjectValue.Replace(Chr(34), "")
                                End If

                                ' A leading backslash and a plain relative value are both appended
                                ' to SimRootPath, and the doubled separator this can create is
                                ' collapsed. For example, root C:\FSX with \SimObjects\Rotorcraft
                                ' gives C:\FSX\\SimObjects\Rotorcraft, then
                                ' C:\FSX\SimObjects\Rotorcraft. A value whose second character is
                                ' a colon, e.g. D:\Addons\Planes, is used unchanged.
                                If ObjectValue.Substring(0, 1) = "\" Then

                                    SimObjectPath = SimRootPath & "\" & ObjectValue
                                    SimObjectPath = SimObjectPath.Replace("\\", "\")

                                ElseIf ObjectValue.Substring(1, 1) = ":" Then
                                    SimObjectPath = ObjectValue
                                Else
                                    SimObjectPath = SimRootPath & "\" & ObjectValue
                                    SimObjectPath = SimObjectPath.Replace("\\", "\")
                                End If
                                ' Only existing folders are recorded; a missing one neither takes
                                ' a slot nor advances LastZeroBasedIndex, so the arrays stay
                                ' dense.
                                If Directory.Exists(SimObjectPath) Then
                                    Select Case ThisCase
                                        Case Is = "FSX"
                                            ' ReDim Preserve grows both arrays to
                                            ' LastZeroBasedIndex + 1 elements while keeping
                                            ' earlier entries, so the name array and the _Path
                                            ' array describe the same folder at the same index;
                                            ' the path entry is the name, a broken bar ¦, then the
                                            ' full path.
                                            ReDim Preserve SimFolders_FSX(LastZeroBasedIndex)
                                            ReDim Preserve SimFolders_FSX_Path(LastZeroBasedIndex)
                                            SimFolders_FSX(LastZeroBasedIndex) = ObjectValue
                                            SimFolders_FSX_Path(LastZeroBasedIndex) = ObjectValue & "¦" & SimObjectPath
                                        Case Is = "FSX-SE"
                                            ReDim Preserve SimFolders_FSXSE(LastZeroBasedIndex)
                                            ReDim Preserve SimFolders_FSXSE_Path(LastZeroBasedIndex)
                                            SimFolders_FSXSE(LastZeroBasedIndex) = ObjectValue
                                            SimFolders_FSXSE_Path(LastZeroBasedIndex) = ObjectValue & "¦" & SimObjectPath
                                        Case Is = "P31"
                                            ReDim Preserve SimFolders_P31(LastZeroBasedIndex)
                                            ReDim Preserve SimFolders_P31_Path(LastZeroBasedIndex)
                                            SimFolders_P31(LastZeroBasedIndex) = ObjectValue
                                            SimFolders_P31_Path(LastZeroBasedIndex) = ObjectValue & "¦" & SimObjectPath
                                        Case Is = "P32"
                                            ReDim Preserve SimFolders_P32(LastZeroBasedIndex)
                                            ReDim Preserve SimFolders_P32_Path(LastZeroBasedIndex)
                                            SimFolders_P32(LastZeroBasedIndex) = ObjectValue
                                            SimFolders_P32_Path(LastZeroBasedIndex) = ObjectValue & "¦" & SimObjectPath
                                    End Select
                                    ' Advanced once per recorded folder, after the per-case
                                    ' branch; the other three cases follow the same pattern with
                                    ' their own arrays.
                                    LastZeroBasedIndex += 1
                                Else
                                End If

                            Next
                        End If
                    ' P325 and later list folders as [Entry.N] sections with title and path keys
                    ' instead of simobjectpaths keys.
                    Case Is = "P325", "P33", "P34", "P35", "P36"

                        For Each MySection As IniFile.IniSection In MyObjects.Sections
                            ' The length test keeps Substring(0, 6) in range, and the compare on
                            ' the lowered name accepts Entry., ENTRY. and so on.
                            If MySection.Name.Length >= 6 Then
                                If MySection.Name.ToLower.Substring(0, 6) = "entry." Then
                                    ' Here the title, not the path, is tested against the exclude
                                    ' list and becomes the display name; unlike the add-ons loop,
                                    ' a blank title is not skipped.
                                    SectionName = MyObjects.GetKeyValue(MySection.Name, "title")

                                    If ExcludeList.Contains(SectionName.ToLower) Then
                                        Continue For
                                    End If

                                    ' The path is lowered before resolving, so the stored full
                                    ' path is lower case apart from SimRootPath; Windows paths
                                    ' ignore case, so the existence test is unaffected.
                                    SimObjectPath = MyObjects.GetKeyValue(MySection.Name, "path").ToLower

                                    Dim tmpObjPath As String = Nothing
                                    tmpObjPath = SimObjectPath.ToString

                                    If CountCharacter(tmpObjPath, Chr(34)) > 0 Then
                                        tmpObjPath = tmpObjPath.Replace(Chr(34), "")
                                    End If

                                    ' Same resolution rules as the [main] loop: a leading
                                    ' backslash or a relative path goes under SimRootPath, and a
                                    ' drive-letter path is kept.
                                    If tmpObjPath.Substring(0, 1) = "\" Then

                                        tmpObjPath = SimRootPath & "\" & tmpObjPath.ToString
                                        tmpObjPath = tmpObjPath.Replace("\\", "\")
                                    ElseIf tmpObjPath.Substring(1, 1) = ":" Then
                                        tmpObjPath = tmpObjPath.ToString
                                    Else
                                        tmpObjPath = SimRootPath & "\" & tmpObjPath.ToString
                                        tmpObjPath = tmpObjPath.Replace("\\", "\")
                                    End If
                                    If Directory.Exists(tmpObjPath) Then
                                        Select Case ThisCase
                                            Case Is = "P325"
                                                ' P325 writes into the P32 arrays reset near the top
                                                ' of this method.
                                                ReDim Preserve SimFolders_P32(LastZeroBasedIndex)
                                                ReDim Preserve SimFolders_P32_Path(LastZeroBasedIndex)
                                                SimFolders_P32(LastZeroBasedIndex) = SectionName
                                                SimFolders_P32_Path(LastZeroBasedIndex) = SectionName & "¦" & tmpObjPath

                                            Case Is = "P33"

                                                ReDim Preserve SimFolders_P33(LastZeroBasedIndex)
                                                ReDim Preserve SimFolders_P33_Path(LastZeroBasedIndex)
                                                SimFolders_P33(LastZeroBasedIndex) = SectionName
                                                SimFolders_P33_Path(LastZeroBasedIndex) = SectionName & "¦" & tmpObjPath

                                            Case Is = "P34"
                                                ReDim Preserve SimFolders_P34(LastZeroBasedIndex)
                                                ReDim Preserve SimFolders_P34_Path(LastZeroBasedIndex)
                                                SimFolders_P34(LastZeroBasedIndex) = SectionName
                                                SimFolders_P34_Path(LastZeroBasedIndex) = SectionName & "¦" & tmpObjPath

                                            Case Is = "P35"
                                                ReDim Preserve SimFolders_P35(LastZeroBasedIndex)
                                                ReDim Preserve SimFolders_P35_Path(LastZeroBasedIndex)
                                                SimFolders_P35(LastZeroBasedIndex) = SectionName
                                                SimFolders_P35_Path(LastZeroBasedIndex) = SectionName & "¦" & tmpObjPath

                                            Case Is = "P36"
                                                ReDim Preserve SimFolders_P36(LastZeroBasedIndex)
                                                ReDim Preserve SimFolders_P36_Path(LastZeroBasedIndex)
                                                SimFolders_P36(LastZeroBasedIndex) = SectionName
                                                SimFolders_P36_Path(LastZeroBasedIndex) = SectionName & "¦" & tmpObjPath

                                        End Select
                                        LastZeroBasedIndex += 1
                                    End If
                                End If
                            End If

                        Next

                End Select

            End If
        End If

        ' Runs only for P34, P35 and P36, the cases that set AddOnsFile, reading the same IniFile
        ' object after add-ons.cfg is loaded into it.
        If Not AddOnsFile = Nothing Then

            If File.Exists(AddOnsFile) Then
                MyObjects.Load(AddOnsFile, False)
                Select Case ThisCase
                    Case Is = "P34", "P35", "P36"

                        For Each MySection As IniFile.IniSection In MyObjects.Sections
                            If MySection.Name.Length >= 6 Then
                                ' Sections whose lowered name starts with entry., discov or packag
                                ' are read; the length test above guarantees the six characters
                                ' Substring needs.
                                If MySection.Name.ToLower.Substring(0, 6) = "entry." Or MySection.Name.ToLower.Substring(0, 6) = "discov" Or MySection.Name.ToLower.Substring(0, 6) = "packag" Then
                                    SectionName = MyObjects.GetKeyValue(MySection.Name, "title")
                                    ' Comparing with Nothing through = treats it as an empty
                                    ' string, so a title that is empty or only whitespace is
                                    ' skipped.
                                    If SectionName.Trim = Nothing Then
                                        Continue For
                                    End If
                                    If ExcludeList.Contains(SectionName.ToLower) Then
                                        Continue For
                                    End If

                                    ' As in the simobjects loop, the path is lowered and then
                                    ' resolved by the same three rules.
                                    SimObjectPath = MyObjects.GetKeyValue(MySection.Name, "path").ToLower

                                    Dim tmpObjPath As String = Nothing
                                    tmpObjPath = SimObjectPath.ToString

                                    If CountCharacter(tmpObjPath, Chr(34)) > 0 Then
                                        tmpObjPath = tmpObjPath.Replace(Chr(34), "")
                                    End If

                                    If tmpObjPath.Substring(0, 1) = "\" Then

                                        tmpObjPath = SimRootPath & "\" & tmpObjPath.ToString
                                        tmpObjPath = tmpObjPath.Replace("\\", "\")
                                    ElseIf tmpObjPath.Substring(1, 1) = ":" Then
                                        tmpObjPath = tmpObjPath.ToString
                                    Else
                                        tmpObjPath = SimRootPath & "\" & tmpObjPath.ToString
                                        tmpObjPath = tmpObjPath.Replace("\\", "\")
                                    End If
                                    ' For an existing folder, its add-on.xml path, the current
                                    ' LastZeroBasedIndex and the digit string matching the case
                                    ' are passed to AnalyszeAddonXML. This loop neither increments
                                    ' the counter itself nor checks that the xml file exists.
                                    If Directory.Exists(tmpObjPath) Then
                                        Select Case ThisCase
                                            Case Is = "P34"
                                                AnalyszeAddonXML(tmpObjPath & "\add-on.xml", LastZeroBasedIndex, "4")

                                            Case Is = "P35"
                                                AnalyszeAddonXML(tmpObjPath & "\add-on.xml", LastZeroBasedIndex, "5")

                                            Case Is = "P36"
                                                AnalyszeAddonXML(tmpObjPath & "\add-on.xml", LastZeroBasedIndex, "6")

                                        End Select
                                    End If
                                End If
                            End If

                        Next

                End Select

            End If
        End If
        ' Runs after both config files whatever they held, passing the per-user Documents add-ons
        ' folder as a folder, without add-on.xml appended, unlike the calls in the loop above.
        Select Case ThisCase
            Case Is = "P34"
                AnalyszeAddonXML(P4PackagesFile, LastZeroBasedIndex, "4")
            Case Is = "P35"
                AnalyszeAddonXML(P5AddOnFolder, LastZeroBasedIndex, "5")
            Case Is = "P36"

                AnalyszeAddonXML(P6AddOnFolder, LastZeroBasedIndex, "6")
        End Select
    End Sub
#End Region

End Class
