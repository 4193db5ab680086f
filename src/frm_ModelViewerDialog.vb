Public Class frm_ModelViewerDialog
    ' Modal text window for the model's LOD statistics and texture list; the caller fills TextBox1
    ' and sets the caption.

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
