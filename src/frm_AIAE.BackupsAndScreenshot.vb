' Handles the editor form's backup grid, window placement tracking, model viewer screenshots and
' one settings toggle. In the backup grid, column 2 of each row holds a backup file path. Its
' restore button replaces aircraft.cfg with that backup, deletes every backup listed below it and
' reloads the editor. Its delete button removes a single backup. Moving or resizing the form
' stores its bounds in My.Settings once loading is complete. The screenshot handler captures the
' 3D renderer without its toolbar and saves it under a name numbered by how many files already
' carry today's date.
Imports System.Runtime.InteropServices
Imports AI_Aircraft_Editor.aiae_helper
Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Renderer
Imports ASToFra.Object.Processor

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage


#Region "Permanent grid"


    Private Sub DataGridView3_CellContentClick(ByVal sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick
        Dim ThisGrid As DataGridView = DirectCast(sender, DataGridView)

        ' Only button columns on real rows react, so header clicks (row -1) and other cells are
        ' ignored.
        If TypeOf ThisGrid.Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso e.RowIndex >= 0 Then

            'This is Restore CFG Icon in Grid
            If e.ColumnIndex = 3 Then

                ' The row comes from CurrentRow, not e.RowIndex, so the clicked button's row is
                ' expected to be current.
                Dim ThisRow As Integer = ThisGrid.CurrentRow.Index
                Dim ThisCFGBackup As String = Nothing
                Dim FilesToDelete As Integer

                If MsgBox("Careful!" & vbCrLf & "Do you want to restore the selected backup as aircraft.cfg?" & vbCrLf & "All more recent backups than the selected one will be discarded", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.SystemModal) = MsgBoxResult.Yes Then

                    'Calculate the files to delete
                    FilesToDelete = ThisGrid.RowCount - ThisRow - 1

                    'Backup current aircraft.cfg before deleting / renaming
                    If ToolStripMenuSettings_CFGAutoBackup.Checked = True Then CreateCFGBackup("Backup created before restoring older backup version")

                    ' The old file is deleted first, so the rename into the same name does not
                    ' collide.
                    System.IO.File.Delete(aiae_helper.ThisAircraftPath & "aircraft.cfg")

                    'Restore the selected as aircraft.cfg
                    My.Computer.FileSystem.RenameFile(CStr(ThisGrid.Rows(ThisRow).Cells(2).Value), "aircraft.cfg")

                    ' Once this row is removed, each later row moves up to index ThisRow. The loop
                    ' therefore always reads and removes at that same index.
                    ThisGrid.Rows.RemoveAt(ThisRow)

                    'Delete all files after the restored one
                    For i As Integer = 1 To FilesToDelete

                        'Doing this as the Computer.FileSystem.DeleteFile sometimes causes an error. Why?
                        Dim ThisFile As String = Nothing
                        ThisFile = ThisGrid.Rows(ThisRow).Cells(2).Value.ToString()

                        ' A listed file that is already gone is skipped, so the loop still clears
                        ' its row.
                        If System.IO.File.Exists(ThisFile) = True Then
                            My.Computer.FileSystem.DeleteFile(ThisFile)
                        End If

                        ThisGrid.Rows.RemoveAt(ThisRow)

                    Next

                    ' The grid is refreshed only after all the file deletes and row removals are
                    ' done.
                    ReadOWLBackup()

                    ' Reload from the restored file so the editor shows its contents. The general
                    ' fields are emptied first, so keys the restored file lacks show empty.
                    GeneralSectionReset()
                    ReadINIFile(aiae_helper.ThisAircraftPath & "aircraft.cfg")
                    FillFltsimDetails()


                End If

                'This is the delete backup icon in Grid
            ElseIf e.ColumnIndex = 4 Then

                Dim ThisRow As Integer = ThisGrid.CurrentRow.Index

                If MsgBox("Do you want to delete the selected backup?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.SystemModal) = MsgBoxResult.Yes Then

                    ' Only the file is deleted here. The grid row is left to the ReadOWLBackup
                    ' call below.
                    System.IO.File.Delete(CStr(ThisGrid.Rows(ThisRow).Cells(2).Value))

                    ReadOWLBackup()

                End If

            End If
        End If
    End Sub

    Private Sub frm_AIAE_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        TrackWindowLocation()
    End Sub

    Private Sub frm_AIAE_Move(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Move
        TrackWindowLocation()
    End Sub

    ''' <summary>
    ''' Bounds are saved only in the Normal state, so a maximized or minimized size is never stored.
    ''' As a result the saved state is always Normal. Events raised before loadingComplete is set
    ''' are ignored.
    ''' </summary>
    Private Sub TrackWindowLocation()

        If aiae_helper.loadingComplete = True Then

            'Save state and location of the AIAE window for the next start
            If Me.WindowState = FormWindowState.Normal Then
                My.Settings.AIAE_WindowBounds = Me.DesktopBounds
                My.Settings.AIAE_WindowState = Me.WindowState
            End If

        End If

    End Sub


    'Used to write a value into the grid from a popup form.
    Public Sub UpdateGrid(ThisCol As Integer, ThisValue As String)

        ' If no row is current, the call does nothing.
        If DataGridView1.CurrentRow IsNot Nothing Then
            DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(ThisCol).Value = ThisValue
        End If

    End Sub


#End Region

#Region "Screenshot"


    Private Sub MakeScreenshot(sender As Object, e As EventArgs) Handles _
        ToolStripStatusMCX_Screenshot.Click

        ' The toolbar is hidden and the control is repainted before capture, so the toolbar does
        ' not appear in the image. It is shown again after saving.
        Dim TmpToolBarStatus As Boolean = Renderer3DControl1.ShowToolbar
        Renderer3DControl1.ShowToolbar = False
        Renderer3DControl1.Refresh()

        Dim MyImage As Bitmap = aiae_helper.ControlToBitmap(Renderer3DControl1, False)
        Try

            Dim SaveFileDialog1 As New Microsoft.Win32.SaveFileDialog()

            ' The initial folder falls back to My Pictures when no path is stored or the stored
            ' folder no longer exists.
            Select Case CStr(My.Settings.AIAE_Screenshot_Path)
                Case Nothing
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                Case Else

                    If Dir(CStr(My.Settings.AIAE_Screenshot_Path), vbDirectory) = Nothing Then
                        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                    Else
                        SaveFileDialog1.InitialDirectory = CStr(My.Settings.AIAE_Screenshot_Path)
                    End If

            End Select

            ' Counts the files in the folder whose names contain today's date in yyyy-MM-dd form.
            ' With none, the name is just the date. If two already match, it becomes the date
            ' followed by "_2".
            SaveFileDialog1.FileName =
                If(System.IO.Directory.GetFiles(SaveFileDialog1.InitialDirectory).Where(
                    Function(file As String) System.IO.Path.GetFileName(file).ToString().Contains(
                        Now.ToString("yyyy-MM-dd"))).Count() = 0, Now.ToString("yyyy-MM-dd"),
                   Now.ToString("yyyy-MM-dd") & "_" & System.IO.Directory.GetFiles(
                       SaveFileDialog1.InitialDirectory).Where(Function(file As String) System.IO.Path.GetFileName(file).ToString(
                    ).Contains(Now.ToString("yyyy-MM-dd"))).Count().ToString())


            SaveFileDialog1.FileName = "AIAE_Screenshot_" & SaveFileDialog1.FileName

            SaveFileDialog1.Filter = "JPeg Image|*.jpg|Bitmap Image|*.bmp|PNG Image|*.png"
            SaveFileDialog1.Title = "Save Model Viewer Screenshot"


            Dim Result = SaveFileDialog1.ShowDialog

            ' This dialog returns a nullable Boolean, and a cancelled dialog counts as false here.
            If Result Then

                ' The image format follows the chosen filter entry, not the extension typed in the
                ' file name.
                Select Case SaveFileDialog1.FilterIndex
                    Case 1
                        MyImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
                    Case 2
                        MyImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                    Case 3
                        MyImage.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Png)
                End Select

            End If

            Renderer3DControl1.ShowToolbar = TmpToolBarStatus
            Renderer3DControl1.Refresh()

            If Result Then
                ' The folder is remembered only when a file was actually saved.
                My.Settings.AIAE_Screenshot_Path = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            End If

        Finally
            ' The captured bitmap is disposed even if showing the dialog or saving fails.
            MyImage.Dispose()
        End Try

    End Sub

#End Region

#Region "Setting changed"

    Private Sub ToolStripMenuSettings_StrictModelMode_Click(sender As Object, e As EventArgs
                                                           ) Handles ToolStripMenuSettings_StrictModelMode.Click
        ' The checkmark is toggled here in code and then persisted, so the setting always matches
        ' the menu state.
        ToolStripMenuSettings_StrictModelMode.Checked = Not ToolStripMenuSettings_StrictModelMode.Checked
        My.Settings.AIAE_StrictModelMode = ToolStripMenuSettings_StrictModelMode.Checked
    End Sub

#End Region

End Class
