Public Class frm_About
    ''' <summary>
    ''' Launches the given path or address through the Windows shell, so it opens in its default
    ''' handler. Disposing the Process right after Start frees the component and leaves the launched
    ''' program running. It returns True unless Start throws, and in that case the exception reaches
    ''' the caller.
    ''' </summary>
    Private Function ShellExecute(ByVal File As String) As Boolean

        Dim proc As New Process

        proc.StartInfo.FileName = File
        proc.StartInfo.UseShellExecute = True
        proc.StartInfo.RedirectStandardOutput = False

        proc.Start()

        proc.Dispose()

        Return True

    End Function

    Private Sub frm_About_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label2.Text = "Copyright © John Doe 2009-" & Year(Now)
        Label3.Text = "Version " & Application.ProductVersion

        ' The five link labels are enabled here only when the connection check returns True;
        ' otherwise this code leaves them as they are.
        If CheckForInternetConnection() = True Then
            lbl_MCX.Enabled = True
            lbl_ExpTree.Enabled = True
            lbl_AutoUpdate.Enabled = True
            lbl_CheckedCombo.Enabled = True
            lbl_CrashReport.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each link label passes one fixed web address to the helper's shell launch.
    ''' </summary>
    Private Sub lbl_MCX_Click(sender As Object, e As EventArgs) Handles lbl_MCX.Click
        Call aiae_helper.ShellExecute("https://www.scenerydesign.org/development-releases/")
    End Sub

    Private Sub lbl_ExpTree_Click(sender As Object, e As EventArgs) Handles lbl_ExpTree.Click
        Call aiae_helper.ShellExecute("https://www.codeproject.com/Articles/422497/ExpTreeLib-Version-Explorer-like-Navigation-and")
    End Sub

    Private Sub lbl_CheckedCombo_Click(sender As Object, e As EventArgs) Handles lbl_CheckedCombo.Click
        Call aiae_helper.ShellExecute("https://code.msdn.microsoft.com/windowsdesktop/CheckedCombobox-Control-52dbdb37/view/Discussions")
    End Sub

    Private Sub lbl_AutoUpdate_Click(sender As Object, e As EventArgs) Handles lbl_AutoUpdate.Click
        Call aiae_helper.ShellExecute("https://github.com/ravibpatel/AutoUpdater.NET/")

    End Sub

    Private Sub lbl_CrashReport_Click(sender As Object, e As EventArgs) Handles lbl_CrashReport.Click
        Call aiae_helper.ShellExecute("https://github.com/ravibpatel/CrashReporter.NET/")
    End Sub

    Private Sub lbl_Sami_Click(sender As Object, e As EventArgs) Handles lbl_CrashReport.Click
        Call aiae_helper.ShellExecute("https://github.com/ravibpatel/CrashReporter.NET/")
    End Sub

    ''' <summary>
    ''' Escape closes the form, and other keys are ignored here.
    ''' </summary>
    Private Sub frm_About_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
