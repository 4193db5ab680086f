' Stand-in for Windows Explorer (explorer.exe): a window listing the entries of the folder given as first argument.
Imports System.IO
Imports System.Windows.Forms

Public Module Explorer

    Public Sub Main(args As String())
        ' The caller quotes the path; a path joined with "\" is read with the system's separator.
        Dim folder As String = If(args.Length > 0, args(0).Trim(""""c), Environment.CurrentDirectory)
        If Path.DirectorySeparatorChar = "/"c Then folder = folder.Replace("\"c, "/"c)

        ' Folders first (marked by a trailing separator), then files, each sorted by name.
        Dim folders As String() = Directory.GetDirectories(folder)
        Dim files As String() = Directory.GetFiles(folder)
        Array.Sort(folders, StringComparer.OrdinalIgnoreCase)
        Array.Sort(files, StringComparer.OrdinalIgnoreCase)
        Dim entries As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        For Each entry As String In folders
            entries.Items.Add(Path.GetFileName(entry) & Path.DirectorySeparatorChar)
        Next
        For Each entry As String In files
            entries.Items.Add(Path.GetFileName(entry))
        Next

        Dim window As New Form With {.Text = folder, .Size = New Drawing.Size(500, 400)}
        window.Controls.Add(entries)
        Application.Run(window)
    End Sub

End Module
