''' <summary>Job 1-2 and the start-up sequence (shared/jobs.md §3).</summary>
Public Class StartTests
    <Fact>
    Public Sub MainFormStartsWithMenusTreeAndEmptyGrid()
        Ui.Run(Sub()
                   MainForm().Show()
               End Sub)
        Ui.Pump(500)
        Dim f = Ui.Get(Function() MainForm())
        Assert.StartsWith("AI-Aircraft Editor.NET V.", Ui.Get(Of String)(Function() f.Text))
        Assert.Equal(0, Ui.Get(Of Integer)(Function() f.DataGridView1.Rows.Count))
        Assert.Empty(Ui.Dialogs)
    End Sub
End Class
