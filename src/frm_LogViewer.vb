''' <summary>
''' Remembers the log viewer's bounds and window state in application settings and restores them on
''' the next open. Load applies the saved values and then turns on tracking, Move and Resize keep
''' the settings current, and FormClosing persists them.
''' </summary>
Public Class frm_LogViewer

    ''' <summary>
    ''' Stays False until Load has applied the saved bounds, so Move and Resize events raised
    ''' earlier cannot overwrite them with defaults.
    ''' </summary>
    Dim ViewerLoadingComplete As Boolean = False

    Private Sub frm_LogViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveWindowLocation()
    End Sub

    Private Sub frm_LogViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        RestoreWindowLocation()
        ViewerLoadingComplete = True
    End Sub

    Private Sub frm_LogViewer_Move(sender As Object, e As EventArgs) Handles Me.Move
        TrackWindowLocation()
    End Sub

    Private Sub frm_LogViewer_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        TrackWindowLocation()
    End Sub

    Private Function IsRectangleVisible(ByVal Rectangle As Rectangle) As Boolean
        For Each Screen As Screen In Screen.AllScreens
            Dim Intersection As Rectangle = Rectangle.Intersect(Rectangle, Screen.WorkingArea)
            If Not Intersection.IsEmpty Then
                ' A window counts as visible only if it overlaps some working area by more than 50
                ' pixels in both directions. A 40 by 300 overlap returns False, and the default
                ' start position is kept.
                If Intersection.Width > 50 And Intersection.Height > 50 Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    Private Sub RestoreWindowLocation()
        If IsRectangleVisible(My.Settings.AIAE_LogViewerWindowBounds) Then
            Me.StartPosition = FormStartPosition.Manual
            Me.DesktopBounds = My.Settings.AIAE_LogViewerWindowBounds
        End If

        ' A saved Minimized state is ignored, so the viewer never opens minimized.
        If Not My.Settings.AIAE_LogViewerWindowState = FormWindowState.Minimized Then
            Me.WindowState = My.Settings.AIAE_LogViewerWindowState
        End If
    End Sub

    Private Sub SaveWindowLocation()
        If Not Me.WindowState = FormWindowState.Minimized Then
            My.Settings.AIAE_LogViewerWindowState = Me.WindowState
        End If

        ' Bounds are stored only while Normal, so a maximized window does not replace the size to
        ' return to.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.AIAE_LogViewerWindowBounds = Me.DesktopBounds
        End If

        My.Settings.Save()
    End Sub
    Private Sub TrackWindowLocation()
        If ViewerLoadingComplete = True Then
            If Me.WindowState = FormWindowState.Normal Then
                My.Settings.AIAE_LogViewerWindowBounds = Me.DesktopBounds
                My.Settings.AIAE_LogViewerWindowState = Me.WindowState
            End If
        End If
    End Sub

    Private Sub txt_error_log_TextChanged(sender As Object, e As EventArgs) Handles txt_error_log.TextChanged
        Try
            ' Moving the caret to the end keeps the newest log text in view; any error is ignored.
            txt_error_log.SelectionStart = txt_error_log.TextLength
            txt_error_log.ScrollToCaret()
        Catch
        End Try
    End Sub
End Class
