' Drives the messenger's memo windows from both ends of the connection. Helpers reach the forms
' through Run and Raise. Peer clients logged in as the colleagues send and read raw protocol lines
' through the server. Each test can therefore check both what a window shows and what went over
' the wire. Send, Delivered and Write cover one memo exchange: the window side, the peer receiving
' the push, and the peer writing one. The constructor saves EnvironmentInfo and Dispose assigns it
' back and closes leftover memo and popup forms, so settings changed by one test do not reach the
' next.
Imports WebReference
Imports Xunit

''' <summary>
''' Memos (쪽지) and the memo box: hong uses the messenger, the colleagues kim (20230002) and lee
''' (20230003) are raw clients (Peer) speaking through the server stand-in, which keeps the memos.
''' Each test writes texts of its own, so memos left by the others do not matter.
''' </summary>
<Collection("Messenger")>
Public Class MemoTests
    Implements IDisposable

    ''' <summary>
    ''' Character code 2, the field separator that protocol lines are built with and split on. The
    ''' server-log assertions spell it as the literal ␂ glyph instead.
    ''' </summary>
    Private Shared ReadOnly S2 As String = ChrW(2)
    ''' <summary>
    ''' Employee sequence numbers of the three test users, in the form MemoUserList and
    ''' UserInfoType.EmpSeqNo hold them.
    ''' </summary>
    Private Const Hong As String = "20230001"
    Private Const Kim As String = "20230002"
    Private Const Lee As String = "20230003"
    Private ReadOnly Server As ServerFixture
    ''' <summary>
    ''' The EnvironmentInfo value held before the test, assigned back in Dispose because tests set
    ''' MemoReceiveType and DoubleClickProcess on it.
    ''' </summary>
    Private ReadOnly Saved As EnvironmentInfoType

    ''' <summary>
    ''' xUnit injects the ServerFixture through this constructor.
    ''' </summary>
    Public Sub New(ByVal Server As ServerFixture)
        Me.Server = Server
        Saved = Run(Function() EnvironmentInfo)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                EnvironmentInfo = Saved
                ' ToArray takes the matches first because closing a form removes it from
                ' Application.OpenForms, and the live collection cannot change while it is
                ' enumerated. Names starting with Form_Memo cover the send, receive and box
                ' windows.
                For Each Open As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name.StartsWith("Form_Memo") OrElse f.Name = "Form_MiniDialogBox").ToArray()
                    Open.Close()
                Next
            End Sub)
    End Sub

#Region "Steps"

    ''' <summary>Runs a handler that opens a memo window; returns the window it opened.</summary>
    Private Shared Function Opens(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Form_MemoSend
        ' The handler is expected to append its new window to MemoSendList, so the count before
        ' the event is the new window's index. With two windows open, the new one is
        ' MemoSendList(2). If nothing opened, the index is out of range and the test fails here.
        Dim Before As Integer = Run(Function() MemoSendList.Count)
        Raise(Target, Name, Args)
        Return Run(Function() CType(MemoSendList(Before), Form_MemoSend))
    End Function

    Private Shared Function Recipients(ByVal Memo As Form_MemoSend) As String()
        ' Empty slots are dropped, so a window opened with no recipients yields an empty array.
        Return Run(Function() Memo.MemoUserList.Where(Function(r) r <> "").ToArray())
    End Function

    ''' <summary>Types the text and presses the send icon.</summary>
    Private Shared Sub Send(ByVal Memo As Form_MemoSend, ByVal Text As String)
        Run(Sub() Memo.RichTextBox.Text = Text)
        Raise(Memo, "Icon3_Click", Memo, EventArgs.Empty)
    End Sub

    ''' <summary>The memo the colleague is handed (AS push), split on ␂ after its result character.</summary>
    Private Shared Function Delivered(ByVal Colleague As Peer) As String()
        ' Field order follows what Write sends: 0 from, 1 to, 2 text, 3 empty, 4 and 5 flags, 6
        ' office code. Tests read index 2 for the text and index 5, which comes through as "0"
        ' when the receipt box was ticked.
        Return Split(Colleague.Expect("AS").Substring(1), S2)
    End Function

    ''' <summary>The colleague's memo to hong: AS from␂to␂text␂␂1␂receipt␂office; returns its guid (AZ).</summary>
    Private Shared Function Write(ByVal Colleague As Peer, ByVal From As String, ByVal Text As String) As String
        ' The line is always addressed to Hong with office code ALV01. After the text it carries
        ' an empty field and then "1" twice.
        Colleague.Send("AS" & From & S2 & Hong & S2 & Text & S2 & S2 & "1" & S2 & "1" & S2 & "ALV01")
        ' The guid is what later assertions look for in the AW, AY and AX lines of the server log.
        Return Colleague.Expect("AZ").Substring(1)
    End Function

    ''' <summary>Picks the colleagues in the colleague picker the memo window opened, and presses 확인.</summary>
    Private Shared Sub Pick(ByVal Memo As Form_MemoSend, ParamArray EmpSeqNos() As String)
        ' The picker is modal, so the handler is started through ChatTests.RaiseModal and keeps
        ' running while the picker is worked. Waiting on Showing at the end makes sure the handler
        ' has finished before Recipients reads the window.
        Dim Showing As Task = ChatTests.RaiseModal(Memo, "PictureBox_ReceiveUser_Click", Memo, EventArgs.Empty)
        WaitFor(Function() OpenForm("Form_UserList") IsNot Nothing, "the colleague picker")
        Dim Picker As Form_UserList = CType(OpenForm("Form_UserList"), Form_UserList)
        Run(Sub()
                For Each Node As TreeNode In Flatten(Picker.UserTree.Nodes)
                    ' Nodes without a Tag are skipped. A tagged node is checked when its EmpSeqNo
                    ' is one of those asked for, at any depth, thanks to Flatten.
                    If Node.Tag IsNot Nothing AndAlso EmpSeqNos.Contains(CType(Node.Tag, UserInfoType).EmpSeqNo) Then Node.Checked = True
                Next
            End Sub)
        Raise(Picker, "Ok_Button_Click", Picker, EventArgs.Empty)
        Showing.Wait()
    End Sub

    Private Shared Function Flatten(ByVal Nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Recursive, depth-first: each node comes before all of its descendants, so users nested
        ' at any level are reached. An empty collection yields nothing.
        Return Nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(Flatten(n.Nodes)))
    End Function

    ''' <summary>The memo box opened from the main menu, once its received box is filled.</summary>
    Private Shared Function OpenBox(ByVal Main As Form_Main) As Form_MemoBox
        Raise(Main, "MainMenu_쪽지보관함열기_Click", Main, EventArgs.Empty)
        Dim Box As Form_MemoBox = CType(OpenForm("Form_MemoBox"), Form_MemoBox)
        ' The list fills after the box opens. LabelInfo starting with the received box's name is
        ' the sign that it is ready.
        WaitFor(Function() Box.LabelInfo.Text.StartsWith("받은 쪽지함"), "the received box")
        Return Box
    End Function

    ''' <summary>Clicks the box of that name in the memo box's tree and waits for its list.</summary>
    Private Shared Sub ShowBox(ByVal Box As Form_MemoBox, ByVal Name As String)
        Dim Bounds As Rectangle = Run(Function()
                                          ' LabelInfo is cleared first, so the wait below cannot
                                          ' pass on the text left by the box shown before.
                                          Box.LabelInfo.Text = ""
                                          ' First throws if no tree node has that text. The node's
                                          ' Bounds give a point 5 pixels inside it for the mouse
                                          ' event.
                                          Return Flatten(Box.TreeView.Nodes).First(Function(n) n.Text = Name).Bounds
                                      End Function)
        Raise(Box, "TreeView_MouseClick", Box.TreeView, New MouseEventArgs(MouseButtons.Left, 1, Bounds.X + 5, Bounds.Y + 5, 0))
        WaitFor(Function() Box.LabelInfo.Text.StartsWith(Name), Name)
    End Sub

    ''' <summary>The row of the memo with that text, once the list shows it.</summary>
    Private Shared Function Row(ByVal Box As Form_MemoBox, ByVal Text As String) As ListViewItem
        ' Rows are matched on a substring of MemoData, so each test uses texts that no other memo
        ' contains. The wait covers a list that is refilled after the server answers.
        WaitFor(Function() Box.ListView.Items.Cast(Of ListViewItem).Any(Function(i) CType(i.Tag, MemoInfoType).MemoData.Contains(Text)), Text)
        Return Run(Function() Box.ListView.Items.Cast(Of ListViewItem).First(Function(i) CType(i.Tag, MemoInfoType).MemoData.Contains(Text)))
    End Function

    Private Shared Function Has(ByVal Box As Form_MemoBox, ByVal Text As String) As Boolean
        ' No waiting here; callers rely on an earlier wait for the list to be current.
        Return Run(Function() Box.ListView.Items.Cast(Of ListViewItem).Any(Function(i) CType(i.Tag, MemoInfoType).MemoData.Contains(Text)))
    End Function

    ''' <summary>Selects the memo's row alone, as a click on it does.</summary>
    Private Shared Function Choose(ByVal Box As Form_MemoBox, ByVal Text As String) As ListViewItem
        Dim Item As ListViewItem = Row(Box, Text)
        Run(Sub()
                ' Clearing the selection first makes this the only selected row, since handlers
                ' act on SelectedItems.
                Box.ListView.SelectedItems.Clear()
                Item.Selected = True
            End Sub)
        Return Item
    End Function

    ''' <summary>Runs a memo box command that asks first, and answers 예.</summary>
    Private Shared Sub Confirm(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object)
        ' Without explicit arguments the handler receives the target itself as sender with empty
        ' EventArgs. AnswerQuestion presses 예 while the handler waits in its question box, and
        ' Wait lets the handler finish.
        Dim Pending As Task = ChatTests.RaiseModal(Target, Name, If(Args.Length > 0, Args, {Target, EventArgs.Empty}))
        ChatTests.AnswerQuestion(True)
        Pending.Wait()
    End Sub

    Private Shared Function Unread(ByVal Main As Form_Main) As Integer
        ' MemoLabel shows the count in parentheses, so "(3)" trims to "3" and gives 3. CInt fails
        ' on an empty label, which is why the receiving test first waits for a leading "(".
        Return Run(Function() CInt(Main.MemoLabel.Text.Trim("("c, ")"c)))
    End Function

    ''' <summary>Searches the shown box by name (0) or content (1) and waits for the answer.</summary>
    Private Shared Sub Search(ByVal Box As Form_MemoBox, ByVal By As Integer, ByVal Text As String)
        Dim Name As String = Run(Function()
                                     ' The shown box's name is read before searching because the
                                     ' answer rewrites LabelInfo starting with it. Clearing
                                     ' LabelInfo keeps the wait from passing on old text.
                                     Dim Shown As String = Box.TreeView.SelectedNode.Text
                                     Box.LabelInfo.Text = ""
                                     Box.ComboBox.SelectedIndex = By
                                     Box.SearchText.Text = Text
                                     Box.SearchButton_Click(Box.SearchButton, EventArgs.Empty)
                                     Return Shown
                                 End Function)
        WaitFor(Function() Box.LabelInfo.Text.StartsWith(Name), "the search")
    End Sub

    Private Shared Sub DoubleClick(ByVal Box As Form_MemoBox)
        ' The point 5,5 is not tied to a row. The tests choose a row first, and the window that
        ' opens belongs to the selection.
        Raise(Box, "ListView_MouseDoubleClick", Box.ListView, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
    End Sub

    Private Shared Function Window(ByVal Guid As String) As Form_MemoReceive
        ' The window appears only after the server pushes the memo, so it is waited for and then
        ' found by its MemoGuid.
        WaitFor(Function() MemoReceiveList.Cast(Of Form_MemoReceive).Any(Function(m) m.MemoGuid = Guid), "the memo window")
        Return Run(Function() MemoReceiveList.Cast(Of Form_MemoReceive).First(Function(m) m.MemoGuid = Guid))
    End Function

#End Region

#Region "Writing and sending"

    <Fact>
    Public Sub The_tree_writes_to_a_colleague_by_double_click_and_to_a_group_by_its_menu()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim", "lee")
            ' With DoubleClickProcess set to 1, double-clicking a colleague opens a memo window,
            ' as the next steps expect; Dispose restores the setting.
            Run(Sub() EnvironmentInfo.DoubleClickProcess = 1)
            Dim Bounds As Rectangle = Run(Function()
                                              Dim Node As TreeNode = CompanyTreeNodeList("Ukim")
                                              ' EnsureVisible expands and scrolls the tree, so
                                              ' Bounds is an on-screen rectangle the mouse point
                                              ' falls inside.
                                              Node.EnsureVisible()
                                              Main.CompanyTree.SelectedNode = Node
                                              Return Node.Bounds
                                          End Function)
            Dim Memo As Form_MemoSend = Opens(Main, "CompanyTree_MouseDoubleClick", Main.CompanyTree, New MouseEventArgs(MouseButtons.Left, 2, Bounds.X + 5, Bounds.Y + Bounds.Height \ 2, 0))
            Assert.Equal({Kim}, Recipients(Memo))
            Assert.Equal("[대리] 김영희", Run(Function() Memo.SenderIDLabel.Text))
            ' The padding spaces are stripped before sending, as field 2 of the delivered line
            ' shows, and the window closes itself after the send.
            Send(Memo, "  내일 회의 10시입니다  ")
            Assert.Equal({Hong, Kim, "내일 회의 10시입니다", "", "1", "1", "ALV01"}, Delivered(KimPeer).Take(7).ToArray())
            Assert.True(Run(Function() Memo.IsDisposed))

            ' A group node sent through the popup menu addresses every member. The recipient order
            ' is not fixed, hence the sorting below.
            Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("G21"))
            Memo = Opens(Main, "PopupMenu_쪽지보내기_Click", Main.PopupMenu_쪽지보내기, EventArgs.Empty)
            Assert.Equal({Kim, Lee}, Recipients(Memo).OrderBy(Function(r) r).ToArray())
            Send(Memo, "팀 전체 공지")
            ' Each member receives its own AS push.
            Assert.Equal("팀 전체 공지", Delivered(KimPeer)(2))
            Assert.Equal("팀 전체 공지", Delivered(LeePeer)(2))
        End Using
    End Sub

    <Fact>
    Public Sub The_chat_window_and_the_memo_box_write_with_the_picker_and_the_receipt_box_and_AZ_refreshes_the_sent_box()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim", "lee")
            Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("Ukim"))
            Raise(Main, "PopupMenu_대화하기_Click", Main.PopupMenu_대화하기, EventArgs.Empty)
            ' The chat window opens asynchronously and is found by its DestinationID.
            WaitFor(Function() UserDialogList.Values.Any(Function(d) d.DestinationID = Kim), "the chat")
            Dim Chat As Form_Dialog = Run(Function() UserDialogList.Values.First(Function(d) d.DestinationID = Kim))
            Dim Memo As Form_MemoSend = Opens(Chat, "MainMenu_쪽지보내기_Click", Chat, EventArgs.Empty)
            Assert.Equal({Kim}, Recipients(Memo))
            ' Opened is removed first, so Browsed reports only what this click opened.
            If IO.File.Exists(Opened) Then IO.File.Delete(Opened)
            Raise(Memo, "RichTextBox_LinkClicked", Memo.RichTextBox, New LinkClickedEventArgs("http://127.0.0.1/memo"))
            Assert.Equal({"http://127.0.0.1/memo"}, Browsed())
            Send(Memo, "대화창에서 보낸 쪽지")
            Assert.Equal("대화창에서 보낸 쪽지", Delivered(KimPeer)(2))

            Dim Box As Form_MemoBox = OpenBox(Main)
            ShowBox(Box, "보낸 쪽지함")
            Memo = Opens(Box, "Icon1_Click", Box, EventArgs.Empty)
            Assert.Empty(Recipients(Memo))
            ' The picks are given out of order; the sorted result must still list both.
            Pick(Memo, Lee, Kim)
            Assert.Equal({Kim, Lee}, Recipients(Memo).OrderBy(Function(r) r).ToArray())
            ' With two recipients the label holds several names, so Contains is used rather than
            ' Equal.
            Assert.Contains("[사원] 이철수", Run(Function() Memo.SenderIDLabel.Text))
            Run(Sub() Memo.ReceiveCheck.Checked = True)
            Send(Memo, "수신확인 부탁합니다")
            ' With the receipt box ticked, field 5 is "0", against "1" for an unticked send in the
            ' first test.
            Assert.Equal("0", Delivered(LeePeer)(5))
            ' AZ's answer asks the shown sent box again, which then lists the new memo.
            Row(Box, "수신확인 부탁합니다")
        End Using
    End Sub

    <Fact>
    Public Sub Sending_without_recipients_or_text_is_refused_and_nothing_goes_out()
        ' The handler gets Nothing as sender and still opens a blank memo.
        Dim Memo As Form_MemoSend = Opens(OpenBox(ChatTests.LogInHong()), "Icon1_Click", Nothing, EventArgs.Empty)
        ' Splitting on the marker gives one more piece than there are matches: 3 AS lines give 4
        ' pieces. An equal count at the end proves nothing went out.
        Dim Sent As Integer = Split(Server.Log(), "hong C>S AS").Length
        For Each Expected As String In {"쪽지를 받을 사원을 선택해 주세요.", "쪽지로 전송할 내용을 입력해 주세요."}
            ' Send runs on another task because each refusal shows a modal message box, which
            ' blocks the handler until the test closes it.
            Dim Pending As Task = Task.Run(Sub() Send(Memo, " "))
            WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, "the message box")
            Assert.Equal(Expected, Run(Function() CType(OpenForm("Form_MessageBox"), Form_MessageBox).Description_Label1.Text))
            Run(Sub() OpenForm("Form_MessageBox").Close())
            Pending.Wait()
            ' The first pass is refused for lack of recipients. Setting one lets the second pass
            ' reach the text check, where " " counts as empty.
            Run(Sub() Memo.MemoUserList = {Kim})
        Next
        Assert.False(Run(Function() Memo.IsDisposed))
        Assert.Equal(Sent, Split(Server.Log(), "hong C>S AS").Length)
    End Sub

#End Region

#Region "Receiving"

    <Fact>
    Public Sub A_memo_pops_up_and_opens_marked_read_for_the_sender_and_the_count()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim")
            ' MemoReceiveType 0 announces a new memo with a popup first, as the steps below check.
            Run(Sub() EnvironmentInfo.MemoReceiveType = 0)
            ' Unread needs a number in the label, so the test waits for the count to arrive after
            ' login.
            WaitFor(Function() Main.MemoLabel.Text.StartsWith("("), "the count")
            Dim Before As Integer = Unread(Main)
            Dim Guid As String = Write(KimPeer, Kim, "점심 같이 하실래요?")
            WaitFor(Function() OpenForm("Form_MiniDialogBox") IsNot Nothing, "the popup")
            Dim Popup As Form_Popup = CType(OpenForm("Form_MiniDialogBox"), Form_Popup)
            Assert.Equal("쪽지알림", Run(Function() Popup.TitleLabel.Text))
            WaitFor(Function() Unread(Main) = Before + 1, "the count going up")

            ' Clicking the popup opens the receive window for that memo.
            Raise(Popup, "Form_Popup_Click", Popup, EventArgs.Empty)
            Dim Memo As Form_MemoReceive = CType(OpenForm("Form_MemoReceive"), Form_MemoReceive)
            Assert.Equal("점심 같이 하실래요?", Run(Function() Memo.RichTextBox.Text))
            Assert.Equal("[대리] 김영희", Run(Function() Memo.SenderIDLabel.Text))
            ' Opening the memo marks it read, which brings the unread count back down.
            WaitFor(Function() Unread(Main) = Before, "the count going down")
            ' kim's sent box shows it read: field 4 of its row.
            KimPeer.Send("BB" & S2 & "1" & S2 & "점심 같이")
            Assert.Equal("1", ChatTests.ExpectWhere(KimPeer, "BB", Function(m) m.StartsWith("1"))(4))
            ' Reading the memo sends AW with its guid to the server.
            Assert.Contains("hong C>S AW" & Guid, Server.Log())
        End Using
    End Sub

    <Fact>
    Public Sub Shown_at_once_the_memo_window_opens_without_a_popup()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim")
            ' MemoReceiveType 1 opens the receive window straight away instead of a popup.
            Run(Sub() EnvironmentInfo.MemoReceiveType = 1)
            Dim Guid As String = Write(KimPeer, Kim, "바로 보기")
            Dim Memo As Form_MemoReceive = Window(Guid)
            Assert.True(Run(Function() Memo.Visible))
            Assert.Null(OpenForm("Form_MiniDialogBox"))
        End Using
    End Sub

    <Fact>
    Public Sub The_memo_window_replies_forwards_and_deletes()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            ChatTests.LogInHong("kim", "lee")
            Run(Sub() EnvironmentInfo.MemoReceiveType = 1)
            Dim Guid As String = Write(KimPeer, Kim, "창에서 회신 주세요")
            Dim Memo As Form_MemoReceive = Window(Guid)
            ' Icon1 in the receive window opens a reply addressed to the sender, quoting the
            ' original text.
            Dim Reply As Form_MemoSend = Opens(Memo, "Icon1_Click", Memo, EventArgs.Empty)
            Assert.Equal("쪽지 회신", Run(Function() Reply.Label_Title.Text))
            Assert.Equal({Kim}, Recipients(Reply))
            Assert.Contains("창에서 회신 주세요", Run(Function() Reply.RichTextBox.Text))
            Send(Reply, "창에서 회신합니다")
            Assert.Equal("창에서 회신합니다", Delivered(KimPeer)(2))

            ' Icon2 opens a forward whose text carries a line naming the original sender.
            Dim Forward As Form_MemoSend = Opens(Memo, "Icon2_Click", Memo, EventArgs.Empty)
            Assert.Contains(" - 보낸 사람 : [대리] 김영희", Run(Function() Forward.RichTextBox.Text))
            Pick(Forward, Lee)
            Send(Forward, "창에서 전달합니다")
            Assert.Equal({Hong, Lee, "창에서 전달합니다"}, Delivered(LeePeer).Take(3).ToArray())
            ' The forward is also reported to the server with AY, giving the original guid, the
            ' forwarder and the new recipient.
            Assert.Contains("hong C>S AY" & Guid & "␂" & Hong & "␂" & Lee, Server.Log())

            ' Icon3 deletes after the question is answered. The window closes once the server's AX
            ' answer for this guid arrives.
            Confirm(Memo, "Icon3_Click")
            WaitFor(Function() Server.Log().Contains("hong S>C MSAX1" & Guid), "the delete")
            Assert.True(Run(Function() Memo.IsDisposed))
        End Using
    End Sub

#End Region

#Region "Memo box"

    <Fact>
    Public Sub The_boxes_list_search_sort_and_show_the_detail()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim", "lee")
            Dim Guid As String = Write(KimPeer, Kim, "목록 김영희 쪽지")
            Dim LeeGuid As String = Write(LeePeer, Lee, "목록 이철수 쪽지")
            Dim Box As Form_MemoBox = OpenBox(Main)
            ' Choosing a received memo fills the detail pane. The label reads 받은사람 with the
            ' recipient beside it, and the row's first column reads 확인.
            Dim Item As ListViewItem = Choose(Box, "목록 김영희 쪽지")
            Run(Sub()
                    Assert.Equal({"받은사람", "홍길동", "목록 김영희 쪽지"}, {Box.LabelSender.Text, Box.SenderLabel.Text, Box.RichTextBox.Text})
                    Assert.Equal("확인", Item.Text)
                End Sub)
            ' Showing the memo in the pane sends the same AW read mark that opening its window
            ' does.
            WaitFor(Function() Server.Log().Contains("hong C>S AW" & Guid), "the read mark")
            ' Ctrl+A shows and marks the other memo too.
            Raise(Box, "ListView_KeyDown", Box.ListView, New KeyEventArgs(Keys.Control Or Keys.A))
            WaitFor(Function() Server.Log().Contains("hong C>S AW" & LeeGuid), "the other read mark")
            ' A link in the shown memo opens in the browser, a bare address as http.
            If IO.File.Exists(Opened) Then IO.File.Delete(Opened)
            Raise(Box, "RichTextBox_LinkClicked", Box.RichTextBox, New LinkClickedEventArgs("127.0.0.1/memo"))
            Assert.Equal({"http://127.0.0.1/memo"}, Browsed())

            Search(Box, 0, "김영희")
            Assert.True(Has(Box, "목록 김영희") AndAlso Not Has(Box, "목록 이철수"))
            Search(Box, 1, "이철수 쪽지")
            Assert.True(Has(Box, "목록 이철수") AndAlso Not Has(Box, "목록 김영희"))
            ' An empty name search brings back the full list for the sorting checks.
            Search(Box, 0, "")
            ' Each column is clicked twice: ascending first, then descending, compared with a
            ' current-culture ordering of the same texts. Since every pass starts with the
            ' ascending check, a click on a new column must start ascending again.
            For Column As Integer = 0 To 4
                For Each Descending As Boolean In {False, True}
                    Raise(Box, "ListView_ColumnClick", Box.ListView, New ColumnClickEventArgs(Column))
                    Dim Texts As String() = Run(Function() Box.ListView.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(Column).Text).ToArray())
                    Dim Sorted As String() = Texts.OrderBy(Function(t) t, StringComparer.CurrentCulture).ToArray()
                    Assert.Equal(If(Descending, Sorted.Reverse().ToArray(), Sorted), Texts)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Each_box_opens_its_memo_archives_selects_all_and_deletes()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim")
            Dim Guid As String = Write(KimPeer, Kim, "보관할 쪽지")
            Write(KimPeer, Kim, "지울 받은 쪽지")
            Dim Box As Form_MemoBox = OpenBox(Main)
            For Each Text As String In {"지울 보낸 쪽지", "지울 보낸 쪽지 둘"}
                Dim Memo As Form_MemoSend = Opens(Box, "Icon1_Click", Box, EventArgs.Empty)
                ' Recipients are set directly instead of through the picker.
                Run(Sub() Memo.MemoUserList = {Kim})
                Send(Memo, Text)
            Next

            Choose(Box, "보관할 쪽지")
            DoubleClick(Box)
            Run(Sub()
                    Assert.Equal("보관할 쪽지", Window(Guid).RichTextBox.Text)
                    Window(Guid).Close()
                End Sub)
            ' Icon6 archives the chosen memo after the question, taking it out of the received
            ' box.
            Confirm(Box, "Icon6_Click")
            WaitFor(Function() Not Has(Box, "보관할 쪽지"), "the archiving")
            Choose(Box, "지울 받은 쪽지")
            ' Icon4 deletes the chosen memo after the question.
            Confirm(Box, "Icon4_Click")

            ShowBox(Box, "쪽지 보관함")
            Choose(Box, "보관할 쪽지")
            DoubleClick(Box)
            ' Opened from the archive, the window has neither LinkLabel1 nor LinkLabel6 visible.
            Assert.False(Run(Function() Window(Guid).LinkLabel1.Visible OrElse Window(Guid).LinkLabel6.Visible))
            Confirm(Box, "Icon4_Click")

            ShowBox(Box, "보낸 쪽지함")
            Choose(Box, "지울 보낸 쪽지 둘")
            ' Its profile is asked for with the memo's office code.
            Raise(Box, "Icon5_Click", Box.Icon5, EventArgs.Empty)
            ' The request carries the recipient's number and the office code stored with the memo.
            WaitFor(Function() Server.Log().Contains("hong C>S AT" & Kim & "␂ALV01"), "the profile request")
            WaitFor(Function() OpenForm("Form_UserProfile") IsNot Nothing, "the profile")
            Run(Sub() OpenForm("Form_UserProfile").Close())
            ' Row only waits for the other memo to be listed; it selects nothing. The double-click
            ' below therefore still opens the memo chosen above, as the assertion checks.
            Row(Box, "지울 보낸 쪽지")
            Dim Sent As Form_MemoSend = Opens(Box, "ListView_MouseDoubleClick", Box.ListView, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
            Assert.True(Run(Function() Sent.RichTextBox.ReadOnly AndAlso Sent.RichTextBox.Text = "지울 보낸 쪽지 둘"))
            ' Ctrl+A and Delete empty the whole sent box.
            Raise(Box, "ListView_KeyDown", Box.ListView, New KeyEventArgs(Keys.Control Or Keys.A))
            ' Ctrl+A selects every row in the sent box.
            Assert.Equal(Run(Function() Box.ListView.Items.Count), Run(Function() Box.ListView.SelectedItems.Count))
            ' The Delete key asks first, then deletes all selected memos.
            Confirm(Box, "ListView_KeyDown", Box.ListView, New KeyEventArgs(Keys.Delete))
            WaitFor(Function() Box.LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다.", "the empty sent box")

            ' What the server kept: each box asked again.
            For Each Name As String In {"받은 쪽지함", "쪽지 보관함", "보낸 쪽지함"}
                ShowBox(Box, Name)
                ' Has needs no wait here because ShowBox already waited for each refreshed list.
                Assert.False(Has(Box, "지울 ") OrElse Has(Box, "보관할 쪽지"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub The_memo_box_menu_bar_replies_and_forwards()
        Using KimPeer As New Peer(Server.Port, "kim", "kim1234"), LeePeer As New Peer(Server.Port, "lee", "lee1234")
            Dim Main As Form_Main = ChatTests.LogInHong("kim", "lee")
            Dim Guid As String = Write(KimPeer, Kim, "메뉴로 회신 바랍니다")
            Dim Box As Form_MemoBox = OpenBox(Main)
            ' The menu bar has these four top menus, in this order.
            Assert.Equal({"쪽지(&M)", "보기(&V)", "설정(&S)", "정보(&H)"}, Run(Function() Box.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray()))
            Choose(Box, "메뉴로 회신 바랍니다")
            ' The menu items act on the chosen row; PerformClick is raised with no arguments.
            Dim Reply As Form_MemoSend = Opens(Box.MenuItem_받은쪽지회신, "PerformClick")
            Assert.Equal({Kim}, Recipients(Reply))
            Send(Reply, "메뉴로 회신합니다")
            Assert.Equal("메뉴로 회신합니다", Delivered(KimPeer)(2))

            Dim Forward As Form_MemoSend = Opens(Box.MenuItem_받은쪽지전달, "PerformClick")
            Pick(Forward, Lee)
            Send(Forward, "메뉴로 전달합니다")
            Assert.Equal("메뉴로 전달합니다", Delivered(LeePeer)(2))
            ' Forwarding from the menu bar reports the original guid with AY, just as the memo
            ' window does.
            Assert.Contains("hong C>S AY" & Guid, Server.Log())
        End Using
    End Sub

#End Region

End Class
