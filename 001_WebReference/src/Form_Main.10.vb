Imports System.Threading
Imports System.Media
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Xml.XPath


Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    '쪽지삭제
    Private Sub ResultMemoDelete(ByVal ResultCode As String, ByVal Data As String)
        Select Case ResultCode
            Case "1"
                ' While the memo box is hidden nothing is sent, so a successful delete then needs
                ' no further step here.
                If Form_MemoBox.Visible = True Then
                    With Form_MemoBox
                        Select Case .DisplayType
                            Case MemoDialog.ReceiveBox
                                .DisplayType = MemoDialog.ReceiveBox
                                Me.Socket.SendData("BA" & FSPLIT & "0" & FSPLIT)
                            Case MemoDialog.SendBox
                                .DisplayType = MemoDialog.SendBox
                                Me.Socket.SendData("BB" & FSPLIT & "0" & FSPLIT)
                            Case MemoDialog.TrashBox
                                .DisplayType = MemoDialog.TrashBox
                                Me.Socket.SendData("BN" & FSPLIT & "0" & FSPLIT)
                        End Select
                    End With
                End If
            Case "2"
                ShowMessageBox(Me, "다온 메신저", "쪽지 삭제 중 오류가 발생 했습니다.\n서버오류: 데이터베이스 삭제 오류", "", True)
            Case Else
                ShowMessageBox(Me, "다온 메신저", "쪽지 삭제 중 오류가 발생 했습니다.", "", True)
        End Select
    End Sub

    ''' <summary>
    ''' Handles the reply to deleting a stored memo. It sends "BN" only when the memo box is open on
    ''' its store box, so a box showing any other view sends nothing. Error codes are reported the
    ''' same way as in ResultMemoDelete.
    ''' </summary>
    Private Sub ResultStoreMemoDelete(ByVal ResultCode As String, ByVal Data As String)
        Select Case ResultCode
            Case "1"
                If Form_MemoBox.Visible = True Then
                    With Form_MemoBox
                        Select Case .DisplayType
                            Case MemoDialog.StoreBox
                                .DisplayType = MemoDialog.StoreBox
                                Me.Socket.SendData("BN" & FSPLIT & "0" & FSPLIT)
                        End Select
                    End With
                End If
            Case "2"
                ShowMessageBox(Me, "다온 메신저", "쪽지 삭제 중 오류가 발생 했습니다.\n서버오류: 데이터베이스 삭제 오류", "", True)
            Case Else
                ShowMessageBox(Me, "다온 메신저", "쪽지 삭제 중 오류가 발생 했습니다.", "", True)
        End Select
    End Sub

    ''' <summary>
    ''' Handles the reply to storing a memo. On "1" it always sends the "BA" request, the same one
    ''' ResultMemoDelete sends for the receive box, whether or not the memo box is visible. The
    ''' parameter is untyped, so it arrives as Object and is compared against the string "1".
    ''' </summary>
    Private Sub ResultStoreMemo(ByVal ResultCode)
        Select Case ResultCode
            Case "1"
                Dim SendText As String = "BA" & FSPLIT & "0" & FSPLIT
                Me.Socket.SendData(SendText)
            Case Else
                ShowMessageBox(Me, "다온 메신저", "쪽지 보관 중 오류가 발생 했습니다.", "", True)
        End Select
    End Sub

    '쪽지 수신
    Private Sub ResultReceiveMemo(ByVal ResultCode As String, ByVal Data As String)
        ' Shows an incoming memo. The form is created first so that both delivery modes below can
        ' use it. Data must split into at least seven FSPLIT fields: 0 is the sender ID, 2 the
        ' text, 6 the office code and 7 the memo's guid, which the window marks read. The split
        ' and field 5 are read before the Try, so a shorter reply throws out of this method
        ' instead of reaching the Catch.
        Dim ReceiveForm As New Form_MemoReceive
        Dim CenterForm As Form = Nothing
        Dim Strings() As String

        Strings = Split(Data, FSPLIT)
        If Strings(5) = ETX Then
            Strings(5) = ""
        End If

        Dim Message As UserInfoType

        Try
            With ReceiveForm
                .SenderID = Strings(0)
                .OfficeCode = Strings(6)
                .MemoGuid = Strings(7)
                Dim DefaultScrollText As String
                Dim ScrollTextArray() As String

                ' Sender details come from GetUserInfo and fill the "[Position] LoginName" header.
                ' The same Message is reused for the alert text below.
                Message = GetUserInfo(Strings(0))
                .SenderIDLabel.Text = "[" & Message.Position & "] " & Message.LoginName
                .SenderName = .SenderIDLabel.Text
                .ReceiverName = "[" & MyInfo.Position & "] " & MyInfo.LoginName
                .ReceiveTimeLabel.Text = CStr(Now)
                DefaultScrollText = Strings(2)
                .RichTextBox.Text = Strings(2)
                ' The character count of the text is shown zero-padded to four digits: 57
                ' characters gives "0057". Format does not truncate, so 12345 characters shows all
                ' five digits.
                .Label_Info.Text = Format(DefaultScrollText.Length, "0000")
                ScrollTextArray = Split(DefaultScrollText, vbCrLf)
                ScrollTextArray(0) = ": " & ScrollTextArray(0)
            End With
            ' The memo sound plays in the background, so the alert or window below appears without
            ' waiting for it.
            If EnvironmentInfo.AlarmWaveEffect = True Then
                My.Computer.Audio.Play(Resource_Messenger.효과음_쪽지, AudioPlayMode.Background)
            End If
            ' When MemoReceiveType is 0 the memo goes to a timed notification carrying
            ' ReceiveForm. The hide time is given in seconds and converted to milliseconds, so 5
            ' becomes 5000. Any other value opens the memo window straight away, then flashes and
            ' activates it.
            If EnvironmentInfo.MemoReceiveType = 0 Then
                ShowDialogBox(Resource_Messenger.알림창_쪽지, "쪽지알림", "[" & Message.Position & "] " & Message.LoginName & " 님에게서" & vbCrLf & "쪽지가 도착 했습니다.", ReceiveForm, False, EnvironmentInfo.MemoReceiveHideSecond * 1000, 0, "")
            Else
                Dim G As Integer = GetForegroundWindow
                ReceiveForm.WindowState = FormWindowState.Normal
                ReceiveForm.Show()
                FlashWindow(ReceiveForm.Handle, 1)
                ReceiveForm.BringToFront()
                ReceiveForm.Activate()
            End If
            ' "AA" plus the caller's EmpSeqNo is sent after either delivery mode, with no FSPLIT
            ' between them.
            Me.Socket.SendData("AA" & MyInfo.EmpSeqNo)

            ' When the memo box is open on its receive box, the same "BA" request used after
            ' deletes is sent again.
            If Form_MemoBox.Visible = True Then
                With Form_MemoBox
                    Select Case .DisplayType
                        Case MemoDialog.ReceiveBox
                            Me.Socket.SendData("BA" & FSPLIT & "0" & FSPLIT)
                    End Select
                End With
            End If

        Catch ex As Exception
            ShowMessageBox(Me, "다온 메신저", "쪽지 수신 처리 중 오류가 발생 했습니다.", ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Routes an incoming chat line to a dialog window. It first tries a window whose guid and type
    ''' match. Next it tries a window held with the sender as its DestinationID that has more than
    ''' one member, and re-keys that window. Failing both, it creates a new window. Data fields by
    ''' index: 0 guid, 1 sender ID, 2 ETX-separated member IDs, 3 ETX-separated font values, 4 text,
    ''' and 5 an optional dialog type. SystemMessageType chooses between the sender's font (0) and a
    ''' fixed 9-point font (1 or 2).
    ''' </summary>
    Private Sub ResultReceiveMessage(ByVal ResultCode As String, ByVal Data As String, ByVal SystemMessageType As Integer)
        Dim DialogForm As Form_Dialog = Nothing
        Dim Strings() As String
        Dim UserInfoStrings() As String
        Dim Message As UserInfoType = Nothing
        Dim CheckFlag As Boolean = False
        Dim MemberUserCount As Integer = 0

        ' Fields 0 to 4 are indexed before any check, so Data must carry at least five FSPLIT
        ' fields.
        Strings = Split(Data, FSPLIT)
        UserInfoStrings = Split(Strings(3), ETX)
        Dim UserArray() As String = Split(Strings(2), ETX)
        ' This counts members other than the sender, skipping empty entries. For members A, B and
        ' C sent by A the count is 2, which later makes the dialog type "1". With only A and B it
        ' is 1, giving "0".
        For Each UserID As String In UserArray
            If Strings(1) <> UserID And UserID <> "" Then
                MemberUserCount = MemberUserCount + 1
            End If
        Next

        If Strings.Length > 5 Then
            If String.IsNullOrEmpty(Strings(5)) Then
                If MemberUserCount > 1 Then
                    Strings(5) = "1"
                Else
                    Strings(5) = "0"
                End If
            End If
        Else
            If MemberUserCount > 1 Then
                Data &= FSPLIT & "1"
            Else
                Data &= FSPLIT & "0"
            End If
            Strings = Split(Data, FSPLIT)
            UserInfoStrings = Split(Strings(3), ETX)
        End If

        ' Only result code "1" is handled, and any other code is dropped without notice.
        Select Case ResultCode
            Case "1"
                Try
                    ' DialogForm is the loop variable itself. After Exit For it still refers to
                    ' the matched window, which the focus step at the end relies on.
                    For Each DialogForm In UserDialogList.Values
                        If DialogForm.DialogGuid = Strings(0) And DialogForm.DialogType = CInt(Strings(5)) Then
                            With DialogForm
                                .DialogUserList = Split(Strings(2), ETX)
                                ' The member count is the upper bound of the split array, which is
                                ' one less than the number of elements. Three elements give 2.
                                .DialogUserCount = .DialogUserList.GetUpperBound(0)
                                If CInt(Strings(5)) = 0 Then
                                    .DestinationID = Strings(1)
                                    Message = GetUserInfo(.DestinationID)
                                    If Message.NickName.Length > 0 Then
                                        .DialogLabel.Text = "[" & Message.Position & "] " & Message.LoginName & " (" & Message.NickName & ")"
                                        .Text = "[" & Message.Position & "] " & Message.LoginName & " (" & Message.NickName & ") 님과의 대화"
                                    Else
                                        .DialogLabel.Text = "[" & Message.Position & "] " & Message.LoginName
                                        .Text = "[" & Message.Position & "] " & Message.LoginName & " 님과의 대화"
                                    End If
                                    .Label_Title.Text = .Text
                                ElseIf CInt(Strings(5)) = 1 Then
                                    .DialogType = 1
                                    .DestinationID = ""
                                    .DialogLabel.Text = "다중 대화방 입니다."
                                    .Text = "다중 대화방 입니다."
                                    .Label_Title.Text = .Text
                                    .PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                                    .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                End If
                                ' ReDim Preserve resizes the member array to MaxDialogUser + 1
                                ' slots and keeps existing entries in order. A longer list would
                                ' lose the entries past that bound.
                                ReDim Preserve .DialogUserList(MaxDialogUser)
                            End With
                            DialogForm.Timer.Start()
                            ' A SystemMessageType other than 0, 1 or 2 displays nothing, but the
                            ' window still counts as matched.
                            If SystemMessageType = 0 Then
                                ' Type 0 builds the sender's font from field 3: a name, a size
                                ' read with Val, and a style cast to FontStyle. The fourth value
                                ' goes to OutternalDisplayMessage through Val as well.
                                Dim DialogFont As Font = New Font(UserInfoStrings(0), CSng(Val(UserInfoStrings(1))), CType(UserInfoStrings(2), FontStyle))
                                DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, Val(UserInfoStrings(3)), SystemMessageType)
                            ElseIf SystemMessageType = 1 Then
                                Dim DialogFont As Font = New Font("굴림", 9)
                                DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, 0, SystemMessageType)
                            ElseIf SystemMessageType = 2 Then
                                Dim DialogFont As Font = New Font("굴림", 9)
                                DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, 0, SystemMessageType)
                            End If
                            CheckFlag = True
                            Exit For
                        End If
                    Next
                    ' This fallback runs only when no window matched the guid and type. It catches
                    ' a window for this sender that already has several members and now arrives
                    ' under a new guid.
                    If CheckFlag = False Then
                        For Each DialogForm In UserDialogList.Values
                            If DialogForm.DestinationID = Strings(1) AndAlso DialogForm.DialogUserCount > 1 Then
                                ' The dictionary is keyed by guid, so the old key is removed
                                ' before the new guid is added. Adding first would throw on a
                                ' duplicate key, and keeping the old key would leave a stale
                                ' entry. The list changes while it is being enumerated, so the
                                ' Exit For below must follow, or the next loop step would throw.
                                UserDialogList.Remove(DialogForm.DialogGuid)
                                With DialogForm
                                    .DialogGuid = Strings(0)
                                    UserDialogList.Add(.DialogGuid, DialogForm)
                                    .DialogUserList = Split(Strings(2), ETX)
                                    .DialogUserCount = .DialogUserList.GetUpperBound(0)
                                    ' A member count above 2 turns the window into a multi-user
                                    ' room with no single destination. Otherwise only a one-to-one
                                    ' window has its header redrawn for the sender, and a window
                                    ' already set to multi keeps its labels.
                                    If .DialogUserCount > 2 Then
                                        .DialogType = 1
                                        .DestinationID = ""
                                        .DialogLabel.Text = "다중 대화방 입니다."
                                        .Text = "다중 대화방 입니다."
                                        .Label_Title.Text = .Text
                                        .PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                                        .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                    ElseIf .DialogType = 0 Then
                                        .DestinationID = Strings(1)
                                        Message = GetUserInfo(.DestinationID)
                                        If Message.NickName.Length > 0 Then
                                            .DialogLabel.Text = "[" & Message.Position & "] " & Message.LoginName & " (" & Message.NickName & ")"
                                            .Text = "[" & Message.Position & "] " & Message.LoginName & " (" & Message.NickName & ") 님과의 대화"
                                        Else
                                            .DialogLabel.Text = "[" & Message.Position & "] " & Message.LoginName
                                            .Text = "[" & Message.Position & "] " & Message.LoginName & " 님과의 대화"
                                        End If
                                        .Label_Title.Text = .Text
                                    End If
                                    ReDim Preserve .DialogUserList(MaxDialogUser)
                                End With
                                DialogForm.Timer.Start()
                                If SystemMessageType = 0 Then
                                    Dim DialogFont As Font = New Font(UserInfoStrings(0), CSng(Val(UserInfoStrings(1))), CType(UserInfoStrings(2), FontStyle))
                                    DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, Val(UserInfoStrings(3)), SystemMessageType)
                                ElseIf SystemMessageType = 1 Then
                                    Dim DialogFont As Font = New Font("굴림", 9)
                                    DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, 0, SystemMessageType)
                                ElseIf SystemMessageType = 2 Then
                                    Dim DialogFont As Font = New Font("굴림", 9)
                                    DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, 0, SystemMessageType)
                                End If
                                CheckFlag = True
                                Exit For
                            End If
                        Next
                    End If
                    ' A new window is needed. It is stamped with a 14-digit year-to-second start
                    ' time and registered under the guid before it is shown. Message holds the
                    ' sender's details here even for a multi-user room, because the alert names
                    ' the inviter.
                    If CheckFlag = False Then
                        DialogForm = New Form_Dialog
                        With DialogForm
                            .DialogGuid = Strings(0)
                            .StartNow = Format(Now, "yyyyMMddHHmmss")
                            Message = GetUserInfo(Strings(1))
                            UserDialogList.Add(.DialogGuid, DialogForm)
                            .DialogUserList = Split(Strings(2), ETX)
                            .DialogUserCount = .DialogUserList.GetUpperBound(0)
                            ' The threshold is the same one the fallback uses: a member upper
                            ' bound above 2 makes a multi-user room.
                            If .DialogUserCount > 2 Then
                                .DialogType = 1
                                .DestinationID = ""
                                .DialogLabel.Text = "다중 대화방 입니다."
                                .Text = "다중 대화방 입니다."
                                .Label_Title.Text = .Text
                                .PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                                .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                ' When AlarmWindowHideFlag is set, the invitation alert hides
                                ' after AlarmWindowHideSecond × 1000 milliseconds. Otherwise 0 is
                                ' passed.
                                If EnvironmentInfo.DialogAlarm = True Then
                                    If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                        ShowDialogBox(Resource_Messenger.알림창_초대, "대화초대", "[" & Message.Position & "] " & Message.LoginName & " 님이" & vbCrLf & "대화에 초대 했습니다.", DialogForm, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                    Else
                                        ShowDialogBox(Resource_Messenger.알림창_초대, "대화초대", "[" & Message.Position & "] " & Message.LoginName & " 님이" & vbCrLf & "대화에 초대 했습니다.", DialogForm, False, 0, 0, "")
                                    End If
                                End If
                                ' The numeric states 2 to 6 map to the caller's own status labels,
                                ' and any other value leaves the label blank.
                                If MyInfo.LoginState <> UserState.온라인 Then
                                    Dim StateString As String
                                    Select Case MyInfo.LoginState
                                        Case 2
                                            StateString = "자리비움"
                                        Case 3
                                            StateString = "다른 작업 중"
                                        Case 4
                                            StateString = "통화 중"
                                        Case 5
                                            StateString = "회의 중"
                                        Case 6
                                            StateString = "외근 중"
                                        Case Else
                                            StateString = ""
                                    End Select
                                    .UserOtherText.Text = "회원님은 현재 [" & StateString & "] 으로 설정되어 있습니다."
                                    .UserOther.Visible = True
                                    .UserOtherText.Visible = True

                                    ' While the status banner is visible, the background drops by
                                    ' 40 pixels and the text box moves to 43 pixels. Its height is
                                    ' cut by 46, keeping a 3-pixel margin above and below. Hiding
                                    ' the banner restores 0, 3 and the -6 height.
                                    .BackGroundPicture.Top = 40
                                    .BackGroundPicture.Height = .CenterPanel.Height - 40
                                    .RichTextBox.Top = 43
                                    .RichTextBox.Height = .CenterPanel.Height - 46

                                    .UserOther.Refresh()
                                    .UserOtherText.Refresh()

                                    .UserOtherText.BringToFront()
                                Else
                                    .UserOther.Visible = False
                                    .UserOtherText.Visible = False

                                    .BackGroundPicture.Top = 0
                                    .BackGroundPicture.Height = .CenterPanel.Height
                                    .RichTextBox.Top = 3
                                    .RichTextBox.Height = .CenterPanel.Height - 6
                                End If
                            Else
                                ' For a one-to-one window the sender becomes the destination. The
                                ' alert is a file-transfer notice for SystemMessageType 2, and for
                                ' any other type it is a chat notice quoting the text.
                                .DestinationID = Strings(1)
                                Message = GetUserInfo(.DestinationID)
                                If Message.NickName.Length > 0 Then
                                    .DialogLabel.Text = "[" & Message.Position & "] " & Message.LoginName & " (" & Message.NickName & ")"
                                    .Text = "[" & Message.Position & "] " & Message.LoginName & " (" & Message.NickName & ") 님과의 대화"
                                Else
                                    .DialogLabel.Text = "[" & Message.Position & "] " & Message.LoginName
                                    .Text = "[" & Message.Position & "] " & Message.LoginName & " 님과의 대화"
                                End If
                                .Label_Title.Text = .Text
                                If EnvironmentInfo.DialogAlarm = True Then
                                    If SystemMessageType = 2 Then
                                        If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                            ShowDialogBox(Resource_Messenger.알림창_파일전송, "파일전송", "[" & Message.Position & "] " & Message.LoginName & " 님이" & vbCrLf & "파일을 전송 합니다.", DialogForm, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                        Else
                                            ShowDialogBox(Resource_Messenger.알림창_파일전송, "파일전송", "[" & Message.Position & "] " & Message.LoginName & " 님이" & vbCrLf & "파일을 전송 합니다.", DialogForm, False, 0, 0, "")
                                        End If
                                    Else
                                        If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                            ShowDialogBox(Resource_Messenger.알림창_대화하기, "대화하기", "[" & Message.Position & "] " & Message.LoginName & " 님의 말." & vbCrLf & Strings(4), DialogForm, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                        Else
                                            ShowDialogBox(Resource_Messenger.알림창_대화하기, "대화하기", "[" & Message.Position & "] " & Message.LoginName & " 님의 말." & vbCrLf & Strings(4), DialogForm, False, 0, 0, "")
                                        End If
                                    End If
                                End If
                                ' The status icon follows the sender's state. Its Region is taken
                                ' from the chosen image, so the picture box is reshaped to that
                                ' image's outline.
                                Dim StateString As String
                                Select Case Message.LoginState
                                    Case UserState.오프라인
                                        StateString = ""
                                        .PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                                    Case UserState.온라인
                                        StateString = ""
                                        .PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                                    Case UserState.자리비움
                                        StateString = "자리비움"
                                        .PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                                    Case UserState.다른작업중
                                        StateString = "다른 작업 중"
                                        .PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                                    Case UserState.통화중
                                        StateString = "통화 중"
                                        .PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                                    Case UserState.회의중
                                        StateString = "회의 중"
                                        .PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                                    Case UserState.외근중
                                        StateString = "외근 중"
                                        .PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                                    Case Else
                                        StateString = ""
                                End Select
                                .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)

                                ' CheckFlag is reused here and now means "sender not online". From
                                ' this point it no longer records whether a window was found, and
                                ' nothing after this block reads it in that earlier sense.
                                If Message.LoginState <> UserState.온라인 Then
                                    .UserOtherText.Text = "[" & Message.Position & "] " & Message.LoginName & " 님이 [" & StateString & "] 이므로 응답하지 않을 수 있습니다."
                                    CheckFlag = True
                                Else
                                    .UserOtherText.Text = ""
                                    CheckFlag = False
                                End If
                                .UserOther.Refresh()
                                .UserOtherText.Refresh()

                                If MyInfo.LoginState <> UserState.온라인 Then
                                    Dim MyStateString As String
                                    Select Case MyInfo.LoginState
                                        Case 2
                                            MyStateString = "자리비움"
                                        Case 3
                                            MyStateString = "다른 작업 중"
                                        Case 4
                                            MyStateString = "통화 중"
                                        Case 5
                                            MyStateString = "회의 중"
                                        Case 6
                                            MyStateString = "외근 중"
                                        Case Else
                                            MyStateString = ""
                                    End Select
                                    ' If a line about the sender is already present, a line break
                                    ' keeps the caller's own status on a second line.
                                    If CheckFlag Then
                                        .UserOtherText.AppendText(vbCrLf)
                                    End If
                                    .UserOtherText.AppendText("회원님은 현재 [" & MyStateString & "] 으로 설정되어 있습니다.")
                                    .UserOther.Visible = True
                                    .UserOtherText.Visible = True

                                    .BackGroundPicture.Top = 40
                                    .BackGroundPicture.Height = .CenterPanel.Height - 40
                                    .RichTextBox.Top = 43
                                    .RichTextBox.Height = .CenterPanel.Height - 46

                                    .UserOther.Refresh()
                                    .UserOtherText.Refresh()

                                    .UserOtherText.BringToFront()
                                Else
                                    ' When the caller is online, the banner shows only if the
                                    ' sender is not. In that case it holds the single sender line.
                                    If CheckFlag Then
                                        .UserOther.Visible = True
                                        .UserOtherText.Visible = True

                                        .BackGroundPicture.Top = 40
                                        .BackGroundPicture.Height = .CenterPanel.Height - 40
                                        .RichTextBox.Top = 43
                                        .RichTextBox.Height = .CenterPanel.Height - 46

                                        .UserOtherText.BringToFront()
                                    Else
                                        .UserOther.Visible = False
                                        .UserOtherText.Visible = False

                                        .BackGroundPicture.Top = 0
                                        .BackGroundPicture.Height = .CenterPanel.Height
                                        .RichTextBox.Top = 3
                                        .RichTextBox.Height = .CenterPanel.Height - 6
                                    End If
                                End If

                            End If
                            ReDim Preserve .DialogUserList(MaxDialogUser)
                        End With
                        ' DoEvents lets pending layout and paint work run before the caret scroll
                        ' and before the window is shown.
                        Application.DoEvents()
                        DialogForm.RichTextBox.ScrollToCaret()
                        DialogForm.Show()
                        ' In notification mode the new window opens minimized, and the alert
                        ' raised above points to it.
                        If EnvironmentInfo.MemoReceiveType = "0" Then
                            DialogForm.WindowState = FormWindowState.Minimized
                        End If
                        ' The message is displayed only after Show, and only for a newly created
                        ' window. Matched windows displayed it inside their loop.
                        If SystemMessageType = 0 Then
                            Dim DialogFont As Font = New Font(UserInfoStrings(0), CSng(Val(UserInfoStrings(1))), CType(UserInfoStrings(2), FontStyle))
                            DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, Val(UserInfoStrings(3)), SystemMessageType)
                        ElseIf SystemMessageType = 1 Then
                            Dim DialogFont As Font = New Font("굴림", 9)
                            DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, 0, SystemMessageType)
                        ElseIf SystemMessageType = 2 Then
                            Dim DialogFont As Font = New Font("굴림", 9)
                            DialogForm.OutternalDisplayMessage(Strings(1), Strings(4), DialogFont, 0, SystemMessageType)
                        End If
                    End If
                    ' This applies to whichever window was used: matched, re-keyed or new. It
                    ' raises the window and moves focus to its input box.
                    If EnvironmentInfo.MemoReceiveType = "1" Then
                        DialogForm.Show()
                        DialogForm.BringToFront()
                        DialogForm.Activate()
                        DialogForm.TextBox.Focus()
                    End If

                Catch ex As Exception
                    ' Only the exception message is shown, and the incoming line is lost.
                    MsgBox(ex.Message.ToString)
                End Try


        End Select
    End Sub

    ''' <summary>
    ''' Sends file-transfer control messages to the chat window registered under the guid in field
    ''' 2. Field 0 chooses the action: 1 starts a send, 2 cancels a send, 3 sends data, 4 receives
    ''' data and 5 cancels a download. The whole Data string is passed on, so each window method
    ''' reads the remaining fields itself. An unknown guid, an unknown action or a result code other
    ''' than "1" is ignored. After handling, the window's Timer is started.
    ''' </summary>
    Private Sub ResultFileControlMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim DialogForm As Form_Dialog = Nothing

        Dim Strings() As String
        Strings = Split(Data, FSPLIT)
        Select Case ResultCode
            Case "1"
                Select Case Strings(0)
                    Case "1"
                        ' ContainsKey is checked before the dictionary lookup, because indexing
                        ' with a missing key would throw.
                        If UserDialogList.ContainsKey(Strings(2)) Then
                            DialogForm = UserDialogList(Strings(2))
                            With DialogForm
                                .FileSendStart(Data)
                            End With
                            DialogForm.Timer.Start()
                        End If
                    Case "2"
                        If UserDialogList.ContainsKey(Strings(2)) Then
                            DialogForm = UserDialogList(Strings(2))
                            With DialogForm
                                .FileSendCancel(Data, "")
                            End With
                            DialogForm.Timer.Start()
                        End If
                    Case "3"
                        If UserDialogList.ContainsKey(Strings(2)) Then
                            DialogForm = UserDialogList(Strings(2))
                            With DialogForm
                                .FileDataSend(Data)
                            End With
                            DialogForm.Timer.Start()
                        End If
                    Case "4"
                        If UserDialogList.ContainsKey(Strings(2)) Then
                            DialogForm = UserDialogList(Strings(2))
                            With DialogForm
                                .FileDataReceive(Data)
                            End With
                            DialogForm.Timer.Start()
                        End If
                    Case "5"
                        If UserDialogList.ContainsKey(Strings(2)) Then
                            DialogForm = UserDialogList(Strings(2))
                            With DialogForm
                                .FileDownloadCancel(Data, "")
                            End With
                            DialogForm.Timer.Start()
                        End If
                End Select
        End Select
    End Sub

End Class
