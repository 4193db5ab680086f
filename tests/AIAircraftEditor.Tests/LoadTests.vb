''' <summary>Jobs 11, 12, 16: selecting a folder loads and checks its aircraft.cfg.</summary>
Public Class LoadTests
    <Fact>
    Public Sub SelectingAnAircraftFolderFillsGridDetailsAndStatus()
        Dim ac = MakeAircraft()
        Ui.SelectFolder(ac)
        Dim f = Ui.MainForm()
        Ui.WaitFor(Function() f.DataGridView1.Rows.Count = 2)
        Assert.True(Ui.Get(Of Integer)(Function() f.DataGridView1.Rows.Count) = 2, Ui.DialogText())
        Assert.Equal(2, Ui.Get(Of Integer)(Function() f.DataGridView1.Rows.Count))
        Assert.Equal("Test 737 KLM", Ui.Get(Of String)(Function() f.txt_title.Text))
    End Sub
End Class
