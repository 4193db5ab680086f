' Handles the main form's simulator picker and the editable aircraft grid. Choosing a simulator in
' ComboFlightSim fills ComboSimFolders from that simulator's folder-name array. Choosing a folder
' resolves its path with FindSubstringPath and expands ExpTree1 to it. The grid handlers toggle
' the checkbox in column 0, colour whole rows by that checkbox, and flag each data cell as dirty
' by comparing its value with its Tag. The flags live in aiae_helper arrays and are summed into
' FormDirtyCounter and IsDetailDirty. The context menu's delete labels are kept in step with
' whether the current row is checked.
Imports System.ComponentModel
Imports System.Resources
Imports ASToFra.Texture.Reader
Imports ASToFra.Object.DataModel

Imports System.Xml.Serialization
Imports System.IO
Imports AS_Alphanumeric_Sorting
Imports Microsoft.VisualBasic.CompilerServices

Imports ASToFra.Interfaces
Imports ASToFra.FSUtils
Imports AS_Aircraft_Editor.AS_strings
Imports AI_Aircraft_Editor.aiae_helper
Imports AI_Aircraft_Editor.AI_Aircraft_Editor_Helper_Functions_with_Events
Imports AI_Aircraft_Editor.AI_Aircraft_Editor_Helper_Functions
Imports AI_Aircraft_Editor.AI_Aircraft_Editor_Helper_Functions_Liveries
Imports System.Threading.Thread

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged, ITransmitObjectChanged, IReceiveEventLogMessage

    ' ######################################################################################################################################
    ' ###### ComboFlightSim ################################################################################################################
    ' ######################################################################################################################################
    Private Sub ComboFlightSim_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboFlightSim.SelectedIndexChanged
        ' The choice is driven by the combo's display text, so text that matches no case leaves
        ' the folder list unchanged.
        Select Case ComboFlightSim.Text
            ' FS9 gets one fixed "Aircraft" entry rather than a folder array, which matches the
            ' FS9 branch below that ignores the folder text.
            Case "FS9"
                ComboSimFolders.Items.Clear()
                ComboSimFolders.Items.Add("Aircraft")
                ComboSimFolders.Text = "Aircraft"
            Case "FSX"
                ComboSimFolders.Items.Clear()
                ' The checks are nested so the array is never indexed while it is Nothing. A set
                ' array whose first element is Nothing leaves the list empty even if later
                ' elements hold names.
                If SimFolders_FSX IsNot Nothing Then
                    If SimFolders_FSX(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_FSX)
                    End If
                End If
                ' Setting Text to an item's string makes WinForms select that item, which raises
                ' ComboSimFolders_SelectedIndexChanged and expands the tree to the first folder.
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ' An empty list also clears the text, so no folder name from the previously
                    ' chosen simulator stays visible.
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            Case "FSX-SE"
                ComboSimFolders.Items.Clear()
                If SimFolders_FSXSE IsNot Nothing Then
                    If SimFolders_FSXSE(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_FSXSE)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            ' Each P3D case below repeats the FSX pattern with its own folder array.
            Case "P3Dv1"
                ComboSimFolders.Items.Clear()
                If SimFolders_P31 IsNot Nothing Then
                    If SimFolders_P31(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P31)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            Case "P3Dv2"
                ComboSimFolders.Items.Clear()
                If SimFolders_P32 IsNot Nothing Then
                    If SimFolders_P32(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P32)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            ' P3Dv25 reads the same SimFolders_P32 array as P3Dv2, so both versions show the same
            ' folder list.
            Case "P3Dv25"
                ComboSimFolders.Items.Clear()
                If SimFolders_P32 IsNot Nothing Then
                    If SimFolders_P32(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P32)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            Case "P3Dv3"
                ComboSimFolders.Items.Clear()
                If SimFolders_P33 IsNot Nothing Then
                    If SimFolders_P33(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P33)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            Case "P3Dv4"
                ComboSimFolders.Items.Clear()
                If SimFolders_P34 IsNot Nothing Then
                    If SimFolders_P34(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P34)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            Case "P3Dv5"
                ComboSimFolders.Items.Clear()
                If SimFolders_P35 IsNot Nothing Then
                    If SimFolders_P35(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P35)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If
            ' P3Dv6 uses its own SimFolders_P36 array in the same way as the cases above.
            Case "P3Dv6"
                ComboSimFolders.Items.Clear()
                If SimFolders_P36 IsNot Nothing Then
                    If SimFolders_P36(0) IsNot Nothing Then
                        ComboSimFolders.Items.AddRange(SimFolders_P36)
                    End If
                End If
                If ComboSimFolders.Items.Count > 0 Then
                    ComboSimFolders.Text = ComboSimFolders.Items(0).ToString
                Else
                    ComboSimFolders.Text = Nothing  ' No Items - Set Text to Nothing
                End If

        End Select
    End Sub

    ' ######################################################################################################################################
    ' ###### ComboSimFolders ###############################################################################################################
    ' ######################################################################################################################################
    Private Sub ComboSimFolders_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSimFolders.SelectedIndexChanged
        ' SimPath stays Nothing when the simulator text matches no case, and the tree expansion
        ' below is then skipped.
        Dim SimPath As String = Nothing

        Select Case ComboFlightSim.Text
            Case "FS9"
                ' FS9 ignores the folder text and always uses the first FS9 path, in line with its
                ' single fixed "Aircraft" item.
                SimPath = SimFolders_FS9_Path(0)
            Case "FSX"
                ' The displayed folder name and the simulator's path array go to
                ' FindSubstringPath, and its result is treated as a directory path below.
                SimPath = FindSubstringPath(SimFolders_FSX_Path, ComboSimFolders.Text)
            Case "FSX-SE"
                SimPath = FindSubstringPath(SimFolders_FSXSE_Path, ComboSimFolders.Text)
            Case "P3Dv1"
                SimPath = FindSubstringPath(SimFolders_P31_Path, ComboSimFolders.Text)
            Case "P3Dv2"
                SimPath = FindSubstringPath(SimFolders_P32_Path, ComboSimFolders.Text)
            Case "P3Dv25"
                ' P3Dv25 uses the P32 path array, matching the folder list it was given.
                SimPath = FindSubstringPath(SimFolders_P32_Path, ComboSimFolders.Text)
            Case "P3Dv3"
                SimPath = FindSubstringPath(SimFolders_P33_Path, ComboSimFolders.Text)
            Case "P3Dv4"
                SimPath = FindSubstringPath(SimFolders_P34_Path, ComboSimFolders.Text)
            Case "P3Dv5"
                SimPath = FindSubstringPath(SimFolders_P35_Path, ComboSimFolders.Text)
            Case "P3Dv6"
                SimPath = FindSubstringPath(SimFolders_P36_Path, ComboSimFolders.Text)
        End Select

        ' VB's string = treats Nothing as an empty string, so both a Nothing and an empty path
        ' skip the expansion without an error.
        If Not SimPath = Nothing Then
            ' Dir returns an empty string when nothing at the path matches. That result is treated
            ' as an inaccessible folder.
            If Not Dir(SimPath, FileAttribute.Directory) = Nothing Then
                ' The path is turned into a shell item and expanded in the explorer tree, with
                ' True passed to ExpandANode.
                ExpTree1.ExpandANode(ExpTreeLib.CShItem.GetCShItem(SimPath), True)
            Else
                ' A stale path, for example a folder removed since the list was built, lands here.
                ' The user is told to refresh instead of getting an exception.
                MsgBox("The selected path could not be accessed - please refresh the SimObjects list!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ' ######################################################################################################################################
    ' ###### ContextMenuStrip ##############################################################################################################
    ' ######################################################################################################################################
    Private Sub ContextMenuGrid_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuGrid.Opening
        ' Cancelling on an empty grid keeps the delete items from opening with no row to act on.
        If DataGridView1.RowCount = 0 Then
            e.Cancel = True
        End If
    End Sub

    ' ######################################################################################################################################
    ' ###### DataGridView1 #################################################################################################################
    ' ######################################################################################################################################
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Guards against the handler being called directly with no event data.
        If IsNothing(e) Then Exit Sub

        ' Only the checkbox column is handled. RowIndex -1 is the column header, so header clicks
        ' are ignored.
        If e.ColumnIndex = 0 AndAlso e.RowIndex > -1 Then
            ' This reads CurrentCell, not the cell named in e, so it relies on the click having
            ' already made the clicked cell current.
            Dim checked As Boolean = CBool(DataGridView1.CurrentCell.Value)  ' without Commit() throws error if ENTER is type after checkbox value has been changed

            ' Writing the inverted value to the cell raises CellValueChanged for column 0. That
            ' handler skips the dirty logic but updates the delete labels.
            If checked Then
                DataGridView1.CurrentRow.Cells(0).Value = False
            Else
                DataGridView1.CurrentRow.Cells(0).Value = True
            End If

            ' Following line is needed to immediately refresh the Row.DefaultCellStyle.BackColor
            ' This avoids a repainting problem with the original AIAE
            DataGridView1.RefreshEdit()

        End If

    End Sub

    ''' <summary>
    ''' Runs for every cell as it is formatted, so the row colour follows the checkbox each time the
    ''' row repaints.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        Dim cellValue As Object = row.Cells(0).Value

        ' CBool throws on DBNull, so rows whose checkbox has no value keep their current colour.
        ' Checked rows turn LightSkyBlue and unchecked rows turn White.
        If Not IsDBNull(row.Cells(0).Value) Then
            If CBool(DataGridView1.Rows(e.RowIndex).Cells(0).Value) Then
                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightSkyBlue
            Else
                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps per-cell dirty state, the form-wide dirty total and the delete labels up to date after
    ''' any cell value change, including the programmatic checkbox flips.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim i As Integer = 0  ' RowIndex

        ' Value changes raised while no frm_AIAE is open yet, for example during setup, are
        ' ignored.
        If Not Application.OpenForms.OfType(Of frm_AIAE).Any Then Exit Sub


        ' While the form is loading, values are being filled in and are not user edits, so no cell
        ' may be marked dirty.
        If aiae_helper.FormIsLoading Then Exit Sub

        ' Changing the Cell Color upon Changing the Cell's Current Value
        If e.ColumnIndex > 0 Then  ' Do not evaluate this for the checkbox column
            ' The Tag holds the cell's reference value, and the comparison ignores case: Tag
            ' "Boeing" and value "BOEING" count as unchanged. Both Value and Tag must be non-null
            ' here because both are converted with ToString.
            If Not DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.ToLower = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag.ToString.ToLower Then
                ' Mark cells as Dirty  -> DataGridView.BackGroundColor
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightSalmon
                ' SelectionBackColor is set too, so the dirty colour stays visible while the cell
                ' is selected.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = Color.LightSalmon
                ' Maps columns 2 to 19 to their flag arrays. Column 1, which holds the fltsim
                ' number used in the delete labels, has no case, so edits there are coloured but
                ' never counted.
                Select Case e.ColumnIndex
                    Case 2
                        ' Flags are integers 0 or 1 indexed by row, so they can be summed in the
                        ' loop below.
                        aiae_helper.IsDirty_Title(e.RowIndex) = 1
                    Case 3
                        aiae_helper.IsDirty_Model(e.RowIndex) = 1
                    Case 4
                        aiae_helper.IsDirty_Texture(e.RowIndex) = 1
                    Case 5
                        aiae_helper.IsDirty_Sim(e.RowIndex) = 1
                    Case 6
                        aiae_helper.IsDirty_Prop_Anim_Ratio(e.RowIndex) = 1
                    Case 7
                        aiae_helper.IsDirty_ATC_Parkin_Types(e.RowIndex) = 1
                    Case 8
                        aiae_helper.IsDirty_ATC_Parking_Codes(e.RowIndex) = 1
                    Case 9
                        aiae_helper.IsDirty_ATC_Model(e.RowIndex) = 1
                    Case 10
                        aiae_helper.IsDirty_ATC_ID(e.RowIndex) = 1
                    Case 11
                        aiae_helper.IsDirty_ATC_Airline(e.RowIndex) = 1
                    Case 12
                        aiae_helper.IsDirty_ATC_Flight_Number(e.RowIndex) = 1
                    Case 13
                        aiae_helper.IsDirty_ATC_Heavy(e.RowIndex) = 1
                    Case 14
                        aiae_helper.IsDirty_ui_Created_by(e.RowIndex) = 1
                    Case 15
                        aiae_helper.IsDirty_Typerole(e.RowIndex) = 1
                    Case 16
                        aiae_helper.IsDirty_ui_Manufacturer(e.RowIndex) = 1
                    Case 17
                        aiae_helper.IsDirty_Type(e.RowIndex) = 1
                    Case 18
                        aiae_helper.IsDirty_ui_Variation(e.RowIndex) = 1
                    Case 19
                        aiae_helper.IsDirty_Description(e.RowIndex) = 1
                End Select
            Else
                ' Mark cells as Not Dirty -> DataGridView.BackGroundColor
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                ' Reverting a cell restores FormDataGridColor as its selection colour, undoing the
                ' LightSalmon set above.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = aiae_helper.FormDataGridColor
                ' Uses the same column-to-flag mapping as the dirty branch, so reverting a cell
                ' clears exactly the flag that was set.
                Select Case e.ColumnIndex
                    Case 2
                        aiae_helper.IsDirty_Title(e.RowIndex) = 0
                    Case 3
                        aiae_helper.IsDirty_Model(e.RowIndex) = 0
                    Case 4
                        aiae_helper.IsDirty_Texture(e.RowIndex) = 0
                    Case 5
                        aiae_helper.IsDirty_Sim(e.RowIndex) = 0
                    Case 6
                        aiae_helper.IsDirty_Prop_Anim_Ratio(e.RowIndex) = 0
                    Case 7
                        aiae_helper.IsDirty_ATC_Parkin_Types(e.RowIndex) = 0
                    Case 8
                        aiae_helper.IsDirty_ATC_Parking_Codes(e.RowIndex) = 0
                    Case 9
                        aiae_helper.IsDirty_ATC_Model(e.RowIndex) = 0
                    Case 10
                        aiae_helper.IsDirty_ATC_ID(e.RowIndex) = 0
                    Case 11
                        aiae_helper.IsDirty_ATC_Airline(e.RowIndex) = 0
                    Case 12
                        aiae_helper.IsDirty_ATC_Flight_Number(e.RowIndex) = 0
                    Case 13
                        aiae_helper.IsDirty_ATC_Heavy(e.RowIndex) = 0
                    Case 14
                        aiae_helper.IsDirty_ui_Created_by(e.RowIndex) = 0
                    Case 15
                        aiae_helper.IsDirty_Typerole(e.RowIndex) = 0
                    Case 16
                        aiae_helper.IsDirty_ui_Manufacturer(e.RowIndex) = 0
                    Case 17
                        aiae_helper.IsDirty_Type(e.RowIndex) = 0
                    Case 18
                        aiae_helper.IsDirty_ui_Variation(e.RowIndex) = 0
                    Case 19
                        aiae_helper.IsDirty_Description(e.RowIndex) = 0
                End Select
            End If
        End If

        ' The counter is rebuilt from all rows on each data cell change instead of being adjusted, so a cell
        ' edited back to its Tag value lowers the total. Example: two changed cells in row 0 and
        ' one in row 3 give 3.
        ' Cells
        If e.ColumnIndex > 0 Then  ' Do not evaluate this for the checkbox column
            ' The loop runs to RowCount - 1, so every flag array must have at least as many
            ' entries as the grid has rows.
            aiae_helper.FormDirtyCounter = 0
            For i = 0 To DataGridView1.RowCount - 1
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Title(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Model(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Texture(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Sim(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Prop_Anim_Ratio(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_Parkin_Types(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_Parking_Codes(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_Model(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_Airline(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_Flight_Number(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_ID(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ATC_Heavy(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ui_Created_by(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ui_Manufacturer(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_ui_Variation(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Type(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Typerole(i)
                aiae_helper.FormDirtyCounter = aiae_helper.FormDirtyCounter + aiae_helper.IsDirty_Description(i)
            Next
        End If

        ' Any set flag marks the detail as dirty. A column 0 change skips the recount, so the
        ' value left from the last data edit carries over.
        aiae_helper.IsDetailDirty = If(aiae_helper.FormDirtyCounter > 0, True, False)

        ' Label updates apply to data rows only. They use CurrentRow rather than e.RowIndex, so
        ' the labels describe the focused row.
        If e.RowIndex > -1 Then
            Dim CurrentChecked As Boolean = CBool(DataGridView1.CurrentRow.Cells(0).Value)
            If CurrentChecked Then
                ' A checked current row switches both labels to the plural form, which acts on all
                ' selected sections.
                ContextMenuGrid.Items(0).Text = "Delete selected [fltsim.x] sections"
                ContextMenuGrid.Items(1).Text = "Delete selected [fltsim.x] sections and texture folders"
            Else
                ' The label embeds the column 1 value: a value of 3 gives "Delete [fltsim.3]
                ' section".
                ContextMenuGrid.Items(0).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section"
                ContextMenuGrid.Items(1).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section and texture folder"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the delete labels matched to the focused row as focus moves, using the same wording as
    ''' the end of CellValueChanged.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        If aiae_helper.FormIsLoading Then Exit Sub
        ' Skipped while the grid is being cleared, since the current cell changes repeatedly as
        ' rows are removed.
        If aiae_helper.DataGridViewClear Then Exit Sub

        Dim CurrentChecked As Boolean
        ' CurrentRow is Nothing when no cell is current, for example on an empty grid, so the
        ' checkbox cannot be read and the labels are left as they are.
        If DataGridView1.CurrentRow IsNot Nothing Then
            CurrentChecked = CBool(DataGridView1.CurrentRow.Cells(0).Value)  ' without Commit() throws error if ENTER is type after checkbox value has been changed
        Else
            CurrentChecked = False
        End If

        If DataGridView1.CurrentRow IsNot Nothing Then
            If CurrentChecked = False Then
                ContextMenuGrid.Items(0).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section"
                ContextMenuGrid.Items(1).Text = "Delete [fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "] section and texture folder"
            Else
                ContextMenuGrid.Items(0).Text = "Delete selected [fltsim.x] sections"
                ContextMenuGrid.Items(1).Text = "Delete selected [fltsim.x] sections and texture folders"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the Space key toggle a row's checkbox while focus is on any data cell, mirroring the
    ''' mouse path in CellClick.
    ''' </summary>
    Private Sub DataGridView1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles DataGridView1.PreviewKeyDown
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        ' Column 0 is excluded because the checkbox cell handles Space itself, and a second toggle
        ' here would undo it.
        If DataGridView1.CurrentCell.ColumnIndex <= 0 Then Exit Sub

        ' EVENT: Marks the selected CHECKBOX (multiselection) AND KEY Space is pressed
        If e.KeyCode = Keys.Space Then
            Wait(0)

            ' Flips the checkbox of the current row, whichever data column holds focus. Writing
            ' the value raises CellValueChanged, which refreshes the delete labels.
            Dim CurrentChecked As Boolean = CBool(DataGridView1.CurrentRow.Cells(0).Value)
            If CurrentChecked Then
                DataGridView1.CurrentRow.Cells(0).Value = False
            Else
                DataGridView1.CurrentRow.Cells(0).Value = True
            End If

            ' Following line is needed to immediately refresh the Row.DefaultCellStyle.BackColor
            ' This avoids a repainting problem with the original AIAE
            DataGridView1.RefreshEdit()

        End If

    End Sub


End Class
