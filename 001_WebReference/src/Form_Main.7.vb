Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the server's reply to a group rename: on success the new name is stored and shown,
    ''' on failure the old label is redrawn and the reason is shown.
    ''' </summary>
    Private Sub ResultPrivateGroupRename(ByVal ResultCode As String, ByVal Data As String)
        Dim PrivateNodes() As String
        Dim PrivateTreeNode As TreeNode
        Dim PrivateTreeNodeUserInfo As UserInfoType = New UserInfoType

        ' Data is split on the STX control character; field 0 is the group number and field 2 the
        ' new name, e.g. "7", x, "Sales" renames the node whose LoginID is "G7" to "Sales".
        PrivateNodes = Split(Data, vbStx)

        Select Case ResultCode
            ' Success: the list is searched for the group node, whose LoginID is "G" followed by
            ' the group number sent back by the server.
            Case "1"
                Try
                    For Each PrivateTreeNode In PrivateTreeNodeList
                        PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                        If PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0) Then

                            PrivateTreeNodeUserInfo.LoginName = PrivateNodes(2)
                            If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                                ' A group with members shows online and total counts, e.g.
                                ' LoginCount 3 and TotalCount 5 give "Sales (3/5)"; with
                                ' TotalCount 0 only the name is shown.
                                PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                            Else
                                PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName
                            End If

                            ' Stores the edited record back on the node, so later count and menu
                            ' rebuilds read the new name.
                            PrivateTreeNode.Tag = PrivateTreeNodeUserInfo
                            Exit For
                        End If
                    Next
                    ' Rebuilds the add-friend menus, whose item captions come from the group names
                    ' just changed.
                    ShowFriendAddMenu()
                Catch Ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "그룹 변경 처리 중 오류가 발생 했습니다.", Ex.ToString, True)
                End Try

            ' Failure, a group with the same name already exists. This case and codes 3, 4 and 9
            ' set the label again from the stored name, which is unchanged, so the node shows the
            ' name still on record before the message is displayed.
            Case "2"
                For Each PrivateTreeNode In PrivateTreeNodeList
                    PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                    If PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0) Then
                        If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                        Else
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox(Me, "메디통 메신저", "그룹명 변경을 실패 했습니다.\n같은 이름의 그룹이 이미 있습니다.", "", True)
            ' Failure, database update error; the label is reset as for code 2.
            Case "3"
                For Each PrivateTreeNode In PrivateTreeNodeList
                    PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                    If PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0) Then
                        If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                        Else
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox(Me, "메디통 메신저", "그룹명 변경을 실패 했습니다.\n서버오류: 데이터베이스 업데이트 오류", "", True)

            ' Failure, internal server error; the label is reset as for code 2.
            Case "4"
                For Each PrivateTreeNode In PrivateTreeNodeList
                    PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                    If PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0) Then
                        If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                        Else
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox(Me, "메디통 메신저", "그룹명 변경을 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)


            ' Failure, database connection error; the label is reset as for code 2. Any other code
            ' is ignored.
            Case "9"
                For Each PrivateTreeNode In PrivateTreeNodeList
                    PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                    If PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0) Then
                        If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                        Else
                            PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox(Me, "메디통 메신저", "그룹명 변경을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)
        End Select
    End Sub

    ''' <summary>
    ''' Handles the reply to a group delete; Data holds only the group number, matched against
    ''' LoginID "G" plus that number.
    ''' </summary>
    Private Sub ResultPrivateGroupDelete(ByVal ResultCode As String, ByVal Data As String)
        Dim PrivateTreeNode As TreeNode = Nothing
        Dim PrivateTreeNodeUserInfo As UserInfoType = New UserInfoType

        Select Case ResultCode
            Case "1"
                Try
                    For Each PrivateTreeNode In PrivateTreeNodeList
                        PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                        If PrivateTreeNodeUserInfo.LoginID = "G" & Data Then
                            ' The node is removed from both the tree and the list; Exit For
                            ' follows at once, because the list was changed inside its own For
                            ' Each.
                            PrivateTree.Nodes.Remove(PrivateTreeNode)
                            PrivateTreeNodeList.Remove(PrivateTreeNode)
                            Exit For
                        End If
                    Next
                Catch Ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "그룹 삭제 처리 중 오류가 발생 했습니다.", Ex.ToString, True)
                Finally
                    ' Runs even after an exception, so the menus are rebuilt from whatever
                    ' PrivateTreeNodeList holds at that point.
                    ShowFriendAddMenu()
                End Try

            ' The server refuses to delete a group that still holds friends; nothing changes
            ' locally for this or the later failure codes.
            Case "2"
                ShowMessageBox(Me, "메디통 메신저", "그룹 삭제를 실패 했습니다.\n그룹 내에 친구가 있습니다.", "", True)
            Case "3"
                ShowMessageBox(Me, "메디통 메신저", "그룹 삭제를 실패 했습니다.\n서버오류: 데이터베이스 삭제 오류", "", True)

            Case "4"
                ShowMessageBox(Me, "메디통 메신저", "그룹 삭제를 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)


            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "그룹 삭제를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)

        End Select
    End Sub

    ''' <summary>
    ''' Handles the reply to adding a company employee to a personal group, copying the employee's
    ''' company-tree node into the chosen group and recounting that group.
    ''' </summary>
    Private Sub ResultPrivateFriendAdd(ByVal ResultCode As String, ByVal Data As String)
        ' Field 0 is compared with LoginID as it stands, with no "G" prefix added; field 1 is the
        ' employee key, looked up in CompanyTreeNodeList as "U" plus that key.
        Dim PrivateNodes() As String = Split(Data, vbStx)
        Dim PrivateTreeNodeUserInfo As UserInfoType
        Dim TargetTreeNode As TreeNode
        Dim TargetTreeNodeUserInfo As UserInfoType

        Select Case ResultCode
            Case "1"
                ' The request carried the EmpSeqNo and the LoginID; the reply names the friend
                ' by either. GetUserInfo takes both, and the company node is keyed by LoginID.
                ' The group is named with its "G" or without.
                If PrivateNodes.Length < 2 Then Exit Sub
                Dim Who As UserInfoType = GetUserInfo(PrivateNodes(1))
                If Not CompanyTreeNodeList.TryGetValue(Who.LoginID, TargetTreeNode) AndAlso Not CompanyTreeNodeList.TryGetValue("U" & PrivateNodes(1), TargetTreeNode) Then
                    ShowMessageBox(Me, "메디통 메신저", "친구 추가 처리중 오류가 발생 했습니다.\n조직도에 없는 사원입니다.", PrivateNodes(1), True)
                    Exit Sub
                End If
                TargetTreeNodeUserInfo = TargetTreeNode.Tag

                Try
                    For Each PrivateGroupNode As TreeNode In PrivateTreeNodeList
                        PrivateTreeNodeUserInfo = PrivateGroupNode.Tag

                        If Mid(PrivateTreeNodeUserInfo.LoginID, 1, 1) = "G" AndAlso (PrivateTreeNodeUserInfo.LoginID = PrivateNodes(0) OrElse PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0)) Then
                            ' The same colleague twice in one group is not added again.
                            Dim Already As Boolean = False
                            For Each Member As TreeNode In PrivateGroupNode.Nodes
                                If CType(Member.Tag, UserInfoType).LoginID = TargetTreeNodeUserInfo.LoginID Then Already = True
                            Next
                            If Already Then Exit For
                            ' The new node takes the company node's text and shares its Tag
                            ' record, so it shows the same label and status data.
                            Dim NewTreeNode As TreeNode = PrivateGroupNode.Nodes.Add(TargetTreeNode.Text)
                            Dim FriendInfo As UserInfoType = TargetTreeNodeUserInfo
                            FriendInfo.PrivateGroupNode = PrivateGroupNode
                            With NewTreeNode
                                .Tag = FriendInfo
                                ' The image index is LoginState offset by 2, e.g. LoginState 0
                                ' gives image 2 and LoginState 1 gives image 3.
                                .ImageIndex = TargetTreeNodeUserInfo.LoginState + 2
                                .SelectedImageIndex = TargetTreeNodeUserInfo.LoginState + 2
                            End With

                            PrivateTreeNodeList.Add(NewTreeNode)

                            ' Counts are rebuilt from the group's children rather than increased
                            ' by one; a child with LoginState above 0 counts as online, so two
                            ' children with states 0 and 1 give "(1/2)".
                            PrivateTreeNodeUserInfo.TotalCount = 0
                            PrivateTreeNodeUserInfo.LoginCount = 0
                            For Each CompanyTreeNode As TreeNode In PrivateGroupNode.Nodes
                                NewTreeNode = CompanyTreeNode
                                TargetTreeNodeUserInfo = NewTreeNode.Tag
                                PrivateTreeNodeUserInfo.TotalCount += 1
                                If TargetTreeNodeUserInfo.LoginState > 0 Then PrivateTreeNodeUserInfo.LoginCount += 1
                            Next

                            If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                                PrivateGroupNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                            Else
                                PrivateGroupNode.Text = PrivateTreeNodeUserInfo.LoginName
                            End If
                            ' Writes the recounted record back on the group node.
                            PrivateGroupNode.Tag = PrivateTreeNodeUserInfo
                            Exit For
                        End If
                    Next
                Catch Ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "친구 추가 처리중 오류가 발생 했습니다.", Ex.ToString, True)
                Finally
                    ' Runs whether or not the add succeeded, so the whole tree is expanded and the
                    ' new friend is visible.
                    PrivateTree.ExpandAll()
                End Try

            ' Code 2 means the employee is already a friend in this group; no local change is made
            ' for any failure code.
            Case "2"
                ShowMessageBox(Me, "메디통 메신저", "현재 그룹에 친구로 등록된 사원입니다.\n확인 후 다시 해주세요.", "", True)
            Case "3"
                ShowMessageBox(Me, "메디통 메신저", "친구 추가를 실패 했습니다.\n서버오류: 데이터베이스 추가 오류", "", True)
            Case "4"
                ShowMessageBox(Me, "메디통 메신저", "친구 추가를 실패 했습니다.\n서버오류: 데이터베이스 조회 오류", "", True)
            Case "5"
                ShowMessageBox(Me, "메디통 메신저", "친구 추가를 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)
            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "친구 추가를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)
        End Select
    End Sub

    ''' <summary>
    ''' Handles the reply to moving a friend to another group; success makes no local change, and
    ''' the failure codes only show a message.
    ''' </summary>
    Private Sub ResultPrivateFriendReplace(ByVal ResultCode As String, ByVal Data As String)
        Dim DeleteNodes() As String = Split(Data, vbStx)

        Select Case ResultCode
            Case "1"
            Case "2"
                ShowMessageBox(Me, "메디통 메신저", "다른 그룹으로 이동 중 오류가 발생했습니다.\n서버 오류: 데이터베이스 수정 오류", "", True)
            Case "3"
                ShowMessageBox(Me, "메디통 메신저", "다른 그룹으로 이동 중 오류가 발생했습니다.\n서버 오류: 서버 내부 오류", "", True)
            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "다른 그룹으로 이동 중 오류가 발생했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)


        End Select
    End Sub

    ''' <summary>
    ''' Handles the reply to a friend delete: it removes the friend node from the named group, then
    ''' recounts that group and redraws its label.
    ''' </summary>
    Private Sub ResultPrivateFriendDelete(ByVal ResultCode As String, ByVal Data As String)
        Dim PrivateTreeNode As TreeNode = Nothing
        Dim TargetNode As TreeNode = Nothing
        Dim NextNode As TreeNode
        Dim PrivateTreeNodeUserInfo As UserInfoType = New UserInfoType
        Dim NextTreeNodeUserInfo As UserInfoType = New UserInfoType
        Dim PrivateNodes() As String

        ' Field 0 is the group number and field 1 the employee's EmpSeqNo.
        PrivateNodes = Split(Data, vbStx)

        Select Case ResultCode
            Case "1"
                Try
                    For Each PrivateTreeNode In PrivateTreeNodeList
                        PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                        ' The same employee can be a friend in several groups, so a match on
                        ' EmpSeqNo counts only if the node's parent group has LoginID "G" plus
                        ' field 0.
                        If PrivateTreeNodeUserInfo.EmpSeqNo = PrivateNodes(1) Then
                            TargetNode = PrivateTreeNode.Parent
                            NextTreeNodeUserInfo = TargetNode.Tag
                            If NextTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0).ToString Then

                                ' The friend sits under its group, not among the tree's roots (Mono's
                                ' Nodes.Remove leaves a node of another collection where it is).
                                PrivateTreeNode.Remove()
                                PrivateTreeNodeList.Remove(PrivateTreeNode)
                                ' Leaves the loop right after the removal, because
                                ' PrivateTreeNodeList was changed during its own enumeration.
                                Exit For
                            End If
                        End If
                    Next

                    ' After Exit For the loop variable keeps the matching group node, and the code
                    ' below recounts that node.
                    For Each PrivateTreeNode In PrivateTreeNodeList
                        PrivateTreeNodeUserInfo = PrivateTreeNode.Tag
                        If PrivateTreeNodeUserInfo.LoginID = "G" & PrivateNodes(0).ToString Then
                            Exit For
                        End If
                    Next

                    ' Counts restart from zero and are rebuilt from the remaining children, e.g.
                    ' removing the only online friend from "(1/3)" gives "(0/2)", and removing the
                    ' last friend leaves just the group name.
                    PrivateTreeNodeUserInfo.TotalCount = 0
                    PrivateTreeNodeUserInfo.LoginCount = 0
                    For Each SubNode As TreeNode In PrivateTreeNode.Nodes
                        NextNode = SubNode
                        NextTreeNodeUserInfo = NextNode.Tag
                        PrivateTreeNodeUserInfo.TotalCount += 1
                        If NextTreeNodeUserInfo.LoginState > 0 Then PrivateTreeNodeUserInfo.LoginCount += 1
                    Next

                    If PrivateTreeNodeUserInfo.TotalCount > 0 Then
                        PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName & " (" & PrivateTreeNodeUserInfo.LoginCount & "/" & PrivateTreeNodeUserInfo.TotalCount & ")"
                    Else
                        PrivateTreeNode.Text = PrivateTreeNodeUserInfo.LoginName
                    End If
                    PrivateTreeNode.Tag = PrivateTreeNodeUserInfo
                Catch Ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "친구 삭제 처리중 오류가 발생 했습니다.", Ex.ToString, True)
                Finally
                    ' Redraws the tree whether or not an exception occurred.
                    PrivateTree.Refresh()
                End Try

            ' Failure codes only show a message; the local tree is left as it was.
            Case "2"
                ShowMessageBox(Me, "메디통 메신저", "친구 삭제를 실패 했습니다.\n서버오류: 데이터베이스 삭제 오류", "", True)

            Case "3"
                ShowMessageBox(Me, "메디통 메신저", "친구 삭제를 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)

            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "친구 삭제를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds both add-friend menus from the group entries in PrivateTreeNodeList; it is called
    ''' after a group rename or delete, so the menus follow those changes.
    ''' </summary>
    Private Sub ShowFriendAddMenu()
        Dim ControlItem As ToolStripItem
        Dim NodeValue As TreeNode
        Dim UserInfo As UserInfoType


        Try
            ' The menu is cleared first, so repeated calls replace its items and do not append to
            ' them.
            MainMenu_친구추가.DropDownItems.Clear()

            For Each NodeValue In PrivateTreeNodeList
                UserInfo = NodeValue.Tag
                ' Only entries whose LoginID begins with "G" are groups; friend nodes in the same
                ' list are skipped.
                If Mid(UserInfo.LoginID, 1, 1) = "G" Then
                    ControlItem = MainMenu_친구추가.DropDownItems.Add(UserInfo.LoginName, Nothing, AddressOf MainMenu_친구추가_Click)
                    ' Each item carries the group's record in its Tag, and both menus send clicks
                    ' to MainMenu_친구추가_Click, which can read the target group from the clicked
                    ' item.
                    ControlItem.Tag = NodeValue.Tag
                End If
            Next

            ' The popup menu is filled by the same rules, so it lists the same groups in the same
            ' order as the main menu.
            PopupMenu_친구추가.DropDownItems.Clear()
            For Each NodeValue In PrivateTreeNodeList
                UserInfo = NodeValue.Tag
                If Mid(UserInfo.LoginID, 1, 1) = "G" Then
                    ControlItem = PopupMenu_친구추가.DropDownItems.Add(UserInfo.LoginName, Nothing, AddressOf MainMenu_친구추가_Click)
                    ControlItem.Tag = NodeValue.Tag
                End If
            Next
        Catch Ex As Exception
            ShowMessageBox(Me, "메디통 메신저", "친구 추가를 위한 하위 메뉴 구성 처리 중\n오류가 발생 했습니다", Ex.ToString, True)
        End Try
    End Sub

End Class
