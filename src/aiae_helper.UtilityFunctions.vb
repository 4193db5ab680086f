' Shared state and helpers for the aircraft editor forms. GeneralSectionReset clears the
' general-section controls on frm_AIAE and zeroes their IsDirty counters, with FormIsLoading held
' True while it runs. The utility functions handle folder walking, file and version lookups, array
' and grid helpers, and screen checks. MDLVersion reads a model file's header to classify it. It
' writes its result to frm_LogViewer's log, appends errors to ThisErrorList and leaves the
' header's parking byte in FSParkingSize.
Option Explicit On
Option Infer Off
Imports System
Imports System.IO
Imports System.Text.Encoding
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Controls
Imports System.ComponentModel.Design
Imports System.Configuration
Imports System.Runtime.InteropServices
Imports System.Runtime.Versioning
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Security.Policy

Partial Module aiae_helper
    ''' <summary>
    ''' One counter per exit text box on frm_AIAE, in three rows (0–2) of five (0–4), each matching
    ''' txt_Exit_r_c; GeneralSectionReset sets all of them to 0.
    ''' </summary>
    Public IsDirty_Exit_0_0 As Integer
    Public IsDirty_Exit_0_1 As Integer
    Public IsDirty_Exit_0_2 As Integer
    Public IsDirty_Exit_0_3 As Integer
    Public IsDirty_Exit_0_4 As Integer
    Public IsDirty_Exit_1_0 As Integer
    Public IsDirty_Exit_1_1 As Integer
    Public IsDirty_Exit_1_2 As Integer
    Public IsDirty_Exit_1_3 As Integer
    Public IsDirty_Exit_1_4 As Integer
    Public IsDirty_Exit_2_0 As Integer
    Public IsDirty_Exit_2_1 As Integer
    Public IsDirty_Exit_2_2 As Integer
    Public IsDirty_Exit_2_3 As Integer
    Public IsDirty_Exit_2_4 As Integer
    Public IsDirty_General_ATC_Model As Integer
    Public IsDirty_General_ATC_Type As Integer
    Public IsDirty_WingSpan As Integer
    ''' <summary>
    ''' MDLVersion grows this by one entry per logged error, reading its Length first, so it must
    ''' hold an array (possibly empty) before MDLVersion runs with Hidden False.
    ''' </summary>
    Public ThisErrorList As String()
    ''' <summary>
    ''' True only while GeneralSectionReset rewrites the controls, then set back to False.
    ''' </summary>
    Public FormIsLoading As Boolean
    ''' <summary>
    ''' Byte 28 of the last model header read by MDLVersion; left set only for MDL8 and MDL9 results
    ''' and reset to 0 for every other outcome.
    ''' </summary>
    Public FSParkingSize As Integer

    ''' <summary>
    ''' Returns the general section to a blank state; the same four steps are repeated for each
    ''' field.
    ''' </summary>
    Public Sub GeneralSectionReset()
        FormIsLoading = True
        ' Setting Text to Nothing leaves an empty string, and Tag then stores that empty text as
        ' the field's baseline value.
        frm_AIAE.txt_Exit_0_0.Text = Nothing
        frm_AIAE.txt_Exit_0_0.Tag = frm_AIAE.txt_Exit_0_0.Text
        frm_AIAE.txt_Exit_0_0.BackColor = Color.White
        IsDirty_Exit_0_0 = 0
        frm_AIAE.txt_Exit_0_1.Text = Nothing
        frm_AIAE.txt_Exit_0_1.Tag = frm_AIAE.txt_Exit_0_1.Text
        frm_AIAE.txt_Exit_0_1.BackColor = Color.White
        IsDirty_Exit_0_1 = 0
        frm_AIAE.txt_Exit_0_2.Text = Nothing
        frm_AIAE.txt_Exit_0_2.Tag = frm_AIAE.txt_Exit_0_2.Text
        frm_AIAE.txt_Exit_0_2.BackColor = Color.White
        IsDirty_Exit_0_2 = 0
        frm_AIAE.txt_Exit_0_3.Text = Nothing
        frm_AIAE.txt_Exit_0_3.Tag = frm_AIAE.txt_Exit_0_3.Text
        frm_AIAE.txt_Exit_0_3.BackColor = Color.White
        IsDirty_Exit_0_3 = 0
        frm_AIAE.txt_Exit_0_4.Text = Nothing
        frm_AIAE.txt_Exit_0_4.Tag = frm_AIAE.txt_Exit_0_4.Text
        frm_AIAE.txt_Exit_0_4.BackColor = Color.White
        IsDirty_Exit_0_4 = 0
        frm_AIAE.txt_Exit_1_0.Text = Nothing
        frm_AIAE.txt_Exit_1_0.Tag = frm_AIAE.txt_Exit_1_0.Text
        frm_AIAE.txt_Exit_1_0.BackColor = Color.White
        IsDirty_Exit_1_0 = 0
        frm_AIAE.txt_Exit_1_1.Text = Nothing
        frm_AIAE.txt_Exit_1_1.Tag = frm_AIAE.txt_Exit_1_1.Text
        frm_AIAE.txt_Exit_1_1.BackColor = Color.White
        IsDirty_Exit_1_1 = 0
        frm_AIAE.txt_Exit_1_2.Text = Nothing
        frm_AIAE.txt_Exit_1_2.Tag = frm_AIAE.txt_Exit_1_2.Text
        frm_AIAE.txt_Exit_1_2.BackColor = Color.White
        IsDirty_Exit_1_2 = 0
        frm_AIAE.txt_Exit_1_3.Text = Nothing
        frm_AIAE.txt_Exit_1_3.Tag = frm_AIAE.txt_Exit_1_3.Text
        frm_AIAE.txt_Exit_1_3.BackColor = Color.White
        IsDirty_Exit_1_3 = 0
        frm_AIAE.txt_Exit_1_4.Text = Nothing
        frm_AIAE.txt_Exit_1_4.Tag = frm_AIAE.txt_Exit_1_4.Text
        frm_AIAE.txt_Exit_1_4.BackColor = Color.White
        IsDirty_Exit_1_4 = 0
        frm_AIAE.txt_Exit_2_0.Text = Nothing
        frm_AIAE.txt_Exit_2_0.Tag = frm_AIAE.txt_Exit_2_0.Text
        frm_AIAE.txt_Exit_2_0.BackColor = Color.White
        IsDirty_Exit_2_0 = 0
        frm_AIAE.txt_Exit_2_1.Text = Nothing
        frm_AIAE.txt_Exit_2_1.Tag = frm_AIAE.txt_Exit_2_1.Text
        frm_AIAE.txt_Exit_2_1.BackColor = Color.White
        IsDirty_Exit_2_1 = 0
        frm_AIAE.txt_Exit_2_2.Text = Nothing
        frm_AIAE.txt_Exit_2_2.Tag = frm_AIAE.txt_Exit_2_2.Text
        frm_AIAE.txt_Exit_2_2.BackColor = Color.White
        IsDirty_Exit_2_2 = 0
        frm_AIAE.txt_Exit_2_3.Text = Nothing
        frm_AIAE.txt_Exit_2_3.Tag = frm_AIAE.txt_Exit_2_3.Text
        frm_AIAE.txt_Exit_2_3.BackColor = Color.White
        IsDirty_Exit_2_3 = 0
        frm_AIAE.txt_Exit_2_4.Text = Nothing
        frm_AIAE.txt_Exit_2_4.Tag = frm_AIAE.txt_Exit_2_4.Text
        frm_AIAE.txt_Exit_2_4.BackColor = Color.White
        IsDirty_Exit_2_4 = 0
        frm_AIAE.fsx_new_wingspan.Text = Nothing
        frm_AIAE.fsx_new_wingspan.Tag = frm_AIAE.fsx_new_wingspan.Text
        frm_AIAE.fsx_new_wingspan.BackColor = Color.White
        IsDirty_WingSpan = 0
        frm_AIAE.txt_general_atc_model.Text = Nothing
        frm_AIAE.txt_general_atc_model.Tag = frm_AIAE.txt_general_atc_model.Text
        frm_AIAE.txt_general_atc_model.BackColor = Color.White
        IsDirty_General_ATC_Model = 0
        frm_AIAE.txt_general_atc_type.Text = Nothing
        frm_AIAE.txt_general_atc_type.Tag = frm_AIAE.txt_general_atc_type.Text
        frm_AIAE.txt_general_atc_type.BackColor = Color.White
        IsDirty_General_ATC_Type = 0
        ' The radius box is cleared like the others but has no IsDirty counter in this module.
        frm_AIAE.txt_AC_NewRadius.Text = Nothing
        frm_AIAE.txt_AC_NewRadius.Tag = frm_AIAE.txt_AC_NewRadius.Text
        frm_AIAE.txt_AC_NewRadius.BackColor = Color.White
        ' Clears both the typed text and the list of models, so the combo must be refilled before
        ' it is used again.
        frm_AIAE.cmb_fs9_models.ResetText()
        frm_AIAE.cmb_fs9_models.Items.Clear()
        FormIsLoading = False
    End Sub

    '********************************************************************************************************************
    ' Utility
    '********************************************************************************************************************

    ' Return all subfolders recursively
    Public Function GetAllFolders(directory As String) As String()
        ' Builds a depth-first list in which each folder is followed directly by all of its
        ' descendants, using full paths.
        Try
            Dim dir As New DirectoryInfo(directory)

            'here we will store all the folders as strings
            Dim results As String() = {}

            ' Each child is added before recursing, so a child whose own listing fails still
            ' appears, without its subfolders.
            For Each d As DirectoryInfo In dir.GetDirectories()
                Array.Resize(results, results.Length + 1)
                results(results.Length - 1) = d.FullName
                For Each res As String In GetAllFolders(d.FullName)
                    Array.Resize(results, results.Length + 1)
                    results(results.Length - 1) = res
                Next res
            Next d

            Return results
        Catch ex As Exception
            ' Any failure at this level, such as a missing or unreadable folder, yields an empty
            ' array rather than an exception.
            Dim strAll As String() = {}
            Return strAll
        End Try
    End Function

    ''' <summary>
    ''' Returns the path with the file name as stored on disk, or Nothing when no file matches or
    ''' the lookup throws.
    ''' </summary>
    Public Function GetCaseSensitiveFileName(filePath As String) As String
        Try
            Dim result As String = Nothing
            ' A bare file name has no directory part, so constructing the DirectoryInfo throws and
            ' the Catch returns Nothing.
            Dim Parent As New IO.DirectoryInfo(IO.Path.GetDirectoryName(filePath))
            ' The file name is used as a search pattern, so the first match is taken when several
            ' files match.
            Dim files() As IO.FileInfo = Parent.GetFiles(IO.Path.GetFileName(filePath))
            If files.Length > 0 Then
                result = files(0).FullName
            End If
            Return result
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column whose header text equals name, or Nothing when none does.
    ''' </summary>
    Public Function GetColByHeaderText(dgv As DataGridView, name As String) As DataGridViewColumn
        For Each col As DataGridViewColumn In dgv.Columns
            If col.HeaderText = name Then
                Return col
            End If
        Next
        Return Nothing
    End Function

    Public Function GetConfigurationFile() As String
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
        ' Mono reports a path here that its settings provider does not use; the provider knows its own file.
        Dim monoProvider As Type = GetType(LocalFileSettingsProvider).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider")
        ' On other runtimes this type lookup returns Nothing and the standard per-user config path
        ' is returned.
        If monoProvider IsNot Nothing Then Return CStr(monoProvider.GetProperty("UserLocalFullPath", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing))
        Return config.FilePath
    End Function

    ''' <summary>
    ''' Recursively collects every folder below path that holds both an aircraft.cfg and at least
    ''' one *.air file, each folder listed before its descendants.
    ''' </summary>
    Public Function GetDirectories(path As String) As List(Of String)
        Dim returnList As New List(Of String)
        Dim di() As String = Directory.GetDirectories(path)
        For Each item As String In di
            ' Dir returns an empty string when nothing matches, which compares equal to Nothing
            ' here; And evaluates both lookups every time.
            If Dir(item + "\aircraft.cfg") <> Nothing And Dir(item + "\*.air") <> Nothing Then
                returnList.Add(item)
            End If
            ' Only access-denied errors from a subfolder are skipped, and that subfolder's subtree
            ' is left out; other errors, and any error listing the top path, reach the caller.
            Try
                returnList.AddRange(GetDirectories(item))
            Catch ex As UnauthorizedAccessException
            End Try
        Next item
        Return returnList
    End Function

    ''' <summary>
    ''' Returns the file version as text, or "-1" when the file has no readable or parsable version.
    ''' </summary>
    Public Function GetFileVersionInfo(filename As String) As String
        Try

            Dim ver = FileVersionInfo.GetVersionInfo(filename).FileVersion
            If ver.contains(" ") Then
                Return ver.Substring(0, ver.indexof(" "))

            Else
                ' Version.Parse normalises the numbers, so "1.02.3" comes back as "1.2.3".
                Return Version.Parse(FileVersionInfo.GetVersionInfo(filename).FileVersion).ToString
            End If
        Catch ex As Exception
            ' Also reached when FileVersion is Nothing, since calling Contains on it throws.
            Return "-1"
        End Try
    End Function

    Public Function GetNthIndex(searchString As String, charToFind As Char, n As Integer) As Integer
        Try
            ' n is 1-based: for "a.b.c", '.', 2 the matches sit at indexes 1 and 3, so 3 is
            ' returned; -1 comes back when there are fewer than n matches or searchString is
            ' Nothing.
            Return If(searchString.Select(Function(c, i) New With {.Character = c, .Index = i}).Where(Function(x) x.Character = charToFind)(n - 1)?.Index, -1)

        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns True at the first repeated element, using Equals and GetHashCode through the
    ''' Hashtable, so strings and boxed numbers compare by value.
    ''' </summary>
    Public Function HasDuplicateValues(arr As Array) As Boolean
        Dim table As New Hashtable(arr.Length * 2)
        For i As Int32 = 0 To arr.Length - 1
            Dim value As Object = arr.GetValue(i)
            ' Hashtable rejects a null key, so an array containing Nothing throws here instead of
            ' returning.
            If table.Contains(value) Then
                Return True
            Else
                table.Add(value, Nothing)
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Passes section, key, value and file in that order; the returned status is kept only in i.
    ''' </summary>
    Public Sub Ini_Write(ByVal iniFileName As String, ByVal Section As String, ByVal ParamName As String, ByVal ParamVal As String)
        Dim i As Integer = WritePrivateProfileString(Section, ParamName, ParamVal, iniFileName)
    End Sub

    ''' <summary>
    ''' ByRef is needed because Array.Resize replaces the array object; sourceArray must not be
    ''' Nothing.
    ''' </summary>
    Public Sub InsertArrayElement(Of T)(ByRef sourceArray() As T, ByVal insertIndex As Integer, ByVal newValue As T)
        Dim arrayIndex As Integer = insertIndex
        ' Out-of-range indexes are clamped, so a negative index inserts at the front and one past
        ' the end appends.
        If arrayIndex < 0 Then arrayIndex = 0
        If arrayIndex > sourceArray.Length Then arrayIndex = sourceArray.Length

        Array.Resize(sourceArray, sourceArray.Length + 1)

        Dim n As Int32
        ' Shifts from the end toward the insert point so nothing is overwritten: {a,b,c} with
        ' index 1 moves c to slot 3 and b to slot 2, then the new value goes into slot 1.
        For n = sourceArray.Length - 2 To arrayIndex Step -1
            sourceArray(n + 1) = sourceArray(n)
        Next

        sourceArray(arrayIndex) = newValue
    End Sub

    ''' <summary>
    ''' Treats a rectangle as visible only if it overlaps some screen's working area, which excludes
    ''' taskbars, by more than 50 pixels in both directions.
    ''' </summary>
    Public Function IsRectangleVisible(ByVal Rectangle As Rectangle) As Boolean
        For Each Screen As Screen In Screen.AllScreens
            Dim evil As Rectangle = Rectangle.Intersect(Rectangle, Screen.WorkingArea)
            If Not evil.IsEmpty Then
                ' A 40×100 overlap fails this test, so a window showing only a thin strip on
                ' screen counts as not visible.
                If evil.Width > 50 And evil.Height > 50 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Retrieve the MDL model version
    ''' </summary>
    ''' <param name="ThisMDLFile">The model path to check</param>
    ''' <returns>Integer value depending on version (0 if not identified)</returns>
    ''' <remarks>Default project setting is 2 (MDL9)</remarks>
    Public Function MDLVersion(ThisMDLFile As String, Optional Hidden As Boolean = False) As Integer
        ' Builds a version key from the header bytes and maps it to a number: MZ gives 5, MDL8 1,
        ' MDL9 2, MDLX 3, PV20 4, PV44 6, and anything else 0.
        Dim hdrmdlversion As String = Nothing
        Dim ThisMDLLogLine As String = Nothing
        Try
            ' The file is opened for reading only and shared with other programs, so read-only
            ' files and files open elsewhere can be read and their attributes stay as they are.
            Using reader As New BinaryReader(File.Open(ThisMDLFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                ' Reading stops after byte 1 for an "MZ" header, or at byte 29, so at most 30
                ' bytes are read.
                For i As Int32 = 0 To CInt(reader.BaseStream.Length) - 1
                    Dim byt As Byte = reader.ReadByte
                    ' The key gets byte 0 only if it is 'M', and byte 1 only if it is 'Z'. It also
                    ' gets bytes 8–11, so a file shorter than 12 bytes gives an incomplete key
                    ' that falls to Case Else.
                    If i = 0 And Chr(byt) = "M" Then
                        hdrmdlversion &= Chr(byt)
                    ElseIf i = 1 And Chr(byt) = "Z" Then
                        hdrmdlversion &= Chr(byt)
                        Exit For
                    ElseIf i = 8 Then 'MDL8
                        hdrmdlversion &= Chr(byt)
                    ElseIf i = 9 Then 'MDL9
                        hdrmdlversion &= Chr(byt)
                    ElseIf i = 10 Then 'MDLX
                        hdrmdlversion &= Chr(byt)
                    ElseIf i = 11 Then
                        hdrmdlversion &= Chr(byt)
                    ElseIf i = 28 Then
                        ' Only reached when the header is not "MZ"; the value is kept only if the
                        ' key later matches MDL8 or MDL9.
                        FSParkingSize = byt
                    End If
                    If i = 29 Then Exit For 'stop reading at 30th index
                Next
            End Using
        Catch ex As Exception
            ' With Hidden True a read failure is silent. With Hidden False it is logged in red and
            ' recorded. The key is then incomplete or Nothing, so the Select also logs "not
            ' identified".
            If Hidden = False Then
                ThisMDLLogLine = "Error - Model file «" & ThisMDLFile & "» can't be read" & vbNewLine
                frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ThisMDLLogLine.Length, ThisMDLLogLine.Length)
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                Array.Resize(ThisErrorList, ThisErrorList.Length + 1)
                ThisErrorList(ThisErrorList.Length - 1) = ThisMDLLogLine
            End If
        End Try

        ' The whole assembled key must match exactly; a partial key from a short or unreadable
        ' file reaches Case Else.
        Select Case hdrmdlversion
            Case "MZ"
                If Hidden = False Then
                    ThisMDLLogLine = "Model version «" & ThisMDLFile & "» detected as FS98/2000" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                End If
                ' Assigning Nothing to an Integer stores 0, so callers see 0 for every result
                ' except MDL8 and MDL9.
                FSParkingSize = Nothing
                Return 5
            Case "MDL8"
                If Hidden = False Then
                    ThisMDLLogLine = "Model version «" & ThisMDLFile & "» detected as MDL8" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                End If
                Return 1
            Case "MDL9"
                If Hidden = False Then
                    ThisMDLLogLine = "Model version «" & ThisMDLFile & "» detected as MDL9" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                End If
                Return 2
            Case "MDLX"
                If Hidden = False Then
                    ThisMDLLogLine = "Model version «" & ThisMDLFile & "» detected as MDLX" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                End If
                FSParkingSize = Nothing
                Return 3
            Case "PV20"
                If Hidden = False Then
                    ThisMDLLogLine = "Model version «" & ThisMDLFile & "» detected as P3Dv2" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                End If
                FSParkingSize = Nothing
                Return 4
            Case "PV44"
                If Hidden = False Then
                    ThisMDLLogLine = "Model version «" & ThisMDLFile & "» detected as P3Dv44" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                End If
                FSParkingSize = Nothing
                Return 6
            ' Covers unknown headers, short files and read failures alike, logging in red and
            ' recording the line in ThisErrorList when not hidden.
            Case Else
                If Hidden = False Then
                    ThisMDLLogLine = "Error - Model version «" & ThisMDLFile & "» not identified" + vbNewLine
                    frm_LogViewer.txt_error_log.AppendText(ThisMDLLogLine)
                    frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ThisMDLLogLine.Length, ThisMDLLogLine.Length)
                    frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                    Array.Resize(ThisErrorList, ThisErrorList.Length + 1)
                    ThisErrorList(ThisErrorList.Length - 1) = ThisMDLLogLine
                End If
                FSParkingSize = Nothing
                Return 0
        End Select
    End Function

End Module
