Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the search for the current DisplayType. Note boxes only send a request string over
    ''' Form_Main.Socket and leave filling the list to whatever handles the reply. The
    ''' saved-conversation box scans the local folder and fills UserListView here.
    ''' </summary>
    Public Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' The trimmed text decides only whether a filter is sent; the request itself is built from
        ' the untrimmed SearchText.Text.
        Dim SearchType As String = Trim(SearchText.Text).ToString

        Dim TempInfo As MemoInfoType = Nothing
        Dim TempUserInfo As UserInfoType = Nothing '사용자 정보

        Dim TempMemoInfo() As String = Nothing
        Dim TempUserList() As String = Nothing
        Dim TempUserListString As String = Nothing
        Dim TempMemoUsersString As String = Nothing

        Dim TempListItem As System.Windows.Forms.ListViewItem = Nothing '대화상대 리스트뷰 아이템

        Dim Encoding As New System.Text.UTF8Encoding()

        ' Set per file when it matches the search; decides whether a list item is built for that
        ' file.
        Dim TrueFalse As Boolean = False
        ' Counts partners found in the current .minfo; more than one means the first column is
        ' shortened with " 외".
        Dim List_i As Integer = 0
        ' Login state of the matched or first partner, mapped to an image index further down.
        Dim StateNumber As Integer = 0

        If DisplayType = 1 Then '쪽지함 출력

            '쪽지 발송
            If SearchType.Length > 0 Then
                ' The request is the box prefix, the combo index and the search text, joined by
                ' Chr(2). Index 0 sends the text as typed; any other index, including "-1" when
                ' nothing is selected, wraps it in percent signs. For example, abc with index 1
                ' gives "BA", Chr(2), "1", Chr(2), "%abc%".
                Select Case ComboBox.SelectedIndex.ToString
                    Case "0" : SearchType = "BA" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & SearchText.Text.ToString
                    Case Else : SearchType = "BA" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & "%" & SearchText.Text.ToString & "%"
                End Select
            Else
                ' With no text the request ends with the separator and carries no filter.
                SearchType = "BA" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2))
            End If
            ' Only the request is sent; the list is not touched here.
            Form_Main.Socket.SendData(SearchType)

        ElseIf DisplayType = 2 Then '보낸쪽지함 출력
            If SearchType.Length > 0 Then
                Select Case ComboBox.SelectedIndex.ToString
                    Case "0" : SearchType = "BB" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & SearchText.Text.ToString
                    Case Else : SearchType = "BB" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & "%" & SearchText.Text.ToString & "%"
                End Select
            Else
                ' Unlike the other boxes, an empty search in the sent box always sends index "0"
                ' whatever the combo shows.
                SearchType = "BB" & Convert.ToString(Chr(2)) & "0" & Convert.ToString(Chr(2))
            End If
            Form_Main.Socket.SendData(SearchType)
        ElseIf DisplayType = 4 Then '보관된 대화함 출력

            ' Clears the detail pane so no conversation from a previous list stays shown.
            LabelSender.Text = ""
            SenderLabel.Text = ""
            LabelReceiveTime.Text = ""
            ReceiveTimeLabel.Text = ""
            RichTextBox.Text = ""
            ' Lets the cleared labels repaint before the folder scan starts.
            System.Windows.Forms.Application.DoEvents()

            ' Redraw stays suspended until EndUpdate further down; the per-file Try keeps a bad
            ' file from jumping past it.
            UserListView.BeginUpdate()
            UserListView.Items.Clear()

            ' Makes sure the folder exists so GetFiles does not fail on first use.
            If Not IO.Directory.Exists(EnvironmentInfo.FileDialogPath) Then
                IO.Directory.CreateDirectory(EnvironmentInfo.FileDialogPath)
            End If

            If SearchType.Length > 0 Then
                ' Scans only the top level of the folder. Each file is handled in its own Try, so
                ' a file that is unreadable or has too few lines is skipped without ending the
                ' scan.
                For Each DataFile As String In My.Computer.FileSystem.GetFiles(EnvironmentInfo.FileDialogPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                    Try
                        Select Case UserComboBox.SelectedIndex
                            Case 0 '대화 상대
                                ' The last six characters of the path are compared lowercased, so
                                ' ".MINFO" and ".minfo" both pass.
                                If LCase(Mid(DataFile, Len(DataFile) - 5)) = ".minfo" Then
                                    TrueFalse = False

                                    TempMemoInfo = Split(My.Computer.FileSystem.ReadAllText(DataFile, Encoding), vbCrLf)

                                    List_i = 0
                                    TempUserListString = ""
                                    TempUserList = Split(Mid(TempMemoInfo(1), 10), ",")
                                    With TempUserList
                                        For Each UserList In TempUserList
                                            If UserList IsNot Nothing Then
                                                If Trim(UserList).Length > 0 Then
                                                    List_i = List_i + 1
                                                    TempUserInfo = GetUserInfo(UserList)
                                                    ' Builds "[position] name, " per user; the final ",
                                                    ' " is cut off after the loop. Own EmpSeqNo is not
                                                    ' excluded here, unlike the content search and the
                                                    ' initial listing.
                                                    TempUserListString = TempUserListString & "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & ", "

                                                    ' A set strEmpSeqNo must equal the raw ID. Otherwise
                                                    ' the typed text must equal a partner's login name
                                                    ' exactly, with no partial match.
                                                    If strEmpSeqNo IsNot Nothing AndAlso strEmpSeqNo.Length > 0 Then
                                                        If UserList = strEmpSeqNo Then
                                                            TrueFalse = True
                                                            StateNumber = TempUserInfo.LoginState
                                                        End If
                                                    Else
                                                        If SearchType = TempUserInfo.LoginName Then
                                                            TrueFalse = True
                                                            StateNumber = TempUserInfo.LoginState
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End With

                                    If TrueFalse = True Then
                                        '대화상대
                                        TempMemoUsersString = Mid(TempUserListString, 1, Len(TempUserListString) - 2)
                                        ' The trailing ", " was cut just above, turning "[p1] a,
                                        ' [p2] b, " into "[p1] a, [p2] b". With two or more
                                        ' partners, only the part before the first comma is kept
                                        ' plus " 외", so this shows "[p1] a 외".
                                        If List_i > 1 Then
                                            TempListItem = New System.Windows.Forms.ListViewItem(Mid(TempMemoUsersString, 1, InStr(TempMemoUsersString, ",") - 1) & " 외")
                                        Else
                                            TempListItem = New System.Windows.Forms.ListViewItem(TempMemoUsersString)
                                        End If
                                        TempListItem.SubItems.Add(Mid(TempMemoInfo(3), 7)) '메모

                                        ' States 1 to 6 map to images 3 to 8 of the list's image
                                        ' list; any other state, including 0, uses image 2.
                                        Select Case StateNumber
                                            Case 1 : TempListItem.ImageIndex = 3
                                            Case 2 : TempListItem.ImageIndex = 4
                                            Case 3 : TempListItem.ImageIndex = 5
                                            Case 4 : TempListItem.ImageIndex = 6
                                            Case 5 : TempListItem.ImageIndex = 7
                                            Case 6 : TempListItem.ImageIndex = 8
                                            Case Else : TempListItem.ImageIndex = 2
                                        End Select

                                        TempUserListString = Mid(TempMemoInfo(2), 6)
                                        ' Regroups the time digits as characters 1–4 + 년, 5–6 + 월,
                                        ' 7–8 + 일, 9–10 + 시, 11–12 + 분 and 13–14 + 초. This text is
                                        ' the date column the list is sorted on.
                                        TempUserListString = Mid(TempUserListString, 1, 4) & "년" & Mid(TempUserListString, 5, 2) & "월" & Mid(TempUserListString, 7, 2) & "일 " & Mid(TempUserListString, 9, 2) & "시" & Mid(TempUserListString, 11, 2) & "분" & Mid(TempUserListString, 13, 2) & "초"
                                        TempListItem.SubItems.Add(TempUserListString) '최신 대화시간
                                        Try
                                            TempListItem.SubItems.Add(Format(My.Computer.FileSystem.GetFileInfo(EnvironmentInfo.FileDialogPath & "\" & Mid(TempMemoInfo(0), 6) & ".Mdata").Length / 1024, "#,##0.0") & " KB") '용량
                                        Catch
                                            TempListItem.SubItems.Add("없음") '용량
                                        End Try

                                        ' Tag joins file name, partner text, formatted time and
                                        ' the raw user-list line with Chr(3); items from the
                                        ' initial tree listing carry only the first three fields.
                                        TempListItem.Tag = Mid(TempMemoInfo(0), 6) & Convert.ToString(Chr(3)) & TempMemoUsersString & Convert.ToString(Chr(3)) & TempUserListString & Convert.ToString(Chr(3)) & TempMemoInfo(1)
                                        '0: FileName
                                        '1: 대화상대
                                        '2: Time
                                        '3: UserList
                                        UserListView.Items.Add(TempListItem)
                                    End If
                                End If
                            ' Content search works from the .mdata files and looks up the matching
                            ' .minfo by the same base name.
                            Case 1 '검색 내용
                                'Minfo Find
                                TempRichTextBox.Clear()
                                ' The scratch box is cleared per file so text from the previous
                                ' file cannot produce a match; a file that is not valid RTF throws
                                ' and is skipped.
                                If LCase(Mid(DataFile, Len(DataFile) - 5)) = ".mdata" Then
                                    TempRichTextBox.LoadFile(DataFile, RichTextBoxStreamType.RichText)

                                    ' Find returns the character index of the first match, or -1
                                    ' when the text is absent.
                                    If TempRichTextBox.Find(SearchType) > -1 Then
                                        TrueFalse = True
                                    Else
                                        TrueFalse = False
                                    End If

                                    If TrueFalse = True Then
                                        '대화상대
                                        Dim TempFileName As String
                                        ' The .minfo path is rebuilt from the .mdata base name,
                                        ' trimmed; a match with no .minfo adds nothing.
                                        TempFileName = EnvironmentInfo.FileDialogPath & "\" & IO.Path.GetFileNameWithoutExtension(DataFile).ToString.Trim & ".Minfo"
                                        If IO.File.Exists(TempFileName) Then
                                            TempMemoInfo = Split(My.Computer.FileSystem.ReadAllText(TempFileName, Encoding), vbCrLf)

                                            List_i = 0
                                            TempUserListString = ""
                                            TempUserList = Split(Mid(TempMemoInfo(1), 10), ",")
                                            With TempUserList
                                                For Each UserList In TempUserList
                                                    If UserList IsNot Nothing Then
                                                        ' Own EmpSeqNo is left out of the partner list here.
                                                        If Trim(UserList).Length > 0 AndAlso UserList <> MyInfo.EmpSeqNo Then
                                                            List_i = List_i + 1
                                                            TempUserInfo = GetUserInfo(UserList)
                                                            TempUserListString = TempUserListString & "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & ", "
                                                            ' Only the first listed partner's state picks the
                                                            ' icon.
                                                            If List_i = 1 Then
                                                                StateNumber = TempUserInfo.LoginState
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            End With

                                            '대화상대
                                            TempMemoUsersString = Mid(TempUserListString, 1, Len(TempUserListString) - 2)
                                            ' If every entry was blank or own ID, the trailing-",
                                            ' " cut above gets a negative length and throws, and
                                            ' the catch leaves this file out.
                                            If List_i > 1 Then
                                                TempListItem = New System.Windows.Forms.ListViewItem(Mid(TempMemoUsersString, 1, InStr(TempMemoUsersString, ",") - 1) & " 외")
                                            Else
                                                TempListItem = New System.Windows.Forms.ListViewItem(TempMemoUsersString)
                                            End If
                                            TempListItem.SubItems.Add(Mid(TempMemoInfo(3), 7)) '메모

                                            Select Case StateNumber
                                                Case 1 : TempListItem.ImageIndex = 3
                                                Case 2 : TempListItem.ImageIndex = 4
                                                Case 3 : TempListItem.ImageIndex = 5
                                                Case 4 : TempListItem.ImageIndex = 6
                                                Case 5 : TempListItem.ImageIndex = 7
                                                Case 6 : TempListItem.ImageIndex = 8
                                                Case Else : TempListItem.ImageIndex = 2
                                            End Select

                                            TempUserListString = Mid(TempMemoInfo(2), 6)
                                            TempUserListString = Mid(TempUserListString, 1, 4) & "년" & Mid(TempUserListString, 5, 2) & "월" & Mid(TempUserListString, 7, 2) & "일 " & Mid(TempUserListString, 9, 2) & "시" & Mid(TempUserListString, 11, 2) & "분" & Mid(TempUserListString, 13, 2) & "초"
                                            TempListItem.SubItems.Add(TempUserListString) '최신 대화시간
                                            Try
                                                ' Here the size is taken from the matched .mdata
                                                ' file itself.
                                                TempListItem.SubItems.Add(Format(My.Computer.FileSystem.GetFileInfo(DataFile).Length / 1024, "#,##0.0") & " KB") '용량
                                            Catch
                                                TempListItem.SubItems.Add("없음") '용량
                                            End Try

                                            ' Same four-field Tag layout as the partner search.
                                            TempListItem.Tag = Mid(TempMemoInfo(0), 6) & Convert.ToString(Chr(3)) & TempMemoUsersString & Convert.ToString(Chr(3)) & TempUserListString & Convert.ToString(Chr(3)) & TempMemoInfo(1)
                                            '0: FileName
                                            '1: 대화상대
                                            '2: Time
                                            '3: UserList
                                            UserListView.Items.Add(TempListItem)
                                        End If
                                    End If
                                End If
                        End Select
                    Catch ex As Exception
                    End Try
                Next

            Else '대화함 전체 리피팅
                ' Empty search text relists the whole saved-conversation folder through FileLoad.
                FileLoad()
            End If

            ' Tag carries the sort direction; True sorts newest first.
            UserListView.Tag = True

            ' The count covers whatever the scan or FileLoad added.
            If UserListView.Items.Count > 0 Then
                LabelInfo.Text = "보관된 대화함에 " & UserListView.Items.Count & "개의 대화가 있습니다."
            Else
                LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
            End If

            If UserListView.Tag = True Then
                ' Sorts on column 2, the formatted time, as dates.
                UserListView.ListViewItemSorter = New ListViewItemComparer(2, ListViewItemComparer.ColumnType.DateType, SortOrder.Descending)
            Else
                UserListView.ListViewItemSorter = New ListViewItemComparer(2, ListViewItemComparer.ColumnType.DateType, SortOrder.Ascending)
            End If

            UserListView.EndUpdate()
            ' Clears the one-shot ID filter so the next search goes by name.
            strEmpSeqNo = Nothing
        ElseIf DisplayType = 5 Then '쪽지 보관함 출력
            If SearchType.Length > 0 Then
                Select Case ComboBox.SelectedIndex.ToString
                    Case "0" : SearchType = "BN" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & SearchText.Text.ToString
                    Case Else : SearchType = "BN" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & "%" & SearchText.Text.ToString & "%"
                End Select
            Else
                ' Same request layout as the received box, with prefix "BN".
                SearchType = "BN" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2))
            End If
            Form_Main.Socket.SendData(SearchType)
        End If
    End Sub

    ''' <summary>
    ''' Selects all text on focus so typing replaces the previous search.
    ''' </summary>
    Private Sub SearchText_GotFocus(sender As Object, e As EventArgs) Handles SearchText.GotFocus
        SearchText.SelectionStart = 0
        SearchText.SelectionLength = SearchText.Text.Length
    End Sub

    Private Sub SearchText_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchText.KeyDown
        ' Enter runs the same search as the button, passing the key event args through as the
        ' EventArgs.
        If e.KeyCode = Keys.Enter Then
            SearchButton_Click(sender, e)
        End If
    End Sub

    Private Sub SearchText_MouseClick(sender As Object, e As MouseEventArgs) Handles SearchText.MouseClick
        SearchText.SelectionStart = 0
        SearchText.SelectionLength = SearchText.Text.Length
    End Sub

    ''' <summary>
    ''' Enter on a tree node switches the form to the box named by the node's text. It swaps which
    ''' list and combo are visible, relabels the columns and sets DisplayType. Note boxes request
    ''' their list from the server only when coming from a different box, while the
    ''' saved-conversation box rescans the folder every time.
    ''' </summary>
    Private Sub TreeView_KeyDown(sender As Object, e As KeyEventArgs) Handles TreeView.KeyDown

        If e.KeyCode = Keys.Enter Then

            Dim TempSearchType As String
            Dim TempSearchCount As Integer

            Dim TempListItem As System.Windows.Forms.ListViewItem = Nothing '대화상대 리스트뷰 아이템
            Dim TempTime As String = Nothing
            Dim TempMinfo() As String
            Dim TempUserInfo As UserInfoType
            Dim TempUserList() As String
            Dim TempMemoUsersString As String

            Dim Encoding As New System.Text.UTF8Encoding()

            Dim SelectNode As System.Windows.Forms.TreeNode

            ' All detail fields and the search text are cleared first, so requests built below
            ' carry no filter text.
            LabelSender.Text = ""
            LabelReceiveTime.Text = ""
            SenderLabel.Text = ""
            ReceiveTimeLabel.Text = ""
            RichTextBox.Text = ""
            SearchText.Text = ""

            SelectNode = TreeView.SelectedNode

            If SelectNode IsNot Nothing Then
                Select Case SelectNode.Text
                    Case "쪽지함"
                        ListView.Visible = True
                        UserListView.Visible = False
                        ComboBox.Visible = True
                        UserComboBox.Visible = False
                        ' Removes tooltips left from the previous list.
                        ToolTip2.RemoveAll()

                        ' Root node: blank headers and an empty list; the search does nothing for
                        ' type 0.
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
                        UserComboBox.Visible = False
                        ToolTip2.RemoveAll()

                        ' Skipping the request when this box is already shown avoids reloading it
                        ' on a repeated Enter.
                        If DisplayType <> 1 Then
                            ListView.View = View.Details

                            ListView.Columns(0).Text = "확인"
                            ListView.Columns(1).Text = "보낸사람"
                            ListView.Columns(2).Text = "받은사람"
                            ListView.Columns(3).Text = "내용"
                            ListView.Columns(4).Text = "받은일자"
                            ListView.Items.Clear()

                            ' SearchText was cleared above, so this is the unfiltered request with
                            ' the current combo index.
                            TempSearchType = "BA" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & SearchText.Text.ToString

                            Form_Main.Socket.SendData(TempSearchType)
                        End If

                        DisplayType = 1
                    Case "보낸 쪽지함"
                        ListView.Visible = True
                        UserListView.Visible = False
                        ComboBox.Visible = True
                        UserComboBox.Visible = False
                        ToolTip2.RemoveAll()

                        If DisplayType <> 2 Then
                            ListView.View = View.Details
                            ' The sent box uses four columns; the fifth header is blanked.
                            ListView.Columns(0).Text = "확인"
                            ListView.Columns(1).Text = "받는사람"
                            ListView.Columns(2).Text = "내용"
                            ListView.Columns(3).Text = "보낸일자"
                            ListView.Columns(4).Text = ""
                            ListView.Items.Clear()

                            TempSearchType = "BB" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & SearchText.Text.ToString

                            Form_Main.Socket.SendData(TempSearchType)
                        End If

                        DisplayType = 2
                    Case "쪽지 보관함"
                        ListView.Visible = True
                        UserListView.Visible = False
                        ComboBox.Visible = True
                        UserComboBox.Visible = False
                        ToolTip2.RemoveAll()

                        If DisplayType <> 5 Then
                            ListView.View = View.Details

                            ListView.Columns(0).Text = "확인"
                            ListView.Columns(1).Text = "보낸사람"
                            ListView.Columns(2).Text = "받은사람"
                            ListView.Columns(3).Text = "내용"
                            ListView.Columns(4).Text = "받은일자"
                            ListView.Items.Clear()

                            TempSearchType = "BN" & Convert.ToString(Chr(2)) & ComboBox.SelectedIndex.ToString & Convert.ToString(Chr(2)) & SearchText.Text.ToString

                            Form_Main.Socket.SendData(TempSearchType)
                        End If

                        DisplayType = 5
                    Case "대화함"
                        ListView.Visible = False
                        UserListView.Visible = True
                        ComboBox.Visible = False
                        UserComboBox.Visible = True
                        ToolTip2.RemoveAll()

                        ' Conversation root: type 3, blank headers and nothing loaded; the search
                        ' ignores this type.
                        DisplayType = 3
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
                        ToolTip2.RemoveAll()

                        ' Icons in this list come from Form_Main's image list, which the
                        ' state-to-image mapping indexes into.
                        UserListView.SmallImageList = Form_Main.ImageList

                        DisplayType = 4
                        UserComboBox.SelectedIndex = 0

                        UserListView.View = View.Details
                        UserListView.Columns(0).Text = "대화상대"
                        UserListView.Columns(1).Text = "내용"
                        UserListView.Columns(2).Text = "대화일자"
                        UserListView.Columns(3).Text = "크기"

                        System.Windows.Forms.Application.DoEvents()

                        UserListView.BeginUpdate()
                        UserListView.Items.Clear()

                        If Not IO.Directory.Exists(EnvironmentInfo.FileDialogPath) Then
                            IO.Directory.CreateDirectory(EnvironmentInfo.FileDialogPath)
                        End If

                        ' Same scan as an empty search, except own ID is excluded, every item gets
                        ' image 3 and Tag holds three fields.
                        For Each DataFile As String In My.Computer.FileSystem.GetFiles(EnvironmentInfo.FileDialogPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly)
                            Try
                                ' Each .minfo file becomes one item; its lines are read as UTF-8
                                ' and split on CRLF.
                                If LCase(Mid(DataFile, Len(DataFile) - 5)) = ".minfo" Then
                                    '파일명 Minfo

                                    TempMinfo = Split(My.Computer.FileSystem.ReadAllText(DataFile, Encoding), vbCrLf)

                                    TempSearchCount = 0
                                    TempMemoUsersString = ""
                                    TempUserList = Split(Mid(TempMinfo(1), 10), ",")
                                    With TempUserList
                                        For Each UserList In TempUserList
                                            If UserList IsNot Nothing Then
                                                ' Own EmpSeqNo and blank entries are skipped; an
                                                ' empty partner list makes the trim below throw, and
                                                ' the file is skipped.
                                                If Trim(UserList).Length > 0 AndAlso UserList <> MyInfo.EmpSeqNo Then
                                                    TempSearchCount = TempSearchCount + 1
                                                    TempUserInfo = GetUserInfo(UserList)
                                                    TempMemoUsersString = TempMemoUsersString & "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & ", "
                                                End If
                                            End If
                                        Next
                                    End With

                                    '대화상대
                                    TempMemoUsersString = Mid(TempMemoUsersString, 1, Len(TempMemoUsersString) - 2)
                                    ' Two or more partners show only the first plus " 외".
                                    If TempSearchCount > 1 Then
                                        TempListItem = New System.Windows.Forms.ListViewItem(Mid(TempMemoUsersString, 1, InStr(TempMemoUsersString, ",") - 1) & " 외")
                                    Else
                                        TempListItem = New System.Windows.Forms.ListViewItem(TempMemoUsersString)
                                    End If
                                    TempListItem.SubItems.Add(Mid(TempMinfo(3), 7)) '메모

                                    ' The initial listing does not look up login states; every
                                    ' item uses image 3.
                                    TempListItem.ImageIndex = 3

                                    TempTime = Mid(TempMinfo(2), 6)
                                    ' Same digit regrouping into 년, 월, 일, 시, 분 and 초 as in the
                                    ' search.
                                    TempTime = Mid(TempTime, 1, 4) & "년" & Mid(TempTime, 5, 2) & "월" & Mid(TempTime, 7, 2) & "일 " & Mid(TempTime, 9, 2) & "시" & Mid(TempTime, 11, 2) & "분" & Mid(TempTime, 13, 2) & "초"
                                    TempListItem.SubItems.Add(TempTime) '최신 대화시간
                                    Try
                                        ' Size of the paired .Mdata in KB with one decimal, or 없음
                                        ' when it cannot be read.
                                        TempListItem.SubItems.Add(Format(My.Computer.FileSystem.GetFileInfo(EnvironmentInfo.FileDialogPath & "\" & Mid(TempMinfo(0), 6) & ".Mdata").Length / 1024, "#,##0.0") & " KB") '용량
                                    Catch
                                        TempListItem.SubItems.Add("없음") '용량
                                    End Try

                                    ' Three-field Tag: file name, partner text and formatted time.
                                    TempListItem.Tag = Mid(TempMinfo(0), 6) & Convert.ToString(Chr(3)) & TempMemoUsersString & Convert.ToString(Chr(3)) & TempTime
                                    '0: FileName
                                    '1: 대화상대
                                    '2: Time
                                    UserListView.Items.Add(TempListItem)
                                End If
                            Catch

                            End Try
                        Next

                        ' Same newest-first date sort as after a search.
                        UserListView.Tag = True

                        If UserListView.Items.Count > 0 Then
                            LabelInfo.Text = "보관된 대화함에 " & UserListView.Items.Count & "개의 대화가 있습니다."
                        Else
                            LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                        End If

                        If UserListView.Tag = True Then
                            UserListView.ListViewItemSorter = New ListViewItemComparer(2, ListViewItemComparer.ColumnType.DateType, SortOrder.Descending)
                        Else
                            UserListView.ListViewItemSorter = New ListViewItemComparer(2, ListViewItemComparer.ColumnType.DateType, SortOrder.Ascending)
                        End If

                        ' Ends the update begun before the scan so the list redraws with all
                        ' items.
                        UserListView.EndUpdate()
                End Select
            End If
        End If

    End Sub

End Class
