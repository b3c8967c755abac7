Imports System.Threading
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "소켓 데이터 도착시 처리부분"
    ' Socket의 이벤트는 소켓 스레드에서 발생하므로 UI 스레드로 넘겨서 처리한다.
    Private Sub Socket_SocketDataArrival(ByVal Data As String) Handles Socket.SocketDataArrival
        Me.Invoke(SocketDataProcessDelegate, Data)
    End Sub

    Private Sub Socket_SocketClose(ByVal CloseCode As Integer) Handles Socket.SocketClose
        Me.Invoke(SocketErrorProcessDelegate, CloseCode)
    End Sub

    Private Sub SendData(ByVal Data As String)
        Socket.SendData(Data)
    End Sub

    '소켓에서 전달되어온 데이터를 처리하는 부분입니다.
    Public Sub SocketDataArrivalProcess(ByVal SocketData As String)
        '수신데이터 검사
        Dim MainCommand As String = Mid(SocketData, 1, 2)
        ' Mid is 1-based and returns an empty string past the end. A message like "MSAB1xyz"
        ' splits into MainCommand "MS", SubCommand "AB", ResultChar "1" and ResultData "xyz". A
        ' message shorter than five characters leaves the later parts empty and matches no case
        ' below.
        Dim SubCommand As String = Mid(SocketData, 3, 2)
        Dim ResultChar As String = Mid(SocketData, 5, 1)
        Dim ResultData As String = Mid(SocketData, 6)
        '메인 커맨드에 따른 분기문
        Select Case MainCommand
            ' Only the "MS" main command is handled; any other prefix, and any unknown
            ' sub-command, is ignored.
            Case "MS"
                'MEMO SERVER RECEIVE
                Select Case SubCommand
                    Case "AA" '유저 프로파일 갱신
                        ResultRefresh(ResultChar, ResultData)
                    Case "AB"   '로그인
                        ResultLogin(ResultChar, ResultData)
                    Case "AD"
                        ResultUserNickNameChange(ResultChar, ResultData)
                    Case "AE"
                        ResultUserStateChange(ResultChar, ResultData)
                    Case "AG"
                        ResultCompanyGroup(ResultChar, ResultData)
                    Case "AH" '개인그룹 결과
                        ResultPrivateGroup(ResultChar, ResultData)
                    Case "AI"
                        ResultPrivateGroupCreate(ResultChar, ResultData)
                    Case "AJ"
                        ResultPrivateGroupRename(ResultChar, ResultData)
                    Case "AK"   '개인그룹삭제
                        ResultPrivateGroupDelete(ResultChar, ResultData)
                    Case "AL"
                        ResultCompanyUser(ResultChar, ResultData)
                    Case "AM"
                        ResultPrivateUser(ResultChar, ResultData)
                    Case "AN"   '개인그룹에 사용자 그룹 추가
                        ResultPrivateFriendAdd(ResultChar, ResultData)
                    Case "AO"   '개인그룹에서 사용자 삭제
                        ResultPrivateFriendDelete(ResultChar, ResultData)
                    Case "AP"   '개인그룹에서 사용자 이동
                        ResultPrivateFriendReplace(ResultChar, ResultData)
                    Case "AQ"
                        ' AQ, AV and BD share ResultReceiveMessage, so one handler serves all
                        ' three sub-commands, told apart only by the third argument (0, 1 or 2).
                        ResultReceiveMessage(ResultChar, ResultData, 0)
                    Case "AS"
                        ResultReceiveMemo(ResultChar, ResultData)
                    Case "AZ"
                        ResultSendMemoCheck(ResultChar, ResultData)
                    Case "AV"
                        ResultReceiveMessage(ResultChar, ResultData, 1)
                    Case "AX"
                        ResultMemoDelete(ResultChar, ResultData)
                    Case "AR"   '중복로그인
                        ' AR passes no arguments, so ResultDuplicationLogout acts on the
                        ' sub-command alone, whatever ResultChar and ResultData hold.
                        ResultDuplicationLogout()
                    Case "AT"
                        ResultUserProfile(ResultChar, ResultData)
                    Case "BA"   '메모함요청결과
                        ResultGetMemoBox(ResultChar, ResultData)
                    Case "BB"   '메모전송 결과
                        ResultSendMemoBox(ResultChar, ResultData)
                    ' BC takes the same path as AX, both ending in ResultMemoDelete with the same
                    ' arguments.
                    Case "BC"
                        ResultMemoDelete(ResultChar, ResultData)
                    Case "BD"   '멀티대화메세지호환
                        ResultReceiveMessage(ResultChar, ResultData, 2)
                    Case "BE"   '멀티대화창닫기
                        ResultMultiDialogExit(ResultChar, ResultData)
                    Case "BF"   '멀티대화기존방폐쇄
                        ResultMessageInput(ResultChar, ResultData)
                    Case "BG"   '파일수신결과
                        ResultFileControlMessage(ResultChar, ResultData)
                    Case "BL"
                        ResultLink(ResultChar, ResultData)
                    Case "BN" '쪽지 저장 성공
                        ResultMemoStore(ResultChar, ResultData)
                    Case "BM" '쪽지 저장 삭제
                        ResultStoreMemoDelete(ResultChar, ResultData)
                    Case "BO"
                        ' BO, CB and CC hand over only ResultChar; any ResultData in those
                        ' messages is discarded here.
                        ResultStoreMemo(ResultChar)
                    Case "CA"
                        ResultLinkUpdate(ResultChar, ResultData)
                    Case "CB"
                        ResultProfileImage(ResultChar)
                    Case "CC"
                        ResultPasswordChange(ResultChar)
                    Case "HP"
                        ResultHomePageList(ResultChar, ResultData)
                    Case "PR"
                        ResultEsignRCount(ResultChar, ResultData)
                End Select
        End Select
    End Sub
#End Region


#Region "메인화면 이미지 클릭"
    Private Sub MyImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyImage.Click
        Dim SendData As String

        ' Requests the user's own profile by employee sequence number and office code. Incoming
        ' "MS" messages with sub-command AT are routed to ResultUserProfile by
        ' SocketDataArrivalProcess.
        SendData = "AT" & MyInfo.EmpSeqNo & ChrW(2) & MyInfo.OfficeCode
        Socket.SendData(SendData)

    End Sub
#End Region


#Region "로그인 취소"
    Private Sub Picture_LoginCancel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture_LoginCancel.MouseDown
        ' The cancel button cycles through three images: the third while pressed, the second on
        ' hover, and the first at rest after leave or release.
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소3
    End Sub

    Private Sub Picture_LoginCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_LoginCancel.MouseHover
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소2
    End Sub

    Private Sub Picture_LoginCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_LoginCancel.MouseLeave
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소1
    End Sub

    Private Sub Picture_LoginCancel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture_LoginCancel.MouseUp
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소1
        ' The flag is set before LogoutProcess runs, so it is already true for anything that reads
        ' it during the logout.
        LoginCancelFlag = True
        LogoutProcess()
    End Sub
#End Region

#Region "로그인 버튼"
    Private Sub LoginButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginButton.MouseDown

    End Sub

    Private Sub LoginButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginButton.MouseHover

    End Sub

    Private Sub LoginButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginButton.MouseLeave

    End Sub

    Private Sub LoginButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginButton.MouseUp
        ' Login starts on mouse release; the other LoginButton mouse handlers are empty.
        ServerConnectProcess()
    End Sub

#End Region

#Region "로그인ID"
    Private Sub LoginID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginID.GotFocus
        ' Selecting the whole text on focus and on click lets a retyped ID replace the old one
        ' instead of being inserted into it.
        LoginID.SelectionStart = 0
        LoginID.SelectionLength = LoginID.Text.Length
    End Sub

    Private Sub LoginID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoginID.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the ID box only moves to the password box; the connection starts from the
            ' password box or the login button.
            LoginPassword.Focus()
        End If
    End Sub

    Private Sub LoginID_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginID.MouseClick
        LoginID.SelectionStart = 0
        LoginID.SelectionLength = LoginID.Text.Length
    End Sub
#End Region

#Region "로그인 비밀번호"
    Private Sub LoginPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginPassword.GotFocus
        LoginPassword.SelectionStart = 0
        LoginPassword.SelectionLength = LoginPassword.Text.Length
    End Sub

    Private Sub LoginPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoginPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' While LoggingPanel is visible, Enter does nothing, so pressing it again while that
            ' panel is shown does not call ServerConnectProcess a second time.
            If Not LoggingPanel.Visible Then
                ServerConnectProcess()
            End If
        End If
    End Sub

    Private Sub LoginPassword_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginPassword.MouseClick
        LoginPassword.SelectionStart = 0
        LoginPassword.SelectionLength = LoginPassword.Text.Length
    End Sub
#End Region

#Region "아이디 저장, 병원아이디 저장, 자동 로그인"
    ' 체크 상태는 바로 저장하고 다음 실행 때 ReadEnvironmentInfo가 읽는다.
    Private Sub LoginSaveCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDSaveCheckBox.Click, OFFICECODESaveCheckBox.Click, AutoLoginCheckBox.Click
        EnvironmentInfo.LoginIDSaveFlag = IDSaveCheckBox.Checked
        EnvironmentInfo.OfficeCodeSaveFalg = OFFICECODESaveCheckBox.Checked
        EnvironmentInfo.AutoLogin = AutoLoginCheckBox.Checked
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "LoginIDSaveFlag", EnvironmentInfo.LoginIDSaveFlag)
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "OfficeCodeSaveFlag", EnvironmentInfo.OfficeCodeSaveFalg)
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "AutoLogin", EnvironmentInfo.AutoLogin)
    End Sub
#End Region

#Region "화면종료"
    Private Sub MessengerMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close (the title-bar button, Alt+F4, or Me.Close from the Escape key) is
        ' turned into hiding to the tray. The application keeps running and stays reachable
        ' through TrayIcon.
        If e.CloseReason = CloseReason.UserClosing Then
            '**  사용자의 폼종료시, 폼종료를 취소하고 폼을 숨김.
            e.Cancel = True
            Me.Hide()
            ReduceMemory()

            '**  아이콘을 남긴다.
            TrayIcon.Visible = True
        Else
            ' Any other close reason, such as Application.Exit from Application_Exit or a Windows
            ' shutdown, saves the window bounds to the registry for MessengerMain_Load to restore.
            ' It then removes the tray icon, and the program ends once the main form has closed. There
            ' is no End here: Mono's Application.Exit raises this event while it holds its list of
            ' forms, and End would wait for finalizers that wait for that list.
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainLeft", Me.Left)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainTop", Me.Top)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainWidth", Me.Width)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainHeight", Me.Height)

            ' Disposing the NotifyIcon removes it from the notification area at once, rather than
            ' leaving a stale icon until the mouse passes over it.
            TrayIcon.Dispose()
        End If
    End Sub


    Private Sub MessengerMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F9 opens Form_Setting on its first tab as a modal dialog, the same as the settings
        ' menus, and is skipped if the form is already visible.
        If e.KeyCode = Keys.F9 Then
            If Not Form_Setting.Visible Then
                Form_Setting.TabControl1.SelectTab(0)
                Form_Setting.ShowDialog(Me)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes the form, which FormClosing turns into hiding it to the tray.
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.F Then
            SearchTextBox.Focus()
        ElseIf e.Control And e.KeyCode = Keys.Tab Then
            ' Ctrl+Tab reuses Label_GroupToggle_Click with no sender or arguments, so that handler
            ' has to work when both are Nothing.
            Label_GroupToggle_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Delete Then
            ' Delete acts only when PrivateTree is the only visible tree, so the key never removes
            ' anything while the company or favorite tree is shown. The Tag prefix then picks
            ' group deletion for "G" nodes and friend deletion for "U" nodes.
            If PrivateTree.Visible And (CompanyTree.Visible = False And FavoriteTree.Visible = False) Then
                If PrivateTree.SelectedNode IsNot Nothing Then
                    Dim TempUser As UserInfoType
                    TempUser = PrivateTree.SelectedNode.Tag
                    If Mid(TempUser.LoginID, 1, 1) = "G" Then
                        PopupMenu_그룹삭제_Click(Nothing, e)
                    ElseIf Mid(TempUser.LoginID, 1, 1) = "U" Then
                        MainMenu_친구삭제_Click(Nothing, e)
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "화면로드"
    Private Sub MessengerMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mutex starts unowned. WaitOne with a zero timeout tests ownership without blocking;
        ' a false result means another instance already holds it, so this one shows a message and
        ' ends.
        m_mtx = New Mutex(False, Application.ProductName)
        If Not m_mtx.WaitOne(0, False) Then
            m_mtx.Close()
            m_mtx = Nothing

            MessageBox.Show("Instance already running")
            End
        End If

        '현재 스크린의 크기와 메인화면을 비교하여 보이는 영역의 크기를 벗어나지 않도록
        Dim ScreenArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Stored bounds default to a window centred in the primary working area. For example, a
        ' 1920-wide area and a width of 375 give a left of 960 - 187 = 773 with integer division.
        Me.Left = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainLeft", ScreenArea.Width \ 2 - Me.Width \ 2)
        Me.Top = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainTop", ScreenArea.Height \ 2 - Me.Height \ 2)
        Me.Width = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainWidth", Me.Width)
        Me.Height = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerMainHeight", Me.Height)
        ' Clamping keeps the window inside the working area. With Left 1700 and Width 375 on a
        ' 1920-wide area, 2075 exceeds 1920, so Left becomes 1545; negative positions are then
        ' pulled to 0.
        If Me.Left + Me.Width > ScreenArea.Width Then Me.Left = ScreenArea.Width - Me.Width
        If Me.Top + Me.Height > ScreenArea.Height Then Me.Top = ScreenArea.Height - Me.Height
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top < 0 Then Me.Top = 0
        If Me.Width > ScreenArea.Width Then
        End If
        If Me.Height > ScreenArea.Height Then
        End If
        ' The width and height are fixed at 375 by 471 after the position checks, whatever size
        ' was read from the registry.
        Me.Width = 375
        Me.Height = 471


        MemoLabel.Top = MemoLabel.Top
        MyImage.SizeMode = PictureBoxSizeMode.Normal
        ' Each image button gets a Region built by GetRegion from its own image, so its drawn and
        ' clickable area follows the image shape rather than the full rectangle. Picture_Setting
        ' is the only one built with True.
        MyImage.Region = GetRegion(MyImage.Image, False)


        Picture_Memo.Region = GetRegion(Picture_Memo.Image, False)
        Picture_appro.Region = GetRegion(Picture_appro.Image, False)
        Picture_Setting.Region = GetRegion(Picture_Setting.Image, True)

        LoginButton.Region = GetRegion(LoginButton.Image, False)


        '처음에는 오프라인 표시를 함.
        TrayIcon.Icon = Resource_Messenger.오프라인아이콘

        ' ReadEnvironmentInfo must run before the checkboxes below, because they are filled from
        ' EnvironmentInfo and MyInfo.
        ReadEnvironmentInfo()

        IDSaveCheckBox.Checked = EnvironmentInfo.LoginIDSaveFlag
        If EnvironmentInfo.LoginIDSaveFlag = True Then
            ' The saved ID is copied into the box only when ID saving is on; the saved office ID
            ' follows the same rule under its own flag.
            LoginID.Text = MyInfo.LoginID
        End If

        OFFICECODESaveCheckBox.Checked = EnvironmentInfo.OfficeCodeSaveFalg
        If EnvironmentInfo.OfficeCodeSaveFalg = True Then
            OfficeId.Text = MyInfo.OfficeID
        End If

        If strOfficeID = Nothing OrElse strOfficeID.Length <= 0 Then
            OfficeId.Enabled = True
            OfficeId.Visible = True
            OFFICECODESaveCheckBox.Enabled = True
            OFFICECODESaveCheckBox.Visible = True
        Else
            OfficeId.Enabled = False
            OfficeId.Visible = False
            OFFICECODESaveCheckBox.Enabled = False
            OFFICECODESaveCheckBox.Visible = False
        End If


        AutoLoginCheckBox.Checked = EnvironmentInfo.AutoLogin
        If EnvironmentInfo.AutoLogin = True Then
            ' Auto-login fills the boxes with the trimmed saved ID and password and connects only
            ' when both are non-empty. If either is missing, the form waits for manual input.
            LoginID.Text = Trim(MyInfo.LoginID)
            LoginPassword.Text = Trim(MyInfo.LoginPassword)
            If LoginID.Text.Length > 0 And LoginPassword.Text.Length > 0 Then
                ServerConnectProcess()
            End If
        End If
        '항상위 설정
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        ' The menu check mark mirrors the saved TopMost setting, and SetAlwaysOnTop receives the
        ' same value, matching what the menu toggle below does.
        MainMenu_항상위.Checked = Me.TopMost
        SetAlwaysOnTop(MainMenu_항상위.Checked)

    End Sub
#End Region

#Region "화면표시"
    Private Sub MessengerMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Focus is moved only while not logged in, and only to an ID or password box that is
        ' empty.
        If MyInfo.LoginFlag = False Then
            If LoginID.Text.Length <= 0 Then
                LoginID.Focus()
            End If

            If LoginPassword.Text.Length <= 0 Then
                LoginPassword.Focus()
            End If
        End If

    End Sub
#End Region


#Region "로그아웃"
    Private Sub MainMenu_로그아웃_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_로그아웃.Click
        LogoutProcess()
    End Sub
#End Region

#Region "쪽지보관함"
    Private Sub MainMenu_쪽지보관함열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_쪽지보관함열기.Click, Picture_Memo.Click, MemoLabel.Click
        If Not Form_MemoBox.Visible Then
            ' A newly opened memo box starts at index 0. One that is already open keeps its index
            ' and is only restored from minimised and brought forward.
            Form_MemoBox.MemoIndex = 0
            Form_MemoBox.Show()
        End If
        Form_MemoBox.WindowState = FormWindowState.Normal
        Form_MemoBox.BringToFront()
        Form_MemoBox.Activate()
    End Sub
#End Region

#Region "받은파일폴더열기"
    Private Sub MainMenu_받은파일폴더열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
        Try
            ' The receive folder is created if missing so the shell has something to open. Any
            ' failure, such as an invalid path, is swallowed and the click does nothing.
            If Not System.IO.Directory.Exists(EnvironmentInfo.FileReceivePath) Then System.IO.Directory.CreateDirectory(EnvironmentInfo.FileReceivePath)
            ShellOpen(EnvironmentInfo.FileReceivePath)
        Catch
        End Try
    End Sub
#End Region

#Region "숨기기"
    Private Sub MainMenu_숨기기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_숨기기.Click
        ' Performs the same hide-to-tray steps as a user close, without going through FormClosing.
        Me.Hide()
        TrayIcon.Visible = True
        ReduceMemory()
    End Sub
#End Region

#Region "끝내기"
    Private Sub MainMenu_끝내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_끝내기.Click
        Application_Exit()
    End Sub
#End Region

#Region "메인메뉴환경설정"
    Private Sub MainMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_환경설정.Click, Picture_Setting.Click
        If Not Form_Setting.Visible Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub
#End Region

#Region "HOMEPAGE"
    Private Sub TrayPopupMenu_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_홈페이지가기.Click
        ' ShellOpen opens the web address in the default browser.
        ShellOpen(CompanyWebSite)
    End Sub
#End Region

#Region "그룹웨어"
    Private Sub TrayPopupMenu_그룹웨어가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_그룹웨어가기.Click
        Try
            ShellOpen(GroupWareWebSite)
        Catch
        End Try
    End Sub
#End Region

#Region "항상위"
    Private Sub MainMenu_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_항상위.Click
        ' The check mark is flipped by hand, then TopMost and SetAlwaysOnTop both follow the new
        ' state.
        MainMenu_항상위.Checked = Not MainMenu_항상위.Checked
        If MainMenu_항상위.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        SetAlwaysOnTop(MainMenu_항상위.Checked)
    End Sub
#End Region

#Region "환경설정"
    Private Sub TrayPopupMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_환경설정.Click
        If Not Form_Setting.Visible Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub
#End Region

#Region "메신저열기"
    Private Sub TrayPopupMenu_메신저열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_메신저열기.Click, TrayPopupMenu_로그인.Click
        ' Restores the window from the tray, brings it forward and puts the cursor in the ID box.
        WindowState = FormWindowState.Normal
        Me.Show()
        Me.BringToFront()
        Me.Activate()
        LoginID.Focus()
    End Sub
#End Region

#Region "종료"
    Private Sub TrayPopupMenu_끝내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_끝내기.Click
        Application_Exit()
    End Sub
#End Region

#Region "후면종료"
    Private Sub MiniPopupMenu_끝내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_끝내기.Click
        Application_Exit()
    End Sub
#End Region

#Region "종료"
    Public Sub Application_Exit()
        ' When logged in, exiting needs the user's confirmation; declining leaves everything
        ' running and the mutex held. The mutex is released before Application.Exit, which closes
        ' the form with a non-user reason, so FormClosing saves the bounds and ends the process
        ' instead of hiding.
        If LogInFlag Then
            If ShowQuestionBox("사내 톡", "메신저를 로그아웃합니다. 열려있는 모든 창이 닫힙니다. 진행하시겠습니까?", False) Then
                LogoutProcess()
                ' LogoutProcess finishes before the mutex is released, so a new instance cannot
                ' pass the load check while this one is still logging out.
                m_mtx.ReleaseMutex()
                m_mtx.Close()
                Application.Exit()
            End If
        Else
            m_mtx.ReleaseMutex()
            m_mtx.Close()
            Application.Exit()
        End If
    End Sub
#End Region

#Region "그룹추가"
    Private Sub MainMenu_그룹추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹추가.Click
        Dim NumberOfGroup As Integer
        Dim GroupName As String
        Dim i As Integer, SendData As String
        Dim node As TreeNode
        Dim SameNameFlag As Boolean

        Dim CheckUser As UserInfoType

        '새로 추가되는 그룹은 기존의 이름에 #뒤에 번호를 붙인 것과 비교하여 겹치지 않아야 한다.
        '그러므로 첨부터 번호를 붙이도록 한다.
        Do While 1
            ' Candidate names are "새 그룹 #" plus 1, 2, 3 and so on, compared only against group
            ' nodes ("G" prefix) in PrivateTreeNodeList. With #1 and #2 taken, the loop tries #1,
            ' then #2, then sends "AI" with #3.
            SameNameFlag = False
            NumberOfGroup = NumberOfGroup + 1
            GroupName = "새 그룹 #" & NumberOfGroup.ToString
            For Each node In PrivateTreeNodeList
                CheckUser = node.Tag
                If Mid(CheckUser.LoginID, 1, 1) = "G" And CheckUser.LoginName = GroupName Then
                    SameNameFlag = True
                    Exit For
                End If
            Next
            If SameNameFlag = False Then '겹치지 않으면 그만
                Exit Do
            Else
                ' i counts collisions, so after 100 taken names in a row the user is told creation
                ' failed and nothing is sent.
                i = i + 1
                If i >= 100 Then
                    ShowMessageBox(Me, "사내 톡", "그룹 생성을 실패 했습니다.\n비슷한 그룹명이 너무 많습니다.", "", True)
                    Exit Sub
                End If
            End If
        Loop
        ' Only the request is sent and the tree is not changed here; incoming AI messages are
        ' handled by ResultPrivateGroupCreate.
        SendData = "AI" & GroupName
        Socket.SendData(SendData)

    End Sub
#End Region

#Region "선택된 노드 이름변경 시작"
    '선택된 노드 이름변경 시작
    Private Sub MainMenu_그룹이름변경_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹이름변경.Click
        ' Only group nodes can be renamed. LabelEdit is switched on just for this edit and
        ' switched off again in PrivateTree_AfterLabelEdit.
        Dim TempUser As New UserInfoType

        If PrivateTree.SelectedNode IsNot Nothing Then
            TempUser = PrivateTree.SelectedNode.Tag

            If Mid(TempUser.LoginID, 1, 1) = "G" Then '그룹이면
                '*  임시적으로 Node의 Editing을 가능하게 한다.
                PrivateTree.LabelEdit = True

                '*  편집 시작
                If PrivateTree.SelectedNode.IsEditing = False Then
                    ' The node text is reset to the stored LoginName first, so the editor starts
                    ' from the plain group name rather than whatever the node currently shows.
                    PrivateTree.SelectedNode.Text = TempUser.LoginName
                    PrivateTree.SelectedNode.BeginEdit()
                End If
            End If
        End If
    End Sub
#End Region


#Region "Expand / Collaspe"
    Private Sub PrivateTree_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles PrivateTree.AfterCollapse
        ' Both ImageIndex and SelectedImageIndex are set, so the folded or unfolded icon stays the
        ' same when the node is selected.
        e.Node.ImageIndex = ImageIndication.fold
        e.Node.SelectedImageIndex = ImageIndication.fold
    End Sub

    Private Sub PrivateTree_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles PrivateTree.AfterExpand
        e.Node.ImageIndex = ImageIndication.unfold
        e.Node.SelectedImageIndex = ImageIndication.unfold
    End Sub

    Private Sub FavoriteTree_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FavoriteTree.AfterCollapse
        e.Node.ImageIndex = ImageIndication.fold
        e.Node.SelectedImageIndex = ImageIndication.fold
    End Sub

    Private Sub FavoriteTree_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FavoriteTree.AfterExpand
        e.Node.ImageIndex = ImageIndication.unfold
        e.Node.SelectedImageIndex = ImageIndication.unfold
    End Sub
#End Region
#Region "노드 이름변경 서버전송"
    '노드 이름변경 서버전송
    Private Sub PrivateTree_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles PrivateTree.AfterLabelEdit
        Dim SendData As String
        Dim TempUser As New UserInfoType

        '*  그룹의 라벨이 공백이 아니면 현재값을 서버에 갱신하여 전송
        If e.Label IsNot Nothing Then
            ' A Nothing label means the edit ended without a change, so nothing is sent. An empty
            ' label is rejected and the old text is kept.
            If e.Label.Length > 0 Then
                '*  이름변경 종료
                e.Node.EndEdit(False)

                '*  임시적으로 Editing을 가능하게 했던 부분을 다시 원복
                PrivateTree.LabelEdit = False

                ' The message carries the group ID without its "G", the old name from the tag and
                ' the new label, separated by ChrW(2). For a tag with LoginID "G7" and name "A"
                ' renamed to "B", it sends "AJ7", ChrW(2), "A", ChrW(2), "B". The tag itself is
                ' not updated here.
                TempUser = PrivateTree.SelectedNode.Tag

                SendData = "AJ" & Mid(TempUser.LoginID, 2) & ChrW(2) & TempUser.LoginName & ChrW(2) & e.Label
                Socket.SendData(SendData)
            Else
                '*  라벨 텍스트 편집 취소, 편집가능여부 취소
                e.CancelEdit = True
                PrivateTree.LabelEdit = False
            End If
        End If
    End Sub
#End Region

#Region "선택된 노드 삭제"
    Private Sub MainMenu_그룹삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹삭제.Click
        ' For a group node, asks for confirmation showing the group name, then sends "AK" with the
        ' group ID stripped of its "G". Any other selection is ignored.
        Dim SendData As String, TempUser As New UserInfoType

        If PrivateTree.SelectedNode IsNot Nothing Then
            TempUser = PrivateTree.SelectedNode.Tag
            If Mid(TempUser.LoginID, 1, 1) = "G" Then '그룹이면
                If ShowQuestionBox("사내 톡", "" & TempUser.LoginName & "\n그룹을 목록에서 삭제하시겠습니까?", False) Then
                    SendData = "AK" & Mid(TempUser.LoginID, 2)
                    Socket.SendData(SendData)
                End If
            End If
        End If
    End Sub
#End Region

#Region "친구삭제"
    ''' <summary>
    ''' Handles both single and multi-selection in PrivateTree. In both cases the group a friend is
    ''' removed from is taken from the parent node's tag, so each user node has to sit directly
    ''' under its group node.
    ''' </summary>
    Private Sub MainMenu_친구삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_친구삭제.Click, PopupMenu_친구삭제.Click
        Dim sb As New System.Text.StringBuilder
        Dim DeleteUser As UserInfoType
        Dim ViewData As String = ""
        Dim DestinationCnt As Integer
        Dim TempUser As UserInfoType

        If PrivateTree.SelectedNode IsNot Nothing Then

            If PrivateTree.SelectedNodes.Count = 1 Then
                TempUser = PrivateTree.SelectedNode.Tag
                If Mid(TempUser.LoginID, 1, 1) = "U" Then
                    If ShowQuestionBox("사내 톡", "[" & TempUser.Position & "] " & TempUser.LoginName & "\n님을 친구 목록에서 삭제하시겠습니까?", False) Then
                        ' With one node selected, one "AO" message is sent: the parent group ID
                        ' without its "G", ChrW(2), then the friend's EmpSeqNo.
                        DeleteUser = PrivateTree.SelectedNode.Parent.Tag
                        sb.Append("AO" & Mid(DeleteUser.LoginID, 2) & ChrW(2) & TempUser.EmpSeqNo)
                        Socket.SendData(sb.ToString)
                    End If
                End If
            ElseIf PrivateTree.SelectedNodes.Count > 1 Then
                For Each node As TreeNode In PrivateTree.SelectedNodes
                    TempUser = node.Tag
                    '유저이면 
                    If Mid(TempUser.LoginID, 1, 1) = "U" Then
                        ' The multi-select path skips the user's own entry and counts the rest,
                        ' keeping the first one's position and name for the prompt.
                        If Mid(TempUser.LoginID, 2) <> MyInfo.LoginID Then
                            DestinationCnt = DestinationCnt + 1
                            If DestinationCnt = 1 Then
                                ViewData = "[" & TempUser.Position & "] " & TempUser.LoginName
                            End If
                            DeleteUser = node.Parent.Tag
                            ' Each message ends in ChrW(127) so the batch can be split apart
                            ' later. Two friends in group "G3" with EmpSeqNo 101 and 102 give two
                            ' pieces plus a trailing empty one, which the loop below skips.
                            sb.Append("AO" & Mid(DeleteUser.LoginID, 2) & ChrW(2) & TempUser.EmpSeqNo & ChrW(127))
                        End If

                    End If
                Next
                ' The batch is confirmed and sent only when at least one user qualifies. With more
                ' than one, the prompt shows the first user's name and DestinationCnt - 1 as the
                ' count of the others.
                If DestinationCnt > 1 Then
                    If ShowQuestionBox("사내 톡", ViewData & " 님 외에 " & DestinationCnt - 1 & " 명을\n친구 목록에서 삭제하시겠습니까?", False) Then
                        For Each Message As String In Split(sb.ToString, ChrW(127))
                            If Message <> "" Then
                                Socket.SendData(Message)
                            End If
                        Next
                    End If
                ElseIf DestinationCnt = 1 Then
                    If ShowQuestionBox("사내 톡", ViewData & "\n님을 친구 목록에서 삭제하시겠습니까?", False) Then
                        Socket.SendData(Split(sb.ToString, ChrW(127))(0))
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
