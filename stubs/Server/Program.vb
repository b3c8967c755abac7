' STAND-IN, not part of the product: replaces the Alvivio Messenger server and its web service,
' which can't be had. It was written from what the messenger (001_WebReference) sends and parses
' (shared reference protocol.md), so that the messenger can log in and be used on this machine:
'  - TCP on 127.0.0.1:<port> (default 38000): the messenger's server. Frames as Class_Socket.vb
'    makes and reads them: client UTF8("MC" + payload) + 7F, server UTF8("MS" + code(2) +
'    result(1) + data) + 7F. Logins are checked against directory.xml; presence, chat, typing,
'    file transfer and memos are relayed between the connected messengers.
'  - HTTP on 127.0.0.1:<httpPort> (default 38080): the SOAP web service
'    /MessengerWebService.asmx (GetImageURL only), the photos /member/<EmpSeqNo>/<file>, the
'    update file /update/<file> and two small pages /company/ and /groupware/.
' Start: mono bin/Debug/MessengerServer.exe [tcpPort [httpPort [dataFile]]]
' It prints one line per request and reply on stdout.
Imports System.IO
Imports System.Text

Public Module Program

    Private ReadOnly LogGate As New Object

    Public Function Main(ByVal Args() As String) As Integer
        Dim TcpPort As Integer = 38000
        Dim HttpPort As Integer = 38080
        Dim DataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "directory.xml")

        Console.OutputEncoding = New UTF8Encoding(False)
        Try
            If Args.Length > 0 Then TcpPort = CInt(Args(0))
            If Args.Length > 1 Then HttpPort = CInt(Args(1))
            If Args.Length > 2 Then DataFile = Args(2)
        Catch ex As Exception
            Console.Error.WriteLine("usage: MessengerServer.exe [tcpPort [httpPort [dataFile]]]")
            Return 2
        End Try

        Try
            Dim WebRoot As String = "http://127.0.0.1:" & HttpPort
            Dim Data As DirectoryData = DirectoryData.Load(DataFile, WebRoot)
            Dim Server As New MessengerServer(Data, WebRoot)
            Dim Web As New WebService(Server, HttpPort)

            Log("data " & Path.GetFullPath(DataFile) & ": " & Data.Users.Count & " users, " & Data.Groups.Count & " groups")
            Web.Start()
            Log("HTTP listening on " & WebRoot & "/ (SOAP " & WebRoot & "/MessengerWebService.asmx)")
            Server.Start(TcpPort)
            Log("TCP listening on 127.0.0.1:" & TcpPort)
            Server.AcceptLoop()
            Return 0
        Catch ex As Exception
            Log("fatal: " & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>One flushed line on stdout.</summary>
    Public Sub Log(ByVal Text As String)
        SyncLock LogGate
            Console.Out.WriteLine(Format(Now, "HH:mm:ss.fff") & " " & Text)
            Console.Out.Flush()
        End SyncLock
    End Sub

    ''' <summary>A message made readable for the log: separators shown, long data cut.</summary>
    Public Function Shown(ByVal Text As String) As String
        Dim Result As String = Text
        If Result.Length > 240 Then Result = Result.Substring(0, 240) & "…(" & Text.Length & " chars)"
        Return Result.Replace(ChrW(2), "␂").Replace(ChrW(3), "␃").Replace(vbCr, "\r").Replace(vbLf, "\n")
    End Function

End Module
