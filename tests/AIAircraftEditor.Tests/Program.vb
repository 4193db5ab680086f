''' <summary>
''' Lets a test run the program in a process of its own, for the jobs that start or end the process:
''' "start [args]" starts it as the program does (My.Application with its splash screen), writes
''' what the main window shows into start-state.txt in the temp folder, then clicks File > Exit.
''' </summary>
Public Module Program
    Public Sub Main(args As String())
        If args.Length = 0 OrElse args(0) <> "start" Then Return
        Dim splashSeen = False
        Dim shownAt As DateTime = DateTime.MaxValue
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Application.OpenForms.OfType(Of frm_LoadScreen)().Any() Then splashSeen = True
                               Dim f = Application.OpenForms.OfType(Of frm_AIAE)().FirstOrDefault()
                               If f Is Nothing OrElse Not f.Visible Then Return
                               If shownAt = DateTime.MaxValue Then shownAt = DateTime.Now
                               If DateTime.Now < shownAt.AddSeconds(2) Then Return
                               t.Stop()
                               File.WriteAllLines(Path.Combine(Path.GetTempPath(), "start-state.txt"), {
                                   "caption=" & f.Text, "splash=" & splashSeen, "rows=" & f.DataGridView1.Rows.Count,
                                   "folder=" & If(f.ExpTree1.SelectedItem Is Nothing, "", f.ExpTree1.SelectedItem.Path),
                                   "state=" & f.WindowState.ToString(), "forms=" & String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(x) x.Name))})
                               f.ToolStripMenuFile_CloseApp.PerformClick()
                           End Sub
        t.Start()
        AI_Aircraft_Editor.My.MyProject.Application.Run(args.Skip(1).ToArray())
    End Sub
End Module
