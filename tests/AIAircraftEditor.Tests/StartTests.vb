''' <summary>The start, /reset, the crash watchdog and Exit, each in a process of its own.</summary>
Public Class StartTests
    ''' <summary>
    ''' A clean exit deletes this file, and one left over at start brings the crash message, so each
    ''' test deletes it before its first start.
    ''' </summary>
    Private Shared ReadOnly Watchdog As String = Path.Combine(Path.GetTempPath(), "aiae_watchdog.log")

    Private Shared Function StartProgram(ParamArray args As String()) As Dictionary(Of String, String)
        Dim state = Path.Combine(Path.GetTempPath(), "start-state.txt")
        ' Deleting the state file first means its presence after the run proves that this start
        ' showed the main window, not an earlier one.
        File.Delete(state)
        Dim exe = GetType(StartTests).Assembly.Location
        ' Runs this test assembly itself under mono, with each argument quoted and "start"
        ' appended last.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args.Select(Function(a) """" & a & """")) & " start") With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(90000), "the program did not end after File > Exit")
        Assert.True(File.Exists(state), "the main window was not shown")
        ' Each line is key=value, and the value is everything after the first "=", so
        ' "folder=/a=b" gives "/a=b". A repeated key would make ToDictionary throw.
        Return File.ReadAllLines(state).ToDictionary(Function(l) l.Split("="c)(0), Function(l) l.Substring(l.IndexOf("="c) + 1))
    End Function

    <Fact>
    Public Sub StartShowsSplashThenMainWindowAndExitSavesAndCleansUp()
        File.Delete(Watchdog)
        Dim s = StartProgram()
        Assert.StartsWith("AI-Aircraft Editor.NET V.", s("caption"))
        Assert.Equal("True", s("splash"))
        Assert.Equal("", s("messages"))
        Assert.False(File.Exists(Watchdog), "a clean exit deletes the watchdog")
    End Sub

    <Fact>
    Public Sub RememberedFolderOpensAtNextStartAndResetForgetsIt()
        File.Delete(Watchdog)
        Dim ac = MakeAircraft()
        ' This run only stores the aircraft folder, so the next start opens it.
        StartProgram("select=" & ac)
        ' Both panel folders appear after the first run, so the two rows show the remembered
        ' folder being read again.
        Directory.CreateDirectory(Path.Combine(ac, "panel"))
        Directory.CreateDirectory(Path.Combine(ac, "panel.2"))
        Dim s = StartProgram()
        Assert.Equal(ac, s("folder"))
        Assert.Equal("2", s("rows"))
        Assert.Equal("2/0", s("panels"))
        s = StartProgram("/reset")
        ' A first start selects the list's first drive ("C:\" on Windows) and its folder, whose tabs are shut.
        Assert.Equal("/", s("drive"))
        Assert.Equal("/", s("folder"))
        Assert.Equal("False", s("tabs"))
        Assert.Equal("0", s("rows"))
    End Sub

    <Fact>
    Public Sub LeftoverWatchdogShowsCrashMessageAndResetsSettings()
        File.Delete(Watchdog)
        Dim ac = MakeAircraft()
        StartProgram("select=" & ac)
        ' An empty leftover watchdog is enough for the next start to report a crash and forget the
        ' remembered folder.
        File.WriteAllText(Watchdog, "")
        Dim s = StartProgram()
        Assert.Contains("It looks like AIAE has crashed", s("messages"))
        Assert.NotEqual(ac, s("folder"))
        Assert.False(File.Exists(Watchdog))
    End Sub
End Class
