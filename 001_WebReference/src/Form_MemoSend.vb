Imports System.IO

Public Class Form_MemoSend

    '쪽지 파일 전송에 필요한 변수들..
    Private MemoFont As Font = New Font("굴림", 9)
    ''' <summary>
    ''' Font colour chosen in the font dialog, applied to the text box together with MemoFont.
    ''' </summary>
    Private MemoColor As Color
    ''' <summary>
    ''' Files to stream with the memo. MemoFileIndex selects the entry whose FileStream
    ''' MemoFileDataSend reads from, and FileName and FileSize describe it in the BH1 and BH2
    ''' messages.
    ''' </summary>
    Private MemoFileList() As FileSendInfoType
    Private MemoFileIndex As Integer
    ''' <summary>
    ''' Memo message built in LinkLabel3_LinkClicked for the normal send path; MemoFileDataSend also
    ''' sends this field after the last file is finished.
    ''' </summary>
    Private MemoBuffer As String
    ''' <summary>
    ''' Set on the first accepted send and never cleared here, so later clicks on the send link or
    ''' icon return at once.
    ''' </summary>
    Private MemoSendFlag As Boolean

    ''' <summary>
    ''' True while the custom maximize button has maximized the form; it decides which button image
    ''' set and tooltip the maximize handlers use.
    ''' </summary>
    Private WindowFormState As Boolean = False
    ''' <summary>
    ''' Identifier carried in the BH1, BH2 and AY messages so the receiver can tie files and replies
    ''' to this memo.
    ''' </summary>
    Public MemoGuID As String
    ''' <summary>
    ''' MemoUserList holds recipient IDs; entries may be blank (the user's own ID is blanked, not
    ''' removed), and blanks are skipped when counting and displaying.
    ''' </summary>
    Public MemoChk As Integer, MemoUserList() As String, MemoUserNameList() As String
    ''' <summary>
    ''' When True, sending uses the AY message with MemoGuID and SenderID, and Load leaves the
    ''' recipient label as designed.
    ''' </summary>
    Public ReadOnlyFlag As Boolean
    Public RelayFileInfo As String
    Public SenderID As String

    ''' <summary>
    ''' For every file from index 1 up to MemoFileIndex, sends a BH2 message with the GUID and the
    ''' bare file name. When MemoFileIndex is 0 the loop does not run. The form is then dropped from
    ''' MemoSendList, which Load added it to.
    ''' </summary>
    Private Sub MemoSend_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Data As String, i As Integer

        For i = 1 To MemoFileIndex
            ' Mid after InStrRev keeps only the text after the last backslash: "C:\docs\a.txt" has
            ' its last "\" at 8, so Mid from 9 gives "a.txt". With no backslash InStrRev is 0 and
            ' the whole name is kept.
            Data = "BH2" & Chr(2) & MemoGuID & Chr(2) & Mid(MemoFileList(i).FileName, InStrRev(MemoFileList(i).FileName, "\") + 1)
            Form_Main.Socket.SendData(Data)

            Application.DoEvents()
        Next

        ' Any exception from removing the form from the list is ignored, so closing continues.
        Try
            '리스트에서 제거한다.....
            MemoSendList.Remove(Me)
        Catch

        End Try

        ReduceMemory()

    End Sub

    ''' <summary>
    ''' The form sees Escape even while the text box has focus because KeyPreview is True.
    ''' </summary>
    Private Sub Form_MemoSend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Load copies the always-on-top setting, moves the title label onto the title picture, fills
    ''' the recipient label and adds this form to MemoSendList; FormClosing undoes the list entry.
    ''' </summary>
    Private Sub MemoSend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '항상위 설정값 설절한다....
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        ' Reparenting makes the label's (26,7) location relative to the title picture; that
        ' picture sits at (0,0), so the label stays where the designer placed it.
        Me.Label_Title.Parent = Me.PictureBox_Title


        ' The borderless form has no system caption, so its Text is shown in the drawn title label
        ' instead.
        If Me.Text IsNot Nothing And Me.Text.Length > 0 Then Me.Label_Title.Text = Me.Text
        ' Assigning a Region limits the area where these picture boxes are drawn and take mouse
        ' clicks.
        Me.PictureBox_Icon.Region = GetRegion(Resource_Messenger.main_title_left, False)

        Me.PictureBox_ReceiveUser.Region = GetRegion(Me.PictureBox_ReceiveUser.Image, True)
        Me.Icon3.Region = GetRegion(Me.Icon3.Image, True)


        If Not Me.ReadOnlyFlag Then
            Me.SenderIDLabel.Text = Me.DisplayDestinationUser
        End If

        '환경 설정에 마지막 체크상태......
        Me.ReceiveCheck.Checked = EnvironmentInfo.MemoReceiveCheck

        '리스트에 추가한다.....
        MemoSendList.Add(Me)

    End Sub

    ''' <summary>
    ''' Builds "[Position] LoginName" for each non-blank ID via GetUserInfo, joined by ", ". The
    ''' same list goes into ToolTip2 on the recipient label, one name per line.
    ''' </summary>
    Private Function DisplayDestinationUser() As String

        Dim Result As String = ""
        Dim UserInfo As UserInfoType

        If Me.MemoUserNameList Is Nothing OrElse Me.MemoUserNameList.Length <= 1 And Me.MemoUserNameList(0) = "" Then
            For Each UserID As String In Me.MemoUserList
                If UserID IsNot Nothing AndAlso UserID.Length > 0 Then
                    If UserID = "" Then Continue For

                    UserInfo = GetUserInfo(UserID)
                    Result &= "[" & UserInfo.Position & "] " & UserInfo.LoginName & ", "
                End If
            Next
        Else
            For Each UserID As String In Me.MemoUserList
                If UserID IsNot Nothing AndAlso UserID.Length > 0 Then
                    If UserID = "" Then Continue For
                    UserInfo = GetUserInfo(UserID)
                    Result &= "[" & UserInfo.Position & "] " & UserInfo.LoginName & ", "
                End If
            Next
        End If

        If Result.Length > 0 Then
            ' Drops the trailing ", ". For example "[P] N, " has 7 characters; keeping 5 gives
            ' "[P] N".
            Result = Mid(Result, 1, Result.Length - 2)

            ' This block only runs when at least one recipient was found; with an empty result the
            ' previous tooltip stays in place.
            Me.ToolTip2.RemoveAll()
            Me.ToolTip2.SetToolTip(Me.SenderIDLabel, Replace(Result, ", ", vbCrLf))

        End If

        Return Result

    End Function

    '첨부된 파일이 있는 지..
    Private Sub ListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

    End Sub

    Private Sub ListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If Me.ReadOnlyFlag Then Exit Sub

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Sends one chunk of the current attachment per call. Data is split on Chr(2): tokens 0 and 1
    ''' are echoed back, and token 2 is the byte offset. Up to 16384 bytes are read from that offset
    ''' and sent base64-encoded, which is 21848 characters for a full chunk, after a "BI" header.
    ''' </summary>
    Public Sub MemoFileDataSend(ByVal ResultCode As String, ByVal Data As String)

        Dim SendData As String, FileBuff() As Byte = New Byte((1024 * 16) - 1) {}, FileCount As Integer
        Dim Token() As String, Data2 As String

        Token = Split(Data, Chr(2))

        Try

            ' Only result code "1" reads and sends data; any other code skips the read and moves
            ' on to the next file.
            If ResultCode = "1" Then
                '첨부파일이 존재하면....
                Me.MemoFileList(Me.MemoFileIndex).FileStream.Seek(CLng(Token(2)), SeekOrigin.Begin)

                ' Read can return fewer bytes than the buffer near the end of a file, so only
                ' FileCount bytes are encoded.
                FileCount = Me.MemoFileList(Me.MemoFileIndex).FileStream.Read(FileBuff, 0, FileBuff.Length)
                SendData = Convert.ToBase64String(FileBuff, 0, FileCount)


                Form_Main.Socket.SendData("BI" & Token(0) & Chr(2) & Token(1) & Chr(2) & Token(2) & Chr(3) & SendData)

                Application.DoEvents()
            Else
                '결과 오류 코드 입니다....
                System.Windows.Forms.Application.DoEvents()
            End If


            ' The file is done once its position reaches FileSize, or on an error code. For
            ' example, a 40000-byte file is sent at offsets 0, 16384 and 32768; the last read
            ' returns 7232 bytes and the position becomes 40000.
            If Me.MemoFileList(Me.MemoFileIndex).FileStream.Position >= Me.MemoFileList(Me.MemoFileIndex).FileSize Or Not ResultCode = "1" Then

                Me.MemoFileList(Me.MemoFileIndex).FileStream.Close()

                '리스트 카운트 증가...
                Me.MemoFileIndex = Me.MemoFileIndex + 1

                ' If another file remains, its stream is opened before BH1 (GUID, bare name, size)
                ' is sent. A later call can then seek into it.
                If Me.MemoFileIndex <= UBound(Me.MemoFileList) Then

                    Data2 = "BH1" & Chr(2) & Me.MemoGuID & Chr(2) & Mid(Me.MemoFileList(Me.MemoFileIndex).FileName, InStrRev(Me.MemoFileList(Me.MemoFileIndex).FileName, "\") + 1) & Chr(2) & Me.MemoFileList(Me.MemoFileIndex).FileSize.ToString

                    ' FileShare.ReadWrite lets the file open even while another process has it
                    ' open for writing.
                    Me.MemoFileList(Me.MemoFileIndex).FileStream = New FileStream(Me.MemoFileList(Me.MemoFileIndex).FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)

                    Form_Main.Socket.SendData(Data2)
                Else
                    ' After the last file the index is reset to 0, so the FormClosing run started
                    ' by Close sends no BH2. The controls disabled at send time are re-enabled,
                    ' and the stored memo is sent.
                    Me.MemoFileIndex = 0
                    Me.Panel2.Enabled = True
                    Me.LinkLabel_ReceiveUser.Enabled = True
                    Me.PictureBox_ReceiveUser.Enabled = True
                    Me.RichTextBox.ReadOnly = False
                    Form_Main.Socket.SendData(Me.MemoBuffer)

                    Me.Close()
                End If

            End If

        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Links detected in the text open through the shell; any failure to start them is ignored.
    ''' </summary>
    Private Sub RichTextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked
        Try
            ShellOpen(e.LinkText)
        Catch

        End Try
    End Sub

    '허용할 파일 명령어 체크..
    Private Sub ListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub MenuItem_첨부파일목록에서제거_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_첨부파일목록에서제거.Click

    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        With Me.FontDialog
            .AllowVerticalFonts = False
            .ShowColor = True
        End With

        If Me.FontDialog.ShowDialog(Me) = DialogResult.OK Then
            Me.MemoFont = Me.FontDialog.Font
            Me.MemoColor = Me.FontDialog.Color
            Me.RichTextBox.Font = Me.MemoFont
            Me.RichTextBox.ForeColor = Me.MemoColor
        End If

    End Sub


    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' Checks that there is at least one non-blank recipient and non-empty trimmed text, then sends
    ''' once. In read-only mode it sends an AY message; otherwise it locks the editor, builds the AS
    ''' message into MemoBuffer, sends it and closes the form.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        Dim MsgText As String, UserCount As Integer = 0, MemoData As String


        If Me.MemoUserList Is Nothing Then
            UserCount = 0
        Else
            ' Blank entries are not counted; for example {"", "E1"} gives 1 recipient.
            For Each EmpSeqNo As String In Me.MemoUserList
                If EmpSeqNo IsNot Nothing AndAlso EmpSeqNo.Length > 0 Then UserCount += 1
            Next
        End If

        If UserCount = 0 Then
            ShowMessageBox(Me, "누리 메신저", "쪽지를 받을 사원을 선택해 주세요.", "", True)
            Exit Sub
        End If

        MsgText = Trim(Me.RichTextBox.Text)
        If MsgText.Length = 0 Then
            ShowMessageBox(Me, "누리 메신저", "쪽지로 전송할 내용을 입력해 주세요.", "", True)
            Exit Sub
        End If

        ' The flag is set after validation, so a failed check still allows a later retry.
        If Me.MemoSendFlag Then Exit Sub
        Me.MemoSendFlag = True


        If Me.ReadOnlyFlag Then
            ' AY fields, separated by Chr(2): GUID, SenderID, recipients joined by Chr(3), text,
            ' an empty field, "1", the receipt flag and the office code, with a trailing Chr(2).
            MemoData = "AY" & Me.MemoGuID & Chr(2)
            MemoData &= Me.SenderID & Chr(2)
            MemoData &= Join(Me.MemoUserList, Chr(3)) & Chr(2)
            MemoData &= Trim(Me.RichTextBox.Text.ToString()) & Chr(2)
            MemoData &= Chr(2)
            MemoData &= "1" & Chr(2)
            ' A checked read-receipt box sends "0" and an unchecked box sends "1".
            MemoData &= IIf(Me.ReceiveCheck.Checked, "0", "1") & Chr(2)
            MemoData &= MyInfo.OfficeCode & Chr(2)

            Form_Main.Socket.SendData(MemoData)
            Me.Close()

        Else

            ' The bottom bar, the recipient picker and text editing are locked; the last-file
            ' branch of MemoFileDataSend turns them back on.
            Me.Panel2.Enabled = False
            Me.LinkLabel_ReceiveUser.Enabled = False
            Me.PictureBox_ReceiveUser.Enabled = False
            Me.RichTextBox.ReadOnly = True

            ' AS fields: own EmpSeqNo, recipients, text, an empty field, "1", the receipt flag and
            ' the office code. Unlike AY, there is no trailing Chr(2).
            MemoBuffer = "AS" & MyInfo.EmpSeqNo & Chr(2)
            MemoBuffer &= Join(Me.MemoUserList, Chr(3)) & Chr(2)
            MemoBuffer &= Trim(Me.RichTextBox.Text.ToString()) & Chr(2)
            MemoBuffer &= Chr(2)
            MemoBuffer &= "1" & Chr(2)
            MemoBuffer &= IIf(Me.ReceiveCheck.Checked, "0", "1") & Chr(2)
            MemoBuffer &= MyInfo.OfficeCode

            Form_Main.Socket.SendData(MemoBuffer)
            Me.Close()

        End If


    End Sub

    Private Sub Icon1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel1_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LinkLabel2_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' The send handler does not read its event argument, so Nothing is passed.
    ''' </summary>
    Private Sub Icon3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon3.Click
        LinkLabel3_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Minimize button images: 1 is normal, 2 is hover and 3 is pressed. The window is minimized on
    ''' mouse up, not on mouse down.
    ''' </summary>
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        Me.PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        Me.PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' WindowFormState chooses between the restore (이전크기) and maximize (최대화) image sets.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(Me.PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

    ''' <summary>
    ''' Any resize while the flag is True clears it and shows the maximize image again.
    ''' </summary>
    Private Sub Form_MemoBox_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If WindowFormState = True Then
            WindowFormState = False
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the title toggles maximize through the same handler as the button.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Holding the left button while moving over the title passes the form's handle to ControlDrag.
    ''' </summary>
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        Me.PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        Me.PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()

    End Sub

    ''' <summary>
    ''' Holding the left button while moving over the bottom-right grip passes the form's handle to
    ''' ControlResize.
    ''' </summary>
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If
    End Sub

    ''' <summary>
    ''' Passes the current recipients, joined by Chr(3), to the modal user list. After it closes,
    ''' the list is read back from MemoSendUserList. The user's own ID is blanked, which keeps the
    ''' array length, and the label is refreshed.
    ''' </summary>
    Private Sub LinkLabel_ReceiveUser_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_ReceiveUser.LinkClicked
        Form_UserList.IsOffLineFind = True

        Form_UserList.PreUserList = Join(Me.MemoUserList, Chr(3))
        Form_UserList.ShowDialog(Me)

        Me.MemoUserList = Split(MemoSendUserList, Chr(3))

        ' IndexOf finds only the first occurrence, so only one copy of the user's own ID is
        ' blanked.
        If Array.IndexOf(Me.MemoUserList, MyInfo.EmpSeqNo) > -1 Then
            Me.MemoUserList(Array.IndexOf(Me.MemoUserList, MyInfo.EmpSeqNo)) = ""
        End If

        Me.SenderIDLabel.Text = Me.DisplayDestinationUser

    End Sub

    Private Sub PictureBox_ReceiveUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_ReceiveUser.Click
        LinkLabel_ReceiveUser_LinkClicked(sender, Nothing)
    End Sub

    Private Sub RichTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox.TextChanged
        ' The length is zero-padded to four digits, so 42 shows as "0042"; MaxLength of 4000 keeps
        ' typed text within four digits.
        Me.Label_CurrentSize.Text = Format(Me.RichTextBox.TextLength, "0000")
    End Sub
    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub Panel3_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only string data is accepted; for other data the effect set on enter is left unchanged.
    ''' </summary>
    Private Sub RichTextBox_DragOver(sender As Object, e As DragEventArgs) Handles RichTextBox.DragOver

        Try
            If (e.Data.GetDataPresent(DataFormats.StringFormat)) Then
                e.Effect = DragDropEffects.Copy
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RichTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles RichTextBox.DragEnter

        Try
            If e.Data.GetDataPresent(DataFormats.StringFormat) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' The dropped string is a Chr(3)-separated list of IDs. The existing entries are each written
    ''' followed by Chr(3), then new non-blank IDs not already present are appended. For example,
    ''' {"A"} plus a drop of "A" Chr(3) "B" gives "A" Chr(3) "B" Chr(3), which splits to {"A", "B",
    ''' ""}.
    ''' </summary>
    Private Sub RichTextBox_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles RichTextBox.DragDrop

        Dim Item As String = Nothing
        Dim UserList As String = Nothing
        Dim UserArray As String() = Nothing
        Dim IsExist As Boolean = False

        Try
            If e.Data.GetDataPresent(DataFormats.StringFormat) Then
                Item = e.Data.GetData(DataFormats.StringFormat)
                UserArray = Split(Item, Chr(3))
                UserList = ""

                For Each Temp As String In Me.MemoUserList
                    UserList &= Temp & Chr(3)
                Next

                For Each LoopList As String In UserArray
                    IsExist = False

                    If Not LoopList Is Nothing And LoopList.Length > 0 Then
                        For Each Temp As String In Me.MemoUserList
                            If LoopList = Temp Then
                                IsExist = True
                            End If
                        Next
                        If IsExist = False Then
                            UserList &= LoopList & Chr(3)
                        End If
                    End If
                Next

                If Not UserList Is Nothing And UserList.Length > 0 Then
                    Me.MemoUserList = Split(UserList, Chr(3))

                    If Array.IndexOf(Me.MemoUserList, MyInfo.EmpSeqNo) > -1 Then
                        Me.MemoUserList(Array.IndexOf(Me.MemoUserList, MyInfo.EmpSeqNo)) = ""
                    End If
                End If

                Me.SenderIDLabel.Text = Me.DisplayDestinationUser

            End If

        Catch

        Finally

            ' The effect is reset to None whether or not the list update succeeded.
            e.Effect = DragDropEffects.None

        End Try

    End Sub

End Class
