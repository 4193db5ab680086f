''' <summary>
''' Owner-drawn combo box that shows the rows of the bound model table (ModelDataTable) in columns:
''' Name, Version, Valid and Path side by side in the drop-down list. The text part shows the
''' DisplayMember ("Name") as usual.
''' </summary>
Public Class cls_MultiCombobox
    Inherits ComboBox

    ' Column widths in pixels of Name, Version and Valid; Path takes the rest of the line.
    Private ReadOnly ColumnWidths As Integer() = {130, 150, 110}

    Public Sub New()
        DrawMode = DrawMode.OwnerDrawVariable
        DropDownWidth = 700
    End Sub

    Protected Overrides Sub OnMeasureItem(e As MeasureItemEventArgs)
        e.ItemHeight = Font.Height + 4
        MyBase.OnMeasureItem(e)
    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index >= 0 AndAlso e.Index < Items.Count Then
            Dim textColor As Color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
            Dim row As DataRowView = TryCast(Items(e.Index), DataRowView)
            Using brush As New SolidBrush(textColor), fmt As New StringFormat(StringFormatFlags.NoWrap)
                fmt.Trimming = StringTrimming.EllipsisCharacter
                fmt.LineAlignment = StringAlignment.Center
                If row Is Nothing Then
                    e.Graphics.DrawString(GetItemText(Items(e.Index)), e.Font, brush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height), fmt)
                Else
                    ' Columns 0-3 of the row: Name, Version, Valid, Path.
                    Dim x As Integer = e.Bounds.X
                    For col As Integer = 0 To 3
                        Dim w As Integer = If(col < ColumnWidths.Length, ColumnWidths(col), e.Bounds.Right - x)
                        If w <= 0 Then Exit For
                        e.Graphics.DrawString(row.Row(col).ToString, e.Font, brush, New RectangleF(x + 2, e.Bounds.Y, w - 4, e.Bounds.Height), fmt)
                        x += w
                        If col < 3 Then
                            e.Graphics.DrawLine(SystemPens.ControlDark, x - 1, e.Bounds.Top, x - 1, e.Bounds.Bottom - 1)
                        End If
                    Next
                End If
            End Using
        End If
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub

End Class
