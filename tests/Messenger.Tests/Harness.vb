Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports Xunit

''' <summary>
''' The messenger's windows all live on one UI thread, as in the program: tests run their steps on
''' it with Run and wait for what the program does with WaitFor, while that thread keeps pumping.
''' </summary>
Public Module UI
    Private Marshal As Control
    Private Loop_ As Thread

    Private Sub Start()
        Dim Ready As New ManualResetEvent(False)
        Loop_ = New Thread(Sub()
                                Marshal = New Control
                                Marshal.CreateControl()
                                Dim Handle As IntPtr = Marshal.Handle
                                Ready.Set()
                                Application.Run()
                            End Sub)
        Loop_.IsBackground = True
        Loop_.SetApartmentState(ApartmentState.STA)
        Loop_.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Ends the UI thread before the test process ends. Otherwise Mono aborts it at exit, the
    ''' program's unhandled-exception window opens on it, and the process never ends.
    ''' </summary>
    Public Sub [Stop]()
        If Marshal Is Nothing Then Return
        Marshal.BeginInvoke(New MethodInvoker(AddressOf Application.ExitThread))
        Loop_.Join(10000)
    End Sub

    Public Function Run(Of T)(ByVal Work As Func(Of T)) As T
        If Marshal Is Nothing Then Start()
        Return CType(Marshal.Invoke(Work), T)
    End Function

    Public Sub Run(ByVal Work As Action)
        Run(Function()
                Work()
                Return True
            End Function)
    End Sub

    ''' <summary>Waits until the condition, checked on the UI thread, holds.</summary>
    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal What As String = "condition", Optional ByVal Seconds As Integer = 20)
        Dim Limit As Date = Now.AddSeconds(Seconds)
        While Not Run(Condition)
            If Now > Limit Then Throw New TimeoutException("timed out waiting for " & What & "; open: " & Run(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name & " " & f.Text))))
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>Calls a form's own (private) handler or method by name, as its event would.</summary>
    Public Function Raise(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Run(Function() Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, Args))
    End Function

    ''' <summary>Calls a handler after the current step, for those that show a modal window.</summary>
    Public Sub Later(ByVal Target As Control, ByVal Name As String, ParamArray Args() As Object)
        Run(Sub() Target.BeginInvoke(New Action(Sub() Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, Args))))
    End Sub

    ''' <summary>The open form of that name (a message box, a chat, …), or Nothing.</summary>
    Public Function OpenForm(ByVal Name As String) As Form
        Return Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = Name AndAlso f.Visible))
    End Function

    ''' <summary>The file the browser stand-in (stubs/browser, first on the PATH) writes each address it opens to.</summary>
    Public ReadOnly Opened As String = Path.Combine(Path.GetTempPath(), "xdg-open-" & Process.GetCurrentProcess.Id & ".log")

    ''' <summary>The addresses the browser stand-in was given since the last call.</summary>
    Public Function Browsed(Optional ByVal Count As Integer = 1) As String()
        Dim Limit As Date = Now.AddSeconds(20)
        Do
            Dim Lines As String() = If(File.Exists(Opened), File.ReadAllLines(Opened), New String() {})
            If Lines.Length >= Count Then
                File.Delete(Opened)
                Return Lines
            End If
            If Now > Limit Then Throw New TimeoutException("the browser got " & Lines.Length & " of " & Count & " addresses")
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>The program's message box's two lines once one shows; the box is closed.</summary>
    Public Function MessageText() As String
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, "the message box")
        Dim Box As WebReference.Form_MessageBox = CType(OpenForm("Form_MessageBox"), WebReference.Form_MessageBox)
        Return Run(Function()
                       Dim Text As String = Box.Description_Label1.Text & " " & Box.Description_Label2.Text
                       Box.Close()
                       Return Text
                   End Function)
    End Function
End Module

''' <summary>
''' The server stand-in, started once for all messenger tests on two free ports; the messenger finds
''' its TCP port through its registry settings and its web service through its setting's URL.
''' </summary>
Public Class ServerFixture
    Implements IDisposable

    Public ReadOnly Port, HttpPort As Integer
    Private ReadOnly Server As Process
    Private ReadOnly Output As New StringBuilder

    Public Sub New()
        Port = FreePort()
        HttpPort = FreePort()
        Dim Info As New ProcessStartInfo(Path.Combine(Path.GetDirectoryName(GetType(ServerFixture).Assembly.Location), "MessengerServer.exe"), Port & " " & HttpPort)
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Server = Process.Start(Info)
        AddHandler Server.OutputDataReceived, Sub(s, e)
                                                  SyncLock Output
                                                      Output.AppendLine(e.Data)
                                                  End SyncLock
                                              End Sub
        Server.BeginOutputReadLine()
        ' Ready once it says so (a busy machine may take a while to start it).
        Dim Limit As Date = Now.AddSeconds(90)
        While Not Log().Contains("TCP listening")
            If Server.HasExited OrElse Now > Limit Then Throw New InvalidOperationException("server stand-in did not start: " & Log())
            Thread.Sleep(100)
        End While
        ' The browser stand-in first on the PATH, writing to Opened.
        Dim Browser As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ServerFixture).Assembly.Location), "..", "..", "..", "..", "stubs", "browser"))
        Environment.SetEnvironmentVariable("PATH", Browser & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Opened)
        WebReference.My.MySettings.Default("FirstEIP_Messenger_WebReference_MessengerWebService") = "http://127.0.0.1:" & HttpPort & "/MessengerWebService.asmx"
        WebReference.WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerServerIP", "127.0.0.1")
        WebReference.WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerServerPortNo", Port)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Function

    ''' <summary>What the server logged so far (one line per request and reply).</summary>
    Public Function Log() As String
        SyncLock Output
            Return Output.ToString
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The messenger's socket is closed first, so the server's end raises no lost-connection box.
        Run(Sub() If WebReference.MyInfo.LoginFlag Then WebReference.My.MyProject.Forms.Form_Main.Socket.Close())
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
        UI.Stop()
    End Sub
End Class

<CollectionDefinition("Messenger")>
Public Class MessengerCollection
    Implements ICollectionFixture(Of ServerFixture)
End Class

''' <summary>
''' A colleague's client speaking the wire protocol (Class_Socket's framing), for what another user
''' must see or send.
''' </summary>
Public Class Peer
    Implements IDisposable

    Private ReadOnly Client As TcpClient
    Private ReadOnly Received As New List(Of String)
    Private Pending As New List(Of Byte)

    Public Sub New(ByVal Port As Integer, ByVal ID As String, ByVal Password As String)
        Client = New TcpClient("127.0.0.1", Port)
        Dim Reader As New Thread(AddressOf Read)
        Reader.IsBackground = True
        Reader.Start()
        Send("AB" & ID & Chr(2) & WebReference.MD5Encode(Password) & Chr(2) & "ALV01")
        Expect("AB")
    End Sub

    Private Sub Read()
        Dim Buffer(65535) As Byte
        Try
            Do
                Dim Count As Integer = Client.GetStream.Read(Buffer, 0, Buffer.Length)
                If Count = 0 Then Exit Do
                For i As Integer = 0 To Count - 1
                    If Buffer(i) = &H7F Then
                        SyncLock Received
                            Received.Add(Encoding.UTF8.GetString(Pending.ToArray))
                        End SyncLock
                        Pending.Clear()
                    Else
                        Pending.Add(Buffer(i))
                    End If
                Next
            Loop
        Catch
        End Try
    End Sub

    Public Sub Send(ByVal Payload As String)
        Dim Frame As Byte() = Encoding.UTF8.GetBytes("MC" & Payload).Concat({CByte(&H7F)}).ToArray
        Client.GetStream.Write(Frame, 0, Frame.Length)
    End Sub

    ''' <summary>Waits for the next reply or push with that code and returns it from its result character on.</summary>
    Public Function Expect(ByVal Code As String, Optional ByVal Seconds As Integer = 20, Optional ByVal Containing As String = "") As String
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do
            SyncLock Received
                Dim Index As Integer = Received.FindIndex(Function(m) m.StartsWith("MS" & Code) AndAlso m.Contains(Containing))
                If Index >= 0 Then
                    Dim Message As String = Received(Index)
                    Received.RemoveRange(0, Index + 1)
                    Return Message.Substring(4)
                End If
            End SyncLock
            If Now > Limit Then Throw New TimeoutException("no MS" & Code)
            Thread.Sleep(50)
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Client.Close()
    End Sub
End Class
