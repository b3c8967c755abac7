Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "트리메뉴처리"
    ''' <summary>
    ''' Adds the selected organisation-chart users to the group whose UserInfoType sits in the
    ''' clicked menu item's Tag. Nodes whose LoginID starts with "U" are users; the rest of that
    ''' LoginID is the login name. Each add is sent to the server as one "AN" message: group
    ''' LoginID, Stx, EmpSeqNo, Stx, login name without the prefix. The tree is not changed here.
    ''' </summary>
    Private Sub MainMenu_친구추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_친구추가.Click
        Dim Send_Code As New System.Text.StringBuilder
        Dim groupInfo As UserInfoType
        Dim strKeep As String = ""
        Dim selectInfo As UserInfoType
        Dim i As Integer

        ' sender is late-bound, so a sender whose Tag holds no UserInfoType fails at this cast.
        groupInfo = CType(sender.tag, UserInfoType)

        If groupInfo.LoginID = "" Then Exit Sub
        If CompanyTree.SelectedNode Is Nothing Then Exit Sub

        ' A single selection compares the login name without its prefix with MyInfo.LoginID. A
        ' multi-selection instead skips the user's own node by matching EmpSeqNo.
        If CompanyTree.SelectedNodes.Count = 1 Then
            selectInfo = CType(CompanyTree.SelectedNode.Tag, UserInfoType)

            ' Group and department nodes fail this prefix test, so selecting one of them sends
            ' nothing.
            If Mid(selectInfo.LoginID, 1, 1) = "U" Then
                If Mid(selectInfo.LoginID, 2) = MyInfo.LoginID Then
                    ShowMessageBox(Me, "누리 메신저", "내 자신은 친구로 추가할 수 없습니다.", "", True)
                Else
                    If ShowQuestionBox("누리 메신저", "[" & selectInfo.Position & "] " & selectInfo.LoginName & " 님을\n" & groupInfo.LoginName & " 그룹에 추가하시겠습니까?", False) = True Then
                        Send_Code.Append("AN" & groupInfo.LoginID & ChrW(2) & selectInfo.EmpSeqNo & ChrW(2) & Mid(selectInfo.LoginID, 2))
                        SendData(Send_Code.ToString)
                    End If
                End If
            End If
        ElseIf CompanyTree.SelectedNodes.Count > 1 Then

            Dim oNode As TreeNode

            ' Each eligible user adds one AN message ending in Del, so Send_Code becomes a
            ' Del-separated batch. i counts these users, and strKeep keeps the name of the first
            ' one for the prompt.
            For Each oNode In CompanyTree.SelectedNodes
                selectInfo = CType(oNode.Tag, UserInfoType)

                If Mid(selectInfo.LoginID, 1, 1) = "U" AndAlso selectInfo.EmpSeqNo <> MyInfo.EmpSeqNo Then
                    i = i + 1
                    If i = 1 Then
                        strKeep = "[" & selectInfo.Position & "] " & selectInfo.LoginName
                    End If

                    Send_Code.Append("AN" & groupInfo.LoginID & ChrW(2) & selectInfo.EmpSeqNo & ChrW(2) & Mid(selectInfo.LoginID, 2) & ChrW(127))
                End If
            Next

            ' The prompt and the sends only happen when at least one eligible user was
            ' collected. For example, three users plus the user's own node gives i = 3 and a
            ' prompt naming the first user plus 2 others.
            If i > 0 Then
                If ShowQuestionBox("누리 메신저", strKeep & If(i > 1, " 님 외에 " & (i - 1) & " 명을\n", " 님을\n") & groupInfo.LoginName & " 그룹에 추가하시겠습니까?", False) = True Then
                    ' The batch always ends in Del, so Split yields a trailing empty element. The
                    ' <> "" test skips it, and each member goes out as its own SendData call.
                    Dim Data() As String = Split(Send_Code.ToString, ChrW(127))
                    Dim strMember As String
                    Dim j As Integer
                    For j = 0 To Data.Length - 1
                        strMember = Data(j)
                        If strMember <> "" Then
                            SendData(strMember)
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves a user node into a personal group when it is dropped on a node whose LoginID starts
    ''' with "G". The node is rebuilt under the target group. Both groups' "name (online/total)"
    ''' labels are recounted, and the move is reported to the server as an "AP" message. Drops on
    ''' user nodes or on empty space do nothing.
    ''' </summary>
    Private Sub PrivateTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragDrop
        Dim Send_Code As String = ""
        Dim selectInfo, dragInfo, targetInfo, senderInfo, nodeInfo As UserInfoType
        Dim NewTargetTreeNode, sourceTargetNode, dragNode, dragParentNode, targetNode As TreeNode
        Dim strStatus As String

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            ' The drop point arrives in screen coordinates and must be converted to tree client
            ' coordinates before the hit test.
            targetNode = PrivateTree.GetNodeAt(PrivateTree.PointToClient(New Point(e.X, e.Y)))

            If targetNode Is Nothing Then Exit Sub

            selectInfo = CType(targetNode.Tag, UserInfoType)

            If Mid(selectInfo.LoginID, 1, 1) = "G" Then
                '/// 추가하려는 그룹 Object
                targetInfo = CType(DragTreeNode.Tag, UserInfoType)

                '/// 현재 노드에 같은 사원이 있는지 체크
                For Each sourceTargetNode In targetNode.Nodes
                    ' DragTreeNode was recorded by PrivateTree_ItemDrag. A match here also covers
                    ' dropping a member back onto its own group, since its own node is among the
                    ' children.
                    senderInfo = CType(sourceTargetNode.Tag, UserInfoType)

                    If senderInfo.LoginID = targetInfo.LoginID Then Exit Sub
                Next

                '/// 드래그 시작한 Node
                dragParentNode = DragTreeNode.Parent
                ' The source parent must be read before dragNode.Remove() below, because a removed
                ' node no longer has a Parent to recount.
                dragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                '/// 드래그한 Node 에서 Parent와 Group Infomation 을 추출
                '/// 새로운 TreeNode를 생성하면서 추가하려는 그룹을 기준으로 추가한다.

                dragInfo = CType(dragNode.Tag, UserInfoType)

                '/// 접속상태 Text 변경
                Select Case dragInfo.LoginState
                    ' LoginState 0 to 6 maps to the same presence values that the status menu
                    ' handlers pass to MyStateProcess. Any other value leaves strStatus unset, and
                    ' the label then ends with a blank suffix.
                    Case 0
                        strStatus = ""
                    Case 1
                        strStatus = "[온라인]"
                    Case 2
                        strStatus = "[자리비움]"
                    Case 3
                        strStatus = "[다른 작업 중]"
                    Case 4
                        strStatus = "[통화 중]"
                    Case 5
                        strStatus = "[회의 중]"
                    Case 6
                        strStatus = "[외근 중]"
                End Select


                ' The label format is "[Position] Name (NickName) [status]", with the nickname
                ' part omitted when it is empty.
                If dragInfo.NickName = "" Then
                    NewTargetTreeNode = targetNode.Nodes.Add("[" & dragInfo.Position & "] " & dragInfo.LoginName & " " & strStatus)
                Else
                    NewTargetTreeNode = targetNode.Nodes.Add("[" & dragInfo.Position & "] " & dragInfo.LoginName & " (" & dragInfo.NickName & ") " & strStatus)
                End If

                With NewTargetTreeNode
                    .Tag = dragInfo
                    ' Presence icons start at image index 2, so LoginState 0 uses image 2 and
                    ' state 6 uses image 8.
                    .ImageIndex = dragInfo.LoginState + 2
                    .SelectedImageIndex = dragInfo.LoginState + 2
                End With

                ' The old node is discarded rather than moved, and the new node carries the same
                ' UserInfoType.
                dragNode.Remove()

                ' PrivateTreeNodeList is what SearchButton_Click walks, so it must track the node
                ' that is now in the tree.
                PrivateTreeNodeList.Remove(dragNode)
                PrivateTreeNodeList.Add(NewTargetTreeNode)

                '/// 그룹 정보 재계산
                targetInfo = CType(dragParentNode.Tag, UserInfoType)
                ' senderInfo is taken from the new node so that its EmpSeqNo goes into the AP
                ' message. targetInfo now holds the source group.
                senderInfo = CType(NewTargetTreeNode.Tag, UserInfoType)

                targetNode.ExpandAll()

                ' The counts are rebuilt from the remaining children rather than adjusted by one.
                ' Any child with LoginState above 0 counts as online.
                dragInfo = CType(dragParentNode.Tag, UserInfoType)
                dragInfo.TotalCount = 0
                dragInfo.LoginCount = 0

                For Each sourceTargetNode In dragParentNode.Nodes
                    nodeInfo = CType(sourceTargetNode.Tag, UserInfoType)
                    dragInfo.TotalCount = dragInfo.TotalCount + 1

                    If nodeInfo.LoginState > 0 Then dragInfo.LoginCount = dragInfo.LoginCount + 1
                Next

                ' For example, 2 of 5 members online gives "Name (2/5)". A group left empty shows
                ' just its name.
                If dragInfo.TotalCount > 0 Then
                    dragParentNode.Text = dragInfo.LoginName & " (" & dragInfo.LoginCount & "/" & dragInfo.TotalCount & ")"
                Else
                    dragParentNode.Text = dragInfo.LoginName
                End If

                ' The updated info is stored back in Tag so that the stored counts agree with the
                ' label.
                dragParentNode.Tag = dragInfo

                ' The same recount is done for the target group, which now includes the new node.
                selectInfo = CType(targetNode.Tag, UserInfoType)
                selectInfo.TotalCount = 0
                selectInfo.LoginCount = 0

                For Each sourceTargetNode In targetNode.Nodes
                    nodeInfo = CType(sourceTargetNode.Tag, UserInfoType)
                    selectInfo.TotalCount = selectInfo.TotalCount + 1

                    If nodeInfo.LoginState > 0 Then selectInfo.LoginCount = selectInfo.LoginCount + 1
                Next

                If selectInfo.TotalCount > 0 Then
                    targetNode.Text = selectInfo.LoginName & " (" & selectInfo.LoginCount & "/" & selectInfo.TotalCount & ")"
                Else
                    targetNode.Text = selectInfo.LoginName
                End If

                targetNode.Tag = selectInfo

                '/// 서버로 변경 내용 전송
                '// APGroupID ChrW(2) sourceEmpSeqNo ChrW(2) targetEmpSeqNo  
                Send_Code = "AP" & Mid(targetInfo.LoginID, 2) & ChrW(2) & senderInfo.EmpSeqNo & ChrW(2) & Mid(selectInfo.LoginID, 2)
                ' The AP message carries the source group's ID and the target group's ID, both
                ' without their "G" prefix, with the member's EmpSeqNo between them.
                SendData(Send_Code)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Plain text data is offered as Copy. Anything else, including a tree node, is offered as
    ''' Move, which matches the Move effect started in ItemDrag.
    ''' </summary>
    Private Sub PrivateTree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragEnter
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    ''' <summary>
    ''' While a node is dragged, the group under the cursor is selected so that it highlights as the
    ''' drop target. User nodes and empty space leave the selection as it is.
    ''' </summary>
    Private Sub PrivateTree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragOver
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            e.Effect = DragDropEffects.Copy
        Else
            Dim TargetPoint As Point
            Dim targetNode As TreeNode
            Dim selectedInfo As UserInfoType


            TargetPoint = PrivateTree.PointToClient(New Point(e.X, e.Y))
            targetNode = PrivateTree.GetNodeAt(TargetPoint) '커서가 위치할 node를 가져온다

            If targetNode Is Nothing Then Exit Sub

            selectedInfo = CType(targetNode.Tag, UserInfoType)

            If Mid(selectedInfo.LoginID, 1, 1) = "G" Then
                ' The selection is only reassigned when it changes, which avoids re-selecting the
                ' same node on every DragOver event.
                If PrivateTree.SelectedNode IsNot PrivateTree.GetNodeAt(TargetPoint) Then
                    PrivateTree.SelectedNode = PrivateTree.GetNodeAt(TargetPoint)
                End If
            End If
        End If
    End Sub

    Private Sub PrivateTree_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrivateTree.DragLeave
        UserSelectMoveLeave(PrivateTree)
    End Sub

    ''' <summary>
    ''' Undoes the drop-target selection DragOver made: the dragged node is selected again.
    ''' </summary>
    Private Sub UserSelectMoveLeave(ByVal TreeView As ExtensionTreeview)
        If DragTreeNode IsNot Nothing AndAlso DragTreeNode.TreeView Is TreeView Then
            TreeView.SelectedNode = DragTreeNode
        End If
    End Sub

    ''' <summary>
    ''' Only user nodes ("U" prefix) can start a drag, so groups themselves cannot be moved.
    ''' </summary>
    Private Sub PrivateTree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles PrivateTree.ItemDrag
        Dim selectInfo As UserInfoType

        selectInfo = CType(CType(e.Item, TreeNode).Tag, UserInfoType)

        If Mid(selectInfo.LoginID, 1, 1) = "U" Then
            ' This shared field is what PrivateTree_DragDrop later uses for the duplicate check
            ' and the source group.
            DragTreeNode = CType(e.Item, TreeNode)
            Me.DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    ''' <summary>
    ''' Dragging from the organisation chart carries the selected colleagues as EmpSeqNos, each
    ''' followed by ChrW(3): the text the chat window (invite) and the memo window (recipients) take
    ''' as a drop.
    ''' </summary>
    Private Sub CompanyTree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles CompanyTree.ItemDrag
        Dim UserList As String

        If Not CompanyTree.SelectedNodes.Contains(CType(e.Item, TreeNode)) Then CompanyTree.SelectedNode = CType(e.Item, TreeNode)

        UserList = GetSelectList(CompanyTree, False)
        If UserList.Length > 0 Then
            Me.DoDragDrop(UserList, DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' The settings dialog opens modally on its first tab, and only when it is not already showing.
    ''' </summary>
    Private Sub PopupMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub PopupMenu_그룹추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹추가.Click
        MainMenu_그룹추가_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Starts an in-place rename of the selected personal group.
    ''' </summary>
    Private Sub PopupMenu_그룹이름변경_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹이름변경.Click
        Dim selectInfo As UserInfoType

        If PrivateTree.SelectedNode Is Nothing Then Exit Sub

        selectInfo = CType(PrivateTree.SelectedNode.Tag, UserInfoType)

        If Mid(selectInfo.LoginID, 1, 1) = "G" Then
            PrivateTree.LabelEdit = True

            If PrivateTree.SelectedNode.IsEditing = False Then
                ' The label normally ends in " (online/total)". It is reset to the bare group name
                ' so that the user edits only the name.
                PrivateTree.SelectedNode.Text = selectInfo.LoginName
                PrivateTree.SelectedNode.BeginEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, sends "AK" plus the group ID without its "G" prefix. Nothing is removed
    ''' from the tree in this handler.
    ''' </summary>
    Private Sub PopupMenu_그룹삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹삭제.Click
        Dim selectInfo As UserInfoType
        Dim Send_Code As String

        If PrivateTree.SelectedNode Is Nothing Then Exit Sub

        selectInfo = CType(PrivateTree.SelectedNode.Tag, UserInfoType)

        If Mid(selectInfo.LoginID, 1, 1) = "G" Then
            If ShowQuestionBox("누리 메신저", "" & selectInfo.LoginName & "\n그룹을 목록에서 삭제하시겠습니까?", False) = True Then
                Send_Code = "AK" & Mid(selectInfo.LoginID, 2)
                SendData(Send_Code)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the organisation chart to show all employees and saves that choice under
    ''' TreeViewUserType in the registry.
    ''' </summary>
    Private Sub PopupMenu_모든사원보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_모든사원보기.Click
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "TreeViewUserType", True)

        ' When this item is already checked, only the other option is unchecked and nothing is
        ' sent. The "AG" request goes out only when the view actually changes.
        If PopupMenu_모든사원보기.Checked = True Then
            PopupMenu_접속한사원만보기.Checked = False
        Else
            PopupMenu_모든사원보기.Checked = True
            PopupMenu_접속한사원만보기.Checked = False
            TreeViewUserType = PopupMenu_모든사원보기.Checked
            Dim Send_Code As String

            Send_Code = "AG"
            SendData(Send_Code)
        End If
    End Sub

    ''' <summary>
    ''' This is the counterpart that shows only logged-in employees. It saves False and sends "AG"
    ''' only when switching from the other mode.
    ''' </summary>
    Private Sub PopupMenu_접속한사원만보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_접속한사원만보기.Click
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "TreeViewUserType", False)

        If PopupMenu_접속한사원만보기.Checked = True Then
            PopupMenu_모든사원보기.Checked = False
        Else
            PopupMenu_접속한사원만보기.Checked = True
            PopupMenu_모든사원보기.Checked = False
            ' TreeViewUserType takes the state of the all-employees item, which was just
            ' unchecked, so it becomes False.
            TreeViewUserType = PopupMenu_모든사원보기.Checked
            Dim Send_Code As String

            Send_Code = "AG"
            SendData(Send_Code)
        End If
    End Sub

    ''' <summary>
    ''' Each presence handler is shared by the main, mini and tray menus, and passes the state
    ''' number used in the drag-drop status map (1 online up to 6 out of office).
    ''' </summary>
    Private Sub MainMenu_온라인_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_온라인.Click, MiniPopupMenu_온라인.Click, TrayPopupMenu_온라인.Click
        MyStateProcess(1, False)
    End Sub

    Private Sub MainMenu_자리비움_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_자리비움.Click, MiniPopupMenu_자리비움.Click, TrayPopupMenu_자리비움.Click
        MyStateProcess(2, False)
    End Sub

    Private Sub MainMenu_다른작업중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_다른작업중.Click, MiniPopupMenu_다른작업중.Click, TrayPopupMenu_다른작업중.Click
        MyStateProcess(3, False)
    End Sub

    Private Sub MainMenu_통화중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_통화중.Click, MiniPopupMenu_통화중.Click, TrayPopupMenu_통화중.Click
        MyStateProcess(4, False)
    End Sub

    Private Sub MainMenu_회의중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_회의중.Click, MiniPopupMenu_회의중.Click, TrayPopupMenu_회의중.Click
        MyStateProcess(5, False)
    End Sub

    Private Sub MainMenu_외근중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_외근중.Click, MiniPopupMenu_외근중.Click, TrayPopupMenu_외근중.Click
        MyStateProcess(6, False)
    End Sub
#End Region

    ''' <summary>
    ''' Folder icons swap with expansion: image 1 when collapsed and image 0 when expanded.
    ''' </summary>
    Private Sub CompanyTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCollapse
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub CompanyTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    ''' <summary>
    ''' The box shows placeholder text while unfocused. It is cleared on every focus, so any earlier
    ''' query is lost too.
    ''' </summary>
    Private Sub SearchTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.GotFocus
        SearchTextBox.Text = ""
    End Sub

    Private Sub SearchTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Restores the placeholder that matches whichever tree is visible, using the same texts as the
    ''' tab-switch handlers.
    ''' </summary>
    Private Sub SearchTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.LostFocus
        If CompanyTree.Visible Then
            SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
        ElseIf PrivateTree.Visible Then
            SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
        ElseIf FavoriteTree.Visible Then
            SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
        End If
    End Sub

    ''' <summary>
    ''' Shows the organisation chart and disables every friend and group command, because those act
    ''' only on the personal tree.
    ''' </summary>
    Private Sub Picture_Company_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_Company.Click
        Label_GroupToggle.Text = "개인그룹을 표시하려면 여기를 클릭하세요."
        Picture_Company.Image = Resource_Messenger.메인화면_조직도활성화버튼
        Picture_Private.Image = Resource_Messenger.메인화면_그룹비활성화버튼
        Picture_Favorite.Image = Resource_Messenger.메인화면_즐겨찾기비활성화버튼
        CompanyTree.Visible = True
        PrivateTree.Visible = False
        FavoriteTree.Visible = False

        MainMenu_친구추가.Enabled = False
        MainMenu_친구삭제.Enabled = False
        MainMenu_그룹추가.Enabled = False
        MainMenu_그룹이름변경.Enabled = False
        MainMenu_그룹삭제.Enabled = False

        PopupMenu_친구추가.Enabled = False
        PopupMenu_친구삭제.Enabled = False
        PopupMenu_그룹추가.Enabled = False
        PopupMenu_그룹이름변경.Enabled = False
        PopupMenu_그룹삭제.Enabled = False

        CompanyTree.Focus()

        SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
    End Sub

    ''' <summary>
    ''' Shows the personal groups. Adding friends and groups is enabled, while delete and rename
    ''' start disabled.
    ''' </summary>
    Private Sub Picture_Private_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_Private.Click
        Label_GroupToggle.Text = "즐겨찾기를 표시하려면 여기를 클릭하세요."
        Picture_Company.Image = Resource_Messenger.메인화면_조직도비활성화버튼
        Picture_Private.Image = Resource_Messenger.메인화면_그룹활성화버튼
        Picture_Favorite.Image = Resource_Messenger.메인화면_즐겨찾기비활성화버튼
        PrivateTree.Visible = True
        CompanyTree.Visible = False
        FavoriteTree.Visible = False

        MainMenu_친구추가.Enabled = True
        MainMenu_친구삭제.Enabled = False
        MainMenu_그룹추가.Enabled = True
        MainMenu_그룹이름변경.Enabled = False
        MainMenu_그룹삭제.Enabled = False

        PopupMenu_친구추가.Enabled = True
        PopupMenu_친구삭제.Enabled = False
        PopupMenu_그룹추가.Enabled = True
        PopupMenu_그룹이름변경.Enabled = False
        PopupMenu_그룹삭제.Enabled = False

        PrivateTree.Focus()

        SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
    End Sub

    ''' <summary>
    ''' Shows the favourites tree. The menu Enabled states are left as the previous tab set them.
    ''' </summary>
    Private Sub Picture_Favorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture_Favorite.Click
        Label_GroupToggle.Text = "회사그룹을 표시하려면 여기를 클릭하세요."
        Picture_Company.Image = Resource_Messenger.메인화면_조직도비활성화버튼
        Picture_Private.Image = Resource_Messenger.메인화면_그룹비활성화버튼
        Picture_Favorite.Image = Resource_Messenger.메인화면_즐겨찾기활성화버튼
        FavoriteTree.Visible = True
        PrivateTree.Visible = False
        CompanyTree.Visible = False

        FavoriteTree.Focus()

        SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
    End Sub

    ''' <summary>
    ''' Shows the view the label names: company → private → favourites → company. Ctrl+Tab calls
    ''' it with Nothing for both arguments.
    ''' </summary>
    Private Sub Label_GroupToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_GroupToggle.Click
        If CompanyTree.Visible Then
            Picture_Private_Click(sender, e)
        ElseIf PrivateTree.Visible Then
            Picture_Favorite_Click(sender, e)
        Else
            Picture_Company_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selects and scrolls to the first node of the visible tree whose label contains the search
    ''' text. It always starts from the beginning, so repeating a search lands on the same node.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim objNode As TreeNode

        If TreePanel.Visible = True Then
            If CompanyTree.Visible Then
                For Each objNode In CompanyTreeNodeList.Values
                    ' InStr returns a position from 1 when the text is found and 0 when it is not.
                    ' An empty search string matches the first non-empty label.
                    If InStr(objNode.Text, SearchTextBox.Text) > 0 Then
                        CompanyTree.SelectedNode = objNode
                        CompanyTree.SelectedNode.EnsureVisible()
                        CompanyTree.Focus()

                        Exit For
                    End If
                Next
            ElseIf PrivateTree.Visible Then
                For Each objNode In PrivateTreeNodeList
                    If InStr(objNode.Text, SearchTextBox.Text) > 0 Then
                        PrivateTree.SelectedNode = objNode
                        PrivateTree.SelectedNode.EnsureVisible()
                        PrivateTree.Focus()

                        Exit For
                    End If
                Next
            ElseIf FavoriteTree.Visible Then
                For Each objNode In FavoriteTreeNodeList
                    If InStr(objNode.Text, SearchTextBox.Text) > 0 Then
                        FavoriteTree.SelectedNode = objNode
                        FavoriteTree.SelectedNode.EnsureVisible()
                        FavoriteTree.Focus()

                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logout from the mini menu and the tray menu both go through LogoutProcess.
    ''' </summary>
    Private Sub MiniPopupMenu_로그아웃_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_로그아웃.Click, TrayPopupMenu_로그아웃.Click
        LogoutProcess()
    End Sub

    ''' <summary>
    ''' Opens the configured URL with the default handler. Any exception from Process.Start is
    ''' swallowed, so a bad address fails silently.
    ''' </summary>
    Private Sub MainMenu_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        Try
            ShellOpen(CompanyWebSite)
        Catch
            Exit Try
        End Try
    End Sub

    Private Sub MainMenu_그룹웨어가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹웨어가기.Click
        Try
            ShellOpen(GroupWareWebSite)
        Catch
            Exit Try
        End Try
    End Sub

    ''' <summary>
    ''' Requests the profiles of the selected users. It refuses while ErrorCount is above zero. If
    ''' the organisation chart is hidden, PrivateTree is used, even when favourites are showing.
    ''' </summary>
    Private Sub PopupMenu_프로필_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_프로필.Click
        If ErrorCount > 0 Then
            ShowMessageBox(Me, "누리 메신저", "현재 메신저 상태가 불안정합니다. 잠시후에 다시 시도해 주세요...111", "", True)
            Exit Sub
        End If

        Dim Send_Code As String
        Dim targetNode As TreeNode
        Dim targetTree As ExtensionTreeview

        If CompanyTree.Visible = True Then
            targetNode = CompanyTree.SelectedNode
            targetTree = CompanyTree
        Else
            targetNode = PrivateTree.SelectedNode
            targetTree = PrivateTree
        End If

        If targetNode Is Nothing Then Exit Sub

        Dim selectInfo As UserInfoType

        ' A single user node sends "AT" + EmpSeqNo + Stx + OfficeCode.
        If targetTree.SelectedNodes.Count = 1 Then
            selectInfo = CType(targetNode.Tag, UserInfoType)

            If Mid(selectInfo.LoginID, 1, 1) = "U" Then
                Send_Code = "AT" & selectInfo.EmpSeqNo & ChrW(2) & selectInfo.OfficeCode
                SendData(Send_Code)
            End If
        ElseIf targetTree.SelectedNodes.Count > 1 Then

            Dim oNode As TreeNode

            ' With several nodes selected, each one sends "AT" plus its LoginID without the
            ' prefix, and no check for the "U" prefix is made.
            For Each oNode In targetTree.SelectedNodes
                selectInfo = CType(oNode.Tag, UserInfoType)

                Send_Code = "AT" & Mid(selectInfo.LoginID, 2)
                SendData(Send_Code)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A double-click acts only when it falls within the node label's horizontal bounds, not on
    ''' blank space in the row. EnvironmentInfo.DoubleClickProcess 0 opens a chat window, and any
    ''' other value sends a note.
    ''' </summary>
    Private Sub CompanyTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseDoubleClick
        If ErrorCount > 0 Then
            ShowMessageBox(Me, "누리 메신저", "현재 메신저 상태가 불안정합니다. 잠시후에 다시 시도해 주세요...111", "", True)
            Exit Sub
        End If

        Dim tn As TreeNode = CompanyTree.GetNodeAt(e.X, e.Y)

        If tn IsNot Nothing Then
            Dim r As Rectangle = tn.Bounds

            ' GetNodeAt matches the whole row, so this bounds test is what restricts the action to
            ' the label itself.
            If e.X >= r.Left And e.X <= r.Right Then
                If EnvironmentInfo.DoubleClickProcess = 0 Then
                    ShowDialogWindow(False, False)
                Else
                    ProcessMemoSend(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same label hit test and DoubleClickProcess choice as the organisation chart, without the
    ''' ErrorCount check.
    ''' </summary>
    Private Sub PrivateTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivateTree.MouseDoubleClick
        Dim tn As TreeNode = PrivateTree.GetNodeAt(e.X, e.Y)

        If tn IsNot Nothing Then
            Dim r As Rectangle = tn.Bounds

            If e.X >= r.Left And e.X <= r.Right Then
                If EnvironmentInfo.DoubleClickProcess = 0 Then
                    ShowDialogWindow(False, False)
                Else
                    ProcessMemoSend(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The context menu passes True as the first argument, where the double-click paths pass False.
    ''' </summary>
    Private Sub PopupMenu_대화하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_대화하기.Click
        ShowDialogWindow(True, False)
    End Sub

    ''' <summary>
    ''' The file command of the context menu: the same chat window, with the file picker first.
    ''' </summary>
    Private Sub PopupMenu_파일보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_파일보내기.Click
        ShowDialogWindow(True, True)
    End Sub

    ''' <summary>
    ''' Restores the window from the tray, brings it to the front and puts focus on the LoginID
    ''' control.
    ''' </summary>
    Private Sub TrayIcon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.BringToFront()
        Me.Activate()
        LoginID.Focus()
    End Sub

    ''' <summary>
    ''' The note command from the context menu passes True, where the double-click path passes
    ''' False.
    ''' </summary>
    Private Sub PopupMenu_쪽지보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_쪽지보내기.Click
        ProcessMemoSend(True)
    End Sub
End Class
