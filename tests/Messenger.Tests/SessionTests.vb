' Covers the login life cycle of the shared main window: log in, failed logins, saved fields and
' auto-login, log out, forced logout, lost connection, the update check and the periodic counts.
' LogIn and MainWindow bring the default Form_Main to its login panel and fill it. Peer clients
' watch the presence pushes or log in as the same user. Extra server processes on free ports can
' be killed or given changed data. Tests that change the server port, web service URL, registry
' keys or saved-login boxes put them back in Finally blocks, so later tests in the Messenger
' collection start from the usual state.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports WebReference
Imports Xunit

''' <summary>
''' The session jobs: log in, failed logins, the saved login fields and auto-login, log out,
''' forced logout, lost connection, the update check and the 60-second AA/PR requests.
''' </summary>
<Collection("Messenger")>
Public Class SessionTests
    Private ReadOnly Server As ServerFixture

    Public Sub New(ByVal Server As ServerFixture)
        Me.Server = Server
    End Sub

    ''' <summary>The main window, shown, with the login panel up (logging out first if needed).</summary>
    Public Shared Function MainWindow() As Form_Main
        ' My.Forms gives the default instance, so every test works on the same window object.
        Dim Main As Form_Main = Run(Function() WebReference.My.MyProject.Forms.Form_Main)
        Run(Sub() Main.Show())
        ' Logs out only when a session is active, so MainWindow can be called as a reset at any
        ' point.
        If Run(Function() MyInfo.LoginFlag) Then
            Raise(Main, "MainMenu_로그아웃_Click", Main.MainMenu_로그아웃, EventArgs.Empty)
            WaitFor(Function() Main.LoginPanel.Visible, "logout")
            ' The closed socket's last receive ends (on its own thread) before a new login starts.
            Threading.Thread.Sleep(500)
        End If
        Return Main
    End Function

    ''' <summary>Types the ID and password into the login panel and releases the login button.</summary>
    Public Shared Function LogIn(ByVal ID As String, ByVal Password As String) As Form_Main
        Dim Main As Form_Main = MainWindow()
        Run(Sub()
                Main.LoginID.Text = ID
                Main.LoginPassword.Text = Password
            End Sub)
        ' Login is started by the button's MouseUp handler, which is the one raised here.
        Raise(Main, "LoginButton_MouseUp", Main.LoginButton, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Return Main
    End Function

    ''' <summary>A user's click on a control (a check box toggles, then its Click is raised).</summary>
    Private Shared Sub Click(ByVal Target As Control)
        ' OnClick is protected, so it is reached through reflection with NonPublic. For a check
        ' box this runs the toggle before Click, which raising only the handler would skip.
        Run(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {EventArgs.Empty}))
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system pick an unused port. Stopping the listener frees it again for the
        ' caller.
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Function

    ''' <summary>One more server stand-in on ports of its own, for the jobs that stop it or change its data.</summary>
    Private Shared Function StartServer(ByVal Port As Integer, ByVal Log As Text.StringBuilder, Optional ByVal DataFile As String = Nothing) As Process
        ' Arguments are the given port, then a second free port, then the data file in quotes when
        ' one is given.
        Dim Info As New ProcessStartInfo(Path.Combine(Path.GetDirectoryName(GetType(ServerFixture).Assembly.Location), "MessengerServer.exe"), Port & " " & FreePort())
        If DataFile IsNot Nothing Then Info.Arguments &= " """ & DataFile & """"
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Dim Started As Process = Process.Start(Info)
        ' Output lines arrive on another thread, so appends to the shared builder are locked.
        AddHandler Started.OutputDataReceived, Sub(s, e)
                                                   SyncLock Log
                                                       Log.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        Started.BeginOutputReadLine()
        ' The process counts as ready once it has printed "TCP listening".
        WaitFor(Function() Log.ToString.Contains("TCP listening"), "the other server")
        Return Started
    End Function

    <Fact>
    Public Sub Log_in_shows_the_trees_and_tells_a_colleague()
        Using Colleague As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogIn("hong", "hong1234")
            WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
            ' A logged-in colleague gets AE with the user's ID and "1"; on logout the same push
            ' carries "0".
            Assert.Equal("hong" & Chr(2) & "1", Colleague.Expect("AE").Substring(1))
            Run(Sub()
                    Assert.Contains("홍길동", Main.MyName.Text)
                    ' The company tree must show its root node once logged in.
                    Assert.Contains(Main.CompanyTree.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith("알비비오 ("))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Unknown_ID_and_wrong_password_leave_the_login_screen()
        Dim Main As Form_Main = LogIn("nobody", "x")
        ' The test never closes this box; it has to close by itself before the next login is
        ' typed.
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, "the message box")
        Assert.Contains("아이디가 존재하지 않습니다", Run(Function() CType(OpenForm("Form_MessageBox"), Form_MessageBox).Description_Label2.Text))
        WaitFor(Function() OpenForm("Form_MessageBox") Is Nothing, "the box to close")
        LogIn("hong", "wrong")
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, "the message box")
        Assert.Contains("비밀번호가 틀립니다", Run(Function() CType(OpenForm("Form_MessageBox"), Form_MessageBox).Description_Label2.Text))
        WaitFor(Function() OpenForm("Form_MessageBox") Is Nothing, "the box to close")
        Run(Sub() Assert.True(Main.LoginPanel.Visible))
    End Sub

    <Fact>
    Public Sub Log_out_from_the_menu_and_the_tray_shows_the_colleague_offline()
        Dim Main As Form_Main = MainWindow()
        Using Colleague As New Peer(Server.Port, "kim", "kim1234")
            ' Both menu items must log out. Each pass logs in again first and checks both presence
            ' pushes.
            For Each Item As ToolStripMenuItem In {Main.MainMenu_로그아웃, Main.TrayPopupMenu_로그아웃}
                LogIn("hong", "hong1234")
                WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
                Assert.Equal("hong" & Chr(2) & "1", Colleague.Expect("AE").Substring(1))
                Run(Sub() Item.PerformClick())
                Assert.Equal("hong" & Chr(2) & "0", Colleague.Expect("AE").Substring(1))
                ' After logout, the tray menu's login item is enabled again.
                Run(Sub() Assert.True(Main.LoginPanel.Visible AndAlso Main.TrayPopupMenu_로그인.Enabled))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Log_in_from_the_tray_brings_back_the_login_screen()
        Dim Main As Form_Main = MainWindow()
        ' Hiding the window first shows that the tray's login item brings it back with the login
        ' panel.
        Run(Sub() Main.Hide())
        Run(Sub() Main.TrayPopupMenu_로그인.PerformClick())
        Run(Sub() Assert.True(Main.Visible AndAlso Main.LoginPanel.Visible))
    End Sub

    <Fact>
    Public Sub Saved_fields_fill_the_login_screen_and_log_in_at_the_next_start()
        Dim Main As Form_Main = MainWindow()
        Try
            ' Only unticked boxes are clicked, so all three end ticked whatever state they started
            ' in.
            For Each Box As CheckBox In {Main.OFFICECODESaveCheckBox, Main.IDSaveCheckBox, Main.AutoLoginCheckBox}
                If Not Run(Function() Box.Checked) Then Click(Box)
            Next
            Run(Sub() Main.OfficeId.Text = "ALV01")
            LogIn("hong", "hong1234")
            WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
            ' Logging out keeps what was saved, so the Load below can read it back.
            MainWindow()
            ' The next start: empty boxes, then the form's own Load reads what was saved.
            Run(Sub()
                    Main.OfficeId.Text = ""
                    Main.LoginID.Text = ""
                    Main.LoginPassword.Text = ""
                End Sub)
            ' Raising Load on the emptied form imitates the next program start.
            Raise(Main, "MessengerMain_Load", Main, EventArgs.Empty)
            Run(Sub() Assert.Equal("ALV01", Main.OfficeId.Text))
            ' The saved auto-login logs in without the button.
            WaitFor(Function() Not Main.LoginPanel.Visible, "the auto-login")
            Run(Sub() Assert.Contains("홍길동", Main.MyName.Text))
        Finally
            ' Auto-login is turned off so a later Load does not log in by itself.
            If Run(Function() Main.AutoLoginCheckBox.Checked) Then Click(Main.AutoLoginCheckBox)
            MainWindow()
        End Try
    End Sub

    <Fact>
    Public Sub Unticked_fields_are_not_filled_at_the_next_start()
        Dim Main As Form_Main = MainWindow()
        Try
            For Each Box As CheckBox In {Main.OFFICECODESaveCheckBox, Main.IDSaveCheckBox, Main.AutoLoginCheckBox}
                ' Every ticked box is unticked, so nothing is saved for the Load below.
                If Run(Function() Box.Checked) Then Click(Box)
            Next
            Run(Sub()
                    Main.OfficeId.Text = ""
                    Main.LoginID.Text = "typed"
                End Sub)
            Raise(Main, "MessengerMain_Load", Main, EventArgs.Empty)
            Run(Sub()
                    Assert.Equal("typed", Main.LoginID.Text)
                    Assert.Equal("", Main.OfficeId.Text)
                    Assert.False(Main.OFFICECODESaveCheckBox.Checked OrElse Main.IDSaveCheckBox.Checked OrElse Main.AutoLoginCheckBox.Checked)
                    ' A hidden LoggingPanel shows that no automatic login was started.
                    Assert.False(Main.LoggingPanel.Visible)
                End Sub)
        Finally
            ' Click toggles, and the loop above left both boxes unticked, so these two clicks tick
            ' them again.
            Click(Main.OFFICECODESaveCheckBox)
            Click(Main.IDSaveCheckBox)
        End Try
    End Sub

    <Fact>
    Public Sub The_same_ID_logging_in_elsewhere_logs_this_one_out()
        Dim Main As Form_Main = LogIn("hong", "hong1234")
        WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
        ' A second login with the same ID from a peer makes the server force this window out.
        Using Elsewhere As New Peer(Server.Port, "hong", "hong1234")
            Assert.Contains("강제 로그 아웃 되었습니다.", MessageText())
            Run(Sub() Assert.True(Main.LoginPanel.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub A_stopped_server_and_a_missing_one_show_their_messages()
        Dim Log As New Text.StringBuilder
        Dim Port As Integer = FreePort()
        Dim Other As Process = StartServer(Port, Log)
        ' The web service URL is kept so the Finally block can restore it.
        Dim WebService As String = Run(Function() WebReference.My.MySettings.Default.FirstEIP_Messenger_WebReference_MessengerWebService)
        ' The window's first Load reads the port from the registry, so it comes before the change.
        Dim Main As Form_Main = MainWindow()
        Try
            ' Logins now go to the extra server, which the test can kill.
            Run(Sub() MessengerServerPortNo = Port)
            LogIn("hong", "hong1234")
            WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
            ' Killing the server drops the open connection, which the window reports before
            ' showing the login panel again.
            Other.Kill()
            Assert.Contains("서버와 연결이 끊겼습니다.", MessageText())
            Run(Sub() Assert.True(Main.LoginPanel.Visible))
            LogIn("hong", "hong1234")
            ' With nothing listening on that port, the login cannot connect at all.
            Assert.Contains("서버에 접속할 수 없습니다.", MessageText())
            ' With no web service for the photo, the login still runs its later steps.
            Run(Sub()
                    MessengerServerPortNo = Server.Port
                    ' The URL points at a free port where nothing answers, so the photo request
                    ' fails.
                    WebReference.My.MySettings.Default("FirstEIP_Messenger_WebReference_MessengerWebService") = "http://127.0.0.1:" & FreePort() & "/MessengerWebService.asmx"
                    ' FileDialogPath is emptied so the assertion below proves the login set it
                    ' afresh.
                    EnvironmentInfo.FileDialogPath = ""
                End Sub)
            LogIn("hong", "hong1234")
            WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
            ' The timer started and the per-user path was set, so the steps after the photo still
            ' ran.
            Run(Sub() Assert.True(Main.Timer.Enabled AndAlso EnvironmentInfo.FileDialogPath.EndsWith("hong")))
        Finally
            If Not Other.HasExited Then Other.Kill()
            Run(Sub()
                    MessengerServerPortNo = Server.Port
                    WebReference.My.MySettings.Default("FirstEIP_Messenger_WebReference_MessengerWebService") = WebService
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub The_AA_and_PR_replies_show_the_unread_memos_and_the_approvals()
        Dim Main As Form_Main = MainWindow()
        Dim MemoGuid, Unread As String
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            ' A memo from Kim to Hong is stored first, so the unread count cannot be zero.
            Kim.Send("AS20230002" & Chr(2) & "20230001" & Chr(2) & "AA test" & Chr(2) & Chr(2) & "1" & Chr(2) & "0" & Chr(2) & "ALV01")
            MemoGuid = Kim.Expect("AZ").Substring(1)
        End Using
        Using Hong As New Peer(Server.Port, "hong", "hong1234")
            Hong.Send("AA20230001")
            ' The AA answer after its first character is the unread count the window should show.
            Unread = Hong.Expect("AA").Substring(1)
        End Using
        Assert.NotEqual("0", Unread)
        Try
            Run(Sub()
                    ' Both labels are emptied so the waits below see only values written after
                    ' this point.
                    Main.MemoLabel.Text = ""
                    Main.ApproLabel.Text = ""
                End Sub)
            LogIn("hong", "hong1234")
            ' The approval count of 3 is what this server's data answers to PR.
            WaitFor(Function() Main.MemoLabel.Text = "(" & Unread & ")" AndAlso Main.ApproLabel.Text = "(3)", "the counts at login")
            ' The 60-second tick asks for both again.
            Run(Sub()
                    Assert.True(Main.Timer.Enabled AndAlso Main.Timer.Interval = 60000)
                    Main.MemoLabel.Text = ""
                    Main.ApproLabel.Text = ""
                End Sub)
            ' The tick handler is raised directly instead of waiting the 60-second interval
            ' checked above.
            Raise(Main, "Timer_Tick", Main.Timer, EventArgs.Empty)
            WaitFor(Function() Main.MemoLabel.Text = "(" & Unread & ")" AndAlso Main.ApproLabel.Text = "(3)", "the counts after a tick")
        Finally
            MainWindow()
            Using Hong As New Peer(Server.Port, "hong", "hong1234")
                ' The memo is deleted again so other tests see the unread count they expect.
                Hong.Send("AX" & MemoGuid)
                Hong.Expect("AX")
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' The program itself, started in a folder of its own beside the updater, logs in by itself
    ''' to a server whose login reply names version 9.0.0.0: it starts the updater with
    ''' "Update:&lt;url&gt;" and ends. The server has no such file, so the updater starts it again
    ''' with NoUpdate, and it logs in without updating.
    ''' </summary>
    <Fact>
    Public Sub A_newer_version_starts_the_updater_and_NoUpdate_logs_in_without()
        Dim Here As String = Path.GetDirectoryName(GetType(ServerFixture).Assembly.Location)
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "messenger-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        ' The program, its config, the library next to it and the updater are copied, so the
        ' updater can work in a folder of its own.
        For Each Name As String In {"Alvivio Messenger.exe", "Alvivio Messenger.exe.config", "libuser32stub.so", "Alvivio Messenger Update.exe"}
            File.Copy(Path.Combine(Here, Name), Path.Combine(Folder, Name))
        Next
        File.WriteAllText(Path.Combine(Folder, "directory.xml"), File.ReadAllText(Path.Combine(Here, "directory.xml")).Replace("<update version="""" file="""" source="""" />", "<update version=""9.0.0.0"" file=""Alvivio Messenger.exe"" source=""missing.exe"" />"))
        Dim Log As New Text.StringBuilder
        Dim Port As Integer = FreePort()
        Dim Other As Process = StartServer(Port, Log, Path.Combine(Folder, "directory.xml"))
        Dim Key As String = "Software\Alvivio\ElveLia Messenger"
        Try
            ' What the other program reads at its start; the registry is shared through HOME.
            WriteRegKey(Key, "MessengerServerPortNo", Port)
            WriteRegKey(Key, "AutoLogin", True)
            WriteRegKey(Key, "LoginID", "hong")
            ' The password is stored as Base64 of the EncryptData result, the form auto-login
            ' reads at start.
            WriteRegKey(Key, "LoginPassword", Convert.ToBase64String(EncryptData("hong1234")))
            ' Flush writes the values out so the separately started program sees them.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Key).Flush()
            Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Alvivio Messenger.exe") & """")
            Info.UseShellExecute = False
            Info.WorkingDirectory = Folder
            ' The program is expected to end by itself once it has started the updater; 90 seconds
            ' is the limit.
            Assert.True(Process.Start(Info).WaitForExit(90000), "the messenger did not end")
            WaitFor(Function() Log.ToString.Contains("GET /update/Alvivio Messenger.exe"), "the updater's download", 60)
            ' Two ABhong lines mean the program logged in twice. The last AA coming after the last
            ' of them shows the second login went on to its later requests.
            WaitFor(Function() Regex.Matches(Log.ToString, "C>S ABhong").Count = 2 AndAlso Log.ToString.LastIndexOf("C>S AA") > Log.ToString.LastIndexOf("C>S ABhong"), "the login with NoUpdate", 90)
            ' A single GET /update/ shows that the NoUpdate start did not try to update again.
            Assert.Equal(1, Regex.Matches(Log.ToString, "GET /update/").Count)
        Finally
            WriteRegKey(Key, "MessengerServerPortNo", Server.Port)
            WriteRegKey(Key, "AutoLogin", False)
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Key).Flush()
            ' Any process whose /proc cmdline names the temp folder is killed, which covers the
            ' copied programs. The empty Catch skips processes that cannot be read or have already
            ' ended.
            For Each Started As Process In Process.GetProcesses()
                Try
                    If File.ReadAllText("/proc/" & Started.Id & "/cmdline").Contains(Folder) Then
                        Started.Kill()
                        Started.WaitForExit()
                    End If
                Catch
                End Try
            Next
            If Not Other.HasExited Then Other.Kill()
            ' The folder is deleted only after the processes running from it are gone.
            Directory.Delete(Folder, True)
        End Try
    End Sub
End Class
