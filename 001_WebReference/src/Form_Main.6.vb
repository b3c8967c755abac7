Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "소켓 수신 이벤트 처리"

    ' One regular 9pt font shared by every user node in the company and personal trees.
    Private Shared ReadOnly UserNodeFont As New Drawing.Font("굴림", 9)

    ''' <summary>
    ''' 서버로부터 받은 개인 사원 결과를 처리 한다.(ARLU 패킷 수신 결과 처리)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResultPrivateUser(ByVal ResultCode As String, ByVal Data As String)

        Dim MyTreeNode As TreeNode = Nothing
        Dim MyTreeNodeGroup As TreeNode = Nothing
        Dim LoginStateText As String = Nothing
        Dim MyUserInfo As New Module_Main.UserInfoType
        Dim MyTreeNodeTag As Module_Main.UserInfoType
        Dim UserLoopCount As Integer

        ' Data is a flat Chr(2)-separated list in which every user takes 12 consecutive fields: 0
        ' group id, 1 user id, 2 name, 3 position, 4 nickname, 5 state, 6 phone, 7 mobile, 8
        ' department, 10 employee number and 11 office code; field 9 is not read.
        Dim DataSplit() As String = Split(Data, Chr(2))

        Select Case ResultCode

            ' Only code 1 carries data; codes 2, 3 and 9 are server failures that end the session,
            ' and any other code does nothing.
            Case "1"

                Try

                    ' Batches all node changes; the matching EndUpdate is in Finally, so the tree
                    ' repaints even if a record throws.
                    PrivateTree.BeginUpdate()

                    ' Empty data skips the loop, but Finally still sends the follow-up request.
                    If Data.Length > 0 Then

                        ' Walks the records 12 fields at a time; a record cut short raises an
                        ' index error that lands in the Catch and stops all later records.
                        For UserLoopCount = 0 To DataSplit.Length - 1 Step 12

                            ' Finds the owning group by its Tag id, which is the group id with a
                            ' "G" prefix; user nodes share this list but carry a "U" prefix, so
                            ' they never match. After Exit For, MyTreeNodeTag holds the matched
                            ' group's Tag.
                            For Each MyTreeNodeGroup In PrivateTreeNodeList
                                MyTreeNodeTag = CType(MyTreeNodeGroup.Tag, Module_Main.UserInfoType)
                                If MyTreeNodeTag.LoginID = "G" + DataSplit(UserLoopCount + 0) Then
                                    Exit For
                                End If
                            Next

                            ' Maps the state code to the suffix shown after the name; state 0
                            ' (offline) shows nothing.
                            Select Case DataSplit(UserLoopCount + 5)
                                Case Nothing : LoginStateText = ""
                                Case "0" : LoginStateText = ""
                                Case "1" : LoginStateText = "[온라인]"
                                Case "2" : LoginStateText = "[자리비움]"
                                Case "3" : LoginStateText = "[다른 작업 중]"
                                Case "4" : LoginStateText = "[통화 중]"
                                Case "5" : LoginStateText = "[회의 중]"
                                Case "6" : LoginStateText = "[외근 중]"
                            End Select

                            ' The "U" prefix marks a user id; the display and tooltip code strip
                            ' it again with Mid(..., 2).
                            MyUserInfo.LoginID = "U" + DataSplit(UserLoopCount + 1)
                            MyUserInfo.LoginName = Trim(DataSplit(UserLoopCount + 2))
                            MyUserInfo.Position = CType(IIf(DataSplit(UserLoopCount + 3).Length = 0, "", DataSplit(UserLoopCount + 3)), String)
                            MyUserInfo.NickName = Trim(DataSplit(UserLoopCount + 4))
                            MyUserInfo.LoginState = DataSplit(UserLoopCount + 5)
                            MyUserInfo.Phone = DataSplit(UserLoopCount + 6)
                            MyUserInfo.HP = DataSplit(UserLoopCount + 7)
                            MyUserInfo.Part = DataSplit(UserLoopCount + 8)
                            MyUserInfo.EmpSeqNo = DataSplit(UserLoopCount + 10)
                            MyUserInfo.OfficeCode = DataSplit(UserLoopCount + 11)

                            ' Picks the label layout: 0 shows the position, 1 the bare user id and
                            ' 2 only the name. Each layout adds "(nickname) " only when nickname
                            ' view is on and the nickname is not empty, then the state suffix.
                            Select Case EnvironmentInfo.UserViewType

                                Case 0

                                    ' When TreeViewUserType is set, every user is shown; Insert at
                                    ' 0 puts each new user at the top, so users appear in the
                                    ' reverse of the order received.
                                    If TreeViewUserType Then
                                        MyTreeNode = MyTreeNodeGroup.Nodes.Insert(0, "[" + MyUserInfo.Position + "] " + _
                                                                                     MyUserInfo.LoginName + " " & _
                                                                                     IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                                     LoginStateText)
                                    Else
                                        ' Offline users get a node that is never attached to the
                                        ' group, so they are hidden from the tree but are still
                                        ' tagged and kept in PrivateTreeNodeList.
                                        If MyUserInfo.LoginState = "0" Then
                                            MyTreeNode = New TreeNode("[" + MyUserInfo.Position + "] " + _
                                                                      MyUserInfo.LoginName + " " & _
                                                                      IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                      LoginStateText)
                                        Else
                                            MyTreeNode = MyTreeNodeGroup.Nodes.Insert(0, "[" + MyUserInfo.Position + "] " + _
                                                                                      MyUserInfo.LoginName + " " & _
                                                                                      IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                                      LoginStateText)
                                        End If
                                    End If

                                Case 1

                                    If TreeViewUserType Then
                                        ' Example: LoginID "Uhong" with name "Hong" and state "1"
                                        ' gives "[hong] Hong [온라인]" when nickname view is off.
                                        MyTreeNode = MyTreeNodeGroup.Nodes.Insert(0, "[" + Mid(MyUserInfo.LoginID, 2) + "] " + _
                                                                                     MyUserInfo.LoginName + " " & _
                                                                                     IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                                     LoginStateText)
                                    Else
                                        If MyUserInfo.LoginState = "0" Then
                                            MyTreeNode = New TreeNode("[" + Mid(MyUserInfo.LoginID, 2) + "] " + _
                                                                      MyUserInfo.LoginName + " " & _
                                                                      IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                      LoginStateText)
                                        Else
                                            MyTreeNode = MyTreeNodeGroup.Nodes.Insert(0, "[" + Mid(MyUserInfo.LoginID, 2) + "] " + _
                                                                                      MyUserInfo.LoginName + " " & _
                                                                                      IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                                      LoginStateText)
                                        End If
                                    End If

                                Case 2

                                    If TreeViewUserType Then
                                        MyTreeNode = MyTreeNodeGroup.Nodes.Insert(0, MyUserInfo.LoginName + " " & _
                                                                                     IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                                     LoginStateText)
                                    Else
                                        If MyUserInfo.LoginState = "0" Then
                                            MyTreeNode = New TreeNode(MyUserInfo.LoginName + " " & _
                                                                      IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                      LoginStateText)
                                        Else
                                            MyTreeNode = MyTreeNodeGroup.Nodes.Insert(0, MyUserInfo.LoginName + " " & _
                                                                                      IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(MyUserInfo.NickName = "", "", "(" + MyUserInfo.NickName + ") "), "") & _
                                                                                      LoginStateText)
                                        End If
                                    End If

                            End Select

                            ' Stores the owning group node in the user info kept in the Tag, so
                            ' the group is reachable from the user node even when that node is not
                            ' attached to it.
                            MyUserInfo.PrivateGroupNode = MyTreeNodeGroup
                            With MyTreeNode
                                .Tag = MyUserInfo
                                ' LoginState is a string converted to a number here, so state "0"
                                ' uses image 2 and state "6" uses image 8, just after the group
                                ' icon at 1.
                                .ImageIndex = MyUserInfo.LoginState + 2
                                .SelectedImageIndex = MyUserInfo.LoginState + 2
                                ' Grey regular 9pt text sets users apart from the blue bold group
                                ' headers.
                                .ForeColor = Color.FromArgb(112, 112, 112)
                                .NodeFont = UserNodeFont
                            End With

                            With MyTreeNode
                                .Tag = MyUserInfo
                                .ImageIndex = MyUserInfo.LoginState + 2
                                .SelectedImageIndex = MyUserInfo.LoginState + 2
                                '사용자 ToolTip 출력
                                If EnvironmentInfo.ToolTipViewType_UserPart Or EnvironmentInfo.ToolTipViewType_UserID Or EnvironmentInfo.ToolTipViewType_UserName Or EnvironmentInfo.ToolTipViewType_UserTel Or EnvironmentInfo.ToolTipViewType_UserHP Then
                                    LoginStateText = ""
                                    If EnvironmentInfo.ToolTipViewType_UserPart Then LoginStateText = LoginStateText & " " & "부서" & ": " & MyUserInfo.Part & " " & vbNewLine
                                    If EnvironmentInfo.ToolTipViewType_UserID Then LoginStateText = LoginStateText & " " & "아이디" & " : " & Mid(MyUserInfo.LoginID, 2) & " " & vbNewLine
                                    If EnvironmentInfo.ToolTipViewType_UserName Then LoginStateText = LoginStateText & " " & "이름" & " : " & MyUserInfo.LoginName & " " & vbNewLine
                                    If EnvironmentInfo.ToolTipViewType_UserTel Then LoginStateText = LoginStateText & " " & "전화" & " : " & MyUserInfo.Phone & " " & vbNewLine
                                    If EnvironmentInfo.ToolTipViewType_UserHP Then LoginStateText = LoginStateText & " " & "휴대폰" & " : " & MyUserInfo.HP & " " & vbNewLine

                                    ' Drops the final vbNewLine, which is two characters; for
                                    ' example, with only the ID field on and id "hong", " 아이디 :
                                    ' hong " remains.
                                    .ToolTipText = Mid(LoginStateText, 1, LoginStateText.Length - 2)
                                Else
                                    .ToolTipText = ""
                                End If

                            End With

                            ' Every user node, attached or hidden, joins the same list that the
                            ' group lookup scans.
                            PrivateTreeNodeList.Add(MyTreeNode)

                            ' When all users are shown, the total counts everyone; otherwise it
                            ' counts only the online users that were actually attached, leaving
                            ' hidden offline users out.
                            If TreeViewUserType Then
                                MyTreeNodeTag.TotalCount = MyTreeNodeTag.TotalCount + 1
                            Else
                                If MyUserInfo.LoginState > 0 Then MyTreeNodeTag.TotalCount = MyTreeNodeTag.TotalCount + 1
                            End If

                            ' LoginCount counts every state above 0, that is, anyone not offline.
                            If MyUserInfo.LoginState > 0 Then MyTreeNodeTag.LoginCount = MyTreeNodeTag.LoginCount + 1

                            ' Example: 3 users with 2 online shows "Name (2/3)" when all users are
                            ' shown and "Name (2/2)" when offline users are hidden; a group whose
                            ' total stays 0 keeps its plain name.
                            If MyTreeNodeTag.TotalCount > 0 Then
                                MyTreeNodeGroup.Text = MyTreeNodeTag.LoginName + " (" + CType(MyTreeNodeTag.LoginCount, String) + "/" + CType(MyTreeNodeTag.TotalCount, String) + ")"
                            End If

                            ' Writes the updated counts back into the group's Tag, so the next
                            ' record for the same group continues from them.
                            MyTreeNodeGroup.Tag = MyTreeNodeTag
                        Next
                    End If

                Catch ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "개인 사원 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                Finally

                    ' Finally runs on success and on error alike, so the tree is always released
                    ' and the next request always goes out.
                    If EnvironmentInfo.AutoOrgnExpandAll Then PrivateTree.ExpandAll()

                    ' Selects the first root group when there is one.
                    If PrivateTree.Nodes.Count > 0 Then PrivateTree.SelectedNode = PrivateTree.Nodes.Item(0)

                    PrivateTree.EndUpdate()

                    ' Sends the follow-up request "BL", reusing the string variable as the packet.
                    LoginStateText = "BL"
                    Socket.SendData(LoginStateText)

                End Try

            ' The server reported a failure: a message is shown and the user is logged out, and no
            ' follow-up request is sent.
            Case "2"

                ShowMessageBox(Me, "메디통 메신저", "개인 사원 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", , True)
                LogoutProcess()

            Case "3"

                ShowMessageBox(Me, "메디통 메신저", "개인 사원 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", , True)
                LogoutProcess()

            Case "9"

                ShowMessageBox(Me, "메디통 메신저", "개인 사원 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", , True)
                LogoutProcess()

        End Select

    End Sub

    ''' <summary>
    ''' 서버로부터 받은 링크 결과를 처리 한다.(APAA 패킷 수신 결과 처리)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResultLink(ByVal ResultCode As String, ByVal Data As String)

        Dim MyTreeNode As TreeNode
        Dim MyTreeNodeGroup As TreeNode
        Dim TempLoginID As String = Nothing
        Dim MyUserInfo As New Module_Main.UserInfoType
        Dim LoginUserCount As Integer
        ' Data is a Chr(3)-separated list of title/target pairs: even indexes hold titles and odd
        ' indexes hold targets.
        Dim DataSplit() As String = Split(Data, Chr(3))

        Select Case ResultCode

            Case "1"

                Try

                    ' The list, the link arrays and the tree are all cleared first, so each reply
                    ' replaces the previous links entirely.
                    FavoriteTreeNodeList.Clear()

                    ' Only slots 1 to 32 are cleared, matching the 1-based filling below; both
                    ' arrays need at least 33 elements for this call to succeed.
                    Array.Clear(LinkItemTitle, 1, 32)
                    Array.Clear(LinkItem, 1, 32)

                    FavoriteTree.BeginUpdate()
                    FavoriteTree.Nodes.Clear()

                    MyUserInfo.LoginID = "G00000"
                    MyUserInfo.LoginName = "바로가기"
                    MyUserInfo.LoginCount = 0
                    MyUserInfo.TotalCount = 0

                    ' One blue bold root node, tagged G00001, holds every link; its text is later
                    ' set again from the Tag name, which is the same string.
                    MyTreeNodeGroup = FavoriteTree.Nodes.Add("즐겨찾기")

                    MyUserInfo.LoginID = "G00001"
                    MyUserInfo.LoginName = "즐겨찾기"
                    MyUserInfo.LoginCount = 0
                    MyUserInfo.TotalCount = 0


                    With MyTreeNodeGroup
                        .Tag = MyUserInfo
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New Drawing.Font("굴림", 9, FontStyle.Bold)
                    End With

                    MyTreeNodeGroup.Text = MyUserInfo.LoginName
                    FavoriteTreeNodeList.Add(MyTreeNodeGroup)

                    ' Stops one short of the upper bound, so i + 1 is always in range. Example:
                    ' Title1, Target1, Title2, Target2 gives upper bound 3, so i takes 0 and 2; a
                    ' trailing separator's extra empty item is skipped. Empty data gives one empty
                    ' item and no iterations.
                    For i = 0 To DataSplit.GetUpperBound(0) - 1 Step 2

                        MyTreeNode = New TreeNode(DataSplit(i), 0, 0)
                        MyTreeNodeGroup.Nodes.Add(MyTreeNode)

                        ' The counter is raised before use, so the first link goes to index 1.
                        LoginUserCount = LoginUserCount + 1
                        LinkItemTitle(LoginUserCount) = DataSplit(i)
                        LinkItem(LoginUserCount) = DataSplit(i + 1)

                        ' The link node's Tag reuses the user info shape: the title with a "U"
                        ' prefix as the id, the target as the name, state "0" and blank details.
                        MyUserInfo.LoginID = "U" + DataSplit(i)
                        MyUserInfo.LoginName = DataSplit(i + 1)
                        MyUserInfo.Position = ""
                        MyUserInfo.NickName = ""
                        MyUserInfo.LoginState = "0"
                        MyUserInfo.Phone = ""
                        MyUserInfo.HP = ""
                        MyUserInfo.Part = ""

                        With MyTreeNode
                            .Tag = MyUserInfo
                            ' Image 9 overrides the 0 passed to the constructor and marks the node
                            ' as a link.
                            .ImageIndex = 9
                            .SelectedImageIndex = 9
                            .ForeColor = Color.FromArgb(112, 112, 112)
                        End With

                        ' The list ends up with the group node first, then the links in the order
                        ' received.
                        FavoriteTreeNodeList.Add(MyTreeNode)

                    Next

                Catch ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                Finally

                    ' On success or error, the tree is released, the next request ("AA" plus the
                    ' user's own employee number) is sent and the login panel is hidden.
                    FavoriteTree.ExpandAll()
                    If FavoriteTree.Nodes.Count > 0 Then FavoriteTree.SelectedNode = FavoriteTree.Nodes.Item(0)
                    FavoriteTree.EndUpdate()


                    TempLoginID = "AA" + MyInfo.EmpSeqNo
                    Socket.SendData(TempLoginID)

                    LoginPanel.Visible = False
                End Try

            ' These failure codes log the user out instead and leave the login panel as it is.
            Case "2"

                ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", , True)
                LogoutProcess()

            Case "3"

                ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", , True)
                LogoutProcess()

            Case "9"

                ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", , True)
                LogoutProcess()

        End Select


    End Sub

    ''' <summary>
    ''' 서버로부터 받은 그룹 생성 결과를 처리 한다.(APAG 패킷 수신 결과 처리)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResultPrivateGroupCreate(ByVal ResultCode As String, ByVal Data As String)

        Dim MyTreeNode As TreeNode
        ' Data holds the new group's id in field 0 and its name in field 1.
        Dim DataSplit() As String = Split(Data, Chr(2))
        Dim MyUserInfo As New Module_Main.UserInfoType

        Select Case ResultCode

            Case "1"

                Try

                    ' The new group is appended as the last root node of the personal tree.
                    MyTreeNode = PrivateTree.Nodes.Add(DataSplit(1))

                    ' Uses the same "G" prefix that ResultPrivateUser matches when placing users
                    ' into groups.
                    MyUserInfo.LoginID = "G" + DataSplit(0)
                    MyUserInfo.LoginName = DataSplit(1)
                    ' With zero counts, the group shows its plain name until users are counted
                    ' into it.
                    MyUserInfo.LoginCount = 0
                    MyUserInfo.TotalCount = 0

                    With MyTreeNode
                        .Tag = MyUserInfo
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New Drawing.Font("굴림", 9, FontStyle.Bold)
                    End With

                    ' Adding the node to PrivateTreeNodeList is what lets the user lookup find
                    ' this group.
                    PrivateTreeNodeList.Add(MyTreeNode)

                    MyTreeNode.Text = MyTreeNode.Text

                Catch ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "그룹 생성 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                Finally
                    ' Runs whether or not the node was created.
                    ShowFriendAddMenu()
                End Try

            ' Unlike the other two handlers, failures here only show a message and keep the
            ' session; code 2 means a group with the same name already exists.
            Case "2"

                ShowMessageBox(Me, "메디통 메신저", "그룹 생성을 실패 했습니다.\n같은 이름의 그룹이 이미 있습니다.", , True)

            Case "3"

                ShowMessageBox(Me, "메디통 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 데이터베이스 입력 오류", , True)

            Case "4"

                ShowMessageBox(Me, "메디통 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 데이터베이스 조회 오류", , True)

            Case "5"

                ShowMessageBox(Me, "메디통 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 서버 내부 오류", , True)

            Case "9"

                ShowMessageBox(Me, "메디통 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", , True)

        End Select

    End Sub


#End Region

End Class
