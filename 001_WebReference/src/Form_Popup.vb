''' <summary>
''' The small alert window (알림창) that ShowDialogBox and ShowDialogBoxURL show at the lower right
''' of the screen. Each alert takes the lowest free slot of MiniDialogBoxList: row 0 holds the
''' working area's right (column 0) and bottom (column 1), row 1 marks slot n (column n) as taken,
''' and slot n sits n popup heights above the bottom. The slot is freed when the alert closes.
''' DelayTime milliseconds after showing the alert closes by itself (0 keeps it), showing
''' DestinationForm first when AutoShow is set. A click on it opens DestinationForm, or for
''' ExtraFlag 1 a chat with the colleague whose login ID is ExtraData, or else DestinationUrl in
''' the browser, and closes the alert. The designer names the form "Form_MiniDialogBox", the name
''' SetAlwaysOnTop skips and LogoutProcess closes it by.
''' </summary>
Public Class Form_Popup

    '//자동으로 숨길 시간 (ms, 0이면 숨기지 않음)
    Public DelayTime As Integer
    '//클릭시 보여줄 폼
    Public DestinationForm As System.Windows.Forms.Form
    '//클릭시 열어줄 주소
    Public DestinationUrl As String = ""
    '//1: 로그인 알림 (ExtraData의 아이디와 대화)
    Public ExtraFlag As Integer
    Public ExtraData As String = ""
    Public AutoShow As Boolean

    '//MiniDialogBoxList에서 사용 중인 위치 (-1: 없음)
    Private SlotIndex As Integer = -1

    ''' <summary>
    ''' The alert appears without taking the focus from the window the user is typing in.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    '//폼 로드
    Private Sub Form_Popup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer

        ' The last column is only a part slot (the table has one more column than whole popups
        ' fit), so the search stops before it. When every slot is taken, the alert covers the
        ' lowest one without taking it.
        For i = 0 To MiniDialogBoxList.GetUpperBound(1) - 1
            If MiniDialogBoxList(1, i) = 0 Then
                SlotIndex = i
                MiniDialogBoxList(1, i) = 1
                Exit For
            End If
        Next

        Me.Left = MiniDialogBoxList(0, 0) - Me.Width
        Me.Top = MiniDialogBoxList(0, 1) - (Math.Max(SlotIndex, 0) + 1) * Me.Height

        If DelayTime > 0 Then
            HideTimer.Interval = DelayTime
            HideTimer.Start()
        End If

    End Sub

    Private Sub Form_Popup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        HideTimer.Stop()

        ' LogoutProcess rebuilds the table only after it has closed every alert, so the slot
        ' still belongs to this table here.
        If SlotIndex >= 0 AndAlso SlotIndex <= MiniDialogBoxList.GetUpperBound(1) Then
            MiniDialogBoxList(1, SlotIndex) = 0
        End If

    End Sub

    '//자동 숨김
    Private Sub HideTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideTimer.Tick

        HideTimer.Stop()

        If AutoShow = True AndAlso DestinationForm IsNot Nothing AndAlso DestinationForm.IsDisposed = False Then
            ShowDestinationForm()
        End If

        Me.Close()

    End Sub

    '//알림창 클릭
    Private Sub Form_Popup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, Panel_OutLine.Click, TitleLabel.Click, LogoImage.Click, PromptLabel.Click

        HideTimer.Stop()

        If DestinationForm IsNot Nothing Then
            ' A chat window closed in the meantime has nothing left to show.
            If DestinationForm.IsDisposed = False Then
                ShowDestinationForm()
            End If
        ElseIf ExtraFlag = 1 Then
            ShowDialogWindow(ExtraData)
        ElseIf DestinationUrl.Length > 0 Then
            Try
                ShellOpen(DestinationUrl)
            Catch ex As Exception
            End Try
        End If

        Me.Close()

    End Sub

    Private Sub ShowDestinationForm()

        With DestinationForm
            .WindowState = FormWindowState.Normal
            .Show()
            .BringToFront()
            .Activate()
        End With

    End Sub

    ''' <summary>
    ''' Opens the one-to-one chat with the colleague whose login ID (without the "U") is LoginID,
    ''' the way the company tree does (Form_Main.ShowDialogWindow): an open window with that
    ''' colleague is brought forward, otherwise a new one is made with the colleague's state icon
    ''' and the banner for a colleague or user who is not online. Offline colleagues and the user
    ''' get no window.
    ''' </summary>
    Private Sub ShowDialogWindow(ByVal LoginID As String)
        Dim UserInfo As UserInfoType = GetUserInfo(LoginID)
        Dim StateText() As String = {"", "", "자리비움", "다른 작업 중", "통화 중", "회의 중", "외근 중"}
        Dim OtherOnline As Boolean
        Dim GuidValue As Guid

        If UserInfo.LoginState = 0 Or UserInfo.EmpSeqNo = MyInfo.EmpSeqNo Then
            Exit Sub
        End If

        For Each UserDialog As Form_Dialog In UserDialogList.Values
            If UserDialog.DestinationID = UserInfo.EmpSeqNo Or UserDialog.DestinationID = Mid(UserInfo.LoginID, 2) Then
                UserDialog.WindowState = FormWindowState.Normal
                UserDialog.Show()
                UserDialog.BringToFront()
                UserDialog.Activate()
                Exit Sub
            End If
        Next

        GuidValue = System.Guid.NewGuid
        Dim DialogForm As New Form_Dialog
        With DialogForm
            .DialogGuid = GuidValue.ToString & "-" & MyInfo.EmpSeqNo
            .StartNow = Format(Now, "yyyyMMddHHmmss")
            UserDialogList.Add(GuidValue.ToString & "-" & MyInfo.EmpSeqNo, DialogForm)

            .DestinationID = UserInfo.EmpSeqNo
            .DialogUserList(0) = MyInfo.EmpSeqNo
            .DialogUserList(1) = UserInfo.EmpSeqNo
            .DialogUserCount = 2

            If UserInfo.NickName.Length > 0 Then
                .DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")"
                .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
            Else
                .DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
            End If
            .Label_Title.Text = .Text

            .strDialogEmpSeqNo = UserInfo.EmpSeqNo
            .strDialogUserName = UserInfo.LoginName

            '상대방 상태를 설정합니다.
            Select Case UserInfo.LoginState
                Case 1
                    .PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                Case 2
                    .PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                Case 3
                    .PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                Case 4
                    .PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                Case 5
                    .PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                Case 6
                    .PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
            End Select
            .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)

            '상대방이 온라인 아니면 알림
            If UserInfo.LoginState <> 1 Then
                .UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & StateText(UserInfo.LoginState) & "] 이므로 응답하지 않을 수 있습니다."
                OtherOnline = True
            Else
                .UserOtherText.Text = ""
                OtherOnline = False
            End If

            '회원님 온라인 아니면 설정 알림
            If MyInfo.LoginState <> 1 Then
                If OtherOnline Then
                    .UserOtherText.AppendText(vbNewLine)
                End If
                .UserOtherText.AppendText("회원님은 현재 [" & StateText(MyInfo.LoginState) & "] 으로 설정되어 있습니다.")
            End If

            ' The banner takes the top 40 pixels of the conversation area when it has a line.
            If OtherOnline Or MyInfo.LoginState <> 1 Then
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

            .WindowState = FormWindowState.Normal
            .Show()
            .BringToFront()
            .Activate()
        End With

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

        ' Closes the alert without opening anything.
        Me.Close()

    End Sub

End Class
