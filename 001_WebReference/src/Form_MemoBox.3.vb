Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    Private Sub Icon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon3.Click

        Dim MemoInfo As MemoInfoType

        Dim Send As Form_MemoSend

        Dim Temp() As String

        Dim User As UserInfoType
        Dim TargetForm As Form
        Dim TargetUser As Integer
        Dim TargetListView As ListViewItem

        ' Every failure in this handler, including SelectedItems(0) throwing when no memo is
        ' selected, falls into the empty Catch, so the click then does nothing.
        Try
            If Me.DisplayType = 1 Then
                ' Only the first selected memo is forwarded, even when several rows are selected.
                MemoInfo = Me.ListView.SelectedItems(0).Tag
                'foreach문을 이용해 MemoSendList.add에 해당 쪽지 창이 있는지 확인
                For Each Send In MemoSendList
                    ' Windows are matched by memo GuID, so a memo already open in a window brings
                    ' that window back, restored from minimized, instead of opening a second one.
                    If Send.MemoGuID = MemoInfo.GuID Then
                        Send.WindowState = FormWindowState.Normal
                        Send.Show()
                        Send.BringToFront()
                        Exit Sub
                    End If
                Next

                Send = New Form_MemoSend
                With Send
                    .Text = "받은 쪽지 전달"
                    .Label_Title.Text = "받은 쪽지 전달"
                    .MemoGuID = MemoInfo.GuID
                    .SenderID = MyInfo.EmpSeqNo                 'memoinfo구조체에  senderid,officecode,name,deptcode,classcode이 있지만 이것은 발신자에 대한 것 

                    .SenderIDLabel.Text = "..."
                    ' The new window starts with no recipients, so the forward is sent only to
                    ' whoever is picked in it.
                    .MemoUserList = Nothing
                    .MemoUserNameList = Nothing
                    '아스키 3번문자는 실제로 눈에 보이지않는 문자.
                    Temp = Split(MemoInfo.MemoData, Chr(3))

                    ' A memo with PersonCnt above zero went to a group, so the quoted recipient
                    ' line shows GroupName instead of a single ReceiverName.
                    If MemoInfo.PersonCnt > 0 Then
                        ' The leading line breaks put empty lines at the top of the body, above
                        ' the quoted block.
                        .RichTextBox.Text = vbLf + vbCrLf + vbCrLf + "----- 이전 내용 ----" + vbCrLf + " - 보낸 사람 : " + MemoInfo.SenderName + vbCrLf + " - 받은 사람 : " + MemoInfo.GroupName + vbCrLf + " - 내용 : " + vbCrLf + Temp(0)

                    Else
                        .RichTextBox.Text = vbLf + vbCrLf + vbCrLf + "----- 이전 내용 ----" + vbCrLf + " - 보낸 사람 : " + MemoInfo.SenderName + vbCrLf + " - 받은 사람 : " + MemoInfo.ReceiverName + vbCrLf + " - 내용 : " + vbCrLf + Temp(0)
                    End If

                    .ReadOnlyFlag = True
                    .ContextMenuStrip = Nothing
                    .LinkLabel_ReceiveUser.Enabled = True
                    .PictureBox_ReceiveUser.Enabled = True
                    .RichTextBox.ReadOnly = False
                    .Icon3.Enabled = True
                    .ReceiveCheck.Enabled = True
                    ' The check box is the inverse of ReadCheck: a ReadCheck of 0 gives a checked
                    ' box, and any other value leaves it unchecked.
                    If MemoInfo.ReadCheck = 0 Then
                        .ReceiveCheck.Checked = True
                    Else
                        .ReceiveCheck.Checked = False
                    End If

                    .LinkLabel3.Enabled = True
                    ' Pads the current character count to four digits, so 57 characters show as
                    ' "0057"; counts above 9999 show all their digits.
                    .Label_CurrentSize.Text = Format(.RichTextBox.TextLength, "0000")
                    .WindowState = FormWindowState.Normal
                    .Show()
                    .BringToFront()

                End With

            ElseIf Me.DisplayType = 2 Then
                ' The sent box branch differs from the received one in three ways: its title text,
                ' the memo's font and colour being copied, and the order of the names in the
                ' quoted header.
                MemoInfo = Me.ListView.SelectedItems(0).Tag
                'foreach문을 이용해 MemoSendList.add에 해당 쪽지 창이 있는지 확인
                For Each Send In MemoSendList
                    If Send.MemoGuID = MemoInfo.GuID Then
                        Send.WindowState = FormWindowState.Normal
                        Send.Show()
                        Send.BringToFront()
                        Exit Sub
                    End If
                Next

                Send = New Form_MemoSend

                With Send
                    .Text = "보낸 쪽지 전달"
                    .Label_Title.Text = "보낸 쪽지 전달"
                    .MemoGuID = MemoInfo.GuID
                    .SenderID = MyInfo.EmpSeqNo
                    .SenderIDLabel.Text = "..."
                    .MemoUserList = Nothing
                    .MemoUserNameList = Nothing
                    ' The forwarded text takes the stored font and colour of the sent memo; the
                    ' received branch keeps the new window's defaults.
                    .RichTextBox.Font = MemoInfo.FontInfo
                    .RichTextBox.ForeColor = MemoInfo.FontColor

                    Temp = Split(MemoInfo.MemoData, Chr(3))

                    If MemoInfo.PersonCnt > 0 Then
                        ' Here ReceiverName fills the sender line, and the recipient line takes
                        ' GroupName for a group memo or SenderName otherwise.
                        .RichTextBox.Text = vbLf + vbCrLf + vbCrLf + "----- 이전 내용 ----" + vbCrLf + " - 보낸 사람 : " + MemoInfo.ReceiverName + vbCrLf + " - 받은 사람 : " + MemoInfo.GroupName + vbCrLf + " - 내용 : " + vbCrLf + Temp(0)

                    Else
                        .RichTextBox.Text = vbLf + vbCrLf + vbCrLf + "----- 이전 내용 ----" + vbCrLf + " - 보낸 사람 : " + MemoInfo.ReceiverName + vbCrLf + " - 받은 사람 : " + MemoInfo.SenderName + vbCrLf + " - 내용 : " + vbCrLf + Temp(0)
                    End If

                    .ReadOnlyFlag = True
                    .ContextMenuStrip = Nothing
                    .LinkLabel_ReceiveUser.Enabled = True
                    .PictureBox_ReceiveUser.Enabled = True
                    .RichTextBox.ReadOnly = False
                    .Icon3.Enabled = True
                    .ReceiveCheck.Enabled = True
                    If MemoInfo.ReadCheck = 0 Then
                        .ReceiveCheck.Checked = True
                    Else
                        .ReceiveCheck.Checked = False
                    End If

                    .LinkLabel3.Enabled = True
                    .Label_CurrentSize.Text = Format(.RichTextBox.TextLength, "0000")

                    .WindowState = FormWindowState.Normal
                    .Show()
                    .BringToFront()

                End With
            End If
        Catch
        End Try
    End Sub

    Private Sub Icon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon4.Click

        Dim MsgSendData As String = ""
        Dim MemoInfo As MemoInfoType

        Dim Temp() As String
        Dim TempItem As ListViewItem

        ' Memo boxes 1, 2 and 5 share ListView, while box 4 works on UserListView and deletes
        ' files instead of sending a server request.
        If Me.DisplayType = 1 Or Me.DisplayType = 2 Or Me.DisplayType = 5 Then
            If Me.ListView.SelectedItems.Count > 0 Then
                ' Nothing is removed unless the user confirms the question box.
                If ShowQuestionBox("사내 메신저", "선택한 쪽지를 삭제하시겠습니까?", False) Then
                    For Each TempItem In Me.ListView.SelectedItems
                        ' A failure on one item skips the rest of that item, including its server
                        ' request, and the loop moves on to the next item.
                        Try
                            If Not TempItem Is Nothing Then

                                MemoInfo = CType(TempItem.Tag, MemoInfoType)

                                ' Each box sends its own request prefix with the memo GuID; box 2
                                ' also appends SenderID after a Chr(2) field separator.
                                If Me.DisplayType = 1 Then
                                    MsgSendData = "AX" + MemoInfo.GuID
                                ElseIf Me.DisplayType = 2 Then
                                    MsgSendData = "BC" + MemoInfo.GuID + Chr(2) + MemoInfo.SenderID
                                ElseIf Me.DisplayType = 5 Then
                                    MsgSendData = "BM" + MemoInfo.GuID
                                End If

                                ' The row is removed and the detail pane is cleared before the
                                ' request goes to the server, so the list no longer shows the memo
                                ' even if sending then throws.
                                TempItem.Remove()
                                Me.LabelSender.Text = ""
                                Me.LabelReceiveTime.Text = ""
                                Me.SenderLabel.Text = ""
                                Me.ReceiveTimeLabel.Text = ""
                                Me.RichTextBox.Text = ""

                                If Me.DisplayType = 1 Then
                                    If Me.ListView.Items.Count > 0 Then
                                        ' The count is taken after the removal, so deleting one of
                                        ' three memos reports 2.
                                        Me.LabelInfo.Text = "받은 쪽지함에 " + CType(Me.ListView.Items.Count, String) + "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                                    Else
                                        Me.LabelInfo.Text = "받은 쪽지함에 쪽지가 없습니다."
                                    End If
                                ElseIf Me.DisplayType = 2 Then
                                    If Me.ListView.Items.Count > 0 Then
                                        Me.LabelInfo.Text = "보낸 쪽지함에 " + CType(Me.ListView.Items.Count, String) + "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                                    Else
                                        Me.LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                                    End If
                                ElseIf Me.DisplayType = 5 Then
                                    If Me.ListView.Items.Count > 0 Then
                                        Me.LabelInfo.Text = "쪽지 보관함에 " + CType(Me.ListView.Items.Count, String) + "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                                    Else
                                        Me.LabelInfo.Text = "쪽지 보관함에 쪽지가 없습니다."
                                    End If
                                End If

                                Form_Main.Socket.SendData(MsgSendData)
                                ' Lets the window repaint and handle pending messages between
                                ' items when many memos are deleted.
                                System.Windows.Forms.Application.DoEvents()
                            End If
                        Catch
                        End Try
                    Next
                End If
            End If
        ElseIf Me.DisplayType = 4 Then

            If Me.UserListView.SelectedItems.Count > 0 Then
                If ShowQuestionBox("사내 메신저", "선택한 대화 내용을 삭제하시겠습니까?", False) Then
                    For Each TempItem In Me.UserListView.SelectedItems
                        If Not TempItem Is Nothing Then

                            ' Field 0 of the Tag is the base file name shared by the
                            ' conversation's .Minfo and .Mdata files in FileDialogPath.
                            Temp = Split(TempItem.Tag, Chr(3))

                            Try
                                ' Each file is deleted only if it exists, so a conversation with
                                ' one of its two files gone still has the other file deleted.
                                If My.Computer.FileSystem.FileExists(EnvironmentInfo.FileDialogPath & "\" & Temp(0) & ".Minfo") Then   '파일 시스템에 있는 인포파일 지워준다.
                                    My.Computer.FileSystem.DeleteFile(EnvironmentInfo.FileDialogPath & "\" & Temp(0) & ".Minfo")
                                End If


                                If My.Computer.FileSystem.FileExists(EnvironmentInfo.FileDialogPath & "\" & Temp(0) & ".Mdata") Then      '파일 시스템에 있는 데이터파일 지워준다.
                                    My.Computer.FileSystem.DeleteFile(EnvironmentInfo.FileDialogPath & "\" & Temp(0) & ".Mdata")
                                End If

                            Catch

                            Finally
                                ' Runs in Finally, so the row leaves the list and the count is
                                ' refreshed even when a file deletion throws.
                                TempItem.Remove()
                                Me.LabelSender.Text = ""
                                Me.LabelReceiveTime.Text = ""
                                Me.SenderLabel.Text = ""
                                Me.ReceiveTimeLabel.Text = ""
                                Me.RichTextBox.Text = ""

                                If Me.UserListView.Items.Count > 0 Then
                                    Me.LabelInfo.Text = "보관된 대화함에 " + CType(Me.UserListView.Items.Count, String) + "개의 대화가 있습니다."
                                Else
                                    Me.LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                                End If

                            End Try
                        End If
                    Next
                End If
            End If

        End If
    End Sub

    Private Sub Icon5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon5.Click
        Try
            Dim MemoInfo As MemoInfoType
            Dim MsgSendData As String
            Dim TempItem As ListViewItem
            Dim Temp() As String

            If Me.DisplayType = 1 Or Me.DisplayType = 2 Or Me.DisplayType = 5 Then
                ' Only the first selected memo is used; with no selection this throws and the
                ' outer empty Catch ends the handler.
                TempItem = Me.ListView.SelectedItems(0)

                If Not TempItem Is Nothing Then

                    MemoInfo = CType(TempItem.Tag, MemoInfoType)

                    ' Sends the memo's SenderID and OfficeCode joined by a Chr(2) separator, one
                    ' request per click.
                    MsgSendData = "AT" + MemoInfo.SenderID + Chr(2) + MemoInfo.OfficeCode

                    Form_Main.Socket.SendData(MsgSendData)
                End If

            ElseIf Me.DisplayType = 4 Then
                TempItem = Me.UserListView.SelectedItems(0)

                If Not TempItem Is Nothing Then

                    Temp = Split(TempItem.Tag, Chr(3))

                    ' Mid is 1-based, so it drops the first nine characters of Tag field 3 and
                    ' splits the rest on commas; "…101,102," yields "101", "102" and an empty
                    ' entry.
                    Temp = Split(Mid(Temp(3), 10), ",")

                    For Each ID As String In Temp
                        ' Empty entries, such as the one left by a trailing comma, and the user's
                        ' own EmpSeqNo are skipped, so each other participant gets one request
                        ' carrying the user's OfficeCode.
                        If ID.Length > 0 And ID <> MyInfo.EmpSeqNo Then
                            MsgSendData = "AT" + ID + Chr(2) + MyInfo.OfficeCode
                            Form_Main.Socket.SendData(MsgSendData)
                        End If

                    Next


                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
