''' <summary>
''' The colleague picker, shown modally through its default instance by the chat window's invite
''' and the memo window's recipient button. Each time it shows it lists the company's groups and
''' colleagues from CompanyTreeNodeList (offline colleagues only when IsOffLineFind is set; the
''' user is left out) with a check box each, the EmpSeqNos in PreUserList (joined by Chr(3))
''' already checked. Checking a group checks everything under it. OK writes the checked
''' colleagues' EmpSeqNos, each followed by Chr(3), into MemoSendUserList; cancel, the close
''' picture and Escape leave MemoSendUserList as PreUserList, so the invite (which passes "")
''' invites nobody and the memo window keeps its recipients.
''' </summary>
Public Class Form_UserList

    '//접속하지 않은 사원도 보여준다.
    Public IsOffLineFind As Boolean
    '//미리 선택된 사원 목록 (EmpSeqNo, Chr(3) 구분)
    Public PreUserList As String = ""

    '//폼 로드
    Private Sub Form_UserList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Label_Title.Parent = PictureBox_Title

    End Sub

    ''' <summary>
    ''' The default instance is shown again and again but loads once, so the list is rebuilt on
    ''' every show.
    ''' </summary>
    Private Sub Form_UserList_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Me.Visible = True Then
            Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
            DisplayUserList()
        End If

    End Sub

    '//사원 목록 표시
    Private Sub DisplayUserList()
        Dim PreList As String() = Split(PreUserList, Chr(3))
        Dim GroupNodes As New Dictionary(Of TreeNode, TreeNode)
        Dim UserInfo As UserInfoType
        Dim NewNode As TreeNode
        Dim ParentNode As TreeNode = Nothing

        ' Until OK is chosen the answer is the list the caller passed in.
        MemoSendUserList = PreUserList

        UserTree.BeginUpdate()
        UserTree.Nodes.Clear()
        ' Same icons as the company tree: 0 open folder, state + 2 for a colleague.
        UserTree.ImageList = Form_Main.ImageList

        ' The company groups come before their members in CompanyTreeNodeList (ResultCompanyGroup
        ' fills it before ResultCompanyUser), and a group before its sub-groups.
        For Each Node As TreeNode In CompanyTreeNodeList.Values
            UserInfo = CType(Node.Tag, UserInfoType)

            If Mid(UserInfo.LoginID, 1, 1) = "G" Then
                NewNode = New TreeNode(UserInfo.LoginName, 0, 0)
                NewNode.ForeColor = Color.FromArgb(0, 128, 200)
                NewNode.NodeFont = New Font("굴림", 9, FontStyle.Bold)

                If Node.Parent IsNot Nothing AndAlso GroupNodes.TryGetValue(Node.Parent, ParentNode) Then
                    ParentNode.Nodes.Add(NewNode)
                Else
                    UserTree.Nodes.Add(NewNode)
                End If
                GroupNodes.Add(Node, NewNode)
            Else
                If UserInfo.EmpSeqNo = MyInfo.EmpSeqNo Then Continue For
                If IsOffLineFind = False And UserInfo.LoginState = 0 Then Continue For

                ' In the online-only view an offline colleague's node is not in the tree, so the
                ' group comes from the colleague's record, not from the node.
                NewNode = New TreeNode(Node.Text, UserInfo.LoginState + 2, UserInfo.LoginState + 2)
                NewNode.Tag = UserInfo
                NewNode.ToolTipText = Node.ToolTipText
                NewNode.Checked = (Array.IndexOf(PreList, UserInfo.EmpSeqNo) > -1)

                If UserInfo.CompanyGroupNode IsNot Nothing AndAlso GroupNodes.TryGetValue(UserInfo.CompanyGroupNode, ParentNode) Then
                    ParentNode.Nodes.Add(NewNode)
                Else
                    UserTree.Nodes.Add(NewNode)
                End If
            End If
        Next

        UserTree.ExpandAll()
        If UserTree.Nodes.Count > 0 Then UserTree.Nodes(0).EnsureVisible()
        UserTree.EndUpdate()

    End Sub

    '//그룹을 체크하면 하위 사원 모두 체크
    Private Sub UserTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles UserTree.AfterCheck

        ' Checks set from code come back with TreeViewAction.Unknown and are not passed on again.
        If e.Action <> TreeViewAction.Unknown Then
            CheckChildren(e.Node, e.Node.Checked)
        End If

    End Sub

    Private Sub CheckChildren(ByVal Node As TreeNode, ByVal Checked As Boolean)

        For Each ChildNode As TreeNode In Node.Nodes
            ChildNode.Checked = Checked
            CheckChildren(ChildNode, Checked)
        Next

    End Sub

    '//선택된 사원 목록 (EmpSeqNo & Chr(3) ...)
    Private Function GetCheckedUserList(ByVal Nodes As TreeNodeCollection) As String
        Dim Result As String = ""

        For Each Node As TreeNode In Nodes
            If Node.Checked = True AndAlso Node.Tag IsNot Nothing Then
                Result &= CType(Node.Tag, UserInfoType).EmpSeqNo & Chr(3)
            End If
            Result &= GetCheckedUserList(Node.Nodes)
        Next

        Return Result
    End Function

    '//키보드 입력
    Private Sub Form_UserList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    '//-----------------[확인]-----------------//
    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.Click

        MemoSendUserList = GetCheckedUserList(UserTree.Nodes)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Ok_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseEnter

        Ok_Button.Image = Resource_Messenger.사원리스트_확인_흐림

    End Sub

    Private Sub Ok_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseLeave

        Ok_Button.Image = Resource_Messenger.사원리스트_확인

    End Sub

    '//-----------------[취소]-----------------//
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.Close()

    End Sub

    Private Sub Cancel_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.MouseEnter

        Cancel_Button.Image = Resource_Messenger.사원리스트_취소_흐림

    End Sub

    Private Sub Cancel_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.MouseLeave

        Cancel_Button.Image = Resource_Messenger.사원리스트_취소

    End Sub

    '//-----------------[닫기]-----------------//
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown

        PictureBox_Close.Image = Resource_Messenger.닫기3

    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover

        PictureBox_Close.Image = Resource_Messenger.닫기2

    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave

        PictureBox_Close.Image = Resource_Messenger.닫기1

    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp

        PictureBox_Close.Image = Resource_Messenger.닫기1

        Me.Close()

    End Sub

    '//-----------------[드레그]-----------------//
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove

        If e.Button = MouseButtons.Left Then

            ControlDrag(Me.Handle)

        End If

    End Sub

End Class
