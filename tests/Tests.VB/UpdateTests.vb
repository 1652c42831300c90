Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports TELTATRA.PELSALIA.Services.Config

''' <summary>
''' The update decision of Update against an update server on a free port that serves a test folder,
''' found through the setting UpdatePath.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder, and Dispose deletes it with all its contents.
    ''' </summary>
    Private ReadOnly Folder As String = Start.NewFolder()
    Private ReadOnly VersionFolder As String
    ''' <summary>
    ''' The port is chosen once per instance by GetFreePort, and HttpListener requires the trailing
    ''' slash on a prefix.
    ''' </summary>
    Private ReadOnly ServerUrl As String = $"http://127.0.0.1:{GetFreePort()}/"
    Private ReadOnly Listener As New HttpListener()

    Public Sub New()
        Dim Version As Version = SimplyShipping.Update.GetApplicationProductVersion()
        ' Major and minor are joined without a separator, so version 3.4 gives "update/v34". The
        ' tests put their server files in this folder.
        VersionFolder = Path.Combine(Folder, "update", $"v{Version.Major}{Version.Minor}")
        Directory.CreateDirectory(VersionFolder)
        Listener.Prefixes.Add(ServerUrl)
        Listener.Start()
        ' Serve loops only while the listener is listening, so Start must come first. The thread
        ' runs in the background so it cannot keep the test process alive.
        Call New Thread(AddressOf Serve) With {.IsBackground = True}.Start()
        ' Setting this last points the code under test at the running server.
        AppConfiguration.GetInstance().UpdatePath = ServerUrl
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function GetFreePort() As Integer
        ' Port 0 lets the system choose a free port. The listener is stopped at once so the port
        ' can be used elsewhere.
        Dim PortListener As New TcpListener(IPAddress.Loopback, 0)
        PortListener.Start()
        GetFreePort = CType(PortListener.LocalEndpoint, IPEndPoint).Port
        PortListener.Stop()
    End Function

    ''' <summary>
    ''' Answers GET and HEAD with the files of the test folder, 404 for others.
    ''' </summary>
    Private Sub Serve()
        Do While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                ' GetContext throws once Dispose closes the listener, and the catch then ends the
                ' thread.
                Context = Listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            ' The URL path maps onto the test folder, for example
            ' /update/v34/LastRevisionUpdate.txt becomes Folder/update/v34/LastRevisionUpdate.txt.
            Dim FileName As String = Path.Combine(Folder, Context.Request.Url.AbsolutePath.TrimStart("/"c))
            If Not File.Exists(FileName) Then
                Context.Response.StatusCode = 404
            ElseIf Context.Request.HttpMethod = "HEAD" Then
                ' HEAD gets only the length and no body, which is enough to show the file exists.
                Context.Response.ContentLength64 = New FileInfo(FileName).Length
            Else
                Dim Content As Byte() = File.ReadAllBytes(FileName)
                Context.Response.ContentLength64 = Content.Length
                Context.Response.OutputStream.Write(Content, 0, Content.Length)
            End If
            ' Closing sends the response, with status 200 unless 404 was set above.
            Context.Response.Close()
        Loop
    End Sub

    <Fact>
    Public Sub PackageInTheFolderOfTheInstalledVersionIsAMajorOrMinorUpdate()
        File.WriteAllText(Path.Combine(VersionFolder, "SimplyShipping_Update.exe"), "MZ")

        Assert.True(SimplyShipping.Update.IsMajorOrMinorUpdateAvailable())
        Assert.Equal($"{ServerUrl}update/{Path.GetFileName(VersionFolder)}/", SimplyShipping.Update.GetRemoteUpdatePath())
    End Sub

    <Fact>
    Public Sub EmptyRevisionFileAndNoPackageMeanNoUpdate()
        ' An empty revision file with no package counts as neither kind of update.
        File.WriteAllText(Path.Combine(VersionFolder, "LastRevisionUpdate.txt"), "")

        Assert.False(SimplyShipping.Update.IsMajorOrMinorUpdateAvailable())
        Assert.False(SimplyShipping.Update.IsRevisionUpdateAvailable())
    End Sub

    <Fact>
    Public Sub RevisionFileNamesTheFolderOfTheRevisionUpdate()
        ' The file's text, with its line break trimmed, names the folder under update/ that the
        ' revision path points to.
        File.WriteAllText(Path.Combine(VersionFolder, "LastRevisionUpdate.txt"), "3.4.243.0" & vbCrLf)

        Assert.False(SimplyShipping.Update.IsMajorOrMinorUpdateAvailable())
        Assert.True(SimplyShipping.Update.IsRevisionUpdateAvailable())
        Assert.Equal($"{ServerUrl}update/3.4.243.0/", SimplyShipping.Update.GetRemoteUpdatePath(True))
    End Sub

    <Fact>
    Public Sub UnreachableServerMeansNoUpdate()
        File.WriteAllText(Path.Combine(VersionFolder, "SimplyShipping_Update.exe"), "MZ")
        ' Nothing listens on this new port, so the package written above cannot be reached.
        AppConfiguration.GetInstance().UpdatePath = $"http://127.0.0.1:{GetFreePort()}/"

        Assert.False(SimplyShipping.Update.IsMajorOrMinorUpdateAvailable())
        Assert.False(SimplyShipping.Update.IsRevisionUpdateAvailable())
    End Sub

End Class
