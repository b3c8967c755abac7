' Drives the messenger's chat windows in-process as user hong, while kim and lee are raw Peer
' connections to the ServerFixture server. A test logs the peers in first, so that LogInHong can
' wait until they are online in hong's tree. Then it acts on the windows by calling their handlers
' and checks two sides: what hong's windows show, and the frames each peer receives, with fields
' split on ␂ (S2) and subfields on ␃ (S3). UI state is read and changed inside Run. Handlers that
' open a modal dialog run on a pool task while the test answers the dialog. Settings and registry
' values that the tests change are put back in Finally blocks.
Imports System.IO
Imports System.Reflection
Imports WebReference
Imports Xunit

''' <summary>
''' Chat, group chat, invitations, the chat window's commands, file transfer and the saved
''' conversations: hong uses the messenger, the colleagues kim (20230002) and lee (20230003) are
''' raw clients (Peer) speaking through the server stand-in.
''' </summary>
<Collection("Messenger")>
Public Class ChatTests
    ''' <summary>
    ''' S2 separates the fields of a message and S3 the parts of a field; a member list such as
    ''' "20230001␃20230002␃" ends with S3 after every member.
    ''' </summary>
    Private Shared ReadOnly S2 As String = ChrW(2)
    Private Shared ReadOnly S3 As String = ChrW(3)
    ''' <summary>
    ''' Employee numbers, as the protocol and DestinationID use them; the tree's node keys use the
    ''' login names instead ("Ukim").
    ''' </summary>
    Private Const Hong As String = "20230001"
    Private Const Kim As String = "20230002"
    Private Const Lee As String = "20230003"
    Private ReadOnly Server As ServerFixture

    Public Sub New(ByVal Server As ServerFixture)
        Me.Server = Server
    End Sub

#Region "Steps"

    ''' <summary>Hong logged in, with the colleagues (logged in before him) online in his tree.</summary>
    Friend Shared Function LogInHong(ParamArray Online() As String) As Form_Main
        Dim Main As Form_Main = SessionTests.LogIn("hong", "hong1234")
        ' The main window counts as up once its login panel is hidden.
        WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
        For Each ID As String In Online
            ' A node key is "U" plus the login name; LoginState 0 means offline, so any other
            ' state counts as online.
            WaitFor(Function() CompanyTreeNodeList.ContainsKey("U" & ID) AndAlso GetUserInfo(ID).LoginState <> 0, ID & " online")
        Next
        Return Main
    End Function

    ''' <summary>The chat window whose guid or partner matches, once it is there.</summary>
    Private Shared Function Window(ByVal Match As Func(Of Form_Dialog, Boolean)) As Form_Dialog
        ' WaitFor checks until some window matches, and only then is the window fetched in Run; a
        ' match that never comes fails with "the chat window".
        WaitFor(Function() UserDialogList.Values.Any(Match), "the chat window")
        Return Run(Function() UserDialogList.Values.First(Match))
    End Function

    ''' <summary>Double-clicks the colleague in the organisation chart; returns the chat window.</summary>
    Private Shared Function DoubleClick(ByVal Main As Form_Main, ByVal LoginID As String) As Form_Dialog
        ' The node is scrolled into view and selected before its bounds are read, so the
        ' double-click lands on it: 5 px from its left edge and half-way down.
        Dim Bounds As Rectangle = Run(Function()
                                          Dim Node As TreeNode = CompanyTreeNodeList("U" & LoginID)
                                          Node.EnsureVisible()
                                          Main.CompanyTree.SelectedNode = Node
                                          Return Node.Bounds
                                      End Function)
        Raise(Main, "CompanyTree_MouseDoubleClick", Main.CompanyTree, New MouseEventArgs(MouseButtons.Left, 2, Bounds.X + 5, Bounds.Y + Bounds.Height \ 2, 0))
        Dim EmpSeqNo As String = Run(Function() GetUserInfo(LoginID).EmpSeqNo)
        ' The window is matched on DestinationID, the partner's employee number, so a second
        ' double-click on the same colleague returns the window that is already open.
        Return Window(Function(d) d.DestinationID = EmpSeqNo)
    End Function

    ''' <summary>Types a line into the input box and presses Enter.</summary>
    Private Shared Sub Say(ByVal Dialog As Form_Dialog, ByVal Text As String)
        Run(Sub() Dialog.TextBox.Text = Text)
        ' Enter is sent as a KeyDown to the window's handler, the way a key press arrives; Enter
        ' with Shift is handled apart.
        Raise(Dialog, "TextBox_KeyDown", Dialog.TextBox, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Function Shows(ByVal Dialog As Form_Dialog, ByVal Text As String) As Boolean
        Return Run(Function() Dialog.RichTextBox.Text.Contains(Text))
    End Function

    ''' <summary>The next message of that code whose data satisfies the condition, split on ␂.</summary>
    Friend Shared Function ExpectWhere(ByVal Colleague As Peer, ByVal Code As String, ByVal Condition As Func(Of String, Boolean)) As String()
        Do
            Dim Message As String = Colleague.Expect(Code)
            ' A message of that code that fails the condition is consumed and lost, so a later
            ' Expect will not see it; if none matches, the wait lasts as long as Expect allows.
            If Condition(Message) Then Return Split(Message, ChrW(2))
        Loop
    End Function

    ''' <summary>A colleague's chat line: AQ guid␂from␂members␂font␂text␂type.</summary>
    Private Shared Sub Line(ByVal Colleague As Peer, ByVal Guid As String, ByVal From As String, ByVal Members As String, ByVal Text As String, Optional ByVal Type As String = "0")
        ' The font field holds name, size, style and ARGB colour: "굴림␃9␃0␃-16777216" is 9-point
        ' regular in opaque black (-16777216 is Color.Black.ToArgb()).
        Colleague.Send("AQ" & Guid & S2 & From & S2 & Members & S2 & "굴림" & S3 & "9" & S3 & "0" & S3 & "-16777216" & S2 & Text & S2 & Type)
    End Sub

    ''' <summary>Runs a handler that shows a modal dialog, without waiting for it to return.</summary>
    Friend Shared Function RaiseModal(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Task
        ' Returns at once; the caller answers the dialog and then waits on the task, which ends
        ' when the handler returns.
        Return Task.Run(Sub() Raise(Target, Name, Args))
    End Function

    Private Shared Function Field(ByVal Target As Object, ByVal Type As Type, ByVal Name As String) As Object
        ' Reads a non-public instance field; the names passed in are those of Mono's FileDialog
        ' and FontDialog and of Control_Progress, and a wrong name gives Nothing and a
        ' NullReferenceException.
        Return Type.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target)
    End Function

    ''' <summary>Answers an open file dialog (Mono's own) with the path, as the user would.</summary>
    Private Shared Sub AnswerFileDialog(ByVal Dialog As FileDialog, ByVal FilePath As String)
        Dim OpenSave As Button = CType(Field(Dialog, GetType(FileDialog), "openSaveButton"), Button)
        ' The dialog is ready only once the button sits on a visible form.
        WaitFor(Function() OpenSave.FindForm() IsNot Nothing AndAlso OpenSave.FindForm().Visible, "the file dialog")
        Run(Sub()
                ' Typing the full path into the name box and pressing Open/Save does what a user
                ' choosing the file does.
                CType(Field(Dialog, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = FilePath
                OpenSave.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Answers the open question box: True presses 예/저장, False the other button.</summary>
    Friend Shared Sub AnswerQuestion(ByVal Yes As Boolean)
        WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing, "the question box")
        Dim Box As Form = OpenForm("Form_QuestionBox")
        ' True presses the box's OK button and False its close button.
        Raise(Box, If(Yes, "Ok_Button_Click", "Close_Button_Click"), Box, EventArgs.Empty)
    End Sub

    ''' <summary>Clicks the last link of that text in the (restored) conversation, as the mouse would.</summary>
    Private Shared Sub ClickLink(ByVal Dialog As Form_Dialog, ByVal LinkText As String)
        Dim At As Point = Run(Function()
                                  ' A minimized window has no layout to click on, so it is
                                  ' restored first.
                                  Dialog.WindowState = FormWindowState.Normal
                                  Dialog.RichTextBox.ScrollToCaret()
                                  Dialog.RichTextBox.Select(Dialog.RichTextBox.TextLength, 0)
                                  ' The last occurrence is used: after a second offer, the newer
                                  ' "(다운로드)" link is the one clicked.
                                  Dim Index As Integer = Dialog.RichTextBox.Text.LastIndexOf(LinkText)
                                  ' The second character of the link is used, and the point is
                                  ' moved 2 px right and 4 px down, so that it lies inside the
                                  ' link's text rather than on its edge.
                                  Dim Position As Point = Dialog.RichTextBox.GetPositionFromCharIndex(Index + 1)
                                  Return New Point(Position.X + 2, Position.Y + 4)
                              End Function)
        Raise(Dialog.RichTextBox, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, At.X, At.Y, 0))
    End Sub

    Private Shared Function RandomFile(ByVal Name As String, ByVal Size As Integer) As String
        ' Bytes(Size - 1) holds exactly Size bytes.
        Dim Bytes(Size - 1) As Byte
        ' Each file gets its own new folder, so the offered name (for example "견적서.bin") is kept
        ' and two files with the same name do not clash.
        Dim FilePath As String = Path.Combine(Path.GetTempPath(), "chat-" & Guid.NewGuid().ToString("N"), Name)
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        ' Random is seeded with Size, so two files of the same size get the same content.
        Call New Random(Size).NextBytes(Bytes)
        File.WriteAllBytes(FilePath, Bytes)
        Return FilePath
    End Function

    ''' <summary>
    ''' The colleague downloads an offered file the way the messenger does: BG1, then BG3 with the
    ''' offset for each 16 KB chunk until the whole size is there. Stops after Chunks chunks if given;
    ''' From goes on from that offset (without a new BG1).
    ''' </summary>
    Private Shared Function Download(ByVal Colleague As Peer, ByVal Me_ As String, ByVal Guid As String, ByVal Handle As String, ByVal Size As Integer, Optional ByVal Chunks As Integer = -1, Optional ByVal From As Integer = 0) As Byte()
        Dim Data As New MemoryStream
        ' A resumed download (From > 0) skips BG1, so the transfer already opened goes on.
        If From = 0 Then Colleague.Send("BG1" & S2 & Me_ & S2 & Hong & S2 & Guid & S2 & Handle & S2)
        ' The loop stops when From plus the bytes received reach Size, or after Chunks requests; a
        ' Chunks of -1 never reaches 0, so then the whole file is fetched. For 70000 bytes with
        ' Chunks 4, 65536 bytes come; the call From:=65536 then fetches the last 4464.
        Do While From + Data.Length < Size AndAlso Chunks <> 0
            Colleague.Send("BG3" & S2 & Me_ & S2 & Hong & S2 & Guid & S2 & Handle & S2 & (From + Data.Length))
            ' Data chunks come back as BG messages that begin with "14": F(2) is the transfer guid
            ' and F(4) is "offset␃base64".
            Dim F() As String = ExpectWhere(Colleague, "BG", Function(m) m.StartsWith("14"))
            Assert.Equal(Guid, F(2))
            Dim Chunk() As String = Split(F(4), S3)
            ' Each chunk must start exactly where the data so far ends, so a lost or repeated
            ' chunk fails here.
            Assert.Equal(CStr(From + Data.Length), Chunk(0))
            Dim Bytes() As Byte = Convert.FromBase64String(Chunk(1))
            Data.Write(Bytes, 0, Bytes.Length)
            Chunks = Chunks - 1
        Loop
        Return Data.ToArray()
    End Function

    ''' <summary>The colleague serves BG3 requests of its offered file with BG4 chunks, Chunks of them or all.</summary>
    Private Shared Sub Serve(ByVal Colleague As Peer, ByVal Me_ As String, ByVal Guid As String, ByVal Handle As String, ByVal Bytes() As Byte, Optional ByVal Chunks As Integer = -1)
        Dim Offset As Integer = 0
        Do While Chunks <> 0
            ' Requests arrive as BG messages that begin with "13", with the asked offset in F(4).
            Dim F() As String = ExpectWhere(Colleague, "BG", Function(m) m.StartsWith("13"))
            Offset = CInt(F(4))
            ' 16 KB per chunk, or whatever remains: for 70000 bytes the offsets asked are 0,
            ' 16384, 32768, 49152 and 65536, and the last chunk is 4464 bytes.
            Dim Length As Integer = Math.Min(16384, Bytes.Length - Offset)
            ' The reply repeats the asked offset unchanged, followed by the chunk in base64.
            Colleague.Send("BG4" & S2 & Me_ & S2 & Hong & S2 & Guid & S2 & Handle & S2 & F(4) & S3 & Convert.ToBase64String(Bytes, Offset, Length))
            Chunks = Chunks - 1
            ' Stops after the chunk that reaches the end, even when Chunks would allow more.
            If Offset + Length >= Bytes.Length Then Exit Do
        Loop
    End Sub

    ''' <summary>A colleague's file offer: BD guid␂from␂members␂␂name␃size␃handle␃␂type.</summary>
    Private Shared Sub Offer(ByVal Colleague As Peer, ByVal Guid As String, ByVal From As String, ByVal Members As String, ByVal Name As String, ByVal Size As Integer, ByVal Handle As String)
        ' The fourth field is empty, and the file field is name␃size␃handle␃; the handle names the
        ' file within this transfer guid.
        Colleague.Send("BD" & Guid & S2 & From & S2 & Members & S2 & S2 & Name & S3 & Size & S3 & Handle & S3 & S2 & "0")
    End Sub

    Private Shared Function SavedConversations() As String()
        ' The folder of saved conversations comes from the messenger's settings; while it does not
        ' exist the list is empty.
        Dim Folder As String = Run(Function() EnvironmentInfo.FileDialogPath)
        If Not Directory.Exists(Folder) Then Return New String() {}
        Return Directory.GetFiles(Folder)
    End Function

    Private Shared Sub ForgetSavedConversations()
        For Each Saved As String In SavedConversations()
            File.Delete(Saved)
        Next
    End Sub

    ''' <summary>Closes the chat window when its closing asks nothing (DialogEndProcess 2: never save).</summary>
    Private Shared Sub CloseWithoutSaving(ByVal Dialog As Form_Dialog)
        ' The setting is put back afterwards, so tests that rely on the question box are not
        ' affected.
        Dim Before As Integer = Run(Function() EnvironmentInfo.DialogEndProcess)
        Run(Sub() EnvironmentInfo.DialogEndProcess = 2)
        Raise(Dialog, "MainMenu_창닫기_Click", Dialog, EventArgs.Empty)
        Run(Sub() EnvironmentInfo.DialogEndProcess = Before)
    End Sub

    Private Shared Function NewGuid(ByVal Creator As String) As String
        ' A new conversation guid with "-" and the creator's employee number appended.
        Return Guid.NewGuid().ToString() & "-" & Creator
    End Function

#End Region

#Region "One-to-one chat"

    <Fact>
    Public Sub Double_click_opens_the_chat_and_Enter_sends_the_line()
        ' The peer logs in before hong, so hong's tree shows kim online.
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Dialog As Form_Dialog = DoubleClick(Main, "kim")
            Assert.StartsWith("[대리] 김영희", Run(Function() Dialog.Text))
            Assert.EndsWith(" 님과의 대화", Run(Function() Dialog.Text))

            Say(Dialog, "회의실로 오세요")
            Dim F() As String = Split(KimPeer.Expect("AQ"), S2)
            ' The leading "1" is the result character of the server's frame, and the guid follows
            ' it.
            Assert.Equal("1" & Run(Function() Dialog.DialogGuid), F(0))
            ' F(2) lists both members, sender first; F(3), the font, is left out; type "0" is a
            ' one-to-one chat.
            Assert.Equal({Hong, Hong & S3 & Kim & S3, "회의실로 오세요", "0"}, {F(1), F(2), F(4), F(5)})
            Assert.True(Shows(Dialog, "[팀장] 홍길동 님의 말 :"))
            ' The default colour (FontColor 0) has no alpha; the line must still be drawn in black.
            Run(Sub()
                    Dialog.RichTextBox.Select(Dialog.RichTextBox.Text.IndexOf("회의실"), 1)
                    Assert.Equal(255, Dialog.RichTextBox.SelectionColor.A)
                End Sub)

            ' The second double-click must reuse the window, not open another.
            Assert.Same(Dialog, DoubleClick(Main, "kim"))
            Assert.Equal(1, Run(Function() UserDialogList.Count))
        End Using
    End Sub

    <Fact>
    Public Sub Shift_Enter_breaks_the_line_on_both_sides()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            Run(Sub() Dialog.TextBox.Text = "line A")
            ' Shift+Enter is sent with the text still in the box; AppendText then adds the second
            ' line after the line break.
            Raise(Dialog, "TextBox_KeyDown", Dialog.TextBox, New KeyEventArgs(Keys.Enter Or Keys.Shift))
            Run(Sub() Dialog.TextBox.AppendText("line B"))
            Raise(Dialog, "TextBox_KeyDown", Dialog.TextBox, New KeyEventArgs(Keys.Enter))
            ' Kim receives one message with both lines joined by a line feed.
            Assert.Equal("line A" & vbLf & "line B", Split(KimPeer.Expect("AQ"), S2)(4))
            ' Each of the two lines is shown with its own bullet.
            Run(Sub() Assert.Equal({"· line A", "· line B"}, Dialog.RichTextBox.Lines.Where(Function(l) l.Contains("line ")).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub A_colleague_s_line_opens_a_minimized_window_with_a_popup_and_is_answered()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            LogInHong("kim")
            Dim Guid As String = NewGuid(Kim)
            ' The guid is new to hong, so this line opens a new window on his side.
            Line(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "점심 같이 하실래요?")

            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            WaitFor(Function() Dialog.Visible AndAlso Dialog.RichTextBox.Text.Contains("점심 같이 하실래요?"), "the line")
            ' The window is minimized (MemoReceiveType 0); Mono can't minimize one under Xvfb with no
            ' window manager, so its state is not checked here.
            Assert.True(Shows(Dialog, "[대리] 김영희 님의 말 :"))
            WaitFor(Function() Application.OpenForms.OfType(Of Form_Popup).Any(Function(p) p.Visible AndAlso p.TitleLabel.Text = "대화하기" AndAlso p.PromptLabel.Text.Contains("점심 같이 하실래요?")), "the popup")

            Say(Dialog, "좋아요")
            Dim F() As String = Split(KimPeer.Expect("AQ"), S2)
            ' The answer goes into kim's conversation: F(0) carries kim's guid, not a new one.
            Assert.Equal({"1" & Guid, "좋아요"}, {F(0), F(4)})
        End Using
    End Sub

    <Fact>
    Public Sub With_the_receive_setting_1_the_new_window_is_raised()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            LogInHong("kim")
            ' MemoReceiveType is shared state, so it is set back to 0 in Finally.
            Run(Sub() EnvironmentInfo.MemoReceiveType = 1)
            Try
                Dim Guid As String = NewGuid(Kim)
                Line(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "잠깐 시간 되세요?")
                Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
                WaitFor(Function() Dialog.Visible AndAlso Dialog.RichTextBox.Text.Contains("잠깐"), "the line")
                Assert.Equal(FormWindowState.Normal, Run(Function() Dialog.WindowState))
            Finally
                Run(Sub() EnvironmentInfo.MemoReceiveType = 0)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Typing_shows_in_the_info_line_on_both_sides()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            Dim Guid As String = Run(Function() Dialog.DialogGuid)

            ' BF guid␂state␂members: state 1 means kim is typing and 0 means he stopped.
            KimPeer.Send("BF" & Guid & S2 & "1" & S2 & Hong & S3 & Kim & S3)
            WaitFor(Function() Dialog.InfoLabel.Text = "[대리] 김영희 님이 메시지를 입력하고 있습니다.", "the typing notice")
            KimPeer.Send("BF" & Guid & S2 & "0" & S2 & Hong & S3 & Kim & S3)
            WaitFor(Function() Dialog.InfoLabel.Text.StartsWith("마지막 메시지를 받은 시간 : "), "the last-line time")

            Run(Sub() Dialog.TextBox.Text = "음")
            ' Changing the text box sends a typing notice of hong's own, and emptying the box
            ' sends state 0.
            Assert.Equal("1" & Hong & S2 & Guid & S2 & "1" & S2 & Hong, KimPeer.Expect("BF"))
            Run(Sub() Dialog.TextBox.Text = "")
            Assert.Equal("1" & Hong & S2 & Guid & S2 & "0" & S2 & Hong, KimPeer.Expect("BF"))
        End Using
    End Sub

    <Fact>
    Public Sub A_line_to_a_partner_gone_offline_is_also_kept_as_a_memo()
        Dim Dialog As Form_Dialog
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            ' Leaving the Using block closes kim's connection while the window stays open.
            Dialog = DoubleClick(LogInHong("kim"), "kim")
        End Using
        WaitFor(Function() GetUserInfo("kim").LoginState = 0, "kim offline")

        ' The line is sent while kim is offline and must come back to him as a memo.
        Say(Dialog, "퇴근 전에 연락 주세요")
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            ' Asks the server for kim's memos; the reply rows are BA messages, and the matching
            ' row gives the sender in Row(1).
            KimPeer.Send("BA" & S2 & "0" & S2)
            Dim Row() As String = ExpectWhere(KimPeer, "BA", Function(m) m.StartsWith("1") AndAlso m.Contains("퇴근 전에 연락 주세요"))
            Assert.Equal(Hong, Row(1))
        End Using
    End Sub

#End Region

#Region "Group chat"

    <Fact>
    Public Sub Group_chat_from_a_group_node_tells_the_room_and_lines_reach_all()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = LogInHong("kim", "lee")
            ' G21 is a group node of the tree, which holds hong, kim and lee.
            Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("G21"))
            Raise(Main, "PopupMenu_대화하기_Click", Main.PopupMenu_대화하기, EventArgs.Empty)

            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogType = 1)
            Assert.Equal("다중 대화방 입니다.", Run(Function() Dialog.Text))
            For Each Colleague As Peer In {KimPeer, LeePeer}
                ' Each peer gets three AV notices in this order: the room opened (ending in type
                ' 1), the member count, and the invited people.
                Assert.EndsWith("님이 대화방을 개설 했습니다." & S2 & "1", Colleague.Expect("AV"))
                Assert.Contains("전체 3 명이 대화에 참여 합니다.", Colleague.Expect("AV"))
                Assert.Contains("초대된 사람들 : ", Colleague.Expect("AV"))
            Next

            Say(Dialog, "주간 회의 시작합니다")
            For Each Colleague As Peer In {KimPeer, LeePeer}
                Dim F() As String = Split(Colleague.Expect("AQ"), S2)
                ' The text is F(4) and the type F(5); "1" marks a group chat.
                Assert.Equal({"주간 회의 시작합니다", "1"}, {F(4), F(5)})
            Next

            ' A reply from lee into the room, listing all three members with type 1.
            Line(LeePeer, Run(Function() Dialog.DialogGuid), Lee, Hong & S3 & Kim & S3 & Lee & S3, "네 알겠습니다", "1")
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("[사원] 이철수 님의 말 :"), "lee's line")
        End Using
    End Sub

    <Fact>
    Public Sub Group_chat_from_several_selected_colleagues()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = LogInHong("kim", "lee")
            Run(Sub()
                    Main.CompanyTree.SelectedNode = CompanyTreeNodeList("Ukim")
                    ' A second node is added to the tree's multi-selection next to the selected
                    ' one.
                    Main.CompanyTree.SelectedNodes.Add(CompanyTreeNodeList("Ulee"))
                End Sub)
            Raise(Main, "PopupMenu_대화하기_Click", Main.PopupMenu_대화하기, EventArgs.Empty)

            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogType = 1)
            ' The count includes hong, so two colleagues give 3.
            Assert.Equal(3, Run(Function() Dialog.DialogUserCount))
            Assert.Contains("대화방을 개설 했습니다.", LeePeer.Expect("AV"))
        End Using
    End Sub

    <Fact>
    Public Sub Inviting_through_the_picker_turns_the_chat_into_a_group()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim", "lee"), "kim")

            ' The invite picker is modal, so its handler runs on a task until OK is pressed.
            Dim Pending As Task = RaiseModal(Dialog, "PictureBox_초대_Click", Dialog.PictureBox_초대, EventArgs.Empty)
            WaitFor(Function() OpenForm("Form_UserList") IsNot Nothing, "the colleague picker")
            Dim Picker As Form_UserList = CType(OpenForm("Form_UserList"), Form_UserList)
            Run(Sub()
                    ' Walks every node of the picker's tree and checks the one whose user has
                    ' lee's employee number.
                    Dim Nodes As New Stack(Of TreeNode)(Picker.UserTree.Nodes.Cast(Of TreeNode))
                    Do While Nodes.Count > 0
                        Dim Node As TreeNode = Nodes.Pop()
                        If Node.Tag IsNot Nothing AndAlso CType(Node.Tag, UserInfoType).EmpSeqNo = Lee Then Node.Checked = True
                        For Each Child As TreeNode In Node.Nodes
                            Nodes.Push(Child)
                        Next
                    Loop
                End Sub)
            Raise(Picker, "Ok_Button_Click", Picker, EventArgs.Empty)
            Pending.Wait()

            ' Inviting a third person turns the window into a group (type 1) of 3.
            Assert.Equal({1, 3}, Run(Function() {Dialog.DialogType, Dialog.DialogUserCount}))
            Assert.Equal("다중 대화방 입니다", Run(Function() Dialog.Text))
            For Each Colleague As Peer In {KimPeer, LeePeer}
                ' Earlier AV notices are skipped until the invitation notice; F(4) holds its text.
                Dim F() As String = ExpectWhere(Colleague, "AV", Function(m) m.Contains("초대 했습니다"))
                Assert.StartsWith("[사원] 이철수", F(4))
                Assert.EndsWith("님을 대화에 초대 했습니다.", F(4))
                Assert.Contains("현재 3 명이 대화에 참여 중 입니다.", Colleague.Expect("AV"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Colleagues_dropped_on_the_chat_are_invited()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim", "lee"), "kim")
            ' What a drag out of the organisation chart carries (Form_Main.CompanyTree_ItemDrag).
            Dim Dropped As New DataObject(DataFormats.StringFormat, Lee & S3)
            ' Dropping lee's employee number on the conversation invites him, the same as the
            ' picker.
            Raise(Dialog, "RichTextBox_DragDrop", Dialog.RichTextBox, New DragEventArgs(Dropped, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))

            Assert.Equal(1, Run(Function() Dialog.DialogType))
            Assert.Contains("님을 대화에 초대 했습니다.", ExpectWhere(LeePeer, "AV", Function(m) m.Contains("초대 했습니다"))(4))
        End Using
    End Sub

    <Fact>
    Public Sub Leaving_a_group_tells_the_others()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = LogInHong("kim", "lee")
            Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("G21"))
            Raise(Main, "PopupMenu_대화하기_Click", Main.PopupMenu_대화하기, EventArgs.Empty)
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogType = 1)
            Dim Guid As String = Run(Function() Dialog.DialogGuid)

            CloseWithoutSaving(Dialog)
            ' A BE with hong's number and the guid tells each member that hong left.
            Assert.Equal("1" & Hong & S2 & Guid, KimPeer.Expect("BE", Containing:=Guid))
            Assert.Equal("1" & Hong & S2 & Guid, LeePeer.Expect("BE", Containing:=Guid))
        End Using
    End Sub

    <Fact>
    Public Sub Others_leaving_are_shown_and_the_last_one_locks_the_input()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            LogInHong("kim", "lee")
            Dim Guid As String = NewGuid(Kim)
            Dim Members As String = Kim & S3 & Hong & S3 & Lee & S3
            Line(KimPeer, Guid, Kim, Members, "다들 모였나요?", "1")
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            Assert.Equal(1, Run(Function() Dialog.DialogType))

            ' Kim sends BE for the room he leaves.
            KimPeer.Send("BE" & Guid & S2 & Members)
            ' the count is written after the leaving line
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("현재 2 명이 대화에 참여중 입니다."), "kim leaving")
            Assert.True(Shows(Dialog, "[대리] 김영희 님이 대화방을 나갔습니다."))
            ' The input box stays while lee and hong are still in the room.
            Assert.True(Run(Function() Dialog.TextBox.Visible))

            ' Lee's leave empties the room: the input box is hidden and the window's guid is taken
            ' out of UserDialogList.
            LeePeer.Send("BE" & Guid & S2 & Members)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("현재 대화에 참여중인 인원이 없습니다."), "the room empty")
            Assert.False(Run(Function() Dialog.TextBox.Visible))
            Assert.False(Run(Function() UserDialogList.ContainsKey(Guid)))
        End Using
    End Sub

#End Region

#Region "Chat window commands"

    <Fact>
    Public Sub Font_and_colour_are_sent_and_kept_for_the_next_window()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = LogInHong("kim", "lee")
            Dim Dialog As Form_Dialog = DoubleClick(Main, "kim")
            Try
                Run(Sub()
                        ' The font dialog is set before it opens, so pressing OK without a change
                        ' confirms bold 11-point red.
                        Dialog.FontDialog.Font = New Font("굴림", 11, FontStyle.Bold)
                        Dialog.FontDialog.Color = Color.Red
                    End Sub)
                Dim Pending As Task = RaiseModal(Dialog, "PictureBox_글꼴_Click", Dialog, EventArgs.Empty)
                Dim Ok As Button = CType(Field(Dialog.FontDialog, GetType(FontDialog), "okButton"), Button)
                WaitFor(Function() Ok.FindForm() IsNot Nothing AndAlso Ok.FindForm().Visible, "the font dialog")
                Run(Sub() Ok.PerformClick())
                Pending.Wait()

                ' The font name is read back from the dialog, because the font used may differ
                ' from the name asked for.
                Dim Name As String = Run(Function() Dialog.FontDialog.Font.Name)
                ' FontInfo is saved as name␃size␃style, where style 1 is FontStyle.Bold.
                Assert.Equal(Name & S3 & "11" & S3 & "1", ReadRegKey("Software\Alvivio\ElveLia Messenger", "FontInfo", ""))
                Assert.Equal(Color.Red.ToArgb(), CInt(ReadRegKey("Software\Alvivio\ElveLia Messenger", "FontColor", 0)))

                Say(Dialog, "빨간 글씨")
                ' The message's font field carries the colour as a fourth part, here Color.Red as
                ' ARGB.
                Assert.Equal(Name & S3 & "11" & S3 & "1" & S3 & Color.Red.ToArgb(), Split(KimPeer.Expect("AQ"), S2)(3))

                ' Lee's new window starts with the saved font and colour.
                Dim Next_ As Form_Dialog = DoubleClick(Main, "lee")
                Assert.Equal(11.0F, Run(Function() Next_.FontDialog.Font.Size))
                Assert.True(Run(Function() Next_.FontDialog.Font.Bold))
                Assert.Equal(Color.Red.ToArgb(), Run(Function() Next_.FontDialog.Color.ToArgb()))
            Finally
                ' The registry and the shared DisplayFont and DisplayColor are set back, so later
                ' windows start with 9-point 굴림 in black.
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "FontInfo", "")
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "FontColor", 0)
                Run(Sub()
                        DisplayFont = New Font("굴림", 9.0F)
                        DisplayColor = Color.FromArgb(0, 0, 0)
                    End Sub)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Background_image_is_chosen_kept_and_removed()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = LogInHong("kim", "lee")
            Dim Dialog As Form_Dialog = DoubleClick(Main, "kim")
            Dim Picture As String = Path.Combine(Path.GetTempPath(), "chat-background-" & Guid.NewGuid().ToString("N") & ".bmp")
            Using Image As New Bitmap(40, 40)
                ' A plain 40×40 bitmap file, enough for the window to load as its background.
                Image.Save(Picture, Imaging.ImageFormat.Bmp)
            End Using
            Try
                Dim Pending As Task = RaiseModal(Dialog, "ImageMenu_찾아보기_Click", Dialog, EventArgs.Empty)
                AnswerFileDialog(Dialog.OpenFileDialog, Picture)
                Pending.Wait()
                Assert.NotNull(Run(Function() Dialog.BackGroundPicture.Image))
                Assert.Equal(Picture, ReadRegKey("Software\Alvivio\ElveLia Messenger", "DialogBoxImage", ""))
                ' The saved DialogBoxImage also gives lee's new window the same background.
                Assert.NotNull(Run(Function() DoubleClick(Main, "lee").BackGroundPicture.Image))

                Raise(Dialog, "ImageMenu_배경이미지없음_Click", Dialog, EventArgs.Empty)
                Assert.Null(Run(Function() Dialog.BackGroundPicture.Image))
            Finally
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "DialogBoxImage", "")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub The_transparency_bar_sets_the_window_opacity()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            Raise(Dialog, "PictureBox_Encoding_MouseClick", Dialog.PictureBox_Encoding, New MouseEventArgs(MouseButtons.Left, 1, 34, 8, 0))
            ' A click at x 34 gives opacity 0.7, and one at x 0 gives 0.4; both are compared to
            ' two decimals.
            Assert.Equal(0.7, Run(Function() Dialog.Opacity), 2)
            Raise(Dialog, "PictureBox_Encoding_MouseClick", Dialog.PictureBox_Encoding, New MouseEventArgs(MouseButtons.Left, 1, 0, 8, 0))
            Assert.Equal(0.4, Run(Function() Dialog.Opacity), 2)
        End Using
    End Sub

    <Fact>
    Public Sub The_conversation_is_copied_selected_and_cleared()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            Say(Dialog, "복사할 내용")
            Raise(Dialog, "PopupMenu_대화내용복사_Click", Dialog, EventArgs.Empty)
            ' The copy command puts the conversation on the system clipboard.
            Assert.Contains("복사할 내용", Run(Function() Clipboard.GetText()))

            Raise(Dialog, "PopupMenu_대화내용모두선택_Click", Dialog, EventArgs.Empty)
            Assert.Equal(Run(Function() Dialog.RichTextBox.TextLength), Run(Function() Dialog.RichTextBox.SelectedText.Length))

            Raise(Dialog, "PopupMenu_대화내용모두지우기_Click", Dialog, EventArgs.Empty)
            Assert.Equal("", Run(Function() Dialog.RichTextBox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub A_link_in_a_line_is_clicked_open()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Guid As String = NewGuid(Kim)
            Line(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "자료는 http://127.0.0.1/doc 에 있어요")
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("http://127.0.0.1/doc"), "the line")

            ' The log of opened addresses is removed, so the next check sees only what this click
            ' opened.
            If File.Exists(Opened) Then File.Delete(Opened)
            ClickLink(Dialog, "http://127.0.0.1/doc")
            Assert.Equal({"http://127.0.0.1/doc"}, Browsed())
            ' The bullet opens the line, and a secure address is a link too.
            Assert.Contains("· 자료는 http://127.0.0.1/doc", Run(Function() Dialog.RichTextBox.Text))
            Line(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "보안 주소 https://127.0.0.1/secure")
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("https://127.0.0.1/secure"), "the secure line")
            ClickLink(Dialog, "https://127.0.0.1/secure")
            Assert.Equal({"https://127.0.0.1/secure"}, Browsed())
            ' A link in the input box, and 받은 파일 폴더 열기 of the chat's and the main window's menus.
            Raise(Dialog, "TextBox_LinkClicked", Dialog.TextBox, New LinkClickedEventArgs("http://127.0.0.1/typed"))
            Assert.Equal({"http://127.0.0.1/typed"}, Browsed())
            ' The receive folder is expected with slashes in place of backslashes, as it reaches
            ' the browser.
            Dim Folder As String = Run(Function() EnvironmentInfo.FileReceivePath).Replace("\", "/")
            Raise(Dialog, "MainMenu_받은파일폴더열기_Click", Dialog, EventArgs.Empty)
            Assert.Equal({Folder}, Browsed())
            ' The main window's menu opens the same receive folder as the chat window's.
            Raise(Main, "MainMenu_받은파일폴더열기_Click", Main, EventArgs.Empty)
            Assert.Equal({Folder}, Browsed())
        End Using
    End Sub

#End Region

#Region "Files"

    <Fact>
    Public Sub A_file_sent_by_the_file_button_arrives_in_chunks()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            ' 40000 bytes are sent in three chunks: 16384, 16384 and 7232.
            Dim Sent As String = RandomFile("견적서.bin", 40000)

            Dim Pending As Task = RaiseModal(Dialog, "PictureBox_파일_Click", Dialog, EventArgs.Empty)
            AnswerFileDialog(Dialog.OpenFileDialog, Sent)
            Pending.Wait()

            Dim F() As String = Split(KimPeer.Expect("BD"), S2)
            Dim Guid As String = Run(Function() Dialog.DialogGuid)
            ' F(3) is empty and the file field is "견적서.bin␃40000␃1␃", where handle 1 is the first
            ' file of this window; F(5) 0 is a one-to-one chat.
            Assert.Equal({"1" & Guid, Hong, "", "견적서.bin" & S3 & "40000" & S3 & "1" & S3, "0"}, {F(0), F(1), F(3), F(4), F(5)})
            Assert.True(Shows(Dialog, "파일 전송 수락 대기중 입니다."))

            ' Kim fetches under handle "1", and the bytes must equal the file sent.
            Assert.Equal(File.ReadAllBytes(Sent), Download(KimPeer, Kim, Guid, "1", 40000))
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("님께 파일 전송을 완료 했습니다."), "the sent row")
            Assert.True(Shows(Dialog, "파일 전송을 완료 했습니다."))
        End Using
    End Sub

    <Fact>
    Public Sub Files_go_by_the_menu_and_by_dropping_them_on_the_chat()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            Dim ByMenu As String = RandomFile("menu.txt", 10)
            Dim Dropped As String = RandomFile("dropped.txt", 20)

            Dim Pending As Task = RaiseModal(Dialog, "MainMenu_파일보내기_Click", Dialog, EventArgs.Empty)
            AnswerFileDialog(Dialog.OpenFileDialog, ByMenu)
            Pending.Wait()
            Assert.Equal("menu.txt" & S3 & "10" & S3 & "1" & S3, Split(KimPeer.Expect("BD"), S2)(4))

            Dim Data As New DataObject(DataFormats.FileDrop, New String() {Dropped})
            Raise(Dialog, "RichTextBox_DragDrop", Dialog.RichTextBox, New DragEventArgs(Data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            ' The second file sent in the same window gets handle 2.
            Assert.Equal("dropped.txt" & S3 & "20" & S3 & "2" & S3, Split(KimPeer.Expect("BD"), S2)(4))
        End Using
    End Sub

    <Fact>
    Public Sub The_tree_menu_s_file_command_opens_the_chat_with_the_file()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Sent As String = RandomFile("tree.txt", 30)
            Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("Ukim"))

            Dim Pending As Task = RaiseModal(Main, "PopupMenu_파일보내기_Click", Main.PopupMenu_파일보내기, EventArgs.Empty)
            AnswerFileDialog(Main.OpenFileDialog, Sent)
            Pending.Wait()

            ' The file command of the tree menu opens the chat with kim, matched by his employee
            ' number.
            Dim Dialog As Form_Dialog = Window(Function(d) d.DestinationID = Kim)
            Assert.True(Run(Function() Dialog.Visible))
            Assert.Equal("tree.txt" & S3 & "30" & S3 & "1" & S3, Split(KimPeer.Expect("BD"), S2)(4))
        End Using
    End Sub

    <Fact>
    Public Sub A_received_file_is_downloaded_into_the_receive_folder_with_progress()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            LogInHong("kim")
            Dim Bytes() As Byte = File.ReadAllBytes(RandomFile("보고서.bin", 70000))
            ' An old copy is deleted first, so the first download keeps its plain name.
            Dim Target As String = Path.Combine(Run(Function() EnvironmentInfo.FileReceivePath), "보고서.bin")
            If File.Exists(Target) Then File.Delete(Target)
            Dim Guid As String = NewGuid(Kim)
            Offer(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "보고서.bin", 70000, "7")

            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("(다운로드)"), "the offer")
            Assert.True(Shows(Dialog, "[대리] 김영희 님이 파일을 전송합니다."))
            ClickLink(Dialog, "(다운로드)")
            ' Clicking download makes hong open the transfer; kim sees it as a BG that begins
            ' "11", followed by hong, the guid and handle 7.
            Assert.StartsWith("11" & S2 & Hong & S2 & Guid & S2 & "7", KimPeer.Expect("BG"))

            ' Four chunks give 65536 bytes; Serve then stops, so the progress can be checked
            ' before the rest is sent.
            Serve(KimPeer, Kim, Guid, "7", Bytes, 4)
            ' After 64 KB the receiver's bar shows the share (65536 of 70000 bytes, 94 %).
            WaitFor(Function() Dialog.Controls.OfType(Of Control_Progress).Any(Function(p) CInt(Field(p, GetType(Control_Progress), "InPercent")) = 94), "the progress")
            ' A new call serves the remaining 4464 bytes.
            Serve(KimPeer, Kim, Guid, "7", Bytes)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("파일 다운로드를 완료 했습니다."), "the download")
            Assert.Equal(Bytes, File.ReadAllBytes(Target))
            Assert.True(Shows(Dialog, "(열기)"))
            If File.Exists(Opened) Then File.Delete(Opened)
            ClickLink(Dialog, "(열기)")
            ' The open link passes the saved file's path, with slashes, to the browser.
            Assert.Equal({Target.Replace("\", "/")}, Browsed())
            ' A finished download hides its progress bar.
            Assert.Empty(Run(Function() Dialog.Controls.OfType(Of Control_Progress).Where(Function(p) p.Visible).ToArray()))

            ' The same name again goes beside it, with the time in its name.
            Offer(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "보고서.bin", 10, "8")
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("(다운로드)"), "the second offer")
            ClickLink(Dialog, "(다운로드)")
            Serve(KimPeer, Kim, Guid, "8", New Byte(9) {})
            ' The second file is named "보고서 (…).bin" beside the first.
            WaitFor(Function() Directory.GetFiles(Path.GetDirectoryName(Target), "보고서 (*).bin").Length = 1, "the second file")
        End Using
    End Sub

    <Fact>
    Public Sub Save_as_downloads_where_chosen()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            LogInHong("kim")
            Dim Bytes() As Byte = File.ReadAllBytes(RandomFile("plan.bin", 20000))
            Dim Chosen As String = Path.Combine(Path.GetTempPath(), "chat-saved-" & System.Guid.NewGuid().ToString("N") & ".bin")
            Dim Guid As String = NewGuid(Kim)
            Offer(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "plan.bin", 20000, "3")
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("(다른이름으로)"), "the offer")

            ' The click opens the save dialog modally, so it runs on a task while the dialog is
            ' answered.
            Dim Pending As Task = Task.Run(Sub() ClickLink(Dialog, "(다른이름으로)"))
            AnswerFileDialog(Dialog.SaveFileDialog1, Chosen)
            Pending.Wait()
            Serve(KimPeer, Kim, Guid, "3", Bytes)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("파일 다운로드를 완료 했습니다."), "the download")
            Assert.Equal(Bytes, File.ReadAllBytes(Chosen))
        End Using
    End Sub

    <Fact>
    Public Sub The_receiver_cancels_before_and_during_the_download()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            LogInHong("kim")
            Dim Guid As String = NewGuid(Kim)
            Offer(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "first.bin", 100, "1")
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("(취소)"), "the offer")
            ClickLink(Dialog, "(취소)")
            ' A cancel before the download starts sends "15" with hong, the guid and handle 1, and
            ' nothing more.
            Assert.Equal("15" & S2 & Hong & S2 & Guid & S2 & "1" & S2, KimPeer.Expect("BG"))
            Assert.True(Shows(Dialog, "파일 다운로드를 취소 했습니다."))

            Offer(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "second.bin", 40000, "2")
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("(다운로드)"), "the second offer")
            ClickLink(Dialog, "(다운로드)")
            ' Only the first of three chunks is served, so the download is still going when it is
            ' cancelled.
            Serve(KimPeer, Kim, Guid, "2", New Byte(39999) {}, 1)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("다운로드중.."), "the download going")
            ClickLink(Dialog, "(취소)")
            ' The same "15" cancel, sent while the download is going; earlier BG messages are
            ' skipped.
            Assert.Equal({"15", Hong, Guid, "2", ""}, ExpectWhere(KimPeer, "BG", Function(m) m.StartsWith("15")))
            ' The text split into 3 parts means the cancel message appears twice: once for the
            ' first file and once for the second.
            WaitFor(Function() Dialog.RichTextBox.Text.Split({"파일 다운로드를 취소 했습니다."}, StringSplitOptions.None).Length = 3, "the second cancel")
            Assert.Empty(Run(Function() Dialog.Controls.OfType(Of Control_Progress).Where(Function(p) p.Visible).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub The_sender_cancels_and_the_download_stops()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            LogInHong("kim")
            Dim Guid As String = NewGuid(Kim)
            Offer(KimPeer, Guid, Kim, Kim & S3 & Hong & S3, "big.bin", 40000, "5")
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogGuid = Guid)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("(다운로드)"), "the offer")
            ClickLink(Dialog, "(다운로드)")
            Serve(KimPeer, Kim, Guid, "5", New Byte(39999) {}, 1)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("다운로드중.."), "the download going")

            ' BG2 is the sender's cancel; its members field lists kim and hong.
            KimPeer.Send("BG2" & S2 & Kim & S2 & Kim & S3 & Hong & S3 & S2 & Guid & S2 & "5" & S2)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("파일 다운로드가 취소 되었습니다."), "the cancel")
        End Using
    End Sub

    <Fact>
    Public Sub Hong_cancels_his_sending_and_a_receiver_cancels_hers()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            Dim Guid As String = Run(Function() Dialog.DialogGuid)

            Dim Pending As Task = RaiseModal(Dialog, "PictureBox_파일_Click", Dialog, EventArgs.Empty)
            AnswerFileDialog(Dialog.OpenFileDialog, RandomFile("one.bin", 50))
            Pending.Wait()
            KimPeer.Expect("BD")
            ' The file row's (취소) is the first one; the recipient's follows it.
            Dim At As Point = Run(Function()
                                      ' IndexOf takes the first "(취소)", the file row's; ClickLink
                                      ' would take the last, the recipient's.
                                      Dim Index As Integer = Dialog.RichTextBox.Text.IndexOf("(취소)")
                                      Dim Position As Point = Dialog.RichTextBox.GetPositionFromCharIndex(Index + 1)
                                      Return New Point(Position.X + 2, Position.Y + 4)
                                  End Function)
            Raise(Dialog.RichTextBox, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, At.X, At.Y, 0))
            ' Hong's cancel of his own sending reaches kim as "12" with handle 1.
            Assert.Equal("12" & S2 & Hong & S2 & Guid & S2 & "1" & S2, KimPeer.Expect("BG"))
            Assert.True(Shows(Dialog, "파일 전송을 취소 했습니다."))

            Pending = RaiseModal(Dialog, "PictureBox_파일_Click", Dialog, EventArgs.Empty)
            AnswerFileDialog(Dialog.OpenFileDialog, RandomFile("two.bin", 50))
            Pending.Wait()
            KimPeer.Expect("BD")
            ' BG5 is kim cancelling the receipt of the second file (handle 2).
            KimPeer.Send("BG5" & S2 & Kim & S2 & Hong & S2 & Guid & S2 & "2" & S2)
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("님께 파일 전송이 취소 되었습니다."), "kim's cancel")
            Assert.True(Shows(Dialog, "파일 전송이 취소 되었습니다."))
        End Using
    End Sub

    <Fact>
    Public Sub A_file_in_a_group_reaches_two_receivers_with_progress()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = LogInHong("kim", "lee")
            Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("G21"))
            Raise(Main, "PopupMenu_대화하기_Click", Main.PopupMenu_대화하기, EventArgs.Empty)
            Dim Dialog As Form_Dialog = Window(Function(d) d.DialogType = 1)
            Dim Guid As String = Run(Function() Dialog.DialogGuid)
            Dim Sent As String = RandomFile("all.bin", 70000)

            Dim Data As New DataObject(DataFormats.FileDrop, New String() {Sent})
            Raise(Dialog, "RichTextBox_DragDrop", Dialog.RichTextBox, New DragEventArgs(Data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            ' Both receivers get the offer, and F(5) "1" marks the group chat.
            Assert.Equal("1", Split(KimPeer.Expect("BD"), S2)(5))
            Assert.Equal("1", Split(LeePeer.Expect("BD"), S2)(5))
            ' Hong's window shows one progress bar for each receiver.
            Assert.Equal(2, Run(Function() Dialog.Controls.OfType(Of Control_Progress).Count()))

            ' Kim first fetches 4 chunks (65536 bytes) on a task, so hong's bar for kim can be
            ' checked while the transfer is incomplete.
            Dim FromKim As Task(Of Byte()) = Task.Run(Function() Download(KimPeer, Kim, Guid, "1", 70000, 4))
            FromKim.Wait()
            ' After 64 KB the sender's bar for kim shows the share.
            WaitFor(Function() Dialog.Controls.OfType(Of Control_Progress).Any(Function(p) CInt(Field(p, GetType(Control_Progress), "InPercent")) = 94), "the progress")
            ' Lee fetches the whole file while kim's transfer is paused, so the two transfers of
            ' the same handle run side by side.
            Dim ToLee As Task(Of Byte()) = Task.Run(Function() Download(LeePeer, Lee, Guid, "1", 70000))
            ' Kim resumes at 65536 without a new BG1, and the two parts are joined.
            Dim ToKim As Byte() = FromKim.Result.Concat(Download(KimPeer, Kim, Guid, "1", 70000, From:=65536)).ToArray()
            Assert.Equal(File.ReadAllBytes(Sent), ToKim)
            Assert.Equal(File.ReadAllBytes(Sent), ToLee.Result)
            ' Both receivers' rows and then the file's own row.
            WaitFor(Function() Dialog.RichTextBox.Text.Split({"파일 전송을 완료 했습니다."}, StringSplitOptions.None).Length = 4, "all rows done")
        End Using
    End Sub

#End Region

#Region "Saved conversations"

    <Fact>
    Public Sub Closing_saves_the_conversation_as_the_setting_says()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Try
                ' Setting 0 asks and is answered yes, setting 1 saves without asking, and setting
                ' 2 never saves; a saved conversation shows up as two files in the folder.
                For Each Setting As Integer In {0, 1, 2}
                    ForgetSavedConversations()
                    Run(Sub() EnvironmentInfo.DialogEndProcess = Setting)
                    Dim Dialog As Form_Dialog = DoubleClick(Main, "kim")
                    Say(Dialog, "저장 설정 " & Setting)
                    ' Closing runs on a task, because under setting 0 the question box is modal.
                    Dim Pending As Task = Task.Run(Sub() Raise(Dialog, "MainMenu_창닫기_Click", Dialog, EventArgs.Empty))
                    If Setting = 0 Then AnswerQuestion(True)
                    Pending.Wait()
                    Assert.Equal(If(Setting = 2, 0, 2), SavedConversations().Length)
                Next

                ForgetSavedConversations()
                Run(Sub() EnvironmentInfo.DialogEndProcess = 0)
                Dim Last As Form_Dialog = DoubleClick(Main, "kim")
                Say(Last, "저장 안 함")
                Dim Closing As Task = Task.Run(Sub() Raise(Last, "MainMenu_창닫기_Click", Last, EventArgs.Empty))
                ' Answering no to the question leaves the folder empty.
                AnswerQuestion(False)
                Closing.Wait()
                Assert.Empty(SavedConversations())
            Finally
                ' The setting is shared, so it is set back to 0 even when an assertion fails.
                Run(Sub() EnvironmentInfo.DialogEndProcess = 0)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub The_menu_saves_and_past_conversations_are_viewed()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Dialog As Form_Dialog = DoubleClick(LogInHong("kim"), "kim")
            ForgetSavedConversations()
            Line(KimPeer, Run(Function() Dialog.DialogGuid), Kim, Hong & S3 & Kim & S3, "다음 주 일정 공유드립니다")
            WaitFor(Function() Dialog.RichTextBox.Text.Contains("다음 주 일정"), "kim's line")
            Raise(Dialog, "MainMenu_대화내용저장하기_Click", Dialog, EventArgs.Empty)
            ' Saving from the menu writes the same two files as saving on close.
            Assert.Equal(2, SavedConversations().Length)

            Raise(Dialog, "MainMenu_지난대화보기_Click", Dialog, EventArgs.Empty)
            Dim Box As Form_MemoBox = CType(OpenForm("Form_MemoBox"), Form_MemoBox)
            ' Opened from the chat window, the box is in display type 4, showing past
            ' conversations.
            Assert.Equal(4, Run(Function() Box.DisplayType))
            Assert.Equal(1, Run(Function() Box.UserListView.Items.Count))
            ' Selecting the single entry loads that saved conversation into the box's text.
            Run(Sub() Box.UserListView.Items(0).Selected = True)
            Assert.Contains("다음 주 일정 공유드립니다", Run(Function() Box.RichTextBox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub The_archive_is_searched_by_name_and_content_and_deleted()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Dialog As Form_Dialog = DoubleClick(Main, "kim")
            ForgetSavedConversations()
            Say(Dialog, "예산안 검토 부탁드립니다")
            Raise(Dialog, "MainMenu_대화내용저장하기_Click", Dialog, EventArgs.Empty)

            Raise(Main, "MainMenu_지난대화보기_Click", Main, EventArgs.Empty)
            Dim Box As Form_MemoBox = CType(OpenForm("Form_MemoBox"), Form_MemoBox)
            Dim Search As Func(Of Integer, String, String()) =
                Function(By, Text) Run(Function()
                                           ' SelectedIndex 0 searches by the partner's name and 1
                                           ' by the content, as the results below show.
                                           Box.UserComboBox.SelectedIndex = By
                                           Box.SearchText.Text = Text
                                           ' SearchButton_Click is called directly inside Run, so
                                           ' the list is filled before it is read.
                                           Box.SearchButton_Click(Box.SearchButton, EventArgs.Empty)
                                           Return Box.UserListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                                       End Function)
            Assert.Single(Search(0, "김영희"))
            Assert.Empty(Search(0, "이철수"))
            Assert.Equal({"[대리] 김영희"}, Search(1, "예산안"))
            Assert.Empty(Search(1, "회식"))

            ' An empty search lists every saved conversation again.
            Search(0, "")
            Run(Sub() Box.UserListView.Items(0).Selected = True)
            ' Icon4 deletes the selected conversation after a confirmation, which is answered yes;
            ' afterwards both the folder and the list are empty.
            Dim Pending As Task = RaiseModal(Box, "Icon4_Click", Box, EventArgs.Empty)
            AnswerQuestion(True)
            Pending.Wait()
            Assert.Empty(SavedConversations())
            Assert.Equal(0, Run(Function() Box.UserListView.Items.Count))
        End Using
    End Sub

#End Region

End Class
