' Handles part of the main messenger window: server replies split on Chr(2) update typing notices
' in open chat dialogs, the pending-approval and unread-memo counters, and group login tallies in
' the company tree. Failures parsing the approval count feed a shared ErrorCount that, past five
' in a row, offers to log out, while a successful parse resets it. LogWriter appends timestamped
' lines to a per-day file. The remaining handlers drive the custom title bar (drag, resize, and
' image states for close, minimize and maximize), the groupware shortcut, and inline nickname
' editing, which sends the new name to the server with the "AD" prefix.
#Region " Option Statements "

Option Explicit On
Option Strict Off
Option Infer Off

#End Region

#Region " Imports Statements "
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.IO
#End Region

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Variables "
#End Region

    Private Delegate Sub SocketDataArrival(ByVal Data As String)
    Private Delegate Sub SocketError(ByVal CloseCode As Integer)
    ''' <summary>
    ''' Reply fields are Chr(2)-separated: index 1 is the dialog GUID, 2 the typing flag and 3 the
    ''' sender's ID. Only result code "1" is handled. A reply with too few fields throws inside the
    ''' Try and shows an error box, but only once there is an open dialog to compare against.
    ''' </summary>
    Private Sub ResultMessageInput(ByVal ResultCode As String, ByVal Data As String)
        Dim FindDialog As Form_Dialog
        Dim FindDialogGuid As String = Nothing
        Dim Datas() As String = Split(Data, Chr(2))
        Dim FindNode As TreeNode = Nothing
        Dim TempUserInfo As UserInfoType

        Select Case ResultCode
            Case "1" '작성중 입력~
                Try
                    For Each FindDialog In UserDialogList.Values
                        If FindDialog.DialogGuid = Datas(1) Then
                            With FindDialog
                                ' The user is looked up before the flag is checked, so the lookup
                                ' runs for flag "0" as well. Flag "0" shows the last-received time
                                ' from the dialog's LastNow, "1" shows that this user is typing,
                                ' and any other value changes nothing.
                                TempUserInfo = GetUserInfo(Datas(3))

                                Select Case Datas(2)
                                    Case "0"
                                        .InfoLabel.Text = "마지막 메시지를 받은 시간 : " & Format(.LastNow, "yyyy년MM월dd일 HH시mm분ss초")
                                    Case "1"
                                        .InfoLabel.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님이 메시지를 입력하고 있습니다."
                                End Select

                            End With
                            ' Only the first dialog whose GUID matches is updated; the loop ends
                            ' there.
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ShowMessageBox(Me, MesProgramName, "메시지 입력 신호 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                Finally

                End Try
        End Select
    End Sub


    ''' <summary>
    ''' Every node in CompanyTreeNodeList whose LoginID starts with "G" is relabelled "name
    ''' (online/total)", counted over all of its descendants. For example, a group with two of three
    ''' users online, plus a subgroup holding one offline user, shows "(2/4)". A group with no users
    ''' shows its bare name.
    ''' </summary>
    Private Sub DisplayLoginCount()
        Dim TempNode As TreeNode
        Dim TempUserInfo As UserInfoType

        For Each TempNode In CompanyTreeNodeList.Values
            With TempNode
                TempUserInfo = CType(.Tag, UserInfoType)

                If Mid(TempUserInfo.LoginID, 1, 1) = "G" Then
                    ' LoginCounter and UserCounter are shared fields that LoginCounting only adds
                    ' to, so they must be zeroed before each group or one group's totals would
                    ' carry into the next.
                    LoginCounter = 0
                    UserCounter = 0
                    LoginCounting(TempNode)
                    If UserCounter > 0 Then
                        TempNode.Text = TempUserInfo.LoginName & " (" & CStr(LoginCounter) & "/" & CStr(UserCounter) & ")"
                    Else
                        TempNode.Text = TempUserInfo.LoginName
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Recurses into children whose LoginID starts with "G" (subgroups) and counts every other
    ''' child as a user, counted as online when LoginState is above zero.
    ''' </summary>
    Private Sub LoginCounting(ByVal TempNode As TreeNode)
        Dim TempCNode As TreeNode
        Dim TempInfo As UserInfoType

        With TempNode
            For Each TempCNode In .Nodes
                TempInfo = CType(TempCNode.Tag, UserInfoType)
                If Mid(TempInfo.LoginID, 1, 1) = "G" Then
                    LoginCounting(TempCNode)
                Else
                    If TempInfo.LoginState > 0 Then
                        LoginCounter = LoginCounter + 1
                    End If
                    UserCounter = UserCounter + 1
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Approval-count reply: field 0 is the count. A parse failure counts toward CheckErrorCount
    ''' and leaves CountValue at 0, so code "1" then shows "(0)". A good parse resets ErrorCount.
    ''' </summary>
    Private Sub ResultEsignRCount(ByVal ResultCode As String, ByVal Data As String)
        Dim Datas() As String = Split(Data, Chr(2))
        Dim CountValue As Integer
        Try
            CountValue = CInt(Datas(0))
            ErrorCount = 0
        Catch ex As Exception
            CheckErrorCount()
        End Try

        Try
            Select Case ResultCode
                Case "1" '결재 수...

                    ApproLabel.Text = "(" & Format(CountValue, "#,##0") & ")"

                    If CountValue > 0 Then
                        ' MyApproCount is only ever raised here, so the sound and popup fire only
                        ' when the count exceeds its highest earlier value. For example, 3 alerts,
                        ' then 2 stays silent, 3 again stays silent, and 4 alerts.
                        If CountValue > MyApproCount Then
                            MyApproCount = CountValue
                            If EnvironmentInfo.AlarmWaveEffect Then My.Computer.Audio.Play(Resource_Messenger.효과음_쪽지, AudioPlayMode.Background)
                            If EnvironmentInfo.ApproAlarm Then
                                ' The hide time from the settings is multiplied by 1000 before
                                ' being passed on.
                                ShowDialogBoxURL(Resource_Messenger.알림창_로그인, MesProgramName, "신규 결재 요청받은 문서가 " & Format(CountValue, "#,##0") & "건 있습니다.", "http://www.groupware.example", False, EnvironmentInfo.MemoReceiveHideSecond * 1000, 0, "")
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reply to "AA": field 0 is the number of unread memos, shown beside the memo icon. Only the
    ''' PR reply counts server errors (ErrorCount); a bad AA reply leaves the label as it was.
    ''' </summary>
    Private Sub ResultRefresh(ByVal ResultCode As String, ByVal Data As String)
        Dim Datas() As String = Split(Data, Chr(2))

        Try
            Select Case ResultCode
                Case "1" '안 읽은 쪽지 수
                    MemoLabel.Text = "(" & Format(CInt(Datas(0)), "#,##0") & ")"
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' After more than five calls without a reset (that is, on the sixth) the user is asked whether
    ''' to log out. Declining leaves the count above five, so every later failure asks again.
    ''' </summary>
    Public Sub CheckErrorCount()

        ErrorCount = ErrorCount + 1
        '서버에서 알수없는 이유로 Connect된 세션이 끊어지는 오류 발생시 체크....
        If ErrorCount > 5 Then
            If ShowQuestionBox(MesProgramName, "서버 상태가 불안정 합니다. \n 메신저를 로그아웃합니다. 열려있는 모든 창이 닫힙니다. 진행하시겠습니까?", False) Then
                LogoutProcess()
            End If
        End If
    End Sub

#Region "LogWriter"

    ''' <summary>
    ''' Appends "current time:::::text" to a file in the Loger folder beside the executable, named
    ''' by the two-digit year, month and day plus "_sys.txt", creating the folder and file as
    ''' needed. strText is only read. Any failure is written to My.Application.Log instead of being
    ''' thrown to the caller.
    ''' </summary>
    Public Sub LogWriter(ByRef strText As String)
        Try '로그 경로 체크
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\Loger\") Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\Loger\")
            End If

            '로그 파일 명
            Dim LogPath As String = My.Application.Info.DirectoryPath & "\Loger\" & Now.ToString("yyMMdd") & "_sys.txt"

            Dim fs As IO.FileStream = Nothing
            Dim sw As IO.StreamWriter

            If Not File.Exists(LogPath) Then
                Try '파일 생성
                    ' File.Create returns an open stream, which is closed so that AppendText can
                    ' open the new file.
                    fs = File.Create(LogPath)
                    fs.Close()

                    '최초 생성후 첫 로그 입력
                    sw = File.AppendText(LogPath)
                    sw.WriteLine(Now.ToString & ":::::" & strText)
                    sw.Close()
                Catch ex As Exception
                    My.Application.Log.WriteException(ex, TraceEventType.Error, "Error Creating Log File")
                End Try
            Else
                sw = File.AppendText(LogPath)
                sw.WriteLine(Now.ToString & ":::::" & strText)
                sw.Close()
            End If

        Catch ex As Exception
            My.Application.Log.WriteException(ex, TraceEventType.Error, "Error WriteLog File")
        End Try
    End Sub



#End Region

#Region " Event "

    ''' <summary>
    ''' Opens the groupware login page from both the approval label and its icon. The current user's
    ''' ID, password, office ID and a timestamp are joined with "!", Base64-encoded through a
    ''' late-bound COM utilities object, and sent as the key query parameter.
    ''' </summary>
    Private Sub Picture_appro_Click(sender As Object, e As EventArgs) Handles ApproLabel.Click, Picture_appro.Click
        Dim TempDate As Date = Date.Now
        Dim CurDateString As Object = TempDate.ToString("yyyy-MM-dd HH:mm:sss")

        Dim TempData As Object = MyInfo.LoginID & "!" & MyInfo.LoginPassword & "!" & MyInfo.OfficeID & "!" & CurDateString

        Dim EncryptData As Object

        Dim Crpt As Object = CreateObject("CAPICOM.Utilities")
        EncryptData = Crpt.Base64Encode(TempData)

        Crpt = Nothing

        ' Errors from opening the link are ignored; a failure creating the COM object happens
        ' before this Try and is not caught here.
        Try
            GroupWareWebSite = "https://www.groupware.example/member/login/m_login.asp?key=" & EncryptData
            ShellOpen(GroupWareWebSite)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' A left-button drag on the title images moves the window through ControlDrag, which is given
    ''' the form's handle as an Integer.
    ''' </summary>
    Private Sub PictureBox_Icon_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Icon.MouseMove, PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(CInt(Me.Handle))
        End If
    End Sub

    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(CInt(Me.Handle))
        End If
    End Sub

    ''' <summary>
    ''' A left-button drag on this image resizes the window through ControlResize instead.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(CInt(Me.Handle))
        End If
    End Sub

    Private Sub PictureBox_Title_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Title.DoubleClick
        ' Reuses the maximize button's release logic; that handler never reads its event
        ' arguments, so passing Nothing is harmless.
        PictureBox_Max_MouseUp(sender, Nothing)
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    '닫기: FormClosing이 트레이로 숨긴다.
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseDown
        ' Button images use suffix 1 for normal, 2 for hover and 3 for pressed; the minimize and
        ' maximize buttons follow the same scheme.
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    Private Sub PictureBox_Min_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

    'WindowFormState가 True(최대화)이면 이전크기 그림, 아니면 최대화 그림
    Private Sub PictureBox_Max_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Max.MouseDown
        PictureBox_Max.Image = If(WindowFormState, Resource_Messenger.이전크기3, Resource_Messenger.최대화3)
    End Sub

    Private Sub PictureBox_Max_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Max.MouseHover
        PictureBox_Max.Image = If(WindowFormState, Resource_Messenger.이전크기2, Resource_Messenger.최대화2)
    End Sub

    Private Sub PictureBox_Max_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Max.MouseLeave
        PictureBox_Max.Image = If(WindowFormState, Resource_Messenger.이전크기1, Resource_Messenger.최대화1)
    End Sub

    Private Sub PictureBox_Max_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Max.MouseUp
        ' WindowFormState records whether this button maximized the form. Each release toggles
        ' between Normal and Maximized and keeps the image and tooltip in step.
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

    '최대화에서 벗어나면(복원, 최소화) 단추를 다시 "크게"로
    Private Sub Form_Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If WindowFormState And Me.WindowState <> FormWindowState.Maximized Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub

    '검색창 테두리
    Private Sub Panel1_Paint(sender As Object, e As EventArgs) Handles Panel1.Paint, Panel1.Resize
        ' Runs on both Paint and Resize and draws directly on a Graphics from CreateGraphics: it
        ' fills the panel white, then draws a one-pixel border in the fixed color around the
        ' client area. The Graphics it creates is disposed here.
        Dim g As Graphics = Panel1.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(g, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

    '내 이름을 누르면 상태/로그아웃/끝내기 메뉴
    Private Sub MyName_Click(sender As Object, e As EventArgs) Handles MyName.Click
        MiniPopupMenu.Show(MyName, New Point(0, MyName.Height))
    End Sub

    Private Sub MainMenu_메신저정보_Click(sender As Object, e As EventArgs) Handles MainMenu_메신저정보.Click
        ' ShowDialog throws on a form that is already visible, so the check avoids opening it a
        ' second time.
        If Not Form_ProgramInfo.Visible Then Form_ProgramInfo.ShowDialog(Me)
    End Sub

    Private Sub txtMyNicName_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtMyNicName.MouseClick
        txtMyNicName.ReadOnly = False
        btnNicChange.Visible = True
    End Sub

    Private Sub btnNicChange_Click(sender As Object, e As EventArgs) Handles btnNicChange.Click
        ' Nicknames over 20 characters are rejected locally. Otherwise the text is sent after the
        ' "AD" prefix and the button is hidden, while the box stays editable until one of the
        ' click handlers below resets it.
        If txtMyNicName.Text.Length > 20 Then
            ShowMessageBox(Me, MesProgramName, "NickName 은 20자 이내로 작성해주세요~~", "", True)
        Else
            Socket.SendData("AD" & txtMyNicName.Text)
            btnNicChange.Visible = False
        End If
    End Sub

    Private Sub txtMyNicName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMyNicName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter submits through the same handler as the button.
            btnNicChange_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Clicking elsewhere hides the change button and makes the box read-only again, without
    ''' sending or restoring the text.
    ''' </summary>
    Private Sub FavoriteTree_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoriteTree.MouseClick
        btnNicChange.Visible = False
        txtMyNicName.ReadOnly = True
    End Sub

    Private Sub TreePanel_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreePanel.MouseClick
        btnNicChange.Visible = False
        txtMyNicName.ReadOnly = True
    End Sub

    Private Sub Panel_Main_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Main.MouseClick
        btnNicChange.Visible = False
        txtMyNicName.ReadOnly = True
    End Sub

    Private Sub CompanyTree_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseClick
        btnNicChange.Visible = False
        txtMyNicName.ReadOnly = True
    End Sub
#End Region

End Class
