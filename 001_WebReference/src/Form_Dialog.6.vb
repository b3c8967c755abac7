' Runs file transfers and the menus for the chat dialog form. Outgoing files sit in
' FileSendInfoList slots, and each slot can serve several recipients through its UserInfo entries.
' The file is read and sent in Base64 chunks of at most 16384 bytes. Incoming files are written
' into FileGetInfoList slots, and each stored chunk sends a BG3 request carrying the new received
' count, so a download advances one chunk per message. Both directions rewrite status text inside
' RichTextBox at stored EventIndex positions and add or remove Control_Progress controls. The
' cancel handlers free slots, close streams and update the same text. The rest wires menu items,
' keyboard-blocking handlers for the transcript and a participant popup menu.
Imports System.IO

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Serves one chunk of an outgoing file. Data is split on Chr(2): field 1 is the requesting
    ''' user's ID, field 3 the file handle and field 4 the byte offset. The first in-use slot with
    ''' that handle is read from the offset and the bytes are sent back as a BG4 message. Once the
    ''' stream position reaches FileSize, that user is dropped from the slot, and the slot itself is
    ''' freed when no recipients remain.
    ''' </summary>
    Public Sub FileDataSend(ByVal Data As String)

        Dim ReadOffset As Integer
        Dim tmpData As String, tmpString As String = "", SendData() As String, FileData() As Byte

        ' ReDim with upper bound 16383 gives a 16384-byte buffer, which is the most one call can
        ' send.
        ReDim FileData(16383)
        SendData = Split(Data, Chr(2))

        ' Slots are scanned from index 1, so index 0 is never examined here.
        For IndexLoop = 1 To UBound(FileSendInfoList)
            With FileSendInfoList(IndexLoop)
                ' And (not AndAlso) evaluates both sides, so the handle comparison also runs for
                ' free slots.
                If .IsUse And .FileHandle = SendData(3) Then
                    Try

                        ' Val turns the offset text into a number, and non-numeric text yields 0,
                        ' so such a request reads from the start of the file.
                        .FileStream.Seek(Val(SendData(4)), SeekOrigin.Begin)
                        ' ReadOffset is the count actually read, which is below 16384 for the last
                        ' chunk and 0 past the end. Only that many bytes are encoded, so leftover
                        ' buffer bytes from an earlier read are not sent.
                        ReadOffset = .FileStream.Read(FileData, 0, FileData.Length)
                        tmpData = Convert.ToBase64String(FileData, 0, ReadOffset)

                        '데이터 전송
                        For UserLoop = 1 To UBound(.UserInfo)
                            If .UserInfo(UserLoop).UserID = SendData(1) Then
                                ' Progress is redrawn only when the position lands on a 64 KB
                                ' boundary, which with 16384-byte chunks is every fourth full
                                ' chunk. After reading at offset 49152 the position is 65536, so a
                                ' 200000-byte file shows 65536 / 200000 * 100 = 32.768 percent and
                                ' "064 KB". A final short chunk usually misses the boundary and is
                                ' not drawn.
                                If .FileStream.Position Mod 65536 = 0 Then
                                    ' Guards the division for an empty file, where the percentage
                                    ' is forced to 0.
                                    If .FileSize <> 0 Then
                                        .UserInfo(UserLoop).Graph.Percent = .FileStream.Position / .FileSize * 100
                                    Else
                                        .UserInfo(UserLoop).Graph.Percent = 0
                                    End If
                                    ' The "#,000" pattern pads to three digits and groups
                                    ' thousands: 64 KB prints as "064 KB" and 1024 KB as "1,024
                                    ' KB".
                                    .UserInfo(UserLoop).Graph.FilePosition = Format(.FileStream.Position / 1024, "#,000") & " KB"
                                    .UserInfo(UserLoop).Graph.Refresh()
                                End If
                                ' Only the first UserInfo entry with a matching ID is updated.
                                Exit For
                            End If
                        Next
                        ' The reply holds BG4, own EmpSeqNo, the requester, DialogGuid and the
                        ' handle, then the echoed offset text joined by Chr(3) to the Base64
                        ' chunk. The receiver therefore gets the write position together with the
                        ' data.
                        Form_Main.Socket.SendData("BG4" & Chr(2) & MyInfo.EmpSeqNo & Chr(2) & SendData(1) & Chr(2) & Me.DialogGuid & Chr(2) & FileSendInfoList(IndexLoop).FileHandle & Chr(2) & SendData(4) & Chr(3) & tmpData)
                        ' DoEvents lets the form repaint and process queued messages between
                        ' chunks, so other handlers may run before this method continues.
                        Application.DoEvents()


                        '전부 전송한 후 처리 부분
                        If .FileStream.Position >= .FileSize Then

                            Dim Info As UserInfoType
                            Info = GetUserInfo(SendData(1))

                            For UserLoop = 1 To UBound(.UserInfo)
                                If .UserInfo(UserLoop).UserID <> "" Then
                                    If .UserInfo(UserLoop).UserID = SendData(1) Then

                                        ' The user's own status line at its EventIndex is
                                        ' overwritten by replacing a 33-character span with padded
                                        ' completion text.
                                        RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).UserInfo(UserLoop).EventIndex
                                        RichTextBox.SelectionLength = 33
                                        RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                        RichTextBox.SelectedText = "님께 파일 전송을 완료 했습니다.               "
                                        BackGroundPicture.Refresh()
                                        RichTextBox.Refresh()
                                        ' Contains is checked first so that a Graph that was never
                                        ' added to the form is not removed.
                                        If Me.Controls.Contains(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph) = True Then
                                            Me.Controls.Remove(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph)
                                        End If

                                        ' Clearing UserID marks the recipient entry unused, and
                                        ' the loops in this file skip entries whose ID is empty.
                                        .UserInfo(UserLoop).UserID = ""
                                        .UserCount = .UserCount - 1

                                        Exit For
                                    End If
                                End If
                            Next

                            ' When no recipients remain, the slot is released, its stream closed
                            ' and the file's main status line rewritten.
                            If .UserCount <= 0 Then
                                .IsUse = False
                                If .FileStream IsNot Nothing Then
                                    .FileStream.Close()
                                End If

                                RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).EventIndex
                                RichTextBox.SelectionLength = 26
                                RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                RichTextBox.SelectedText = "파일 전송을 완료 했습니다.           "
                            End If

                            BackGroundPicture.Refresh()
                            RichTextBox.Refresh()
                            TextBox.Focus()

                        End If

                    Catch EE As System.Exception

                        ' Any failure while reading or sending ends the transfer for every
                        ' remaining recipient, not just the requester. The stream is closed, the
                        ' main line rewritten, each recipient marked with an error message and a
                        ' BG2 message sent.
                        If .FileStream IsNot Nothing Then
                            .FileStream.Close()
                        End If

                        RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).EventIndex
                        RichTextBox.SelectionLength = 26
                        RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                        RichTextBox.SelectedText = "파일 전송을 완료 했습니다.           "

                        BackGroundPicture.Refresh()
                        RichTextBox.Refresh()

                        TextBox.Focus()

                        ' Builds the BG2 user list from DialogUserList, with each non-empty ID
                        ' followed by Chr(3). Because tmpString starts empty, IDs A and B give A,
                        ' Chr(3), B, Chr(3).
                        For Each UserID As String In DialogUserList
                            If Len(UserID) > 0 Then
                                tmpString = tmpString & UserID & Chr(3)
                            End If
                        Next

                        '전부 취소중 오류 났을 처리 부분
                        For UserLoop = 1 To UBound(.UserInfo)
                            ' Each still-active recipient is cleared and UserCount drops by one
                            ' per cleared entry.
                            If .UserInfo(UserLoop).UserID <> "" Then
                                .UserInfo(UserLoop).UserID = ""
                                .UserCount = .UserCount - 1

                                RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).UserInfo(UserLoop).EventIndex
                                RichTextBox.SelectionLength = 33
                                RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                RichTextBox.SelectedText = "님께 파일 전송중 오류가 발생 했습니다.           "
                                If Me.Controls.Contains(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph) = True Then
                                    Me.Controls.Remove(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph)
                                End If
                            End If
                        Next

                        Application.DoEvents()
                        BackGroundPicture.Refresh()
                        RichTextBox.Refresh()

                        ' The slot is freed here whatever UserCount has become.
                        FileSendInfoList(IndexLoop).IsUse = False

                        ' BG2 carries own EmpSeqNo, the Chr(3)-joined user list, DialogGuid and
                        ' the handle, followed by a trailing Chr(2).
                        Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.EmpSeqNo & Chr(2) & tmpString & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(IndexLoop).FileHandle & Chr(2))
                    End Try
                    ' The scan stops after the first slot with this handle, whether the send
                    ' succeeded or failed.
                    Exit For
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Stores one incoming chunk. Data is split on Chr(2): field 3 is the handle, and field 4 is
    ''' split on Chr(3) into the write offset and the Base64 bytes. The chunk is written at its
    ''' offset into the matching FileGetInfoList slot. Then either the download finishes, or a BG3
    ''' message to SenderID asks for more, carrying the updated FileOffset.
    ''' </summary>
    Public Sub FileDataReceive(ByVal Data As String)

        Dim Data2() As String, FileData() As Byte, SendData() As String, tmpString As String = ""

        FileData = Nothing

        Data2 = Split(Data, Chr(2))

        For IndexLoop = 1 To UBound(FileGetInfoList)
            With FileGetInfoList(IndexLoop)

                If .IsUse And .FileHandle = Data2(3) Then

                    Try

                        SendData = Split(Data2(4), Chr(3))

                        ' FromBase64String throws on malformed text, which lands in the Catch and
                        ' aborts the download.
                        FileData = Convert.FromBase64String(SendData(1))
                        Dim WriteOffset As Double = Val(SendData(0))
                        ' Rejects a chunk that starts before the file or would run past FileSize.
                        ' For a 100000-byte file, offset 98304 with 16384 bytes gives 114688,
                        ' which exceeds 100000 and is refused. Offset 98304 with 1696 bytes ends
                        ' exactly at 100000 and is accepted. The thrown exception is handled by
                        ' the Catch below.
                        If WriteOffset < 0 OrElse WriteOffset + FileData.Length > .FileSize Then
                            Throw New ArgumentOutOfRangeException("Data")
                        End If
                        .FileStream.Seek(WriteOffset, SeekOrigin.Begin)
                        .FileStream.Write(FileData, 0, FileData.Length)

                        ' FileOffset counts bytes received rather than the highest position
                        ' written, so a repeated chunk still adds its length. Completion below is
                        ' judged from this count.
                        .FileOffset = .FileOffset + FileData.Length

                        ' Once the count reaches FileSize, the file is closed, the status line
                        ' replaced, the progress control removed and an open link added.
                        If .FileOffset >= .FileSize Then
                            '전부 전송한 후 처리 부분
                            .FileStream.Close()

                            RichTextBox.SelectionStart = FileGetInfoList(IndexLoop).EventIndex
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                            RichTextBox.SelectedText = "파일 다운로드를 완료 했습니다.                                "
                            BackGroundPicture.Refresh()
                            RichTextBox.Refresh()

                            If Me.Controls.Contains(FileGetInfoList(IndexLoop).Graph) = True Then
                                Me.Controls.Remove(FileGetInfoList(IndexLoop).Graph)
                            End If

                            TextBox.Focus()
                            .IsUse = False

                            ' Finds the first free FileOpenInfoList entry among indexes 1 to 100
                            ' and records the file name there. The link key is "E" plus the
                            ' three-digit index, so index 7 gives "E007". If all 100 entries are
                            ' taken, no link is added.
                            For ListIndex = 1 To 100
                                If FileOpenInfoList(ListIndex).IsUse = False Then
                                    FileOpenInfoList(ListIndex).IsUse = True
                                    FileOpenInfoList(ListIndex).FileName = FileGetInfoList(IndexLoop).FileName

                                    ' The open link is inserted 19 characters after the status
                                    ' line's EventIndex.
                                    RichTextBox.InsertLink(New Font("굴림", 9.0!), "(열기)", _
                                                     "E" & Format(ListIndex, "000"), _
                                                     FileGetInfoList(IndexLoop).EventIndex + 19)
                                    Exit For
                                End If
                            Next

                            ' Leaves the slot scan after a finished file; the unfinished path
                            ' leaves through the Exit For further down.
                            Exit For
                        Else
                            If .FileOffset < .FileSize Then
                                ' Mode 2 is the state before the first chunk is stored, and it
                                ' switches to 3 here. The line is rewritten, a progress control is
                                ' embedded at EventIndex + 15 and a cancel link is added at
                                ' EventIndex + 19. The link is keyed "D" plus the slot index, so
                                ' slot 3 gives "D003". No percentage is drawn on this first call.
                                If FileGetInfoList(IndexLoop).Mode = 2 Then
                                    FileGetInfoList(IndexLoop).Mode = 3

                                    RichTextBox.SelectionStart = FileGetInfoList(IndexLoop).EventIndex
                                    RichTextBox.SelectionLength = 49
                                    RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                    RichTextBox.SelectedText = "다운로드중..                                         "

                                    FileGetInfoList(IndexLoop).Graph = New Control_Progress
                                    Me.Controls.Add(FileGetInfoList(IndexLoop).Graph)
                                    RichTextBox.InsertControl(FileGetInfoList(IndexLoop).Graph, FileGetInfoList(IndexLoop).EventIndex + 15)
                                    RichTextBox.InsertLink(New Font("굴림", 9.0!), "(취소)", _
                                                     "D" & Format(IndexLoop, "000"), _
                                                     FileGetInfoList(IndexLoop).EventIndex + 19)

                                    BackGroundPicture.Refresh()
                                    RichTextBox.Refresh()
                                ElseIf FileGetInfoList(IndexLoop).Mode = 3 Then
                                    ' In mode 3, progress is redrawn only when FileOffset is a
                                    ' multiple of 65536, the same rule the sender uses, and a
                                    ' FileSize of 0 yields 0 percent.
                                    If .FileOffset Mod 65536 = 0 Then
                                        If .FileSize <> 0 Then
                                            FileGetInfoList(IndexLoop).Graph.Percent = .FileOffset / .FileSize * 100
                                        Else
                                            FileGetInfoList(IndexLoop).Graph.Percent = 0
                                        End If
                                        FileGetInfoList(IndexLoop).Graph.FilePosition = Format(.FileOffset / 1024, "#,000") & " KB"
                                        FileGetInfoList(IndexLoop).Graph.Refresh()
                                    End If
                                End If

                                ' Requests the next chunk with BG3, own EmpSeqNo, the SenderID,
                                ' DialogGuid, the handle and FileOffset as text. The next read
                                ' therefore starts where this slot's received count ends.
                                Form_Main.Socket.SendData("BG3" & Chr(2) & MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(IndexLoop).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(IndexLoop).FileHandle & Chr(2) & .FileOffset.ToString)

                                ' Pumps pending UI messages before returning to the caller.
                                Application.DoEvents()
                            End If

                        End If

                    Catch EE As System.Exception

                        ' On any failure the slot is freed first, then the stream closed and the
                        ' progress control dropped. Later chunks with this handle then fail the
                        ' IsUse test and are ignored.
                        FileGetInfoList(IndexLoop).IsUse = False
                        If (.FileStream IsNot Nothing) = True Then
                            .FileStream.Close()
                        End If
                        If Me.Controls.Contains(FileGetInfoList(IndexLoop).Graph) = True Then
                            Me.Controls.Remove(FileGetInfoList(IndexLoop).Graph)
                        End If

                        ' Clearing Graph means the slot no longer refers to the removed control.
                        If FileGetInfoList(IndexLoop).Graph IsNot Nothing Then
                            FileGetInfoList(IndexLoop).Graph = Nothing
                        End If

                        RichTextBox.SelectionStart = FileGetInfoList(IndexLoop).EventIndex

                        ' Modes 2 and 3 write the same error text. A slot in any other mode keeps
                        ' its old text, and only the selection start moves.
                        If FileGetInfoList(IndexLoop).Mode = 2 Then
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                            RichTextBox.SelectedText = "파일 다운로드중 오류가 발생 했습니다.                            "

                        ElseIf FileGetInfoList(IndexLoop).Mode = 3 Then
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                            RichTextBox.SelectedText = "파일 다운로드중 오류가 발생 했습니다.                            "
                        End If

                        BackGroundPicture.Refresh()
                        RichTextBox.Refresh()

                    End Try

                    Exit For
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Cancels incoming downloads held in FileGetInfoList. Without ExtraData, Data is split on
    ''' Chr(2) and the first active slot whose handle equals field 3 is cancelled. With ExtraData,
    ''' every active slot whose SenderID equals it is cancelled. Each cancel frees the slot, closes
    ''' its stream, removes its progress control and rewrites its status line.
    ''' </summary>
    Public Sub FileSendCancel(ByVal Data As String, Optional ByVal ExtraData As String = "")

        Dim SendData() As String

        If ExtraData = "" Then
            SendData = Split(Data, Chr(2))
            For IndexLoop = 1 To UBound(FileGetInfoList)
                ' The Try sits inside the loop, so an exception in one slot is swallowed and the
                ' scan moves on to the next index.
                Try
                    With FileGetInfoList(IndexLoop)
                        If .IsUse And .FileHandle = SendData(3) Then

                            FileGetInfoList(IndexLoop).IsUse = False

                            If (.FileStream IsNot Nothing) = True Then
                                .FileStream.Close()
                            End If

                            If Me.Controls.Contains(FileGetInfoList(IndexLoop).Graph) = True Then
                                Me.Controls.Remove(FileGetInfoList(IndexLoop).Graph)
                            End If

                            If FileGetInfoList(IndexLoop).Graph IsNot Nothing Then
                                FileGetInfoList(IndexLoop).Graph = Nothing
                            End If

                            RichTextBox.SelectionStart = FileGetInfoList(IndexLoop).EventIndex
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                            RichTextBox.SelectedText = "파일 다운로드가 취소 되었습니다.                               "

                            BackGroundPicture.Refresh()
                            RichTextBox.Refresh()

                            ' Handle matching stops at the first hit.
                            Exit For
                        End If
                    End With
                Catch EE As System.Exception
                End Try
            Next
        Else
            For IndexLoop = 1 To UBound(FileGetInfoList)
                Try
                    With FileGetInfoList(IndexLoop)
                        ' There is no Exit For in this branch, so every active download from this
                        ' sender is cancelled.
                        If .IsUse And .SenderID = ExtraData Then

                            FileGetInfoList(IndexLoop).IsUse = False
                            If (.FileStream IsNot Nothing) = True Then
                                .FileStream.Close()
                            End If

                            If Me.Controls.Contains(FileGetInfoList(IndexLoop).Graph) = True Then
                                Me.Controls.Remove(FileGetInfoList(IndexLoop).Graph)
                            End If

                            If FileGetInfoList(IndexLoop).Graph IsNot Nothing Then
                                FileGetInfoList(IndexLoop).Graph = Nothing
                            End If

                            RichTextBox.SelectionStart = FileGetInfoList(IndexLoop).EventIndex
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                            RichTextBox.SelectedText = "파일 다운로드가 취소 되었습니다.                               "

                        End If
                    End With
                Catch EE As System.Exception
                End Try
            Next

            BackGroundPicture.Refresh()
            RichTextBox.Refresh()
        End If

        BackGroundPicture.Refresh()
        RichTextBox.Refresh()

    End Sub

    ''' <summary>
    ''' Removes one recipient from outgoing sends in FileSendInfoList. Without ExtraData, field 3 of
    ''' Data picks the first active slot by handle and field 1 names the user to drop. With
    ''' ExtraData, that user is dropped from every active slot. A slot whose UserCount falls to 0 or
    ''' below is freed, its stream closed and its main line rewritten; otherwise sending continues
    ''' for the other recipients.
    ''' </summary>
    Public Sub FileDownloadCancel(ByVal Data As String, Optional ByVal ExtraData As String = "")

        Dim SendData() As String

        If ExtraData = "" Then
            SendData = Split(Data, Chr(2))
            For IndexLoop = 1 To UBound(FileSendInfoList)
                Try
                    With FileSendInfoList(IndexLoop)
                        If .IsUse And .FileHandle = SendData(3) Then

                            ' Only the first UserInfo entry with this ID is cleared, so UserCount
                            ' falls by at most one per slot.
                            For UserLoop = 1 To UBound(.UserInfo)
                                If .UserInfo(UserLoop).UserID <> "" Then
                                    If .UserInfo(UserLoop).UserID = SendData(1) Then
                                        RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).UserInfo(UserLoop).EventIndex
                                        RichTextBox.SelectionLength = 33
                                        RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                        RichTextBox.SelectedText = "님께 파일 전송이 취소 되었습니다.              "
                                        BackGroundPicture.Refresh()
                                        RichTextBox.Refresh()

                                        If Me.Controls.Contains(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph) = True Then
                                            Me.Controls.Remove(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph)
                                        End If

                                        .UserInfo(UserLoop).UserID = ""
                                        .UserCount = .UserCount - 1
                                        Exit For
                                    End If
                                End If
                            Next

                            ' This check runs whether or not a recipient was removed above.
                            If .UserCount <= 0 Then
                                .IsUse = False
                                If (.FileStream IsNot Nothing) = True Then
                                    .FileStream.Close()
                                End If

                                RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).EventIndex
                                RichTextBox.SelectionLength = 26
                                RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                RichTextBox.SelectedText = "파일 전송이 취소 되었습니다.          "

                                BackGroundPicture.Refresh()
                                RichTextBox.Refresh()

                            End If
                            ' Stops after the first slot with the handle.
                            Exit For

                        End If
                    End With
                Catch EE As System.Exception
                End Try
            Next
        Else
            For IndexLoop = 1 To UBound(FileSendInfoList)
                Try
                    With FileSendInfoList(IndexLoop)
                        ' Every active slot is visited; the Exit For inside leaves only the
                        ' recipient loop, not the slot loop.
                        If .IsUse Then

                            For UserLoop = 1 To UBound(.UserInfo)
                                If .UserInfo(UserLoop).UserID <> "" Then
                                    If .UserInfo(UserLoop).UserID = ExtraData Then
                                        RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).UserInfo(UserLoop).EventIndex
                                        RichTextBox.SelectionLength = 33
                                        RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                        RichTextBox.SelectedText = "님께 파일 전송이 취소 되었습니다.              "
                                        BackGroundPicture.Refresh()
                                        RichTextBox.Refresh()

                                        If Me.Controls.Contains(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph) = True Then
                                            Me.Controls.Remove(FileSendInfoList(IndexLoop).UserInfo(UserLoop).Graph)
                                        End If

                                        .UserInfo(UserLoop).UserID = ""
                                        .UserCount = .UserCount - 1
                                        Exit For
                                    End If
                                End If
                            Next

                            If .UserCount <= 0 Then
                                .IsUse = False
                                If (.FileStream IsNot Nothing) = True Then
                                    .FileStream.Close()
                                End If

                                RichTextBox.SelectionStart = FileSendInfoList(IndexLoop).EventIndex
                                RichTextBox.SelectionLength = 26
                                RichTextBox.SelectionFont = New Font("굴림", 9.0!)
                                RichTextBox.SelectedText = "파일 전송이 취소 되었습니다.          "

                                BackGroundPicture.Refresh()
                                RichTextBox.Refresh()

                            End If
                        End If
                    End With
                Catch EE As System.Exception
                End Try
            Next
        End If

        ' Both display controls are repainted after either branch.
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()
    End Sub

#Region "메뉴바"

    Private Sub MainMenu_창닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_창닫기.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates the receive folder if it is absent, then opens it with ShellOpen. Any exception,
    ''' such as one from an invalid path, is ignored.
    ''' </summary>
    Private Sub MainMenu_받은파일폴더열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
        Try
            If Not Directory.Exists(EnvironmentInfo.FileReceivePath) Then
                Directory.CreateDirectory(EnvironmentInfo.FileReceivePath)
            End If
            ShellOpen(EnvironmentInfo.FileReceivePath)

        Catch EE As System.Exception

        End Try
    End Sub

    Private Sub MainMenu_대화내용저장하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_대화내용저장하기.Click

        ' Nothing is saved while DialogTitleData is empty.
        If Not DialogTitleData.Length > 0 Then Exit Sub

        Dim tmp As String
        ' One 14-digit yyyyMMddHHmmss stamp is shared by DialogInfoFileSave and the .Mdata file
        ' name, so both records carry the same key. The rich text is written only if
        ' DialogInfoFileSave returns True.
        tmp = Format(Now, "yyyyMMddHHmmss")
        If DialogInfoFileSave(tmp) Then
            RichTextBox.SaveFile(EnvironmentInfo.FileDialogPath & "\" & DialogGuid & "-" & tmp & ".Mdata", RichTextBoxStreamType.RichText)
        End If

    End Sub

    Private Sub MainMenu_지난대화보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_지난대화보기.Click
        Form_Main.PriviewDialogList(Me.strDialogEmpSeqNo, Me.strDialogUserName)
    End Sub

    Private Sub MainMenu_초대하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_초대하기.Click
        PictureBox_초대_Click(sender, e)
    End Sub

    Private Sub MainMenu_쪽지보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_쪽지보내기.Click

        Dim SendData As String = "", UserGuid As String
        ' Collects every participant except the local user, skipping Nothing and empty entries,
        ' each followed by Chr(3). With no other participants, ShowMemoSend receives an empty
        ' list.
        For Each UserGuid In DialogUserList
            If UserGuid IsNot Nothing AndAlso UserGuid <> MyInfo.EmpSeqNo AndAlso UserGuid.Length > 0 Then
                SendData = SendData & UserGuid & Chr(3)
            End If
        Next
        ShowMemoSend(SendData, "", "", "0")

    End Sub

    Private Sub MainMenu_파일보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_파일보내기.Click

        Dim ReadLoop As Integer,
            tmpOpenFileName As String = "",
            FileName As String = ""

        With OpenFileDialog
            .Title = "파일"
            .Filter = "모든 파일 (*.*)|*.*"
            .Multiselect = True
        End With

        ' Only selected names that exist on disk are kept, each followed by Chr(3). ReadLoop
        ' counts them, so InternalDisplayMessage runs with mode 2 only when at least one file
        ' remains.
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each FileName In OpenFileDialog.FileNames
                If FileName.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FileName) Then
                    ReadLoop = ReadLoop + 1
                    tmpOpenFileName = tmpOpenFileName & FileName & Chr(3)
                End If
            Next

            If ReadLoop > 0 Then
                InternalDisplayMessage(tmpOpenFileName, 2)
            End If
        End If

    End Sub

    Private Sub MainMenu_내대화명설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_내대화명설정.Click
        ' The Visible check stops the shared settings form from being shown modally while it is
        ' already open. Tab 2 is preselected here and tab 0 in the general settings handler.
        If Not Form_Setting.Visible Then
            Form_Setting.TabControl1.SelectTab(2)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub MainMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_환경설정.Click
        If Not Form_Setting.Visible Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub


    Private Sub MainMenu_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_항상위.Click

        ' The menu check state drives everything: it is flipped first, then copied to TopMost and
        ' passed to SetAlwaysOnTop.
        Me.MainMenu_항상위.Checked = Not Me.MainMenu_항상위.Checked
        Me.TopMost = If(MainMenu_항상위.Checked, True, False)
        SetAlwaysOnTop(Me.MainMenu_항상위.Checked)

    End Sub

    ''' <summary>
    ''' The state codes 1 to 6 passed by these handlers match the labels DialogTitle_Click shows for
    ''' LoginState 1 to 6.
    ''' </summary>
    Private Sub MainMenu_온라인_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_온라인.Click
        Form_Main.MyStateProcess(1, False)
    End Sub

    Private Sub MainMenu_자리비움_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_자리비움.Click
        Form_Main.MyStateProcess(2, False)
    End Sub

    Private Sub MainMenu_다른작업중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_다른작업중.Click
        Form_Main.MyStateProcess(3, False)
    End Sub

    Private Sub MainMenu_통화중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_통화중.Click
        Form_Main.MyStateProcess(4, False)
    End Sub

    Private Sub MainMenu_회의중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_회의중.Click
        Form_Main.MyStateProcess(5, False)
    End Sub

    Private Sub MainMenu_외근중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_외근중.Click
        Form_Main.MyStateProcess(6, False)
    End Sub

#End Region

#Region "RichTextBox"

    ''' <summary>
    ''' Clicking repaints the background picture and the transcript together, as the transfer code
    ''' does after each text change.
    ''' </summary>
    Private Sub RichTextBox_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox.MouseDown

        BackGroundPicture.Refresh()
        RichTextBox.Refresh()

    End Sub

    ''' <summary>
    ''' KeyPress, KeyUp and KeyDown are all marked handled, so the transcript cannot be edited from
    ''' the keyboard. Ctrl+C in KeyDown is the one key with an effect, passed to RichTextBox_Copy.
    ''' </summary>
    Private Sub RichTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox.KeyPress
        e.Handled = True
    End Sub

    Private Sub RichTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox.KeyUp
        e.Handled = True
    End Sub

    Private Sub RichTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox.KeyDown

        If e.Control AndAlso e.KeyCode = Keys.C Then
            RichTextBox_Copy()
        End If

        e.Handled = True

    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the participant popup on each click. It adds a header with DialogUserCount and a
    ''' separator, then one item per non-empty ID in DialogUserList, each wired to
    ''' Profile_Button_Click. The menu is shown at (2, 22) relative to the title.
    ''' </summary>
    Private Sub DialogTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DialogTitle.Click
        Dim tmpString As String = "", SettingEvent As New System.EventHandler(AddressOf Profile_Button_Click)

        UserListMenu.Items.Clear()
        UserListMenu.Items.Add("전체 " & DialogUserCount & " 명이 대화에 참여 중 입니다.")
        UserListMenu.Items.Add("-")

        Dim ReadLoop As Integer, AddPoint As Point, UserInfo As UserInfoType
        Dim UserSeqNo As String

        ' Items 0 and 1 are the header and separator, so the first participant item sits at index
        ' 2. ReadLoop stays in step with each Add.
        ReadLoop = 2
        For Each UserSeqNo In DialogUserList
            If UserSeqNo IsNot Nothing Then
                If UserSeqNo.Length > 0 Then
                    UserInfo = GetUserInfo(UserSeqNo)
                    ' Codes 1 to 6 append a state label, and 0 appends none.
                    Select Case UserInfo.LoginState
                        Case 0 : tmpString = ""
                        Case 1 : tmpString = " [온라인]"
                        Case 2 : tmpString = " [자리비움]"
                        Case 3 : tmpString = " [다른 작업 중]"
                        Case 4 : tmpString = " [통화 중]"
                        Case 5 : tmpString = " [회의 중]"
                        Case 6 : tmpString = " [외근 중]"
                    End Select
                    ' The image index is LoginState + 2, so state 1 uses image 3 of
                    ' Form_Main.ImageList.
                    UserListMenu.Items.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & tmpString, Form_Main.ImageList.Images(UserInfo.LoginState + 2), SettingEvent)
                    UserListMenu.Items(ReadLoop).ImageTransparentColor = Color.White
                    ' Tag joins LoginID, EmpSeqNo and OfficeCode with Chr(3) for the profile
                    ' handler to read.
                    UserListMenu.Items(ReadLoop).Tag = UserInfo.LoginID & Chr(3) & UserInfo.EmpSeqNo & Chr(3) & UserInfo.OfficeCode
                    UserListMenu.Items(ReadLoop).ToolTipText = UserListMenu.Items(ReadLoop).Text & " 의 프로필"

                    ReadLoop = ReadLoop + 1
                End If
            End If
        Next

        AddPoint.X = 2
        AddPoint.Y = 22

        UserListMenu.Show(DialogTitle, AddPoint)

    End Sub

End Class
