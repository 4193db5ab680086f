Imports System.IO
Imports System.Text

Public Class frm_DeleteKeys
    ' Tools > "Delete [fltsim.x] keys...": lists every key found in the [fltsim.x] sections of the
    ' loaded configuration file and removes the ticked keys from all [fltsim.x] sections.

    Private Sub frm_DeleteKeys_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ini As New IniFile
        ini.Load(ThisAircraftPath & ThisConfigFile, False)
        ' Keys are listed once each, in lower case (CheckedListBox1 is sorted).
        For Each Fltsim As IniFile.IniSection In ini.Sections
            If Fltsim.Name.ToLower.StartsWith("fltsim.") Then
                For Each Key As IniFile.IniSection.IniKey In Fltsim.Keys
                    If Not CheckedListBox1.Items.Contains(Key.Name.ToLower) Then
                        CheckedListBox1.Items.Add(Key.Name.ToLower)
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If CheckedListBox1.CheckedItems.Count = 0 Then
            MsgBox("You have to select at least one key to be deleted!", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If
        ' The file is read again afterwards, which would drop unsaved grid edits.
        If FormDirtyCounter > 0 Then
            MsgBox("You need to save changed data before you can delete keys", 262208)
            Exit Sub
        End If

        Dim DeleteKeys As New List(Of String)
        For Each Item As Object In CheckedListBox1.CheckedItems
            DeleteKeys.Add(CStr(Item))
        Next
        Dim KeyText As String = "(" & String.Join("¦", DeleteKeys) & ")"

        If MsgBox("Are you sure you want to delete these keys from all [fltsim.x] sections?" & vbNewLine & vbNewLine & KeyText, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim CfgFile As String = ThisAircraftPath & ThisConfigFile
        CreateCFGBackup("[fltsim.x] keys deleted: " & KeyText)

        Cursor = Cursors.WaitCursor

        ' Every "key = value" line of a ticked key inside a [fltsim.x] section is dropped; all other
        ' lines (comments, other sections) are written back unchanged.
        Dim CfgLines As String() = File.ReadAllLines(CfgFile, Encoding.Default)
        Dim NewLines As New List(Of String)
        Dim InFltsim As Boolean = False
        For Each CfgLine As String In CfgLines
            Dim Line As String = CfgLine.Trim
            If Line.StartsWith("[") Then
                InFltsim = Line.ToLower.StartsWith("[fltsim.")
            ElseIf InFltsim AndAlso Line.IndexOf("=") > 0 AndAlso Not Line.StartsWith("//") AndAlso Not Line.StartsWith(";") Then
                If DeleteKeys.Contains(Line.Substring(0, Line.IndexOf("=")).Trim.ToLower) Then
                    Continue For
                End If
            End If
            NewLines.Add(CfgLine)
        Next
        File.WriteAllLines(CfgFile, NewLines, Encoding.Default)

        frm_LogViewer.txt_error_log.AppendText("«" & CfgFile & "» keys deleted in all [fltsim.x] sections: " & KeyText & vbCrLf)

        Cursor = Cursors.Default

        'Update the Fltsim tab fields
        frm_AIAE.ReadINIFile(CfgFile)

        'Update the [fltsim.x] datagridviews
        frm_AIAE.FillFltsimDetails()

        MsgBox("The selected keys have been deleted from all [fltsim.x] sections", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
