Imports System.Text
Imports System.IO

Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the detail pane and search box, then switches the view by the clicked node's caption.
    ''' DisplayType records the mode (0 root, 1 received, 2 sent, 5 archived, 3 chats, 4 saved
    ''' chats), and the other handlers branch on it. The three note boxes reuse ListView and the two
    ''' chat boxes reuse UserListView, so each case also swaps which list and which combo box is
    ''' visible.
    ''' </summary>
    Private Sub TreeView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView.MouseClick
        Dim SendString As String
        Dim ItemX As System.Windows.Forms.TreeNode
        Dim instance As New System.Text.UTF8Encoding

        LabelSender.Text = ""
        LabelReceiveTime.Text = ""
        SenderLabel.Text = ""
        ReceiveTimeLabel.Text = ""
        RichTextBox.Text = ""
        SearchText.Text = ""

        'TreeView의 선택된 메뉴 파악.
        ItemX = TreeView.GetNodeAt(e.X, e.Y)

        ' GetNodeAt uses the click point, so a click on empty space returns Nothing and the whole
        ' Select is skipped after the pane has already been cleared.
        If Not ItemX Is Nothing Then
            Select Case ItemX.Text
                Case "쪽지함"
                    ListView.Visible = True
                    UserListView.Visible = False
                    ComboBox.Visible = True
                    UserComboBox.Visible = False

                    ' The root node only blanks the five column headers and empties the list; it
                    ' sends no request.
                    DisplayType = 0
                    ListView.View = View.Details
                    ListView.Columns(0).Text = ""
                    ListView.Columns(1).Text = ""
                    ListView.Columns(2).Text = ""
                    ListView.Columns(3).Text = ""
                    ListView.Columns(4).Text = ""
                    ListView.Items.Clear()

                    LabelInfo.Text = ""
                Case "받은 쪽지함"
                    ListView.Visible = True
                    UserListView.Visible = False
                    ComboBox.Visible = True
                    ' ComboBox is reset to index 0 before the request is built, and SearchText was
                    ' cleared above, so the request always carries filter index 0 and an empty
                    ' search string.
                    ComboBox.SelectedIndex = 0
                    UserComboBox.Visible = False

                    ' The request is sent only when switching in from another mode; clicking the
                    ' received box again while it is shown keeps the current rows and sends
                    ' nothing.
                    If DisplayType <> 1 Then
                        ListView.View = View.Details
                        ListView.Columns(0).Text = "확인"
                        ListView.Columns(1).Text = "보낸사람"
                        ListView.Columns(2).Text = "받은사람"
                        ListView.Columns(3).Text = "내용"
                        ListView.Columns(4).Text = "받은일자"
                        ListView.Items.Clear()


                        ' DoEvents lets the cleared list and new headers repaint before the socket
                        ' call.
                        Application.DoEvents()
                        ' Fields are joined with Chr(2): the two-letter command, the combo index
                        ' and the search text, so the default request is "BA", Chr(2), "0", Chr(2)
                        ' followed by an empty string.
                        SendString = "BA" & Chr(2) & ComboBox.SelectedIndex.ToString & Chr(2) & SearchText.Text.ToString
                        ' Only the request is sent here; nothing in this handler fills ListView
                        ' from the reply.
                        Form_Main.Socket.SendData(SendString)

                        ListView.Columns(0).Width = 60
                        ListView.Columns(1).Width = 100
                        ListView.Columns(2).Width = 100
                        ListView.Columns(3).Width = 175
                        ListView.Columns(4).Width = 150
                    End If

                    DisplayType = 1

                Case "보낸 쪽지함"
                    ListView.Visible = True
                    UserListView.Visible = False
                    ComboBox.Visible = True
                    ComboBox.SelectedIndex = 0
                    UserComboBox.Visible = False

                    If DisplayType <> 2 Then
                        ListView.View = View.Details
                        ListView.Columns(0).Text = "확인"
                        ListView.Columns(1).Text = "받는사람"
                        ListView.Columns(2).Text = "내용"
                        ListView.Columns(3).Text = "보낸일자"
                        ' The sent box has four meaningful columns, so the fifth header is blanked
                        ' and its width is set to 0 below to hide it.
                        ListView.Columns(4).Text = ""
                        ListView.Items.Clear()


                        Application.DoEvents()
                        ' Same three-field layout as the received request, with command "BB".
                        SendString = "BB" & Chr(2) & ComboBox.SelectedIndex.ToString & Chr(2) & SearchText.Text.ToString
                        Form_Main.Socket.SendData(SendString)

                        ListView.Columns(0).Width = 60
                        ListView.Columns(1).Width = 100
                        ListView.Columns(2).Width = 100
                        ListView.Columns(3).Width = 175
                        ListView.Columns(4).Width = 0
                    End If

                    DisplayType = 2

                Case "쪽지 보관함"
                    ListView.Visible = True
                    UserListView.Visible = False
                    ComboBox.Visible = True
                    ComboBox.SelectedIndex = 0
                    UserComboBox.Visible = False

                    ' Archived notes use the same column layout as received notes and the same
                    ' guard against refetching while already shown.
                    If DisplayType <> 5 Then

                        ListView.View = View.Details
                        ListView.Columns(0).Text = "확인"
                        ListView.Columns(1).Text = "보낸사람"
                        ListView.Columns(2).Text = "받은사람"
                        ListView.Columns(3).Text = "내용"
                        ListView.Columns(4).Text = "받은일자"
                        ListView.Items.Clear()


                        Application.DoEvents()
                        ' Same three-field layout with command "BN".
                        SendString = "BN" & Chr(2) & ComboBox.SelectedIndex.ToString & Chr(2) & SearchText.Text.ToString
                        Form_Main.Socket.SendData(SendString)

                        ListView.Columns(0).Width = 60
                        ListView.Columns(1).Width = 100
                        ListView.Columns(2).Width = 100
                        ListView.Columns(3).Width = 175
                        ListView.Columns(4).Width = 150
                    End If


                    DisplayType = 5

                Case "대화함"
                    ListView.Visible = False
                    UserListView.Visible = True
                    ComboBox.Visible = False
                    UserComboBox.Visible = True
                    DisplayType = 3

                    ' The plain chat box only clears UserListView and its headers; no files are
                    ' read for mode 3.
                    UserComboBox.SelectedIndex = 0

                    UserListView.View = View.Details
                    UserListView.Columns(0).Text = ""
                    UserListView.Columns(1).Text = ""
                    UserListView.Columns(2).Text = ""
                    UserListView.Columns(3).Text = ""
                    UserListView.Items.Clear()

                    LabelInfo.Text = ""

                Case "보관된 대화함"
                    ListView.Visible = False
                    UserListView.Visible = True
                    ComboBox.Visible = False
                    UserComboBox.SelectedIndex = 0
                    UserComboBox.Visible = True
                    ' Saved chats show a login-state icon per row, taken from Form_Main.ImageList
                    ' by the indexes FileLoad assigns.
                    UserListView.SmallImageList = Form_Main.ImageList
                    DisplayType = 4
                    UserComboBox.SelectedIndex = 0

                    UserListView.View = View.Details
                    UserListView.Columns(0).Text = "대화상대"
                    UserListView.Columns(1).Text = "내용"
                    UserListView.Columns(2).Text = "대화일자"
                    UserListView.Columns(3).Text = "크기"


                    ' FileLoad rebuilds the rows from local files and sets the initial sort.
                    FileLoad()
            End Select


        End If


    End Sub

    ''' <summary>
    ''' Opens the double-clicked note in its own window. The row's Tag holds a MemoInfoType, and an
    ''' already open window with the same GUID is restored and focused instead of creating a second
    ''' one. Received (1) and archived (5) notes open in Form_MemoReceive, sent notes (2) in a
    ''' view-only Form_MemoSend, and other modes do nothing.
    ''' </summary>
    Private Sub ListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView.MouseDoubleClick
        Dim MemoInfo As MemoInfoType
        Dim CurrentListViewItem As ListViewItem
        Dim WindowForm As System.Windows.Forms.Form = Nothing
        Dim MemoReceive As Form_MemoReceive
        Dim MemoSend As Form_MemoSend
        Dim Temp() As String

        ' Any exception, including SelectedItems.Item(0) failing when nothing is selected, is
        ' swallowed and no window opens.
        Try

            If DisplayType = 1 Then

                CurrentListViewItem = ListView.SelectedItems.Item(0)
                MemoInfo = CurrentListViewItem.Tag

                ' MemoReceiveList is searched by GUID; Exit Sub skips building a duplicate window.
                For Each MemoReceive In MemoReceiveList
                    If MemoReceive.MemoGuid = MemoInfo.GuID Then
                        MemoReceive.WindowState = FormWindowState.Normal
                        MemoReceive.Show()
                        MemoReceive.BringToFront()
                        Exit Sub
                    End If
                Next

                MemoReceive = New Form_MemoReceive

                With MemoReceive
                    .Text = "받은 쪽지"
                    .Label_Title.Text = "받은 쪽지"

                    .MemoGuid = MemoInfo.GuID
                    .OfficeCode = MemoInfo.OfficeCode
                    .SenderID = MemoInfo.SenderID
                    .SenderChk = MemoInfo.SenderChk
                    .SenderName = MemoInfo.SenderName
                    ' A positive PersonCnt means a group note, so the group name is shown instead
                    ' of the single receiver.
                    If MemoInfo.PersonCnt > 0 Then
                        .ReceiverName = MemoInfo.GroupName
                    Else
                        .ReceiverName = MemoInfo.ReceiverName
                    End If

                    .SenderIDLabel.Text = MemoInfo.SenderName
                    .ReceiveTimeLabel.Text = MemoInfo.ReceiveTime
                    ' Only the text before the first Chr(3) in MemoData is displayed.
                    Temp = Split(MemoInfo.MemoData, Chr(3))
                    .RichTextBox.Text = Temp(0)
                    ' The length is zero-padded to four digits, e.g. 42 characters shows "0042".
                    .Label_Info.Text = Format(Temp(0).Length, "0000")
                    .ReadCheck = MemoInfo.ReadCheck


                End With

                MemoReceive.WindowState = FormWindowState.Normal
                MemoReceive.Show()
                MemoReceive.BringToFront()

            ElseIf DisplayType = 2 Then
                CurrentListViewItem = ListView.SelectedItems.Item(0)
                MemoInfo = CurrentListViewItem.Tag

                ' Sent notes are matched against MemoSendList the same way, by GUID.
                For Each MemoSend In MemoSendList
                    If MemoSend.MemoGuID = MemoInfo.GuID Then
                        MemoSend.WindowState = FormWindowState.Normal
                        MemoSend.Show()
                        MemoSend.BringToFront()
                        Exit Sub
                    End If
                Next

                MemoSend = New Form_MemoSend

                With MemoSend
                    .Text = "보낸 쪽지"
                    .Label_Title.Text = "보낸 쪽지"

                    .MemoGuID = MemoInfo.GuID

                    ' For sent notes SenderID and SenderName carry Chr(3)-separated lists, split
                    ' here into parallel ID and name arrays.
                    .MemoUserList = Split(MemoInfo.SenderID, Chr(3))
                    .MemoUserNameList = Split(MemoInfo.SenderName, Chr(3))

                    If MemoInfo.PersonCnt > 0 Then
                        .SenderIDLabel.Text = MemoInfo.GroupName
                        ' The tooltip puts each group member on its own line by replacing ", "
                        ' with a line break.
                        .ToolTip1.SetToolTip(.SenderIDLabel, Replace(MemoInfo.GroupName, ", ", vbCrLf))
                    Else
                        .SenderIDLabel.Text = MemoInfo.SenderName
                        .ToolTip1.SetToolTip(.SenderIDLabel, MemoInfo.SenderName)
                    End If

                    .RichTextBox.Font = MemoInfo.FontInfo
                    .RichTextBox.ForeColor = MemoInfo.FontColor
                    Temp = Split(MemoInfo.MemoData, Chr(3))
                    .RichTextBox.Text = Temp(0)


                    ' These settings make the send form view-only: no context menu, read-only
                    ' text, and the editing and receiver controls disabled.
                    .ReadOnlyFlag = True
                    .ContextMenuStrip = Nothing
                    .LinkLabel_ReceiveUser.Enabled = False
                    .PictureBox_ReceiveUser.Enabled = False
                    .RichTextBox.ReadOnly = True
                    .Icon3.Enabled = False
                    .ReceiveCheck.Enabled = False
                    ' ReadCheck 0 checks the box and any other value clears it.
                    If MemoInfo.ReadCheck = 0 Then
                        .ReceiveCheck.Checked = True
                    Else
                        .ReceiveCheck.Checked = False
                    End If

                    .LinkLabel3.Enabled = False
                    ' Counts the loaded text, zero-padded to four digits like the received form.
                    .Label_CurrentSize.Text = Format(.RichTextBox.TextLength, "0000")

                End With

                MemoSend.WindowState = FormWindowState.Normal
                MemoSend.Show()
                MemoSend.BringToFront()

            ElseIf DisplayType = 5 Then
                CurrentListViewItem = ListView.SelectedItems.Item(0)
                MemoInfo = CurrentListViewItem.Tag

                For Each MemoReceive In MemoReceiveList
                    If MemoReceive.MemoGuid = MemoInfo.GuID Then
                        MemoReceive.WindowState = FormWindowState.Normal
                        MemoReceive.Show()
                        MemoReceive.BringToFront()
                        Exit Sub
                    End If
                Next

                ' Archived notes reuse the received-note form with a different title.
                MemoReceive = New Form_MemoReceive

                With MemoReceive
                    .Text = "쪽지 보관함"
                    .Label_Title.Text = "쪽지 보관함"

                    .MemoGuid = MemoInfo.GuID
                    .OfficeCode = MemoInfo.OfficeCode
                    .SenderID = MemoInfo.SenderID
                    .SenderChk = MemoInfo.SenderChk
                    .SenderName = MemoInfo.SenderName
                    If MemoInfo.PersonCnt > 0 Then
                        .ReceiverName = MemoInfo.GroupName
                    Else
                        .ReceiverName = MemoInfo.ReceiverName
                    End If

                    .SenderIDLabel.Text = MemoInfo.SenderName
                    .ReceiveTimeLabel.Text = MemoInfo.ReceiveTime
                    Temp = Split(MemoInfo.MemoData, Chr(3))
                    .RichTextBox.Text = Temp(0)
                    .Label_Info.Text = Format(Temp(0).Length, "0000")
                    .ReadCheck = MemoInfo.ReadCheck

                    ' The archive view hides and disables these controls of the received form,
                    ' leaving the note for reading only.
                    .Icon1.Visible = False
                    .Icon1.Enabled = False

                    .Icon2.Visible = False
                    .Icon2.Enabled = False

                    .LinkLabel1.Visible = False
                    .LinkLabel1.Enabled = False

                    .LinkLabel2.Visible = False
                    .LinkLabel2.Enabled = False

                    .PictureBox1.Visible = False
                    .PictureBox1.Enabled = False

                    .LinkLabel6.Visible = False
                    .LinkLabel6.Enabled = False

                End With

                MemoReceive.WindowState = FormWindowState.Normal
                MemoReceive.Show()
                MemoReceive.BringToFront()


            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the saved-chat list from the .minfo files at the top level of
    ''' EnvironmentInfo.FileDialogPath. Each file is read as UTF-8 and split into lines: the first
    ''' gives the base name of the matching .Mdata file, the second the comma-separated member
    ''' codes, the third the timestamp and the fourth the content preview. A file that fails
    ''' anywhere in parsing is skipped by the inner Catch.
    ''' </summary>
    Private Sub FileLoad()
        Dim FilePath As String
        Dim MinfoContent() As String
        Dim SearchOfficeCode As String
        Dim ListViewItemX As ListViewItem = Nothing
        Dim UserInfo As UserInfoType
        Dim tempStr As String
        Dim StateType As Integer
        Dim MemberCount As Integer
        Dim DateTemp As String
        Dim instance As New System.Text.UTF8Encoding

        LabelSender.Text = ""
        LabelReceiveTime.Text = ""
        SenderLabel.Text = ""
        ReceiveTimeLabel.Text = ""
        RichTextBox.Text = ""
        SearchText.Text = ""

        Application.DoEvents()

        ' BeginUpdate suspends repainting until EndUpdate at the end, so rows appear all at once.
        UserListView.BeginUpdate()
        UserListView.Items.Clear()

        ' The folder is created when absent so GetFiles does not throw on first use.
        If IO.Directory.Exists(EnvironmentInfo.FileDialogPath) = False Then
            IO.Directory.CreateDirectory(EnvironmentInfo.FileDialogPath)
        End If


        For Each FilePath In My.Computer.FileSystem.GetFiles(EnvironmentInfo.FileDialogPath, FileIO.SearchOption.SearchTopLevelOnly)

            Try

                ' Mid from Len-5 takes the last six characters, e.g. "a.minfo" (7 chars) yields
                ' ".minfo"; LCase makes the match case-insensitive, and other files are ignored.
                If LCase(Mid(FilePath, Len(FilePath) - 5)) = ".minfo" Then

                    MinfoContent = Split(My.Computer.FileSystem.ReadAllText(FilePath, instance), vbCrLf)

                    MemberCount = 0
                    tempStr = ""
                    ' The first nine characters of the second line are dropped and the rest is
                    ' split on commas; blank entries and the user's own EmpSeqNo are skipped.
                    For Each SearchOfficeCode In Split(Mid(MinfoContent(1), 10), ",")

                        If SearchOfficeCode IsNot Nothing Then
                            If Trim(SearchOfficeCode).Length > 0 Then

                                If SearchOfficeCode <> MyInfo.EmpSeqNo Then
                                    MemberCount = MemberCount + 1
                                    UserInfo = GetUserInfo(SearchOfficeCode)

                                    ' Each other member appends "[Position] LoginName, ", so the
                                    ' string ends with a separator that is removed below.
                                    tempStr = tempStr & "[" & UserInfo.Position & "] " & UserInfo.LoginName & ", "

                                    ' Only the first other member's login state picks the row
                                    ' icon.
                                    If MemberCount = 1 Then
                                        StateType = UserInfo.LoginState
                                    End If
                                End If

                            End If
                        End If

                    Next

                    ' Drops the trailing ", ". With no other members tempStr is empty, Mid gets a
                    ' length of -2 and throws, so that file is skipped by the Catch.
                    tempStr = Mid(tempStr, 1, Len(tempStr) - 2)

                    If MemberCount > 1 Then
                        ' With several members only the first name is kept plus " 외", e.g. "[A] x,
                        ' [B] y" becomes "[A] x 외".
                        ListViewItemX = New ListViewItem(Mid(tempStr, 1, InStr(tempStr, ",") - 1) & " 외")
                    Else
                        ListViewItemX = New ListViewItem(tempStr) '사용자 명칭
                    End If

                    ' The fourth line minus its first six characters becomes the content column.
                    ListViewItemX.SubItems.Add(Mid(MinfoContent(3), 7))


                    ' States 0 to 6 map to image indexes 2 to 8 (state plus two); any other state
                    ' leaves the default image index.
                    Select Case StateType
                        Case 0
                            ListViewItemX.ImageIndex = 2
                        Case 1
                            ListViewItemX.ImageIndex = 3
                        Case 2
                            ListViewItemX.ImageIndex = 4
                        Case 3
                            ListViewItemX.ImageIndex = 5
                        Case 4
                            ListViewItemX.ImageIndex = 6
                        Case 5
                            ListViewItemX.ImageIndex = 7
                        Case 6
                            ListViewItemX.ImageIndex = 8
                    End Select


                    ' The third line minus its first five characters is read as a fixed-position
                    ' digit string.
                    DateTemp = Mid(MinfoContent(2), 6)

                    ' Positions 1-4, 5-6, 7-8, 9-10, 11-12 and 13-14 become year, month, day,
                    ' hour, minute and second with Korean unit suffixes, so yyyyMMddHHmmss turns
                    ' into yyyy년MM월dd일 HH시mm분ss초.
                    DateTemp = Mid(DateTemp, 1, 4) & "년" & Mid(DateTemp, 5, 2) & "월" & Mid(DateTemp, 7, 2) & "일 " & Mid(DateTemp, 9, 2) & "시" & Mid(DateTemp, 11, 2) & "분" & Mid(DateTemp, 13, 2) & "초"
                    ListViewItemX.SubItems.Add(DateTemp) '대화일자

                    Try
                        ' Size of the matching .Mdata in kilobytes with one decimal, e.g. 2560
                        ' bytes shows "2.5 KB"; if the file is absent GetFileInfo's Length throws
                        ' and the Catch writes "없음".
                        ListViewItemX.SubItems.Add(Format(My.Computer.FileSystem.GetFileInfo(EnvironmentInfo.FileDialogPath & "\" & Mid(MinfoContent(0), 6) & ".Mdata").Length / 1024, "#,##0.0") & " KB") '크기
                    Catch
                        ListViewItemX.SubItems.Add("없음") '크기
                    End Try

                    ' Tag packs the .Mdata base name, member names, formatted date and raw member
                    ' line, separated by Chr(3); UserListView_ItemSelectionChanged splits it back
                    ' by these positions.
                    ListViewItemX.Tag = Mid(MinfoContent(0), 6) & Chr(3) & tempStr & Chr(3) & DateTemp & Chr(3) & MinfoContent(1)

                    UserListView.Items.Add(ListViewItemX)

                End If
            Catch

            End Try

        Next

        ' Tag stores the current sort direction for UserListView_ColumnClick; it is set True here,
        ' so the branch below always picks descending date order on load, and the first column
        ' click flips to ascending.
        UserListView.Tag = True

        If UserListView.Items.Count > 0 Then
            LabelInfo.Text = "보관된 대화함에 " & UserListView.Items.Count & "개의 대화가 있습니다."
        Else
            LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
        End If

        If UserListView.Tag = True Then
            ' Column 2 is the formatted date column, compared as ColumnType.DateTime.
            UserListView.ListViewItemSorter = New ListViewItemComparer(2, ListViewItemComparer.ColumnType.DateTime, SortOrder.Descending)
        Else
            UserListView.ListViewItemSorter = New ListViewItemComparer(2, ListViewItemComparer.ColumnType.DateTime, SortOrder.Ascending)
        End If

        UserListView.EndUpdate()


    End Sub

    ''' <summary>
    ''' In saved-chat mode, shows the selected chat's members and date and loads its .Mdata file as
    ''' RTF into RichTextBox. Other modes are ignored, and any failure such as an absent file is
    ''' swallowed, leaving the pane as it was.
    ''' </summary>
    Private Sub UserListView_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles UserListView.ItemSelectionChanged
        Dim CurrentListViewItem As ListViewItem
        Dim TempText() As String

        If DisplayType = 4 Then
            Try
                ' A deselect event only clears the member tooltip; the pane is refilled by the
                ' matching select event.
                If e.IsSelected = False Then
                    ToolTip2.RemoveAll()
                    Exit Sub
                End If

                LabelSender.Text = "대화상대"
                LabelReceiveTime.Text = "날짜"

                ' Reads e.Item, so the row just selected is shown, also with several rows selected.
                CurrentListViewItem = e.Item

                ' Indexes follow the layout written by FileLoad: 0 is the file base name, 1 the
                ' member names, 2 the date.
                TempText = Split(CurrentListViewItem.Tag, Chr(3))


                SenderLabel.Text = TempText(1)
                ReceiveTimeLabel.Text = TempText(2)
                RichTextBox.LoadFile(EnvironmentInfo.FileDialogPath & "\" & TempText(0) & ".Mdata", RichTextBoxStreamType.RichText)

                ToolTip2.SetToolTip(SenderLabel, Replace(TempText(1), ", ", vbCrLf))
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+A selects every row; Delete is routed to Icon4_Click with the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub UserListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UserListView.KeyDown
        Dim CurrentListViewItem As ListViewItem

        If e.KeyCode = Keys.A Then
            If e.Control = True Then
                For Each CurrentListViewItem In UserListView.Items
                    CurrentListViewItem.Selected = True
                Next
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            Icon4_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Each header click flips the direction stored in Tag and re-sorts by that column, since
    ''' assigning ListViewItemSorter makes the ListView sort. Column 3, the size column, is compared
    ''' as FileSize and every other column as DateTime. The direction alternates across clicks
    ''' regardless of which column was clicked.
    ''' </summary>
    Private Sub UserListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles UserListView.ColumnClick
        UserListView.Tag = Not UserListView.Tag

        If UserListView.Tag = True Then
            If e.Column = 3 Then
                UserListView.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewItemComparer.ColumnType.FileSize, SortOrder.Descending)
            Else
                UserListView.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewItemComparer.ColumnType.DateTime, SortOrder.Descending)
            End If
        Else
            If e.Column = 3 Then
                UserListView.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewItemComparer.ColumnType.FileSize, SortOrder.Ascending)
            Else
                UserListView.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewItemComparer.ColumnType.DateTime, SortOrder.Ascending)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the chat filter only deselects all rows, which fires deselect events that clear the
    ''' member tooltip.
    ''' </summary>
    Private Sub UserComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserComboBox.SelectedIndexChanged
        Dim CurrentListViewItem As ListViewItem

        For Each CurrentListViewItem In UserListView.Items
            CurrentListViewItem.Selected = False
        Next

    End Sub

    ''' <summary>
    ''' Opens a clicked link with the system's default handler after GetLinkUri accepts it; any
    ''' failure from Process.Start is swallowed.
    ''' </summary>
    Private Sub RichTextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked
        Try

            Dim target As Uri = GetLinkUri(e.LinkText)
            If target IsNot Nothing Then
                ShellOpen(target.AbsoluteUri)
            End If
        Catch

        End Try
    End Sub

    Private Shared Function GetLinkUri(ByVal linkText As String) As Uri
        Dim target As Uri = Nothing
        ' Null or empty text returns Nothing without parsing.
        If String.IsNullOrEmpty(linkText) Then Return Nothing
        If Not Uri.TryCreate(linkText, UriKind.Absolute, target) Then
            If Not Uri.TryCreate(Uri.UriSchemeHttp & Uri.SchemeDelimiter & linkText, UriKind.Absolute, target) Then
                Return Nothing
            End If
        End If
        Select Case target.Scheme
            Case Uri.UriSchemeHttp, Uri.UriSchemeHttps, Uri.UriSchemeFtp, Uri.UriSchemeMailto
                Return target
        End Select
        Return Nothing
    End Function

#Region " 윈도우 이벤트 함수 "
    ''' <summary>
    ''' Double-clicking the title toggles maximize through the same handler as the maximize button.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' While the left button is held, the window handle is passed to ControlDrag.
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

    ''' <summary>
    ''' The close button swaps images by mouse state: 3 while pressed, 2 on hover, 1 on leave and
    ''' release.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' Closing happens on the button's MouseUp, after the normal image is restored.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dragging the grip with the left button passes the handle to ControlResize.
    ''' </summary>
    Private Sub PictureBoxResize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxResize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If
    End Sub

    ''' <summary>
    ''' The minimize button uses the same three-image scheme as the close button.
    ''' </summary>
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' WindowFormState True means maximized, so the button shows restore images then and maximize
    ''' images otherwise.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal, updating WindowFormState, the image and the tooltip so
    ''' the button always offers the opposite action.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

#End Region

End Class
