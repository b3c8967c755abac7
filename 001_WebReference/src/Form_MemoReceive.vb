Imports System.Runtime.InteropServices

''' <summary>
''' Shows one received memo and turns each toolbar action into a text command sent through
''' Form_Main.Socket; each command is a short code followed by fields joined with Chr(2). The caller
''' fills the public fields (MemoGuid, SenderID, ReadCheck and the others) before the form loads.
''' Load then registers the form in MemoReceiveList and, for an unread memo, calls MemoReadOk.
''' Delete and archive pick their command from Form_MemoBox.DisplayType, then ask for a fresh list
''' so the memo box matches the server. Every way of closing ends in FormClosing, which sends one
''' message per stored file, unregisters the form and disposes it.
''' </summary>
Public Class Form_MemoReceive
    '쪽지 전달 관련 정보
    Public MemoGuid As String
    ''' <summary>
    ''' Used as the reply target, for the profile and chat lookups, and as an extra field of the
    ''' delete command when DisplayType is 2.
    ''' </summary>
    Public SenderID As String
    Public SenderName As String
    ''' <summary>
    ''' A negative value makes the reply action refuse with a message.
    ''' </summary>
    Public SenderChk As Integer
    Public OfficeCode As String
    ''' <summary>
    ''' 0 at load makes the form send the read commands through MemoReadOk.
    ''' </summary>
    Public ReadCheck As Integer
    ''' <summary>
    ''' Read only when building the header of a forwarded memo.
    ''' </summary>
    Public ReceiverName As String

    '쪽지 파일 정보
    Private MemoFileIndex As Integer
    ''' <summary>
    ''' FormClosing reads this from index 1 through MemoFileIndex, so slot 0 is never sent.
    ''' </summary>
    Private MemoFileList() As Module_Main.FileGetInfoType

    '화면 크기 관련
    Private MemoDownFlag As Boolean
    ''' <summary>
    ''' True only while the form is maximized through the max button or a title double-click; the
    ''' Resize handler clears it on any later resize.
    ''' </summary>
    Private WindowFormState As Boolean = False

    Private Sub MemoReceive_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim DataStr As String
            ' When MemoFileIndex is 0 the loop body never runs and nothing is sent. An exception
            ' stops the remaining sends, but closing still continues because the Catch is empty.
            For I = 1 To MemoFileIndex
                ' For example, a file named "a.txt" gives "BJ2", Chr(2), the memo GUID, Chr(2),
                ' "a.txt".
                DataStr = "BJ2" & Chr(2) & MemoGuid & Chr(2) & MemoFileList(I).FileName
                Form_Main.Socket.SendData(DataStr)
                ' Lets pending window messages run between sends.
                Application.DoEvents()
            Next
        Catch
        End Try

        Try
            ' Kept in its own Try so a failure here cannot skip ReduceMemory and Dispose.
            MemoReceiveList.Remove(Me)
        Catch
        End Try

        ReduceMemory()

        ' The instance is disposed here, so it cannot be shown again after closing.
        Me.Dispose()
    End Sub

    Private Sub Form_MemoReceive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'ESC를 누르면
        If e.KeyCode = Keys.Escape Then
            ' KeyPreview is True on the form, so Esc reaches this handler even while RichTextBox
            ' has focus; Close runs the FormClosing cleanup.
            Me.Close()
        End If
    End Sub

    Private Sub MemoReceive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DataStr As String = ""

        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        ' Makes the title label a child of the title bar picture. The bar sits at 0,0 in
        ' Panel_OutLine, so the label's location of 26,7 still puts it on the same spot.
        Me.Label_Title.Parent = PictureBox_Title
        Me.PictureBox_Icon.Region = Module_Main.GetRegion(Resource_Messenger.main_title_left, False)


        ' Each icon is clipped to a Region that GetRegion builds from that icon's own image.
        Me.Icon1.Region = GetRegion(Icon1.Image, True)
        Me.Icon2.Region = GetRegion(Icon2.Image, True)
        Me.Icon3.Region = GetRegion(Icon3.Image, True)
        Me.Icon4.Region = GetRegion(Icon4.Image, True)
        Me.Icon5.Region = GetRegion(Icon5.Image, True)

        Try
            ' A FlashWindow failure is ignored so loading continues.
            FlashWindow(Me.Handle, 1)
        Catch
        End Try


        ' Pairs with the Remove in FormClosing, so a loaded window stays in this list until it
        ' closes.
        MemoReceiveList.Add(Me)

        '미확인 이면
        If ReadCheck = 0 Then

            ' Memos that are already read skip this, so reopening one sends no read commands.
            MemoReadOk()
        End If
    End Sub

    '읽은 처리
    Public Sub MemoReadOk()
        ' Sends the read command for this memo and then one carrying the user's own EmpSeqNo. The
        ' list is refreshed only when the memo box is visible and showing DisplayType 1. Being
        ' Public, this can also be called from outside the form.
        Dim DataStr As String
        '읽은 처리
        DataStr = "AW" & MemoGuid
        Form_Main.Socket.SendData(DataStr)

        Form_Main.Socket.SendData("AA" & MyInfo.EmpSeqNo)

        '' 주의 - 읽은 처리는 값이 변경됐을 때만 해야 함.
        If Form_MemoBox.Visible = True Then
            If Form_MemoBox.DisplayType = 1 Then
                ' The same refresh request that delete and archive send for DisplayType 1.
                DataStr = "BA" & Chr(2) & "0" & Chr(2)
                Form_Main.Socket.SendData(DataStr)
            End If
        End If
    End Sub

    '회신
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' 퇴사자에게 회신 않함.

        If SenderChk < 0 Then

            ' Blocks the reply when SenderChk is below zero.
            Module_Main.ShowMessageBox(Me, "메디통 메신저", "퇴사하신 분은 회신할 수 없습니다.", "", True)
            Exit Sub

        End If

        '내게 보내면

        If SenderID = MyInfo.LoginID Then
            ' Compares SenderID with the user's own LoginID.
            Module_Main.ShowMessageBox(Me, "메디통 메신저", "내 자신에게는 회신할 수 없습니다.", "", True)
            Exit Sub
        End If

        ' Passes the sender ID, the displayed sender text, the memo body and "1" to ShowMemoSend.
        Call Module_Main.ShowMemoSend(SenderID, Me.SenderIDLabel.Text, Me.RichTextBox.Text, "1")
    End Sub

    '전달
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        Dim MemoSendForm As New Form_MemoSend
        Dim Temp As String


        Temp = ""

        With MemoSendForm
            .MemoGuID = Me.MemoGuid
            ' On the send form, SenderID becomes the current user's EmpSeqNo, not the memo's
            ' sender.
            .SenderID = MyInfo.EmpSeqNo
            ' Temp is never filled in this method.
            .RelayFileInfo = Temp

            .Text = "받은 쪽지 전달"
            .Label_Title.Text = "받은 쪽지 전달"

            .RichTextBox.ReadOnly = False
            ' The new body starts with blank lines for the user's own text, then a header naming
            ' SenderName and ReceiverName, then the original memo text.
            .RichTextBox.Text = Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "----- 이전 내용 ----" & Chr(13) & Chr(10) & _
                " - 보낸 사람 : " & Me.SenderName & Chr(13) & Chr(10) & " - 받은 사람 : " & Me.ReceiverName & Chr(13) & Chr(10) & " - 내용 : " & Chr(13) & Chr(10) & Me.RichTextBox.Text
            .ReadOnlyFlag = True

            .ReceiveCheck.Enabled = False

            .WindowState = FormWindowState.Normal

            ' Recipients are left for the user to choose on the send form.
            Dim MemoUserList() As String = Split("", Chr(3))

            .MemoUserList = MemoUserList

            ' Shown modelessly, so this memo window stays open beside it.
            .Show()
            .Activate()
        End With
    End Sub

    '삭제
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        Dim DataStr As String

        ' Nothing is sent unless the user confirms.
        If Module_Main.ShowQuestionBox("메디통 메신저", "쪽지를 삭제하시겠습니까?", False) Then
            ' DisplayType 1, and any type other than 2 or 5, sends the "AX" form of the delete.
            If Form_MemoBox.DisplayType = 1 Then
                DataStr = "AX" & Me.MemoGuid
            ElseIf Form_MemoBox.DisplayType = 2 Then
                DataStr = "BC" & Me.MemoGuid & Chr(2) & Me.SenderID
            ElseIf Form_MemoBox.DisplayType = 5 Then
                DataStr = "BM" & Me.MemoGuid
            Else
                DataStr = "AX" & Me.MemoGuid
            End If

            Form_Main.Socket.SendData(DataStr)

            ' Lets the delete command go out before the list refresh, because the refresh has to
            ' follow the delete.
            System.Windows.Forms.Application.DoEvents()

            '' 주의 - 삭제는 리스트가 동기화 된 상태에서만 해야 함.
            With Form_MemoBox
                ' The refresh is sent only when the memo box is visible, and only for types 1, 2
                ' and 5.
                If .Visible = True Then
                    If .DisplayType = 1 Then
                        Form_Main.Socket.SendData("BA" & Chr(2) & "0" & Chr(2))
                    ElseIf .DisplayType = 2 Then
                        Form_Main.Socket.SendData("BB" & Chr(2) & "0" & Chr(2))
                    ElseIf .DisplayType = 5 Then
                        Form_Main.Socket.SendData("BN" & Chr(2) & "0" & Chr(2))
                    End If
                End If
            End With

            ' Closing here also runs the FormClosing file messages.
            Me.Close()
        End If

    End Sub

    '프로필 보기
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' For example, SenderID "kim" and OfficeCode "abc" give "AT", "kim", Chr(2), "abc".
        Dim DataStr As String = "AT" & Me.SenderID & Chr(2) & Me.OfficeCode

        Form_Main.Socket.SendData(DataStr)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Chat with the memo's sender, found by SenderID.
        Dim UserInfo As UserInfoType = GetUserInfo(SenderID)

        Dim OtherOnline As Boolean

        Dim StatusText As String

        ' A sender whose LoginState is 0 gets no chat window.
        If UserInfo.LoginState = 0 Then
            Exit Sub
        End If

        ' No chat is opened with oneself.
        If UserInfo.EmpSeqNo = MyInfo.EmpSeqNo Then
            Exit Sub
        End If

        Dim dic As Form_Dialog
        Dim AlreadyFlag As Boolean
        For Each dic In UserDialogList.Values
            ' A window matches on either the EmpSeqNo or the LoginID without its first character;
            ' for example, LoginID "u1001" is compared as "1001".
            If dic.DestinationID = UserInfo.EmpSeqNo Or dic.DestinationID = Mid(UserInfo.LoginID, 2) Then
                dic.WindowState = FormWindowState.Normal
                dic.Show()
                dic.BringToFront()
                dic.Activate()
                ' Only the first matching window is restored and focused, and then the method
                ' returns.
                AlreadyFlag = True
                Exit For
            End If
        Next

        If AlreadyFlag Then

            Exit Sub

        End If

        ' A new GUID, "-" and the user's EmpSeqNo form both DialogGuid and the UserDialogList key;
        ' for example, GUID g and EmpSeqNo 7 give "g-7".
        Dim sGUID As Guid = System.Guid.NewGuid()

        Dim DialogForm As New Form_Dialog
        With DialogForm

            ' 대화창 정보 설정.
            .DialogGuid = sGUID.ToString & "-" & MyInfo.EmpSeqNo
            ' Local time as 14 digits, year first.
            .StartNow = Format(Now, "yyyyMMddHHmmss")

            ' Added before it is shown, so a later click finds this window through the loop above.
            UserDialogList.Add(sGUID.ToString & "-" & MyInfo.EmpSeqNo, DialogForm)

            .DestinationID = UserInfo.EmpSeqNo

            '회원님, 상대방 ID 추가.

            .DialogUserList(0) = MyInfo.EmpSeqNo
            .DialogUserList(1) = UserInfo.EmpSeqNo
            .DialogUserCount = 2


            ' The nickname goes in parentheses only when it is not empty.
            If UserInfo.NickName.Length > 0 Then

                .DialogLabel.Text = "" & "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")"
                .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
            Else
                .DialogLabel.Text = "" & "[" & UserInfo.Position & "] " & UserInfo.LoginName
                .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
            End If
            .Label_Title.Text = .Text


            '상대방 상태를 설정합니다.
            Select Case UserInfo.LoginState
                Case 0
                    StatusText = ""
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                Case 1  '온라인
                    StatusText = ""
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                Case 2  '자리비움
                    ' States 2 to 6 set the text used in the warning below; other states leave it
                    ' empty, and Case Else also leaves the status image unchanged.
                    StatusText = "자리비움"
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                Case 3  '다른작업중
                    StatusText = "다른 작업 중"
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                Case 4  '통화중
                    StatusText = "통화 중"
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                Case 5  '회의중
                    StatusText = "회의 중"
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                Case 6  '외근중
                    StatusText = "외근 중"
                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                Case Else
                    StatusText = ""
            End Select

            '상태 아이콘 영역 설정
            DialogForm.PictureBox_UserInfo.Region = GetRegion(DialogForm.PictureBox_UserInfo.Image, True)

            '상대방이 온라인 아니면 알림
            If UserInfo.LoginState <> 1 Then
                DialogForm.UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & StatusText & "] 이므로 응답하지 않을 수 있습니다."
                ' Despite its name, OtherOnline is True when the other user's state is not 1,
                ' which means the warning box already holds text.
                OtherOnline = True
            Else
                DialogForm.UserOtherText.Text = ""
                OtherOnline = False
            End If

            DialogForm.UserOther.Refresh()
            DialogForm.UserOtherText.Refresh()



            '회원님 온라인 아니면 설정 알림

            If MyInfo.LoginState <> 1 Then
                ' Uses the same state-to-text mapping for the user's own status.
                Select Case MyInfo.LoginState
                    Case 2
                        StatusText = "자리비움"
                    Case 3
                        StatusText = "다른 작업 중"
                    Case 4
                        StatusText = "통화 중"
                    Case 5
                        StatusText = "회의 중"
                    Case 6
                        StatusText = "외근 중"
                    Case Else
                        StatusText = ""
                End Select

                ' Adds a line break only when the other user's warning is already in the box.
                If OtherOnline Then
                    DialogForm.UserOtherText.AppendText(Chr(13) & Chr(10))
                End If
                DialogForm.UserOtherText.AppendText("회원님은 현재 [" & StatusText & "] 으로 설정되어 있습니다.")

                DialogForm.UserOther.Visible = True
                DialogForm.UserOtherText.Visible = True

                ' With the banner shown and a CenterPanel height of 300, the background spans 40
                ' to 300 (height 260) and RichTextBox starts at 43 with height 232.
                DialogForm.BackGroundPicture.Top = 40
                DialogForm.BackGroundPicture.Height = DialogForm.CenterPanel.Height - 40

                DialogForm.RichTextBox.Top = 43
                DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 68

                DialogForm.UserOtherText.BringToFront()

                DialogForm.UserOther.Refresh()
                DialogForm.UserOtherText.Refresh()

            Else
                If OtherOnline Then
                    DialogForm.UserOther.Visible = True
                    DialogForm.UserOtherText.Visible = True

                    DialogForm.BackGroundPicture.Top = 40
                    DialogForm.BackGroundPicture.Height = DialogForm.CenterPanel.Height - 40

                    DialogForm.RichTextBox.Top = 43
                    DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 68

                    DialogForm.UserOtherText.BringToFront()
                Else
                    DialogForm.UserOther.Visible = False
                    DialogForm.UserOtherText.Visible = False

                    ' Without the banner and with a CenterPanel height of 300, the background
                    ' fills all 300 and RichTextBox runs from 3 with height 294.
                    DialogForm.BackGroundPicture.Top = 0
                    DialogForm.BackGroundPicture.Height = DialogForm.CenterPanel.Height
                    DialogForm.RichTextBox.Top = 3
                    DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 6
                End If
            End If
            DialogForm.RichTextBox.ScrollToCaret()
            DialogForm.WindowState = FormWindowState.Normal
            DialogForm.Show()
            DialogForm.BringToFront()
            DialogForm.Activate()

        End With

    End Sub

    '최소화
    Private Sub PictureBox_Min_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        ' The pressed image; hover and leave swap in the other two images.
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub
    Private Sub PictureBox_Min_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub
    Private Sub PictureBox_Min_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub
    Private Sub PictureBox_Min_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1

        ' Minimizes on release, not on press.
        Me.WindowState = FormWindowState.Minimized
    End Sub
    '최대화
    Private Sub PictureBox_Max_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub
    Private Sub PictureBox_Max_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub
    Private Sub PictureBox_Max_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub
    Private Sub PictureBox_Max_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        ' The flag chooses which image set the button shows and which way it toggles.
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")

            ' Setting Normal raises Resize while the flag is still True, so the Resize handler
            ' clears it first.
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False

        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")

            ' WindowState changes before the flag is set, so the Resize raised by maximizing sees
            ' False and leaves the flag alone.
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True

        End If
    End Sub
    '창 리사이즈
    Private Sub Form_MemoBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any resize while the flag is True, including a drag through ControlResize or a minimize,
        ' resets the flag and the button to its maximize state.
        If WindowFormState Then
            WindowFormState = False

            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub
    '라벨
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        ' A double-click on the title toggles the size as if the max button had been released.
        PictureBox_Max_MouseUp(sender, e)
    End Sub
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        '창을 드래그 할 수 있게 만듦.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Hands the drag to ControlDrag while the left button is held.
            ControlDrag(Me.Handle)
        End If

    End Sub
    '타이틀 아이콘
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        ' A double-click on the title icon closes the window.
        Me.Close()
    End Sub
    '타이틀 바
    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        '창을 드래그 할 수 있게 만듦.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub
    '닫기
    Private Sub PictureBox_Close_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub
    Private Sub PictureBox_Close_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    '창 크기 조절
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Hands the resize to ControlResize while the left button is held.
            ControlResize(Me.Handle)
        End If
    End Sub

    Private Sub Icon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon1.Click
        ' Passes Nothing as e; none of the LinkClicked handlers read e.
        LinkLabel1_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon2.Click
        LinkLabel2_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon3.Click
        LinkLabel3_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon4.Click
        LinkLabel4_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon5.Click
        LinkLabel5_LinkClicked(sender, Nothing)
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        If ShowQuestionBox("메디통 메신저", "쪽지를 보관하시겠습니까?", False) Then
            Dim DataStr As String

            ' Archive acts only for DisplayType 1; for other types nothing happens after
            ' confirmation and the window stays open.
            If Form_MemoBox.DisplayType = 1 Then
                DataStr = "BO" & Me.MemoGuid & Chr(2)

                Form_Main.Socket.SendData(DataStr)

                ' Unlike delete, the refresh that follows is sent without checking whether the
                ' memo box is visible.
                System.Windows.Forms.Application.DoEvents()

                '' 주의 - 삭제는 리스트가 동기화 된 상태에서만 해야 함.
                Form_Main.Socket.SendData("BA" & Chr(2) & "0" & Chr(2))

                Me.Close()
            End If
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The folder picture does the same as the archive link.
        LinkLabel6_LinkClicked(sender, Nothing)
    End Sub
End Class
