Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " 로그인 처리 "

    ''' <summary>
    ''' Starts a login: the ID, password and office ID boxes go into MyInfo, the logging panel is
    ''' shown and the socket connects to MessengerServerIP:MessengerServerPortNo. The login request
    ''' itself is sent once the connection is made (Socket_SocketConnect).
    ''' </summary>
    Private Sub ServerConnectProcess()
        MyInfo.LoginID = LoginID.Text
        MyInfo.LoginPassword = LoginPassword.Text
        MyInfo.OfficeID = OfficeId.Text

        LoggingPanel.Visible = True
        LoginCancelFlag = False

        Socket.RemoteHost = MessengerServerIP
        Socket.RemotePort = MessengerServerPortNo
        Socket.Connect()
    End Sub

    ''' <summary>
    ''' Runs on the socket's thread. Sends the login request: "AB" ID ␂ MD5 of the password ␂
    ''' office ID; the reply is handled by ResultLogin.
    ''' </summary>
    Private Sub Socket_SocketConnect() Handles Socket.SocketConnect
        Socket.SendData("AB" & MyInfo.LoginID & Chr(2) & MD5Encode(MyInfo.LoginPassword) & Chr(2) & MyInfo.OfficeID)
    End Sub

    ''' <summary>
    ''' Every login step runs inside one Try with an empty Catch, so an exception at any step
    ''' silently skips all later steps; the photo has a Try of its own, so a failed download only
    ''' leaves the picture as it was. Menu, tray and label updates run first; network and file work
    ''' run last.
    ''' </summary>
    Private Sub LogInProcess()
        MyApproCount = 0

        Try
            Module_Main.LogInFlag = True

            ' Each setting is written only when its flag is set; when the flag is off, the value
            ' already stored stays as it was.
            If EnvironmentInfo.LoginIDSaveFlag = True Then
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "LoginID", MyInfo.LoginID)
            End If

            If EnvironmentInfo.OfficeCodeSaveFalg = True Then
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "OfficeID", MyInfo.OfficeID)
            End If

            '입력된 비밀번호를 암호화해서 레지스트리에 저장한다
            If EnvironmentInfo.AutoLogin = True Then    '자동 로그인을 체크 해야 비밀번호를 저장한다.
                ' EncryptData returns bytes, so they are Base64 encoded to be stored as a string
                ' value. LoginID is written again so that auto-login has an ID even when
                ' LoginIDSaveFlag is off.
                Dim ByteData() As Byte = EncryptData(MyInfo.LoginPassword)
                Dim tPassword As String = Convert.ToBase64String(ByteData)
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "LoginID", MyInfo.LoginID)
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "LoginPassword", tPassword)
            End If

            MainMenu_로그아웃.Enabled = True
            MainMenu_쪽지보관함열기.Enabled = True
            MainMenu_내상태설정.Enabled = True
            MainMenu_지난대화보기.Enabled = True
            MiniPopupMenu_내상태설정.Enabled = True
            MiniPopupMenu_로그아웃.Enabled = True
            TrayPopupMenu_내상태설정.Enabled = True
            TrayPopupMenu_로그인.Enabled = False
            TrayPopupMenu_로그아웃.Enabled = True
            TreeViewUserType = True
            ' TreeViewUserType is set to True first and passed as ReadRegKey's third argument. The
            ' result goes through CType to Boolean, so a stored "True" or "False" works, but any
            ' other text throws and ends the login steps.
            If CType(ReadRegKey("Software\Alvivio\ElveLia Messenger", "TreeViewUserType", TreeViewUserType), Boolean) = True Then
                TreeViewUserType = True
                PopupMenu_모든사원보기.Checked = True
                PopupMenu_접속한사원만보기.Checked = False
            Else
                TreeViewUserType = False
                PopupMenu_모든사원보기.Checked = False
                PopupMenu_접속한사원만보기.Checked = True
            End If
            TrayIcon.Icon = Resource_Messenger.온라인아이콘
            TrayIcon.Text = "evvilin 메신저 - 온라인 상태입니다."

            Call MyStateProcess(0, False)
            txtMyNicName.Visible = True

            ' A blank nickname is replaced with the prompt text, so the box never shows empty
            ' after login.
            txtMyNicName.Text = MyInfo.NickName
            If txtMyNicName.Text = "" Then
                txtMyNicName.Text = "Nic Name을 변경하세요~"
            End If

            ' For Position "P" and LoginName "N", the label reads "[P] N (온라인)".
            MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (온라인)"

            '프로필 이미지를 리드한다
            Dim tValue As New WebReference.MessengerWebService
            Dim tRootPath As String = ""
            Dim tFullPath As String = ""

            Try
                ' Every login makes a web service call for the image root before any download; an
                ' empty result falls through to the default picture.
                tRootPath = tValue.GetImageURL

                ' Both the root and MyInfo.PhotoImage must be non-empty. With root R, EmpSeqNo 15 and
                ' PhotoImage "a.jpg", the path is R/member/15/a.jpg.
                If tRootPath <> "" And MyInfo.PhotoImage <> "" Then

                    tFullPath = tRootPath & "/member/" & MyInfo.EmpSeqNo & "/" & MyInfo.PhotoImage

                    Dim client As New System.Net.WebClient
                    ' DownloadData blocks the UI thread until the whole file has arrived; the bytes
                    ' are then wrapped in a MemoryStream for Image.FromStream.
                    Dim memStream As IO.MemoryStream = New IO.MemoryStream(client.DownloadData(tFullPath))
                    Dim bm As Image = Image.FromStream(memStream)
                    ' The target bitmap takes the PictureBox size, so every photo is stretched to it
                    ' whatever its aspect ratio.
                    Dim bmp As New Bitmap(MyImage.Width, MyImage.Height)

                    Dim gr As Graphics = Graphics.FromImage(bmp)

                    gr.Clear(Color.White)

                    gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    ' The whole source is drawn into a rectangle one pixel larger, shifted one pixel
                    ' up and left. For a 50x60 box it spans x from -1 to 50 and y from -1 to 60, so
                    ' the white Clear shows only through transparent parts.
                    gr.DrawImage(bm, New Rectangle(-1, -1, MyImage.Width + 1, MyImage.Height + 1), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)

                    MyImage.Image = bmp

                    ' Only the Graphics is disposed; bmp stays in use by MyImage.
                    gr.Dispose()

                Else

                    MyImage.Visible = True
                    MyImage.Image = Resource_Messenger.메인화면_내사진

                End If
            Catch ex As Exception
                ' With no web service or no photo there, the picture stays as it was and the login goes on.
            End Try

            Timer.Start()

            ' Calling Stop before Start resets the interval even if the timer was already running;
            ' when WaitFlag is off, the timer is left stopped.
            If EnvironmentInfo.WaitFlag Then        'Wait Time과 동일한 이벤트를 2번 등록하지 않기 위한 코드
                StateTimer.Stop()
                StateTimer.Start()
            Else
                StateTimer.Stop()
            End If

            Dim i As Integer

            ' Only indices 1 to 32 are cleared; index 0 keeps its value.
            For i = 1 To 32
                LinkItemTitle(i) = ""
                LinkItem(i) = ""
            Next i

            '사운드 로딩
            If EnvironmentInfo.AlarmWaveEffect = True Then
                My.Computer.Audio.Play(Resource_Messenger.효과음_로그인, AudioPlayMode.Background)
            End If

            '첫번째 작업임을 표시
            FirstWork = True

            '파일 다이어로그 초기 경로
            '내문서에서 로그인 정보폴더에서 대화 파일 보관 폴더로 경로를 잡는다.
            EnvironmentInfo.FileDialogPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\BizWiz Messenger Storage\Dialog\" & Module_Main.MyInfo.LoginID


            'V108 대화보관소 폴더가 없을 경우 생성
            '최초실행시 대화 보관소 폴더가 없을 경우 생성
            '대화폴더가 없을 경우 생성 한다.
            If My.Computer.FileSystem.DirectoryExists(EnvironmentInfo.FileDialogPath) = False Then
                ' CreateDirectory also builds any missing parent folders, so the full path down to
                ' the LoginID folder exists afterwards.
                My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileDialogPath)
            End If

            'MoveOk.txt 파일이름은 이동 완료라 정의 한다.
            Dim tMoveOk As Boolean = False

            'MoveOk.txt 파일이 존재하면 다이어로그 파일 내문서 산출물 폴더 이동이 끝난것이므로 더이상 이동을 하지 않는다.
            If IO.File.Exists(EnvironmentInfo.FileDialogPath & "\MoveOk.Txt") = True Then
                '이미 산출물 폴더로 대화들을 옮겨 놓았다.
                tMoveOk = True
            End If

            'MoveOk.txt 파일을 확인한다.
            '파일이 없을 경우만 이동을 진행한다.
            '파일이 있는경우는 모두 이동이 완료된경우이므로 더이상 이동을 하지 않는다.
            If tMoveOk = False Then
                '실행 파일의 다이어로그 폴더속에 로그인 아이디로 된 폴더가 있는지 체크
                If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Dialog\" & Module_Main.MyInfo.LoginID) = True Then
                    '산출물 폴더로 이동
                    My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Dialog\" & Module_Main.MyInfo.LoginID, EnvironmentInfo.FileDialogPath)

                    '이동한 뒤에는 movokfile.txt 파일을 모두 이동! 한경우 생성 하여 이를 통하여 한번만 이동하도록 처리 한다.
                    Dim FileStream As New FileStream(EnvironmentInfo.FileDialogPath & "\MoveOk.Txt", IO.FileMode.Create, IO.FileAccess.ReadWrite)
                    ' The copy runs before the marker is written, and the marker is written before
                    ' the source is deleted. The old folder under the program directory is
                    ' therefore removed only after a copy that did not throw.
                    Dim Writer As New BinaryWriter(FileStream)

                    ' FileMode.Create truncates any existing file, and the later check looks only
                    ' at whether the marker exists, never at its bytes.
                    Writer.Seek(0, SeekOrigin.Begin)
                    Writer.Write(System.Text.Encoding.Default.GetBytes("MoveOk"))

                    FileStream.Close()
                    FileStream = Nothing

                    '대화이동 다하고 기존 디렉토리는 지운다
                    Call IO.Directory.Delete(Application.StartupPath & "\Dialog\" & Module_Main.MyInfo.LoginID, True)
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " 로그아웃 처리 "

    ''' <summary>
    ''' Clears the login flags, closes every messenger window, stops the timers and closes the
    ''' socket. It then returns menus, tray, trees, popup layout and user info to their logged-out
    ''' state. Any exception skips the remaining steps silently, but the Finally always clears
    ''' LogoutProcessFlag, so that flag is True only while this method runs.
    ''' </summary>
    Private Sub LogoutProcess()
        '전체 사용자 목록, 환경설정, 메모보관함, 프로그램정보, 쪽지 받기, 쪽지 보내기 창은 항상 메모리에 로딩해 두고 사용한다.
        '따라서 로그아웃 및 프로그램 종료시에는 각 폼이 종료 되지 않으므로 별도로 종료를 해줘야 한다.

        Try
            ' UpdateFlag is set here and is not reset anywhere in this method.
            Module_Main.LogInFlag = False
            Module_Main.LogoutProcessFlag = True
            Module_Main.UpdateFlag = True

            Dim i As Integer

            ' Each pass closes the first open form with this name, and OpenForms then finds the
            ' next one. The 101-pass limit ends the loop even if a form refuses to close and keeps
            ' being found; the loops below work the same way.
            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_UserList") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_UserList").Close()
                End If
            Next

            Form_Setting.Close()
            Form_MemoBox.Close()
            Form_ProgramInfo.Close()

            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_MemoReceive") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_MemoReceive").Close()
                End If
            Next


            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_MemoSend") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_MemoSend").Close()
                End If
            Next

            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_Dialog") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_Dialog").Close()
                End If
            Next

            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_MiniDialogBox") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_MiniDialogBox").Close()
                End If
            Next

            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_MessageBox") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_MessageBox").Close()
                End If
            Next

            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_QuestionBox") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_QuestionBox").Close()
                End If
            Next

            For i = 0 To 100
                If My.Application.OpenForms.Item("Form_UserProfile") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms.Item("Form_UserProfile").Close()
                End If
            Next

            ' Stopped before Socket.Close, so no later tick of the socket read timer runs against
            ' the closed socket.
            Timer.Stop()        'Socket Read Timer
            StateTimer.Stop()   '상태 체크 타이머 중지 처리
            WaitTimer.Stop()    '대기 시간 설정

            Socket.Close()

            LoggingPanel.Visible = False
            LoginPanel.Visible = True

            ' Every menu item is disabled, including the 친구 and 그룹 items that LogInProcess does
            ' not enable.
            MainMenu_로그아웃.Enabled = False
            MainMenu_쪽지보관함열기.Enabled = False
            MainMenu_친구추가.Enabled = False
            MainMenu_친구삭제.Enabled = False
            MainMenu_그룹추가.Enabled = False
            MainMenu_그룹이름변경.Enabled = False
            MainMenu_그룹삭제.Enabled = False
            MainMenu_내상태설정.Enabled = False
            MainMenu_지난대화보기.Enabled = False
            MiniPopupMenu_내상태설정.Enabled = False
            MiniPopupMenu_로그아웃.Enabled = False
            TrayPopupMenu_내상태설정.Enabled = False
            TrayPopupMenu_로그인.Enabled = True
            TrayPopupMenu_로그아웃.Enabled = False

            TrayIcon.Icon = Resource_Messenger.오프라인아이콘
            TrayIcon.Text = "evvilin 메신저 - 오프라인 상태입니다."

            CompanyTree.Nodes.Clear()           '회사 목록 클리어
            PrivateTree.Nodes.Clear()           '개인 목록 클리어

            'Msgbox 정보 초기화
            Dim DeskTopArea As New Rectangle
            DeskTopArea = My.Computer.Screen.WorkingArea

            ' Integer division gives the second bound: with Bottom 1040 and Form_Popup.Height 130
            ' it is 8, so the array is 4 by 9. ReDim has no Preserve, so any old entries are
            ' discarded.
            ReDim MiniDialogBoxList(3, DeskTopArea.Bottom \ Form_Popup.Height)

            '초기화 정보를넣는다
            MiniDialogBoxList(0, 0) = DeskTopArea.Right
            ' Row 0 holds the work area's right edge in column 0 and its bottom edge in column 1.
            MiniDialogBoxList(0, 1) = DeskTopArea.Bottom

            ' The handler is called directly with Nothing for both sender and e, so it must not
            ' use either argument.
            Picture_Company_Click(Nothing, Nothing)

            MyName.Text = ".."

            ' The default picture is shown unscaled, unlike the login photo, which is drawn to
            ' size.
            MyImage.SizeMode = PictureBoxSizeMode.Normal
            MyImage.Image = Resource_Messenger.메인화면_내사진

            '메인화면 내 사진의 테두리를 북규칙하게 변경한다.
            MyImage.Region = GetRegion(MyImage.Image, False)

            ' Only login state, name, position and nickname are cleared; LoginID and the other
            ' MyInfo fields keep their values.
            MyInfo.LoginFlag = False
            MyInfo.LoginState = 0
            MyInfo.LoginName = ""
            MyInfo.Position = ""
            MyInfo.NickName = ""    '사용자 정보 클리어

            ' Resets the view to all employees; the next login reads the stored choice again.
            TreeViewUserType = True
            PopupMenu_모든사원보기.Checked = True
            PopupMenu_접속한사원만보기.Checked = False

            txtMyNicName.Visible = False
            btnNicChange.Visible = False

            ' FirstWork returns to False here; LogInProcess sets it back to True.
            FirstWork = False
            '로그인 비밀번호 초기화
            LoginPassword.Text = ""
            LoginID.Focus()

        Catch

        Finally
            Module_Main.LogoutProcessFlag = False
        End Try
    End Sub
#End Region

#Region " 로그인 시 로그인 ID 중복 로그인 경우 처리 "
    ''' <summary>
    ''' LogoutProcess finishes first, so the message appears over the logged-out screen.
    ''' </summary>
    Private Sub ResultDuplicationLogout()
        Call LogoutProcess()
        ShowMessageBox(Me, "evvilin 메신저", "강제 로그 아웃 되었습니다.\n동일한 아이디로 현재 로그인 중입니다.", "", False)
    End Sub
#End Region

#Region " 사용자 프로필 정보 결과 처리 "

    ''' <summary>
    ''' Data holds fields separated by Chr(2): 0 is the user ID, 1 the name, 2 to 6 label texts, 7
    ''' the photo file name and 8 the member folder. ResultCode "1" opens or reuses a profile
    ''' window, "2", "3" and "9" show server error messages, and any other code does nothing.
    ''' </summary>
    Private Sub ResultUserProfile(ByVal ResultCode As String, ByVal Data As String)

        Dim tProfileExist As Boolean = False

        ' Split runs for every code, but the fields are read only for "1". With fewer than 8
        ' fields, an index throws inside the Try and the error message box is shown.
        Dim tStr() As String = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    Dim tTempForm As Form_Profile = Nothing

                    ' Every open profile window whose DestinationID equals the ID is restored and
                    ' brought forward; a single match is enough to skip creating a new window.
                    For Each tForm As Form_Profile In UserProfileList.Values
                        If tForm.DestinationID = tStr(0) Then
                            With tForm
                                .WindowState = FormWindowState.Normal
                                .Show()
                                .BringToFront()
                                .Activate()

                                tProfileExist = True
                            End With
                        End If
                    Next

                    If tProfileExist = False Then
                        ' The key is the Guid string, a hyphen and the ID, for example
                        ' "<guid>-u1", so it stays unique in UserProfileList even for a repeated
                        ' ID.
                        Dim tGuid As Guid = Guid.NewGuid()

                        tTempForm = New Form_Profile

                        With tTempForm
                            ' The title uses the name from field 1; Label18 gets the ID, and
                            ' fields 1 to 6 fill the other labels in order.
                            .Label_Title.Text = tStr(1) & " 님의 프로필"
                            .Label18.Text = tStr(0)
                            .Label11.Text = tStr(1)
                            .Label5.Text = tStr(2)
                            .Label12.Text = tStr(3)
                            .Label13.Text = tStr(4)
                            .Label14.Text = tStr(5)
                            .Label15.Text = tStr(6)

                            .ProfileGuid = tGuid.ToString & "-" & tStr(0)
                            .DestinationID = tStr(0)

                            UserProfileList.Add(tGuid.ToString & "-" & tStr(0), tTempForm)

                            ' An empty photo name shows the default picture without any web call.
                            If tStr(7).Length > 0 Then

                                .ProfileImage.Visible = True

                                Dim tValue As New WebReference.MessengerWebService
                                Dim tRootPath As String = ""
                                Dim tFullPath As String = ""

                                tRootPath = tValue.GetImageURL

                                If tRootPath.Length > 0 Then

                                    ' A failed download or decode is swallowed here, so the window
                                    ' still opens without the downloaded photo.
                                    Try
                                        ' Login builds this folder from MyInfo.EmpSeqNo, but here
                                        ' the path uses field 8 from the reply.
                                        tFullPath = tRootPath & "/member/" & tStr(8) & "/" & tStr(7)

                                        Dim client As New System.Net.WebClient
                                        Dim memStream As IO.MemoryStream = New IO.MemoryStream(client.DownloadData(tFullPath))
                                        Dim bm As Image = Image.FromStream(memStream)
                                        Dim bmp As New Bitmap(.ProfileImage.Width, .ProfileImage.Height)

                                        Dim gr As Graphics = Graphics.FromImage(bmp)

                                        gr.Clear(Color.White)
                                        gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                                        gr.DrawImage(bm, New Rectangle(-1, -1, .ProfileImage.Width + 1, .ProfileImage.Height + 1), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)

                                        .ProfileImage.Image = bmp
                                        tTempForm.ProfileImage.Image = bmp

                                        gr.Dispose()

                                    Catch ex As Exception

                                    End Try
                                Else

                                    .ProfileImage.Visible = True
                                    .ProfileImage.Image = Resource_Messenger.프로필_내사진

                                End If

                            Else
                                .ProfileImage.Visible = True
                                .ProfileImage.Image = Resource_Messenger.프로필_내사진
                            End If

                        End With

                        ' Only the viewer's own profile gets the hand cursor and tooltip; every
                        ' other profile clears both.
                        If tStr(0) = MyInfo.LoginID Then
                            tTempForm.ProfileImage.Cursor = Cursors.Hand
                            tTempForm.ToolTip1.SetToolTip(tTempForm.ProfileImage, "프로필 이미지를 변경합니다.")
                        Else
                            tTempForm.ProfileImage.Cursor = Cursors.Default
                            tTempForm.ToolTip1.SetToolTip(tTempForm.ProfileImage, "")
                        End If

                        ' New windows are shown only here; reused windows were already shown in
                        ' the loop above.
                        tTempForm.WindowState = FormWindowState.Normal
                        tTempForm.Show()
                        tTempForm.BringToFront()
                        tTempForm.Activate()

                    End If
                Catch ex As Exception
                    ' The exception text is passed as the message detail.
                    ShowMessageBox(Me, "evvilin 메신저", "프로필 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                End Try

            ' Codes 2, 3 and 9 differ only in the reported cause, and none of them opens a window.
            Case "2"
                ShowMessageBox(Me, "evvilin 메신저", "프로필 조회를 실패 했습니다.\n서버오류: 데이터베이스 조회 오류", "", True)
            Case "3"
                ShowMessageBox(Me, "evvilin 메신저", "프로필 조회를 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)
            Case "9"
                ShowMessageBox(Me, "evvilin 메신저", "프로필 조회를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)
        End Select
    End Sub
#End Region

End Class
