''' <summary>Jobs 1, 2 and 62 and the start-up sequence (shared/jobs.md §3), in a process of their own.</summary>
Public Class StartTests
    Private Shared Function StartProgram(ParamArray args As String()) As Dictionary(Of String, String)
        Dim state = Path.Combine(Path.GetTempPath(), "start-state.txt")
        File.Delete(state)
        Dim exe = GetType(StartTests).Assembly.Location
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ start " & String.Join(" ", args)) With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(60000), "the program did not end after File > Exit")
        Assert.True(File.Exists(state), "the main window was not shown")
        Return File.ReadAllLines(state).ToDictionary(Function(l) l.Split("="c)(0), Function(l) l.Substring(l.IndexOf("="c) + 1))
    End Function

    <Fact>
    Public Sub StartShowsSplashThenMainWindowAndExitSavesAndCleansUp()
        Dim watchdog = Path.Combine(Path.GetTempPath(), "aiae_watchdog.log")
        File.Delete(watchdog)
        Dim s = StartProgram()
        Assert.StartsWith("AI-Aircraft Editor.NET V.", s("caption"))
        Assert.Equal("True", s("splash"))
        Assert.Equal("0", s("rows"))
        Assert.False(File.Exists(watchdog), "a clean exit deletes the watchdog")
    End Sub
End Class
