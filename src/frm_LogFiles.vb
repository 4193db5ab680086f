Imports System.IO

Public Class frm_LogFiles
    ' Lists the program's log files (*.log in ThisAppData: AI-Aircraft-Editor.log and its archived
    ' copies), opens one with the default program or deletes it.

    ' Full paths of the listed files; list item i belongs to LogFilePaths(i).
    Private ReadOnly LogFilePaths As New List(Of String)

    Private Sub frm_LogFiles_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillLogFileList()
    End Sub

    Private Sub FillLogFileList()
        LogFilePaths.Clear()
        ListBox1.Items.Clear()
        ' The folder is only created when the first session log is written on exit.
        If Directory.Exists(ThisAppData) Then
            Dim LogFiles As String() = Directory.GetFiles(ThisAppData, "*.log")
            Array.Sort(LogFiles)
            For Each LogFile As String In LogFiles
                LogFilePaths.Add(LogFile)
                ListBox1.Items.Add(LogFile.Substring(LogFile.LastIndexOfAny({"\"c, "/"c}) + 1) &
                    "   (" & Format(New FileInfo(LogFile).Length / 1024, "#,##0.0") & " KB)")
            Next
        End If
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ShellExecute(LogFilePaths(ListBox1.SelectedIndex))
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim LogFile As String = LogFilePaths(ListBox1.SelectedIndex)
        If MsgBox("Do you want to delete this log file?" & vbCrLf & vbCrLf & LogFile, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle)) = MsgBoxResult.Yes Then
            File.Delete(LogFile)
            FillLogFileList()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
