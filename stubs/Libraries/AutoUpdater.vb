' Stand-in for AutoUpdater.NET (update check): reads the update feed and reports whether it offers a newer version.
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml

Namespace AutoUpdaterDotNET

    Public Delegate Sub CheckForUpdateEventHandler(args As UpdateInfoEventArgs)

    Public Class UpdateInfoEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' True when the feed's version is newer than the running program's.
        ''' </summary>
        Public Property IsUpdateAvailable As Boolean

        ''' <summary>
        ''' The version the feed offers, as written there (e.g. "1.2.3.4").
        ''' </summary>
        Public Property CurrentVersion As String

        ''' <summary>
        ''' Set when the feed could not be downloaded or read.
        ''' </summary>
        Public Property [Error] As Exception

        Friend Property DownloadURL As String
    End Class

    Public NotInheritable Class AutoUpdater

        ''' <summary>
        ''' Raised with the result of a check; with no handler the user is told of a newer version.
        ''' </summary>
        Public Shared Event CheckForUpdateEvent As CheckForUpdateEventHandler

        ''' <summary>
        ''' Checks the feed (an XML file with item/version and item/url) in the background; the
        ''' result comes back on the calling (UI) thread, so a handler added right after Start is
        ''' called.
        ''' </summary>
        Public Shared Sub Start(appCastUrl As String)
            Dim context As SynchronizationContext = SynchronizationContext.Current
            Dim running As Version = Assembly.GetCallingAssembly().GetName().Version
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim args As UpdateInfoEventArgs = Check(appCastUrl, running)
                    If context Is Nothing Then
                        Report(args)
                    Else
                        context.Post(Sub(s) Report(args), Nothing)
                    End If
                End Sub)
        End Sub

        Private Shared Function Check(appCastUrl As String, running As Version) As UpdateInfoEventArgs
            Dim args As New UpdateInfoEventArgs
            Try
                Dim feed As New XmlDocument
                Using client As New WebClient, stream = client.OpenRead(appCastUrl)
                    feed.Load(stream)
                End Using
                Dim item As XmlNode = feed.SelectSingleNode("//item")
                args.CurrentVersion = item("version").InnerText.Trim
                If item("url") IsNot Nothing Then args.DownloadURL = item("url").InnerText.Trim
                args.IsUpdateAvailable = New Version(args.CurrentVersion) > running
            Catch ex As Exception
                args.Error = ex
            End Try
            Return args
        End Function

        Private Shared Sub Report(args As UpdateInfoEventArgs)
            If CheckForUpdateEventEvent IsNot Nothing Then
                RaiseEvent CheckForUpdateEvent(args)
            ElseIf args.Error Is Nothing AndAlso args.IsUpdateAvailable Then
                MessageBox.Show("Version " & args.CurrentVersion & " is available." & vbCrLf & "Download: " & args.DownloadURL,
                                "Update available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub
    End Class

End Namespace
