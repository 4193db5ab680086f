Public Class frm_ExtModelViewer
    ' External model viewer window. The main form moves its TabPage3 (3D viewer) into TabControl1
    ' and takes it back from there.

    Private Sub frm_ExtModelViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the user (or by Close()) only hides the window, so the default instance keeps
        ' TabPage3 and the magnifier button can show it again. Application exit closes it for real.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
