' Click handlers for the form's detail buttons: most copy one input value into a fixed column of
' DataGridView1 and write a line to the log viewer's text box. Each bulk handler quits when the
' grid has no rows and shows a wait cursor. It then writes to every row when
' aiae_helper.CheckedRowsCount returns zero, or else only to rows whose "chk" cell is true, and
' finally restores the cursor and appends a log line. Column indices are hard-coded in each
' handler, so the grid's column order must match them. The rest reload the selected tree item,
' save changes or toggle the external model viewer.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Imports ASToFra.Interfaces
Imports ExpTreeLib
Imports System.Drawing.Printing
Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage

#Region "[ ATC ]"

    ''' <summary>
    ''' Writes the text "1" or "0" into column 13, chosen by chk_atc_heavy rather than by any text
    ''' box. Its log line is fixed text for each branch and reads nothing from the grid.
    ''' </summary>
    Private Sub Btn_atc_heavy_Click(sender As Object, e As EventArgs) Handles btn_atc_heavy.Click
        Dim Z As Integer = 0 'counter

        ' An empty grid returns before the cursor is changed, so there is nothing to restore.
        ' Every bulk handler below starts with this same guard.
        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        If chk_atc_heavy.Checked Then
            ' big set
            If aiae_helper.CheckedRowsCount = 0 Then
                ' With no ticked rows the whole grid is the target: for 5 rows and none ticked,
                ' rows 0 to 4 all get "1".
                For Z = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows(Z).Cells(13).Value = "1"
                Next
            Else
                ' Z runs alongside the For Each so that Rows(Z) is the same row as Rw; both step
                ' once per row.
                Z = 0
                For Each Rw As DataGridViewRow In DataGridView1.Rows
                    ' Convert.ToBoolean turns an unset (Nothing) chk cell into False, so rows
                    ' never ticked are left alone.
                    Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                    If chk = True Then
                        DataGridView1.Rows(Z).Cells(13).Value = "1"
                    Else
                    End If
                    ' Z must advance on every row, ticked or not. Otherwise later writes would
                    ' land on earlier rows than the ones checked.
                    Z += 1
                Next
            End If
            ' The same message is written whether all rows or only the ticked ones were changed.
            frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Heavy changed from «0» to «1»" & vbCrLf)
        Else
            ' small set
            If aiae_helper.CheckedRowsCount = 0 Then
                ' The cleared set mirrors the branch above, writing "0" to the same column and
                ' rows.
                For Z = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows(Z).Cells(13).Value = "0"
                Next
            Else
                Z = 0
                For Each Rw As DataGridViewRow In DataGridView1.Rows
                    Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                    If chk = True Then
                        DataGridView1.Rows(Z).Cells(13).Value = "0"
                    Else
                    End If
                    Z += 1
                Next
            End If
            ' The "from" and "to" values are fixed text here, not read from any cell.
            frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Heavy changed from «1» to «0»" & vbCrLf)
        End If
        Me.Cursor = Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies txt_atc_id.Text into column 10 of the target rows.
    ''' </summary>
    Private Sub Btn_atc_id_Click(sender As Object, e As EventArgs) Handles btn_atc_id.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                ' The text box value is stored as typed; an empty box writes an empty string into
                ' every row.
                DataGridView1.Rows(Z).Cells(10).Value = txt_atc_id.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(10).Value = txt_atc_id.Text
                Else
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        ' The log reports only the current row: its cell Tag as the old value and its Value as the
        ' new one. When only ticked rows changed, the current row may not be one of them, so both
        ' parts can show the same text.
        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_ID changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Copies txt_atc_model.Text into column 9 of the target rows, then logs it through the current
    ''' row like the other handlers.
    ''' </summary>
    Private Sub Btn_atc_model_Click(sender As Object, e As EventArgs) Handles btn_atc_model.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(9).Value = txt_atc_model.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(9).Value = txt_atc_model.Text
                Else
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Model changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Copies txt_atc_parking_codes.Text into column 8 of the target rows.
    ''' </summary>
    Private Sub Btn_atc_parking_codes_Click(sender As Object, e As EventArgs) Handles btn_atc_parking_codes.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(8).Value = txt_atc_parking_codes.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(8).Value = txt_atc_parking_codes.Text
                Else
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Parking_Codes changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Builds one comma-separated string from the items ticked in cmb_ATC_ParkingTypes and writes
    ''' it into column 7 of the target rows.
    ''' </summary>
    Private Sub Btn_atc_parking_types_Click(sender As Object, e As EventArgs) Handles btn_atc_parking_types.Click
        Dim V As String = Nothing
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' add selected combobox items to variable string V
        For Z = 0 To cmb_ATC_ParkingTypes.CheckedItems.Count - 1
            ' Concatenating onto V while it is still Nothing acts as concatenating onto an empty
            ' string. Each ticked item is followed by a comma.
            V = V & cmb_ATC_ParkingTypes.CheckedItems(Z) & ","
        Next
        ' Drops the single trailing comma: ticked items A and B build "A,B," which becomes "A,B".
        ' With nothing ticked, V stays Nothing, Len gives 0 and the trim is skipped.
        If Len(V) > 0 AndAlso V.Substring(Len(V) - 1) = "," Then
            V = V.Substring(0, Len(V) - 1)
        End If

        ' V is written to every target cell unchanged, so ticking no items stores Nothing in
        ' column 7.
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(7).Value = V
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(7).Value = V
                Else
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All ATC_Parking_Types changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(7).Value & "»" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Copies txt_description.Text into column 19 of the target rows.
    ''' </summary>
    Private Sub Btn_description_Click(sender As Object, e As EventArgs) Handles btn_description.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(19).Value = txt_description.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(19).Value = txt_description.Text
                Else
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All Description changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Value & "»" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Opens, hides or re-shows the external model viewer, then refreshes the model display when it
    ''' is needed.
    ''' </summary>
    Private Sub Btn_MCXViewer_Click(sender As Object, e As EventArgs) Handles btn_MCXViewer.Click
        ' Does nothing unless aiae_helper.IsValidAircraftFolder is true.
        If Not aiae_helper.IsValidAircraftFolder Then
            Exit Sub
        End If
        ' The viewer is opened only if no instance is listed in Application.OpenForms. Later
        ' clicks only toggle its visibility, so the tab insertion below runs once per opening.
        If Not Application.OpenForms.OfType(Of frm_ExtModelViewer)().Any Then
            frm_ExtModelViewer.Show()
            ' Puts this form's TabPage3 in front of the viewer's existing tabs.
            frm_ExtModelViewer.TabControl1.TabPages.Insert(0, TabPage3)
        Else
            If frm_ExtModelViewer.Visible Then
                frm_ExtModelViewer.Hide()
            Else
                frm_ExtModelViewer.Show()
            End If
        End If
        ' Both conditions are evaluated because Or does not short-circuit. The loader runs when
        ' TabPage3 is the selected tab here or the viewer is now visible.
        If TabControl1.SelectedTab Is TabPage3 Or frm_ExtModelViewer.Visible = True Then
            DisplayModelLoader()
        End If
    End Sub

#End Region

#Region "[ AC-More ]"

    ''' <summary>
    ''' Copies the text of the cmb_modelMulti combo box, typed or picked, into column 3 of the
    ''' target rows.
    ''' </summary>
    Private Sub Btn_model_Click(sender As Object, e As EventArgs) Handles btn_model.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                ' Uses .Text rather than the selected item, so a value not in the list is also
                ' accepted.
                DataGridView1.Rows(Z).Cells(3).Value = cmb_modelMulti.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(3).Value = cmb_modelMulti.Text
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All models changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Copies txt_prop_anim_ratio.Text into column 6 as text; nothing here checks that it is a
    ''' number.
    ''' </summary>
    Private Sub Btn_prop_anim_ratio_Click(sender As Object, e As EventArgs) Handles btn_prop_anim_ratio.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(6).Value = txt_prop_anim_ratio.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(6).Value = txt_prop_anim_ratio.Text
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All Prop_Anim_Ratio changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Value & "»" & vbCrLf)

    End Sub

#End Region

#Region "[ UI ]"

    ''' <summary>
    ''' Repeats the tree's node-selected handler with the currently selected item and its path, as
    ''' if the user had selected it again.
    ''' </summary>
    Private Sub Btn_Reload_Click(sender As Object, e As EventArgs) Handles Btn_Reload.Click
        ExpTree1_ExpTreeNodeSelected(ExpTree1.SelectedItem.Path, ExpTree1.SelectedItem)
    End Sub

    ''' <summary>
    ''' Delegates all saving to SaveDataChanges; the bulk handlers in this file only change grid
    ''' cells.
    ''' </summary>
    Private Sub Btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        SaveDataChanges()
    End Sub

    ''' <summary>
    ''' Copies txt_ui_createdby.Text into column 14 of the target rows.
    ''' </summary>
    Private Sub Btn_ui_createdby_Click(sender As Object, e As EventArgs) Handles btn_ui_createdby.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(14).Value = txt_ui_createdby.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(14).Value = txt_ui_createdby.Text
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All UI_Created_by changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Copies txt_ui_manufacturer.Text into column 16 of the target rows.
    ''' </summary>
    Private Sub Btn_ui_manufacturer_Click(sender As Object, e As EventArgs) Handles btn_ui_manufacturer.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(16).Value = txt_ui_manufacturer.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(16).Value = txt_ui_manufacturer.Text
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All UI_Manufacturer changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Copies txt_ui_type.Text into column 17 of the target rows.
    ''' </summary>
    Private Sub Btn_ui_type_Click(sender As Object, e As EventArgs) Handles btn_ui_type.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(17).Value = txt_ui_type.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(17).Value = txt_ui_type.Text
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default

        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All UI_Type changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Value & "»" & vbCrLf)

    End Sub

    ''' <summary>
    ''' Copies txt_ui_typerole.Text into column 15 of the target rows.
    ''' </summary>
    Private Sub Btn_ui_typerole_Click(sender As Object, e As EventArgs) Handles btn_ui_typerole.Click
        Dim Z As Integer = 0 'counter

        If DataGridView1.Rows.Count < 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        If aiae_helper.CheckedRowsCount() = 0 Then
            For Z = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(Z).Cells(15).Value = txt_ui_typerole.Text
            Next
        Else
            Z = 0
            For Each Rw As DataGridViewRow In DataGridView1.Rows
                Dim chk As Boolean = Convert.ToBoolean(Rw.Cells("chk").Value)
                If chk = True Then
                    DataGridView1.Rows(Z).Cells(15).Value = txt_ui_typerole.Text
                End If
                Z += 1
            Next
        End If
        Me.Cursor = Cursors.Default
        ' Reads the old value from the cell's Tag and the new one from its Value, both on the
        ' current row, after the cursor is restored.
        frm_LogViewer.txt_error_log.AppendText("Sections [*.*] --> All UI_Typerole changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Tag & "»" & " to «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Value & "»" & vbCrLf)

    End Sub

#End Region

End Class
