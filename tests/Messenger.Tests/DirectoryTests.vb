' Drives hong's main window through the organisation tree, private groups, favourites, presence,
' nickname, profiles and the idle timers, and checks both what the window shows and what reaches
' the server or a colleague. Each test logs hong in through LogInHong, which also waits for the
' named colleagues. Colleagues are Peer connections opened before or during a test: their pushes
' (AE for state, AD for nickname, AQ for a group chat) arrive at hong, and hong's requests are
' read back with Expect or found in Server.Log(). Handlers are raised by name. Where a handler
' opens a question box, it is started with Later or BeginInvoke, and AnswerQuestion then answers
' the box. The constructor saves EnvironmentInfo and Dispose puts it back and closes leftover
' windows, so settings a test changes do not carry into the next test of the shared "Messenger"
' collection.
Imports System.IO
Imports System.Reflection
Imports WebReference
Imports Xunit

''' <summary>
''' The directory jobs: the organisation tree and its menu, private groups, favourites, presence,
''' nickname, profiles and auto-away. hong uses the messenger; the colleagues kim (20230002) and
''' lee (20230003) are raw clients (Peer) that see what hong does and do what hong must see.
''' </summary>
<Collection("Messenger")>
Public Class DirectoryTests
    Implements IDisposable

    ''' <summary>
    ''' The field separator of the bodies this file builds and splits (StateSeen, AQ, the Result…
    ''' calls); ChrW(3) separates the parts inside one field, as in the member list and the font of
    ''' the AQ push.
    ''' </summary>
    Private Shared ReadOnly S2 As String = ChrW(2)
    ''' <summary>
    ''' Gives Port for each Peer, HttpPort for the favourite links' addresses, and Log(), the
    ''' request text searched for lines such as "hong C&gt;S AJ".
    ''' </summary>
    Private ReadOnly Server As ServerFixture
    ''' <summary>
    ''' Taken once per test by the constructor and assigned back by Dispose, before and after the
    ''' chats are closed.
    ''' </summary>
    Private ReadOnly Saved As EnvironmentInfoType

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor and Dispose bracket every
    ''' test with the same fixture.
    ''' </summary>
    Public Sub New(ByVal Server As ServerFixture)
        Me.Server = Server
        ' The settings as the main window's load reads them, put back after each test.
        SessionTests.MainWindow()
        ' Read after MainWindow, so Saved holds the settings as the main window's load leaves
        ' them, not what the previous test changed.
        Saved = Run(Function() EnvironmentInfo)
    End Sub

    ''' <summary>
    ''' Restores the settings first, so the closing windows see the saved ones, then closes the
    ''' leftover mini dialogs, profiles and message boxes by form name, then every open chat.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                EnvironmentInfo = Saved
                For Each Name As String In {"Form_MiniDialogBox", "Form_UserProfile", "Form_MessageBox"}
                    ' The matches are copied with ToArray before any Close, because closing a form
                    ' removes it from Application.OpenForms while the loop would still be
                    ' enumerating it.
                    For Each Open As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = Name).ToArray
                        Open.Close()
                    Next
                Next
                ' The chats are copied out of UserDialogList first, so the loop does not enumerate
                ' a dictionary that closing a chat may change.
                For Each Dialog As Form_Dialog In UserDialogList.Values.ToArray
                    EnvironmentInfo.DialogEndProcess = 2
                    Dialog.Close()
                Next
                EnvironmentInfo = Saved
            End Sub)
        ' Ends as the constructor began, with SessionTests.MainWindow, so the next test starts
        ' from the same main window state.
        SessionTests.MainWindow()
    End Sub

#Region "Steps"

    ''' <summary>Hong logged in, with the colleagues (logged in before him) online in his tree.</summary>
    Private Shared Function LogInHong(ParamArray Online() As String) As Form_Main
        ' Every test that needs the main window comes through here, so all of them run as hong
        ' with the password hong1234.
        Dim Main As Form_Main = SessionTests.LogIn("hong", "hong1234")
        ' The login panel hiding only shows the first step; the second wait, for the favourites
        ' tree to fill, is what the tests rely on before they read any tree.
        WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
        WaitFor(Function() Main.FavoriteTree.Nodes.Count > 0, "the last step of the login chain")
        ' Each ID is a LoginID such as "kim"; company nodes are keyed "U" plus the LoginID, and
        ' LoginState <> 0 counts as online. The colleague must already be connected as a Peer, or
        ' this wait cannot succeed.
        For Each ID As String In Online
            WaitFor(Function() CompanyTreeNodeList.ContainsKey("U" & ID) AndAlso GetUserInfo(ID).LoginState <> 0, ID & " online")
        Next
        ' Leaves the company tab shown; tests that work on another tree switch to it themselves
        ' with Picture_Private_Click or Picture_Favorite_Click.
        Raise(Main, "Picture_Company_Click", Nothing, EventArgs.Empty)
        Return Main
    End Function

    ''' <summary>
    ''' Each node of the trees carries its UserInfoType in Tag: the person for a colleague or
    ''' friend, the group for a private group node.
    ''' </summary>
    Private Shared Function Info(ByVal Node As TreeNode) As UserInfoType
        Return Run(Function() CType(Node.Tag, UserInfoType))
    End Function

    ''' <summary>
    ''' Looks the node up by "U" plus the LoginID, the same key LoginInHong waits on.
    ''' </summary>
    Private Shared Function CompanyNode(ByVal LoginID As String) As TreeNode
        Return Run(Function() CompanyTreeNodeList("U" & LoginID))
    End Function

    ''' <summary>The private tree's group node of that name, or Nothing.</summary>
    Private Shared Function PrivateGroup(ByVal Name As String) As TreeNode
        ' Group nodes are told from friend nodes by a LoginID starting with "G"; they are matched
        ' by LoginName, so with two groups of the same name the first in PrivateTreeNodeList is
        ' returned.
        Return Run(Function() PrivateTreeNodeList.Cast(Of TreeNode).FirstOrDefault(Function(n) CType(n.Tag, UserInfoType).LoginID.StartsWith("G") AndAlso CType(n.Tag, UserInfoType).LoginName = Name))
    End Function

    ''' <summary>The friend node of that LoginID in the group node, or Nothing.</summary>
    Private Shared Function Member(ByVal Group As TreeNode, ByVal LoginID As String) As TreeNode
        ' Searches only the direct children of Group and matches the LoginID "U" plus the given
        ' one. Tests assert on Nothing from here to prove a friend was removed or moved away.
        Return Run(Function() Group.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) CType(n.Tag, UserInfoType).LoginID = "U" & LoginID))
    End Function

    ''' <summary>A right click (or a left one) released on the node, as the mouse does it.</summary>
    Private Shared Sub ClickNode(ByVal Main As Form_Main, ByVal Tree As ExtensionTreeview, ByVal Node As TreeNode, Optional ByVal Button As MouseButtons = MouseButtons.Right)
        ' EnsureVisible comes first so that Bounds lie in the visible area. The point is 5 pixels
        ' in from the left edge and half-way down: for Bounds (40, 32, 90, 16) it is (45, 40).
        Dim At As Point = Run(Function()
                                  Node.EnsureVisible()
                                  ' A left release selects the node first, as the press before it
                                  ' would; a right release leaves choosing the node to the MouseUp
                                  ' handler.
                                  If Button = MouseButtons.Left Then Tree.SelectedNode = Node
                                  Return New Point(Node.Bounds.X + 5, Node.Bounds.Y + Node.Bounds.Height \ 2)
                              End Function)
        ' The handler is chosen by comparing with CompanyTree: any other tree, the favourites tree
        ' included, is sent to PrivateTree_MouseUp.
        Raise(Main, If(Tree Is Main.CompanyTree, "CompanyTree_MouseUp", "PrivateTree_MouseUp"), Tree, New MouseEventArgs(Button, 1, At.X, At.Y, 0))
    End Sub

    ''' <summary>Right-clicks the node, checks the menu shows, clicks the item and closes the menu.</summary>
    Private Shared Sub MenuOn(ByVal Main As Form_Main, ByVal Tree As ExtensionTreeview, ByVal Node As TreeNode, ByVal Item As ToolStripMenuItem)
        ' The menu must be visible and the item enabled before the click, so a disabled item fails
        ' here and not later as a timeout.
        ClickNode(Main, Tree, Node)
        Run(Sub() Assert.True(Main.PopupMenu.Visible, "the tree menu is shown"))
        Run(Sub() Assert.True(Item.Enabled, Item.Name & " is enabled"))
        Run(Sub()
                ' The menu is closed first so it is not left open. The click is queued with
                ' BeginInvoke and runs after this Run returns, which leaves the test free to
                ' answer a question box the item opens, as with 그룹삭제 and 친구삭제.
                Main.PopupMenu.Close()
                Main.BeginInvoke(New Action(Sub() Item.PerformClick()))
            End Sub)
    End Sub

    ''' <summary>Answers the open question box: True presses 예, False the other button.</summary>
    Private Shared Sub AnswerQuestion(ByVal Yes As Boolean)
        ' Waits for the box to appear because the handler that opens it was queued, not run to its
        ' end.
        WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing, "the question box")
        Dim Box As Form = OpenForm("Form_QuestionBox")
        ' True raises Ok_Button_Click (예), False raises Close_Button_Click.
        Raise(Box, If(Yes, "Ok_Button_Click", "Close_Button_Click"), Box, EventArgs.Empty)
        ' Waits for the box to be gone, so the next AnswerQuestion cannot find this same box still
        ' open.
        WaitFor(Function() OpenForm("Form_QuestionBox") Is Nothing, "the question box to close")
    End Sub

    ''' <summary>A colleague's next AE push about that LoginID: its state digit.</summary>
    Private Shared Function StateSeen(ByVal Colleague As Peer, ByVal LoginID As String) As String
        ' The loop has no exit of its own: it returns at the first AE push whose first field is
        ' LoginID and ends otherwise only by an exception from Expect. Pushes about other users
        ' are read and skipped.
        Do
            ' The first character of what Expect returns is dropped before splitting at S2; field
            ' 0 is the LoginID and field 1 the state digit, for example "hong", "2" after 자리비움.
            Dim F() As String = Split(Colleague.Expect("AE").Substring(1), S2)
            If F(0) = LoginID Then Return F(1)
        Loop
    End Function

    ''' <summary>The chat with the colleague, opened as a double-click on him does.</summary>
    Private Shared Function ChatWith(ByVal Main As Form_Main, ByVal LoginID As String) As Form_Dialog
        ' Switches to the company tab and selects the colleague's node, the selection
        ' ShowDialogWindow opens a chat for.
        Raise(Main, "Picture_Company_Click", Nothing, EventArgs.Empty)
        Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("U" & LoginID))
        Raise(Main, "ShowDialogWindow", False, False)
        ' Chats are found by DestinationID, which holds the EmpSeqNo (20230002 for kim), not the
        ' LoginID the tree uses, so the EmpSeqNo is read first.
        Dim EmpSeqNo As String = Run(Function() GetUserInfo(LoginID).EmpSeqNo)
        WaitFor(Function() UserDialogList.Values.Any(Function(d) d.DestinationID = EmpSeqNo), "the chat window")
        Return Run(Function() UserDialogList.Values.First(Function(d) d.DestinationID = EmpSeqNo))
    End Function

#End Region

#Region "Company tree"

    <Fact>
    Public Sub The_company_tree_shows_groups_with_counts_and_colleagues_with_their_state()
        Dim Main As Form_Main = LogInHong()
        Dim Top As TreeNode = Run(Function() Main.CompanyTree.Nodes(0))
        Dim Before As String = Run(Function() Top.Text)
        Assert.Matches("^알비비오 \(\d+/6\)$", Before)
        Dim Online As Integer = CInt(Before.Split("("c)(1).Split("/"c)(0))
        Run(Sub()
                Dim Kim As TreeNode = CompanyTreeNodeList("Ukim")
                ' Offline, kim's text ends with a blank where the state would stand, and his image
                ' index is 2; online it becomes "[온라인]" and 3.
                Assert.Equal("[대리] 김영희 ", Kim.Text)
                Assert.Equal(2, Kim.ImageIndex)
            End Sub)
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            WaitFor(Function() CompanyTreeNodeList("Ukim").Text = "[대리] 김영희 [온라인]", "kim online in the tree")
            Run(Sub()
                    Assert.Equal(3, CompanyTreeNodeList("Ukim").ImageIndex)
                    ' Kim's log-in raises the company count by exactly one and leaves the total of
                    ' 6 as it was.
                    Assert.Equal("알비비오 (" & (Online + 1) & "/6)", Top.Text)
                    Assert.StartsWith("메신저개발팀 (", CompanyTreeNodeList("Ukim").Parent.Text)
                End Sub)
        End Using
        ' Disposing the Peer logs kim out, and the count goes back to the text read before he came
        ' online.
        WaitFor(Function() Top.Text = Before, "kim offline again")
    End Sub

    <Fact>
    Public Sub The_tree_menu_switches_between_all_and_online_employees()
        Dim Main As Form_Main = LogInHong()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            WaitFor(Function() GetUserInfo("kim").LoginState = 1, "kim online")
            Try
                MenuOn(Main, Main.CompanyTree, CompanyNode("kim"), Main.PopupMenu_접속한사원만보기)
                ' In the online-only view, the nodes of offline colleagues stay in
                ' CompanyTreeNodeList but are detached (TreeView is Nothing). ContainsKey is
                ' checked before the indexer because the wait starts while the tree is rebuilt.
                WaitFor(Function() Main.PopupMenu_접속한사원만보기.Checked AndAlso CompanyTreeNodeList.ContainsKey("Ulee") AndAlso CompanyTreeNodeList("Ulee").TreeView Is Nothing AndAlso CompanyTreeNodeList("Ukim").TreeView IsNot Nothing, "the online-only tree")
                ' Switching the view sends an AG request to the server.
                Assert.Contains("hong C>S AG", Server.Log())
                ' A colleague logging in joins the online-only tree; logging out leaves it.
                Using Lee As New Peer(Server.Port, "lee", "lee1234")
                    WaitFor(Function() CompanyTreeNodeList("Ulee").TreeView Is Main.CompanyTree, "lee joins the tree")
                End Using
                ' Lee's logout detaches his node again, while the view stays online-only.
                WaitFor(Function() CompanyTreeNodeList("Ulee").TreeView Is Nothing, "lee leaves the tree")
            Finally
                ' The view is put back even on a failure, from hong's own node, which is in the
                ' tree in either view because he is online.
                MenuOn(Main, Main.CompanyTree, CompanyNode("hong"), Main.PopupMenu_모든사원보기)
                WaitFor(Function() Main.PopupMenu_모든사원보기.Checked AndAlso CompanyTreeNodeList.ContainsKey("Ulee") AndAlso CompanyTreeNodeList("Ulee").TreeView Is Main.CompanyTree, "the whole tree")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Search_by_box_button_and_Ctrl_F_selects_the_colleague()
        Dim Main As Form_Main = LogInHong()
        Raise(Main, "MessengerMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.F))
        Run(Sub() Main.SearchTextBox.Text = "이철수")
        Raise(Main, "SearchTextBox_KeyDown", Main.SearchTextBox, New KeyEventArgs(Keys.Enter))
        ' A person's name (이철수, lee) selects his node; a department name (인사팀) selects the
        ' department node.
        Run(Sub() Assert.Same(CompanyTreeNodeList("Ulee"), Main.CompanyTree.SelectedNode))
        Run(Sub() Main.SearchTextBox.Text = "인사팀")
        Raise(Main, "SearchButton_Click", Main.SearchButton, EventArgs.Empty)
        Run(Sub() Assert.StartsWith("인사팀", Main.CompanyTree.SelectedNode.Text))
        ' On the private tab the private tree is searched.
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        Run(Sub() Main.SearchTextBox.Text = "프로젝트")
        Raise(Main, "SearchButton_Click", Main.SearchButton, EventArgs.Empty)
        Run(Sub() Assert.StartsWith("프로젝트", Main.PrivateTree.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub The_tabs_the_toggle_label_and_Ctrl_Tab_show_each_tree()
        Dim Main As Form_Main = LogInHong()
        ' Joins the names of the visible trees, so exactly one visible tree gives one word; two
        ' visible at once would give, for example, "companyprivate" and fail the check.
        Dim Shown As Func(Of String) = Function() Run(Function() If(Main.CompanyTree.Visible, "company", "") & If(Main.PrivateTree.Visible, "private", "") & If(Main.FavoriteTree.Visible, "favourites", ""))
        Assert.Equal("company", Shown())
        ' Control.OnClick is protected, so reflection raises the label's Click. From the company
        ' tree the toggle shows the private tree.
        Run(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.Label_GroupToggle, {EventArgs.Empty}))
        Assert.Equal("private", Shown())
        ' Ctrl+Tab goes from company to private to favourites and back to company; here it starts
        ' from private.
        Raise(Main, "MessengerMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.Tab))
        Assert.Equal("favourites", Shown())
        Raise(Main, "MessengerMain_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.Tab))
        Assert.Equal("company", Shown())
        Raise(Main, "Picture_Favorite_Click", Nothing, EventArgs.Empty)
        Assert.Equal("favourites", Shown())
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        Assert.Equal("private", Shown())
        Raise(Main, "Picture_Company_Click", Nothing, EventArgs.Empty)
        Assert.Equal("company", Shown())
    End Sub

    <Fact>
    Public Sub The_menu_opens_and_closes_all_groups()
        Dim Main As Form_Main = LogInHong()
        ' Only top-level nodes with children count as groups for the open check; childless ones
        ' are left out.
        Dim Groups As Func(Of ExtensionTreeview, TreeNode()) = Function(Tree) Run(Function() Tree.Nodes.Cast(Of TreeNode).Where(Function(n) n.Nodes.Count > 0).ToArray)
        For Each Tree As ExtensionTreeview In {Main.CompanyTree, Main.PrivateTree}
            Raise(Main, If(Tree Is Main.CompanyTree, "Picture_Company_Click", "Picture_Private_Click"), Nothing, EventArgs.Empty)
            Dim Root As TreeNode = Run(Function() Tree.Nodes(0))
            MenuOn(Main, Tree, Root, Main.PopupMenu_그룹전체닫기)
            ' After 그룹전체닫기, no top-level node may stay expanded.
            WaitFor(Function() Tree.Nodes.Cast(Of TreeNode).All(Function(n) Not n.IsExpanded), "all groups closed")
            MenuOn(Main, Tree, Root, Main.PopupMenu_그룹전체열기)
            WaitFor(Function() Groups(Tree).All(Function(n) n.IsExpanded), "all groups open")
            ' Kim's node sits inside his department, so seeing it proves the nested groups opened
            ' too; on the private tree the check is skipped by the OrElse.
            Run(Sub() Assert.True(CompanyTreeNodeList("Ukim").IsVisible OrElse Tree IsNot Main.CompanyTree))
        Next
    End Sub

    <Fact>
    Public Sub The_tree_menu_items_follow_the_selected_node()
        Dim Main As Form_Main = LogInHong()
        ' A colleague: chat, file, profile and adding him to a group.
        ClickNode(Main, Main.CompanyTree, CompanyNode("kim"))
        Run(Sub()
                Assert.True(Main.PopupMenu.Visible)
                ' On a colleague: chat, file, profile and adding him to a group, but nothing that
                ' edits a private group.
                Assert.True(Main.PopupMenu_대화하기.Enabled AndAlso Main.PopupMenu_파일보내기.Enabled AndAlso Main.PopupMenu_프로필.Enabled AndAlso Main.PopupMenu_친구추가.Enabled)
                Assert.False(Main.PopupMenu_그룹이름변경.Enabled OrElse Main.PopupMenu_그룹삭제.Enabled OrElse Main.PopupMenu_친구삭제.Enabled)
                Main.PopupMenu.Close()
            End Sub)
        ' Oneself: only the profile.
        ClickNode(Main, Main.CompanyTree, CompanyNode("hong"))
        Run(Sub()
                Assert.True(Main.PopupMenu_프로필.Enabled)
                ' On one's own node, only the profile is enabled.
                Assert.False(Main.PopupMenu_대화하기.Enabled OrElse Main.PopupMenu_파일보내기.Enabled OrElse Main.PopupMenu_친구추가.Enabled)
                Main.PopupMenu.Close()
            End Sub)
        ' A private group: rename and delete, in both menus.
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        ClickNode(Main, Main.PrivateTree, PrivateGroup("프로젝트"))
        Run(Sub()
                ' On a private group node, rename, delete and add a group are enabled in the tree
                ' menu, and rename and delete in the main menu too.
                Assert.True(Main.PopupMenu_그룹이름변경.Enabled AndAlso Main.PopupMenu_그룹삭제.Enabled AndAlso Main.PopupMenu_그룹추가.Enabled)
                Assert.True(Main.MainMenu_그룹이름변경.Enabled AndAlso Main.MainMenu_그룹삭제.Enabled)
                Assert.False(Main.PopupMenu_친구삭제.Enabled OrElse Main.MainMenu_친구삭제.Enabled)
                Main.PopupMenu.Close()
            End Sub)
        ' A friend in it, selected with a left click: removing him.
        ClickNode(Main, Main.PrivateTree, Member(PrivateGroup("프로젝트"), "lee"), MouseButtons.Left)
        Run(Sub()
                ' A left click shows no menu, but the main menu and the tree menu still follow the
                ' selected friend: removing and chatting on, group rename and delete off.
                Assert.False(Main.PopupMenu.Visible)
                Assert.True(Main.MainMenu_친구삭제.Enabled AndAlso Main.PopupMenu_친구삭제.Enabled AndAlso Main.PopupMenu_대화하기.Enabled)
                Assert.False(Main.MainMenu_그룹이름변경.Enabled OrElse Main.MainMenu_그룹삭제.Enabled)
            End Sub)
    End Sub

#End Region

#Region "Private groups"

    <Fact>
    Public Sub Private_groups_are_created_renamed_and_deleted()
        Dim Main As Form_Main = LogInHong()
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        ' Create (AI) from the tree menu.
        MenuOn(Main, Main.PrivateTree, PrivateGroup("프로젝트"), Main.PopupMenu_그룹추가)
        WaitFor(Function() PrivateGroup("새 그룹 #1") IsNot Nothing, "the new group")
        Dim Group As TreeNode = PrivateGroup("새 그룹 #1")
        Run(Sub() Assert.Contains(Main.MainMenu_친구추가.DropDownItems.Cast(Of ToolStripItem), Function(i) i.Text = "새 그룹 #1"))
        ' Rename (AJ) by editing the label.
        Run(Sub() Main.PrivateTree.SelectedNode = Group)
        ' The menu only switches the tree into label editing. The new name is then handed straight
        ' to AfterLabelEdit, as finishing the edit would.
        Raise(Main, "MainMenu_그룹이름변경_Click", Main.MainMenu_그룹이름변경, EventArgs.Empty)
        Run(Sub() Assert.True(Main.PrivateTree.LabelEdit))
        Raise(Main, "PrivateTree_AfterLabelEdit", Main.PrivateTree, New NodeLabelEditEventArgs(Group, "회식 모임"))
        ' Both the group's LoginName and its node text must carry the new name.
        WaitFor(Function() Info(Group).LoginName = "회식 모임" AndAlso Group.Text.StartsWith("회식 모임"), "the renamed group")
        Assert.Contains("hong C>S AJ", Server.Log())
        ' A group with friends is not deleted: the server's message.
        ClickNode(Main, Main.PrivateTree, PrivateGroup("친한 동료"))
        Run(Sub() Main.PopupMenu.Close())
        ' Later is used because the delete handler waits on the question box answered next.
        Later(Main, "MainMenu_그룹삭제_Click", Main.MainMenu_그룹삭제, EventArgs.Empty)
        AnswerQuestion(True)
        ' The refusal comes back from the server as a message mentioning 그룹, and the group node
        ' stays.
        Assert.Contains("그룹", MessageText())
        Assert.NotNull(PrivateGroup("친한 동료"))
        ' The empty one is, by the menu.
        MenuOn(Main, Main.PrivateTree, Group, Main.PopupMenu_그룹삭제)
        AnswerQuestion(True)
        ' A deleted node is detached from the tree, and no group of that name is left.
        WaitFor(Function() Group.TreeView Is Nothing AndAlso PrivateGroup("회식 모임") Is Nothing, "the deleted group")
    End Sub

    <Fact>
    Public Sub Friends_are_added_removed_and_moved_between_groups()
        Dim Main As Form_Main = LogInHong()
        Dim Friends As TreeNode = PrivateGroup("친한 동료")
        Dim Project As TreeNode = PrivateGroup("프로젝트")
        ' Choi must not be in 프로젝트 at the start, or the add would prove nothing.
        Assert.Null(Member(Project, "choi"))
        ' Add (AN): choi selected on the company tree, 친구추가 ▸ 프로젝트.
        ClickNode(Main, Main.CompanyTree, CompanyNode("choi"))
        ' The 친구추가 item has one entry per private group, matched by the group's text.
        Dim AddTo As ToolStripItem = Run(Function() Main.PopupMenu_친구추가.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "프로젝트"))
        Run(Sub()
                Assert.True(Main.PopupMenu_친구추가.Enabled)
                Main.PopupMenu.Close()
                Main.BeginInvoke(New Action(Sub() AddTo.PerformClick()))
            End Sub)
        AnswerQuestion(True)
        WaitFor(Function() Member(Project, "choi") IsNot Nothing, "choi in the group")
        ' The count reads online/total: choi is offline, and he is the group's second member.
        Run(Sub() Assert.Equal("프로젝트 (0/2)", Project.Text))
        ' The AN request carries the group (G102), 20230005 and choi; the log spells the S2
        ' separator as ␂.
        Assert.Contains("hong C>S ANG102␂20230005␂choi", Server.Log())
        ' Move (AP) by dragging choi onto 친한 동료.
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        Dim Choi As TreeNode = Member(Project, "choi")
        Dim Target As Point = Run(Function()
                                      Friends.EnsureVisible()
                                      ' DragEventArgs carries screen coordinates, so the target
                                      ' point is converted from the tree's client area with
                                      ' PointToScreen.
                                      Return Main.PrivateTree.PointToScreen(New Point(Friends.Bounds.X + 5, Friends.Bounds.Y + 5))
                                  End Function)
        Run(Sub()
                Main.PrivateTree.SelectedNode = Choi
                ' The handler is given the node the way a drag start would leave it: selected, and
                ' in the private DragTreeNode field as well as in the DataObject.
                GetType(Form_Main).GetField("DragTreeNode", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, Choi)
            End Sub)
        Dim Data As New DataObject("System.Windows.Forms.TreeNode", Choi)
        Raise(Main, "PrivateTree_DragDrop", Main.PrivateTree, New DragEventArgs(Data, 0, Target.X, Target.Y, DragDropEffects.Move, DragDropEffects.Move))
        ' A move removes choi from 프로젝트 and adds him to 친한 동료 in the same step.
        WaitFor(Function() Member(Friends, "choi") IsNot Nothing AndAlso Member(Project, "choi") Is Nothing, "choi moved")
        ' The AP request names both groups without the G (102 to 101) and choi's 20230005.
        WaitFor(Function() Server.Log().Contains("hong C>S AP102␂20230005␂101"), "the AP request")
        Run(Sub() Assert.Equal("프로젝트 (0/1)", Project.Text))
        ' Remove (AO) by the Delete key …
        Run(Sub() Main.PrivateTree.SelectedNode = Member(Friends, "choi"))
        ' The Delete key on the main window removes the selected friend after the question; Later
        ' leaves the test free to answer it.
        Later(Main, "MessengerMain_KeyDown", Main, New KeyEventArgs(Keys.Delete))
        AnswerQuestion(True)
        WaitFor(Function() Member(Friends, "choi") Is Nothing, "choi removed")
        ' … and by the menu, after adding him again through the main menu.
        Raise(Main, "Picture_Company_Click", Nothing, EventArgs.Empty)
        Run(Sub() Main.CompanyTree.SelectedNode = CompanyTreeNodeList("Uchoi"))
        ' The main menu's 친구추가 list works from the company tree's selection, with no right click.
        Dim MainAddTo As ToolStripItem = Run(Function() Main.MainMenu_친구추가.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "프로젝트"))
        Run(Sub() Main.BeginInvoke(New Action(Sub() MainAddTo.PerformClick())))
        AnswerQuestion(True)
        WaitFor(Function() Member(Project, "choi") IsNot Nothing, "choi in the group again")
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        MenuOn(Main, Main.PrivateTree, Member(Project, "choi"), Main.PopupMenu_친구삭제)
        AnswerQuestion(True)
        WaitFor(Function() Member(Project, "choi") Is Nothing, "choi removed again")
        Run(Sub() Assert.Equal("프로젝트 (0/1)", Project.Text))
        ' One friend selected with his group node: he alone is added and removed.
        Raise(Main, "Picture_Company_Click", Nothing, EventArgs.Empty)
        Run(Sub()
                Main.CompanyTree.SelectedNode = CompanyTreeNodeList("Uchoi")
                ' The department node is added to the selection beside choi, and only choi must
                ' land in the group.
                Main.CompanyTree.SelectedNodes.Add(CompanyTreeNodeList("Uchoi").Parent)
                Main.BeginInvoke(New Action(Sub() MainAddTo.PerformClick()))
            End Sub)
        AnswerQuestion(True)
        WaitFor(Function() Member(Project, "choi") IsNot Nothing, "choi added with his department")
        Raise(Main, "Picture_Private_Click", Nothing, EventArgs.Empty)
        Run(Sub()
                Main.PrivateTree.SelectedNode = Member(Project, "choi")
                ' The group node is selected with its friend; the test checks only that choi is
                ' gone.
                Main.PrivateTree.SelectedNodes.Add(Project)
            End Sub)
        Later(Main, "MainMenu_친구삭제_Click", Main.MainMenu_친구삭제, EventArgs.Empty)
        AnswerQuestion(True)
        WaitFor(Function() Member(Project, "choi") Is Nothing, "choi removed with his group")
    End Sub

    <Fact>
    Public Sub The_add_reply_naming_the_friend_by_EmpSeqNo_finds_him_too()
        Dim Main As Form_Main = LogInHong()
        Dim Project As TreeNode = PrivateGroup("프로젝트")
        ' Id is the group's LoginID without its leading "G": for "G102" it is "102".
        Dim Id As String = Mid(Info(Project).LoginID, 2)
        ' The friend is named by his EmpSeqNo, 20230006, and the handler still finds jung's node
        ' and links it back to the group through PrivateGroupNode.
        Raise(Main, "ResultPrivateFriendAdd", "1", Id & S2 & "20230006")
        Dim Jung As TreeNode = Member(Project, "jung")
        Assert.NotNull(Jung)
        Run(Sub() Assert.Same(Project, CType(Jung.Tag, UserInfoType).PrivateGroupNode))
        ' The same reply again does not add him twice.
        Raise(Main, "ResultPrivateFriendAdd", "1", "G" & Id & S2 & "jung")
        Run(Sub() Assert.Equal(1, Project.Nodes.Cast(Of TreeNode).Count(Function(n) CType(n.Tag, UserInfoType).LoginID = "Ujung")))
    End Sub

#End Region

#Region "Favourites"

    <Fact>
    Public Sub The_favourites_tab_lists_the_links_and_a_double_click_opens_one()
        Dim Main As Form_Main = LogInHong()
        Raise(Main, "Picture_Favorite_Click", Nothing, EventArgs.Empty)
        Dim Links As TreeNode() = Run(Function() Main.FavoriteTree.Nodes(0).Nodes.Cast(Of TreeNode).ToArray)
        ' The links appear in this order under the first favourites node.
        Assert.Equal({"회사 홈페이지", "그룹웨어"}, Links.Select(Function(n) Run(Function() n.Text)).ToArray)
        If File.Exists(Opened) Then File.Delete(Opened)
        Dim At As Point = Run(Function() New Point(Links(1).Bounds.X + 5, Links(1).Bounds.Y + 5))
        Raise(Main, "FavoriteTree_MouseDoubleClick", Main.FavoriteTree, New MouseEventArgs(MouseButtons.Left, 2, At.X, At.Y, 0))
        ' The 그룹웨어 link opens the fixture's web address.
        Assert.Equal({"http://127.0.0.1:" & Server.HttpPort & "/groupware/"}, Browsed())
        ' The group node opens nothing.
        At = Run(Function() New Point(Main.FavoriteTree.Nodes(0).Bounds.X + 5, Main.FavoriteTree.Nodes(0).Bounds.Y + 5))
        Raise(Main, "FavoriteTree_MouseDoubleClick", Main.FavoriteTree, New MouseEventArgs(MouseButtons.Left, 2, At.X, At.Y, 0))
        ' There is no event to wait for when nothing should happen, so a fixed half-second gives
        ' any handler time to act before the check.
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(Opened))
    End Sub

#End Region

#Region "Presence and nickname"

    <Fact>
    Public Sub Own_state_from_the_main_tray_and_chat_menus_reaches_the_colleague()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            ' Per these asserts, the digits hong sends are 1 for 온라인, 2 for 자리비움, 4 for 통화중 and 5
            ' for 회의중.
            Assert.Equal("1", StateSeen(Kim, "hong"))
            Run(Sub() Main.MainMenu_자리비움.PerformClick())
            Assert.Equal("2", StateSeen(Kim, "hong"))
            ' 자리비움 also shows after hong's name in the main window.
            Run(Sub() Assert.EndsWith("(자리비움)", Main.MyName.Text))
            Run(Sub() Main.TrayPopupMenu_통화중.PerformClick())
            Assert.Equal("4", StateSeen(Kim, "hong"))
            ' A state picked from the tray menu checks the same state in the main menu and
            ' unchecks the previous one.
            Run(Sub() Assert.True(Main.MainMenu_통화중.Checked AndAlso Main.TrayPopupMenu_통화중.Checked AndAlso Not Main.MainMenu_자리비움.Checked))
            Dim Chat As Form_Dialog = ChatWith(Main, "kim")
            ' An open chat shows hong his own state as a notice.
            Run(Sub() Assert.Contains("회원님은 현재 [통화 중]", Chat.UserOtherText.Text))
            ' The chat window's own state menu sends the state too, and the main menu follows it.
            Run(Sub() Chat.MainMenu_회의중.PerformClick())
            Assert.Equal("5", StateSeen(Kim, "hong"))
            Run(Sub() Assert.True(Main.MainMenu_회의중.Checked AndAlso Chat.MainMenu_회의중.Checked))
            Run(Sub() Main.MainMenu_온라인.PerformClick())
            Assert.Equal("1", StateSeen(Kim, "hong"))
        End Using
    End Sub

    <Fact>
    Public Sub A_colleagues_state_shows_in_the_trees_the_counts_and_the_open_chat()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Chat As Form_Dialog = ChatWith(Main, "kim")
            Dim Friends As TreeNode = PrivateGroup("친한 동료")
            Dim InGroup As TreeNode = Member(Friends, "kim")
            ' AE3 shows as [다른 작업 중] with image index 5, in the company tree and the 친한 동료 group
            ' alike.
            Kim.Send("AE3")
            WaitFor(Function() CompanyTreeNodeList("Ukim").Text = "[대리] 김영희 [다른 작업 중]", "kim's state in the company tree")
            Run(Sub()
                    Assert.Equal(5, CompanyTreeNodeList("Ukim").ImageIndex)
                    Assert.Equal("[대리] 김영희 [다른 작업 중]", InGroup.Text)
                    Assert.Equal(5, InGroup.ImageIndex)
                    Assert.Contains("[대리] 김영희 님이 [다른 작업 중] 이므로 응답하지 않을 수 있습니다.", Chat.UserOtherText.Text)
                    ' The warning does not stop hong from typing.
                    Assert.True(Chat.TextBox.Visible)
                End Sub)
            ' AE1 brings kim back to [온라인] and clears the chat's notice.
            Kim.Send("AE1")
            WaitFor(Function() Chat.UserOtherText.Text = "" AndAlso InGroup.Text = "[대리] 김영희 [온라인]", "kim online again")
            ' The group's text is kept to prove its counts change when kim leaves.
            Dim Counts As String = Run(Function() Friends.Text)
            ' Disposed inside the Using, so kim logs out while the test still runs.
            Kim.Dispose()
            WaitFor(Function() Not Chat.TextBox.Visible, "the chat closed to input")
            Run(Sub()
                    ' After the logout the chat names an empty state between the brackets, and
                    ' kim's image index is back to 2.
                    Assert.Contains("[대리] 김영희 님은 [] 상태 입니다.", Chat.UserOtherText.Text)
                    Assert.Equal(2, CompanyTreeNodeList("Ukim").ImageIndex)
                    Assert.NotEqual(Counts, Friends.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub A_colleague_logging_in_shows_the_alert()
        Dim Main As Form_Main = LogInHong()
        Run(Sub()
                EnvironmentInfo.UserLoginAlarm = True
                EnvironmentInfo.AlarmWaveEffect = False
            End Sub)
        Using Lee As New Peer(Server.Port, "lee", "lee1234")
            ' The alert is a Form_MiniDialogBox form whose PromptLabel names lee (이철수); it is
            ' waited for because the log-in arrives from the server.
            WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Name = "Form_MiniDialogBox" AndAlso CType(f, Form_Popup).PromptLabel.Text.Contains("이철수 님이")), "the log-in alert")
            ' Of several alerts, the one naming 이철수 must say he logged in.
            Run(Sub() Assert.Contains("로그인 했습니다.", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Name = "Form_MiniDialogBox").Select(Function(f) CType(f, Form_Popup).PromptLabel.Text).First(Function(t) t.Contains("이철수"))))
        End Using
    End Sub

    <Fact>
    Public Sub The_nickname_typed_under_the_name_reaches_the_colleague_and_theirs_shows_here()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Chat As Form_Dialog = ChatWith(Main, "kim")
            Try
                ' Control.OnMouseClick is protected, so reflection stands in for the click that
                ' makes the nickname box editable.
                Run(Sub() GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.txtMyNicName, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)}))
                Run(Sub()
                        Assert.False(Main.txtMyNicName.ReadOnly)
                        Main.txtMyNicName.Text = "점심 먹으러 감"
                    End Sub)
                ' Enter in the box sends the nickname: kim receives "hong", S2 and the text.
                Raise(Main, "txtMyNicName_KeyDown", Main.txtMyNicName, New KeyEventArgs(Keys.Enter))
                Assert.Equal("hong" & S2 & "점심 먹으러 감", Kim.Expect("AD").Substring(1))
                WaitFor(Function() MyInfo.NickName = "점심 먹으러 감" AndAlso CompanyTreeNodeList("Uhong").Text.Contains("(점심 먹으러 감)"), "the own nickname")
                ' The colleague's nickname: the trees and the chat's title.
                Kim.Send("AD" & "커피 중")
                WaitFor(Function() CompanyTreeNodeList("Ukim").Text.Contains("(커피 중)"), "kim's nickname in the tree")
                ' The chat's title carries the nickname, not the state.
                WaitFor(Function() Chat.Text = "[대리] 김영희 (커피 중) 님과의 대화", "kim's nickname in the chat")
                Run(Sub() Assert.Contains("(커피 중)", Member(PrivateGroup("친한 동료"), "kim").Text))
            Finally
                ' Kim clears his nickname with an empty AD. Hong's is set to 오늘도 화이팅 by the
                ' button, and the wait confirms both before the Peer closes.
                Kim.Send("AD")
                Run(Sub() Main.txtMyNicName.Text = "오늘도 화이팅")
                Raise(Main, "btnNicChange_Click", Main.btnNicChange, EventArgs.Empty)
                WaitFor(Function() MyInfo.NickName = "오늘도 화이팅" AndAlso GetUserInfo("kim").NickName = "", "the nicknames back")
            End Try
        End Using
    End Sub


    <Fact>
    Public Sub A_colleague_logging_out_is_told_in_the_group_chat()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            ' Lee is not in a Using: his Dispose below is what logs him out during the test.
            Dim Lee As New Peer(Server.Port, "lee", "lee1234")
            LogInHong("kim", "lee")
            ' The room's key: a new Guid followed by "-20230002"; the room is later found in
            ' UserDialogList under it.
            Dim Guid As String = System.Guid.NewGuid().ToString() & "-20230002"
            ' Members are listed by EmpSeqNo (kim, hong, lee), each followed by ChrW(3).
            Dim Members As String = "20230002" & ChrW(3) & "20230001" & ChrW(3) & "20230003" & ChrW(3)
            ' AQ fields in order: the key, the sender, the members, the font parts joined by
            ' ChrW(3), the text and "1".
            Kim.Send("AQ" & Guid & S2 & "20230002" & S2 & Members & S2 & "굴림" & ChrW(3) & "9" & ChrW(3) & "0" & ChrW(3) & "-16777216" & S2 & "모두 모였나요?" & S2 & "1")
            WaitFor(Function() UserDialogList.ContainsKey(Guid), "the group chat")
            Dim Room As Form_Dialog = Run(Function() UserDialogList(Guid))
            ' The server names lee by LoginID; the room lists its members by EmpSeqNo.
            Lee.Dispose()
            WaitFor(Function() Room.RichTextBox.Text.Contains("[사원] 이철수 (신입) 님이 로그아웃 했습니다."), "lee's logout in the room")
            ' Two of the three members remain.
            WaitFor(Function() Room.RichTextBox.Text.Contains("현재 2 명이 대화에 참여중 입니다."), "the count in the room")
            Run(Sub()
                    ' The room stays open to input after one member leaves.
                    Assert.True(Room.TextBox.Visible)
                    Assert.DoesNotContain("20230003", Room.DialogUserList)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub State_and_nickname_named_by_EmpSeqNo_reach_the_trees_and_the_chat_too()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            Dim Chat As Form_Dialog = ChatWith(Main, "kim")
            ' State 6 shows as [외근 중].
            Raise(Main, "ResultUserStateChange", "1", "20230002" & S2 & "6")
            Raise(Main, "ResultUserNickNameChange", "1", "20230002" & S2 & "출장 중")
            Run(Sub()
                    ' The node text puts the nickname in round brackets before the state.
                    Assert.Equal("[대리] 김영희 (출장 중) [외근 중]", CompanyTreeNodeList("Ukim").Text)
                    Assert.Equal("[대리] 김영희 (출장 중) [외근 중]", Member(PrivateGroup("친한 동료"), "kim").Text)
                    Assert.Contains("[대리] 김영희 님이 [외근 중] 이므로 응답하지 않을 수 있습니다.", Chat.UserOtherText.Text)
                    Assert.Equal("[대리] 김영희 (출장 중) 님과의 대화", Chat.Text)
                End Sub)
            ' Back to state 1 with an empty nickname, by LoginID: the notice clears and the title
            ' loses the brackets.
            Raise(Main, "ResultUserStateChange", "1", "kim" & S2 & "1")
            Raise(Main, "ResultUserNickNameChange", "1", "kim" & S2 & "")
            Run(Sub()
                    Assert.Equal("[대리] 김영희 [온라인]", CompanyTreeNodeList("Ukim").Text)
                    Assert.Equal("", Chat.UserOtherText.Text)
                    Assert.Equal("[대리] 김영희 님과의 대화", Chat.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Colleagues_dropped_back_on_the_company_tree_change_nothing()
        Dim Main As Form_Main = LogInHong()
        ClickNode(Main, Main.CompanyTree, CompanyNode("kim"), MouseButtons.Left)
        ' Joins every company node's text with its parent's text, so any change of text or place
        ' shows.
        Dim Texts As Func(Of String) = Function() Run(Function() String.Join("|", CompanyTreeNodeList.Values.Select(Function(n) n.Text & "@" & If(n.Parent Is Nothing, "", n.Parent.Text))))
        Dim Was As String = Texts()
        Dim At As Point = Run(Function() Main.CompanyTree.PointToScreen(New Point(CompanyTreeNodeList("Ulee").Bounds.X + 5, CompanyTreeNodeList("Ulee").Bounds.Y + 5)))
        ' The data is text: an EmpSeqNo followed by ChrW(3), dropped onto lee's node.
        Dim Args As New DragEventArgs(New DataObject(DataFormats.StringFormat, "20230002" & ChrW(3)), 0, At.X, At.Y, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(Main, "CompanyTree_DragDrop", Main.CompanyTree, Args)
        Raise(Main, "CompanyTree_MouseLeave", Main.CompanyTree, EventArgs.Empty)
        ' The handler must refuse the drop, leave every node where it was, and keep kim selected.
        Assert.Equal(DragDropEffects.None, Args.Effect)
        Assert.Equal(Was, Texts())
        Run(Sub() Assert.Same(CompanyTreeNodeList("Ukim"), Main.CompanyTree.SelectedNode))
    End Sub

#End Region

#Region "Profiles"

    <Fact>
    Public Sub Profiles_open_from_the_own_photo_and_the_tree_with_the_photo()
        Dim Main As Form_Main = LogInHong()
        Raise(Main, "MyImage_Click", Main.MyImage, EventArgs.Empty)
        ' Profiles are found by DestinationID, which holds the LoginID, unlike a chat's EmpSeqNo.
        WaitFor(Function() UserProfileList.Values.Any(Function(p) p.DestinationID = "hong"), "the own profile")
        Run(Sub()
                Dim Own As Form_Profile = UserProfileList.Values.First(Function(p) p.DestinationID = "hong")
                Assert.Equal("홍길동 님의 프로필", Own.Label_Title.Text)
                ' The own profile opens with a photo in it.
                Assert.NotNull(Own.ProfileImage.Image)
                Assert.True(Own.Visible)
            End Sub)
        MenuOn(Main, Main.CompanyTree, CompanyNode("kim"), Main.PopupMenu_프로필)
        WaitFor(Function() UserProfileList.Values.Any(Function(p) p.DestinationID = "kim"), "kim's profile")
        Run(Sub() Assert.Equal("김영희 님의 프로필", UserProfileList.Values.First(Function(p) p.DestinationID = "kim").Label_Title.Text))
    End Sub


    ''' <summary>
    ''' Waits for a visible profile of that LoginID but returns the first one of that LoginID in the
    ''' list, which is the same window when only one is open.
    ''' </summary>
    Private Shared Function ProfileOf(ByVal LoginID As String) As Form_Profile
        WaitFor(Function() UserProfileList.Values.Any(Function(p) p.DestinationID = LoginID AndAlso p.Visible), LoginID & "'s profile")
        Return Run(Function() UserProfileList.Values.First(Function(p) p.DestinationID = LoginID))
    End Function

    <Fact>
    Public Sub Profiles_open_from_the_chat_and_the_memo_windows()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogInHong("kim")
            ' The chat's participants menu (its title), then the colleague's item.
            Dim Chat As Form_Dialog = ChatWith(Main, "kim")
            ' A click on the chat's title shows its participants menu.
            Raise(Chat, "DialogTitle_Click", Chat.DialogTitle, EventArgs.Empty)
            Run(Sub()
                    ' Visible is read before Close, which hides the menu, and asserted afterwards
                    ' so the menu is closed even when the assert fails.
                    Dim Visible As Boolean = Chat.UserListMenu.Visible
                    Chat.UserListMenu.Close()
                    Assert.True(Visible)
                    ' Menu items carry rank and name, so items are matched by the start of their
                    ' text.
                    Assert.Contains(Chat.UserListMenu.Items.Cast(Of ToolStripItem), Function(i) i.Text.StartsWith("[팀장] 홍길동"))
                    Chat.UserListMenu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("[대리] 김영희")).PerformClick()
                End Sub)
            Dim Profile As Form_Profile = ProfileOf("kim")
            Run(Sub() Assert.Equal("김영희 님의 프로필", Profile.Label_Title.Text))
            Run(Sub() Profile.Close())
            ' A memo window from the colleague, with the sender fields the AS push fills in
            ' (ResultReceiveMemo); its profile link. (Not shown: its load marks the memo read.)
            Dim Memo As Form_MemoReceive = Run(Function()
                                                   ' The memo window is built by hand and never shown;
                                                   ' SenderID carries kim's EmpSeqNo.
                                                   Dim Window As New Form_MemoReceive
                                                   Window.SenderID = "20230002"
                                                   Window.OfficeCode = "ALV01"
                                                   Return Window
                                               End Function)
            Raise(Memo, "LinkLabel4_LinkClicked", Memo, Nothing)
            ' The link, given an EmpSeqNo, opens the profile under kim's LoginID.
            Dim FromMemo As Form_Profile = ProfileOf("kim")
            Run(Sub() Assert.Equal("김영희 님의 프로필", FromMemo.Label_Title.Text))
            ' The window was never shown, so it is disposed here.
            Run(Sub() Memo.Dispose())
        End Using
    End Sub

    <Fact>
    Public Sub A_click_on_the_own_photo_changes_it()
        Dim Main As Form_Main = LogInHong()
        ' A 60 by 80 all-red PNG under a unique name in the temp folder, so the pixel checks can
        ' only pass with this picture.
        Dim Red As String = Path.Combine(Path.GetTempPath(), "own-photo-" & Guid.NewGuid.ToString("N") & ".png")
        Using Photo As New Bitmap(60, 80)
            Using g As Graphics = Graphics.FromImage(Photo)
                g.Clear(Color.Red)
            End Using
            Photo.Save(Red, Drawing.Imaging.ImageFormat.Png)
        End Using
        Try
            Raise(Main, "MyImage_Click", Main.MyImage, EventArgs.Empty)
            Dim Own As Form_Profile = ProfileOf("hong")
            ' The old photo must not already be red at (30, 30), or the later checks would prove
            ' nothing.
            Run(Sub() Assert.NotEqual(Color.Red.ToArgb, CType(Own.ProfileImage.Image, Bitmap).GetPixel(30, 30).ToArgb))
            ' Later, because the click handler waits on the file dialog.
            Later(Own, "ProfileImage_Click", Own.ProfileImage, EventArgs.Empty)
            ' Mono's file dialog: its form knows the dialog (CommonDialog.DialogForm.owner).
            WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "DialogForm" AndAlso f.Visible), "the file dialog")
            Run(Sub()
                    Dim DialogForm As Form = Application.OpenForms.Cast(Of Form).First(Function(f) f.GetType.Name = "DialogForm" AndAlso f.Visible)
                    ' The dialog object is read from the form's private "owner" field; the private
                    ' combo box and button of FileDialog then take the file's path and the click.
                    Dim Dialog As Object = DialogForm.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(DialogForm)
                    Dim Field As Func(Of String, Object) = Function(Name) GetType(FileDialog).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialog)
                    CType(Field("fileNameComboBox"), ComboBox).Text = Red
                    CType(Field("openSaveButton"), Button).PerformClick()
                End Sub)
            ' The CB request names the file and is followed by the separator.
            WaitFor(Function() Server.Log().Contains("hong C>S CB" & Path.GetFileName(Red) & "␂"), "the CB request")
            ' The main window's photo must be red at its centre.
            WaitFor(Function() Main.MyImage.Image IsNot Nothing AndAlso CType(Main.MyImage.Image, Bitmap).GetPixel(Main.MyImage.Width \ 2, Main.MyImage.Height \ 2).ToArgb = Color.Red.ToArgb, "the new photo in the main window")
            Run(Sub() Assert.Equal(Color.Red.ToArgb, CType(Own.ProfileImage.Image, Bitmap).GetPixel(30, 30).ToArgb))
            ' Opened again, the profile has the photo from the web service.
            Run(Sub() Own.Close())
            Raise(Main, "MyImage_Click", Main.MyImage, EventArgs.Empty)
            Dim Again As Form_Profile = ProfileOf("hong")
            Run(Sub() Assert.Equal(Color.Red.ToArgb, CType(Again.ProfileImage.Image, Bitmap).GetPixel(30, 30).ToArgb))
        Finally
            File.Delete(Red)
        End Try
    End Sub

#End Region

#Region "Auto-away"

    <Fact>
    Public Sub Idle_minutes_turn_the_state_away_and_activity_turns_it_back()
        Using Kim As New Peer(Server.Port, "kim", "kim1234")
            Run(Sub()
                    ' Set before logging in, and restored by Dispose.
                    EnvironmentInfo.WaitFlag = True
                    EnvironmentInfo.WaitFlagMinute = 2
                End Sub)
            Dim Main As Form_Main = LogInHong("kim")
            Assert.Equal("1", StateSeen(Kim, "hong"))
            ' The state timer runs once auto-away is on.
            Run(Sub() Assert.True(Main.StateTimer.Enabled))
            ' Quiet for a tick of the state timer: the minute timer runs.
            Run(Sub()
                    ' The stored position is set to the cursor's, so the next StateTimer tick sees
                    ' no movement and starts WaitTimer.
                    PrevMouseX = Cursor.Position.X
                    PrevMouseY = Cursor.Position.Y
                End Sub)
            Raise(Main, "StateTimer_Tick", Main.StateTimer, EventArgs.Empty)
            Run(Sub() Assert.True(Main.WaitTimer.Enabled))
            ' One tick is not enough with 2 minutes: the state stays 1 after the first tick and
            ' becomes 2 after the second.
            Raise(Main, "WaitTimer_Tick", Main.WaitTimer, EventArgs.Empty)
            Run(Sub() Assert.Equal(1, MyInfo.LoginState))
            Raise(Main, "WaitTimer_Tick", Main.WaitTimer, EventArgs.Empty)
            Assert.Equal("2", StateSeen(Kim, "hong"))
            Run(Sub()
                    Assert.Equal(2, MyInfo.LoginState)
                    Assert.EndsWith("(자리비움)", Main.MyName.Text)
                End Sub)
            ' The mouse moves: back to 온라인.
            Run(Sub() PrevMouseX = Cursor.Position.X + 100)
            Raise(Main, "StateTimer_Tick", Main.StateTimer, EventArgs.Empty)
            Assert.Equal("1", StateSeen(Kim, "hong"))
            Run(Sub() Assert.Equal(1, MyInfo.LoginState))
            ' A state chosen by hand is not changed by the timers.
            Run(Sub() Main.MainMenu_회의중.PerformClick())
            Assert.Equal("5", StateSeen(Kim, "hong"))
            Raise(Main, "WaitTimer_Tick", Main.WaitTimer, EventArgs.Empty)
            Raise(Main, "WaitTimer_Tick", Main.WaitTimer, EventArgs.Empty)
            Run(Sub() PrevMouseX = Cursor.Position.X + 200)
            Raise(Main, "StateTimer_Tick", Main.StateTimer, EventArgs.Empty)
            Run(Sub() Assert.Equal(5, MyInfo.LoginState))
            ' Returns hong to 온라인 before kim's Peer closes.
            Run(Sub() Main.MainMenu_온라인.PerformClick())
        End Using
    End Sub

#End Region

End Class
