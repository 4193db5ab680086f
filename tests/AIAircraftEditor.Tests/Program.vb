''' <summary>
''' Lets a test run the program in a process of its own, for the jobs that start or end the process:
''' "[args] start [select=folder]" starts it as the program does (My.Application with its splash
''' screen), answers message boxes with OK, selects the folder in the tree if given (with "viewer" also the
''' Model Viewer tab), with "feed=file" reads the update feed from that file, clicks the menu items named by "click=Name1,Name2" (settings toggles, update check; "yes" answers Yes instead of OK,
''' and a restart with the same arguments clicks nothing), writes what the main window shows
''' (with the ticked Settings menu items) into start-state.txt in the temp folder, then clicks File > Exit.
''' </summary>
Public Module Program
    Public Sub Main(args As String())
        If Not args.Contains("start") Then Return
        Dim folder = args.Where(Function(a) a.StartsWith("select=")).Select(Function(a) a.Substring(7)).FirstOrDefault()
        Dim clicks = args.Where(Function(a) a.StartsWith("click=")).SelectMany(Function(a) a.Substring(6).Split(","c)).ToArray()
        FeedFile.Feed = args.Where(Function(a) a.StartsWith("feed=")).Select(Function(a) a.Substring(5)).FirstOrDefault()
        If FeedFile.Feed IsNot Nothing Then FeedFile.Register()
        Dim clicked = Path.Combine(Path.GetTempPath(), "start-clicked.txt")
        If File.Exists(clicked) Then clicks = {}
        File.WriteAllText(clicked, "")
        Dim checkedAtStart = ""
        Dim ticked = Function(f As frm_AIAE) String.Join(",", f.ToolStripMenu_Settings.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(m) m.Checked).Select(Function(m) m.Name))
        Dim splashSeen = False
        Dim messages As New List(Of String)
        Dim shownAt As DateTime = DateTime.MaxValue
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Application.OpenForms.OfType(Of frm_LoadScreen)().Any() Then splashSeen = True
                               For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(box)))
                                   box.DialogResult = If(args.Contains("yes"), DialogResult.Yes, DialogResult.OK)
                               Next
                               Dim f = Application.OpenForms.OfType(Of frm_AIAE)().FirstOrDefault()
                               If f Is Nothing OrElse Not f.Visible Then Return
                               If shownAt = DateTime.MaxValue Then
                                   shownAt = DateTime.Now
                                   If folder IsNot Nothing Then f.ExpTree1.ExpandANode(ExpTreeLib.CShItem.GetCShItem(folder), True)
                                   If args.Contains("viewer") Then f.TabControl1.SelectedTab = f.TabPage3
                                   checkedAtStart = ticked(f)
                                   ' Clicked after this tick, so the timer answers the boxes they open.
                                   For Each item In clicks
                                       f.BeginInvoke(New Action(AddressOf f.MenuStripAIAE.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)()).First(Function(i) i.Name = item).PerformClick))
                                   Next
                               End If
                               If DateTime.Now < shownAt.AddSeconds(3) Then Return
                               t.Stop()
                               File.WriteAllLines(Path.Combine(Path.GetTempPath(), "start-state.txt"), {
                                   "caption=" & f.Text, "splash=" & splashSeen, "rows=" & f.DataGridView1.Rows.Count, "panels=" & f.txt_CountPanel.Text & "/" & f.txt_CountOwlPanel.Text,
                                   "folder=" & If(f.ExpTree1.SelectedItem Is Nothing, "", f.ExpTree1.SelectedItem.Path), "drive=" & f.cmb_DriveList.Text, "tabs=" & f.TabPage1.Enabled,
                                   "state=" & f.WindowState.ToString(),
                                   "checkedAtStart=" & checkedAtStart, "checked=" & ticked(f), "messages=" & String.Join(" | ", messages).Replace(vbCr, " ").Replace(vbLf, " ")})
                               f.ToolStripMenuFile_CloseApp.PerformClick()
                           End Sub
        t.Start()
        AI_Aircraft_Editor.My.MyProject.Application.Run(args.Where(Function(a) a <> "start" AndAlso a <> "yes" AndAlso a <> "viewer" AndAlso Not a.StartsWith("select=") AndAlso Not a.StartsWith("click=") AndAlso Not a.StartsWith("feed=")).ToArray())
    End Sub
End Module
