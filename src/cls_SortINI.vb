' Rewrites an aircraft configuration file in place so that its sections, and the keys inside its
' [fltsim.N] sections, follow a fixed order. SortIni first loads per-key ranks from application
' settings into the class fields. It then splits the file into Section objects and orders them
' with ImportantSection and SortSection. Next it reorders lines within fltsim sections through
' SortFlightSection and SortFlightSectionItem, and writes the result back with the same Default
' encoding it read with. Because the ranks live in fields set at the start of SortIni, item
' ordering depends on that call running first.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class cls_SortIni
    ''' <summary>
    ''' Rank of each fltsim key, filled from settings by SortIni. A key with no setting keeps 0, so
    ''' it ties with other unranked keys and keeps its original relative position.
    ''' </summary>
    Private sort_atc_airline As Integer
    Private sort_atc_flight_number As Integer
    Private sort_atc_heavy As Integer
    Private sort_atc_id As Integer
    Private sort_atc_id_color As Integer
    Private sort_atc_model As Integer
    Private sort_atc_parking_codes As Integer
    Private sort_atc_parking_types As Integer
    Private sort_description As Integer
    Private sort_kb_checklists As Integer
    Private sort_kb_reference As Integer
    Private sort_model As Integer
    Private sort_panel As Integer
    Private sort_prop_anim_ratio As Integer
    Private sort_sim As Integer
    Private sort_sound As Integer
    Private sort_texture As Integer
    Private sort_title As Integer
    Private sort_ui_createdby As Integer
    Private sort_ui_manufacturer As Integer
    Private sort_ui_type As Integer
    Private sort_ui_typerole As Integer
    Private sort_ui_variation As Integer
    Private sort_visual_damage As Integer

    ''' <summary>
    ''' Each section's line list starts with its own header line, so writing the lists back in
    ''' sequence reproduces the file without rebuilding headers.
    ''' </summary>
    Public Class Section
        Public Property SectionName As String
        Public Property SectionData As List(Of String)

        ''' <summary>
        ''' Returns a new Section rather than changing the instance it is called on, so SortIni can
        ''' reuse one instance as a factory.
        ''' </summary>
        Public Function Create(SectionName As String, SectionData As List(Of String))
            Dim new_Section As New Section With {.SectionName = SectionName, .SectionData = SectionData}
            Return new_Section
        End Function
    End Class

    Public Sub SortIni(ThisPath As String)

        Dim mLine As String = "[fltsim."
        Dim IniData As String() = File.ReadAllLines(ThisPath, System.Text.Encoding.Default)
        Dim FoundSection As Boolean = False
        Dim EmtySectionList As New List(Of String)()
        Dim SectionName As String = Nothing
        Dim IniSections As New List(Of Section)()
        Dim thisSection As New Section()

        ' Set the sort order from the settings file.
        Dim _mysettings As Configuration.SettingsProperty
        For Each _mysettings In My.Settings.Properties
            ' A setting named aia_keysort_ plus a number ranks the key given as its value. For
            ' example, a setting AIA_KeySort_3 holding "model" sets sort_model to 3, because the
            ' digits after the 12-character prefix become the rank.
            If Left(_mysettings.Name, 12).ToLower = "aia_keysort_" Then
                Select Case My.Settings(_mysettings.Name).tolower
                    Case "atc_airline" : sort_atc_airline = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_flight_number" : sort_atc_flight_number = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_heavy" : sort_atc_heavy = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_id" : sort_atc_id = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_id_color" : sort_atc_id_color = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_model" : sort_atc_model = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_parking_codes" : sort_atc_parking_codes = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "atc_parking_types" : sort_atc_parking_types = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "description" : sort_description = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "kb_checklists" : sort_kb_checklists = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "kb_reference" : sort_kb_reference = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "model" : sort_model = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "panel" : sort_panel = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "prop_anim_ratio" : sort_prop_anim_ratio = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "sim" : sort_sim = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "sound" : sort_sound = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "texture" : sort_texture = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "title" : sort_title = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "ui_createdby" : sort_ui_createdby = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "ui_manufacturer" : sort_ui_manufacturer = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "ui_type" : sort_ui_type = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "ui_typerole" : sort_ui_typerole = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "ui_variation" : sort_ui_variation = Convert.ToInt32(Mid(_mysettings.Name, 13))
                    Case "visual_damage" : sort_visual_damage = Convert.ToInt32(Mid(_mysettings.Name, 13))
                End Select
            End If
        Next

        ' Read all items into the Sections list.
        For Each mRow As String In IniData.ToList()

            ' A header line closes the section gathered so far and starts a new one; lines before
            ' the first header are kept under the name Comment.
            If mRow.Trim().StartsWith("[") Then
                If SectionName = Nothing Then SectionName = "Comment"
                ' When the file begins with a header, this adds an empty Comment section, which
                ' writes back nothing.
                IniSections.Add(thisSection.Create(SectionName, EmtySectionList))
                SectionName = mRow.Trim()
                EmtySectionList = New List(Of String)()
            End If
            ' Runs for header lines too, so each header becomes the first line of its own section.
            EmtySectionList.Add(mRow)
        Next
        ' The final section has no following header to close it, so it is added after the loop.
        If SectionName = Nothing Then SectionName = "Comment"
        IniSections.Add(thisSection.Create(SectionName, EmtySectionList))

        ' TOP PRIORITY
        Dim SortedSectionList = (From x In IniSections Where ImportantSection(x.SectionName) Order By SortSection(x.SectionName)).ToList()
        ' SECONDARY PRIORITY
        Dim SortedRegSectionList = (From x In IniSections Where Not ImportantSection(x.SectionName)
                                    Order By x.SectionName).ToList()
        ' Sort the flightsim sections
        Dim SortedSectionData = SortedSectionList.SelectMany(Function(x) SortFlightSection(x.SectionName, x.SectionData)).Concat(
                                SortedRegSectionList.SelectMany(Function(x) x.SectionData)).ToList()
        ' The file is overwritten with every original line, only reordered; no line is added or
        ' dropped.
        File.WriteAllLines(ThisPath, SortedSectionData, System.Text.Encoding.Default)

    End Sub

    Private Function SortFlightSection(SectionName As String, SectionData As List(Of String)) As List(Of String)
        ' This check is case-sensitive while ImportantSection lowercases, so a header such as
        ' [FLTSIM.0] is ordered among the sections but its lines stay in their original order.
        If SectionName.StartsWith("[fltsim.") Then
            ' TOP PRIORITY
            Dim SortedSectionList = (From x In SectionData Order By SortFlightSectionItem(x)).ToList()
            Return SortedSectionList
        Else
            Return SectionData
        End If
    End Function

    ''' <summary>
    ''' Gives the ordering key for a section among the important ones; lower values are written
    ''' earlier.
    ''' </summary>
    Private Function SortSection(SectionName As String) As Integer
        If SectionName = "Comment" Then
            Return -1
        ElseIf SectionName.ToLower.StartsWith("[fltsim.") Then
            Try
                ' Every non-digit is stripped, so [fltsim.12] gives 12; fltsim numbers up to 10000
                ' therefore come before [general].
                Return Integer.Parse(Regex.Replace(SectionName, "[^\d]", ""))
            Catch ex As Exception
                Dim val As String = Nothing
                val = SectionName
                val = val.ToLower().Replace("[fltsim.", "")
                val = val.Replace("]", "")
                Return Convert.ToInt32(val)
            End Try
        ElseIf SectionName.ToLower = "[general]" Then
            Return 10001
        ElseIf SectionName.ToLower = "[lights]" Then
            Return 10002
        ElseIf SectionName.ToLower = "[effects]" Then
            Return 10003
        ElseIf SectionName.ToLower = "[contact_points]" Then
            Return 10004
        ElseIf SectionName.ToLower = "[airplane_geometry]" Then
            Return 10005
        ElseIf SectionName.ToLower = "[weight_and_balance]" Then
            Return 10006
        Else
            ' Move to bottom
            Return (20000) + Asc(SectionName)
        End If
    End Function

    ''' <summary>
    ''' Decides which sections take the fixed leading order. Header comparison ignores case, while
    ''' the Comment name, which SortIni itself assigns, is matched exactly.
    ''' </summary>
    Private Function ImportantSection(SectionName As String) As Boolean
        If SectionName.ToLower.StartsWith("[fltsim.") Then
            Return True
        ElseIf SectionName.ToLower = "[general]" Then
            Return True
        ElseIf SectionName.ToLower = "[lights]" Then
            Return True
        ElseIf SectionName.ToLower = "[effects]" Then
            Return True
        ElseIf SectionName.ToLower = "[contact_points]" Then
            Return True
        ElseIf SectionName.ToLower = "[airplane_geometry]" Then
            Return True
        ElseIf SectionName.ToLower = "[weight_and_balance]" Then
            Return True
        ElseIf SectionName = "Comment" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Scores one line of a fltsim section. The header gets -1 so it stays first, a recognised key
    ''' gets 10000 plus its configured rank, and anything else gets 20000, so blank lines, comments
    ''' and unknown keys end up last.
    ''' </summary>
    Private Function SortFlightSectionItem(SectionName As String) As Integer

        If SectionName.Trim().StartsWith("[") Then
            Return -1
        ElseIf SectionName.ToLower.StartsWith("title") Then
            Return (10000) + sort_title
        ElseIf SectionName.ToLower.StartsWith("model") Then
            Return (10000) + sort_model
        ElseIf SectionName.ToLower.StartsWith("texture") Then
            Return (10000) + sort_texture
        ElseIf SectionName.ToLower.StartsWith("sim") Then
            Return (10000) + sort_sim
        ElseIf SectionName.ToLower.StartsWith("ui_createdby") Then
            Return (10000) + sort_ui_createdby
        ElseIf SectionName.ToLower.StartsWith("ui_typerole") Then
            Return (10000) + sort_ui_typerole
        ElseIf SectionName.ToLower.StartsWith("ui_manufacturer") Then
            Return (10000) + sort_ui_manufacturer
        ElseIf SectionName.ToLower.StartsWith("ui_type") Then
            Return (10000) + sort_ui_type
        ElseIf SectionName.ToLower.StartsWith("ui_variation") Then
            Return (10000) + sort_ui_variation
        ElseIf SectionName.ToLower.StartsWith("prop_anim_ratio") Then
            Return (10000) + sort_prop_anim_ratio
        ElseIf SectionName.ToLower.StartsWith("atc_parking_types") Then
            Return (10000) + sort_atc_parking_types
        ElseIf SectionName.ToLower.StartsWith("atc_parking_codes") Then
            Return (10000) + sort_atc_parking_codes
        ElseIf SectionName.ToLower.StartsWith("atc_heavy") Then
            Return (10000) + sort_atc_heavy
        ElseIf SectionName.ToLower.StartsWith("atc_flight_number") Then
            Return (10000) + sort_atc_flight_number
        ElseIf SectionName.ToLower.StartsWith("atc_model") Then
            Return (10000) + sort_atc_model
        ElseIf SectionName.ToLower.StartsWith("atc_airline") Then
            Return (10000) + sort_atc_airline
        ElseIf SectionName.ToLower.StartsWith("atc_id_color") Then
            Return (10000) + sort_atc_id_color
        ElseIf SectionName.ToLower.StartsWith("atc_id") Then
            Return (10000) + sort_atc_id
        ElseIf SectionName.ToLower.StartsWith("description") Then
            Return (10000) + sort_description
        ElseIf SectionName.ToLower.StartsWith("sound") Then
            Return (10000) + sort_sound
        ElseIf SectionName.ToLower.StartsWith("panel") Then
            Return (10000) + sort_panel
        ElseIf SectionName.ToLower.StartsWith("kb_checklists") Then
            Return (10000) + sort_kb_checklists
        ElseIf SectionName.ToLower.StartsWith("kb_reference") Then
            Return (10000) + sort_kb_reference
        ElseIf SectionName.ToLower.StartsWith("visual_damage") Then
            Return (10000) + sort_visual_damage
        End If
        Return 20000
    End Function

End Class
