' Tests for the messenger's settings window and the main window's menus, pictures, keys and tray,
' driven from the test thread. Each access to a window goes through Run, and each wait goes
' through WaitFor. xUnit builds a new instance for each test: the constructor shows the main
' window and keeps its settings in Saved, and Dispose writes them back afterwards. Handlers that
' show a modal window are queued with Post or Later, and the window is then found by name with
' OpenForm. Closed waits until a window has gone before the next step opens another.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Microsoft.Win32
Imports WebReference
Imports Xunit

''' <summary>
''' The settings window (every tab, 확인/적용/취소, the server and password page, the Run value),
''' always on top, the main window's pictures, keys and menus, the tray, the home-page, groupware
''' and e-approval links (through the browser stand-in stubs/browser/xdg-open), program info and the
''' exception report. What a test changes (settings, favourites, a password) it puts back.
''' </summary>
<Collection("Messenger")>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The shared fixture of the "Messenger" collection. Tests read its message port, HTTP port and
    ''' request log from here.
    ''' </summary>
    Private ReadOnly Server As ServerFixture
    ''' <summary>
    ''' EnvironmentInfo as it stood when the test began. Dispose puts it back, and the tests compare
    ''' against it.
    ''' </summary>
    Private ReadOnly Saved As EnvironmentInfoType

    ''' <summary>
    ''' Runs before every test of the class, since xUnit makes one instance per test.
    ''' </summary>
    Public Sub New(ByVal Server As ServerFixture)
        Me.Server = Server
        ' The settings as the shown main window read them at its start.
        Saved = Run(Function()
                        ' Showing the default instance of Form_Main is what makes it read the
                        ' settings. EnvironmentInfo is then taken on the same UI call.
                        WebReference.My.MyProject.Forms.Form_Main.Show()
                        Return EnvironmentInfo
                    End Function)
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, including a failed one. The settings are set back in
    ''' memory only. RefreshUser is then called on the UI thread after the restore.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                EnvironmentInfo = Saved
                RefreshUser()
            End Sub)
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Logs in as hong and waits until the login panel is hidden. Most tests begin from this
    ''' logged-in main window.
    ''' </summary>
    Private Shared Function Hong() As Form_Main
        Dim Main As Form_Main = SessionTests.LogIn("hong", "hong1234")
        WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
        Return Main
    End Function

    ''' <summary>Runs a step after the current one, for steps that show a modal window.</summary>
    Private Shared Sub Post(ByVal Target As Control, ByVal Work As Action)
        ' BeginInvoke only queues Work on Target's thread and returns. A Work that calls
        ' ShowDialog therefore leaves Run free, and the test goes on to wait for the window.
        Run(Sub() Target.BeginInvoke(Work))
    End Sub

    ''' <summary>Raises a control's event as the user's mouse or key does (OnClick, OnMouseUp, OnKeyDown …).</summary>
    Private Shared Sub Fire(ByVal Target As Control, ByVal OnEvent As String, Optional ByVal Args As EventArgs = Nothing)
        ' The method is looked up on Control, so only Control's own protected On* methods can be
        ' named. With no Args, a left single click at (5, 5) with no wheel delta is passed;
        ' OnKeyDown needs a KeyEventArgs instead.
        Run(Sub() GetType(Control).GetMethod(OnEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {If(Args, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))}))
    End Sub

    Private Shared Sub Click(ByVal Target As Object, ByVal Name As String)
        ' The handler runs with Nothing as sender and empty args. Handlers that open a message box
        ' are called through Later instead, so the test is not held.
        Raise(Target, Name, Nothing, EventArgs.Empty)
    End Sub

    Private Shared Function Settings() As Form_Setting
        ' The settings window is opened by a queued step, so it may not exist yet when this is
        ' called; the lookup by name is repeated after the wait.
        WaitFor(Function() OpenForm("Form_Setting") IsNot Nothing, "the settings window")
        Return CType(OpenForm("Form_Setting"), Form_Setting)
    End Function

    Private Shared Function F9(ByVal Main As Form_Main) As Form_Setting
        ' F9 is pressed as a posted OnKeyDown on the main window, because the settings window it
        ' opens is modal.
        Post(Main, Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {New KeyEventArgs(Keys.F9)}))
        Return Settings()
    End Function

    Private Shared Sub SelectLink(ByVal Window As Form_Setting, ByVal Index As Integer)
        Run(Sub()
                ' The item is selected before the click is raised, so the click finds it already
                ' selected.
                Window.LinkListView.Items(Index).Selected = True
                GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Window.LinkListView, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            End Sub)
    End Sub

    ''' <summary>Waits for the question box, checks its text and that it shows whole, and answers 아니요.</summary>
    Private Shared Sub DeclinesWholeQuestion(ByVal CheckText As Action(Of Form_QuetionBox))
        ' The box is looked up under the name "Form_QuestionBox" and cast to Form_QuetionBox.
        WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing, "the question")
        Dim Box As Form_QuetionBox = CType(OpenForm("Form_QuestionBox"), Form_QuetionBox)
        Run(Sub() CheckText(Box))
        ShowsWholeQuestion(Box)
        ' Close_Button is the 아니요 answer. Closed then waits for the question's ShowDialog to
        ' return before the caller goes on.
        Click(Box, "Close_Button_Click")
        Closed(Box)
    End Sub

    ''' <summary>Each line of the question fits its label as the label wraps it, above the buttons.</summary>
    Private Shared Sub ShowsWholeQuestion(ByVal Box As Form_QuetionBox)
        Run(Sub()
                For Each Line As Label In {Box.Description_Label1, Box.Description_Label2}
                    ' Measures the text wrapped at the label's width with no height limit. For
                    ' example, text that wraps to two 15-pixel lines needs 30 <= Line.Height, or
                    ' that line is cut.
                    Assert.True(TextRenderer.MeasureText(Line.Text, Line.Font, New Size(Line.Width, 0), TextFormatFlags.WordBreak).Height <= Line.Height, Line.Text & " is cut")
                Next
                ' The two lines and the OK button must follow each other top to bottom without
                ' overlap, and the button must end inside the outline panel.
                Assert.True(Box.Description_Label1.Bottom <= Box.Description_Label2.Top AndAlso Box.Description_Label2.Bottom <= Box.Ok_Button.Top AndAlso Box.Ok_Button.Bottom <= Box.Panel_OutLine.Height)
            End Sub)
    End Sub

    ''' <summary>Waits until the window has closed and, for a modal one, its ShowDialog has returned.</summary>
    Private Shared Sub Closed(ByVal Window As Form)
        ' A modal window is hidden before its ShowDialog returns, but Modal stays True until then.
        ' A disposed window also counts as closed.
        WaitFor(Function() Window.IsDisposed OrElse Not (Window.Visible OrElse Window.Modal), Window.Name & " to close")
    End Sub

    Private Shared Function Node(ByVal Key As String) As TreeNode
        ' The company tree nodes are keyed as in "Ukim"; the lookup fails if the key is not in the
        ' list.
        Return Run(Function() CompanyTreeNodeList(Key))
    End Function

    ''' <summary>A chat with kim (online as a Peer), opened as a double-click on him does.</summary>
    Private Shared Function ChatWithKim(ByVal Main As Form_Main) As Form_Dialog
        ' The node's Tag holds kim's UserInfoType, and LoginState 1 is the online state the chat
        ' needs.
        WaitFor(Function() CType(CompanyTreeNodeList("Ukim").Tag, UserInfoType).LoginState = 1, "kim online")
        ' Switches to the company tree before the node is selected in it.
        Click(Main, "Picture_Company_Click")
        Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("Ukim"))
        ' ShowDialogWindow acts on the selected node, which is why kim is selected first.
        Raise(Main, "ShowDialogWindow", False, False)
        ' The chat is found by kim's DestinationID. First throws if no chat for him was opened.
        Return Run(Function() UserDialogList.Values.First(Function(d) d.DestinationID = "20230002"))
    End Function

    Private Shared Function RunValue() As Object
        ' The current user's Run key; Nothing is returned when the key itself is missing as well
        ' as when the value is.
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            Return If(Key Is Nothing, Nothing, Key.GetValue("Messenger"))
        End Using
    End Function

#End Region

    <Fact>
    Public Sub F9_and_the_settings_menus_open_the_settings_window()
        Dim Main As Form_Main = Hong()
        ' Three menu handlers and the F9 key. F9 is not a handler name, so it takes its own
        ' branch.
        For Each Handler As String In {"MainMenu_환경설정_Click", "TrayPopupMenu_환경설정_Click", "PopupMenu_환경설정_Click", "F9"}
            Dim Window As Form_Setting
            If Handler = "F9" Then
                Window = F9(Main)
            Else
                ' Later, because each handler shows the settings window modally.
                Later(Main, Handler, Nothing, EventArgs.Empty)
                Window = Settings()
            End If
            ' Every way in opens on the first tab.
            Run(Sub() Assert.Equal(0, Window.TabControl1.SelectedIndex))
            Click(Window, "Cancel_Button1_Click")
            Closed(Window)
        Next
    End Sub

    <Fact>
    Public Sub Apply_saves_every_tab_and_the_trees_follow_at_once()
        Dim Main As Form_Main = Hong()
        ' The "N" format gives 32 hex digits without hyphens, so the folder is new. That lets the
        ' test see Apply create it.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "received-" & Guid.NewGuid.ToString("N"))
        Dim Window As Form_Setting = F9(Main)
        ' One or more controls on each tab are changed, so that one Apply proves every tab is
        ' saved.
        Run(Sub()
                With Window
                    .AutoLoginCheck.Checked = True
                    .AutoOrgnExpandAll.Checked = False
                    .DoubleClickProcessCombo.SelectedIndex = 1
                    .UserViewTypeCombo.SelectedIndex = 2
                    .ToolTipViewType_UserPart.Checked = True
                    .ToolTipViewType_UserTel.Checked = True
                    .MemoReceiveCheck.Checked = False
                    .FileReceivePath.Text = Folder
                    ' The second radio button is stored as MemoReceiveType 1, as asserted below.
                    .MemoReceiveTypeRadio2.Checked = True
                    .MemoReceiveHideSecond.Text = "10"
                    .UserLoginAlarmCheck.Checked = False
                    .DialogAlarmCheck.Checked = False
                    .DialogApproCheck.Checked = True
                    .AlarmWindowHideFlagCheck.Checked = False
                    .AlarmWindowHideSecond.Text = "8"
                    .WaitFlagCheck.Checked = False
                    .WaitFlagMinute.Text = "30"
                    .AlarmWaveEffect.Checked = False
                    .DialogEndProcessCombo.SelectedIndex = 2
                End With
            End Sub)
        ' 적용 saves without closing, so the window stays open for Ok_Button1 below.
        Click(Window, "Apply_Button1_Click")
        Run(Sub()
                Assert.True(Window.Visible, "적용 keeps the window open")
                Assert.True(EnvironmentInfo.AutoLogin)
                Assert.False(EnvironmentInfo.AutoOrgnExpandAll)
                Assert.Equal(1, EnvironmentInfo.DoubleClickProcess)
                Assert.Equal(2, EnvironmentInfo.UserViewType)
                Assert.False(EnvironmentInfo.MemoReceiveCheck)
                Assert.Equal(Folder, EnvironmentInfo.FileReceivePath)
                Assert.Equal(1, EnvironmentInfo.MemoReceiveType)
                Assert.Equal(10, EnvironmentInfo.MemoReceiveHideSecond)
                Assert.False(EnvironmentInfo.UserLoginAlarm)
                Assert.False(EnvironmentInfo.DialogAlarm)
                Assert.True(EnvironmentInfo.ApproAlarm)
                Assert.False(EnvironmentInfo.AlarmWindowHideFlag)
                Assert.Equal(8, EnvironmentInfo.AlarmWindowHideSecond)
                Assert.False(EnvironmentInfo.WaitFlag)
                Assert.Equal(30, EnvironmentInfo.WaitFlagMinute)
                Assert.False(EnvironmentInfo.AlarmWaveEffect)
                Assert.Equal(2, EnvironmentInfo.DialogEndProcess)
                ' The receive folder is created when the path is applied.
                Assert.True(Directory.Exists(Folder), "the receive folder is made")
                ' 이름만, with the department and telephone in the tooltip
                Assert.Equal("김영희 ", CompanyTreeNodeList("Ukim").Text)
                ' The tooltip joins the department and the telephone lines with CRLF, each padded
                ' with a space on both sides.
                Assert.Equal(" 부서 : 메신저개발팀 " & vbCrLf & " 전화 : 02-555-0102 ", CompanyTreeNodeList("Ukim").ToolTipText)
            End Sub)
        Click(Window, "Ok_Button1_Click")
        Closed(Window)
        ' Directory.Delete without recursion needs the folder to be empty; nothing is received
        ' into it here.
        Directory.Delete(Folder)
    End Sub

    <Fact>
    Public Sub Settings_saved_are_read_back_at_the_next_start()
        Dim Main As Form_Main = Hong()
        Dim Window As Form_Setting = F9(Main)
        Run(Sub()
                Window.UserViewTypeCombo.SelectedIndex = 1
                Window.DoubleClickProcessCombo.SelectedIndex = 1
                Window.MemoReceiveHideSecond.Text = "30"
                Window.DialogEndProcessCombo.SelectedIndex = 1
            End Sub)
        Click(Window, "Ok_Button1_Click")
        Closed(Window)
        Run(Sub()
                ' Without this reset, the asserts below could pass from the values still in memory
                ' rather than from storage.
                EnvironmentInfo = Saved
                ReadEnvironmentInfo()
                Assert.Equal(1, EnvironmentInfo.UserViewType)
                Assert.Equal(1, EnvironmentInfo.DoubleClickProcess)
                Assert.Equal(30, EnvironmentInfo.MemoReceiveHideSecond)
                Assert.Equal(1, EnvironmentInfo.DialogEndProcess)
            End Sub)
        ' Reopening shows the stored values. They are then set back through the window and saved
        ' with 확인, because Dispose restores only EnvironmentInfo in memory.
        Window = F9(Main)
        Run(Sub()
                Assert.Equal(1, Window.UserViewTypeCombo.SelectedIndex)
                Assert.Equal("30", Window.MemoReceiveHideSecond.Text)
                Window.UserViewTypeCombo.SelectedIndex = Saved.UserViewType
                Window.DoubleClickProcessCombo.SelectedIndex = Saved.DoubleClickProcess
                Window.MemoReceiveHideSecond.Text = CStr(Saved.MemoReceiveHideSecond)
                Window.DialogEndProcessCombo.SelectedIndex = Saved.DialogEndProcess
            End Sub)
        Click(Window, "Ok_Button1_Click")
        Closed(Window)
    End Sub

    <Fact>
    Public Sub Cancel_keeps_the_old_values()
        Dim Main As Form_Main = Hong()
        ' The node text before any change, for comparison after 취소.
        Dim Before As String = Node("Ukim").Text
        Dim Window As Form_Setting = F9(Main)
        Run(Sub()
                Window.UserViewTypeCombo.SelectedIndex = 1
                Window.DoubleClickProcessCombo.SelectedIndex = 1
                Window.DialogEndProcessCombo.SelectedIndex = 2
            End Sub)
        ' 취소 must leave EnvironmentInfo, the tree and the next opening of the window as they were.
        Click(Window, "Cancel_Button1_Click")
        Closed(Window)
        Run(Sub()
                Assert.Equal(Saved.UserViewType, EnvironmentInfo.UserViewType)
                Assert.Equal(Saved.DoubleClickProcess, EnvironmentInfo.DoubleClickProcess)
                Assert.Equal(Saved.DialogEndProcess, EnvironmentInfo.DialogEndProcess)
                Assert.Equal(Before, CompanyTreeNodeList("Ukim").Text)
            End Sub)
        Window = F9(Main)
        Run(Sub() Assert.Equal(Saved.UserViewType, Window.UserViewTypeCombo.SelectedIndex))
        Click(Window, "Cancel_Button1_Click")
        Closed(Window)
    End Sub

    <Fact>
    Public Sub Start_with_the_system_writes_and_deletes_the_one_Run_value()
        Dim Main As Form_Main = Hong()
        ' False first and True last, so each pass proves its own case: the value is deleted, then
        ' written.
        For Each AutoStart As Boolean In {False, True}
            Dim Window As Form_Setting = F9(Main)
            Run(Sub() Window.AutoStartCheck.Checked = AutoStart)
            Click(Window, "Ok_Button1_Click")
            Closed(Window)
            If AutoStart Then
                ' The value written is the current process's main module path.
                Assert.Equal(Process.GetCurrentProcess.MainModule.FileName, RunValue())
            Else
                Assert.Null(RunValue())
            End If
        Next
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            ' Only one value name is left under the key after both passes.
            Assert.Equal({"Messenger"}, Key.GetValueNames())
        End Using
    End Sub

    <Fact>
    Public Sub Favourites_are_added_changed_and_deleted_and_sent_with_CA()
        Dim Main As Form_Main = Hong()
        Dim Window As Form_Setting = F9(Main)
        ' TabPage5 holds the favourites list and its edit boxes.
        Run(Sub() Window.TabControl1.SelectTab(Window.TabPage5))
        ' a name and an address are both needed
        Run(Sub() Window.LinkURLText.Text = "http://127.0.0.1/wiki")
        ' Later, because the refusal is shown in a message box; MessageText then reads that box.
        Later(Window, "Button5_Click", Nothing, EventArgs.Empty)
        Assert.Contains("즐겨찾기 이름을 입력해 주세요.", MessageText())
        Run(Sub()
                Window.LinkText.Text = "사내 위키"
                Window.LinkURLText.Text = ""
            End Sub)
        Later(Window, "Button5_Click", Nothing, EventArgs.Empty)
        Assert.Contains("즐겨찾기 주소를 입력해 주세요.", MessageText())
        ' 추가, then 수정 of the new one, then 삭제 of 그룹웨어
        Run(Sub() Window.LinkURLText.Text = "http://127.0.0.1/wiki")
        Click(Window, "Button5_Click")
        SelectLink(Window, 2)
        Run(Sub() Window.LinkURLText.Text = "http://127.0.0.1/wiki2")
        Click(Window, "Button5_Click")
        SelectLink(Window, 1)
        Click(Window, "Button7_Click")
        Click(Window, "Apply_Button1_Click")
        ' After Apply, the CA reply must reach both the link list and the main window's favourite
        ' tree, which is left with two entries.
        WaitFor(Function() LinkItemTitle(2) = "사내 위키" AndAlso Main.FavoriteTree.Nodes(0).Nodes.Count = 2, "the CA reply")
        ' The logged request lists each title and address in order, separated by ␃ and ended by a
        ' line feed. Carriage returns are removed so the line end matches on either platform.
        WaitFor(Function() Server.Log().Replace(vbCr, "").Contains("hong C>S CA회사 홈페이지␃http://127.0.0.1:" & Server.HttpPort & "/company/␃사내 위키␃http://127.0.0.1/wiki2␃" & vbLf), "the CA request in the server's log")
        Run(Sub()
                Assert.Equal({"회사 홈페이지", "사내 위키"}, Main.FavoriteTree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
                Assert.Equal("http://127.0.0.1/wiki2", LinkItem(2))
            End Sub)
        ' put 그룹웨어 back in the place of 사내 위키
        SelectLink(Window, 1)
        Run(Sub()
                Window.LinkText.Text = "그룹웨어"
                Window.LinkURLText.Text = "http://127.0.0.1:" & Server.HttpPort & "/groupware/"
            End Sub)
        Click(Window, "Button5_Click")
        Click(Window, "Ok_Button1_Click")
        Closed(Window)
        ' Waiting for the reply keeps a CA request from still being in flight when the next test
        ' starts.
        WaitFor(Function() LinkItemTitle(2) = "그룹웨어", "the CA reply")
    End Sub

    <Fact>
    Public Sub The_password_page_is_a_tab_and_a_change_goes_to_the_server_with_CC()
        ' jung is used here so that changing the password does not disturb the hong logins of the
        ' other tests.
        Dim Main As Form_Main = SessionTests.LogIn("jung", "jung1234")
        WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
        Dim Window As Form_Setting = F9(Main)
        ' The page is found by the control it holds, not by its index. Single throws if no tab
        ' holds GroupBox11, or if more than one does.
        Dim Page As TabPage = Run(Function() Window.TabControl1.TabPages.Cast(Of TabPage).Single(Function(p) p.Controls.Contains(Window.GroupBox11)))
        Run(Sub()
                Assert.True(Page.Controls.Contains(Window.GroupBox10) AndAlso Page.Controls.Contains(Window.Ok_Button4) AndAlso Page.Controls.Contains(Window.Cancel_Button4) AndAlso Page.Controls.Contains(Window.Apply_Button4))
                Window.TabControl1.SelectTab(Page)
                Assert.False(Window.MessengerServerIPText.Enabled, "the server address is fixed while logged in")
                Window.TextBox_PrevPassword.Text = "jung1234"
                ' "abc" has three characters, one short of the four-character minimum.
                Window.TextBox_ChangePassword.Text = "abc"
            End Sub)
        Later(Window, "Apply_Button1_Click", Nothing, EventArgs.Empty)
        Assert.Contains("비밀번호는 최소 4자 이상을 입력해야 합니다.", MessageText())
        Run(Sub()
                ' A wrong current password is refused before anything is sent; the DoesNotContain
                ' below checks this.
                Window.TextBox_PrevPassword.Text = "jung0000"
                Window.TextBox_ChangePassword.Text = "jung5678"
            End Sub)
        Later(Window, "Apply_Button1_Click", Nothing, EventArgs.Empty)
        Assert.Contains("비밀번호가 틀립니다.", MessageText())
        Assert.DoesNotContain("jung C>S CC", Server.Log())
        Run(Sub() Window.TextBox_PrevPassword.Text = "jung1234")
        Later(Window, "Apply_Button1_Click", Nothing, EventArgs.Empty)
        Assert.Contains("비밀번호를 변경했습니다.", MessageText())
        ' CC carries the MD5 of the old password, ␃, then the MD5 of the new one.
        Assert.Contains("jung C>S CC" & MD5Encode("jung1234") & "␃" & MD5Encode("jung5678"), Server.Log())
        ' The new-password box is cleared after a change.
        Run(Sub() Assert.Equal("", Window.TextBox_ChangePassword.Text))
        Click(Window, "Cancel_Button1_Click")
        Closed(Window)
        ' the new password logs in; then back to the old one
        SessionTests.MainWindow()
        ' A separate Peer logs in with the new password. It then sends CC to set jung1234 back and
        ' expects the reply "1".
        Using Jung As New Peer(Server.Port, "jung", "jung5678")
            Jung.Send("CC" & MD5Encode("jung5678") & ChrW(3) & MD5Encode("jung1234"))
            Assert.Equal("1", Jung.Expect("CC"))
        End Using
    End Sub

    <Fact>
    Public Sub The_server_address_is_saved_when_logged_out_and_a_blank_one_is_refused()
        ' The main window while logged out; only then can the server address be edited.
        Dim Main As Form_Main = SessionTests.MainWindow()
        Dim Window As Form_Setting = F9(Main)
        Run(Sub()
                ' Tab 3 is the server and password page.
                Window.TabControl1.SelectTab(3)
                Assert.True(Window.MessengerServerIPText.Enabled)
                Assert.False(Window.TextBox_PrevPassword.Enabled, "no password change while logged out")
                ' A single space counts as blank, so MessengerServerIP must keep its old value.
                Window.MessengerServerIPText.Text = " "
            End Sub)
        Later(Window, "Apply_Button1_Click", Nothing, EventArgs.Empty)
        Assert.Contains("메신저 서버 주소가 없습니다.", MessageText())
        Run(Sub() Assert.Equal("127.0.0.1", MessengerServerIP))
        For Each Address As String In {"localhost", "127.0.0.1"}
            Run(Sub()
                    Window.MessengerServerIPText.Text = Address
                    Window.MessengerServerPortNoText.Text = CStr(Server.Port)
                End Sub)
            Click(Window, "Apply_Button1_Click")
            Run(Sub()
                    Assert.Equal(Address, MessengerServerIP)
                    Assert.Equal(Server.Port, MessengerServerPortNo)
                End Sub)
        Next
        Click(Window, "Cancel_Button1_Click")
        Closed(Window)
    End Sub

    <Fact>
    Public Sub What_closing_a_chat_does_follows_the_setting()
        ' kim must be online as a Peer for ChatWithKim.
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = Hong()
            ' Mode 2 first, then 1. Only mode 1 adds a .Mdata file when the chat closes, and
            ' neither mode asks a question.
            For Each Mode As Integer In {2, 1}
                Dim Window As Form_Setting = F9(Main)
                Run(Sub() Window.DialogEndProcessCombo.SelectedIndex = Mode)
                Click(Window, "Ok_Button1_Click")
                Closed(Window)
                Dim Chat As Form_Dialog = ChatWithKim(Main)
                Run(Sub() Chat.TextBox.Text = "설정 시험 " & Mode)
                Click(Chat, "SendButton_Click")
                ' Counted after the message is sent and before the close, so only the save made on
                ' closing is measured.
                Dim Files As Integer = Run(Function() Directory.GetFiles(EnvironmentInfo.FileDialogPath, "*.Mdata").Length)
                Run(Sub() Chat.Close())
                WaitFor(Function() Chat.IsDisposed, "the chat to close")
                Assert.Null(OpenForm("Form_QuestionBox"))
                ' For example, with 4 files before, mode 1 expects 5 and mode 2 still 4.
                Assert.Equal(Files + If(Mode = 1, 1, 0), Run(Function() Directory.GetFiles(EnvironmentInfo.FileDialogPath, "*.Mdata").Length))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Always_on_top_is_kept_in_step_in_the_main_window_the_chat_and_the_memo_box()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = Hong()
            Dim Chat As Form_Dialog = ChatWithKim(Main)
            Click(Main, "MainMenu_쪽지보관함열기_Click")
            Dim Box As Form_MemoBox = Run(Function() WebReference.My.MyProject.Forms.Form_MemoBox)
            ' All seven must agree: the setting, each window's menu check, and each window's
            ' TopMost.
            Dim InStep = Sub(Flag As Boolean)
                             Run(Sub()
                                     Assert.Equal(Flag, EnvironmentInfo.AlwaysOnTopFlag)
                                     Assert.Equal(Flag, Main.MainMenu_항상위.Checked)
                                     Assert.Equal(Flag, Main.TopMost)
                                     Assert.Equal(Flag, Chat.MainMenu_항상위.Checked)
                                     Assert.Equal(Flag, Chat.TopMost)
                                     Assert.Equal(Flag, Box.MenuItem_항상위.Checked)
                                     Assert.Equal(Flag, Box.TopMost)
                                 End Sub)
                         End Sub
            ' Clicking in any one of the three windows changes all of them. The first click turns
            ' the setting on, so it must start off.
            Click(Main, "MainMenu_항상위_Click")
            InStep(True)
            Click(Chat, "MainMenu_항상위_Click")
            InStep(False)
            ' The memo box's menu bar must hold the 설정 item.
            Run(Sub() Assert.Contains(Box.MenuItem_설정, Box.MenuStrip1.Items.Cast(Of ToolStripItem)))
            Click(Box, "MenuItem_항상위_Click")
            InStep(True)
            Click(Box, "MenuItem_항상위_Click")
            InStep(False)
            Run(Sub() Box.Close())
            ' Brings the session back to the main window for the next test.
            SessionTests.MainWindow()
        End Using
    End Sub

    <Fact>
    Public Sub The_title_pictures_minimize_maximize_and_close_to_the_tray()
        Dim Main As Form_Main = Hong()
        ' Under Xvfb with no window manager Mono can neither maximize nor minimize a window (README),
        ' so the window's state is not checked; the picture's tooltip follows what was asked.
        Fire(Main.PictureBox_Max, "OnMouseUp")
        Run(Sub() Assert.Equal("이전크기로", Main.ToolTip.GetToolTip(Main.PictureBox_Max)))
        Fire(Main.PictureBox_Title, "OnDoubleClick")
        Run(Sub() Assert.Equal("크게", Main.ToolTip.GetToolTip(Main.PictureBox_Max)))
        Fire(Main.PictureBox_Min, "OnMouseUp")
        ' A double-click on the tray icon brings the window back in the Normal state.
        Click(Main, "TrayIcon_DoubleClick")
        Run(Sub() Assert.Equal(FormWindowState.Normal, Main.WindowState))
        ' Closing only hides the window; the tray icon stays and the login is kept.
        Fire(Main.PictureBox_Close, "OnMouseUp")
        Run(Sub()
                Assert.False(Main.Visible, "closing hides the window")
                Assert.True(Main.TrayIcon.Visible)
                Assert.True(MyInfo.LoginFlag)
            End Sub)
        Click(Main, "TrayIcon_DoubleClick")
        Run(Sub() Assert.True(Main.Visible))
    End Sub

    <Fact>
    Public Sub Esc_hides_to_the_tray_and_the_tray_menu_brings_the_window_back()
        Dim Main As Form_Main = Hong()
        Fire(Main, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Run(Sub() Assert.False(Main.Visible))
        Run(Sub() Main.TrayPopupMenu_메신저열기.PerformClick())
        Run(Sub() Assert.True(Main.Visible))
        ' A double-click on the title icon hides the window as well.
        Fire(Main.PictureBox_Icon, "OnDoubleClick")
        Run(Sub() Assert.False(Main.Visible))
        ' 로그인 is off while logged in; 메신저열기 brings the window back
        Run(Sub() Main.TrayPopupMenu_메신저열기.PerformClick())
        Run(Sub() Assert.True(Main.Visible))
    End Sub

    <Fact>
    Public Sub The_name_shows_the_mini_menu_and_the_memo_count_opens_the_memo_box()
        Dim Main As Form_Main = Hong()
        ' A click on one's own name shows the mini popup menu.
        Fire(Main.MyName, "OnClick")
        Run(Sub() Assert.True(Main.MiniPopupMenu.Visible))
        Run(Sub() Main.MiniPopupMenu_자리비움.PerformClick())
        ' 자리비움 is sent to the server as AE2. 온라인 then sets the state back.
        WaitFor(Function() Server.Log().Contains("hong C>S AE2"), "the state change")
        Click(Main, "MainMenu_온라인_Click")
        ' The memo picture and the count label each open the memo box and share the 쪽지읽기 tooltip.
        For Each Count As Control In {Main.Picture_Memo, Main.MemoLabel}
            Run(Sub() Assert.Equal("쪽지읽기", Main.ToolTip.GetToolTip(Count)))
            Fire(Count, "OnClick")
            WaitFor(Function() OpenForm("Form_MemoBox") IsNot Nothing, "the memo box")
            Dim Box As Form = OpenForm("Form_MemoBox")
            Run(Sub() Box.Close())
            Closed(Box)
        Next
    End Sub

    <Fact>
    Public Sub Quitting_while_logged_in_asks_first()
        Dim Main As Form_Main = Hong()
        ' Each of the three quit menus asks the same question before logging out.
        For Each Handler As String In {"TrayPopupMenu_끝내기_Click", "MainMenu_끝내기_Click", "MiniPopupMenu_끝내기_Click"}
            Later(Main, Handler, Nothing, EventArgs.Empty)
            DeclinesWholeQuestion(Sub(Box) Assert.Contains("메신저를 로그아웃합니다.", Box.Description_Label1.Text))
            Run(Sub() Assert.True(MyInfo.LoginFlag, "아니요 keeps the messenger running"))
        Next
        ' A sixth server error asks too, with a long second line after its "\n".
        Run(Sub() Main.ErrorCount = 5)
        Later(Main, "CheckErrorCount")
        DeclinesWholeQuestion(Sub(Box) Assert.Equal("서버 상태가 불안정 합니다. ", Box.Description_Label1.Text))
        ' Reset, so later tests start with no errors counted.
        Run(Sub() Main.ErrorCount = 0)
    End Sub

    <Fact>
    Public Sub Home_page_and_groupware_menus_open_the_addresses_of_the_HP_list()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = Hong()
            ' The file is removed so that Browsed returns only the addresses opened from here on.
            If File.Exists(Opened) Then File.Delete(Opened)
            Dim Company As String = "http://127.0.0.1:" & Server.HttpPort & "/company/"
            Dim GroupWare As String = "http://127.0.0.1:" & Server.HttpPort & "/groupware/"
            Click(Main, "MainMenu_홈페이지가기_Click")
            ' Each menu must open exactly one address, the one listed for it.
            Assert.Equal({Company}, Browsed())
            Click(Main, "MainMenu_그룹웨어가기_Click")
            Assert.Equal({GroupWare}, Browsed())
            Click(Main, "TrayPopupMenu_홈페이지가기_Click")
            Assert.Equal({Company}, Browsed())
            Click(Main, "TrayPopupMenu_그룹웨어가기_Click")
            Assert.Equal({GroupWare}, Browsed())
            ' The chat and the memo box have their own copies of the menus.
            Dim Chat As Form_Dialog = ChatWithKim(Main)
            Click(Chat, "MainMenu_홈페이지가기_Click")
            Assert.Equal({Company}, Browsed())
            Click(Chat, "MainMenu_그룹웨어가기_Click")
            Assert.Equal({GroupWare}, Browsed())
            Click(Main, "MainMenu_쪽지보관함열기_Click")
            Dim Box As Form_MemoBox = Run(Function() WebReference.My.MyProject.Forms.Form_MemoBox)
            ' The memo box's menu bar must hold the 도움말 item.
            Run(Sub() Assert.Contains(Box.MenuItem_도움말, Box.MenuStrip1.Items.Cast(Of ToolStripItem)))
            Click(Box, "MenuItem_홈페이지가기_Click")
            Assert.Equal({Company}, Browsed())
            Run(Sub() Box.Close())
            SessionTests.MainWindow()
        End Using
    End Sub

    <Fact>
    Public Sub The_approval_count_shows_with_a_popup_and_a_click_logs_in_to_the_groupware()
        ' Logged out here, so the approval check is on before hong's login below.
        Dim Main As Form_Main = SessionTests.MainWindow()
        Dim Window As Form_Setting = F9(Main)
        Run(Sub() Window.DialogApproCheck.Checked = True)
        Click(Window, "Ok_Button1_Click")
        Closed(Window)
        ' The office ID entered on the login panel is used for the approval count and the
        ' groupware key.
        Run(Sub() Main.OfficeId.Text = "ALV01")
        Main = Hong()
        ' The count is shown in parentheses next to the approval picture.
        WaitFor(Function() Main.ApproLabel.Text = "(3)", "the approval count")
        WaitFor(Function() OpenForm("Form_MiniDialogBox") IsNot Nothing, "the approval popup")
        Dim Popup As Form_Popup = CType(OpenForm("Form_MiniDialogBox"), Form_Popup)
        Run(Sub() Assert.Contains("신규 결재 요청받은 문서가 3건 있습니다.", Popup.PromptLabel.Text))
        If File.Exists(Opened) Then File.Delete(Opened)
        ' A click on the popup opens the groupware it names.
        Raise(Popup, "Form_Popup_Click", Popup, EventArgs.Empty)
        Assert.Equal("http://www.groupware.example", Browsed()(0))
        Click(Main, "Picture_appro_Click")
        Dim Address As String = Browsed()(0)
        Const Login As String = "https://www.groupware.example/member/login/m_login.asp?key="
        Assert.StartsWith(Login, Address)
        ' The key after "key=" is Base64 of a UTF-16 string.
        Dim Key As String = Encoding.Unicode.GetString(Convert.FromBase64String(Address.Substring(Login.Length)))
        ' The key starts with user, password and office ID joined by "!", then today's date as
        ' yyyy-MM-dd.
        Assert.StartsWith("hong!hong1234!ALV01!" & Now.ToString("yyyy-MM-dd"), Key)
        SessionTests.MainWindow()
        ' Clears the office ID again for the tests that follow.
        Run(Sub() Main.OfficeId.Text = "")
    End Sub

    <Fact>
    Public Sub Messenger_info_opens_the_program_info()
        Dim Main As Form_Main = SessionTests.MainWindow()
        Later(Main, "MainMenu_메신저정보_Click", Nothing, EventArgs.Empty)
        WaitFor(Function() OpenForm("Form_ProgramInfo") IsNot Nothing, "the program info")
        Dim Info As Form_ProgramInfo = CType(OpenForm("Form_ProgramInfo"), Form_ProgramInfo)
        ' The info window's label shows the program name followed by "ver" and MessengerVersion.
        Run(Sub() Assert.Equal("메디통 메신저 ver " & MessengerVersion, Info.Label4.Text))
        ' Escape closes the info window.
        Raise(Info, "ProgramInfo_KeyDown", Info, New KeyEventArgs(Keys.Escape))
        Closed(Info)
    End Sub

    <Fact>
    Public Sub An_unhandled_exception_shows_the_report_and_writes_it_to_the_exception_folder()
        Dim Main As Form_Main = SessionTests.MainWindow()
        ' The report is written to an Exception folder under the messenger's storage folder in My
        ' Documents.
        Dim Folder As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "BizWiz Messenger Storage", "Exception")
        ' Zero when the folder does not exist yet, since the report creates it.
        Dim Before As Integer = If(Directory.Exists(Folder), Directory.GetFiles(Folder).Length, 0)
        Dim Report As Form_Exception = Run(Function() WebReference.My.MyProject.Forms.Form_Exception)
        ' closing the report ends the program (End); here it is only hidden
        Run(Sub() GetType(Form).GetEvent("FormClosing").RemoveEventHandler(Report, [Delegate].CreateDelegate(GetType(FormClosingEventHandler), Report, GetType(Form_Exception).GetMethod("Form_Exception_FormClosing", BindingFlags.Instance Or BindingFlags.NonPublic))))
        Dim Failure As New InvalidOperationException("설정 시험 예외")
        Dim App As Object = Run(Function() WebReference.My.MyProject.Application)
        ' The application's UnhandledException handler is posted to the main window's thread,
        ' because it shows the report window.
        Post(Main, Sub() App.GetType().GetMethod("MyApplication_UnhandledException", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, {Main, New ApplicationServices.UnhandledExceptionEventArgs(True, Failure)}))
        WaitFor(Function() OpenForm("Form_Exception") IsNot Nothing, "the exception report")
        Run(Sub()
                Assert.Contains("설정 시험 예외", Report.RichTextBox.Text)
                Assert.True(Report.TopMost)
            End Sub)
        ' Exactly one new file is written for this one exception.
        Assert.Equal(Before + 1, Directory.GetFiles(Folder).Length)
        Assert.Contains(Directory.GetFiles(Folder), Function(f) File.ReadAllText(f).Contains("설정 시험 예외"))
        ' With its closing handler removed, this close leaves the program running.
        Run(Sub() Report.Close())
        Closed(Report)
    End Sub

End Class
