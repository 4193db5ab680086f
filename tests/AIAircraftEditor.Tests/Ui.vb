Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one UI thread with a message loop, as the program's own loop does (the
''' default form instances belong to that thread), and answers the program's message boxes and
''' dialogs with the buttons a test queues. Every answered dialog's caption and text is kept.
''' </summary>
Public Module Ui
    Private ReadOnly Started As New ManualResetEvent(False)
    Private Host As Control
    Private ReadOnly Answers As New Queue(Of String)
    Public ReadOnly Dialogs As New List(Of String)
    Public InputText As String

    Private Sub EnsureThread()
        If Host IsNot Nothing Then Return
        Dim t As New Thread(Sub()
                                Host = New Control()
                                Dim h = Host.Handle
                                Dim tick As New Windows.Forms.Timer With {.Interval = 100}
                                AddHandler tick.Tick, AddressOf AnswerDialogs
                                tick.Start()
                                Started.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Started.WaitOne()
    End Sub

    ''' <summary>Runs the action on the UI thread; queued answers are given to the dialogs it opens.</summary>
    Public Sub Run(action As Action, ParamArray answersInOrder As String())
        EnsureThread()
        SyncLock Answers
            Answers.Clear()
            For Each a In answersInOrder
                Answers.Enqueue(a)
            Next
        End SyncLock
        Dialogs.Clear()
        Invoke(action)
    End Sub

    Private Sub Invoke(action As Action)
        EnsureThread()
        Dim failure As Exception = Nothing
        Host.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>The program's default main form instance, which belongs to the UI thread.</summary>
    Public Function MainForm() As frm_AIAE
        Return [Get](Function() AI_Aircraft_Editor.My.MyProject.Forms.frm_AIAE)
    End Function

    ''' <summary>
    ''' Shows the main form (once) and selects the folder in its tree, as a click does; a prompt to
    ''' save a previous aircraft's edits is answered as given.
    ''' </summary>
    Public Sub SelectFolder(folder As String, ParamArray answers As String())
        Run(Sub()
                If Not MainForm().Visible Then MainForm().Show()
                MainForm().ExpTree1.ExpandANode(ExpTreeLib.CShItem.GetCShItem(folder), True)
            End Sub, answers)
        WaitFor(Function() Not MainForm().UseWaitCursor AndAlso Not Application.OpenForms.OfType(Of frm_LoadScreen)().Any())
    End Sub

    ''' <summary>Disposes the main form without closing it (closing ends the program), so the next use creates a new one.</summary>
    Public Sub NewMainForm()
        Run(Sub() AI_Aircraft_Editor.My.MyProject.Forms.frm_AIAE = Nothing)
    End Sub

    ''' <summary>Pumps the UI thread until the condition holds (checked on that thread) or the time is up.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        Pump(200)
        Do Until [Get](condition)
            If DateTime.Now > until Then Return False
            Pump(100)
        Loop
        Return True
    End Function

    Private ReadOnly OpenedList As String = Path.Combine(Path.GetTempPath(), "opener", "opened.txt")

    ''' <summary>Puts an xdg-open on this process's PATH that records what it is given, and clears the record.</summary>
    Public Sub RecordOpener()
        Dim bin = Path.GetDirectoryName(OpenedList)
        If Not File.Exists(Path.Combine(bin, "xdg-open")) Then
            Directory.CreateDirectory(bin)
            File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & OpenedList & """" & vbLf)
            Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        End If
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(bin & ":") Then Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        File.Delete(OpenedList)
    End Sub

    ''' <summary>Whether the recording xdg-open was given this file, or anything when file is Nothing.</summary>
    Public Function Opened(file As String) As Boolean
        Return WaitFor(Function() IO.File.Exists(OpenedList) AndAlso (file Is Nothing OrElse IO.File.ReadAllText(OpenedList).Trim = file), If(file Is Nothing, 1, 5))
    End Function

    Public Function [Get](Of T)(f As Func(Of T)) As T
        Dim result As T
        Invoke(Sub() result = f())
        Return result
    End Function

    ''' <summary>Lets the UI thread handle what is queued (events, timers, painting).</summary>
    Public Sub Pump(Optional milliseconds As Integer = 200)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Invoke(Sub() Application.DoEvents())
            Thread.Sleep(20)
        Loop While DateTime.Now < until
    End Sub

    Public Function DialogText() As String
        Return String.Join(vbLf, Dialogs)
    End Function

    Private ReadOnly Pending As New HashSet(Of Form)

    ''' <summary>
    ''' The click is posted, so this tick returns first and a dialog that the click opens is
    ''' answered by a later tick.
    ''' </summary>
    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        Dim openForms As List(Of Form)
        Try
            openForms = Application.OpenForms.Cast(Of Form)().ToList()
        Catch ex As InvalidOperationException
            Return ' the loading animation's own thread opened or closed its form meanwhile: next tick
        End Try
        For Each f As Form In openForms
            If Not f.Modal OrElse Not f.Visible OrElse Not Pending.Add(f) Then Continue For
            Dim message = TryCast(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(f), String)
            Dim buttons = AllControls(f).OfType(Of Button)().Where(Function(b) b.Visible).ToList()
            Dim boxes = AllControls(f).OfType(Of TextBox)().ToList()
            Dim wanted As String = Nothing
            SyncLock Answers
                If Answers.Count > 0 Then wanted = Answers.Dequeue()
            End SyncLock
            Dialogs.Add(f.Text & ": " & If(message, String.Join(" ", AllControls(f).OfType(Of Label)().Select(Function(l) l.Text).Concat(boxes.Select(Function(b) b.Text)))))
            If boxes.Count = 1 AndAlso InputText IsNot Nothing AndAlso message Is Nothing Then boxes(0).Text = InputText
            Dim button = buttons.FirstOrDefault(Function(b) wanted IsNot Nothing AndAlso b.Text.Replace("&", "").Equals(wanted, StringComparison.OrdinalIgnoreCase))
            If button Is Nothing Then button = buttons.FirstOrDefault(Function(b) {"OK", "Yes", "Close"}.Contains(b.Text.Replace("&", "")))
            f.BeginInvoke(Sub()
                              Pending.Remove(f)
                              If button IsNot Nothing Then
                                  button.PerformClick()
                              Else
                                  f.DialogResult = DialogResult.Cancel
                              End If
                          End Sub)
        Next
    End Sub

    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In AllControls(c)
                Yield d
            Next
        Next
    End Function
End Module
