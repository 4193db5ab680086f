Imports System.IO

Public Class frm_textureViewer
    ' Shows the texture file of the selected row of the texture grid (DataGridView2, column 9).

    ''' <summary>
    ''' Full path of the texture file shown by LoadTexture.
    ''' </summary>
    Public ThisTexturePath As String

    ''' <summary>
    ''' Shows ThisTexturePath: a .dds is decoded by the DDS loader, any other image (.bmp) is read
    ''' as it is. The caption shows the file name.
    ''' </summary>
    Public Sub LoadTexture()
        Dim NewImage As Image
        If ThisTexturePath.ToLower.EndsWith(".dds") Then
            Dim Loader As New ASToFra.Texture.Object.DdsLoader
            NewImage = Loader.Load(ThisTexturePath)
        Else
            ' Read through a stream (Image.FromFile does not map "\" paths under Mono) and copied,
            ' so the stream can be closed.
            Using ms As New MemoryStream(File.ReadAllBytes(ThisTexturePath))
                Using FileImage As Image = Image.FromStream(ms)
                    NewImage = New Bitmap(FileImage)
                End Using
            End Using
        End If

        Dim OldImage As Image = PictureBox1.Image
        PictureBox1.Image = NewImage
        If OldImage IsNot Nothing Then OldImage.Dispose()

        Me.Text = "Texture Viewer - " & ThisTexturePath.Substring(ThisTexturePath.LastIndexOfAny({"\"c, "/"c}) + 1) &
            " (" & NewImage.Width & " x " & NewImage.Height & ")"
    End Sub
End Class
