' Handles the server's replies to login and to the three contact-list requests (company groups,
' company users, private groups). Each reply arrives as a result code plus a Chr(2)-separated
' field string that is split into flat fixed-width records. After each successful step a follow-up
' request is sent: "HP", "AG" and "PR" after login, "AL" after company groups, "AH" after company
' users, and "AM" after private groups. The company-group handler registers every group node in
' CompanyTreeNodeList under "G"+id, and the company-user handler looks parents up there, so groups
' must be loaded before users. Server error codes close the socket during login and call
' LogoutProcess in the other handlers.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For ResultCode "1", ArrData(0) carries the login outcome: "0" unknown ID, "1" success, "2"
    ''' wrong password, "3" restricted user. Any other ResultCode or outcome value matches no branch
    ''' and does nothing.
    ''' </summary>
    Private Sub ResultLogin(ByVal ResultCode As String, ByVal Data As String)
        Dim ArrData() As String
        Dim NewVersion As String
        Dim UpdateFile As String

        ' Microsoft.VisualBasic.Split returns one empty element for an empty Data, so ArrData(0)
        ' is "" in that case and no outcome branch matches.
        ArrData = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Select Case ArrData(0)
                    Case "0"
                        ' Each failed outcome closes the connection and hides LoggingPanel, so the
                        ' form leaves its logging-in state.
                        Socket.Close()
                        ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n아이디가 존재하지 않습니다.", "", True)
                        LoggingPanel.Visible = False
                    Case "1"
                        ' Errors in profile setup are reported here, but the Finally block still
                        ' sends the follow-up requests.
                        Try
                            '버전 체크
                            '   = 서버 버전이 높으면 업데이트 수행
                            '   = 서버 버전이 낮거나 같으면 업데이트 생략
                            Try
                                ' Fields 9 and 10 hold the server's version and the update file
                                ' name. If they are missing, the empty Catch swallows the error
                                ' and login continues without an update check.
                                NewVersion = ArrData(9)
                                UpdateFile = ArrData(10)
                                ' An update runs only when the server version compares greater
                                ' than MessengerVersion and UpdateFlag is set. Equal or lower
                                ' versions skip it.
                                If (NewVersion > MessengerVersion) And (UpdateFlag) Then
                                    Process.Start(IO.Path.Combine(Application.StartupPath, "Alvivio Messenger Update.exe"), """Update:" + UpdateFile + """")
                                    ' Application.Exit returns to this method, so the profile
                                    ' setup, registry writes and Finally requests below still
                                    ' execute before the form closes.
                                    Application.Exit()
                                End If
                            Catch
                            End Try

                            '본사람 정보 설정
                            MyInfo.LoginFlag = True
                            MyInfo.LoginState = 1
                            ' Success-record layout: 2 name, 3 position, 4 nickname, 5 phone, 6
                            ' mobile, 8 photo, 11 EmpSeqNo, 12 office code. LogInProcess runs only
                            ' after all of these are filled in.
                            MyInfo.LoginName = ArrData(2)
                            MyInfo.Position = IIf(ArrData(3).Length = 0, "", ArrData(3))
                            MyInfo.NickName = ArrData(4)
                            MyInfo.PhotoImage = ArrData(8)
                            MyInfo.Phone = ArrData(5)
                            MyInfo.HP = ArrData(6)
                            MyInfo.EmpSeqNo = ArrData(11)
                            MyInfo.OfficeCode = ArrData(12)
                            LogInProcess()

                            '로그인 입력값 저장
                            If EnvironmentInfo.LoginIDSaveFlag Then WriteRegKey("Software\Alvivio\ElveLia Messenger", "LoginID", MyInfo.LoginID)
                            ' LoginID and OfficeID are written only when their save flags are on,
                            ' and only after the profile has been applied without error.
                            If EnvironmentInfo.OfficeCodeSaveFalg Then WriteRegKey("Software\Alvivio\ElveLia Messenger", "OfficeID", MyInfo.OfficeID)
                        Catch ex As Exception
                            ' ex.ToString is passed as the detail text, so the full stack trace
                            ' reaches the message box.
                            ShowMessageBox(Me, "메디통 메신저", "로그인 중 오류가 발생 했습니다.", ex.ToString, True)
                        Finally
                            ' These three requests are sent even when profile setup threw. In that
                            ' case EmpSeqNo may still hold its earlier value when "PR" is built.
                            Socket.SendData("HP")
                            Socket.SendData("AG")
                            Socket.SendData("PR" + MyInfo.EmpSeqNo)
                        End Try
                    Case "2"
                        Socket.Close()
                        ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n비밀번호가 틀립니다.", "", True)
                        LoggingPanel.Visible = False
                    Case "3"
                        Socket.Close()
                        ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n사용이 제한된 사용자 입니다.", "", True)
                        LoggingPanel.Visible = False
                End Select

            ' Server-side failures close the socket here instead of calling LogoutProcess, because
            ' no session has been established yet.
            Case "2" '서버 데이터 조회 오류
                Socket.Close()
                ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", "", True)
                LoggingPanel.Visible = False

            Case "3" '서버 데이터 업데이트 오류
                Socket.Close()
                ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n서버 오류: 데이터베이스 업데이트 오류", "", True)
                LoggingPanel.Visible = False

            Case "4" '서버 내부 오류
                Socket.Close()
                ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n서버 오류: 서버 내부 오류", "", True)
                LoggingPanel.Visible = False

            Case "9" 'DB 접속 오류
                Socket.Close()
                ShowMessageBox(Me, "메디통 메신저", "로그인을 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)
                LoggingPanel.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the company tree's group level from records of three fields: group id, group name,
    ''' and either the parent group id or "ROOT".
    ''' </summary>
    Private Sub ResultCompanyGroup(ByVal ResultCode As String, ByVal Data As String)
        Dim ArrData() As String
        Dim ParentNode As TreeNode
        Dim Node As TreeNode
        Dim ArrIndex As Integer
        Dim UserInfo As UserInfoType

        ArrData = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    CompanyTree.BeginUpdate()
                    ' The key list is cleared together with the tree so no lookup can return a
                    ' node from a previous load.
                    CompanyTreeNodeList.Clear()
                    CompanyTree.Nodes.Clear()
                    ' Guards the empty reply, for which Split would still yield one element and
                    ' the record loop would index past it.
                    If Data.Length > 0 Then
                        ' The field count must be a multiple of three. A short final record throws
                        ' IndexOutOfRange, which lands in Catch after the earlier groups were
                        ' already added.
                        For ArrIndex = 0 To ArrData.Length - 1 Step 3
                            ' ROOT records become top-level nodes. Each one starts with LoginCount
                            ' and TotalCount at zero, which other code presumably updates as users
                            ' are counted.
                            If ArrData(ArrIndex + 2) = "ROOT" Then
                                Node = CompanyTree.Nodes.Add(ArrData(ArrIndex + 1))
                                With UserInfo
                                    .LoginID = "G" + ArrData(ArrIndex + 0)
                                    .LoginName = ArrData(ArrIndex + 1)
                                    .LoginCount = 0
                                    .TotalCount = 0
                                End With

                                '상태표시 기본값 설정
                                With Node
                                    .Tag = UserInfo
                                    .ImageIndex = 1
                                    .SelectedImageIndex = 1
                                    .ForeColor = Color.FromArgb(0, 128, 200)
                                    .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                End With

                                ' Every group node is registered under "G"+id so that child groups
                                ' and the user loader can find it by key.
                                CompanyTreeNodeList.Add("G" + ArrData(ArrIndex + 0), Node)
                                Node.Text = UserInfo.LoginName
                            Else
                                ' A parent is found only if its record came earlier in the reply.
                                ' A child listed before its parent fails this lookup and aborts
                                ' the rest of the load through Catch.
                                ParentNode = CompanyTreeNodeList("G" & ArrData(ArrIndex + 2))
                                Node = ParentNode.Nodes.Add(ArrData(ArrIndex + 1))
                                With UserInfo
                                    ' Child groups leave LoginCount and TotalCount at whatever the
                                    ' UserInfo variable held from the previous record.
                                    .LoginID = "G" + ArrData(ArrIndex + 0)
                                    .LoginName = ArrData(ArrIndex + 1)
                                End With

                                '상태표시 기본값 설정
                                With Node
                                    .Tag = UserInfo
                                    .ImageIndex = 1
                                    .SelectedImageIndex = 1
                                    .ForeColor = Color.FromArgb(0, 128, 200)
                                    .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                End With

                                CompanyTreeNodeList.Add("G" + ArrData(ArrIndex + 0), Node)
                                Node.Text = UserInfo.LoginName
                            End If

                        Next
                    End If
                Catch ex As Exception
                    ' Errors are shown but not followed by a logout. The partial tree is kept and
                    ' the Finally block still requests the next step.
                    ShowMessageBox(Me, "메디통 메신저", "회사 그룹 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                Finally
                    ' EndUpdate must pair with the BeginUpdate above, so it sits in Finally to
                    ' repaint even after an exception.
                    If EnvironmentInfo.AutoOrgnExpandAll Then CompanyTree.ExpandAll()
                    CompanyTree.EndUpdate()
                    ' "AL" asks for the next stage of data, and it is sent even after a partial
                    ' load.
                    Socket.SendData("AL")
                End Try

            ' Codes "2", "3" and "9" end the session through LogoutProcess. Any other non-"1" code
            ' is ignored.
            Case "2" '서버 데이터 조회 오류
                ShowMessageBox(Me, "메디통 메신저", "회사 그룹 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", "", True)
                LogoutProcess()

            Case "3" '서버 내부 오류
                ShowMessageBox(Me, "메디통 메신저", "회사 그룹 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", "", True)
                LogoutProcess()

            Case "9" 'DB 접속 오류
                ShowMessageBox(Me, "메디통 메신저", "회사 그룹 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)
                LogoutProcess()
        End Select
    End Sub

    ''' <summary>
    ''' Adds users under their groups from records of twelve fields: group id, user id, name,
    ''' position, nickname, state, phone, mobile, department, IP, EmpSeqNo and office code.
    ''' </summary>
    Private Sub ResultCompanyUser(ByVal ResultCode As String, ByVal Data As String)
        Dim ArrData() As String
        Dim ParentNode As TreeNode
        Dim Node As TreeNode = Nothing
        Dim ArrIndex As Integer
        Dim ParentNodeInfo As UserInfoType
        Dim Node_UserInfo As UserInfoType
        Dim ToolTipText As String = Nothing

        ParentNodeInfo = New UserInfoType
        Node_UserInfo = New UserInfoType

        ArrData = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    CompanyTree.BeginUpdate()
                    If Data.Length > 0 Then
                        For ArrIndex = 0 To ArrData.Length - 1 Step 12
                            '부모 노드 설정
                            ParentNode = CompanyTreeNodeList("G" + ArrData(ArrIndex + 0))
                            ' The group's Tag is read into ParentNodeInfo, but this method does
                            ' not use it further.
                            ParentNodeInfo = ParentNode.Tag

                            '사용자 그룹 정보 설정
                            Select Case ArrData(ArrIndex + 5)
                                ' At this point ToolTipText holds the status suffix for the node
                                ' label. States 2 to 6 add a bracketed label, and 0 or 1 add
                                ' nothing. It is reused for the hover tooltip further down.
                                Case Nothing
                                    ToolTipText = ""

                                Case "0"
                                    ToolTipText = ""

                                Case "1"
                                    ToolTipText = ""

                                Case "2"
                                    ToolTipText = "[자리비움]"

                                Case "3"
                                    ToolTipText = "[다른 작업 중]"

                                Case "4"
                                    ToolTipText = "[통화 중]"

                                Case "5"
                                    ToolTipText = "[회의 중]"

                                Case "6"
                                    ToolTipText = "[외근 중]"

                            End Select

                            With Node_UserInfo
                                ' The "U" prefix keeps user keys from colliding with "G" group
                                ' keys in CompanyTreeNodeList. For example, user 15 and group 15
                                ' get the keys "U15" and "G15".
                                .LoginID = "U" + ArrData(ArrIndex + 1)
                                .LoginName = Trim(ArrData(ArrIndex + 2))
                                .Position = IIf(Trim(ArrData(ArrIndex + 3)) = "", "", ArrData(ArrIndex + 3))
                                .NickName = Trim(ArrData(ArrIndex + 4))
                                .LoginState = ArrData(ArrIndex + 5)
                                .Phone = ArrData(ArrIndex + 6)
                                .HP = ArrData(ArrIndex + 7)
                                .Part = ArrData(ArrIndex + 8)
                                .IP = ArrData(ArrIndex + 9)
                                .EmpSeqNo = ArrData(ArrIndex + 10)
                                .OfficeCode = ArrData(ArrIndex + 11)
                            End With

                            '노드 추가
                            Select Case EnvironmentInfo.UserViewType
                                ' View type 0 labels a node "[position] name (nick) status". The
                                ' nickname part is shown only when CompanyGroupNicknameView is on
                                ' and the nickname is not empty.
                                Case 0
                                    ' Insert(0) puts each user above earlier siblings. Users A
                                    ' then B in one group show as B, A, and both appear above that
                                    ' group's subgroup nodes.
                                    If TreeViewUserType Then
                                        Node = ParentNode.Nodes.Insert(0, "[" + Node_UserInfo.Position + "] " + Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                    Else
                                        ' When TreeViewUserType is off, a user in state "0" gets a
                                        ' node that is never attached to ParentNode. It stays out
                                        ' of the tree but is still registered under its "U" key
                                        ' below.
                                        If Node_UserInfo.LoginState = "0" Then
                                            Node = New TreeNode("[" + Node_UserInfo.Position + "] " + Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                        Else
                                            Node = ParentNode.Nodes.Insert(0, "[" + Node_UserInfo.Position + "] " + Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                        End If
                                    End If

                                Case 1
                                    If TreeViewUserType Then
                                        ' View type 1 shows the login ID. Mid(..., 2) drops the
                                        ' "U" prefix, so "U15" is displayed as "[15]".
                                        Node = ParentNode.Nodes.Insert(0, "[" + Mid(Node_UserInfo.LoginID, 2) + "] " + Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                    Else
                                        If Node_UserInfo.LoginState = "0" Then
                                            Node = New TreeNode("[" + Mid(Node_UserInfo.LoginID, 2) + "] " + Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                        Else
                                            Node = ParentNode.Nodes.Insert(0, "[" + Mid(Node_UserInfo.LoginID, 2) + "] " + Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                        End If
                                    End If

                                Case 2
                                    If TreeViewUserType Then
                                        ' View type 2 shows the name without any bracketed prefix.
                                        Node = ParentNode.Nodes.Insert(0, Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                    Else
                                        If Node_UserInfo.LoginState = "0" Then
                                            Node = New TreeNode(Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                        Else
                                            Node = ParentNode.Nodes.Insert(0, Node_UserInfo.LoginName + " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Node_UserInfo.NickName = "", "", "(" + Node_UserInfo.NickName + ") "), "") & ToolTipText)
                                        End If
                                    End If

                            End Select

                            ' Each user stores a reference to its group node, so later code can
                            ' reach the group from the user's Tag.
                            Node_UserInfo.CompanyGroupNode = ParentNode

                            '상태표시 기본값 설정
                            With Node
                                .Tag = Node_UserInfo
                                ' The state is offset past the group icon. State "0" uses image 2
                                ' and state "3" uses image 5, while group nodes use image 1.
                                .ImageIndex = Node_UserInfo.LoginState + 2
                                .SelectedImageIndex = Node_UserInfo.LoginState + 2
                                .ForeColor = Color.FromArgb(112, 112, 112)
                                .NodeFont = UserNodeFont
                            End With

                            ' If no tooltip field is enabled, the tooltip is cleared instead,
                            ' because ToolTipText still holds the status suffix.
                            If EnvironmentInfo.ToolTipViewType_UserPart Or EnvironmentInfo.ToolTipViewType_UserID Or EnvironmentInfo.ToolTipViewType_UserName Or EnvironmentInfo.ToolTipViewType_UserTel Or EnvironmentInfo.ToolTipViewType_UserHP Then
                                ToolTipText = ""
                                If EnvironmentInfo.ToolTipViewType_UserPart Then ToolTipText = ToolTipText + " 부서 : " + Node_UserInfo.Part + " " + vbCrLf
                                If EnvironmentInfo.ToolTipViewType_UserID Then ToolTipText = ToolTipText + " 아이디 : " + Mid(Node_UserInfo.LoginID, 2) + " " + vbCrLf
                                If EnvironmentInfo.ToolTipViewType_UserName Then ToolTipText = ToolTipText + " 이름 : " + Node_UserInfo.LoginName + " " + vbCrLf
                                If EnvironmentInfo.ToolTipViewType_UserTel Then ToolTipText = ToolTipText + " 전화 : " + Node_UserInfo.Phone + " " + vbCrLf
                                If EnvironmentInfo.ToolTipViewType_UserHP Then ToolTipText = ToolTipText + " 휴대폰 : " + Node_UserInfo.HP + " " + vbCrLf
                                ' Every enabled line ends with " " followed by vbCrLf. Cutting the
                                ' last two characters removes only the final line break, so a lone
                                ' name line becomes " 이름 : <name> ".
                                Node.ToolTipText = Mid(ToolTipText, 1, ToolTipText.Length - 2)
                            Else
                                Node.ToolTipText = ""
                            End If

                            ' A duplicate user id would make this Add fail and abort the remaining
                            ' records through Catch.
                            CompanyTreeNodeList.Add("U" + ArrData(ArrIndex + 1), Node)
                        Next

                        ' DisplayLoginCount runs only when at least one user record was processed
                        ' without error.
                        DisplayLoginCount()
                    End If
                Catch ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "회사 사원 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                Finally
                    ' When not expanding everything, only the first root group is opened, so the
                    ' top of the organization is visible.
                    If EnvironmentInfo.AutoOrgnExpandAll Then
                        CompanyTree.ExpandAll()
                    Else
                        If CompanyTree.Nodes.Count > 0 Then CompanyTree.Nodes(0).Expand()
                    End If
                    ' Selecting the first root gives the tree a defined selection after the
                    ' reload.
                    If CompanyTree.Nodes.Count > 0 Then CompanyTree.SelectedNode = CompanyTree.Nodes(0)
                    CompanyTree.EndUpdate()
                    ' "AH" requests the next stage of data, and it is sent even when this load
                    ' failed partway.
                    Socket.SendData("AH")
                End Try

            ' Same error codes as the group loader. Each one shows the message and then logs out.
            Case "2" '서버 데이터 조회 오류
                ShowMessageBox(Me, "메디통 메신저", "회사 사원 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", "", True)
                LogoutProcess()

            Case "3" '서버 내부 오류
                ShowMessageBox(Me, "메디통 메신저", "회사 사원 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", "", True)
                LogoutProcess()

            Case "9" 'DB 접속 오류
                ShowMessageBox(Me, "메디통 메신저", "회사 사원 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)
                LogoutProcess()
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the private-group tree from records of two fields, group id and name. Every group
    ''' is added at the top level.
    ''' </summary>
    Private Sub ResultPrivateGroup(ByVal ResultCode As String, ByVal Data As String)
        Dim ArrData() As String
        Dim Node As TreeNode
        Dim ArrIndex As Integer
        Dim UserInfo As UserInfoType

        UserInfo = New UserInfoType

        ArrData = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    PrivateTree.BeginUpdate()
                    PrivateTreeNodeList.Clear()
                    PrivateTree.Nodes.Clear()
                    If Data.Length > 0 Then
                        ' A trailing odd field would make ArrIndex + 1 run past the array, which
                        ' throws into Catch.
                        For ArrIndex = 0 To ArrData.Length - 1 Step 2
                            Node = PrivateTree.Nodes.Add(ArrData(ArrIndex + 1))
                            With UserInfo
                                .LoginID = "G" + ArrData(ArrIndex + 0)
                                .LoginName = ArrData(ArrIndex + 1)
                                .LoginCount = 0
                                .TotalCount = 0
                            End With

                            '상태표시 기본값 설정
                            With Node
                                .Tag = UserInfo
                                .ImageIndex = 1
                                .SelectedImageIndex = 1
                                .ForeColor = Color.FromArgb(0, 128, 200)
                                .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                            End With

                            ' Unlike the company list, this list is not keyed, so groups are found
                            ' by position or by their Tag's "G"+id rather than by a key lookup.
                            PrivateTreeNodeList.Add(Node)
                            Node.Text = UserInfo.LoginName
                        Next
                    End If
                Catch ex As Exception
                    ShowMessageBox(Me, "메디통 메신저", "개인 그룹 정보 처리중 오류가 발생 했습니다.", ex.ToString, True)
                Finally
                    If EnvironmentInfo.AutoOrgnExpandAll Then PrivateTree.ExpandAll()
                    PrivateTree.EndUpdate()
                    ' The friend-add menu is rebuilt from the freshly loaded private groups before
                    ' "AM" is sent.
                    ShowFriendAddMenu() '친구추가 메뉴 설정
                    Socket.SendData("AM")
                End Try

            ' Server errors here log out, the same way as the company loaders.
            Case "2" '서버 데이터 조회 오류
                ShowMessageBox(Me, "메디통 메신저", "개인 그룹 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", "", True)
                LogoutProcess()

            Case "3" '서버 내부 오류
                ShowMessageBox(Me, "메디통 메신저", "개인 그룹 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", "", True)
                LogoutProcess()

            Case "9" 'DB 접속 오류
                ShowMessageBox(Me, "메디통 메신저", "개인 그룹 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)
                LogoutProcess()
        End Select
    End Sub

End Class
