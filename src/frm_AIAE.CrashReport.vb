Imports CrashReporter
Imports AutoUpdaterDotNET

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements ASToFra.Interfaces.IReceiveObjectChanged
    Implements ASToFra.Interfaces.ITransmitObjectChanged
    Implements ASToFra.Interfaces.IReceiveEventLogMessage


    ''' <summary>
    ''' Shared, so any code can report an exception without a form instance.
    ''' </summary>
    Public Shared Sub SendReport(ByVal exception As Exception)
        ' A new reporter is built on every call, so no settings carry over from one report to the
        ' next.
        Dim CrashMailer As New CrashReporterDotNET.ReportCrash("crash.reports@mailhost.example") With {.ShowScreenshotTab = True}

        ' These settings are assigned before Send is called, so the report goes out with them.
        CrashMailer.DoctorDumpSettings = New CrashReporterDotNET.DoctorDumpSettings With {
        .ApplicationID = New Guid("00000000-0000-0000-0000-000000000000")
        }

        ' No Try block surrounds this call, so any exception thrown while sending reaches the
        ' caller.
        CrashMailer.Send(exception)
    End Sub

End Class
