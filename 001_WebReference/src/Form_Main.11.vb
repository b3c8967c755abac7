Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes a file-data reply to the open memo window it belongs to. The first Chr(2)-separated
    ''' field of Data is the memo's GUID, but the whole unsplit Data string is passed on to that
    ''' window.
    ''' </summary>
    Private Sub ResultMemoFileData(ByVal ResultCode As String, ByVal Data As String)
        Dim ArrData As String() = Split(Data, Chr(2))
        Try
            Dim MemoWindow As Form_MemoSend
            ' Only the first window in MemoSendList whose MemoGuID matches gets the data. If no
            ' window matches, the reply is dropped.
            For Each MemoWindow In MemoSendList
                If MemoWindow.MemoGuID = ArrData(0) Then
                    MemoWindow.MemoFileDataSend(ResultCode, Data)
                    Exit For
                End If
            Next
        Catch ex As Exception
            ShowMessageBox(Me, "메디통 메신저", "파일 전송 처리 중 오류가 발생 했습니다.", ex.ToString(), True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a nickname change reported by the server. Data is split on Chr(2) into the bare
    ''' login ID (field 0) and the new nickname (field 1). The change is written to the user's own
    ''' nickname box and MyInfo, to matching company and personal tree nodes, and to one-to-one chat
    ''' windows with that user.
    ''' </summary>
    Private Sub ResultUserNickNameChange(ByVal ResultCode As String, ByVal Data As String)
        Dim UserInfo As UserInfoType
        Dim Temp As String
        Dim ArrData As String() = Split(Data, Chr(2))
        ' Only result code "1" is processed; any other code leaves everything unchanged.
        Select Case ResultCode
            Case "1"
                Dim UserWindow As Form_Dialog
                ' The server names the user by LoginID; the trees compare LoginIDs, the chat
                ' windows EmpSeqNos. GetUserInfo takes either key, so both are known here.
                Dim Who As UserInfoType = GetUserInfo(ArrData(0))
                Dim WhoLogin As String = If(UCase(Mid(Who.LoginID, 1, 1)) = "U", Mid(Who.LoginID, 2), ArrData(0))
                Dim WhoEmp As String = If(Who.EmpSeqNo <> "", Who.EmpSeqNo, ArrData(0))
                Dim IsWho As Func(Of String, Boolean) = Function(Key) Key <> "" AndAlso (Key = WhoLogin OrElse Key = WhoEmp OrElse Key = ArrData(0))
                If ArrData.Length < 2 Then Exit Sub
                ' One's own nickname, also when the company tree is empty.
                If IsWho(MyInfo.LoginID) OrElse IsWho(MyInfo.EmpSeqNo) Then
                    txtMyNicName.Text = Trim(ArrData(1))
                    MyInfo.NickName = Trim(ArrData(1))
                End If
                Try
                    ' BeginUpdate stops the tree from redrawing while node texts are rewritten.
                    ' The matching EndUpdate after the loop lets it draw once.
                    CompanyTree.BeginUpdate()
                    Dim UserNode As TreeNode
                    For Each UserNode In CompanyTreeNodeList.Values
                        UserInfo = UserNode.Tag
                        ' Tree node IDs have a leading "U" that the server ID lacks. For example,
                        ' a node with LoginID "U1234" matches ArrData(0) = "1234".
                        If Mid(UserInfo.LoginID, 1, 1) = "U" And IsWho(Mid(UserInfo.LoginID, 2)) Then
                            UserInfo.NickName = Trim(ArrData(1))
                            ' Picks the status suffix for the node text from the login state.
                            ' State 0 gives no suffix.
                            Select Case UserInfo.LoginState
                                Case 0
                                    Temp = ""
                                Case 1
                                    Temp = "[온라인]"
                                Case 2
                                    Temp = "[자리비움]"
                                Case 3
                                    Temp = "[다른 작업 중]"
                                Case 4
                                    Temp = "[통화 중]"
                                Case 5
                                    Temp = "[회의 중]"
                                Case 6
                                    Temp = "[외근 중]"
                            End Select
                            ' UserViewType chooses the label layout: 0 leads with the position, 1
                            ' with the bare login ID, and 2 with the name only. The nickname
                            ' appears in parentheses only when CompanyGroupNicknameView is on and
                            ' the nickname is not empty. For example, Position "Manager",
                            ' LoginName "Kim", nickname "K" and state 1 give "[Manager] Kim (K)
                            ' [온라인]".
                            Select Case EnvironmentInfo.UserViewType
                                Case 0
                                    UserNode.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & Temp
                                Case 1
                                    UserNode.Text = "[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & Temp
                                Case 2
                                    UserNode.Text = UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & Temp
                            End Select
                            ' Stores the updated record back in the node's Tag, so later lookups
                            ' through the node see the new nickname.
                            UserNode.Tag = UserInfo
                            ' The company list is treated as holding one node per user, so the
                            ' search stops at the first match.
                            Exit For
                        End If
                    Next
                    CompanyTree.EndUpdate()

                    PrivateTree.BeginUpdate()
                    ' Unlike the company loop, this loop has no Exit For. Every personal-list node
                    ' for that user is updated.
                    For Each UserNode In PrivateTreeNodeList
                        UserInfo = UserNode.Tag
                        If Mid(UserInfo.LoginID, 1, 1) = "U" And IsWho(Mid(UserInfo.LoginID, 2)) Then
                            UserInfo.NickName = Trim(ArrData(1))
                            Select Case UserInfo.LoginState
                                Case 0
                                    Temp = ""
                                Case 1
                                    Temp = "[온라인]"
                                Case 2
                                    Temp = "[자리비움]"
                                Case 3
                                    Temp = "[다른 작업 중]"
                                Case 4
                                    Temp = "[통화 중]"
                                Case 5
                                    Temp = "[회의 중]"
                                Case 6
                                    Temp = "[외근 중]"
                            End Select
                            Select Case EnvironmentInfo.UserViewType
                                Case 0
                                    UserNode.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & Temp
                                Case 1
                                    UserNode.Text = "[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & Temp
                                Case 2
                                    UserNode.Text = UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & Temp
                            End Select
                            UserNode.Tag = UserInfo
                        End If
                    Next
                    PrivateTree.EndUpdate()

                    ' Only dialogs with DialogType 0, meaning one-to-one chats, are retitled. A
                    ' dialog qualifies when its DestinationID equals the bare ID.
                    For Each UserWindow In UserDialogList.Values
                        If UserWindow.DialogType = 0 Then
                            If IsWho(UserWindow.DestinationID) Then
                                ' The title comes from GetUserInfo for that ID rather than from a
                                ' tree node's record. When the nickname is empty, the parentheses
                                ' are omitted.
                                UserInfo = GetUserInfo(ArrData(0))
                                If UserInfo.NickName.Length > 0 Then
                                    UserWindow.DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")"
                                    UserWindow.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
                                Else
                                    UserWindow.DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                                    UserWindow.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
                                End If
                                ' Copies the window caption into the custom title label so the two
                                ' stay identical.
                                UserWindow.Label_Title.Text = UserWindow.Text
                            End If
                        End If
                    Next
                Catch ex As Exception
                    ' Any exception raised during the update is shown to the user with its full
                    ' exception text.
                    ShowMessageBox(Me, "메디통 메신저", "대화명 변경 처리 중 오류가 발생 했습니다.", ex.ToString(), True)
                End Try
            Case Else
        End Select
    End Sub

End Class
