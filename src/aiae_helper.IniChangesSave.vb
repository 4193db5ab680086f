' Writes edited cells of the main form's grid back into an INI file, under sections named
' "fltsim." plus the row's column-1 value, with one key per column header, and logs the outcome in
' the log viewer. A cell counts as edited only while its back colour is LightSalmon; once written,
' its Tag takes the saved value and its colours are reset, so the next save skips it. Window state
' and bounds are persisted to application settings, a file or link is opened through the shell
' with an xdg-open fallback, and a loading form runs on its own message loop.
Partial Module aiae_helper

    ''' <summary>
    ''' Given back as the selection colour of each saved cell, so it must be set before
    ''' SaveINIChanges runs or saved cells get an empty Color.
    ''' </summary>
    Public FormDataGridColor As Drawing.Color
    Public frmLoader As Form

    Public IsDetailDirty As Boolean

    ''' <summary>
    ''' Scans every row and each column from index 2 on, so columns 0 and 1 are never written.
    ''' Column 1 supplies the section name, so its value must not be Nothing in a row with a changed
    ''' cell. A failure partway leaves earlier cells written and reset to white while later ones
    ''' stay salmon, and IsDetailDirty stays set.
    ''' </summary>
    Public Sub SaveINIChanges(ThisIniFile As String, ThisCase As Boolean)
        Dim errortxt As String

        Dim r As Integer = 0
        Dim c As Integer = 0
        Dim textlen As Integer = 0
        ' templen is the width the tooltip padding fills to and is not reset between cells, so a
        ' width widened for one long cell applies to every later cell in the same save.
        Dim templen As Integer = 120

        Try

            ThisCase = True
            For r = 0 To frm_AIAE.DataGridView1.RowCount - 1
                For c = 2 To frm_AIAE.DataGridView1.ColumnCount - 1
                    If frm_AIAE.DataGridView1.Rows(r).Cells(c).Style.BackColor = System.Drawing.Color.LightSalmon Then
                        Dim cellvl As String = ""
                        If Not frm_AIAE.DataGridView1.Rows(r).Cells(c).Value Is Nothing Then cellvl = frm_AIAE.DataGridView1.Rows(r).Cells(c).Value.ToString()

                        ' Comparing a String to Nothing in VB also matches "", so empty cells go
                        ' to the Else branch below along with null ones.
                        If Not cellvl = Nothing Then
                            ' A value of "texture" or "model" is written as blank.
                            If cellvl.ToLower = "texture" Or cellvl.ToLower = "model" Then cellvl = ""

                            ' textlen counts the value, one separator character and the header.
                            ' For value "abc" and header "ui_type", textlen is 11 and 109 spaces
                            ' precede the tooltip; at textlen 130 templen becomes 260 (130
                            ' spaces); at textlen 150 it becomes 175 (25 spaces).
                            textlen = cellvl.Length + 1 + frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString.Length
                            If textlen > 140 Then templen = textlen + 25
                            If templen < textlen Then templen = templen + textlen + 10
                            Dim tooltipspace As String = StrDup(templen - textlen, " ") & frm_AIAE.DataGridView1.Rows(r).Cells(c).ToolTipText

                            ' A cell with tooltip text is written untrimmed with the padded
                            ' tooltip appended, bypassing the per-key rules below.
                            If Not frm_AIAE.DataGridView1.Rows(r).Cells(c).ToolTipText = Nothing Then
                                Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, cellvl & tooltipspace)
                            Else
                                Select Case frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString
                                    Case "model", "texture", "title"
                                        ' Blank values for these keys are written as Nothing
                                        ' followed by a single space, whatever the RemoveEmptyKeys
                                        ' setting.
                                        If cellvl.Trim = "" Then
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, Nothing)
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, " ")
                                        Else
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, cellvl.Trim)
                                        End If

                                    Case "sim"
                                        ' Keeps only the text after the last backslash:
                                        ' "C:\a\b.air" has its last "\" at 1-based position 5, so
                                        ' Substring(5, 5) yields "b.air", and the next line drops
                                        ' ".air" to leave "b". With a colon but no backslash,
                                        ' InStrRev returns 0 and the whole string is kept.
                                        If cellvl.Contains(":") Or cellvl.Contains("\") Then cellvl = cellvl.Substring(InStrRev(cellvl, "\", , CompareMethod.Binary), cellvl.Length - InStrRev(cellvl, "\", , CompareMethod.Binary))
                                        If cellvl.ToString.ToLower.EndsWith(".air") Then cellvl = cellvl.Substring(0, cellvl.Length - 4)
                                        Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, cellvl)

                                    Case Else

                                        ' With RemoveEmptyKeys checked only the Nothing write is
                                        ' made; unchecked, the single-space write follows it.
                                        If cellvl.Trim = "" And frm_AIAE.ToolStripMenuSettings_RemoveEmptyKeys.CheckState = CheckState.Checked Then
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, Nothing)

                                        ElseIf cellvl.Trim = "" And frm_AIAE.ToolStripMenuSettings_RemoveEmptyKeys.CheckState = CheckState.Unchecked Then
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, Nothing)
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, " ")
                                        Else
                                            Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, cellvl.Trim)
                                        End If

                                End Select
                            End If
                            ' Tag holds the last saved value and the colours are reset, marking
                            ' the cell as no longer changed.
                            frm_AIAE.DataGridView1.Rows(r).Cells(c).Tag = frm_AIAE.DataGridView1.Rows(r).Cells(c).Value
                            frm_AIAE.DataGridView1.Rows(r).Cells(c).Style.BackColor = System.Drawing.Color.White
                            frm_AIAE.DataGridView1.Rows(r).Cells(c).Style.SelectionBackColor = FormDataGridColor
                        Else
                            ''<=== cellvl is nothing!
                            Select Case frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString
                                ' An empty "sim" joins the keys that always get the
                                ' Nothing-then-space pair; a non-empty sim value instead goes
                                ' through the path stripping above.
                                Case "model", "texture", "title", "sim"
                                    Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, Nothing)
                                    Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, " ")

                                Case Else
                                    If frm_AIAE.ToolStripMenuSettings_RemoveEmptyKeys.CheckState = CheckState.Checked Then
                                        Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, Nothing)
                                    Else
                                        Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, Nothing)
                                        Ini_Write(ThisIniFile, "fltsim." & frm_AIAE.DataGridView1.Rows(r).Cells(1).Value.ToString, frm_AIAE.DataGridView1.Columns(c).HeaderText.ToString, " ")
                                    End If

                            End Select

                            frm_AIAE.DataGridView1.Rows(r).Cells(c).Tag = frm_AIAE.DataGridView1.Rows(r).Cells(c).Value
                            frm_AIAE.DataGridView1.Rows(r).Cells(c).Style.BackColor = System.Drawing.Color.White
                            frm_AIAE.DataGridView1.Rows(r).Cells(c).Style.SelectionBackColor = FormDataGridColor

                        End If

                    End If
                Next

            Next

            errortxt = ("«" & ThisIniFile & "» - all changes have been saved" & vbCrLf)
            frm_LogViewer.txt_error_log.AppendText(errortxt)
            ' Selects the newly appended line so later formatting applies to it alone.
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - errortxt.Length, errortxt.Length)

        Catch

            errortxt = ("Error - could not save changes to «" & ThisIniFile & "»" & vbCrLf)
            frm_LogViewer.txt_error_log.AppendText(errortxt)
            frm_LogViewer.txt_error_log.Select(frm_LogViewer.txt_error_log.TextLength - errortxt.Length, errortxt.Length)

            ' Only the failure line is coloured red, and it is also added to ThisErrorList, which
            ' grows by one element per failure.
            frm_LogViewer.txt_error_log.SelectionColor = System.Drawing.Color.Red
            Array.Resize(ThisErrorList, ThisErrorList.Length + 1)
            ThisErrorList(ThisErrorList.Length - 1) = errortxt
            Exit Sub

        End Try

        ' This is cleared only after success.
        IsDetailDirty = False

    End Sub

    Public Sub SaveWindowLocation()
        ' A minimized state is never stored, so the window reopens normal or maximized; bounds are
        ' taken only in the Normal state, so maximizing keeps the last normal size.
        If frm_AIAE.WindowState <> FormWindowState.Minimized Then My.Settings.AIAE_WindowState = frm_AIAE.WindowState
        If frm_AIAE.WindowState = FormWindowState.Normal Then My.Settings.AIAE_WindowBounds = frm_AIAE.DesktopBounds
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Returns True when either the shell start or the xdg-open fallback starts without throwing,
    ''' and False when both throw. Disposing the Process object releases its handle without stopping
    ''' the started program.
    ''' </summary>
    Public Function ShellExecute(ByVal [File] As String) As Boolean
        Try
            Dim proc As Process = New Process()
            proc.StartInfo.FileName = [File]
            proc.StartInfo.UseShellExecute = True
            proc.StartInfo.RedirectStandardOutput = False
            proc.Start()
            proc.Dispose()
            ShellExecute = True
        Catch
            ' Mono's own shell fallback starts no default program on Linux, so xdg-open is asked directly.
            Try
                ' Backslashes become the platform separator and the path is wrapped in quotes so
                ' spaces stay inside one argument.
                Process.Start("xdg-open", """" & [File].Replace("\"c, IO.Path.DirectorySeparatorChar) & """").Dispose()
                ShellExecute = True
            Catch
                ShellExecute = False
            End Try
        End Try
    End Function

    Public Sub Task_ShowLoader()

        ' Application.Run starts a message loop on the calling thread and blocks until the loader
        ' form closes; frmLoader keeps the instance reachable from other code.
        frmLoader = New frm_LoadScreen()
        Application.Run(frmLoader)

    End Sub

End Module
