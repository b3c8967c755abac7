Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "대화창 호출"
    '대화창 창 띄우기
    Private Sub ShowDialogWindow(ByVal MenuClick As Boolean, Optional ByVal IsFileSend As Boolean = False)
        ' There are three outcomes. A single online colleague gets a one-to-one window. With
        ' MenuClick set, a multi-selection or a group node is reduced to online colleagues other
        ' than the user: one remaining colleague gives a one-to-one window, more give a group
        ' window. Anything else does nothing. IsFileSend makes every path show the file picker
        ' first, and cancelling it returns without showing a new window. Any exception inside the
        ' Try is caught and discarded, so the method simply returns.
        Dim i As Integer
        Dim GuidValue As Guid
        Dim SearchFlag As Boolean = False
        Dim FileCount As Integer
        Dim FileList As String = "" '선택된 파일 목록
        Dim FilePath As String = "" '선택된 파일 경로
        Dim strMsg As String = Nothing
        Dim UserDialog As Form_Dialog
        Dim TNode As TreeNode
        Dim LoginState As String
        ' Set when a colleague warning has been written into the banner, so the user's own status
        ' line is appended after a line break instead of on the same line.
        Dim IsScroll As Boolean

        Try
            Dim TempUserInfo As UserInfoType
            Dim TreeView As ExtensionTreeview
            Dim FileNames As String()
            Dim strUserList As String()

            ' Only the visible tree is consulted, so a selection left in the hidden tree is
            ' ignored.
            If CompanyTree.Visible = True Then
                TNode = CompanyTree.SelectedNode
                TreeView = CompanyTree
            Else
                TNode = PrivateTree.SelectedNode
                TreeView = PrivateTree
            End If

            If Not TNode Is Nothing Then
                ' Each tree node's Tag holds its UserInfoType. The first character of LoginID
                ' marks the node kind: "U" for a single colleague and "G" for a group, which
                ' GetChildrenList descends into.
                TempUserInfo = CType(TNode.Tag, UserInfoType)

                ' The one-to-one path needs exactly one selected node that is a user. The menu
                ' branch is an ElseIf of this test, so a single selected user who is offline
                ' (LoginState 0), or who is the user themself, produces no window at all, even
                ' from the menu.
                If TreeView.SelectedNodes.Count = 1 And Mid(TempUserInfo.LoginID, 1, 1) = "U" Then
                    If Not TempUserInfo.LoginState = 0 Then
                        If TempUserInfo.EmpSeqNo = MyInfo.EmpSeqNo Then
                            '해당 사람이 본인일 경우에는 아무것도 하지 않는다.
                        Else
                            ' A window is reused when its DestinationID equals the colleague's
                            ' EmpSeqNo or their LoginID without its first character, so repeated
                            ' requests for the same colleague bring back the same window.
                            For Each UserDialog In UserDialogList.Values
                                If UserDialog.DestinationID = TempUserInfo.EmpSeqNo Or (UserDialog.DestinationID = Mid(TempUserInfo.LoginID, 2)) Then
                                    ' The window is restored from minimised before the file picker
                                    ' runs, so cancelling the picker leaves it restored but not
                                    ' brought to the front.
                                    UserDialog.WindowState = System.Windows.Forms.FormWindowState.Normal
                                    If IsFileSend = True Then
                                        With OpenFileDialog
                                            .Title = "파일 열기"
                                            .Filter = "모든 파일 (*.*)|*.*"
                                            .Multiselect = True
                                        End With

                                        FileList = ""
                                        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                            FileNames = OpenFileDialog.FileNames
                                            ' Only non-empty paths that still exist are kept, each
                                            ' followed by ChrW(3). Two existing files A and B give
                                            ' A & ChrW(3) & B & ChrW(3) with FileCount 2. If none
                                            ' exist, the string stays empty and nothing is passed
                                            ' to the window.
                                            For Each FilePath In FileNames
                                                If FilePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FilePath) Then
                                                    FileCount += 1
                                                    FileList &= FilePath & ChrW(3)
                                                End If
                                            Next
                                            '파일 전송 이벤트 발생
                                            If FileCount > 0 Then
                                                ' Kind 2 hands the ChrW(3)-terminated path list to
                                                ' the window. With no usable files, the window is
                                                ' shown without it.
                                                UserDialog.InternalDisplayMessage(FileList, 2)
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    End If
                                    UserDialog.Show()
                                    UserDialog.BringToFront()
                                    UserDialog.Activate()
                                    SearchFlag = True
                                    ' Returning here skips the creation code below.
                                    Exit Sub
                                End If
                            Next
                            ' Reached only when no open window matches. The file picker runs
                            ' before the window exists, so cancelling it creates nothing.
                            If SearchFlag = False Then
                                If IsFileSend = True Then
                                    With OpenFileDialog
                                        .Title = "파일 열기"
                                        .Filter = "모든 파일 (*.*)|*.*"
                                        .Multiselect = True
                                    End With

                                    FileList = ""
                                    If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                        FileNames = OpenFileDialog.FileNames
                                        For Each FilePath In FileNames
                                            If FilePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FilePath) Then
                                                FileCount += 1
                                                FileList &= FilePath & ChrW(3)
                                            End If
                                        Next
                                    Else
                                        Exit Sub
                                    End If
                                End If

                                ' A new GUID joined with the user's EmpSeqNo forms both the
                                ' window's DialogGuid and its key in UserDialogList, so the list
                                ' key matches the window's own id.
                                GuidValue = System.Guid.NewGuid
                                UserDialog = New Form_Dialog
                                With UserDialog
                                    .DialogGuid = GuidValue.ToString & "-" & MyInfo.EmpSeqNo
                                    ' StartNow is a 14-digit local timestamp running from year to
                                    ' seconds; a start at 14:05:09 ends in 140509.
                                    .StartNow = Format(Now, "yyyyMMddHHmmss")
                                    UserDialogList.Add(GuidValue.ToString & "-" & MyInfo.EmpSeqNo, UserDialog)

                                    .DestinationID = TempUserInfo.EmpSeqNo

                                    ' Slot 0 of DialogUserList holds the user and slot 1 the
                                    ' colleague, which gives a participant count of 2.
                                    .DialogUserList(0) = MyInfo.EmpSeqNo
                                    .DialogUserList(1) = TempUserInfo.EmpSeqNo
                                    .DialogUserCount = 2

                                    ' The nickname is added in parentheses only when it is
                                    ' non-empty. The caption adds a suffix meaning a conversation
                                    ' with the person, and Label_Title copies the caption.
                                    If TempUserInfo.NickName.Length > 0 Then
                                        .DialogLabel.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " (" & TempUserInfo.NickName & ")"
                                        .Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " (" & TempUserInfo.NickName & ") 님과의 대화"
                                    Else
                                        .DialogLabel.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName
                                        .Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님과의 대화"
                                    End If

                                    .Label_Title.Text = .Text

                                    ' These Form_Dialog fields record the single colleague; the
                                    ' group path sets them to Nothing.
                                    .strDialogEmpSeqNo = TempUserInfo.EmpSeqNo
                                    .strDialogUserName = TempUserInfo.LoginName
                                End With

                                ' Maps the colleague's LoginState to a status icon and a status
                                ' word. States 0 (offline) and 1 (online) get an icon but no word.
                                ' States 2 to 6 get away, other work, on a call, in a meeting and
                                ' out of office. Any other value keeps the existing icon and
                                ' leaves the word empty.
                                Select Case TempUserInfo.LoginState
                                    Case 0
                                        LoginState = ""
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                                    Case 1
                                        LoginState = ""
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                                    Case 2
                                        LoginState = "자리비움"
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                                    Case 3
                                        LoginState = "다른 작업 중"
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                                    Case 4
                                        LoginState = "통화 중"
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                                    Case 5
                                        LoginState = "회의 중"
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                                    Case 6
                                        LoginState = "외근 중"
                                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                                    Case Else
                                        LoginState = ""
                                End Select
                                ' The picture box is clipped to a region that GetRegion builds
                                ' from the current bitmap, so this has to follow every icon
                                ' change.
                                UserDialog.PictureBox_UserInfo.Region = GetRegion(CType(UserDialog.PictureBox_UserInfo.Image, Bitmap), True)

                                ' Any state other than 1 puts a warning into the banner, naming
                                ' the colleague and the status word and saying they may not
                                ' answer. State 0 was already filtered out on this path, so the
                                ' warning covers states 2 and above.
                                If Not TempUserInfo.LoginState = 1 Then
                                    UserDialog.UserOtherText.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님이 [" & LoginState & "] 이므로 응답하지 않을 수 있습니다."
                                    IsScroll = True
                                Else
                                    UserDialog.UserOtherText.Text = ""
                                    IsScroll = False
                                End If

                                UserDialog.UserOther.Refresh()
                                UserDialog.UserOtherText.Refresh()

                                ' The banner shows when the user's own state is not 1, or when a
                                ' colleague warning was written. The user's status line is
                                ' appended after the warning, on a new line when IsScroll is set.
                                If Not MyInfo.LoginState = 1 Then
                                    Select Case MyInfo.LoginState
                                        Case 2
                                            LoginState = "자리비움"
                                        Case 3
                                            LoginState = "다른 작업 중"
                                        Case 4
                                            LoginState = "통화 중"
                                        Case 5
                                            LoginState = "회의 중"
                                        Case 6
                                            LoginState = "외근 중"
                                        Case Else
                                            LoginState = ""
                                    End Select

                                    If IsScroll = True Then
                                        UserDialog.UserOtherText.AppendText(vbNewLine)
                                    End If
                                    UserDialog.UserOtherText.AppendText("회원님은 현재 [" & LoginState & "] 으로 설정되어 있습니다.")

                                    UserDialog.UserOther.Visible = True
                                    UserDialog.UserOtherText.Visible = True
                                    ' With the banner visible, the background starts at 40 and the
                                    ' text box at 43. With a 300-pixel CenterPanel the text box
                                    ' spans 43 to 297, and without the banner it spans 3 to 297,
                                    ' so the bottom margin stays at 3 pixels either way.
                                    UserDialog.BackGroundPicture.Top = 40
                                    UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height - 40
                                    UserDialog.RichTextBox.Top = 43
                                    UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 46

                                    UserDialog.UserOther.Refresh()
                                    UserDialog.UserOtherText.Refresh()
                                    UserDialog.UserOtherText.BringToFront()
                                Else
                                    ' Only the colleague warning is present, so the same 40-pixel
                                    ' offset is used without a second line.
                                    If IsScroll = True Then
                                        UserDialog.UserOther.Visible = True
                                        UserDialog.UserOtherText.Visible = True
                                        UserDialog.BackGroundPicture.Top = 40
                                        UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height - 40
                                        UserDialog.RichTextBox.Top = 43
                                        UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 46
                                        UserDialog.UserOtherText.BringToFront()
                                    Else
                                        ' No banner: both banner controls are hidden, and the
                                        ' background and text box take the whole panel height.
                                        UserDialog.UserOther.Visible = False
                                        UserDialog.UserOtherText.Visible = False
                                        UserDialog.BackGroundPicture.Top = 0
                                        UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height
                                        UserDialog.RichTextBox.Top = 3
                                        UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 6
                                    End If
                                End If

                                ' Queued window messages are processed before ScrollToCaret moves
                                ' the conversation text to its caret.
                                Application.DoEvents()
                                UserDialog.RichTextBox.ScrollToCaret()

                                UserDialog.WindowState = System.Windows.Forms.FormWindowState.Normal

                                ' Files are passed to the window after its layout is set and
                                ' before it is shown.
                                If FileCount > 0 Then
                                    UserDialog.InternalDisplayMessage(FileList, 2)
                                End If
                                UserDialog.Show()
                                UserDialog.BringToFront()
                                UserDialog.Activate()

                            End If
                        End If
                    End If
                ElseIf MenuClick = True Then
                    ' A multi-selection is used only when the node at SelectedNode is a user.
                    ' Otherwise the selected node's whole subtree is used, so a group node invites
                    ' every online member beneath it. Both lists leave out offline colleagues and
                    ' the user.
                    If TreeView.SelectedNodes.Count > 1 And Mid(TempUserInfo.LoginID, 1, 1) = "U" Then
                        strUserList = Split(GetSelectList(TreeView, True), ChrW(3))
                    Else
                        strUserList = Split(GetChildrenList(TNode, True), ChrW(3))
                    End If

                    ' Every entry ends with ChrW(3), so Split adds one trailing empty element. An
                    ' empty list gives upper bound 0 and stops here, and one colleague gives 1.
                    ' Two or more colleagues give 2 or more, so the upper bound equals the number
                    ' of colleagues.
                    If strUserList.GetUpperBound(0) = 0 Then
                        Exit Sub
                    ElseIf strUserList.GetUpperBound(0) = 1 Then
                        ' With one colleague left, their details are looked up by EmpSeqNo, and
                        ' the same reuse-or-create steps as the one-to-one path follow.
                        TempUserInfo = GetUserInfo(strUserList(0))

                        For Each UserDialog In UserDialogList.Values
                            ' This is the same match as in the one-to-one path, so a window opened
                            ' from either path is reused here.
                            If UserDialog.DestinationID = Mid(TempUserInfo.LoginID, 2) Or UserDialog.DestinationID = TempUserInfo.EmpSeqNo Then
                                UserDialog.WindowState = System.Windows.Forms.FormWindowState.Normal

                                If IsFileSend = True Then
                                    With OpenFileDialog
                                        .Title = "파일 열기"
                                        .Filter = "모든 파일 (*.*)|*.*"
                                        .Multiselect = True
                                    End With

                                    FileList = ""
                                    If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                        FileNames = OpenFileDialog.FileNames
                                        For Each FilePath In FileNames
                                            If FilePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FilePath) Then
                                                FileCount += 1
                                                FileList &= FilePath & ChrW(3)
                                            End If
                                        Next
                                        '파일 전송 이벤트 발생
                                        If FileCount > 0 Then
                                            UserDialog.InternalDisplayMessage(FileList, 2)
                                        End If
                                    Else
                                        ' Cancelling the picker leaves the restored window where
                                        ' it is, without bringing it forward.
                                        Exit Sub
                                    End If
                                End If
                                UserDialog.Show()
                                UserDialog.BringToFront()
                                UserDialog.Activate()
                                SearchFlag = True
                                Exit Sub
                            End If
                        Next
                        If SearchFlag = False Then
                            If IsFileSend = True Then
                                With OpenFileDialog
                                    .Title = "파일 열기"
                                    .Filter = "모든 파일 (*.*)|*.*"
                                    .Multiselect = True
                                End With

                                FileList = ""
                                If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    FileNames = OpenFileDialog.FileNames
                                    For Each FilePath In FileNames
                                        If FilePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FilePath) Then
                                            FileCount += 1
                                            FileList &= FilePath & ChrW(3)
                                        End If
                                    Next
                                Else
                                    Exit Sub
                                End If
                            End If

                            ' Creation mirrors the one-to-one path, except that the colleague's
                            ' details come from GetUserInfo rather than from the tree node's Tag.
                            GuidValue = System.Guid.NewGuid
                            UserDialog = New Form_Dialog
                            With UserDialog
                                .DialogGuid = GuidValue.ToString & "-" & MyInfo.EmpSeqNo
                                .StartNow = Format(Now, "yyyyMMddHHmmss")
                                UserDialogList.Add(GuidValue.ToString & "-" & MyInfo.EmpSeqNo, UserDialog)

                                .DestinationID = TempUserInfo.EmpSeqNo

                                .DialogUserList(0) = MyInfo.EmpSeqNo
                                .DialogUserList(1) = TempUserInfo.EmpSeqNo
                                .DialogUserCount = 2

                                If TempUserInfo.NickName.Length > 0 Then
                                    .DialogLabel.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " (" & TempUserInfo.NickName & ")"
                                    .Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " (" & TempUserInfo.NickName & ") 님과의 대화"
                                Else
                                    .DialogLabel.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName
                                    .Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님과의 대화"
                                End If

                                .Label_Title.Text = .Text

                                .strDialogEmpSeqNo = TempUserInfo.EmpSeqNo
                                .strDialogUserName = TempUserInfo.LoginName
                            End With

                            ' This is the same status mapping as for the tree-selected colleague
                            ' above.
                            Select Case TempUserInfo.LoginState
                                Case 0
                                    LoginState = ""
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                                Case 1
                                    LoginState = ""
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                                Case 2
                                    LoginState = "자리비움"
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                                Case 3
                                    LoginState = "다른 작업 중"
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                                Case 4
                                    LoginState = "통화 중"
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                                Case 5
                                    LoginState = "회의 중"
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                                Case 6
                                    LoginState = "외근 중"
                                    UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                                Case Else
                                    LoginState = ""
                            End Select
                            UserDialog.PictureBox_UserInfo.Region = GetRegion(CType(UserDialog.PictureBox_UserInfo.Image, Bitmap), True)

                            If Not TempUserInfo.LoginState = 1 Then
                                UserDialog.UserOtherText.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님이 [" & LoginState & "] 이므로 응답하지 않을 수 있습니다."
                                IsScroll = True
                            Else
                                UserDialog.UserOtherText.Text = ""
                                IsScroll = False
                            End If

                            UserDialog.UserOther.Refresh()
                            UserDialog.UserOtherText.Refresh()

                            If Not MyInfo.LoginState = 1 Then
                                Select Case MyInfo.LoginState
                                    Case 2
                                        LoginState = "자리비움"
                                    Case 3
                                        LoginState = "다른 작업 중"
                                    Case 4
                                        LoginState = "통화 중"
                                    Case 5
                                        LoginState = "회의 중"
                                    Case 6
                                        LoginState = "외근 중"
                                    Case Else
                                        LoginState = ""
                                End Select

                                If IsScroll = True Then
                                    UserDialog.UserOtherText.AppendText(vbNewLine)
                                End If
                                UserDialog.UserOtherText.AppendText("회원님은 현재 [" & LoginState & "] 으로 설정되어 있습니다.")

                                UserDialog.UserOther.Visible = True
                                UserDialog.UserOtherText.Visible = True
                                UserDialog.BackGroundPicture.Top = 40
                                UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height - 40
                                UserDialog.RichTextBox.Top = 43
                                UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 46

                                UserDialog.UserOther.Refresh()
                                UserDialog.UserOtherText.Refresh()
                                UserDialog.UserOtherText.BringToFront()
                            Else
                                If IsScroll = True Then
                                    UserDialog.UserOther.Visible = True
                                    UserDialog.UserOtherText.Visible = True
                                    UserDialog.BackGroundPicture.Top = 40
                                    UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height - 40
                                    UserDialog.RichTextBox.Top = 43
                                    UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 46
                                    UserDialog.UserOtherText.BringToFront()
                                Else
                                    UserDialog.UserOther.Visible = False
                                    UserDialog.UserOtherText.Visible = False
                                    UserDialog.BackGroundPicture.Top = 0
                                    UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height
                                    UserDialog.RichTextBox.Top = 3
                                    UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 6
                                End If
                            End If

                            Application.DoEvents()
                            UserDialog.RichTextBox.ScrollToCaret()

                            UserDialog.WindowState = System.Windows.Forms.FormWindowState.Normal

                            If FileCount > 0 Then
                                UserDialog.InternalDisplayMessage(FileList, 2)
                            End If
                            UserDialog.Show()
                            UserDialog.BringToFront()
                            UserDialog.Activate()

                        End If
                    Else
                        ' More colleagues than MaxDialogUser stops the group chat before the file
                        ' picker opens and before any window is created. The upper bound counts
                        ' colleagues only, not the user.
                        If strUserList.GetUpperBound(0) > MaxDialogUser Then
                            ShowMessageBox(Me, "evvilin 메신저", "대화를 시작할 수 없습니다.\n동시에 대화할 수 있는 정원이 찼습니다.", "", True)
                            Exit Sub
                        End If

                        If IsFileSend = True Then
                            With OpenFileDialog
                                .Title = "파일 열기"
                                .Filter = "모든 파일 (*.*)|*.*"
                                .Multiselect = True
                            End With

                            FileList = ""
                            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                FileNames = OpenFileDialog.FileNames
                                For Each FilePath In FileNames
                                    If FilePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FilePath) Then
                                        FileCount += 1
                                        FileList &= FilePath & ChrW(3)
                                    End If
                                Next
                            Else
                                Exit Sub
                            End If
                        End If

                        ' Group windows are registered in UserDialogList the same way as
                        ' one-to-one windows.
                        GuidValue = System.Guid.NewGuid
                        UserDialog = New Form_Dialog
                        With UserDialog
                            .DialogGuid = GuidValue.ToString & "-" & MyInfo.EmpSeqNo
                            .StartNow = Format(Now, "yyyyMMddHHmmss")
                            UserDialogList.Add(GuidValue.ToString & "-" & MyInfo.EmpSeqNo, UserDialog)

                            ' DialogType 1 and an empty DestinationID mark a group window, so the
                            ' one-to-one lookups, which compare DestinationID with a colleague's
                            ' ids, do not pick it up.
                            .DialogType = 1
                            .DestinationID = ""
                            .DialogLabel.Text = "다중 대화방 입니다."
                            .Text = "다중 대화방 입니다."
                            .Label_Title.Text = .Text
                        End With
                        UserDialog.PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                        UserDialog.PictureBox_UserInfo.Region = GetRegion(CType(UserDialog.PictureBox_UserInfo.Image, Bitmap), True)

                        ' i is the next free slot in DialogUserList. Slot 0 is the user, so
                        ' invitees start at 1.
                        i = 0

                        UserDialog.DialogUserList(i) = MyInfo.EmpSeqNo
                        i += 1

                        ' A group window records no single colleague.
                        UserDialog.strDialogEmpSeqNo = Nothing
                        UserDialog.strDialogUserName = Nothing

                        '초대되는 사람들 명단 만들기
                        strMsg = "초대된 사람들 : "
                        ' The trailing empty element from Split fails the length test and takes no
                        ' slot. Only the invitee in slot 1 is written without a leading comma, so
                        ' invitees A and B give a list ending in [position] A, [position] B.
                        For Each UserSeqNo As String In strUserList
                            If Not (UserSeqNo Is Nothing) And UserSeqNo.Length > 0 Then
                                UserDialog.DialogUserList(i) = UserSeqNo
                                If i = 1 Then
                                    strMsg &= "[" & GetUserInfo(UserSeqNo).Position & "] " & GetUserInfo(UserSeqNo).LoginName
                                Else
                                    strMsg &= ", " & "[" & GetUserInfo(UserSeqNo).Position & "] " & GetUserInfo(UserSeqNo).LoginName
                                End If
                                i += 1
                            End If
                        Next

                        ' After the loop, i is one past the last filled slot, so the count
                        ' includes the user: three invitees give i = 4.
                        UserDialog.DialogUserCount = i

                        ' Kind 1 messages announce, in order, the opening of the room, the total
                        ' head count and the invitee list.
                        If Not MyInfo.NickName = "" Then
                            UserDialog.InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 대화방을 개설 했습니다.", 1)
                        Else
                            UserDialog.InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 대화방을 개설 했습니다.", 1)
                        End If

                        UserDialog.InternalDisplayMessage("전체 " & UserDialog.DialogUserCount & " 명이 대화에 참여 합니다.", 1)
                        UserDialog.InternalDisplayMessage(strMsg, 1)

                        ' A group window's banner shows only the user's own status. There is no
                        ' colleague warning here, so no line break is needed.
                        If Not MyInfo.LoginState = 1 Then
                            Select Case MyInfo.LoginState
                                Case 2
                                    LoginState = "자리비움"
                                Case 3
                                    LoginState = "다른 작업 중"
                                Case 4
                                    LoginState = "통화 중"
                                Case 5
                                    LoginState = "회의 중"
                                Case 6
                                    LoginState = "외근 중"
                                Case Else
                                    LoginState = ""
                            End Select

                            UserDialog.UserOtherText.Text = "회원님은 현재 [" & LoginState & "] 으로 설정되어 있습니다."

                            UserDialog.UserOther.Visible = True
                            UserDialog.UserOtherText.Visible = True
                            UserDialog.BackGroundPicture.Top = 40
                            UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height - 40
                            UserDialog.RichTextBox.Top = 43
                            UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 46

                            UserDialog.UserOther.Refresh()
                            UserDialog.UserOtherText.Refresh()
                            UserDialog.UserOtherText.BringToFront()
                        Else
                            UserDialog.UserOther.Visible = False
                            UserDialog.UserOtherText.Visible = False
                            UserDialog.BackGroundPicture.Top = 0
                            UserDialog.BackGroundPicture.Height = UserDialog.CenterPanel.Height
                            UserDialog.RichTextBox.Top = 3
                            UserDialog.RichTextBox.Height = UserDialog.CenterPanel.Height - 6
                        End If

                        ' This is the same scroll and show sequence as for a one-to-one window,
                        ' with any selected files passed before Show.
                        Application.DoEvents()
                        UserDialog.RichTextBox.ScrollToCaret()

                        UserDialog.WindowState = System.Windows.Forms.FormWindowState.Normal
                        If FileCount > 0 Then
                            UserDialog.InternalDisplayMessage(FileList, 2)
                        End If

                        UserDialog.Show()
                        UserDialog.BringToFront()
                        UserDialog.Activate()
                    End If
                End If
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Walks a node's children depth first and returns the EmpSeqNo of every user found, each
    ''' followed by ChrW(3), in tree order. A child whose LoginID starts with "G" is descended into;
    ''' every other child counts as a user. The user is left out by comparing the LoginID without
    ''' its first character to MyInfo.LoginID. When IsLogin is True, anyone with LoginState 0 is
    ''' left out as well. A node with no qualifying users returns an empty string.
    ''' </summary>
    Private Function GetChildrenList(ByVal Node As TreeNode, ByVal IsLogin As Boolean) As String
        Dim TempUserInfo As New UserInfoType
        Dim TNode As TreeNode
        Dim strUserList As String = ""
        Dim strTemp As String = ""

        For Each TNode In Node.Nodes
            TempUserInfo = CType(TNode.Tag, UserInfoType)
            If Mid(TempUserInfo.LoginID, 1, 1) = "G" Then
                strTemp = GetChildrenList(TNode, IsLogin)
                ' The recursive result is already ChrW(3)-terminated, so it is appended as it is.
                If strTemp.Length > 0 Then
                    strUserList &= strTemp
                End If
            Else
                If IsLogin Then
                    If TempUserInfo.LoginState <> 0 Then
                        If Not (Mid(TempUserInfo.LoginID, 2) = MyInfo.LoginID) Then
                            strUserList &= TempUserInfo.EmpSeqNo & ChrW(3)
                        End If
                    End If
                Else
                    If Not (Mid(TempUserInfo.LoginID, 2) = MyInfo.LoginID) Then
                        strUserList &= TempUserInfo.EmpSeqNo & ChrW(3)
                    End If
                End If
            End If
        Next

        Return strUserList
    End Function

    ''' <summary>
    ''' For the tree's selected nodes only, returns the EmpSeqNo of each user node in the same
    ''' ChrW(3)-terminated form as GetChildrenList. Nodes not starting with "U" are skipped rather
    ''' than expanded, so a group selected next to users adds none of its members. The user is
    ''' excluded, and so are offline users when IsLogin is True.
    ''' </summary>
    Private Function GetSelectList(ByVal TreeView As ExtensionTreeview, ByVal IsLogin As Boolean) As String
        Dim TempUserInfo As New UserInfoType
        Dim TNode As TreeNode
        Dim strUserList As String = ""

        For Each TNode In TreeView.SelectedNodes
            TempUserInfo = CType(TNode.Tag, UserInfoType)

            If Mid(TempUserInfo.LoginID, 1, 1) = "U" Then
                If IsLogin Then
                    If TempUserInfo.LoginState <> 0 Then
                        If Not (Mid(TempUserInfo.LoginID, 2) = MyInfo.LoginID) Then
                            strUserList &= TempUserInfo.EmpSeqNo & ChrW(3)
                        End If
                    End If
                Else
                    If Not (Mid(TempUserInfo.LoginID, 2) = MyInfo.LoginID) Then
                        strUserList &= TempUserInfo.EmpSeqNo & ChrW(3)
                    End If
                End If
            End If
        Next

        Return strUserList
    End Function
#End Region

#Region "메모 전송 결과"
    ''' <summary>
    ''' Handles the server's result for a sent memo. Code "1" means success, "2" and "9" show an
    ''' error box, and any other code is ignored. Data fields are separated by ChrW(2), the same
    ''' separator used in requests sent through Socket.
    ''' </summary>
    Private Sub ResultSendMemoCheck(ByVal ResultCode As String, ByVal Data As String)
        Dim strTmp As String() = Split(Data, ChrW(2))

        Select Case ResultCode
            Case "1"
                '쪽지 전송 성공

                If Form_MemoBox.Visible = True Then
                    With Form_MemoBox

                        '임시보관함에서 작성중인 쪽지인 경우에는 전송 성공시 "임시보관함"에서 해당 쪽지 삭제 해준다.
                        If .DisplayType = 2 Then
                            .DisplayType = 2
                            ' The request is the code "BB" followed by a "0" field, each
                            ' terminated by ChrW(2).
                            Socket.SendData("BB" & ChrW(2) & "0" & ChrW(2)) '임시보관함에서 해당 쪽지 삭제 요청
                        End If
                    End With
                End If

            ' Code "2" reports a server database insert error and "9" an unspecified error. Both
            ' only inform the user; nothing is sent again.
            Case "2"
                '경고메시지 - 서버 오류
                ShowMessageBox(Me, "evvilin 메신저", "쪽지 전송 중 오류가 발생 했습니다.\n서버오류: 데이터베이스 추가 오류", "", True)
            Case "9"
                '경고메시지 - 사유 모를 오류
                ShowMessageBox(Me, "evvilin 메신저", "쪽지 전송 중 오류가 발생 했습니다.", "", True)
        End Select
    End Sub
#End Region

End Class
