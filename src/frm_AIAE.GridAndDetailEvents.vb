' Event handlers that tie the aircraft grid (DataGridView1), the texture grid (DataGridView2) and
' the detail text boxes of the editor form together. Selecting an aircraft row copies each cell's
' SelectionBackColor onto the matching text box before FillFltsimDetails runs. Typing in a text
' box passes its text and a fixed DataGridView1 column index to UpdateGrid, recolors the box
' against its Tag and updates the dirty label. Enter records the old title, and Leave requires a
' non-empty, unique title before resetting colors. The texture grid's button columns open the
' texture viewer, start the external editor or delete the file, and its selection drives the
' viewer while it is open.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Xml.XPath
Imports ASToFra.Interfaces
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports ASToFra.FSUtils.Text
Imports ASToFra.Interfaces.Objects

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged, ITransmitObjectChanged, IReceiveEventLogMessage

    ''' <summary>
    ''' Column map shared by all the detail handlers: 2 title, 6 prop anim ratio, 8 parking codes, 9
    ''' ATC model, 10 ATC id, 11 airline, 12 flight number, 14 created by, 15 type role, 16
    ''' manufacturer, 17 type, 18 variation, 19 description.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

        ' Selection changes raised while the grid is being cleared or the form is loading must not
        ' recolor or refill the details.
        If aiae_helper.DataGridViewClear Then
            Return
        End If


        If aiae_helper.FormIsLoading Then
            Return
        End If

        'Latest change 2.1.9.18

        txt_atc_airline.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(11).Style.SelectionBackColor
        ' Each box takes the SelectionBackColor of its own column in the new current row, so a
        ' cell's highlight also shows on its field; sender is used late-bound as DataGridView1.
        txt_atc_flight_number.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(12).Style.SelectionBackColor
        txt_atc_id.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(10).Style.SelectionBackColor
        txt_atc_model.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(9).Style.SelectionBackColor
        txt_atc_parking_codes.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(8).Style.SelectionBackColor
        txt_description.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(19).Style.SelectionBackColor
        txt_prop_anim_ratio.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(6).Style.SelectionBackColor
        txt_title.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(2).Style.SelectionBackColor

        txt_ui_createdby.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(14).Style.SelectionBackColor
        txt_ui_manufacturer.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(16).Style.SelectionBackColor
        txt_ui_type.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(17).Style.SelectionBackColor
        txt_ui_typerole.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(15).Style.SelectionBackColor
        txt_ui_variation.BackColor = DataGridView1.Rows(sender.currentrow.index).Cells(18).Style.SelectionBackColor

        ' Called only after every color has been copied from the new row.
        FillFltsimDetails()

    End Sub

    ''' <summary>
    ''' Dispatches clicks on the texture grid's button columns: 10 shows the texture, 11 opens it in
    ''' the external editor, 12 deletes the file; all three read the texture path from column 9.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

        Dim mySender As DataGridView = CType(sender, DataGridView)

        ' Only button cells count, and RowIndex -1 (the header row) is ignored.
        If TypeOf (mySender.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn Then
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = 10 Then
                    ' The viewer is used as a single default instance: it is shown only if no
                    ' instance is open, and later clicks reuse it.
                    If Not Application.OpenForms().OfType(Of frm_textureViewer).Any Then
                        frm_textureViewer.Show()
                    End If
                    ' The row is taken from CurrentRow, not from e.RowIndex.
                    Dim selectedRowIndex As Integer = DataGridView2.CurrentRow.Index
                    frm_textureViewer.ThisTexturePath = CStr(DataGridView2.Rows(selectedRowIndex).Cells(9).Value)
                    frm_textureViewer.LoadTexture()
                    If Application.OpenForms().OfType(Of frm_textureViewer).Any Then
                        frm_textureViewer.BringToFront()
                    End If
                ElseIf e.ColumnIndex = 11 Then ' 2.1.9.13
                    Dim prc As New ProcessStartInfo
                    Dim selectedRowIndex As Integer = DataGridView2.CurrentRow.Index
                    ' The editor is whatever program aiae_helper.ThisEditorPath names; the texture
                    ' path is its only argument.
                    prc.FileName = aiae_helper.ThisEditorPath
                    ' The quotes keep a path with spaces as one argument to the editor, which gets the
                    ' path with the system's separator.
                    prc.Arguments = """" & CStr(DataGridView2.Rows(selectedRowIndex).Cells(9).Value).Replace("\"c, IO.Path.DirectorySeparatorChar) & """"
                    Process.Start(prc)
                ElseIf e.ColumnIndex = 12 Then
                    Dim selRowIndex As Integer = DataGridView2.CurrentRow.Index
                    ' Confirmation is asked only while the menu setting is checked, and its
                    ' default button is No, so pressing Enter keeps the file.
                    If ToolStripMenuSettings_ConfirmTextureDeletion.Checked() Then
                        If MsgBox("Do you want to delete this texture?" & vbCrLf & vbCrLf & DataGridView2.Rows(selRowIndex).Cells(1).Value, vbYesNo + vbQuestion + vbDefaultButton2 + vbMsgBoxSetForeground, Nothing) = MsgBoxResult.No Then
                            Return
                        End If
                    End If
                    ' Attributes are reset to Normal first so that a read-only texture file can
                    ' still be deleted.
                    File.SetAttributes(DataGridView2.Rows(selRowIndex).Cells(9).Value, FileAttributes.Normal)
                    My.Computer.FileSystem.DeleteFile(DataGridView2.Rows(selRowIndex).Cells(9).Value)
                    ' The row is removed only after the file deletion returned; removing it raises
                    ' RowsRemoved, which refreshes the count label.
                    DataGridView2.Rows.RemoveAt(DataGridView2.CurrentRow.Index)
                End If

            End If
        End If

    End Sub

    Private Sub DataGridView2_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        ' The label follows the grid's RowCount, e.g. three rows give "3 texture(s)"; RowsRemoved
        ' below keeps it in step the same way.
        txt_CountTextures.Text = DataGridView2.RowCount.ToString & " texture(s)"
    End Sub

    Private Sub DataGridView2_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
        txt_CountTextures.Text = DataGridView2.RowCount.ToString & " texture(s)"
    End Sub

    Private Sub DataGridView2_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView2.SelectionChanged

        ' Selection only feeds a viewer that is already open; it never opens one.
        If Application.OpenForms.OfType(Of frm_textureViewer).Any Then ' 2.1.10.3
            ' Under Mono a row being added is current before it has its values (its path).
            If DataGridView2.CurrentRow Is Nothing OrElse DataGridView2.CurrentRow.Cells(9).Value Is Nothing Then Return

            Dim selRowIndex As Integer = DataGridView2.CurrentRow.Index
            frm_textureViewer.ThisTexturePath = CStr(DataGridView2.Rows(selRowIndex).Cells(9).Value)
            frm_textureViewer.LoadTexture()

            If Application.OpenForms().OfType(Of frm_textureViewer).Any Then
                frm_textureViewer.BringToFront()
            End If

            ' Gives focus back to the texture grid after the viewer is brought forward, so
            ' keyboard selection keeps working in the grid.
            DataGridView2.Select() ' fix 2.1.10.7 (wrong bnd cmd)

        End If

    End Sub

    ''' <summary>
    ''' Shared Enter handler of the thirteen detail boxes: it saves the title for a possible restore
    ''' in Detail_Leave and shows the focused color.
    ''' </summary>
    Private Sub Detail_Enter(sender As Object, e As EventArgs) Handles txt_prop_anim_ratio.Enter, txt_ui_type.Enter, txt_ui_variation.Enter, txt_ui_manufacturer.Enter, txt_ui_createdby.Enter, txt_ui_typerole.Enter, txt_title.Enter, txt_description.Enter, txt_atc_parking_codes.Enter, txt_atc_model.Enter, txt_atc_id.Enter, txt_atc_airline.Enter, txt_atc_flight_number.Enter

        If aiae_helper.FormIsLoading Then
            Return
        End If

        Dim thissender As TextBox = CType(sender, TextBox)

        If thissender.Name = "txt_title" Then
            ' Detail_Leave puts this value back when the new title is empty or duplicated.
            aiae_helper.txt_title_oldvalue = txt_title.Text
        End If

        ' Tag holds the value the text is compared with: LightSalmon marks a changed field,
        ' BlanchedAlmond an unchanged one while it has focus.
        If thissender.Text <> thissender.Tag Then
            thissender.BackColor = Color.LightSalmon
        Else
            thissender.BackColor = Color.BlanchedAlmond
        End If

    End Sub

    ''' <summary>
    ''' Shared Leave handler: it validates the title, then shows the changed field in its grid
    ''' cell's SelectionBackColor or resets an unchanged one to White.
    ''' </summary>
    Private Sub Detail_Leave(sender As Object, e As EventArgs) Handles txt_prop_anim_ratio.Leave, txt_ui_type.Leave, txt_ui_variation.Leave, txt_ui_manufacturer.Leave, txt_ui_createdby.Leave, txt_ui_typerole.Leave, txt_title.Leave, txt_description.Leave, txt_atc_parking_codes.Leave, txt_atc_model.Leave, txt_atc_id.Leave, txt_atc_airline.Leave, txt_atc_flight_number.Leave

        If aiae_helper.FormIsLoading Then
            Return
        End If

        Dim thissender As TextBox = CType(sender, TextBox)

        If thissender.Name = "txt_title" Then
            If thissender.Text.Length = 0 Then
                MsgBox("The title of any aircraft cannot be empty!", vbOKOnly + vbInformation + vbMsgBoxSetForeground)
                ' Assigning Text raises Details_TextChanged, which hands the restored title to
                ' UpdateGrid for column 2.
                txt_title.Text = aiae_helper.txt_title_oldvalue
            End If
            Dim countTitles As Integer = 0
            ' The uniqueness check runs only when the title differs from its Tag. It counts the
            ' rows whose column 2 equals the text, and a count above one is rejected, so one match
            ' is allowed for the row itself. Example: "B747" typed while one other row also holds
            ' "B747" gives 2, and the old title is restored.
            If txt_title.Text <> txt_title.Tag Then
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    If DataGridView1.Rows(i).Cells(2).Value = txt_title.Text Then countTitles += 1 ' 2.1.10.4
                Next
                If countTitles > 1 Then
                    MsgBox("The title of any aircraft must always be unique!", vbOKOnly + vbInformation + vbMsgBoxSetForeground)
                    txt_title.Text = aiae_helper.txt_title_oldvalue
                End If
            End If
        End If

        ' sender is used late-bound here; only the focused box's own color changes, taken from the
        ' same column as in the column map.
        If sender.Text <> sender.Tag Then

            Select Case sender.name
                Case "txt_atc_airline"
                    txt_atc_airline.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Style.SelectionBackColor

                Case "txt_atc_flight_number"
                    txt_atc_flight_number.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Style.SelectionBackColor

                Case "txt_atc_id"
                    txt_atc_id.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Style.SelectionBackColor

                Case "txt_atc_model"
                    txt_atc_model.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Style.SelectionBackColor

                Case "txt_atc_parking_codes"
                    txt_atc_parking_codes.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Style.SelectionBackColor

                Case "txt_description"
                    txt_description.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Style.SelectionBackColor

                Case "txt_prop_anim_ratio"
                    txt_prop_anim_ratio.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Style.SelectionBackColor

                Case "txt_title"
                    txt_title.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Style.SelectionBackColor

                Case "txt_ui_createdby"
                    txt_ui_createdby.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Style.SelectionBackColor

                Case "txt_ui_manufacturer"
                    txt_ui_manufacturer.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Style.SelectionBackColor

                Case "txt_ui_type"
                    txt_ui_type.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Style.SelectionBackColor

                Case "txt_ui_typerole"
                    txt_ui_typerole.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Style.SelectionBackColor

                Case "txt_ui_variation"
                    txt_ui_variation.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Style.SelectionBackColor
            End Select
        Else
            sender.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Shared TextChanged handler: it pushes the text to UpdateGrid, recolors the box and refreshes
    ''' the dirty label; it does nothing while the form is loading.
    ''' </summary>
    Private Sub Details_TextChanged(sender As Object, e As EventArgs) Handles txt_prop_anim_ratio.TextChanged, txt_ui_type.TextChanged, txt_ui_variation.TextChanged, txt_ui_manufacturer.TextChanged, txt_ui_createdby.TextChanged, txt_ui_typerole.TextChanged, txt_title.TextChanged, txt_description.TextChanged, txt_atc_parking_codes.TextChanged, txt_atc_model.TextChanged, txt_atc_id.TextChanged, txt_atc_airline.TextChanged, txt_atc_flight_number.TextChanged

        If aiae_helper.FormIsLoading Then
            Return
        End If

        Dim thissender As TextBox = CType(sender, TextBox)

        Select Case thissender.Name
            Case "txt_title"
                ' The column indexes match the map in DataGridView1_SelectionChanged.
                UpdateGrid(2, thissender.Text)
            Case "txt_prop_anim_ratio"
                ' The pattern strips every character that is not a minus sign, digit or dot,
                ' wherever it stands: "1,5x" becomes "15" and "-0.5a" becomes "-0.5".
                Dim rgxDetail As New Regex("[^-\d.]") ' Only allow a string of digits with dots and a minus sign possibly at the beginning
                ' If stripping removed characters, the assignment raises TextChanged once more;
                ' that second pass finds nothing to strip, so the recursion stops and UpdateGrid
                ' simply runs twice.
                thissender.Text = rgxDetail.Replace(sender.Text, "")
                UpdateGrid(6, thissender.Text)
            Case "txt_atc_parking_codes"
                UpdateGrid(8, thissender.Text)
            Case "txt_atc_model"
                UpdateGrid(9, thissender.Text)
            Case "txt_atc_id"
                UpdateGrid(10, thissender.Text)
            Case "txt_atc_airline"
                UpdateGrid(11, thissender.Text)
            Case "txt_atc_flight_number"
                UpdateGrid(12, thissender.Text)
            Case "txt_ui_createdby"
                UpdateGrid(14, thissender.Text)
            Case "txt_ui_typerole"
                UpdateGrid(15, thissender.Text)
            Case "txt_ui_manufacturer"
                UpdateGrid(16, thissender.Text)
            Case "txt_ui_type"
                UpdateGrid(17, thissender.Text)
            Case "txt_ui_variation"
                UpdateGrid(18, thissender.Text)
            Case "txt_description"
                UpdateGrid(19, thissender.Text)
        End Select

        ' Highlight the cell if data differs
        If Not aiae_helper.FormIsLoading Then
            ' CurrentRow is read below, so an empty grid skips the recoloring.
            If DataGridView1.Rows.Count > 0 Then
                ' A changed field takes its cell's SelectionBackColor, while an unchanged one gets
                ' BlanchedAlmond, the focused-and-unchanged color set in Detail_Enter.
                If thissender.Text <> thissender.Tag Then
                    Select Case sender.name

                        Case "txt_atc_airline"
                            txt_atc_airline.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Style.SelectionBackColor

                        Case "txt_atc_flight_number"
                            txt_atc_flight_number.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Style.SelectionBackColor

                        Case "txt_atc_id"
                            txt_atc_id.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Style.SelectionBackColor

                        Case "txt_atc_model"
                            txt_atc_model.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Style.SelectionBackColor

                        Case "txt_atc_parking_codes"
                            txt_atc_parking_codes.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Style.SelectionBackColor

                        Case "txt_description"
                            txt_description.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Style.SelectionBackColor

                        Case "txt_prop_anim_ratio"
                            txt_prop_anim_ratio.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Style.SelectionBackColor

                        Case "txt_title"
                            txt_title.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Style.SelectionBackColor

                        Case "txt_ui_createdby"
                            txt_ui_createdby.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Style.SelectionBackColor

                        Case "txt_ui_manufacturer"
                            txt_ui_manufacturer.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Style.SelectionBackColor

                        Case "txt_ui_type"
                            txt_ui_type.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Style.SelectionBackColor

                        Case "txt_ui_typerole"
                            txt_ui_typerole.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Style.SelectionBackColor

                        Case "txt_ui_variation"
                            txt_ui_variation.BackColor = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Style.SelectionBackColor

                    End Select
                Else
                    thissender.BackColor = Color.BlanchedAlmond
                End If
            End If
        End If

        ' Visual feedback that data is "dirty"/unsaved!

        If aiae_helper.IsDetailDirty Then
            ' Detail changes take priority and always show the red label.
            txt_Dirty.Text = "<data changed>"
            txt_Dirty.BackColor = Color.Red
        Else
            ' The label turns green only when neither detail nor general data is dirty; if only
            ' general data is dirty, the label is left unchanged.
            If aiae_helper.IsGeneralDirty = False Then
                txt_Dirty.Text = "<data unchanged>"
                txt_Dirty.BackColor = Color.LightGreen
            End If
        End If

    End Sub

End Class
