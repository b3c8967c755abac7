' Renders incoming and outgoing messages into a chat window's rich text box, and handles the
' window's input controls. OutternalDisplayMessage is the entry point for each message: it picks a
' layout by message kind and calls DetectUrlProcess for each text line and InputImage for each
' inline picture. Both helpers write at the end of the box, so callers set font, colour and indent
' first. Form-level state (PrevMessageType, PrevMessageUserID, DialogTitleData, FileGetInfoList,
' DialogUserList) links successive calls. The drag, drop, button and key handlers gather text,
' files or user IDs and pass them to InternalDisplayMessage, Dialog_Invite or ShowMemoSend.
Option Explicit On
Imports System
Imports System.Security
Imports System.Security.Cryptography
Imports System.Threading
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    Private Sub DetectUrlProcess(ByVal Message As String, ByVal MessageFont As Font, ByVal MessageColor As Color)
        ' The "· " bullet is written once per line, here or in the plain branch at the end.
        If InStr(1, LCase(Message), "http:") > 0 Or InStr(1, LCase(Message), "https:") > 0 Or InStr(1, LCase(Message), "www.") > 0 Or InStr(1, LCase(Message), "ftp:") > 0 Or InStr(1, LCase(Message), "mailto:") > 0 Then
            RichTextBox.AppendText("· ")
            ' Each pass consumes the text up to the end of one address. The loop leaves through an
            ' Exit Do once the last address or the plain tail has been written.
            Do
                If (InStr(1, LCase(Message), "http:")) > 0 Or (InStr(1, LCase(Message), "https:")) > 0 Then
                    Try
                        Dim StartPos As Integer
                        Dim EndPos As Integer
                        Dim UrlText As String


                        StartPos = InStr(1, LCase(Message), "http:")
                        If StartPos = 0 OrElse (InStr(1, LCase(Message), "https:") > 0 AndAlso InStr(1, LCase(Message), "https:") < StartPos) Then
                            StartPos = InStr(1, LCase(Message), "https:")
                        End If
                        ' An address ends at the next space, or else at the next LF. Positions
                        ' found in the lower-cased copy match those in Message because LCase keeps
                        ' the length.
                        EndPos = InStr(StartPos, Message, " ")
                        If EndPos = 0 Then
                            EndPos = InStr(StartPos, Message, vbLf)
                        End If

                        If EndPos > 0 Then
                            UrlText = Mid(Message, StartPos, EndPos - StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            ' The link shows the address, and its hidden value is the address with
                            ' an "F" prefix.
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            ' The remainder keeps its leading space, so the space between the
                            ' address and the following text still appears.
                            Message = Mid(Message, EndPos)
                        Else
                            UrlText = Mid(Message, StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            ' When the address runs to the end of the line, the caller's font,
                            ' colour and left alignment are restored before the line break, so the
                            ' break does not take the link's formatting.
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Do
                        End If
                    Catch
                    End Try

                ElseIf (InStr(1, LCase(Message), "www.")) > 0 Then
                    Try
                        Dim StartPos As Integer
                        Dim EndPos As Integer
                        Dim UrlText As String


                        StartPos = InStr(1, LCase(Message), "www.")
                        EndPos = InStr(StartPos, Message, " ")
                        If EndPos = 0 Then
                            EndPos = InStr(StartPos, Message, vbLf)
                        End If

                        If EndPos > 0 Then
                            UrlText = Mid(Message, StartPos, EndPos - StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            Message = Mid(Message, EndPos)
                        Else
                            UrlText = Mid(Message, StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Do
                        End If
                    Catch
                    End Try

                ElseIf (InStr(1, LCase(Message), "ftp:")) > 0 Then
                    Try
                        Dim StartPos As Integer
                        Dim EndPos As Integer
                        Dim UrlText As String


                        ' Same steps as the http branch, keyed on "ftp:".
                        StartPos = InStr(1, LCase(Message), "ftp:")
                        EndPos = InStr(StartPos, Message, " ")
                        If EndPos = 0 Then
                            EndPos = InStr(StartPos, Message, vbLf)
                        End If

                        If EndPos > 0 Then
                            UrlText = Mid(Message, StartPos, EndPos - StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            Message = Mid(Message, EndPos)
                        Else
                            UrlText = Mid(Message, StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Do
                        End If
                    Catch
                    End Try

                ElseIf (InStr(1, LCase(Message), "mailto:")) > 0 Then
                    Try
                        Dim StartPos As Integer
                        Dim EndPos As Integer
                        Dim UrlText As String


                        ' Same steps as the http branch, keyed on "mailto:".
                        StartPos = InStr(1, LCase(Message), "mailto:")
                        EndPos = InStr(StartPos, Message, " ")
                        If EndPos = 0 Then
                            EndPos = InStr(StartPos, Message, vbLf)
                        End If

                        If EndPos > 0 Then
                            UrlText = Mid(Message, StartPos, EndPos - StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            Message = Mid(Message, EndPos)
                        Else
                            UrlText = Mid(Message, StartPos)
                            RichTextBox.AppendText(Mid(Message, 1, StartPos - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlText, "F" & UrlText)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)
                            Exit Do
                        End If
                    Catch
                    End Try
                Else
                    ' No address is left, so the rest of the line goes in as plain text and the
                    ' loop ends.
                    RichTextBox.AppendText(Message & vbCrLf)
                    Exit Do
                End If
            Loop
        Else
            ' A line with no address is written whole, with its bullet, in a single append.
            RichTextBox.AppendText("· " & Message & vbCrLf)
        End If
    End Sub



    ''' <summary>
    ''' Inserts a picture at the caret by placing it on the clipboard just long enough for the
    ''' SendMessage call to the box. The user's clipboard contents are saved first and put back
    ''' afterwards.
    ''' </summary>
    Private Sub InputImage(ByVal DestiImage As Image)
        Try
            ' GetFormats(False) lists only the formats actually stored, not converted ones. Each
            ' is copied into this object, and a format that fails to read is skipped without
            ' stopping the others.
            Dim PrevClipboard As New DataObject
            Dim CurrentClipboard As IDataObject = Clipboard.GetDataObject()
            If CurrentClipboard IsNot Nothing Then
                For Each ClipFormat As String In CurrentClipboard.GetFormats(False)
                    Try
                        Dim ClipData As Object = CurrentClipboard.GetData(ClipFormat)
                        If ClipData IsNot Nothing Then
                            PrevClipboard.SetData(ClipFormat, ClipData)
                        End If
                    Catch
                    End Try
                Next
            End If

            Clipboard.Clear()
            Clipboard.SetImage(DestiImage)
            SendMessage(RichTextBox.Handle, 770, 0, 0)
            ' The clipboard is cleared again so the picture does not stay there when nothing was
            ' saved to restore.
            Clipboard.Clear()

            If PrevClipboard.GetFormats().Length > 0 Then
                ' The saved contents are restored only if at least one format was kept. The True
                ' argument asks for the data to stay on the clipboard after the application exits.
                Clipboard.SetDataObject(PrevClipboard, True)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Writes one message into the box. SystemMessageType 0 is chat text with a sender header, 1 is
    ''' a one-line notice, and 2 is a file offer with download links. Every kind updates
    ''' DialogTitleData, the last-received label, scrolling, the alert sound, and the
    ''' previous-message state used by the next call.
    ''' </summary>
    Public Sub OutternalDisplayMessage(ByVal SenderID As String, ByVal Message As String, ByVal SenderFontInfo As Font, ByVal SenderFontColor As Integer, ByVal SystemMessageType As Integer)
        Dim RelateDialogName As String = ""

        ' LastNow keeps the receive time, and the label shows it with Korean date-part suffixes.
        LastNow = Now()
        InfoLabel.Text = "마지막 메시지를 받은 시간 : " & Format(LastNow, "yyyy년MM월dd일 HH시mm분ss초")

        If SystemMessageType = 0 Then
            Try
                Dim UserInfo As UserInfoType = GetUserInfo(SenderID)
                Dim TempID As String
                Dim UserNameList(), Position, NowIndex As Integer
                Dim LineList() As String
                Dim SenderName As String

                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9, FontStyle.Regular)

                ' The header picture and the "name says" line appear only when the previous
                ' message was not chat text or came from another sender. Consecutive lines from
                ' one sender therefore form a single block.
                If PrevMessageType <> 0 Or PrevMessageUserID <> SenderID Then
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    InputImage(Resource_Messenger.대화창_빈공간)

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    ' Header format: "[position] login name" followed by the Korean "says:" phrase
                    ' and a line break.
                    SenderName = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님의 말 : " & vbCrLf

                    RelateDialogName = SenderName
                    RichTextBox.AppendText(SenderName)
                End If

                ' Each LF-separated line is written on its own at indent 19, so the text sits to
                ' the right of the header picture at indent 3. The sender's font and colour are
                ' set again for every line.
                LineList = Split(Message, vbLf)

                For Position = 0 To LineList.GetUpperBound(0)
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 19
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(SenderFontColor)

                    DetectUrlProcess(LineList(Position), SenderFontInfo, Color.FromArgb(SenderFontColor))
                Next

                ' With no header written, the window title data falls back to the message text
                ' itself.
                If RelateDialogName = "" And Message <> "" Then
                    RelateDialogName = Message
                End If
                DialogTitleData = RelateDialogName
            Catch
            End Try

        ElseIf SystemMessageType = 1 Then
            ' A notice gets the spacer picture and grey text, with no sender header.
            Try
                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = SenderFontInfo
                RichTextBox.SelectionColor = Color.FromArgb(SenderFontColor)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                InputImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.AppendText(Message & vbCrLf)

                DialogTitleData = Message
            Catch
            End Try


        ElseIf SystemMessageType = 2 Then
            ' For a file offer, Message holds a name, size and handle for each file, each field
            ' ended by ETX.
            Dim FindIndex As Integer
            Dim DialogSplitData() As String

            Try
                Dim UserInfo As UserInfoType = GetUserInfo(SenderID)
                Dim NowIndex As Integer
                Dim AttactFileName As String
                Dim AttactFileHandle As Integer
                Dim AttactFileSize As Long

                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = SenderFontInfo
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3

                InputImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                ' The sender's nickname goes in brackets only when one exists.
                If UserInfo.NickName.Length > 0 Then
                    RelateDialogName = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님이 파일을 전송합니다."
                Else
                    RelateDialogName = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 파일을 전송합니다."
                End If

                RichTextBox.AppendText(RelateDialogName & vbCrLf)

                DialogSplitData = Split(Message, vbETX)

                ' There are three fields per file, and a trailing ETX leaves an empty last
                ' element. Two files give 7 elements (UBound 6), so FindIndex runs 0 and 3, and
                ' the bound UBound - 1 keeps FindIndex + 2 inside the array.
                For FindIndex = 0 To UBound(DialogSplitData) - 1 Step 3
                    ' Each file claims the first unused slot from index 1; slot 0 is never used
                    ' here. If no slot is free, that file is not shown at all.
                    For NowIndex = 1 To UBound(FileGetInfoList)
                        With FileGetInfoList(NowIndex)
                            If .IsUse = False Then
                                .IsUse = True
                                ' The slot is marked in use and filled before any drawing, so a
                                ' later file in the same message cannot take it.
                                .Mode = 1
                                .SenderID = SenderID
                                .FileName = DialogSplitData(FindIndex)
                                .FileSize = CLng(DialogSplitData(FindIndex + 1))
                                .FileHandle = CInt(DialogSplitData(FindIndex + 2))

                                RichTextBox.SelectionStart = RichTextBox.TextLength
                                RichTextBox.SelectionIndent = 3
                                InputImage(Resource_Messenger.대화창_파일전송구분선)
                                RichTextBox.AppendText(vbCrLf)

                                RichTextBox.SelectionStart = RichTextBox.TextLength
                                RichTextBox.SelectionIndent = 19
                                RichTextBox.SelectionStart = RichTextBox.TextLength
                                InputImage(Resource_Messenger.대화창_첨부파일)
                                ' The size is shown in kilobytes with one decimal: 1,536,000 bytes
                                ' gives "1,500.0KB".
                                RichTextBox.AppendText(" " & .FileName & " (" & Format(.FileSize / 1024, "#,##0.0") & "KB)" & vbCrLf)

                                ' EventIndex records the character offset where this file's status
                                ' line starts.
                                .EventIndex = RichTextBox.TextLength
                                RichTextBox.SelectionStart = RichTextBox.TextLength
                                RichTextBox.SelectionIndent = 19
                                RichTextBox.AppendText("파일 다운로드를 대기중 입니다.  ")

                                ' The three link values share the slot number padded to three
                                ' digits, with a letter for the action. Slot 7 gives B007, H007
                                ' and C007 for download, save as and cancel.
                                RichTextBox.InsertLink(New Font("굴림", 9), "(다운로드)", "B" & Format(NowIndex, "000"))
                                RichTextBox.AppendText(" ")
                                RichTextBox.InsertLink(New Font("굴림", 9), "(다른이름으로)", "H" & Format(NowIndex, "000"))
                                RichTextBox.AppendText(" ")
                                RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "C" & Format(NowIndex, "000"))
                                RichTextBox.AppendText(vbCrLf)

                                RichTextBox.SelectionStart = RichTextBox.TextLength
                                RichTextBox.SelectionIndent = 3
                                InputImage(Resource_Messenger.대화창_파일전송구분선)
                                RichTextBox.AppendText(vbCrLf)

                                Exit For
                            End If
                        End With
                    Next
                Next

                DialogTitleData = RelateDialogName
            Catch
            End Try
        End If

        ' Queued window messages are processed before scrolling, so the caret scroll and repaint
        ' act on the finished text.
        Application.DoEvents()
        RichTextBox.ScrollToCaret()
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()

        ' ActiveForm is Nothing when none of this application's forms has focus. In that case the
        ' alert sound plays if the option is on.
        If Form.ActiveForm Is Nothing Then
            If EnvironmentInfo.AlarmWaveEffect Then
                My.Computer.Audio.Play(Resource_Messenger.효과음_대화창, AudioPlayMode.Background)
            End If
        Else
            ' When another form of the application is active, the sound plays only if this window
            ' is minimized.
            If Me.WindowState = FormWindowState.Minimized Then
                If EnvironmentInfo.AlarmWaveEffect Then
                    My.Computer.Audio.Play(Resource_Messenger.효과음_대화창, AudioPlayMode.Background)
                End If
            End If

            ' Input focus returns to the typing box only when this window is the active one.
            If Form.ActiveForm Is Me Then
                TextBox.Focus()
            End If
        End If

        ' Saved for every kind of message, so a notice or file offer between two chat lines makes
        ' the next chat line show its header again.
        PrevMessageType = SystemMessageType
        PrevMessageUserID = SenderID
    End Sub

    ''' <summary>
    ''' Dropped files are sent as a file offer, and dropped text is read as a list of user IDs to
    ''' invite. The drop effect is reset to None afterwards whatever happens.
    ''' </summary>
    Private Sub TextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragDrop
        Dim FileCount As Integer
        Dim Index As Integer
        Dim DropFileList As String = ""

        Dim DropMessage As String = Nothing
        Dim ReceiverArray() As String = Nothing
        Dim ReceiverList As String = Nothing

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim DropFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' Only paths that exist as files are kept. Each one is followed by ETX, matching
                ' the layout split in OutternalDisplayMessage.
                For Index = 0 To DropFiles.Length - 1
                    If My.Computer.FileSystem.FileExists(DropFiles(Index)) Then
                        FileCount = FileCount + 1
                        DropFileList = DropFileList & DropFiles(Index) & vbETX
                    End If
                Next

                ' If none of the dropped items is an existing file, nothing is sent.
                If FileCount > 0 Then
                    InternalDisplayMessage(DropFileList, 2)
                End If
            ElseIf e.Data.GetDataPresent(DataFormats.StringFormat) Then
                DropMessage = CStr(e.Data.GetData(DataFormats.StringFormat))
                ' The dropped text is read as user IDs separated by ETX.
                ReceiverArray = Split(DropMessage, vbETX)

                Dim Receiver As String
                Dim OneReceiver As String

                ReceiverList = ""

                For Each Receiver In ReceiverArray
                    Dim ExistDialogMember As Boolean = False

                    If Receiver IsNot Nothing And Receiver.Length > 0 Then
                        ' An ID is kept only if its login state is non-zero and it is not already
                        ' in DialogUserList. Duplicates within the dropped list itself are not
                        ' removed.
                        If (GetUserInfo(Receiver).LoginState <> 0) Then
                            For Each OneReceiver In DialogUserList
                                If Receiver = OneReceiver Then
                                    ExistDialogMember = True
                                End If
                            Next
                            If ExistDialogMember = False Then
                                ReceiverList = ReceiverList & Receiver & vbETX
                            End If
                        End If
                    End If
                Next
                ' Dialog_Invite receives the kept IDs, each ending in ETX, and is called only when
                ' at least one remains.
                If ReceiverList IsNot Nothing And ReceiverList.Length > 0 Then
                    Dialog_Invite(ReceiverList)
                End If
            End If
        Catch
        Finally
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    ''' <summary>
    ''' Entering the box allows a copy effect only for file drops; everything else starts with None.
    ''' </summary>
    Private Sub TextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragEnter
        Try
            If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Text drags get the copy effect while moving, even though DragEnter set them to None. Other
    ''' data keeps whatever effect it already has.
    ''' </summary>
    Private Sub TextBox_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragOver
        Try
            If (e.Data.GetDataPresent(DataFormats.StringFormat)) Then
                e.Effect = DragDropEffects.Copy
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Serves two roles. A sender with an empty Tag rebuilds UserListMenu with one item per dialog
    ''' member. An item with a Tag splits it on ETX and, if there are at least three parts, sends
    ''' "AT", part 1, ChrW(2) and part 2 through the main form's socket; part 0 is not used.
    ''' </summary>
    Private Sub Profile_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BufferPointer As String = ""

        If sender.tag <> "" Then
            Dim ReceiverInfo() As String
            ReceiverInfo = Split(sender.tag, vbETX)
            If UBound(ReceiverInfo) >= 2 Then
                BufferPointer = "AT" & ReceiverInfo(1) & ChrW(2) & ReceiverInfo(2)
                Form_Main.Socket.SendData(BufferPointer)
            End If
        Else

            UserListMenu.Items.Clear()

            ' The first two items, a member count line and a separator, explain why the item index
            ' below starts at 2.
            UserListMenu.Items.Add("전체 " & DialogUserCount & " 명이 대화에 참여 중 입니다.")
            UserListMenu.Items.Add("-")

            Dim Index As Integer = 2

            For Each ReceiverID As String In DialogUserList
                If ReceiverID IsNot Nothing Then
                    If ReceiverID.Length > 0 Then
                        Dim UserInfo As UserInfoType = GetUserInfo(ReceiverID)
                        Dim RelateDialogName As String

                        Dim UserImage As Image
                        ' The login state sets both the bracketed status text and the icon. A
                        ' state outside these cases leaves both at Nothing, so the item has no
                        ' suffix and no image.
                        Select Case UserInfo.LoginState
                            Case MessengerStatus.Offline
                                RelateDialogName = ""
                                UserImage = Resource_Messenger.오프라인상태
                            Case MessengerStatus.Online
                                RelateDialogName = " [온라인]"
                                UserImage = Resource_Messenger.온라인상태
                            Case MessengerStatus.TemporarilyAway
                                RelateDialogName = " [자리비움]"
                                UserImage = Resource_Messenger.자리비움상태
                            Case MessengerStatus.DoNotDisturb
                                RelateDialogName = " [다른 작업 중]"
                                UserImage = Resource_Messenger.다른작업중상태
                            Case MessengerStatus.OnPhone
                                RelateDialogName = " [통화 중]"
                                UserImage = Resource_Messenger.통화중상태
                            Case MessengerStatus.InMeeting
                                RelateDialogName = " [회의 중]"
                                UserImage = Resource_Messenger.회의중상태
                            Case MessengerStatus.OutMeeting
                                RelateDialogName = " [외근 중]"
                                UserImage = Resource_Messenger.외근중상태
                        End Select

                        ' Each member item uses this same handler for clicks, and its Tag is set
                        ' to the member's login ID on the next lines.
                        UserListMenu.Items.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & RelateDialogName, UserImage, AddressOf Profile_Button_Click)
                        UserListMenu.Items(Index).ImageTransparentColor = Color.White
                        UserListMenu.Items(Index).Tag = UserInfo.LoginID

                        Index = Index + 1
                    End If
                End If
            Next

            Dim ButtonPosition As Point = Nothing
            ButtonPosition.X = 2
            ButtonPosition.Y = 30
        End If
    End Sub

    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        ' Lines go out split by LF alone, as Windows' box gives them (Mono's keeps Shift+Enter's CR LF).
        InternalDisplayMessage(Replace(TextBox.Text, vbCrLf, vbLf), MessageType.Text)
    End Sub

    Private Sub MessengerDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox.Focus()
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Each tick flashes the window. Flashing stops only once the window is not minimized and
        ' is the active form.
        If Me.WindowState <> FormWindowState.Minimized Then
            If Form.ActiveForm IsNot Nothing Then
                If Form.ActiveForm Is Me Then
                    Timer.Stop()
                    Exit Sub
                End If
            End If
        End If

        Try
            FlashWindow(Me.Handle, 1)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the memo composer addressed to every dialog member except the current user. IDs are
    ''' joined with a trailing ETX after each one.
    ''' </summary>
    Private Sub Memo_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Memo_Button.Click
        Dim Receiver As String
        Dim ReceiverArray As String = ""

        For Each Receiver In DialogUserList
            If Receiver IsNot Nothing Then
                If Receiver <> MyInfo.EmpSeqNo And Receiver.Length > 0 Then
                    ReceiverArray = ReceiverArray & Receiver & vbETX
                End If
            End If
        Next

        ShowMemoSend(ReceiverArray, "", "", "0")
    End Sub

    ''' <summary>
    ''' Works like a file drop: paths picked in the dialog that exist as files are ETX-joined and
    ''' sent as a file offer.
    ''' </summary>
    Private Sub PictureBox_파일_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_파일.Click
        Dim DropFileList As String = ""
        Dim FileName As String = ""
        Dim FileCount As Integer

        ' The shared OpenFileDialog is reconfigured on each use, because the background image
        ' picker sets a different title, filter and Multiselect value.
        With OpenFileDialog
            .Title = "파일"
            .Filter = "모든 파일 (*.*)|*.*"
            .Multiselect = True
        End With

        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each FileName In OpenFileDialog.FileNames
                If FileName.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FileName) Then
                    FileCount = FileCount + 1
                    DropFileList = DropFileList & FileName & vbETX
                End If
            Next

            If FileCount > 0 Then
                InternalDisplayMessage(DropFileList, 2)
            End If
        End If
    End Sub

    Private Sub ImageMenu_배경이미지없음_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageMenu_배경이미지없음.Click
        BackGroundPicture.Image = Nothing
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()

        ' An empty string is written to the registry value, so no background is loaded next time.
        WriteRegKey("Software\Alvivio\ElveLia Messenger", "DialogBoxImage", "")
    End Sub

    Private Sub ImageMenu_찾아보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageMenu_찾아보기.Click
        With OpenFileDialog
            .Title = "배경 이미지"
            .Filter = "이미지 파일 (*.gif;*.jpg;*.jpeg;*.bmp)|*.gif;*.jpg;*.jpeg;*.bmp|모든 파일 (*.*)|*.*"
            .Multiselect = False
        End With

        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' If loading the image throws, the registry write below is skipped and the
                ' previous setting stays. Both controls are still refreshed.
                BackGroundPicture.Image = Image.FromFile(OpenFileDialog.FileName)
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "DialogBoxImage", OpenFileDialog.FileName)
            Catch
            Finally
                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
            End Try
        End If
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox.KeyDown
        ' Enter is swallowed so the box never inserts its own newline. Alt+Enter or Shift+Enter
        ' adds CRLF, and a plain Enter sends the text.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            If (e.Alt Or e.Shift) Then
                TextBox.AppendText(vbCrLf)
            Else
                ' Lines go out split by LF alone, as in SendButton_Click.
                InternalDisplayMessage(Replace(TextBox.Text, vbCrLf, vbLf), MessageType.Text)
                ' CurrentType goes back to plain text after a keyboard send.
                CurrentType = MessageType.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' A link clicked in the typing box is passed to ShellOpen, and any error it raises is ignored.
    ''' </summary>
    Private Sub TextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles TextBox.LinkClicked
        Try
            ShellOpen(e.LinkText)
        Catch
        End Try
    End Sub

End Class
