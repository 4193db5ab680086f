' Copies DataGridView contents to the clipboard as pipe-delimited text, either one row or every
' committed row of a grid with an optional header line. Both routines render a cell the same way:
' Nothing and DBNull become an empty string, and other values are converted with CStr and trimmed.
Imports System.Runtime.CompilerServices
Imports System.Text

Module DataGridViewExtensions
    <Extension>
    Public Sub ExportToClipboardCurrentRow(row As DataGridViewRow)
        ' The placeholder row for new entries holds no data, so nothing is copied and the
        ' clipboard keeps its previous contents.
        If row.IsNewRow Then
            Return
        End If

        Dim delimiter As String = "|"
        Dim cells As DataGridViewCell() = row.Cells.Cast(Of DataGridViewCell).ToArray()
        ' Cells are joined in column order with no trailing newline, so the values "A ", Nothing
        ' and 5 give "A||5".
        Clipboard.SetText(String.Join(delimiter, Array.ConvertAll(Of DataGridViewCell, String)(cells, Function(c) If((c.Value Is Nothing OrElse IsDBNull(c.Value)), "", CStr(c.Value).Trim()))))
    End Sub

    <Extension>
    Public Sub ExportToClipboard(sender As DataGridView, Optional IncludeHeader As Boolean = False)
        ' gather headers names
        Dim ClipItem As New StringBuilder()
        Dim columns As IEnumerable(Of DataGridViewColumn) = sender.Columns.Cast(Of DataGridViewColumn)()
        If IncludeHeader = True Then
            ClipItem.Append(String.Join("|", columns.Select(Function(column) column.HeaderText)))
        End If

        ' gather data
        Dim rowItems =
            From row In sender.Rows.Cast(Of Object)().Where(Function(row) Not DirectCast(row, DataGridViewRow).IsNewRow)
                Let RowItem As String = String.Join("|", Array.ConvertAll(Of DataGridViewCell, String)(DirectCast(row, DataGridViewRow).Cells.Cast(Of DataGridViewCell).ToArray(),
                    Function(c) If((c.Value Is Nothing OrElse IsDBNull(c.Value)), "", CStr(c.Value).Trim())))

        Dim rowsAdded As List(Of String) = rowItems.Select(Function(c) c.RowItem).ToList

        ' insert header
        If (IncludeHeader = True) Then
            rowsAdded.Insert(0, ClipItem.ToString)
        End If

        Dim sbCSV As New StringBuilder()
        For Each listString As String In rowsAdded
            sbCSV.AppendLine(listString)
        Next

        ' The builder stays empty only when there are no data rows and no header; the clipboard is
        ' then left untouched. Each line, including the last, ends with a newline.
        If sbCSV.Length > 0 Then
            Clipboard.SetText(sbCSV.ToString)
        End If
    End Sub

End Module
