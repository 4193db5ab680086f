' Patches single values inside binary aircraft files, fills the effects panel of the main form
' from the config INI, captures a control's on-screen pixels as a bitmap, and declares the record
' structures used for model, texture, air-file and config lists. The error paths share one
' pattern: append a message to the log viewer's text box, select the text just appended and colour
' it red, then grow the global ThisErrorList by one slot and store the same message there.
' FillEffectList only adds list items and sets check boxes to True, so entries from a previously
' loaded config stay unless ClearEffectList resets the same controls first.
Imports ASToFra.Interfaces

Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Module aiae_helper
    ''' <summary>
    ''' File name only, not a path; FillEffectList joins it to the folder selected in the explorer
    ''' tree, so it must be set before that call.
    ''' </summary>
    Public ThisConfigFile As String

    ''' <summary>
    ''' Walks the file as a chain of records, each with a 4-byte tag at ThisPos, a 4-byte data
    ''' length at ThisPos+4, then that many data bytes. At the first record whose tag prints as hex
    ''' "105", it overwrites the 4-byte Integer at the start of that record's data with ThisCase and
    ''' stops.
    ''' </summary>
    Public Sub WriteAirFile(ThisAirFile As String, ThisCase As Integer)
        Dim Ret1% = 0
        Dim Ret2% = 0
        Dim AirFile As Integer
        Dim ThisPos As Long
        Dim ExitLoop As Boolean
        Dim StringCode As String = Nothing

        ' Dir$ returns an empty string when no file matches, so a missing file is logged and
        ' reported before any attribute or open call can throw.
        If Dir$(ThisAirFile) = vbNullString Then
            MsgBox("Something went wrong accessing this file:" & vbCrLf & vbCrLf & ThisAirFile & vbCrLf & vbCrLf & "Ending this operation", MsgBoxStyle.Critical)
            StringCode = "Error - Could not open air file for writing:  «" & ThisAirFile & "»" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(StringCode)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - StringCode.Length, StringCode.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ' The new upper bound equals the old Length, so the array grows by exactly one slot
            ' and the message goes into the last one. This reads ThisErrorList.Length first, so
            ' the array must already be allocated.
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = StringCode
            Exit Sub
        End If

        ' The read-only flag is cleared and written back before opening, because the ReadWrite
        ' open below would otherwise fail on such a file.
        Dim FileAttributes As FileAttributes = File.GetAttributes(ThisAirFile)

        If (FileAttributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            FileAttributes = RemoveFileAttribute(FileAttributes, FileAttributes.ReadOnly)
            File.SetAttributes(ThisAirFile, FileAttributes)
        End If

        ' FreeFile supplies an unused VB file number. FileGet and FilePut positions on it are
        ' 1-based, which is why the scan starts at 1 and not 0.
        AirFile = FreeFile()
        Try
            FileOpen(AirFile, ThisAirFile, OpenMode.Binary, OpenAccess.ReadWrite)
        Catch ex As Exception
            StringCode = "Error - Could not open air file for writing:  «" & ThisAirFile & "»" & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(StringCode)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - StringCode.Length, StringCode.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = StringCode
            MsgBox("The air file could not be opened for editing. Please check if it is already opened by another application", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End Try

        ThisPos = 1
        ExitLoop = False
        ' The loop ends at end of file or right after the one write, so at most one record is
        ' changed.
        Do While Not EOF(AirFile) And Not ExitLoop
            ' Ret1% and Ret2% are Integers, so each FileGet reads 4 bytes: the tag at ThisPos and
            ' the length at ThisPos+4.
            FileGet(AirFile, Ret1%, ThisPos)
            Try
                FileGet(AirFile, Ret2%, ThisPos + 4)
            Catch ex As Exception
                StringCode = "Error - Could not read data from air file: «" & ThisAirFile & "»" & vbCrLf
                frm_LogViewer.txt_error_log.AppendText(StringCode)
                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - StringCode.Length, StringCode.Length)
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                ReDim Preserve ThisErrorList(ThisErrorList.Length)
                ThisErrorList(ThisErrorList.Length - 1) = StringCode
                MsgBox("The data from the air file could not be read. Please check if it is read-only", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
                FileClose(AirFile)
                Exit Sub
            End Try

            ' Hex$ gives uppercase digits with no leading zeros, so this matches only a tag whose
            ' value is exactly &H105.
            If Hex$(Ret1%) = "105" Then
                Try
                    ' ThisCase is an Integer, so 4 bytes are written at ThisPos+8, the first field
                    ' of the record's data.
                    FilePut(AirFile, ThisCase, ThisPos + 8)
                Catch ex As Exception
                    StringCode = "Error - Could not write data to air file: «" & ThisAirFile & "»" & vbCrLf
                    frm_LogViewer.txt_error_log.AppendText(StringCode)
                    frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - StringCode.Length, StringCode.Length)
                    frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                    ReDim Preserve ThisErrorList(ThisErrorList.Length)
                    ThisErrorList(ThisErrorList.Length - 1) = StringCode
                    MsgBox("The new data cannot be written to the air file. Please check if it is read-only", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
                    FileClose(AirFile)
                    Exit Sub
                End Try
                ExitLoop = True
                Exit Do
            End If

            ' Skips the 8 header bytes plus the data. For example, a record at position 1 with
            ' length 20 puts the next tag at 1 + 20 + 8 = 29.
            ThisPos = ThisPos + Ret2% + 8
        Loop

        FileClose(AirFile)
        ' The success line is appended without red colouring and is not added to ThisErrorList.
        frm_LogViewer.txt_error_log.AppendText("Air/Sim File «" & ThisAirFile & "» updated successfully" & vbCrLf)

        ' set values to presentation in aiae
        frm_AIAE.GroupBox17.Enabled = (ThisCase = 2)
    End Sub

    ''' <summary>
    ''' Overwrites the single byte at zero-based offset 28 of the file with the new size. It returns
    ''' True when written and False when the seek or write throws. The stream is opened before the
    ''' Try, so an exception from opening goes to the caller instead of returning False.
    ''' </summary>
    Public Function WriteMDLSize(ThisMDLFile As String, ThisNewSize As String) As Boolean
        Dim ErrorCode As String = Nothing
        ' Int truncates toward negative infinity ("3.7" gives 3). Converting to Byte throws an
        ' overflow for results outside 0 to 255, before the file is touched.
        Dim ThisSize As Byte = Int(ThisNewSize)
        Dim MDLFile As New FileStream(ThisMDLFile, FileMode.Open)
        Try
            ' After the seek, the write replaces one byte in place without changing the file
            ' length.
            MDLFile.Seek(28, SeekOrigin.Begin)
            MDLFile.WriteByte(ThisSize)
            ErrorCode = "Model size of «" & ThisMDLFile & "» changed to " & ThisNewSize & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrorCode)
            MDLFile.Close()
            Return True
        Catch ex As Exception
            ErrorCode = "Error - new model size could not be written to file «" & ThisMDLFile & vbCrLf
            frm_LogViewer.txt_error_log.AppendText(ErrorCode)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - ErrorCode.Length, ErrorCode.Length)
            frm_LogViewer.txt_error_log.SelectionColor = Color.Red
            ReDim Preserve ThisErrorList(ThisErrorList.Length)
            ThisErrorList(ThisErrorList.Length - 1) = ErrorCode
            MDLFile.Close()
            Return False
        End Try
    End Function

    Public Structure GeneralSectionComments
        Dim Exit0 As String
        Dim Exit1 As String
        Dim Exit2 As String
        Dim FSX_WingSpan As String
        Dim General_atc_model As String
        Dim General_atc_type As String
    End Structure

    ''' <summary>
    ''' Each value field is paired with a _comment field for the same key. ui_variation_comment has
    ''' no As clause, so it is typed Object.
    ''' </summary>
    Public Structure MyFltsim
        Dim model As String
        Dim model_comment As String

        Dim No As Integer
        Dim title As String
        Dim title_comment As String
        Dim sim As String
        Dim sim_comment As String
        Dim ui_typerole As String
        Dim ui_typerole_comment As String
        Dim description As String
        Dim description_comment As String
        Dim ui_createdby As String
        Dim ui_createdby_comment As String
        Dim ui_manufacturer As String
        Dim ui_manufacturer_comment As String
        Dim ui_type As String
        Dim ui_type_comment As String
        Dim ui_variation As String
        Dim ui_variation_comment
        Dim atc_id As String
        Dim atc_id_comment As String
        Dim atc_flight_number As String
        Dim atc_flight_number_comment As String
        Dim atc_airline As String
        Dim atc_airline_comment As String
        Dim atc_parking_codes As String
        Dim atc_parking_codes_comment As String
        Dim atc_parking_types As String
        Dim atc_parking_types_comment As String
        Dim texture As String
        Dim texture_comment As String
        Dim atc_heavy As String
        Dim atc_heavy_comment As String
        Dim prop_anim_ratio As String
        Dim prop_anim_ratio_comment As String
        Dim atc_model As String
        Dim atc_model_comment As String
    End Structure

    Public Structure MyModelFilePath
        Dim MDLFilePath As String
    End Structure

    Public Structure ModelVersion
        Dim Model As String
        Dim MDLFile As String
        Dim MDLPath As String
        Dim Version As String

        ''' <summary>
        ''' Sets every field from the matching argument.
        ''' </summary>
        Public Sub New(Model As String, MDLFile As String, MDLPath As String, Version As String)
            Me.Model = Model
            Me.MDLFile = MDLFile
            Me.MDLPath = MDLPath
            Me.Version = Version
        End Sub
    End Structure

    Public Structure Modellist
        Dim Model As String
        Dim MDLFile As String
        Dim MDLPath As String
        Dim SubFolder As Boolean
        Dim Valid As Boolean
        Dim Version As String

        Public Sub New(Model As String, MDLFile As String, MDLPath As String, SubFolder As Boolean, Valid As Boolean, Version As String)
            Me.Model = Model
            Me.MDLFile = MDLFile
            Me.MDLPath = MDLPath
            Me.SubFolder = SubFolder
            Me.Valid = Valid
            Me.Version = Version
        End Sub
    End Structure

    ''' <summary>
    ''' The Found flags and the Dublette flags are separate Booleans per entry, set together through
    ''' the constructor in the order declared.
    ''' </summary>
    Public Structure Configlist
        Dim Section As String
        Dim Title As String
        Dim Model As String
        Dim ModelPath As String
        Dim Texture As String
        Dim TexturePath As String
        Dim AirFile As String
        Dim MdlFound As Boolean
        Dim AirFound As Boolean
        Dim TexFound As Boolean
        Dim TitleDublette As Boolean
        Dim ModelDublette As Boolean
        Dim TextureDublette As Boolean
        Dim SimDublette As Boolean

        ''' <summary>
        ''' Arguments map one to one onto the fields in declaration order. Callers passing the
        ''' Booleans positionally must keep the Found flags before the Dublette flags.
        ''' </summary>
        Public Sub New(Section As String, Title As String, Model As String, ModelPath As String, Texture As String, TexturePath As String, AirFile As String, MdlFound As Boolean, AirFound As Boolean, TexFound As Boolean, TitleDublette As Boolean, ModelDublette As Boolean, TextureDublette As Boolean, SimDublette As Boolean)
            Me.Section = Section
            Me.Title = Title
            Me.Model = Model
            Me.ModelPath = ModelPath
            Me.Texture = Texture
            Me.TexturePath = TexturePath
            Me.AirFile = AirFile
            Me.MdlFound = MdlFound
            Me.AirFound = AirFound
            Me.TexFound = TexFound
            Me.TitleDublette = TitleDublette
            Me.ModelDublette = ModelDublette
            Me.TextureDublette = TextureDublette
            Me.SimDublette = SimDublette
        End Sub
    End Structure

    ''' <summary>
    ''' Pairs a section name with an Integer number.
    ''' </summary>
    Public Structure Sectionlist
        Dim Section As String
        Dim Number As Integer

        Public Sub New(Section As String, Number As Integer)
            Me.Section = Section
            Me.Number = Number
        End Sub
    End Structure

    Public Structure Airlist
        Dim AirFile As String
        Dim AirVersion As String

        Public Sub New(AirFile As String, AirVersion As String)
            Me.AirFile = AirFile
            Me.AirVersion = AirVersion
        End Sub
    End Structure

    Public Structure Texturelist
        Dim Texture As String
        Dim TextureList As String
        Dim SubFolder As Boolean
        Dim BMPCount As Integer
        Dim DDSCount As Integer

        ''' <summary>
        ''' Holds separate BMP and DDS counts for one texture entry, alongside its list string and a
        ''' subfolder flag.
        ''' </summary>
        Public Sub New(Texture As String, TextureList As String, SubFolder As Boolean, BMPCount As Integer, DDSCount As Integer)
            Me.Texture = Texture
            Me.TextureList = TextureList
            Me.SubFolder = SubFolder
            Me.BMPCount = BMPCount
            Me.DDSCount = DDSCount
        End Sub
    End Structure

    Public Structure Effectslist
        Dim Category As String

        Public Sub New(Category As String)
            Me.Category = Category
        End Sub
    End Structure

    ''' <summary>
    ''' Resets exactly the list view and check boxes that FillEffectList populates.
    ''' </summary>
    Public Sub ClearEffectList()
        frm_AIAE.ListView1.Items.Clear()
        frm_AIAE.chk_Effect_Wake.Checked = False
        frm_AIAE.chk_Effect_Water.Checked = False
        frm_AIAE.chk_Effect_Concrete.Checked = False
        frm_AIAE.chk_Effect_Dirt.Checked = False
        frm_AIAE.chk_Effect_Contrail.Checked = False
        frm_AIAE.chk_Effect_Touchdown_S.Checked = False
        frm_AIAE.chk_Effect_Touchdown_M.Checked = False
        frm_AIAE.chk_Effect_Touchdown_L.Checked = False
    End Sub

    ''' <summary>
    ''' Loads the config file from the folder selected in the tree and reads its Effects section.
    ''' Each key's value is cleaned of a leading "/" and trailing "//" or ";" remarks, then shown
    ''' lowercased in ListView1. Values naming known effects tick the matching check box. A missing
    ''' section does nothing.
    ''' </summary>
    Public Sub FillEffectList()
        Dim ini As New IniFile
        ini.Load(frm_AIAE.ExpTree1.SelectedItem.Path & "\" & ThisConfigFile, False)
        Dim sec As IniFile.IniSection = ini.GetSection("Effects")

        If IsNothing(sec) = False Then
            For Each k As IniFile.IniSection.IniKey In sec.Keys
                If IsNothing(k.Value) = False Then
                    ' Strips one leading "/" from values not starting with "//". For example,
                    ' "/fx_wake" becomes "fx_wake", and a lone "/" becomes empty.
                    If k.Value.Length >= 1 AndAlso Left(k.Value, 2) <> "//" AndAlso Left(k.Value, 1) = "/" Then
                        k.Value = Mid(k.Value, 2, k.Value.Length)
                    ElseIf k.Value.Length = 1 AndAlso Left(k.Value, 1) = "/" Then
                        k.Value = Nothing
                    End If

                    ' This is a string comparison, so a value left empty by the step above counts
                    ' as absent and is skipped.
                    If k.Value <> Nothing Then
                        ' Counts "/" characters via the number of split pieces minus one. "fx_wake
                        ' // note" gives 2, and the split on "//" then keeps "fx_wake".
                        Dim c As Integer = k.Value.Split(CType("/", Char)).Length - 1

                        If c > 0 Then
                            ' Cut off a trailing "//" remark (a single "/" is kept).
                            k.Value = Split(k.Value, "//")(0).Trim
                        End If

                        ' A value such as "fx_spray ; note" splits to "fx_spray" after trimming.
                        c = k.Value.Split(CType(";", Char)).Length - 1

                        If c > 0 Then
                            ' Cut off a trailing ";" remark in the same way.
                            k.Value = Split(k.Value, ";")(0).Trim
                        End If

                        ' Adds a two-column row: key name, then the cleaned value, both
                        ' lowercased.
                        frm_AIAE.ListView1.Items.Add(New ListViewItem(New String(1) {k.Name.ToLower, k.Value.ToLower}))

                        ' Spaces are removed only for matching, so "fx_nicks_tchdwn_s, 1" matches
                        ' the touchdown case while the list row keeps the space.
                        Select Case k.Value.ToLower.Replace(" ", "")
                            Case "fx_wake"
                                frm_AIAE.chk_Effect_Wake.Checked = True
                            Case "fx_spray"
                                frm_AIAE.chk_Effect_Water.Checked = True
                            Case "fx_sparks"
                                frm_AIAE.chk_Effect_Concrete.Checked = True
                            Case "fx_tchdrt"
                                frm_AIAE.chk_Effect_Dirt.Checked = True
                            Case "fx_ai_fighter_contrail"
                                frm_AIAE.chk_Effect_Contrail.Checked = True
                            Case "fx_nicks_tchdwn_s,1"
                                frm_AIAE.chk_Effect_Touchdown_S.Checked = True
                            Case "fx_nicks_tchdwn_m,1"
                                frm_AIAE.chk_Effect_Touchdown_M.Checked = True
                            Case "fx_nicks_tchdwn_l,1"
                                frm_AIAE.chk_Effect_Touchdown_L.Checked = True
                        End Select
                    End If
                End If
            Next k
        End If
    End Sub

    Public Function ShowScrollBar(hWnd As IntPtr, wBar As Integer, bShow As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Copies pixels from the screen rather than asking the control to paint, so anything on screen
    ''' over the control's area is captured too. Bounds are in parent-client coordinates, hence
    ''' Parent.RectangleToScreen. A control with no parent uses Bounds as they stand. A zero width
    ''' or height makes the Bitmap constructor throw. The caller owns the returned bitmap.
    ''' </summary>
    Public Function ControlToBitmap(ByVal ctrl As Control, ByVal clientAreaOnly As Boolean) As Bitmap
        If ctrl Is Nothing Then Return Nothing
        Dim screenAreaOfControl As Rectangle
        If (clientAreaOnly) Then
            screenAreaOfControl = ctrl.RectangleToScreen(ctrl.ClientRectangle)
        Else
            screenAreaOfControl = If(ctrl.Parent Is Nothing, ctrl.Bounds,
        ctrl.Parent.RectangleToScreen(ctrl.Bounds))
        End If
        Dim bmp As New Bitmap(screenAreaOfControl.Width, screenAreaOfControl.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(screenAreaOfControl.Location, Point.Empty, bmp.Size)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Each member's value equals its scale percentage, so the integer can be used directly as a
    ''' percent. Zero marks an invalid factor.
    ''' </summary>
    Public Enum DEVICE_SCALE_FACTOR
        DEVICE_SCALE_FACTOR_INVALID = 0
        SCALE_100_PERCENT = 100
        SCALE_120_PERCENT = 120
        SCALE_125_PERCENT = 125
        SCALE_140_PERCENT = 140
        SCALE_150_PERCENT = 150
        SCALE_160_PERCENT = 160
        SCALE_175_PERCENT = 175
        SCALE_180_PERCENT = 180
        SCALE_200_PERCENT = 200
        SCALE_225_PERCENT = 225
        SCALE_250_PERCENT = 250
        SCALE_300_PERCENT = 300
        SCALE_350_PERCENT = 350
        SCALE_400_PERCENT = 400
        SCALE_450_PERCENT = 450
        SCALE_500_PERCENT = 500
    End Enum

    ' See https://msdn.microsoft.com/en-us/library/windows/hardware/ff563620(v=vs.87).aspx
    Public Structure RTL_OSVERSIONINFOEXW
        ''' <summary>
        ''' Fields are laid out in declaration order, since VB structures default to sequential
        ''' layout.
        ''' </summary>
        Public dwOSVersionInfoSize As UInteger
        Public dwMajorVersion As UInteger
        Public dwMinorVersion As UInteger
        Public dwBuildNumber As UInteger
        Public dwPlatformId As UInteger
        ''' <summary>
        ''' Marshalled as an inline fixed buffer of 128 characters rather than as a string pointer.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=128)> Public szCSDVersion As String
    End Structure

End Module
