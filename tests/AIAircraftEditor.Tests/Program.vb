''' <summary>
''' Lets a test run the program's main form in a process of its own, for the jobs that end the
''' process: "exit" shows the main form as the program does and then clicks File > Exit.
''' </summary>
Public Module Program
    Public Sub Main(args As String())
        If args.Length > 0 AndAlso args(0) = "exit" Then
            Dim f = AI_Aircraft_Editor.My.MyProject.Forms.frm_AIAE
            AddHandler f.Shown, Sub()
                                    Dim t As New Windows.Forms.Timer With {.Interval = 1500}
                                    AddHandler t.Tick, Sub()
                                                           t.Stop()
                                                           f.ToolStripMenuFile_CloseApp.PerformClick()
                                                       End Sub
                                    t.Start()
                                End Sub
            Application.Run(f)
        End If
    End Sub
End Module
