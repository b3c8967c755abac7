Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>
''' Started by the updater as "Alvivio Messenger.exe": writes its argument to started.txt beside it.
''' </summary>
Public Module FakeMessenger
    Public Sub Main(ByVal Args As String())
        ' Arguments are joined with spaces, so a start with no arguments writes an empty file,
        ' which the download test expects as "".
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "started.txt"), String.Join(" ", Args))
    End Sub
End Module

''' <summary>
''' Runs the built updater the way the messenger starts it: "Update:&lt;url&gt;" in the folder that
''' holds "Alvivio Messenger.exe".
''' </summary>
Public Class UpdaterTests

    ''' <summary>
    ''' xUnit creates a class instance per test, so each test gets its own GUID-named folder.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "updater-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Appending a three-letter tag to these bytes lets Tail tell the old and new builds apart.
    ''' </summary>
    Private ReadOnly Self As Byte() = File.ReadAllBytes(GetType(UpdaterTests).Assembly.Location)

    Private Function Messenger() As String
        Return Path.Combine(Folder, "Alvivio Messenger.exe")
    End Function

    ''' <summary>Lays out the folder with an old messenger that ends in "OLD" and runs the updater.</summary>
    Private Function RunUpdater(ByVal ParamArray Args As String()) As Integer
        Directory.CreateDirectory(Folder)
        Dim Here As String = Path.GetDirectoryName(GetType(UpdaterTests).Assembly.Location)
        ' The trailing "*" also copies files whose names extend the updater's, such as a .config
        ' beside it.
        For Each Name As String In Directory.GetFiles(Here, "Alvivio Messenger Update.exe*").Concat(Directory.GetFiles(Here, "System.*.dll"))
            File.Copy(Name, Path.Combine(Folder, Path.GetFileName(Name)))
        Next
        File.WriteAllBytes(Messenger, Self.Concat(Text.Encoding.ASCII.GetBytes("OLD")).ToArray)
        ' Each argument is wrapped in double quotes so a URL survives as one argument; with no
        ' arguments the command line is empty.
        Dim Info As New ProcessStartInfo(Path.Combine(Folder, "Alvivio Messenger Update.exe"), String.Join(" ", Args.Select(Function(a) """" & a & """")))
        Info.UseShellExecute = False
        Dim Updater As Process = Process.Start(Info)
        ' A hung updater fails the test after 60 seconds instead of blocking it.
        Assert.True(Updater.WaitForExit(60000), "the updater did not end")
        Return Updater.ExitCode
    End Function

    Private Function Started() As String
        Dim Marker As String = Path.Combine(Folder, "started.txt")
        ' Polls for about 10 seconds (100 tries of 100 ms), since the marker may appear after the
        ' updater exits; returns Nothing if it never shows.
        For i As Integer = 1 To 100
            If File.Exists(Marker) Then Return File.ReadAllText(Marker)
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    Private Shared Function Tail(ByVal Data As Byte()) As String
        ' Reads the last three bytes, "OLD" or "NEW"; Data must hold at least three bytes.
        Return Text.Encoding.ASCII.GetString(Data, Data.Length - 3, 3)
    End Function

    ''' <summary>Serves one path on a free local port; every other path is 404.</summary>
    Private Shared Function Serve(ByVal Content As Byte(), ByRef Url As String) As HttpListener
        ' Port 0 makes the OS pick a free port, which is released and then reused for the
        ' HttpListener prefix.
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Url = "http://127.0.0.1:" & Port & "/"
        ' Answers requests one at a time; GetContext throws once the listener is closed, and the
        ' Catch ends the loop.
        Threading.Tasks.Task.Run(Sub()
                                     While Listener.IsListening
                                         Try
                                             Dim Context As HttpListenerContext = Listener.GetContext()
                                             If Context.Request.Url.AbsolutePath = "/new.exe" Then
                                                 Context.Response.ContentLength64 = Content.Length
                                                 Context.Response.OutputStream.Write(Content, 0, Content.Length)
                                             Else
                                                 Context.Response.StatusCode = 404
                                             End If
                                             Context.Response.Close()
                                         Catch
                                             Exit While
                                         End Try
                                     End While
                                 End Sub)
        Return Listener
    End Function

    <Fact>
    Public Sub Download_replaces_the_messenger_and_starts_the_new_one()
        Dim Url As String = ""
        Dim NewBuild As Byte() = Self.Concat(Text.Encoding.ASCII.GetBytes("NEW")).ToArray
        Using Server As HttpListener = Serve(NewBuild, Url)
            RunUpdater("Update:" & Url & "new.exe")
        End Using
        ' An empty marker means the new build was started with no arguments.
        Assert.Equal("", Started())
        Assert.Equal("NEW", Tail(File.ReadAllBytes(Messenger)))
        Assert.False(File.Exists(Path.Combine(Folder, "Alvivio Messenger Update.Dat")))
    End Sub

    <Fact>
    Public Sub Missing_file_starts_the_old_messenger_with_NoUpdate()
        Dim Url As String = ""
        Using Server As HttpListener = Serve(New Byte() {}, Url)
            RunUpdater("Update:" & Url & "missing.exe")
        End Using
        Assert.Equal("NoUpdate", Started())
        Assert.Equal("OLD", Tail(File.ReadAllBytes(Messenger)))
    End Sub

    <Fact>
    Public Sub Nothing_listening_starts_the_old_messenger_with_NoUpdate()
        Dim Url As String = ""
        ' Starting then closing the server yields a URL whose port no longer accepts connections.
        Serve(New Byte() {}, Url).Close()
        RunUpdater("Update:" & Url & "new.exe")
        Assert.Equal("NoUpdate", Started())
    End Sub

    <Fact>
    Public Sub Without_an_argument_the_updater_ends_at_once()
        ' With no arguments, the updater must neither start the messenger nor leave the .Dat file.
        RunUpdater()
        Assert.False(File.Exists(Path.Combine(Folder, "Alvivio Messenger Update.Dat")))
        Assert.False(File.Exists(Path.Combine(Folder, "started.txt")))
    End Sub

End Class
