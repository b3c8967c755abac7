Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "트리 메뉴 (PopupMenu)"
    ''' <summary>
    ''' A release of the mouse on the organisation chart: the tree menu follows the selection, and
    ''' the right button shows it.
    ''' </summary>
    Private Sub CompanyTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseUp
        TreeMouseUp(CompanyTree, e)
    End Sub

    Private Sub PrivateTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivateTree.MouseUp
        TreeMouseUp(PrivateTree, e)
    End Sub

    ''' <summary>
    ''' A right click on a node that is not selected selects it alone first (a right click inside
    ''' a multi-selection keeps it). The items of both menus are then enabled for the selection,
    ''' and the right button shows PopupMenu where the mouse is.
    ''' </summary>
    Private Sub TreeMouseUp(ByVal Tree As ExtensionTreeview, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            Dim Node As TreeNode = Tree.GetNodeAt(e.X, e.Y)
            If Node IsNot Nothing AndAlso Not Tree.SelectedNodes.Contains(Node) Then Tree.SelectedNode = Node
        End If

        SetTreeMenus()

        If e.Button = MouseButtons.Right AndAlso MyInfo.LoginFlag Then
            PopupMenu.Show(Tree, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Enables the tree commands of PopupMenu and MainMenu for what is selected in the visible
    ''' tree: chat and memo for colleagues other than oneself or a group (a group chat), file
    ''' sending for one colleague, the profile for colleagues; on the organisation chart adding the
    ''' selected colleagues to a private group, on the private tree renaming and deleting one
    ''' group and removing friends.
    ''' </summary>
    Public Sub SetTreeMenus()
        Dim Tree As ExtensionTreeview = If(CompanyTree.Visible, CompanyTree, If(PrivateTree.Visible, PrivateTree, Nothing))
        Dim Users, Others, Groups As Integer
        Dim Info As UserInfoType

        If Tree IsNot Nothing Then
            For Each Node As TreeNode In Tree.SelectedNodes
                If Node.TreeView IsNot Tree OrElse Node.Tag Is Nothing Then Continue For
                Info = CType(Node.Tag, UserInfoType)
                If Mid(Info.LoginID, 1, 1) = "U" Then
                    Users += 1
                    If Info.EmpSeqNo <> MyInfo.EmpSeqNo Then Others += 1
                ElseIf Mid(Info.LoginID, 1, 1) = "G" Then
                    Groups += 1
                End If
            Next
        End If

        Dim HasPrivateGroup As Boolean = PrivateTreeNodeList.Cast(Of TreeNode).Any(Function(n) Mid(CType(n.Tag, UserInfoType).LoginID, 1, 1) = "G")

        PopupMenu_쪽지보내기.Enabled = Others > 0 OrElse Groups > 0
        PopupMenu_대화하기.Enabled = Others > 0 OrElse Groups > 0
        PopupMenu_파일보내기.Enabled = Others > 0 OrElse Groups > 0
        PopupMenu_프로필.Enabled = Users > 0
        PopupMenu_그룹전체열기.Enabled = Tree IsNot Nothing
        PopupMenu_그룹전체닫기.Enabled = Tree IsNot Nothing
        PopupMenu_모든사원보기.Enabled = MyInfo.LoginFlag
        PopupMenu_접속한사원만보기.Enabled = MyInfo.LoginFlag

        If Tree Is CompanyTree Then
            PopupMenu_친구추가.Enabled = Others > 0 AndAlso HasPrivateGroup
            MainMenu_친구추가.Enabled = PopupMenu_친구추가.Enabled
            PopupMenu_그룹추가.Enabled = False
            MainMenu_그룹추가.Enabled = False
            PopupMenu_친구삭제.Enabled = False
            MainMenu_친구삭제.Enabled = False
            PopupMenu_그룹이름변경.Enabled = False
            MainMenu_그룹이름변경.Enabled = False
            PopupMenu_그룹삭제.Enabled = False
            MainMenu_그룹삭제.Enabled = False
        ElseIf Tree Is PrivateTree Then
            PopupMenu_친구추가.Enabled = False
            PopupMenu_그룹추가.Enabled = True
            MainMenu_그룹추가.Enabled = True
            PopupMenu_친구삭제.Enabled = Users > 0 AndAlso Groups = 0
            MainMenu_친구삭제.Enabled = PopupMenu_친구삭제.Enabled
            PopupMenu_그룹이름변경.Enabled = Groups = 1 AndAlso Users = 0
            MainMenu_그룹이름변경.Enabled = PopupMenu_그룹이름변경.Enabled
            PopupMenu_그룹삭제.Enabled = Groups = 1 AndAlso Users = 0
            MainMenu_그룹삭제.Enabled = PopupMenu_그룹삭제.Enabled
        End If
    End Sub

    ''' <summary>A selection made with the keys enables the menus as a click does.</summary>
    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterSelect, PrivateTree.AfterSelect
        If CType(sender, Control).Visible Then SetTreeMenus()
    End Sub

    ''' <summary>그룹 전체 열기: every group of the visible tree is expanded.</summary>
    Private Sub PopupMenu_그룹전체열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹전체열기.Click
        Dim Tree As TreeView = VisibleTree()
        If Tree Is Nothing Then Exit Sub
        Tree.BeginUpdate()
        Tree.ExpandAll()
        Tree.EndUpdate()
        If Tree.SelectedNode IsNot Nothing Then Tree.SelectedNode.EnsureVisible()
    End Sub

    ''' <summary>그룹 전체 닫기: every group of the visible tree is collapsed.</summary>
    Private Sub PopupMenu_그룹전체닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹전체닫기.Click
        Dim Tree As TreeView = VisibleTree()
        If Tree Is Nothing Then Exit Sub
        Tree.BeginUpdate()
        Tree.CollapseAll()
        Tree.EndUpdate()
    End Sub

    Private Function VisibleTree() As ExtensionTreeview
        If CompanyTree.Visible Then Return CompanyTree
        If PrivateTree.Visible Then Return PrivateTree
        If FavoriteTree.Visible Then Return FavoriteTree
        Return Nothing
    End Function
#End Region

#Region "조직도 끌어놓기"
    ''' <summary>
    ''' The organisation chart takes no drop of its own colleagues: dropped back on it, the
    ''' selection the drag started from is restored and nothing changes.
    ''' </summary>
    Private Sub CompanyTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles CompanyTree.DragDrop
        e.Effect = DragDropEffects.None
        UserSelectMoveLeave(CompanyTree)
    End Sub

    ''' <summary>Leaving the chart during a drag puts the selection back on the dragged node.</summary>
    Private Sub CompanyTree_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompanyTree.MouseLeave
        UserSelectMoveLeave(CompanyTree)
    End Sub
#End Region

#Region "즐겨찾기 열기"
    ''' <summary>
    ''' A double click on a link of the favourites opens its address (the node's Tag holds the
    ''' title as "U"-LoginID and the address as LoginName, Form_Main.6.vb ResultLink).
    ''' </summary>
    Private Sub FavoriteTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoriteTree.MouseDoubleClick
        Dim Node As TreeNode = FavoriteTree.GetNodeAt(e.X, e.Y)
        If Node Is Nothing Then Node = FavoriteTree.SelectedNode
        If Node Is Nothing OrElse Node.Tag Is Nothing Then Exit Sub

        Dim Info As UserInfoType = CType(Node.Tag, UserInfoType)
        If Mid(Info.LoginID, 1, 1) <> "U" OrElse Trim(Info.LoginName) = "" Then Exit Sub

        Dim Address As String = Trim(Info.LoginName)
        If Not Address.Contains("://") Then Address = "http://" & Address
        Try
            ShellOpen(Address)
        Catch ex As Exception
            ShowMessageBox(Me, "메디통 메신저", "바로가기를 열 수 없습니다.\n" & Address, ex.Message, True)
        End Try
    End Sub
#End Region

#Region "프로필 사진"
    ''' <summary>The photo Form_Profile sent with CB, shown in MyImage when the CB reply is 1.</summary>
    Public PendingProfileImage As Image
#End Region

#Region "자동 자리비움"
    ''' <summary>Whole minutes without a key or mouse action, counted by WaitTimer.</summary>
    Private IdleMinutes As Integer

    ''' <summary>
    ''' Every 50 ms while auto-away is set: a key or a mouse move restarts the idle count (and
    ''' WaitTimer), and ends an away state the timer itself set (TimerWaitFlag), back to 온라인.
    ''' </summary>
    Private Sub StateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateTimer.Tick
        If Not MyInfo.LoginFlag Then Exit Sub

        Dim Active As Boolean = KeyBoardCheck()
        If MouseCheck() Then Active = True

        If Active Then
            IdleMinutes = 0
            WaitTimer.Stop()
            WaitTimer.Start()
            If TimerWaitFlag Then
                TimerWaitFlag = False
                MyStateProcess(1)
            End If
        ElseIf Not WaitTimer.Enabled Then
            IdleMinutes = 0
            WaitTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Every minute without activity: after WaitFlagMinute of them an 온라인 user turns 자리비움
    ''' (sent as AE2), marked as the timer's doing so that activity turns it back.
    ''' </summary>
    Private Sub WaitTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitTimer.Tick
        If Not MyInfo.LoginFlag OrElse Not EnvironmentInfo.WaitFlag Then
            WaitTimer.Stop()
            Exit Sub
        End If

        IdleMinutes += 1
        If IdleMinutes >= EnvironmentInfo.WaitFlagMinute AndAlso MyInfo.LoginState = 1 AndAlso Not TimerWaitFlag Then
            TimerWaitFlag = True
            MyStateProcess(2, True)
        End If
    End Sub
#End Region

End Class
