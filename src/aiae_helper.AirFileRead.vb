Imports System.IO
Imports System.Text
Imports ASToFra.Texture.Reader
Imports ASToFra.FSUtils
Imports System.Linq
Imports System.Data.OleDb
Imports AutoUpdaterDotNET
Imports CrashReporter
Imports System.Reflection
Imports Newtonsoft.Json
Imports ASToFra.Object.DataModel


Partial Module aiae_helper

    ''' <summary>
    ''' Finds the aircraft type in a binary air file and sets RepAirfileType to "Flyable",
    ''' "Helicopter", "AI" or "unknown". When hidden is True no form controls are touched and
    ''' failures are not logged.
    ''' </summary>
    Public Sub ReadAirFile(ByVal ThisAirFile As String, Optional ByVal hidden As Boolean = False)
        Dim FileNum As Integer
        Dim blockvalue, headerlength, ac_type As Integer
        Dim myposition As Long
        Dim filelengthaf As Integer
        Dim TypeError As Boolean
        Dim errormsg As String = Nothing
        Try
            'Open AirFile as binary
            FileNum = FreeFile()                                 ' determine an unused FileNumber
            ' The block walk is bounded by this length because block lengths are read from the
            ' file itself.
            filelengthaf = FileLen(ThisAirFile)                              ' get the airfile length in bytes

            FileOpen(FileNum, ThisAirFile, OpenMode.Binary, OpenAccess.Read)
            ' FileGet positions are 1-based, so the first block header starts at byte 1.
            myposition = 1
            TypeError = False
            Do Until EOF(FileNum) Or TypeError
                FileGet(FileNum, blockvalue, myposition)    ' get header block id
                FileGet(FileNum, headerlength, myposition + 4)    ' get header block length

                ' Hex() returns uppercase digits with no prefix, so this matches block id &H105
                ' (261).
                If Hex(blockvalue) = "105" Then             ' header values according to Fastalk
                    ' The type is the first Integer after the 8-byte block header.
                    FileGet(FileNum, ac_type, myposition + 8)        ' get value for ac_type in IAS header
                    ' 0 = flyable, 1 = helicopter, 2 = AI. Any other value is shown as unknown and
                    ' disables GroupBox5.
                    Select Case ac_type
                        Case 0
                            If hidden = False Then
                                frm_AIAE.opt_ac_Normal.Checked = True
                                frm_AIAE.GroupBox17.Enabled = False       'unkown type
                                frm_AIAE.GroupBox5.Enabled = True
                                frm_AIAE.txt_AIRemovables.Text = "can be removed for AI aircraft"
                                frm_AIAE.txt_AIRemovables.BackColor = Color.CornflowerBlue
                            End If
                            RepAirfileType = "Flyable"
                        Case 1
                            If hidden = False Then
                                frm_AIAE.opt_ac_Helicopter.Checked = True
                                frm_AIAE.GroupBox17.Enabled = False       'unkown type
                                frm_AIAE.GroupBox5.Enabled = True
                                frm_AIAE.txt_AIRemovables.Text = "can be removed for AI aircraft"
                                frm_AIAE.txt_AIRemovables.BackColor = Color.CornflowerBlue
                            End If
                            RepAirfileType = "Helicopter"
                        Case 2
                            If hidden = False Then
                                frm_AIAE.opt_ac_AI.Checked = True
                                frm_AIAE.GroupBox17.Enabled = True        ' enter the unknown type
                                frm_AIAE.GroupBox5.Enabled = True
                                frm_AIAE.txt_AIRemovables.Text = "can be removed for AI aircraft"
                                frm_AIAE.txt_AIRemovables.BackColor = Color.CornflowerBlue
                            End If
                            RepAirfileType = "AI"
                        Case Else
                            If hidden = False Then
                                frm_AIAE.opt_ac_Unknown.Checked = True
                                frm_AIAE.GroupBox17.Enabled = True        ' enter the unknown type
                                frm_AIAE.GroupBox5.Enabled = False
                                frm_AIAE.txt_AIRemovables.Text = "unknown type - use at your own risk"
                                frm_AIAE.txt_AIRemovables.BackColor = Color.RosyBrown
                            End If
                            RepAirfileType = "unknown"
                    End Select
                    TypeError = True
                    Exit Do
                End If
                ' Each block is a 4-byte id, a 4-byte length, then length bytes of data. A block
                ' at byte 1 with length 20 puts the next header at byte 29.
                myposition = myposition + headerlength + 8
                ' Running past the file length means no type block was found, so the type is
                ' reported as unknown.
                If myposition > filelengthaf Then      ' if position in the file is greater than filelength job needs to stop
                    If hidden = False Then
                        frm_AIAE.opt_ac_Unknown.Checked = True
                        frm_AIAE.GroupBox17.Enabled = True        ' enter the unknown type
                        frm_AIAE.GroupBox5.Enabled = False
                        frm_AIAE.txt_AIRemovables.Text = "unknown type - use at your own risk"
                        frm_AIAE.txt_AIRemovables.BackColor = Color.RosyBrown
                        RepAirfileType = "unknown"
                        Exit Do
                    Else
                        RepAirfileType = "unknown"
                    End If
                End If
            Loop
        Catch
            ' A failed read in hidden mode leaves RepAirfileType with whatever value it already
            ' had.
            If hidden = False Then
                ' write to error-text
                errormsg = "Error - Could not open air file for reading: «" + ThisAirFile + "»" & vbNewLine
                frm_LogViewer.txt_error_log.AppendText(errormsg)
                Try
                    ' Selects only the message just appended so that only it turns red. A failing
                    ' selection is ignored so the message still reaches the error list.
                    frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - errormsg.Length, errormsg.Length)
                Catch
                End Try
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                ' write to error-list
                Array.Resize(ThisErrorList, ThisErrorList.Length + 1)
                ThisErrorList(ThisErrorList.Length - 1) = errormsg
            End If
        End Try
        ' Close the file.
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Fills DataGridView3 with the [owl] changedate and change values of each backup file in the
    ''' selected folder.
    ''' </summary>
    Public Sub ReadOwlBackup()
        Dim filtered() As String
        Dim maxstrsize As Integer
        Dim valuestr As String
        Dim myinifile As String
        Dim maxstrsize2 As Integer
        Dim valuestr2 As String

        If frm_AIAE.DataGridView3.Rows.Count > 0 Then
            frm_AIAE.DataGridView3.Rows.Clear()
        End If

        ' Each ? matches at most one character, so this finds "aircraft.cfg." plus up to 19
        ' characters plus ".owl".
        filtered = Directory.GetFiles(frm_AIAE.ExpTree1.SelectedItem.Path, "aircraft.cfg.???????????????????.owl")
        ' Restore treats the rows below the chosen one as newer, so the rows are kept in name
        ' (time stamp) order; GetFiles gives no order on Mono.
        Array.Sort(filtered, StringComparer.Ordinal)
        If filtered.Length > 0 Then
            For Each myinifile In filtered
                valuestr = ""
                ' GetPrivateProfileString writes into this preallocated buffer of 255 characters.
                ' The unused tail is stripped below.
                valuestr = Space(255)
                maxstrsize = Len(valuestr)
                valuestr2 = ""
                valuestr2 = Space(255)
                maxstrsize2 = Len(valuestr2)
                GetPrivateProfileString("owl", "changedate", "", valuestr, maxstrsize, myinifile)
                valuestr = valuestr.Replace(vbNullChar, "").Trim()
                GetPrivateProfileString("owl", "change", "", valuestr2, maxstrsize2, myinifile)
                valuestr2 = valuestr2.Replace(vbNullChar, "").Trim()
                ' Columns are date, change text, full path of the backup.
                frm_AIAE.DataGridView3.Rows.Add({valuestr, valuestr2, myinifile})
            Next
        End If
        ' The count comes from a fresh directory listing, not from the filtered array above.
        frm_AIAE.txt_CountBackup.Text = (Directory.GetFiles(frm_AIAE.ExpTree1.SelectedItem.Path, "aircraft.cfg.???????????????????.owl")).Length
        ' if at least one backup file is found, enable the delete all backup button
        frm_AIAE.btn_DeleteAllBackups.Enabled = (Directory.GetFiles(frm_AIAE.ExpTree1.SelectedItem.Path, "aircraft.cfg.???????????????????.owl")).Length > 0
    End Sub

    Public RepAirfileType As String

    ' remove items from dynamic array
    ' C# code found here: https://www.codeproject.com/Tips/1019768/Remove-Item-from-Array-Csharp
    Public Function [RemoveAt](Of T)(arr() As T, ByVal index As Integer) As T()
        ' Represents the upper bound of the array.
        Dim uBound As Integer = arr.GetUpperBound(0)

        ' Represents the lower bound of the array.
        Dim lBound As Integer = arr.GetLowerBound(0)

        ' Represents the length of the array minus the removed item.
        Dim length = (uBound - lBound)

        ' Throw: if index is not a valid index in the array.
        If index < lBound OrElse index > uBound Then
            ' Removing the only element of a one-element array does not throw. It returns an empty
            ' array.
            Throw New ArgumentOutOfRangeException($"Index must be from {lBound} to {uBound}.")
        End If

        ' Represents the new array that will be outputted
        ' after the item at index is removed.
        Dim outputArray(length - 1) As T

        ' e.g. when index = 2:
        ' |  1  |  2  | [3] |  4  |  5  |
        ' |  1  |  2  |  4  |  5  |     |
        ' In this example, elements 1 and 2 would be
        ' copied in step 1, and elements 4 and 5 in step 2.

        '// Step 1: Copies all elements prior to index.
        Array.Copy(arr, 0, outputArray, 0, index)

        '// Step 2: Copies all elements after index.
        Array.Copy(arr, index + 1, outputArray, index, uBound - index)

        ' return the result.
        Return outputArray
    End Function

    ' remove file-attributes from file
    Public Function RemoveFileAttribute(ByVal attributes As FileAttributes,
        ByVal attributesToRemove As FileAttributes) As FileAttributes
        Try
            ' Clears only the given bits. ReadOnly Or Archive with ReadOnly removed gives Archive.
            Return (attributes And Not attributesToRemove)
        Catch
            Return (0)
        End Try

    End Function

    ' remove read-only to all files in subdirectories
    ' partly derived from the solution found here: https://stackoverflow.com/questions/35632272/deleting-all-folders-files-inside-directory-recursive-vb-net
    Public Sub RemoveReadOnlyAttributes(folder As String)

        For Each thisFile As String In My.Computer.FileSystem.GetFiles(folder)
            ' Normal replaces every attribute, so hidden, system and archive flags are cleared
            ' too. Folder attributes are not changed.
            File.SetAttributes(thisFile, FileAttributes.Normal)
        Next

        For Each subFolder As String In My.Computer.FileSystem.GetDirectories(folder, FileIO.SearchOption.SearchAllSubDirectories)
            RemoveReadOnlyAttributes(subFolder)
        Next
    End Sub

    ' new method to renumber an inifile [fltsim.x] -> in sequence, starting from 0
    ' function returns True if renumbering completed successfully else False
    Public Function RenumberSections(ByVal ThisINIFile As String) As Boolean
        Dim errormsg As String
        Try
            ' Reading and writing with Encoding.Default keeps the system ANSI code page on both
            ' sides.
            Dim allLines As String() = File.ReadAllLines(ThisINIFile, Encoding.Default)
            Dim replaceSectionNumber As Integer = 0
            ' we handle sections be replacing them in our array
            Dim I As Integer = 0
            For I = 0 To allLines.Length - 1
                ' we just need to inspect entries beginning with [fltsim.xx]
                If allLines(I).Trim().Length > 8 Then
                    If (allLines(I).Trim().Substring(0, 8).ToLower() = "[fltsim.") Then
                        ' The whole line is replaced, so anything after the closing bracket is
                        ' dropped. [FLTSIM.5], [fltsim.7] become [fltsim.0], [fltsim.1].
                        allLines(I) = "[fltsim." & replaceSectionNumber.ToString().Trim() & "]"
                        replaceSectionNumber += 1
                    End If

                End If
            Next
            ' Overwrites the file in place. If reading failed above, the file is left unchanged.
            File.WriteAllLines(ThisINIFile, allLines, Encoding.Default)
            errormsg = "«" + ThisINIFile + "» has been renumbered" & vbNewLine
            frm_LogViewer.txt_error_log.AppendText(errormsg)
            RenumberSections = True
        Catch
            errormsg = "Error - could not renumber the file «" + ThisINIFile + "»" & vbNewLine
            ' Logging failures are ignored so the function still returns False.
            Try
                frm_LogViewer.txt_error_log.AppendText(errormsg)
                frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - errormsg.Length, errormsg.Length)
                frm_LogViewer.txt_error_log.SelectionColor = Color.Red
                ' write to error-list
                Array.Resize(ThisErrorList, ThisErrorList.Length + 1)
                ThisErrorList(ThisErrorList.Length - 1) = errormsg
            Catch
            End Try
            RenumberSections = False
        End Try
    End Function

End Module
