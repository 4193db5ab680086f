' Stand-in for CrashReporter.NET (crash report): shows the report and keeps it as a text file; nothing is mailed.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace CrashReporterDotNET

    Public Class DoctorDumpSettings
        Public Property ApplicationID As Guid
    End Class

    Public Class ReportCrash
        Private ReadOnly m_ToEmail As String

        Public Sub New(toEmail As String)
            m_ToEmail = toEmail
        End Sub

        ''' <summary>
        ''' Kept only: this report has no screenshot.
        ''' </summary>
        Public Property ShowScreenshotTab As Boolean

        ''' <summary>
        ''' Kept only: nothing is sent to a crash-report service.
        ''' </summary>
        Public Property DoctorDumpSettings As DoctorDumpSettings

        ''' <summary>
        ''' Writes the report (program, time, the exception's message and stack trace) to
        ''' &lt;temp folder&gt;/CrashReports/crash_&lt;time&gt;.txt (Path.GetTempPath(), e.g. /tmp) and shows it
        ''' in a dialog.
        ''' </summary>
        Public Sub Send(exception As Exception)
            Dim program As AssemblyName = Assembly.GetCallingAssembly().GetName()
            Dim report As String = "Program: " & program.Name & " " & program.Version.ToString & vbCrLf &
                                   "Time: " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbCrLf &
                                   "Report address: " & m_ToEmail & vbCrLf & vbCrLf &
                                   exception.ToString & vbCrLf
            Dim folder As String = Path.Combine(Path.GetTempPath(), "CrashReports")
            Directory.CreateDirectory(folder)
            Dim reportFile As String = Path.Combine(folder, "crash_" & DateTime.Now.ToString("yyyy-MM-dd_HH-mm-ss-fff") & ".txt")
            File.WriteAllText(reportFile, report)

            Using dialog As New Form With {.Text = program.Name & " - crash report", .Size = New Drawing.Size(700, 450),
                                           .StartPosition = FormStartPosition.CenterScreen}
                Dim text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                              .WordWrap = False, .Dock = DockStyle.Fill, .Text = report}
                Dim note As New Label With {.Dock = DockStyle.Top, .Height = 40,
                                            .Text = "The program has met an error it cannot handle. This report has been saved to:" & vbCrLf & reportFile}
                Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                dialog.Controls.AddRange(New Control() {text, note, ok})
                dialog.AcceptButton = ok
                dialog.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace
