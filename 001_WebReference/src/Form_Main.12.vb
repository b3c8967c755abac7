Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Method"

    ' 사용자 상태 변경
    Private Sub ResultUserStateChange(ByVal ResultCode As String, ByVal Data As String)

        Dim strStateName As String = Nothing
        Dim nodeChildren As TreeNode = Nothing
        ' Fields are separated by Chr(2): index 0 is the colleague's id without its prefix letter
        ' and index 1 is the new state digit, 0 for offline and 1 to 6 for the labelled states; a
        ' message with fewer than two fields throws inside the Try and lands in its Catch.
        Dim SignalArray() As String = Split(Data, Chr(2))
        Dim tmpUserInfo As UserInfoType
        Dim tmpChildInfo As UserInfoType
        Dim tmpGroupInfo As UserInfoType
        Dim tmpDialog As Form_Dialog
        Dim nodeChildren2, nodeChildren3, nodeChildren4 As TreeNode

        Dim tmpStr As String

        ' The server names the colleague by LoginID; the trees compare LoginIDs, the chat windows
        ' and file transfers EmpSeqNos. GetUserInfo takes either key, so both are known here and
        ' each place is compared with its own (either key in the message is accepted).
        Dim WhoLogin As String = ""
        Dim WhoEmp As String = ""
        If SignalArray.Length > 0 Then
            Dim Who As UserInfoType = GetUserInfo(SignalArray(0))
            WhoLogin = If(UCase(Mid(Who.LoginID, 1, 1)) = "U", Mid(Who.LoginID, 2), SignalArray(0))
            WhoEmp = If(Who.EmpSeqNo <> "", Who.EmpSeqNo, SignalArray(0))
        End If
        Dim IsWho As Func(Of String, Boolean) = Function(Key) Key <> "" AndAlso (Key = WhoLogin OrElse Key = WhoEmp OrElse Key = SignalArray(0))

        ' Only result code 1 is handled; any other code matches no Case and the call changes
        ' nothing.
        Select Case ResultCode
            Case "1" ' 로그인
                Try
                    With CompanyTree
                        ' Each tree pass sits between BeginUpdate and EndUpdate so the moves and
                        ' relabels below repaint once instead of per change.
                        .BeginUpdate()
                        For Each nodeChildren In CompanyTreeNodeList.Values
                            tmpUserInfo = nodeChildren.Tag
                            ' Person ids start with U and group ids with G, so Mid(…, 2) strips
                            ' the letter before comparing with the message id; a group node never
                            ' matches.
                            If Mid(tmpUserInfo.LoginID, 1, 1) = "U" And IsWho(Mid(tmpUserInfo.LoginID, 2)) Then
                                If EnvironmentInfo.UserLoginAlarm = True Then
                                    ' The pop-up and sound fire only on the step from offline (0)
                                    ' to online (1), tested before LoginState is overwritten
                                    ' below; a repeated 1, or a move between away states, raises
                                    ' nothing.
                                    If SignalArray(1) = "1" And tmpUserInfo.LoginState = 0 Then
                                        If Mid(tmpUserInfo.LoginID, 2) <> MyInfo.LoginID Then ' 나는 제외
                                            ' 숨김상태 메시지인경우 
                                            If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                                ' With auto-hide on, the delay is passed in
                                                ' milliseconds, e.g. AlarmWindowHideSecond 5 becomes
                                                ' 5000; otherwise 0 is passed.
                                                ShowDialogBox(Resource_Messenger.알림창_로그인, "로그인", "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " 님이" & vbCrLf & "로그인 했습니다.", Nothing, False, (EnvironmentInfo.AlarmWindowHideSecond * 1000), 1, Mid(tmpUserInfo.LoginID, 2))
                                            Else
                                                ShowDialogBox(Resource_Messenger.알림창_로그인, "로그인", "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " 님이" & vbCrLf & "로그인 했습니다.", Nothing, False, 0, 1, Mid(tmpUserInfo.LoginID, 2))
                                            End If

                                            ' 알림옵션 소리설정
                                            If EnvironmentInfo.AlarmWaveEffect = True Then
                                                ' Played in the background, so the state update
                                                ' carries on without waiting for the sound to
                                                ' finish.
                                                My.Computer.Audio.Play(Resource_Messenger.효과음_쪽지, AudioPlayMode.Background)
                                            End If
                                        End If
                                    End If
                                End If

                                ' The state text is converted to a number on assignment; the icon
                                ' index is offset by 2, so state 0 uses image 2 and state 6 uses
                                ' image 8.
                                tmpUserInfo.LoginState = SignalArray(1)
                                nodeChildren.ImageIndex = tmpUserInfo.LoginState + 2
                                nodeChildren.SelectedImageIndex = tmpUserInfo.LoginState + 2

                                ' Builds the suffix shown after the name; offline gets no suffix,
                                ' and a state outside 0 to 6 keeps whatever strStateName held
                                ' before.
                                Select Case tmpUserInfo.LoginState
                                    Case 0 : strStateName = ""
                                    Case 1 : strStateName = "[온라인]"
                                    Case 2 : strStateName = "[자리비움]"
                                    Case 3 : strStateName = "[다른 작업 중]"
                                    Case 4 : strStateName = "[통화 중]"
                                    Case 5 : strStateName = "[회의 중]"
                                    Case 6 : strStateName = "[외근 중]"
                                End Select
                                ' Example: position Staff, name A, nickname B and state 2 give
                                ' "[Staff] A (B) [자리비움]"; with a blank nickname the parentheses
                                ' are left out.
                                If Trim(tmpUserInfo.NickName) <> "" Then
                                    nodeChildren.Text = "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " (" & tmpUserInfo.NickName & ") " & strStateName
                                Else
                                    nodeChildren.Text = "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " " & strStateName
                                End If

                                ' The updated record is written back to the Tag, so later reads of
                                ' this node, including the group recounts, see the new state.
                                nodeChildren.Tag = tmpUserInfo

                                ' In view mode 0 the tree holds only colleagues who are not
                                ' offline: the node joins its company group on any non-zero state
                                ' and leaves it on 0, while other modes only relabel and never
                                ' move nodes.
                                If tmpUserInfo.LoginState <> 0 Then
                                    If TreeViewUserType = 0 Then
                                        If tmpUserInfo.CompanyGroupNode.Nodes.Contains(nodeChildren) = False Then
                                            tmpUserInfo.CompanyGroupNode.Nodes.Add(nodeChildren)
                                            ' The parent is certain here because the node was just
                                            ' added to its group, which is then expanded to show
                                            ' the arrival.
                                            nodeChildren.Parent.ExpandAll()
                                        End If
                                    End If
                                Else
                                    If TreeViewUserType = 0 Then
                                        If tmpUserInfo.CompanyGroupNode.Nodes.Contains(nodeChildren) = True Then
                                            tmpUserInfo.CompanyGroupNode.Nodes.Remove(nodeChildren)
                                        End If
                                    End If
                                End If

                                Exit For
                            End If
                        Next

                        ' Called once per message, after the node has been moved or relabelled and
                        ' before EndUpdate repaints the tree.
                        DisplayLoginCount()
                        .EndUpdate()
                    End With

                    With PrivateTree
                        .BeginUpdate()
                        ' The same colleague can sit in several private groups, so the whole list
                        ' is scanned and every matching node is updated and its group recounted.
                        For Each nodeChildren In PrivateTreeNodeList
                            tmpUserInfo = nodeChildren.Tag
                            If Mid(tmpUserInfo.LoginID, 1, 1) = "U" And IsWho(Mid(tmpUserInfo.LoginID, 2)) Then
                                tmpUserInfo.LoginState = SignalArray(1)
                                nodeChildren.ImageIndex = tmpUserInfo.LoginState + 2
                                nodeChildren.SelectedImageIndex = tmpUserInfo.LoginState + 2

                                Select Case tmpUserInfo.LoginState
                                    Case 0 : strStateName = ""
                                    Case 1 : strStateName = "[온라인]"
                                    Case 2 : strStateName = "[자리비움]"
                                    Case 3 : strStateName = "[다른 작업 중]"
                                    Case 4 : strStateName = "[통화 중]"
                                    Case 5 : strStateName = "[회의 중]"
                                    Case 6 : strStateName = "[외근 중]"
                                End Select
                                If Trim(tmpUserInfo.NickName) <> "" Then
                                    nodeChildren.Text = "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " (" & tmpUserInfo.NickName & ") " & strStateName
                                Else
                                    nodeChildren.Text = "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " " & strStateName
                                End If
                                nodeChildren.Tag = tmpUserInfo


                                If tmpUserInfo.LoginState <> 0 Then
                                    If TreeViewUserType = 0 Then
                                        If tmpUserInfo.PrivateGroupNode.Nodes.Contains(nodeChildren) = False Then
                                            tmpUserInfo.PrivateGroupNode.Nodes.Add(nodeChildren)
                                            nodeChildren.Parent.ExpandAll()
                                        End If
                                    End If

                                    ' The group is recounted from its current children rather than
                                    ' adjusted by one, so repeated messages cannot drift the
                                    ' totals; e.g. five children with two in a non-zero state give
                                    ' "Name (2/5)". Any exception, such as a node without a
                                    ' parent, skips the recount silently.
                                    Try
                                        tmpGroupInfo = nodeChildren.Parent.Tag
                                        tmpGroupInfo.TotalCount = 0
                                        tmpGroupInfo.LoginCount = 0

                                        For Each nodeChildren2 In nodeChildren.Parent.Nodes
                                            tmpChildInfo = nodeChildren2.Tag
                                            tmpGroupInfo.TotalCount += 1
                                            If tmpChildInfo.LoginState > 0 Then
                                                tmpGroupInfo.LoginCount += 1
                                            End If
                                        Next

                                        If tmpGroupInfo.TotalCount > 0 Then
                                            nodeChildren.Parent.Text = tmpGroupInfo.LoginName & " (" & tmpGroupInfo.LoginCount & "/" & tmpGroupInfo.TotalCount & ")"
                                        Else
                                            nodeChildren.Parent.Text = tmpGroupInfo.LoginName
                                        End If
                                        nodeChildren.Parent.Tag = tmpGroupInfo
                                    Catch
                                    End Try
                                Else
                                    ' The offline branch recounts after any removal, so in view
                                    ' mode 0 the offline colleague drops out of both numbers; a
                                    ' group of three online children that loses one shows "Name
                                    ' (2/2)".
                                    Try
                                        tmpGroupInfo = nodeChildren.Parent.Tag
                                        tmpGroupInfo.TotalCount = 0
                                        tmpGroupInfo.LoginCount = 0
                                        ' The parent is kept before the removal below, because
                                        ' removing a node clears its Parent and there would be no
                                        ' group left to recount.
                                        nodeChildren3 = nodeChildren.Parent

                                        If TreeViewUserType = 0 Then
                                            If tmpUserInfo.PrivateGroupNode.Nodes.Contains(nodeChildren) = True Then
                                                tmpUserInfo.PrivateGroupNode.Nodes.Remove(nodeChildren)
                                            End If
                                        End If

                                        For Each nodeChildren4 In nodeChildren3.Nodes
                                            tmpChildInfo = nodeChildren4.Tag
                                            tmpGroupInfo.TotalCount += 1
                                            If tmpChildInfo.LoginState > 0 Then
                                                tmpGroupInfo.LoginCount += 1
                                            End If
                                        Next

                                        ' When the removed colleague was the group's last child
                                        ' the total is 0, and the group shows its bare name
                                        ' instead of "(0/0)".
                                        If tmpGroupInfo.TotalCount > 0 Then
                                            nodeChildren3.Text = tmpGroupInfo.LoginName & " (" & tmpGroupInfo.LoginCount & "/" & tmpGroupInfo.TotalCount & ")"
                                        Else
                                            nodeChildren3.Text = tmpGroupInfo.LoginName
                                        End If
                                        nodeChildren3.Tag = tmpGroupInfo
                                    Catch
                                    End Try
                                End If
                            End If
                        Next
                        .EndUpdate()
                    End With

                    ' Every open chat window is visited, because file transfers, one-to-one chats
                    ' and group chats can all involve this colleague.
                    For Each tmpDialog In UserDialogList.Values
                        ' On logout, file sending and downloading tied to this colleague's id are
                        ' cancelled in every window, whatever its type.
                        If SignalArray(1) = "0" Then
                            tmpDialog.FileSendCancel("", WhoEmp)
                            tmpDialog.FileDownloadCancel("", WhoEmp)
                        End If

                        ' Type 0 windows track a single DestinationID and are refreshed on any
                        ' state change; type 1 windows keep a DialogUserList and react only to a
                        ' logout.
                        If tmpDialog.DialogType = 0 Then

                            If IsWho(tmpDialog.DestinationID) Then
                                ' The partner's record is read through GetUserInfo, and its
                                ' LoginState drives both the status picture and the notice text
                                ' below.
                                tmpUserInfo = GetUserInfo(tmpDialog.DestinationID)

                                ' True when a notice about the partner has been written, so the
                                ' note about the user's own state knows whether to start on a new
                                ' line and whether the banner must stay visible.
                                Dim LoginState As Boolean
                                Select Case tmpUserInfo.LoginState
                                    Case 0
                                        tmpStr = ""
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                                    Case 1
                                        tmpStr = ""
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                                    Case 2
                                        tmpStr = "자리비움"
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                                    Case 3
                                        tmpStr = "다른 작업 중"
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                                    Case 4
                                        tmpStr = "통화 중"
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                                    Case 5
                                        tmpStr = "회의 중"
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                                    Case 6
                                        tmpStr = "외근 중"
                                        tmpDialog.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                                    ' An unknown state sets no picture, so the previous image
                                    ' stays and the region below is rebuilt from it.
                                    Case Else
                                        tmpStr = ""
                                End Select

                                ' The region is rebuilt from the image just assigned so the
                                ' picture box outline follows the new icon.
                                tmpDialog.PictureBox_UserInfo.Region = GetRegion(tmpDialog.PictureBox_UserInfo.Image, True)

                                ' Offline disables typing, invites, file sending, font and
                                ' background controls, while the away-type states only warn that
                                ' replies may be slow; only state 1 re-enables everything and
                                ' clears the notice.
                                If tmpUserInfo.LoginState <> 1 Then
                                    If tmpUserInfo.LoginState = 0 Then
                                        tmpDialog.UserOtherText.Text = "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " 님은 [" & tmpStr & "] 상태 입니다."
                                        tmpDialog.TextBox.Visible = False
                                        tmpDialog.Panel3.BackColor = Color.Gainsboro
                                        tmpDialog.Panel3.Enabled = False
                                        tmpDialog.PictureBox_글꼴.Enabled = False
                                        tmpDialog.PictureBox_초대.Enabled = False
                                        tmpDialog.PictureBox_파일.Enabled = False
                                        tmpDialog.PictureBox_배경.Enabled = False
                                        tmpDialog.LinkLabel_글꼴.Enabled = False
                                        tmpDialog.LinkLabel_초대.Enabled = False
                                        tmpDialog.LinkLabel_파일.Enabled = False
                                        tmpDialog.LinkLabel_배경.Enabled = False
                                        tmpDialog.MainMenu_초대하기.Enabled = False
                                        tmpDialog.MainMenu_파일보내기.Enabled = False
                                    Else
                                        tmpDialog.UserOtherText.Text = "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " 님이 [" & tmpStr & "] 이므로 응답하지 않을 수 있습니다."
                                    End If

                                    tmpDialog.UserOther.Refresh()
                                    tmpDialog.UserOtherText.Refresh()
                                    LoginState = True
                                Else
                                    LoginState = False
                                    tmpDialog.UserOtherText.Text = ""
                                    tmpDialog.TextBox.Visible = True
                                    tmpDialog.Panel3.BackColor = Color.White
                                    tmpDialog.Panel3.Enabled = True
                                    tmpDialog.PictureBox_글꼴.Enabled = True
                                    tmpDialog.PictureBox_초대.Enabled = True
                                    tmpDialog.PictureBox_파일.Enabled = True
                                    tmpDialog.PictureBox_배경.Enabled = True
                                    tmpDialog.LinkLabel_글꼴.Enabled = True
                                    tmpDialog.LinkLabel_초대.Enabled = True
                                    tmpDialog.LinkLabel_파일.Enabled = True
                                    tmpDialog.LinkLabel_배경.Enabled = True
                                    tmpDialog.MainMenu_초대하기.Enabled = True
                                    tmpDialog.MainMenu_파일보내기.Enabled = True
                                    tmpDialog.UserOther.Refresh()
                                    tmpDialog.UserOtherText.Refresh()
                                End If

                                ' The user's own non-online state is added to the banner, as a
                                ' second line when a partner notice exists or as its only line
                                ' otherwise.
                                If MyInfo.LoginState <> 1 Then
                                    Select Case MyInfo.LoginState
                                        Case 2 : tmpStr = "자리비움"
                                        Case 3 : tmpStr = "다른 작업 중"
                                        Case 4 : tmpStr = "통화 중"
                                        Case 5 : tmpStr = "회의 중"
                                        Case 6 : tmpStr = "외근 중"
                                        Case Else
                                            tmpStr = ""
                                    End Select

                                    If LoginState = True Then tmpDialog.UserOtherText.AppendText(vbCrLf)

                                    tmpDialog.UserOtherText.AppendText("회원님은 현재 [" & tmpStr & "] 으로 설정되어 있습니다.")
                                    tmpDialog.UserOther.Visible = True
                                    tmpDialog.UserOtherText.Visible = True
                                    ' Showing the banner moves the background down by 40 and the
                                    ' history box to 43; e.g. a centre panel 300 high gives a
                                    ' history box from 43 to 297, and the hidden layout gives 3 to
                                    ' 297, both leaving 3 pixels below.
                                    tmpDialog.BackGroundPicture.Top = 40
                                    tmpDialog.BackGroundPicture.Height = tmpDialog.CenterPanel.Height - 40
                                    tmpDialog.RichTextBox.Top = 43
                                    tmpDialog.RichTextBox.Height = tmpDialog.CenterPanel.Height - 46
                                    tmpDialog.UserOther.Refresh()
                                    tmpDialog.UserOtherText.Refresh()
                                    tmpDialog.UserOtherText.BringToFront()
                                Else
                                    ' With the user online, the banner stays only when a partner
                                    ' notice was written; otherwise the full-height layout is
                                    ' restored.
                                    If LoginState = True Then
                                        tmpDialog.UserOther.Visible = True
                                        tmpDialog.UserOtherText.Visible = True
                                        tmpDialog.BackGroundPicture.Top = 40
                                        tmpDialog.BackGroundPicture.Height = tmpDialog.CenterPanel.Height - 40
                                        tmpDialog.RichTextBox.Top = 43
                                        tmpDialog.RichTextBox.Height = tmpDialog.CenterPanel.Height - 46
                                        tmpDialog.UserOtherText.BringToFront()
                                    Else
                                        tmpDialog.UserOther.Visible = False
                                        tmpDialog.UserOtherText.Visible = False
                                        tmpDialog.BackGroundPicture.Top = 0
                                        tmpDialog.BackGroundPicture.Height = tmpDialog.CenterPanel.Height
                                        tmpDialog.RichTextBox.Top = 3
                                        tmpDialog.RichTextBox.Height = tmpDialog.CenterPanel.Height - 6
                                    End If
                                End If

                                ' Pending layout and paint messages are processed first, so the
                                ' scroll to the caret uses the resized history box.
                                Application.DoEvents()
                                tmpDialog.RichTextBox.ScrollToCaret()
                            End If
                        ElseIf tmpDialog.DialogType = 1 Then

                            ' Group windows react only to a logout, and only when the colleague is
                            ' still listed as a member of that chat.
                            If SignalArray(1) = 0 Then
                                Dim Member As Integer = Array.IndexOf(Of String)(tmpDialog.DialogUserList, WhoEmp)
                                If Member < 0 Then Member = Array.IndexOf(Of String)(tmpDialog.DialogUserList, SignalArray(0))
                                If Member > -1 Then
                                    With tmpDialog
                                        tmpUserInfo = GetUserInfo(SignalArray(0))
                                        ' The member's slot is blanked rather than removed, so the
                                        ' array keeps its length and later IndexOf searches no
                                        ' longer find that id; DialogUserCount is lowered
                                        ' separately.
                                        .DialogUserList(Member) = ""
                                        .DialogUserCount -= 1

                                        If tmpUserInfo.NickName.Length > 0 Then
                                            .OutternalDisplayMessage("", "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " (" & tmpUserInfo.NickName & ") 님이 로그아웃 했습니다.", New Font("굴림", 9), 0, 1)
                                        Else
                                            .OutternalDisplayMessage("", "[" & tmpUserInfo.Position & "] " & tmpUserInfo.LoginName & " 님이 로그아웃 했습니다.", New Font("굴림", 9), 0, 1)
                                        End If

                                        ' A count of one or less after the decrement is treated as
                                        ' nobody left and input is locked; e.g. three members drop
                                        ' to two and report 2, two drop to one and lock the
                                        ' window.
                                        If (.DialogUserCount > 1) Then
                                            .OutternalDisplayMessage("", "현재 " & .DialogUserCount & " 명이 대화에 참여중 입니다.", New Font("굴림", 9), 0, 1)
                                        Else
                                            .OutternalDisplayMessage("", "현재 대화에 참여중인 인원이 없습니다.", New Font("굴림", 9), 0, 1)
                                            .TextBox.Visible = False
                                            .Panel3.BackColor = Color.Gainsboro
                                            .Panel3.Enabled = False
                                        End If
                                    End With
                                End If
                            End If
                        End If
                    Next

                Catch ex As Exception
                    ' Any exception stops the rest of the update and is shown with its full
                    ' details; changes already made to the trees or windows before it stay in
                    ' place.
                    ShowMessageBox(Me, "예시 메신저", "상태 변경 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                End Try


        End Select

    End Sub

    ' 쪽지보내기
    Private Sub ProcessMemoSend(ByVal MenuClick As Boolean)

        Dim nodeUser As TreeNode
        Dim objTree As ExtensionTreeview

        ' The target comes from whichever tree is on screen, and the company tree takes precedence
        ' when it is visible.
        If CompanyTree.Visible Then
            objTree = CompanyTree
            nodeUser = CompanyTree.SelectedNode
        Else
            objTree = PrivateTree
            nodeUser = PrivateTree.SelectedNode
        End If

        ' With no selected node nothing happens.
        If nodeUser Is Nothing = False Then
            Dim tmpUserInfo As UserInfoType
            tmpUserInfo = nodeUser.Tag

            ' A group node sends to its members through GetChildrenList, but only when called from
            ' the menu; any other call on a group does nothing.
            If Mid(tmpUserInfo.LoginID, 1, 1) = "G" Then
                If MenuClick Then
                    ShowMemoSend(GetChildrenList(nodeUser, False), "", "", "0")
                End If
            Else
                ' One selected person opens a memo to their EmpSeqNo and name unless it is the
                ' user's own entry; two or more selections are joined by GetSelectList, and an
                ' empty multi-selection does nothing.
                If objTree.SelectedNodes.Count = 1 Then
                    If Mid(tmpUserInfo.LoginID, 2) <> MyInfo.LoginID Then
                        ShowMemoSend(tmpUserInfo.EmpSeqNo, tmpUserInfo.LoginName, "", "0")
                    End If
                ElseIf objTree.SelectedNodes.Count > 1 Then
                    Dim tmpStr As String = GetSelectList(objTree, False)
                    ShowMemoSend(tmpStr, "", "", "0")
                End If
            End If
        End If
    End Sub
#End Region

End Class
