''' <summary>
''' Lets the user choose which aircraft attribute columns of the grid on frm_AIAE are hidden,
''' through a checked list where a checked item means its column is hidden. Item i of the list maps
''' to grid column i + 3. On load, each item's check state is restored from a matching My.Settings
''' entry. Selecting an item updates its column at once, and the All and None buttons check or clear
''' every item and hide or show the whole column range. Save and Close writes each check state back
''' to settings before disposing the form; the two fields are shared loop counters, and btnAll and
''' btnNone rely on the value myX keeps after their first loop.
''' </summary>
Public Class frm_AIAEGridConfig
    ' Form which handles the visibility status regarding each aircraft key attribute
    Dim myX As Integer
    ''' <summary>
    ''' Grid column index for the second loop of the All and None handlers.
    ''' </summary>
    Dim myY As Integer
    Private Sub btnAll_Click(sender As Object, e As EventArgs) Handles btnAll.Click
        ' Select all keys
        For myX = 0 To CheckedListBox1.Items.Count - 1
            ' Setting check states in code does not go through
            ' CheckedListBox1_SelectedIndexChanged, so the grid columns are changed separately by
            ' the loop below.
            CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
        Next

        ' After the For loop myX equals Items.Count, 17 here; item i is grid column i + 3, so this
        ' hides grid columns 3 (model) through 19 (description).
        For myY = 3 To myX + 2
            frm_AIAE.DataGridView1.Columns(myY).Visible = False
        Next
    End Sub

    Private Sub btnNone_Click(sender As Object, e As EventArgs) Handles btnNone.Click
        ' de-select all keys
        For myX = 0 To CheckedListBox1.Items.Count - 1
            ' Clearing the checks only changes the list; the matching columns are shown by the
            ' next loop.
            CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked)
        Next
        ' Same column range as in btnAll_Click: 3 through Items.Count + 2.
        For myY = 3 To myX + 2
            ' Unchecked items stand for visible columns, the same rule that
            ' CheckedListBox1_SelectedIndexChanged applies to a single item.
            frm_AIAE.DataGridView1.Columns(myY).Visible = True
        Next
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' The selected item's index picks the column: for example, item 4 controls grid column 7.
        myX = CheckedListBox1.SelectedIndex
        ' The CheckState is converted to Boolean: Unchecked (0) gives False, so the column is
        ' shown, while Checked (1) or Indeterminate (2) give True, so it is hidden.
        frm_AIAE.DataGridView1.Columns(myX + 3).Visible = If(CheckedListBox1.GetItemCheckState(myX), False, True)
    End Sub

    Private Sub btnSaveClose_Click(sender As Object, e As EventArgs) Handles btnSaveClose.Click
        ' Save the selection status
        For myX = 0 To CheckedListBox1.Items.Count - 1
            ' Items are matched by their text rather than their position, so list order does not
            ' matter here; an item whose text matches no Case is skipped and its state is not
            ' stored.
            Select Case CheckedListBox1.Items.Item(myX).ToString
                Case "model"
                    ' The CheckState is stored in the setting; Form2_Load compares these settings
                    ' with False, so an Unchecked item reads back as unchecked and any other state
                    ' as checked.
                    My.Settings.AIAE_grid_model = CheckedListBox1.GetItemCheckState(myX)
                Case "texture"
                    My.Settings.AIAE_grid_texture = CheckedListBox1.GetItemCheckState(myX)
                Case "sim/airfile"
                    My.Settings.AIAE_grid_sim = CheckedListBox1.GetItemCheckState(myX)
                Case "prop_anim_ratio"
                    My.Settings.AIAE_grid_prop_anim_ratio = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_parking_types"
                    My.Settings.AIAE_grid_atc_parking_types = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_parking_codes"
                    My.Settings.AIAE_grid_atc_parking_codes = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_model"
                    My.Settings.AIAE_grid_atc_model = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_id"
                    My.Settings.AIAE_grid_atc_id = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_airline"
                    My.Settings.AIAE_grid_atc_airline = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_flight_number"
                    My.Settings.AIAE_grid_atc_flight_number = CheckedListBox1.GetItemCheckState(myX)
                Case "atc_heavy"
                    My.Settings.AIAE_grid_atc_heavy = CheckedListBox1.GetItemCheckState(myX)
                Case "ui_createdby"
                    My.Settings.AIAE_grid_ui_createdby = CheckedListBox1.GetItemCheckState(myX)
                Case "ui_typerole"
                    My.Settings.AIAE_grid_ui_typerole = CheckedListBox1.GetItemCheckState(myX)
                Case "ui_manufacturer"
                    My.Settings.AIAE_grid_ui_manufacturer = CheckedListBox1.GetItemCheckState(myX)
                Case "ui_type"
                    My.Settings.AIAE_grid_ui_type = CheckedListBox1.GetItemCheckState(myX)
                Case "ui_variation"
                    My.Settings.AIAE_grid_ui_variation = CheckedListBox1.GetItemCheckState(myX)
                Case "description"
                    My.Settings.AIAE_grid_description = CheckedListBox1.GetItemCheckState(myX)
            End Select

        Next
        ' Columns are not touched here, since the grid was already updated as items were toggled
        ' or the All and None buttons were used.
        Me.Dispose()
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Preserves the previous selection status
        For myX = 0 To CheckedListBox1.Items.Count - 1
            ' Uses the same text lookup as btnSaveClose_Click, so a setting returns to the same
            ' item even if the list order changes.
            Select Case CheckedListBox1.Items.Item(myX).ToString
                Case "model"
                    ' A stored False gives Unchecked and any other value gives Checked. Only the
                    ' list is set here; the grid's column visibility is left as it is.
                    If My.Settings.AIAE_grid_model = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "texture"
                    If My.Settings.AIAE_grid_texture = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "sim/airfile"
                    If My.Settings.AIAE_grid_sim = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "prop_anim_ratio"
                    If My.Settings.AIAE_grid_prop_anim_ratio = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_parking_types"
                    If My.Settings.AIAE_grid_atc_parking_types = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_parking_codes"
                    If My.Settings.AIAE_grid_atc_parking_codes = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_model"
                    If My.Settings.AIAE_grid_atc_model = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_id"
                    If My.Settings.AIAE_grid_atc_id = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_airline"
                    If My.Settings.AIAE_grid_atc_airline = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_flight_number"
                    If My.Settings.AIAE_grid_atc_flight_number = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "atc_heavy"
                    If My.Settings.AIAE_grid_atc_heavy = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "ui_createdby"
                    If My.Settings.AIAE_grid_ui_createdby = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "ui_typerole"
                    If My.Settings.AIAE_grid_ui_typerole = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "ui_manufacturer"
                    If My.Settings.AIAE_grid_ui_manufacturer = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "ui_type"
                    If My.Settings.AIAE_grid_ui_type = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "ui_variation"
                    If My.Settings.AIAE_grid_ui_variation = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
                Case "description"
                    If My.Settings.AIAE_grid_description = False Then CheckedListBox1.SetItemCheckState(myX, CheckState.Unchecked) Else CheckedListBox1.SetItemCheckState(myX, CheckState.Checked)
            End Select
        Next
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closes without writing settings, so check changes from this session are not stored,
        ' though columns already hidden or shown on the grid stay that way.
        Me.Dispose()
    End Sub

    Private Sub frm_AIAEGridConfig_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form like btnClose does, without saving the check states.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
