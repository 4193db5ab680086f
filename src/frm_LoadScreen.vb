' Shows a loading splash with a caption, and provides a shared helper that centres a form on a
' parent or on a screen.
Imports System.Windows.Forms
Imports System.Drawing

Public NotInheritable Class frm_LoadScreen
    Private Sub SplashScreen1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PictureBox1.BackColor = Color.Transparent
        PictureBox1.Image = My.Resources.Radar

        ' Comparing a String with = Nothing is also true for an empty string, so both get the
        ' default caption.
        If ThisLoaderTitle = Nothing Then
            ThisLoaderTitle = "Loading AI Aircraft Editor..."
        End If

        txt_LoadingText.Text = ThisLoaderTitle
        TopMost = True
    End Sub
    Public Shared Sub CenterForm(frm As Form, Optional parent As Form = Nothing)
        Dim rct As Rectangle
        ' If there's no parent form, assume the screen...
        If parent Is Nothing Then
            ' Uses the screen holding the form's current top-left corner.
            rct = Screen.FromPoint(frm.Location).WorkingArea
        Else
            rct = parent.RectangleToScreen(parent.ClientRectangle)
        End If
        ' Example: a 1920-wide area and a 400-wide form give 1520 \ 2 = 760.
        Dim x As Integer = rct.Left + (rct.Width - frm.Width) \ 2
        Dim y As Integer = rct.Top + (rct.Height - frm.Height) \ 2
        frm.Location = New Point(x, y)
    End Sub
End Class
