' Button handlers of the main aircraft form, all working against the folder in ThisAircraftPath.
' That path is joined directly to folder names, so it has to end with a path separator. The
' texture handler walks every texture folder, reads each BMP and DDS file through
' MCX_TextureLoader and adds one row per file to DataGridView2, then passes the new list to the
' selection handler. The other handlers open the effects dialog modally, toggle the log viewer,
' restore panel folders hidden with an "owl." prefix and update the tree and counters, or rerun
' auto-discovery.
Imports System.ComponentModel
Imports ASToFra.Object.Reader
Imports ASToFra.Object.Renderer
Imports ASToFra.Interfaces
Imports ASToFra.Texture.Reader
Imports ASToFra.Object.DataModel
Imports ASToFra.Texture.Object
Imports System.IO
Imports ASToFra.FSUtils
Imports ExpTreeLib
Imports ASToFra.Object.Processor
Imports AutoUpdaterDotNET
Imports Newtonsoft.Json


Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the texture grid from scratch: each entry matching texture.* adds rows, and a file
    ''' that fails to load costs only a message box while the scan continues.
    ''' </summary>
    Private Sub Cmd_LoadTextures_Click(sender As Object, e As EventArgs) Handles cmd_LoadTextures.Click
        ShowLoaderAnimation("Loading textures...")
        Dim FileCount As Integer = 0
        Dim TextureName As String = Nothing
        Dim LoopController As Integer = 0

        ' Any error while clearing is swallowed so that the scan still runs.
        Try
            DataGridView2.Rows.Clear()
        Catch ex As Exception

        End Try

        ' The first Dir$ call fixes the pattern, and each later Dir() call returns the next match.
        ' The pattern also matches the plain "texture" folder, which the Else branch handles.
        Dim Files As String = Dir$(ThisAircraftPath & "texture.*", vbDirectory)

        Do Until Files = ""
            ' A variant folder is labeled by the text after its 8-character "texture." prefix, so
            ' "texture.red" shows as "red".
            If Files.ToLower <> "texture" Then
                Dim FileCounter As Integer = 0

                Dim BMPCounter As String() = IO.Directory.GetFiles(ThisAircraftPath & Files, "*.bmp").ToArray
                Dim DDSCounter As String() = IO.Directory.GetFiles(ThisAircraftPath & Files, "*.dds").ToArray

                FileCounter = BMPCounter.Length + DDSCounter.Length
                ' Files sitting directly in the variant folder are listed from there; only an
                ' empty variant folder makes the code look into its subfolders.
                If FileCounter > 0 Then
                    ' LBound/UBound of an empty array give 0 To -1, so the loop body does not run.
                    For LoopController = LBound(BMPCounter) To UBound(BMPCounter)
                        Try
                            Dim TextureLoaded = MCX_TextureLoader.Read(BMPCounter(LoopController))
                            TextureName = TextureLoaded.DXTCompression.ToString
                            ' Column order is variant, file name, source format, width, height,
                            ' color depth, mipmaps, alpha, compression, full path, then the "Show"
                            ' button text; the other three row builders keep this order.
                            Dim Line As String() = {Files.Substring(8, CInt(Trim(Len(Files) - 8))), Path.GetFileName(BMPCounter(LoopController)), TextureLoaded.SourceFormat.ToString, TextureLoaded.Size.Width.ToString, TextureLoaded.Size.Height.ToString, TextureLoaded.ColorDepthbit, TextureLoaded.hasmipmaps, TextureLoaded.HasAlphaChannel, TextureName, BMPCounter(LoopController), "Show"}
                            DataGridView2.Rows.Add(Line)
                        Catch
                            MsgBox("Invalid bitmap file: " & Path.GetFileName(BMPCounter(LoopController)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                        End Try

                    Next

                    For LoopController = LBound(DDSCounter) To UBound(DDSCounter)
                        Try
                            Dim TextureLoaded = MCX_TextureLoader.Read(DDSCounter(LoopController))
                            TextureName = TextureLoaded.DXTCompression.ToString
                            Dim Line As String() = {Files.Substring(8, CInt(Trim(Len(Files) - 8))), Path.GetFileName(DDSCounter(LoopController)), TextureLoaded.SourceFormat.ToString, TextureLoaded.Size.Width.ToString, TextureLoaded.Size.Height.ToString, TextureLoaded.ColorDepthbit, TextureLoaded.hasmipmaps, TextureLoaded.HasAlphaChannel, TextureName, DDSCounter(LoopController), "Show"}
                            DataGridView2.Rows.Add(Line)
                        Catch
                            MsgBox("Invalid bitmap file: " & Path.GetFileName(DDSCounter(LoopController)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                        End Try
                    Next

                Else

                    ' No files at the top level, so each folder returned by GetAllFolders is
                    ' scanned in the same way.
                    Dim FolderCounter As String() = GetAllFolders(ThisAircraftPath & Files).ToArray

                    For Each Subfolder In FolderCounter
                        Dim ThisObjectPath As String = ThisAircraftPath & Files
                        ' InStrRev gives the 1-based position of the last dot, and Substring uses
                        ' it as a 0-based start, so the label begins right after that dot. For
                        ' "C:\A\texture.red" the dot is at 13, and Substring(13) of
                        ' "C:\A\texture.red\night" gives "red\night".
                        Dim Start As Integer = InStrRev(ThisObjectPath, ".")

                        BMPCounter = IO.Directory.GetFiles(Subfolder, "*.bmp").ToArray
                        DDSCounter = IO.Directory.GetFiles(Subfolder, "*.dds").ToArray

                        FileCounter = BMPCounter.Length + DDSCounter.Length
                        If FileCounter > 0 Then
                            For LoopController = LBound(BMPCounter) To UBound(BMPCounter)
                                Try
                                    Dim TextureLoaded = MCX_TextureLoader.Read(BMPCounter(LoopController))
                                    TextureName = TextureLoaded.DXTCompression.ToString
                                    Dim Line As String() = {Subfolder.Substring(Start, CInt(Len(Subfolder) - Start)), Path.GetFileName(BMPCounter(LoopController)), TextureLoaded.SourceFormat.ToString, TextureLoaded.Size.Width.ToString, TextureLoaded.Size.Height.ToString, TextureLoaded.ColorDepthbit, TextureLoaded.hasmipmaps, TextureLoaded.HasAlphaChannel, TextureName, BMPCounter(LoopController), "Show"}
                                    DataGridView2.Rows.Add(Line)
                                Catch
                                    MsgBox("Invalid bitmap file: " & Path.GetFileName(BMPCounter(LoopController)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                                End Try


                            Next

                            For LoopController = LBound(DDSCounter) To UBound(DDSCounter)
                                Try
                                    Dim TextureLoaded = MCX_TextureLoader.Read(DDSCounter(LoopController))
                                    TextureName = TextureLoaded.DXTCompression.ToString
                                    Dim Line As String() = {Subfolder.Substring(Start, CInt(Len(Subfolder) - Start)), Path.GetFileName(DDSCounter(LoopController)), TextureLoaded.SourceFormat.ToString, TextureLoaded.Size.Width.ToString, TextureLoaded.Size.Height.ToString, TextureLoaded.ColorDepthbit, TextureLoaded.hasmipmaps, TextureLoaded.HasAlphaChannel, TextureName, DDSCounter(LoopController), "Show"}
                                    DataGridView2.Rows.Add(Line)
                                Catch
                                    MsgBox("Invalid bitmap file: " & Path.GetFileName(DDSCounter(LoopController)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                                End Try
                            Next

                        End If

                    Next
                End If
            Else
                ' The plain "texture" folder is scanned only at its top level, and its rows are
                ' labeled "texture".
                Dim FileCounter As Integer = 0

                Dim BMPCounter As String() = IO.Directory.GetFiles(ThisAircraftPath & Files, "*.bmp").ToArray
                Dim DDSCounter As String() = IO.Directory.GetFiles(ThisAircraftPath & Files, "*.dds").ToArray

                FileCounter = BMPCounter.Length + DDSCounter.Length
                If FileCounter > 0 Then
                    For LoopController = LBound(BMPCounter) To UBound(BMPCounter)
                        Try
                            Dim TextureLoaded = MCX_TextureLoader.Read(BMPCounter(LoopController))
                            TextureName = TextureLoaded.DXTCompression.ToString
                            Dim Line As String() = {"texture", Path.GetFileName(BMPCounter(LoopController)), TextureLoaded.SourceFormat.ToString, TextureLoaded.Size.Width.ToString, TextureLoaded.Size.Height.ToString, TextureLoaded.ColorDepthbit, TextureLoaded.hasmipmaps, TextureLoaded.HasAlphaChannel, TextureName, BMPCounter(LoopController), "Show"}
                            DataGridView2.Rows.Add(Line)
                        Catch
                            MsgBox("Invalid bitmap file: " & Path.GetFileName(BMPCounter(LoopController)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                        End Try
                    Next

                    For LoopController = LBound(DDSCounter) To UBound(DDSCounter)
                        Try
                            Dim TextureLoaded = MCX_TextureLoader.Read(DDSCounter(LoopController))
                            TextureName = TextureLoaded.DXTCompression.ToString
                            Dim Line As String() = {"texture", Path.GetFileName(DDSCounter(LoopController)), TextureLoaded.SourceFormat.ToString, TextureLoaded.Size.Width.ToString, TextureLoaded.Size.Height.ToString, TextureLoaded.ColorDepthbit, TextureLoaded.hasmipmaps, TextureLoaded.HasAlphaChannel, TextureName, DDSCounter(LoopController), "Show"}
                            DataGridView2.Rows.Add(Line)
                        Catch
                            MsgBox("Invalid bitmap file: " & Path.GetFileName(DDSCounter(LoopController)), CType(MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, MsgBoxStyle))
                        End Try
                    Next
                End If
            End If
            ' Dir() returns an empty string once the matches run out, which ends the loop.
            Files = Dir()
            FileCount += 1
        Loop
        ' An open texture viewer shows the first row of the new list.
        DataGridView2_SelectionChanged(DataGridView2, EventArgs.Empty)
        ' Focus moves to the grid so that keyboard navigation works at once.
        DataGridView2.Select()
        CloseLoaderAnimation()
    End Sub


    ''' <summary>
    ''' A form-level path is required, because the effects form is opened with no arguments.
    ''' </summary>
    Private Sub cmd_OpenEffects_Click(sender As Object, e As EventArgs) Handles cmd_OpenEffects.Click
        If ThisAircraftPath = vbNullString Then
            MsgBox("You have to select an aircraft to chose this option!", CType(MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle))
            Exit Sub
        End If

        Dim myChild As New frm_Effects With {
            .StartPosition = FormStartPosition.CenterScreen
        }
        ' ShowDialog blocks until the effects form closes, so the aircraft cannot change while it
        ' is open.
        myChild.ShowDialog()
        myChild = Nothing
    End Sub

    ''' <summary>
    ''' Toggles the default frm_LogViewer instance. When no instance is open it is shown; otherwise
    ''' a visible viewer is hidden and a hidden one is shown again.
    ''' </summary>
    Private Sub cmd_ShowLog_Click(sender As Object, e As EventArgs) Handles cmd_ShowLog.Click
        If (Application.OpenForms().OfType(Of frm_LogViewer).Any = False) Then
            frm_LogViewer.Show()
            Exit Sub
        End If

        If frm_LogViewer.Visible = True Then
            ' Hide keeps the form open, so the next click finds it in OpenForms and shows it
            ' again.
            frm_LogViewer.Hide()
            Exit Sub
        End If
        frm_LogViewer.Show()
    End Sub

    ''' <summary>
    ''' Makes hidden panel folders visible by stripping their "owl." prefix. If none are hidden and
    ''' no panel folder exists, it creates an empty "panel" folder.
    ''' </summary>
    Private Sub cmd_ShowSelection_Click(sender As Object, e As EventArgs) Handles cmd_ShowSelection.Click
        Dim Temp As String() = IO.Directory.GetDirectories(ThisAircraftPath, "owl.panel*.*")

        If Temp.Count = 0 Then
            Temp = IO.Directory.GetDirectories(ThisAircraftPath, "panel*.*")
            If Temp.Count = 0 Then
                ' The tree is refreshed after the folder is created, so that the new folder
                ' appears before the count is read back.
                Directory.CreateDirectory(ThisAircraftPath & "panel")
                ExpTree1.SelectedItem.UpdateRefresh(True, True)
                Temp = IO.Directory.GetDirectories(ThisAircraftPath, "panel*.*")
                ' Trim turns the integer count into the text shown in the box.
                txt_CountPanel.Text = Trim(Temp.Count)
                MsgBox("No renamed panel folder found. A new panel folder has been created", CType(MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Microsoft.VisualBasic.MsgBoxStyle))
            Else
                ' Panel folders already exist, so there is nothing to rename or create.
                MsgBox("This aircraft has a panel folder and is visible already", MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
            End If
        Else
            Dim Counter As Integer
            Dim VisibleCounter As Integer = Temp.Length
            Dim RestoredCounter As Integer = 0
            Dim MessageOne As String
            Dim MessageTwo As String

            ' Running to Temp.Length and leaving at that value visits indexes 0 to Length-1 only.
            For Counter = 0 To Temp.Length
                If Counter = Temp.Length Then
                    Exit For
                End If

                ' The target path is used only to test for a clash with an existing folder.
                MessageOne = Temp(Counter).Replace("owl.", "")

                If Directory.Exists(MessageOne) = False Then
                    ' RenameDirectory takes only the new name: the folder name without "owl.". For
                    ' example, "C:\A\owl.panel.1" becomes "panel.1".
                    My.Computer.FileSystem.RenameDirectory(Temp(Counter), IO.Path.GetFileName(Temp(Counter)).Substring(4))
                Else
                    ' Substring(4) drops the 4-character "owl." prefix to give the name that
                    ' already exists.
                    MessageTwo = IO.Path.GetFileName(Temp(Counter)).Substring(4)
                    MsgBox("Can't rename «" & Temp(Counter) & "»:" & vbCrLf &
                    "Folder «" & MessageTwo & "» already exists" & vbCrLf & vbCrLf &
                    "You need to manually correct this in the File Explorer", MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                    ' This counter counts the folders that were skipped because of a name clash,
                    ' not the ones restored.
                    RestoredCounter += 1
                End If
            Next

            ' Restored folders are the found ones minus the skipped ones: with 3 owl.panel folders
            ' and 1 clash, the message reads "2 renamed owl.* panel folders have been restored".
            If VisibleCounter - RestoredCounter > 0 Then
                If VisibleCounter - RestoredCounter = 1 Then
                    MsgBox((VisibleCounter - RestoredCounter).ToString & " renamed owl.* panel folder has been restored", CType(MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Microsoft.VisualBasic.MsgBoxStyle))
                Else
                    MsgBox((VisibleCounter - RestoredCounter).ToString & " renamed owl.* panel folders have been restored", CType(MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Microsoft.VisualBasic.MsgBoxStyle))
                End If
            Else
                MsgBox("No owl.* panel folders have been restored", CType(MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Microsoft.VisualBasic.MsgBoxStyle))
            End If
            ' After renaming, the tree is refreshed and both counters are re-read from disk, so
            ' clashes left in place still count as owl.panel folders.
            ExpTree1.SelectedItem.UpdateRefresh(True, True)
            Temp = IO.Directory.GetDirectories(ThisAircraftPath, "panel*.*")
            txt_CountPanel.Text = Trim(Temp.Count)
            Temp = IO.Directory.GetDirectories(ThisAircraftPath, "owl.panel*.*")
            txt_CountOwlPanel.Text = Trim(Temp.Count)
        End If
    End Sub

    ''' <summary>
    ''' Reruns auto-discovery with True as its only argument.
    ''' </summary>
    Private Sub cmd_SimObjectsRefresh_Click(sender As Object, e As EventArgs) Handles cmd_SimObjectsRefresh.Click
        RefreshP3DAutodiscover(True)
    End Sub

End Class
