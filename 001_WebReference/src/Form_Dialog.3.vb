Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the window goes away. It asks whether to abandon active transfers, then tells
    ''' the server the window is closing and cancels every transfer slot. It then saves the
    ''' conversation according to EnvironmentInfo.DialogEndProcess, stores the window bounds and
    ''' disposes the form. Only the prompt can still stop the close.
    ''' </summary>
    Private Sub MessengerDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim Buffer As String
        Dim P1, GetCount As Integer
        Dim TempData As String
        Dim TempData2 As String
        Dim DateStr As String
        Dim FileCount As Integer

        TempData = ""
        ' One timestamp is used for both the info file and the RTF file, so the two saved names
        ' match.
        DateStr = Format(Now, "yyyyMMddHHmmss")

        'update 2016.03.09
        '대화창을 닫을 시, 파일을 보내거나 받는 중이면 전부 취소합니다.
        '그러나 그 전에 그 파일이 미리 보내진 상태인지 확인합니다.
        '전부 전송이 완료된 상태면 오류는 없습니다.
        For P1 = 1 To UBound(FileSendInfoList)
            ' Only slots marked IsUse count as active; a finished or cancelled transfer has IsUse
            ' cleared and causes no prompt.
            If FileSendInfoList(P1).IsUse = True Then
                FileCount = FileCount + 1
            End If
        Next P1

        For P1 = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(P1).IsUse = True Then
                GetCount = GetCount + 1
            End If
        Next P1

        ' The prompt wording depends on whether sends, receives or both are active. It is skipped
        ' during logout. Answering no sets e.Cancel and returns before anything has been changed.
        If FileCount > 0 Or GetCount > 0 Then
            If FileCount > 0 And GetCount = 0 Then
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("메디통 메신저", "현재 파일을 전송 중 입니다. 대화창을 닫으면 파일\n전송이 중지됩니다. 중지하시겠습니까?", False) = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            ElseIf FileCount = 0 And GetCount > 0 Then
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("메디통 메신저", "현재 파일을 다운로드 중 입니다. 대화창을 닫으면 파일\n다운로드가 중지됩니다. 중지하시겠습니까?", False) = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Else
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("메디통 메신저", "현재 파일을 송/수신중 입니다. 대화창을 닫으면 파일\n송/수신이 중지됩니다. 중지하시겠습니까?", False) = False Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' The window is unregistered before any close notices are sent.
        If UserDialogList.ContainsKey(DialogGuid) = True Then UserDialogList.Remove(DialogGuid)

        ' Joins participants with a Chr(3) after each one, e.g. {"", "A", "B"} gives "A" Chr(3)
        ' "B" Chr(3).
        For Each TempData2 In DialogUserList
            If Len(TempData2) > 0 Then
                TempData = TempData & TempData2 & Chr(3)
            End If
        Next TempData2

        ' Fields in these packets are separated by Chr(2), and items within the participant field
        ' by Chr(3).
        If DialogType = 1 Then
            Buffer = "BE" & DialogGuid & Chr(2) & TempData
            Form_Main.Socket.SendData(Buffer)
        End If

        If CurrentType <> 0 Then
            Buffer = "BF" & DialogGuid & Chr(2) & "0" & Chr(2) & TempData
            Form_Main.Socket.SendData(Buffer)
        End If

        '취소 기능을 구현하면 속도가 엄청나게 느려지기 때문에 빠져나가면서 파일 전송 등록을
        '취소 한다 => 취소 확인은 필요없음!
        For P1 = 1 To UBound(FileSendInfoList)
            ' IsUse is cleared and the stream closed before the cancel notice goes out. The notice
            ' carries the participant list and the slot's FileHandle, so the receivers can
            ' identify which file was withdrawn.
            If FileSendInfoList(P1).IsUse = True Then
                FileSendInfoList(P1).IsUse = False
                If (FileSendInfoList(P1).FileStream Is Nothing) = False Then FileSendInfoList(P1).FileStream.Close()
                Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.EmpSeqNo & Chr(2) &
                                          TempData & Chr(2) & DialogGuid & Chr(2) &
                                          FileSendInfoList(P1).FileHandle & Chr(2))
                ' DoEvents lets queued UI and socket messages run between successive cancel
                ' packets.
                Application.DoEvents()
            End If
        Next P1

        For P1 = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(P1).IsUse = True Then
                FileGetInfoList(P1).IsUse = False
                If (FileGetInfoList(P1).FileStream Is Nothing) = False Then FileGetInfoList(P1).FileStream.Close()
                ' A receive cancel is addressed to the file's SenderID instead of the whole
                ' participant list.
                Form_Main.Socket.SendData("BG5" & Chr(2) & MyInfo.EmpSeqNo & Chr(2) &
                                          FileGetInfoList(P1).SenderID & Chr(2) & DialogGuid & Chr(2) &
                                          FileGetInfoList(P1).FileHandle & Chr(2))
                Application.DoEvents()
            End If
        Next P1

        ' Mode 0 asks before saving, but during logout it saves without asking or checking
        ' DialogTitleData. Mode 1 saves silently when something was posted. Mode 2 never saves.
        Select Case EnvironmentInfo.DialogEndProcess
            Case 0
                If LogoutProcessFlag = False Then
                    If DialogTitleData.Length > 0 Then
                        If ShowQuestionBox("메디통 메신저", "대화창을 닫습니다.\n대화 내용을 저장 하시겠습니까?", True) = True Then
                            If DialogInfoFileSave(DateStr) = True Then
                                ' The RTF body is written as
                                ' FileDialogPath\DialogGuid-DateStr.Mdata only when
                                ' DialogInfoFileSave reports success for the same DateStr.
                                RichTextBox.SaveFile(EnvironmentInfo.FileDialogPath & "\" & DialogGuid & "-" & DateStr & ".Mdata", RichTextBoxStreamType.RichText)
                            End If
                        End If
                    End If
                Else
                    If DialogInfoFileSave(DateStr) = True Then _
                        RichTextBox.SaveFile(EnvironmentInfo.FileDialogPath & "\" & DialogGuid & "-" & DateStr & ".Mdata", RichTextBoxStreamType.RichText)
                End If
            Case 1
                If DialogTitleData.Length > 0 Then
                    If DialogInfoFileSave(DateStr) = True Then
                        RichTextBox.SaveFile(EnvironmentInfo.FileDialogPath & "\" & DialogGuid & "-" & DateStr & ".Mdata", RichTextBoxStreamType.RichText)
                    End If
                End If
            Case 2
        End Select

        ' These bounds are read back and clamped to the screen by MessengerDialog_Load on the next
        ' open.
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogLeft", Me.Left)
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogTop", Me.Top)
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogWidth", Me.Width)
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogHeight", Me.Height)

        Call ReduceMemory()
        ' The form disposes itself here, so a closed dialog instance cannot be shown again.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape goes through Close, so the transfer and save prompts still apply. F9 opens settings
    ''' modally on its first tab unless the settings form is already visible.
    ''' </summary>
    Private Sub MessengerDialog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            Me.Close()

        ElseIf e.KeyCode = Keys.F9 Then

            If Form_Setting.Visible = False Then
                Form_Setting.TabControl1.SelectTab(0)
                Form_Setting.ShowDialog(Me)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restores window bounds, status menu ticks, control shapes, background and font from stored
    ''' settings, sets up menus for the dialog type and starts the timer.
    ''' </summary>
    Private Sub MessengerDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim FontInfo() As String
        Dim WorkingArea As Rectangle

        WorkingArea = Screen.PrimaryScreen.WorkingArea
        ' When no values are stored, the window is centred on the primary screen's working area
        ' using its current size.
        Me.Left = CInt(ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogLeft", WorkingArea.Width \ 2 - Me.Width \ 2))
        Me.Top = CInt(ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogTop", WorkingArea.Height \ 2 - Me.Height \ 2))
        Me.Width = CInt(ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogWidth", Me.Width))
        Me.Height = CInt(ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerDialogHeight", Me.Height))

        ' Keeps the restored window on screen, e.g. a working area 1920 wide with Left 1800 and
        ' Width 400 moves Left to 1520. Width and height are then capped at the working area size.
        If Me.Left + Me.Width > WorkingArea.Width Then Me.Left = WorkingArea.Width - Me.Width
        If Me.Top + Me.Height > WorkingArea.Height Then Me.Top = WorkingArea.Height - Me.Height
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top < 0 Then Me.Top = 0
        If Me.Width > WorkingArea.Width Then Me.Width = WorkingArea.Width
        If Me.Height > WorkingArea.Height Then Me.Height = WorkingArea.Height

        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        Me.MainMenu_항상위.Checked = Me.TopMost

        ' The status ticks are copied from the main window's menu, so both menus show the same
        ' state when this dialog opens.
        Me.MainMenu_온라인.Checked = Form_Main.MainMenu_온라인.Checked
        Me.MainMenu_자리비움.Checked = Form_Main.MainMenu_자리비움.Checked
        Me.MainMenu_다른작업중.Checked = Form_Main.MainMenu_다른작업중.Checked
        Me.MainMenu_통화중.Checked = Form_Main.MainMenu_통화중.Checked
        Me.MainMenu_회의중.Checked = Form_Main.MainMenu_회의중.Checked
        Me.MainMenu_외근중.Checked = Form_Main.MainMenu_외근중.Checked

        Label_Title.Parent = PictureBox_Title
        ' Each picture control is clipped to the shape of its image; the Boolean passed to
        ' GetRegion differs between controls.
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.main_title_left, False)
        Memo_Button.Region = GetRegion(Memo_Button.Image, False)
        PictureBox_파일.Region = GetRegion(PictureBox_파일.Image, False)
        LowerImage.Region = GetRegion(LowerImage.Image, True)
        PictureBox_글꼴.Region = GetRegion(PictureBox_글꼴.Image, True)
        PictureBox_초대.Region = GetRegion(PictureBox_초대.Image, True)
        PictureBox_배경.Region = GetRegion(PictureBox_배경.Image, True)
        DialogTitle.Region = GetRegion(DialogTitle.Image, True)

        DisplayOpacityBar(1)

        ' An empty stored path leaves the dialog without a background picture.
        EnvironmentInfo.DialogBoxImage = CStr(ReadRegKey("Software\Alvivio\ElveLia Messenger", "DialogBoxImage", ""))
        If EnvironmentInfo.DialogBoxImage.Length > 0 Then
            BackGroundPicture.Image = Image.FromFile(EnvironmentInfo.DialogBoxImage)
        Else
            BackGroundPicture.Image = Nothing
        End If

        SetWindowLong(RichTextBox.Handle, -20, 32)
        SetWindowLong(UserOtherText.Handle, -20, 32)

        ' FontInfo is stored as name, size and FontStyle value separated by Chr(3), e.g. "Arial"
        ' Chr(3) "10" Chr(3) "1" gives Arial 10 pt Bold; with no stored value DisplayFont is left
        ' as it was.
        If ReadRegKey("Software\Alvivio\ElveLia Messenger", "FontInfo", "") <> "" Then
            FontInfo = Split(ReadRegKey("Software\Alvivio\ElveLia Messenger", "FontInfo", Nothing), Chr(3))
            DisplayFont = New Font(FontInfo(0), CSng(FontInfo(1)), CType(CInt(FontInfo(2)), FontStyle))
        End If

        '기본 글꼴 선택 값을 저장한다.
        FontDialog.Font = DisplayFont
        ' The font colour is stored as a single ARGB integer, which FontDialog also starts from.
        DisplayColor = Color.FromArgb(CInt(ReadRegKey("Software\Alvivio\ElveLia Messenger", "FontColor", 0)))
        FontDialog.Color = DisplayColor

        RichTextBox.ImeMode = ImeMode.Alpha
        RichTextBox.ImeMode = ImeMode.Disable

        ' Group dialogs (type 1) clear the single-partner fields and disable the past-conversation
        ' menu.
        If DialogType = 1 Then
            strDialogEmpSeqNo = vbNullString
            strDialogUserName = vbNullString
            Me.MainMenu_지난대화보기.Enabled = False
        Else
            Me.MainMenu_지난대화보기.Enabled = True
        End If

        Me.Timer.Start()
    End Sub

    ''' <summary>
    ''' Shows one entry in the chat view and sends it to the server. SystemMessageType 0 is chat
    ''' text, 1 is a system notice and 2 is a Chr(3)-terminated list of file paths to offer. The
    ''' input box is cleared and the type is recorded, which decides whether the next chat message
    ''' gets a name header.
    ''' </summary>
    Public Sub InternalDisplayMessage(ByVal Message As String, ByVal SystemMessageType As Integer)
        Dim Buffer As String = ""
        Dim ImagePath As Integer
        Dim SendFileList() As String
        Dim SendFile As String
        Dim FileSize As Long
        Dim P1, P2 As Integer
        Dim TempData As String = ""
        Dim FileSendCheck As Boolean = False
        Dim UserInfo As UserInfoType
        Dim SendUserList As String = ""
        Dim SendUserList2 As String = ""

        ' An empty message does nothing. A whitespace-only one (after CRLF pairs are removed)
        ' clears the input box but sends nothing.
        If Message.Length = 0 Then Exit Sub
        If Trim(Replace(Message, vbCrLf, "")) = "" Then
            Me.TextBox.Clear()
            Exit Sub
        End If

        '메시지를 전송 한다.
        If SystemMessageType = 0 Then
            ' "AQ" packet: the "AQ" prefix with the conversation ID, then sender, participant
            ' list, font spec, message text and dialog type, each field ending in Chr(2) except
            ' the last.
            Buffer = "AQ" & DialogGuid & Chr(2) & MyInfo.EmpSeqNo & Chr(2)
            For Each TempData2 As String In DialogUserList
                If Len(TempData2) > 0 Then Buffer = Buffer & TempData2 & Chr(3)
            Next TempData2
            Buffer = Buffer & Chr(2)
            ' Despite its name, ImagePath holds font style bits: Bold 1, Italic 2, Underline 4,
            ' Strikeout 8, so bold underlined text gives 5.
            ImagePath = IIf(DisplayFont.Bold = True, 1, 0) Or IIf(DisplayFont.Italic = True, 2, 0) Or
                             IIf(DisplayFont.Strikeout = True, 8, 0) Or IIf(DisplayFont.Underline = True, 4, 0)
            Buffer = Buffer & DisplayFont.Name & Chr(3) & DisplayFont.Size & Chr(3) & ImagePath.ToString & Chr(3) &
                     DisplayColor.ToArgb.ToString & Chr(2)

            '첫 초기화가이면 초기화를 해준다.
            RichTextBox.SelectionStart = RichTextBox.TextLength
            ' Resets the insertion point to the end in the fixed header font before any header is
            ' added.
            RichTextBox.SelectionFont = New Font("굴림", 9, FontStyle.Regular)

            '연속성 여부에 상관없이 첫 줄 열을 시작시 사용자 이름을 표시 한다.
            If PrevMessageType <> 0 Or PrevMessageUserID <> MyInfo.EmpSeqNo Then
                '메시지 구분선을 추가 한 후 사용자 정보를 입력 한다.
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                ' Only when the last entry was not a plain chat or came from another user are a
                ' spacer image and a grey "[position] name" header line added before the text.
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                InputImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                TempData = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님의 말 : " & vbNewLine
                RichTextBox.AppendText(TempData)
            End If


            ' Each line is rendered separately with indent 19 in the user's font and colour,
            ' through DetectUrlProcess.
            SendFileList = Split(Message, vbLf)

            For P2 = 0 To SendFileList.GetUpperBound(0)
                RichTextBox.SelectionStart = RichTextBox.TextLength

                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 19
                RichTextBox.SelectionFont = DisplayFont
                RichTextBox.SelectionColor = DisplayColor
                Call DetectUrlProcess(SendFileList(P2), DisplayFont, DisplayColor)
            Next P2

            ' TempData holds the header text when a header was printed, otherwise the message
            ' itself; that value becomes DialogTitleData.
            If TempData = "" And Not Message = "" Then TempData = Message

            Buffer = Buffer & Message & Chr(2)
            Buffer = Buffer & DialogType.ToString

            DialogTitleData = TempData

            Form_Main.Socket.SendData(Buffer)

            'update 2016.02.18
            '1:1 문자대화인 경우니깐 모바일로 문자를 보내야한다.
            'IsLogin ? ,0:온라인, 1:자리비움, 2:다른작업중(메신저 & 안드로이드), 3:외근중(메신저 & 아이폰), 4:회의중(외부링크웹), 5:통화중(폰링크사용)
            If DialogType = 0 Then
                ' "AS" packet for one-to-one dialogs: recipients other than self, the message as
                ' title, an empty field, type "1", level "0" and the office code.
                Buffer = "AS" & MyInfo.EmpSeqNo & Chr(2)
                For Each TempData2 As String In DialogUserList
                    If Len(TempData2) > 0 And Not TempData2 = MyInfo.EmpSeqNo Then
                        Buffer = Buffer & TempData2 & Chr(3)
                        UserInfo = GetUserInfo(TempData2)
                        ' SendUserList2 ends up holding the login state of the last non-self
                        ' participant in the list.
                        SendUserList2 = UserInfo.LoginState.ToString()
                    End If
                Next TempData2
                Buffer = Buffer & Chr(2)
                Buffer = Buffer & Message & Chr(2) 'title
                Buffer = Buffer & Chr(2)
                Buffer = Buffer & "1" & Chr(2) 'message type, 일반 문자메시지 사용
                Buffer = Buffer & "0" & Chr(2) 'uc level type
                Buffer = Buffer & MyInfo.OfficeCode

                ' The "AS" packet goes out only when that login state is "0".
                If SendUserList2 = "0" Then
                    Form_Main.Socket.SendData(Buffer)
                End If
            End If
        ElseIf SystemMessageType = 1 Then
            'system 메시지 전송 방법
            'Message : 메시지 코드 전송
            Buffer = "AV" & DialogGuid & Chr(2) & MyInfo.EmpSeqNo & Chr(2)
            ' "AV" packet for a system notice: like "AQ" but with the font field left empty by the
            ' double Chr(2).
            For Each TempData2 As String In DialogUserList
                If Len(TempData2) > 0 Then Buffer = Buffer & TempData2 & Chr(3)
            Next TempData2
            Buffer = Buffer & Chr(2) & Chr(2)

            '첫 초기화가이면 초기화를 해준다.
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("굴림", 9)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            RichTextBox.SelectionIndent = 3
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

            ' Notices are shown as a single grey line with indent 3 and no name header or spacer
            ' image.
            RichTextBox.AppendText(Message + vbNewLine)

            Buffer = Buffer & Message & Chr(2)
            Buffer = Buffer & DialogType.ToString

            ' The notice text itself is recorded in DialogTitleData, so closing will offer to
            ' save.
            DialogTitleData = Message
            Form_Main.Socket.SendData(Buffer)
        ElseIf SystemMessageType = 2 Then
            ' "BD" packet header for a file offer; the file entries are appended after the empty
            ' field.
            Buffer = "BD" & DialogGuid & Chr(2) & MyInfo.EmpSeqNo & Chr(2)

            For Each TempData2 As String In DialogUserList
                If Len(TempData2) > 0 Then
                    Buffer = Buffer & TempData2 & Chr(3)
                    If Not TempData2 = MyInfo.EmpSeqNo And
                       Not TempData2 = MyInfo.LoginID Then
                        SendUserList = SendUserList & TempData2 & Chr(3)
                    End If
                End If
            Next TempData2

            Buffer = Buffer & Chr(2) & Chr(2)

            '첫 초기화가이면 초기화를 해준다.
            RichTextBox.SelectionStart = RichTextBox.TextLength
            RichTextBox.SelectionFont = New Font("굴림", 9)
            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
            RichTextBox.SelectionIndent = 3

            '연속성 여부에 상관없이 첫 줄 열을 시작시 사용자 이름을 표시 한다.
            '메시지 구분선을 추가 한 후 사용자 정보를 입력 한다.
            InputImage(Resource_Messenger.대화창_빈공간)

            RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
            TempData = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 파일을 전송합니다."
            RichTextBox.AppendText(TempData + vbNewLine)

            ' A trailing Chr(3) leaves an empty last element, which the loop bound skips, e.g. "a"
            ' Chr(3) "b" Chr(3) splits into three parts and loops over indexes 0 and 1.
            SendFileList = Split(Message, Chr(3))

            For P1 = 0 To UBound(SendFileList) - 1
                FileSendCheck = False
                SendFile = SendFileList(P1)
                ' The size is read up front so that the overflow notice can still show it when no
                ' slot is free.
                FileSize = My.Computer.FileSystem.GetFileInfo(SendFileList(P1)).Length

                ' Takes the first free slot from index 1 upward; Exit For stops after one slot is
                ' filled.
                For P2 = 1 To UBound(FileSendInfoList)
                    With FileSendInfoList(P2)
                        If .IsUse = False Then
                            FileHandle = FileHandle + 1

                            .IsUse = True
                            .FileName = SendFileList(P1)
                            .FileSize = My.Computer.FileSystem.GetFileInfo(SendFileList(P1)).Length
                            .FileHandle = FileHandle
                            ' The file stays open for reading, with ReadWrite sharing, until the
                            ' transfer ends or the dialog closes.
                            .FileStream = New System.IO.FileStream(.FileName,
                                                                   IO.FileMode.Open,
                                                                   IO.FileAccess.Read, IO.FileShare.ReadWrite)

                            RichTextBox.SelectionIndent = 3
                            InputImage(Resource_Messenger.대화창_파일전송구분선)
                            RichTextBox.AppendText(vbCrLf)

                            RichTextBox.SelectionIndent = 19
                            InputImage(Resource_Messenger.대화창_첨부파일)
                            RichTextBox.AppendText(" " + IO.Path.GetFileName(.FileName) +
                                                   " (" + Format(.FileSize / 1024#, "#,##0.0") + "KB)" + vbNewLine)
                            ' EventIndex records where the waiting text begins, as a character
                            ' offset into RichTextBox.
                            .EventIndex = RichTextBox.TextLength
                            RichTextBox.AppendText("파일 전송 수락 대기중 입니다.  ")
                            ' The cancel link ID is "A" plus the slot number as three digits, e.g.
                            ' slot 7 gives "A007".
                            RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "A" & Format(P2, "000"))
                            RichTextBox.AppendText(vbNewLine)

                            ' The recipient array is also used from index 1; the array is grown by
                            ' one for each recipient added.
                            .UserCount = 0
                            ReDim .UserInfo(.UserCount)
                            InputImage(Resource_Messenger.대화창_파일전송구분선)
                            RichTextBox.AppendText(vbCrLf)

                            '그룹채팅의 경우 여러 명에게 파일 전송하는 경우가 생김
                            For Each TempData2 As String In DialogUserList
                                ' The sender is excluded whether the list holds it as EmpSeqNo or
                                ' as LoginID, so each other participant gets one progress row.
                                If Len(TempData2) > 0 AndAlso
                                   (Not TempData2 = MyInfo.EmpSeqNo And
                                   Not TempData2 = MyInfo.LoginID) Then
                                    .UserCount = .UserCount + 1
                                    ReDim Preserve .UserInfo(.UserCount)

                                    .UserInfo(.UserCount).UserID = TempData2
                                    UserInfo = GetUserInfo(TempData2)

                                    InputImage(Resource_Messenger.대화창_첨부파일)
                                    RichTextBox.AppendText(" [" & UserInfo.Position & "] " & UserInfo.LoginName & " ")
                                    ' EventIndex marks the text offset of this recipient's status
                                    ' area.
                                    .UserInfo(.UserCount).EventIndex = RichTextBox.TextLength
                                    RichTextBox.AppendText(" ")
                                    ' The progress control is added to the form's controls and
                                    ' then embedded at the end of the rich text.
                                    .UserInfo(.UserCount).Graph = New Control_Progress
                                    Me.Controls.Add(.UserInfo(.UserCount).Graph)
                                    RichTextBox.InsertControl(.UserInfo(.UserCount).Graph, RichTextBox.TextLength)
                                    RichTextBox.AppendText("  ")
                                    ' The per-recipient cancel ID is "G" plus the slot number as
                                    ' three digits and the recipient number as two digits, e.g.
                                    ' slot 7, recipient 2 gives "G00702".
                                    RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "G" & Format(P2, "000") & Format(.UserCount, "00"))
                                    'HyperLink에서 Underline을 제거하지 못하여, Spaces로 대체
                                    RichTextBox.AppendText("                   ")
                                    RichTextBox.AppendText(vbNewLine)
                                End If
                            Next TempData2

                            ' Each queued file adds its short name, size and handle to the packet,
                            ' each followed by Chr(3).
                            Buffer = Buffer & IO.Path.GetFileName(.FileName) & Chr(3) &
                                     .FileSize & Chr(3) & .FileHandle & Chr(3)

                            FileSendCheck = True
                            Exit For
                        End If
                    End With
                Next P2

                ' While FileSendCheck is False the file got no slot: it is listed with a
                ' buffer-full notice and adds nothing to the packet.
                If FileSendCheck = False Then
                    RichTextBox.SelectionIndent = 3
                    InputImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)

                    RichTextBox.SelectionIndent = 19
                    InputImage(Resource_Messenger.대화창_첨부파일)
                    RichTextBox.AppendText(" " + IO.Path.GetFileName(SendFile) +
                                           " (" + Format(FileSize / 1024#, "#,##0.0") + "KB)" + vbNewLine)
                    RichTextBox.AppendText("전송 버퍼 초과로 파일 전송을 할 수 없습니다." + vbNewLine)
                Else
                    RichTextBox.SelectionIndent = 3
                    InputImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbCrLf)
                End If
            Next P1

            ' The packet is finished with the dialog type and sent even when no file found a slot.
            Buffer = Buffer & Chr(2) & DialogType.ToString
            Form_Main.Socket.SendData(Buffer)

            ' For file offers the stored title is the "sending files" header line.
            DialogTitleData = TempData
        End If

        ' Scrolls to the newest entry, repaints the background and text view, then clears and
        ' refocuses the input box.
        RichTextBox.ScrollToCaret()
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()
        Me.TextBox.Clear()
        Me.TextBox.Focus()

        ' Storing the type here means a notice or file offer always forces a name header on the
        ' next chat message.
        PrevMessageType = SystemMessageType
        PrevMessageUserID = MyInfo.EmpSeqNo
    End Sub

End Class
