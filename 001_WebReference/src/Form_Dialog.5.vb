' Handles a chat dialog's typing indicator and the file-transfer links shown in its RichTextBox.
' Text changes tell every member in DialogUserList, through Form_Main.Socket, whether this user is
' typing, but only when that state changes. Each clicked link carries a type letter and an index
' that select an entry in FileSendInfoList, FileGetInfoList or FileOpenInfoList. The branch
' rewrites that entry's status text at its stored EventIndex, updates its IsUse, Mode, FileStream
' or recipient slots, and sends a BG-prefixed message whose fields are separated by Chr(2).
' FileSendStart finds the outgoing entry whose FileHandle matches a handle taken from an incoming
' message.
Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' CurrentType records the last typing state sent: 1 while the box has text and 0 when it is
    ''' empty. A message goes out only when the state flips. For example, the first typed character
    ''' sends "1", later keystrokes send nothing, and clearing the box sends "0".
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox.TextChanged
        Dim NewDialogUserList As String
        Dim SendString As String
        Dim SendList As String = ""
        Dim UserInfo As Module_Main.UserInfoType = Nothing

        If Me.TextBox.TextLength > 0 Then

            If Me.CurrentType <> 1 Then
                ' Each non-empty member is followed by Chr(3), so two members A and B give "A"
                ' Chr(3) "B" Chr(3). Empty slots in DialogUserList are skipped.
                For Each NewDialogUserList In DialogUserList
                    If Len(NewDialogUserList) > 0 Then
                        SendList = SendList & NewDialogUserList & Chr(3)
                    End If
                Next
                ' The message is "BF", then DialogGuid with no separator, then the state and the
                ' member list, each preceded by Chr(2).
                SendString = "BF" & DialogGuid & Chr(2) & "1" & Chr(2) & SendList
                Form_Main.Socket.SendData(SendString)
            End If

            Me.CurrentType = 1
        Else

            If Me.CurrentType <> 0 Then
                For Each NewDialogUserList In DialogUserList
                    If Len(NewDialogUserList) > 0 Then
                        SendList = SendList & NewDialogUserList & Chr(3)
                    End If
                Next
                SendString = "BF" & DialogGuid & Chr(2) & "0" & Chr(2) & SendList
                Form_Main.Socket.SendData(SendString)
            End If

            Me.CurrentType = 0
        End If
    End Sub

    ''' <summary>
    ''' The link text must contain a Chr(1). The part after it starts with one letter that picks the
    ''' action, and the rest names the list entry. For example, "B12" acts on FileGetInfoList entry
    ''' 12, converted from the string "12".
    ''' </summary>
    Private Sub RichTextBox_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked
        Dim Data As String
        Dim LinkTextList() As String = Split(e.LinkText, Chr(1))
        Dim LinkType As String

        Dim DialogUserData As String
        Dim SendList As String = ""
        Dim Index As Integer
        Dim FileName As String
        Dim FileExtend As String

        LinkType = Mid(LinkTextList(1), 1, 1)

        If LinkType = "A" Then
            Try
                ' Branch A cancels a whole outgoing send. The open source stream is closed first,
                ' so nothing more is read from the file.
                If FileSendInfoList(Mid(LinkTextList(1), 2)).FileStream IsNot Nothing Then
                    FileSendInfoList(Mid(LinkTextList(1), 2)).FileStream.Close()
                End If

                ' Each replacement text is padded with spaces to exactly the SelectionLength it
                ' overwrites, here 26 characters. This keeps the character positions stored in
                ' other entries' EventIndex fields pointing at their own status lines.
                RichTextBox.SelectionStart = FileSendInfoList(Mid(LinkTextList(1), 2)).EventIndex
                RichTextBox.SelectionLength = 26
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectedText = "파일 전송을 취소 했습니다.           "


                For Each DialogUserData In DialogUserList
                    If Len(DialogUserData) > 0 Then
                        SendList = SendList & DialogUserData & Chr(3)
                    End If
                Next

                ' Recipient slots start at index 1. Only slots with a non-empty UserID are still
                ' active, so recipients already cancelled through branch G are not counted down a
                ' second time.
                For Index = 1 To UBound(FileSendInfoList(Mid(LinkTextList(1), 2)).UserInfo)
                    If FileSendInfoList(Mid(LinkTextList(1), 2)).UserInfo(Index).UserID <> "" Then
                        FileSendInfoList(Mid(LinkTextList(1), 2)).UserInfo(Index).UserID = ""
                        FileSendInfoList(Mid(LinkTextList(1), 2)).UserCount = FileSendInfoList(Mid(LinkTextList(1), 2)).UserCount - 1

                        RichTextBox.SelectionStart = FileSendInfoList(Mid(LinkTextList(1), 2)).UserInfo(Index).EventIndex
                        RichTextBox.SelectionLength = 33
                        RichTextBox.SelectionFont = New Font("굴림", 9)
                        RichTextBox.SelectedText = "님께 파일 전송을 취소 했습니다.               "
                    End If
                Next


                FileSendInfoList(Mid(LinkTextList(1), 2)).IsUse = False


                ' The recipient field here is the whole member list built above. Branch G sends a
                ' single UserID in the same position instead.
                Form_Main.Socket.SendData("BG2" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & SendList & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2))

                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
                TextBox.Focus()
            Catch
            End Try
        ElseIf LinkType = "B" Then
            Try
                ' Branch B accepts a download into the default receive folder. The status line is
                ' rewritten over 49 characters, and the entry is set to Mode 2 with FileOffset 0.
                RichTextBox.SelectionStart = FileGetInfoList(Mid(LinkTextList(1), 2)).EventIndex
                RichTextBox.SelectionLength = 49
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectedText = "파일 다운로드를 시작합니다.                                  "

                FileGetInfoList(Mid(LinkTextList(1), 2)).Mode = 2
                FileGetInfoList(Mid(LinkTextList(1), 2)).FileOffset = 0


                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
                TextBox.Focus()

                ' Only the file name part of the sender's name is kept, under FileReceivePath. If
                ' that file already exists, a yyyyMMddHHmmss timestamp is inserted before the last
                ' dot, for example "a.txt" becomes "a (yyyyMMddHHmmss).txt". Names with no dot get
                ' the timestamp appended at the end.
                FileName = Module_Main.EnvironmentInfo.FileReceivePath & "\" & IO.Path.GetFileName(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName)
                If My.Computer.FileSystem.FileExists(FileName) = True Then
                    If InStrRev(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, ".") > 0 Then
                        FileName = Mid(FileName, 1, InStrRev(FileName, ".") - 1) & " (" & Format(Now, "yyyyMMddHHmmss") & ")" & Mid(FileName, InStrRev(FileName, "."))
                    Else
                        FileName = FileName & " (" & Format(Now, "yyyyMMddHHmmss") & ")"
                    End If
                End If
                FileGetInfoList(Mid(LinkTextList(1), 2)).FileName = FileName
                ' FileMode.Create creates the file or truncates an existing one, which matches the
                ' offset of 0 just set.
                FileGetInfoList(Mid(LinkTextList(1), 2)).FileStream = New IO.FileStream(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
                ' BG1 goes out first. DoEvents lets pending window messages run, and then BG3
                ' sends the same fields plus the starting offset.
                Form_Main.Socket.SendData("BG1" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2))
                Application.DoEvents()
                Form_Main.Socket.SendData("BG3" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileOffset.ToString)
            Catch
            End Try
        ElseIf LinkType = "C" Then
            Try
                ' Branches C and D are identical. Each closes any partial download stream,
                ' rewrites the status line, frees the entry through IsUse = False, and sends BG5
                ' to the sender.
                If FileGetInfoList(Mid(LinkTextList(1), 2)).FileStream IsNot Nothing Then
                    FileGetInfoList(Mid(LinkTextList(1), 2)).FileStream.Close()
                End If

                RichTextBox.SelectionStart = FileGetInfoList(Mid(LinkTextList(1), 2)).EventIndex
                RichTextBox.SelectionLength = 49
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectedText = "파일 다운로드를 취소 했습니다.                                "

                FileGetInfoList(Mid(LinkTextList(1), 2)).IsUse = False


                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
                TextBox.Focus()

                Form_Main.Socket.SendData("BG5" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2))
            Catch
            End Try
        ElseIf LinkType = "D" Then
            Try
                If FileGetInfoList(Mid(LinkTextList(1), 2)).FileStream IsNot Nothing Then
                    FileGetInfoList(Mid(LinkTextList(1), 2)).FileStream.Close()
                End If

                RichTextBox.SelectionStart = FileGetInfoList(Mid(LinkTextList(1), 2)).EventIndex
                RichTextBox.SelectionLength = 49
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectedText = "파일 다운로드를 취소 했습니다.                                "

                FileGetInfoList(Mid(LinkTextList(1), 2)).IsUse = False


                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
                TextBox.Focus()

                Form_Main.Socket.SendData("BG5" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2))
            Catch
            End Try
        ElseIf LinkType = "E" Then
            Try
                ' Branch E opens a file already recorded in FileOpenInfoList. Branch F passes the
                ' rest of the link text straight to ShellOpen.
                ShellOpen(FileOpenInfoList(Mid(LinkTextList(1), 2)).FileName)
            Catch
            End Try
        ElseIf LinkType = "F" Then
            Try
                ShellOpen(Mid(LinkTextList(1), 2))
            Catch
            End Try
        ElseIf LinkType = "G" Then
            Try
                ' Branch G cancels one recipient of an outgoing send. Characters 2 to 4 hold the
                ' send entry and the rest holds the recipient slot, so "G0072" means entry 7, slot
                ' 2. The entry index must therefore be written with exactly three digits.
                RichTextBox.SelectionStart = FileSendInfoList(Mid(LinkTextList(1), 2, 3)).UserInfo(Mid(LinkTextList(1), 5)).EventIndex
                RichTextBox.SelectionLength = 33
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectedText = "님께 파일 전송을 취소 했습니다.               "

                ' Clearing the UserID marks this slot as done. Branch A and later clicks then skip
                ' it.
                FileSendInfoList(Mid(LinkTextList(1), 2, 3)).UserCount = FileSendInfoList(Mid(LinkTextList(1), 2, 3)).UserCount - 1
                Data = FileSendInfoList(Mid(LinkTextList(1), 2, 3)).UserInfo(Mid(LinkTextList(1), 5)).UserID
                FileSendInfoList(Mid(LinkTextList(1), 2, 3)).UserInfo(Mid(LinkTextList(1), 5)).UserID = ""

                Form_Main.Socket.SendData("BG2" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & Data & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(Mid(LinkTextList(1), 2, 3)).FileHandle & Chr(2))

                ' When no recipients remain, the whole send is closed down the same way branch A
                ' does it.
                If FileSendInfoList(Mid(LinkTextList(1), 2, 3)).UserCount <= 0 Then
                    FileSendInfoList(Mid(LinkTextList(1), 2, 3)).IsUse = False
                    If FileSendInfoList(Mid(LinkTextList(1), 2, 3)).FileStream IsNot Nothing Then
                        FileSendInfoList(Mid(LinkTextList(1), 2, 3)).FileStream.Close()
                    End If

                    RichTextBox.SelectionStart = FileSendInfoList(Mid(LinkTextList(1), 2, 3)).EventIndex
                    RichTextBox.SelectionLength = 26
                    RichTextBox.SelectionFont = New Font("굴림", 9)
                    RichTextBox.SelectedText = "파일 전송을 취소 했습니다.           "
                End If

                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
                TextBox.Focus()
            Catch
            End Try
        ElseIf LinkType = "H" Then
            Try

                ' The name is split at its last dot into a base and an extension. The extension
                ' drives the dialog filter, and only the base is offered as the suggested name.
                If InStrRev(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, ".") > 0 Then
                    FileName = Mid(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, 1, InStrRev(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, ".") - 1)
                    FileExtend = Mid(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, InStrRev(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, ".") + 1)
                Else
                    FileName = FileGetInfoList(Mid(LinkTextList(1), 2)).FileName
                    FileExtend = ""
                End If

                With SaveFileDialog1
                    .Title = "다른 이름으로 저장"
                    If FileExtend = "" Then
                        .Filter = "모든 파일 (*.*)|*.*"
                    Else
                        .Filter = FileExtend & " 파일 (*." & FileExtend & ")|*." & FileExtend
                    End If
                    .FileName = FileName
                End With

                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    FileName = SaveFileDialog1.FileName
                Else
                    Exit Sub
                End If

                ' An existing target is sent to the Recycle Bin before the download starts.
                ' Because of UICancelOption.ThrowException, cancelling the delete prompt raises an
                ' exception. A cancel or a failed delete both leave the handler before any state
                ' changes or messages.
                If My.Computer.FileSystem.FileExists(FileName) = True Then
                    Try
                        My.Computer.FileSystem.DeleteFile(FileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
                    Catch
                        Exit Sub
                    End Try
                End If


                RichTextBox.SelectionStart = FileGetInfoList(Mid(LinkTextList(1), 2)).EventIndex
                RichTextBox.SelectionLength = 49
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectedText = "파일 다운로드를 시작합니다.                                  "

                ' From here on, branch H follows the same order as branch B, but uses the user's
                ' chosen path instead of the receive folder.
                FileGetInfoList(Mid(LinkTextList(1), 2)).Mode = 2
                FileGetInfoList(Mid(LinkTextList(1), 2)).FileOffset = 0
                Application.DoEvents()

                BackGroundPicture.Refresh()
                RichTextBox.Refresh()
                TextBox.Focus()

                FileGetInfoList(Mid(LinkTextList(1), 2)).FileName = FileName
                FileGetInfoList(Mid(LinkTextList(1), 2)).FileStream = New IO.FileStream(FileGetInfoList(Mid(LinkTextList(1), 2)).FileName, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)

                Form_Main.Socket.SendData("BG1" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2))
                Application.DoEvents()

                Form_Main.Socket.SendData("BG3" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileHandle & Chr(2) & FileGetInfoList(Mid(LinkTextList(1), 2)).FileOffset.ToString)
            Catch
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Splits Data on Chr(2) and scans FileSendInfoList from index 1. It looks for an entry that is
    ''' in use and whose FileHandle equals the fourth field, TempData(3).
    ''' </summary>
    Public Sub FileSendStart(ByVal Data As String)
        Dim TempData() As String = Split(Data, Chr(2))
        Dim Index As Integer
        Dim TempList As String = ""
        Dim UserInfoData As String

        For Index = 1 To UBound(FileSendInfoList)
            With FileSendInfoList(Index)
                ' "And" evaluates both sides, so TempData must have at least four fields even when
                ' an entry is not in use.
                If .IsUse = True And .FileHandle = TempData(3) Then
                    Try
                    Catch
                        If .FileStream IsNot Nothing Then
                            .FileStream.Close()
                        End If

                        RichTextBox.SelectionStart = FileSendInfoList(Index).EventIndex
                        RichTextBox.SelectionLength = 36
                        RichTextBox.SelectionFont = New Font("굴림", 9)
                        RichTextBox.SelectedText = "파일 전송중 오류가 발생 했습니다.                 "

                        Application.DoEvents()

                        BackGroundPicture.Refresh()
                        RichTextBox.Refresh()

                        For Each UserInfoData In DialogUserList
                            If Len(UserInfoData) > 0 Then
                                TempList = TempList & UserInfoData & Chr(3)
                            End If
                        Next

                        FileSendInfoList(Index).IsUse = False
                        Form_Main.Socket.SendData("BG2" & Chr(2) & Module_Main.MyInfo.EmpSeqNo & Chr(2) & TempList & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(Index).FileHandle & Chr(2))

                        TextBox.Focus()
                    End Try

                    ' Only the first matching entry is handled.
                    Exit For
                End If
            End With
        Next
    End Sub

End Class
