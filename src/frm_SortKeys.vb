Public Class frm_SortKeys
    ' Edits the order in which "Sort sections & [fltsim.x] keys" (cls_SortIni) puts the keys of a
    ' [fltsim.x] section. The order lives in the settings AIA_KeySort_<n> (n = place, value = key).

    ' Names of the AIA_KeySort_<n> settings, ordered by n; list item i belongs to setting i.
    Private ReadOnly SortSettingNames As New List(Of String)

    Private Sub frm_SortKeys_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Settings are found the way cls_SortIni finds them: name prefix "AIA_KeySort_" (any case),
        ' number after it.
        Dim SortSettings As New SortedList(Of Integer, String)
        For Each _mysettings As System.Configuration.SettingsProperty In My.Settings.Properties
            If _mysettings.Name.ToLower.StartsWith("aia_keysort_") Then
                SortSettings.Add(Convert.ToInt32(Mid(_mysettings.Name, 13)), _mysettings.Name)
            End If
        Next
        For Each SettingName As String In SortSettings.Values
            SortSettingNames.Add(SettingName)
            ListBox1.Items.Add(CStr(My.Settings(SettingName)))
        Next
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        Dim Index As Integer = ListBox1.SelectedIndex
        If Index > 0 Then
            Dim Item As Object = ListBox1.Items(Index)
            ListBox1.Items.RemoveAt(Index)
            ListBox1.Items.Insert(Index - 1, Item)
            ListBox1.SelectedIndex = Index - 1
        End If
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        Dim Index As Integer = ListBox1.SelectedIndex
        If Index >= 0 And Index < ListBox1.Items.Count - 1 Then
            Dim Item As Object = ListBox1.Items(Index)
            ListBox1.Items.RemoveAt(Index)
            ListBox1.Items.Insert(Index + 1, Item)
            ListBox1.SelectedIndex = Index + 1
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The key in list place i goes into the i-th AIA_KeySort_<n> setting.
        For I As Integer = 0 To ListBox1.Items.Count - 1
            My.Settings(SortSettingNames(I)) = CStr(ListBox1.Items(I))
        Next
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
