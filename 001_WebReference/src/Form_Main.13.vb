Option Explicit On

Imports System

Imports System.Data.OleDb

Imports System.Runtime.InteropServices

Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates


Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "결과: 통신서버 처리"

    ''' <summary>
    ''' Builds the received-memo list from a sequence of server replies. ResultCode "0" suspends
    ''' painting and clears the view, each "1" carries one memo and adds a row, "2" or "3" means the
    ''' box is empty, and "4" ends the batch by setting the count text and the sort and resuming
    ''' painting. The calls must come in that order, because the BeginUpdate from "0" is only
    ''' balanced by an EndUpdate in "4" or "2"/"3". Rows are kept in ReceiveMemoList whether or not
    ''' they are shown.
    ''' </summary>
    Private Sub ResultGetMemoBox(ByVal ResultCode As String, ByVal Data As String)

        Dim strRecvData() As String = Nothing
        Dim strResult As String = ""
        Dim tempMenoList() As String = Nothing
        Dim tempMemoRead() As String = Nothing
        Dim lvtemp As ListViewItem = Nothing
        Dim memotemp As New MemoInfoType
        Dim memodata As String = ""
        Dim tempStr As String = ""
        Dim tempinfo() As String = Nothing

        Dim iperson As Integer = 0
        Dim cnt As Integer = 0
        Dim UserInfo As New UserInfoType

        Dim tempListItem As ListViewItem = Nothing
        Dim showtext As String

        Try
            ' Fields of one reply are separated by ChrW(2), and every index below depends on that
            ' layout. A missing field raises IndexOutOfRangeException, which the Catch turns into
            ' an error dialog.
            strRecvData = Split(Data, ChrW(2))

            With Form_MemoBox
                Select Case ResultCode
                    Case "0"
                        ' Painting stays suspended until EndUpdate in case "4", so the many
                        ' single-row "1" replies do not each redraw the list.
                        .ListView.BeginUpdate()
                        .ListView.Items.Clear()

                        ' Clears the detail pane so nothing from a previously selected memo stays
                        ' visible over the new list.
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""

                        .RichTextBox.Text = ""
                        ' ReceiveMemoList holds every row built in case "1", so clearing it here
                        ' limits the count shown in case "4" to this batch.
                        ReceiveMemoList.Clear()
                    Case "1"

                        ' Fixed fields are 0 id, 1 sender id, 2 timestamp, 3 body, 4 read flag, 5
                        ' sender name, 6 sender flag, 7 receiver id, 8 first receiver name and 9
                        ' the count of additional recipients. The office code and any recipient
                        ' blocks follow.
                        memotemp.GuID = strRecvData(0)
                        memotemp.SenderID = strRecvData(1)
                        ' Turns the 14-digit timestamp into a labelled text with year, month, day,
                        ' hour, minute and second units. Digits 1-4 become the year and digits
                        ' 13-14 the seconds. Mid is 1-based and returns a shorter or empty piece
                        ' instead of failing when the string is short. Every piece has a fixed
                        ' width, so sorting this text as a string in case "4" still orders memos
                        ' by time.
                        memotemp.ReceiveTime = Mid(strRecvData(2), 1, 4) & "년" & _
                                               Mid(strRecvData(2), 5, 2) & "월" & _
                                               Mid(strRecvData(2), 7, 2) & "일 " & _
                                               Mid(strRecvData(2), 9, 2) & "시" & _
                                               Mid(strRecvData(2), 11, 2) & "분" & _
                                               Mid(strRecvData(2), 13, 2) & "초"
                        memotemp.MemoData = strRecvData(3)
                        ' CInt throws on a non-numeric flag, and the whole reply is then abandoned
                        ' through the Catch.
                        memotemp.ReadCheck = CInt(strRecvData(4))
                        memotemp.SenderName = strRecvData(5)
                        memotemp.SenderChk = CInt(strRecvData(6))
                        memotemp.ReceiverID = strRecvData(7)
                        memotemp.ReceiverName = strRecvData(8)
                        memotemp.PersonCnt = CInt(strRecvData(9))
                        ' GroupName starts with the first receiver, tagged unread or read by the
                        ' memo's own flag. The loop below appends each additional recipient with
                        ' that recipient's own flag.
                        If (memotemp.ReadCheck = 0) Then
                            memotemp.GroupName = strRecvData(8) & " (확인안함)"
                        Else
                            memotemp.GroupName = strRecvData(8) & " (확인)"
                        End If

                        If (CDbl(strRecvData(9)) > 0) Then  '받는 사람 복수
                            ' With n additional recipients, each one takes four fields starting at
                            ' index 10, so the office code follows them at 10 + 4n. For n = 2 the
                            ' names are at 12 and 16, their read flags at 13 and 17, and the
                            ' office code at 18, so the reply needs at least 19 fields.
                            memotemp.OfficeCode = strRecvData(CInt(10 + 4 * CDbl(strRecvData(9))))
                            ' The receiver column shows the first name plus "and n others" rather
                            ' than every recipient. The full list is only in GroupName.
                            memotemp.ReceiverName = strRecvData(8) & " 외 " & strRecvData(9) & "명"
                            ' Runs n times, once for each four-field recipient block.
                            For iperson = 0 To CInt(CDbl(strRecvData(9)) - 1)
                                memotemp.GroupName = memotemp.GroupName & ", " & strRecvData(12 + iperson * 4)
                                If (CInt(strRecvData(13 + iperson * 4)) = 0) Then
                                    memotemp.GroupName = memotemp.GroupName & " (확인안함)"
                                Else
                                    memotemp.GroupName = memotemp.GroupName & " (확인)"
                                End If
                            Next
                        Else
                            ' With no additional recipients, the office code sits directly after
                            ' the count at index 10.
                            memotemp.OfficeCode = strRecvData(10)
                        End If

                        ' The first column shows the read state as text. The same flag also
                        ' chooses the row's colour and icon below.
                        If (memotemp.ReadCheck = 0) Then
                            lvtemp = New Windows.Forms.ListViewItem("확인안함")
                        Else
                            lvtemp = New Windows.Forms.ListViewItem("확인")
                        End If

                        lvtemp.SubItems.Add(memotemp.SenderName)
                        lvtemp.SubItems.Add(memotemp.ReceiverName)

                        ' The hidden rich text box is used only to split the body into lines, and
                        ' the preview column gets the trimmed first line.
                        Form_MemoBox.TempRichTextBox.Text = strRecvData(3)
                        showtext = Trim(Form_MemoBox.TempRichTextBox.Lines(0))

                        lvtemp.SubItems.Add(showtext)
                        lvtemp.SubItems.Add(memotemp.ReceiveTime)
                        lvtemp.Tag = memotemp

                        ' The row joins the visible list only when MemoIndex is 0. It is added to
                        ' ReceiveMemoList in every case, so the count in case "4" also covers rows
                        ' that are not displayed.
                        If (Form_MemoBox.MemoIndex = 0) Then
                            .ListView.Items.Add(lvtemp)
                        End If

                        ' UseItemStyleForSubItems is turned off so the per-subitem colours take
                        ' effect. Unread rows get black text and image 9, and read rows get grey
                        ' (150,150,150) and image 10.
                        If (memotemp.ReadCheck = 0) Then
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.ForeColor = Color.Black
                            lvtemp.ImageIndex = 9
                            lvtemp.Font = New Font("굴림", 9)
                            lvtemp.SubItems(0).ForeColor = Color.Black
                            lvtemp.SubItems(1).ForeColor = Color.Black
                            lvtemp.SubItems(2).ForeColor = Color.Black
                            lvtemp.SubItems(3).ForeColor = Color.Black
                            lvtemp.SubItems(4).ForeColor = Color.Black
                        Else
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.ImageIndex = 10
                            lvtemp.Font = New Font("굴림", 9)
                            lvtemp.SubItems(0).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(1).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(2).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(3).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(4).ForeColor = Color.FromArgb(150, 150, 150)
                        End If

                        lvtemp.Tag = memotemp
                        ' ReceiveMemoList gets the row even when it was not shown, so it holds the
                        ' full set for this batch.
                        ReceiveMemoList.Add(lvtemp)

                    ' Both codes mean the box holds nothing: the view and the detail pane are
                    ' emptied and the info label says so.
                    Case "2", "3"
                        .ListView.Items.Clear()
                        .ListView.EndUpdate()

                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""

                        .RichTextBox.Text = ""
                        ReceiveMemoList.Clear()
                        .LabelInfo.Text = "받은 쪽지함에 쪽지가 없습니다."
                    Case "4"
                        ' The count comes from ReceiveMemoList, not the ListView, so it matches
                        ' the number of "1" replies since the last "0".
                        If (ReceiveMemoList.Count > 0) Then
                            .LabelInfo.Text = "받은 쪽지함에 " & ReceiveMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                        Else
                            .LabelInfo.Text = "받은 쪽지함에 쪽지가 없습니다."
                        End If

                        ' Tag is set to True just before it is tested, so the descending branch is
                        ' always the one taken.
                        .ListView.Tag = True

                        If .ListView.Tag = True Then
                            ' Column 4 holds the formatted receive time, so a descending string
                            ' sort puts the newest memo first.
                            .ListView.ListViewItemSorter = _
                                   New ListViewItemComparer(4, ListViewItemComparer.ColumnType.String, SortOrder.Descending)

                        Else
                            .ListView.ListViewItemSorter = _
                                New ListViewItemComparer(4, ListViewItemComparer.ColumnType.String, SortOrder.Ascending)
                        End If

                        ' Ends the painting suspension begun in case "0" and lets the list redraw
                        ' once with the sorted rows.
                        .ListView.EndUpdate()
                End Select
            End With
        Catch ex As Exception
            ' Any failure while parsing or showing one reply is reported in a dialog that includes
            ' the exception text. Rows already added stay in place.
            ShowMessageBox(Me, "evvilin 메신저", "받은 쪽지함 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fills the memo storage box using the same reply protocol and field layout as
    ''' ResultGetMemoBox. "0" starts a batch, each "1" adds one memo row, "2"/"3" mean an empty box,
    ''' and "4" sets the count text and the sort and ends the update. Stored rows also go into
    ''' ReceiveMemoList, so a "0" reply here also clears whatever the received box put there.
    ''' </summary>
    Private Sub ResultMemoStore(ByVal ResultCode As String, ByVal Data As String)

        Dim strRecvData() As String = Nothing
        Dim strResult As String = ""
        Dim tempMenoList() As String = Nothing
        Dim tempMemoRead() As String = Nothing
        Dim lvtemp As ListViewItem = Nothing
        Dim memotemp As New MemoInfoType
        Dim memodata As String = ""
        Dim tempStr As String = ""
        Dim tempinfo() As String = Nothing

        Dim iperson As Integer = 0
        Dim cnt As Integer = 0
        Dim UserInfo As New UserInfoType

        Dim tempListItem As ListViewItem = Nothing
        Dim showtext As String

        Try
            ' Uses the same ChrW(2)-separated layout as the received box, and the indexes below
            ' depend on it.
            strRecvData = Split(Data, ChrW(2))

            With Form_MemoBox
                Select Case ResultCode
                    Case "0"
                        ' Suspends painting until case "4" or "2"/"3" calls EndUpdate.
                        .ListView.BeginUpdate()
                        .ListView.Items.Clear()

                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""

                        .RichTextBox.Text = ""
                        ' Clearing the shared list at batch start makes the count in case "4"
                        ' cover only stored memos.
                        ReceiveMemoList.Clear()
                    Case "1"

                        ' Field order matches the received box: receiver id at 7, first receiver
                        ' name at 8 and the additional-recipient count at 9.
                        memotemp.GuID = strRecvData(0)
                        memotemp.SenderID = strRecvData(1)
                        ' Builds the labelled time from the 14-digit timestamp. The fixed piece
                        ' widths keep the string sort in case "4" chronological.
                        memotemp.ReceiveTime = Mid(strRecvData(2), 1, 4) & "년" & _
                                               Mid(strRecvData(2), 5, 2) & "월" & _
                                               Mid(strRecvData(2), 7, 2) & "일 " & _
                                               Mid(strRecvData(2), 9, 2) & "시" & _
                                               Mid(strRecvData(2), 11, 2) & "분" & _
                                               Mid(strRecvData(2), 13, 2) & "초"
                        memotemp.MemoData = strRecvData(3)
                        memotemp.ReadCheck = CInt(strRecvData(4))
                        memotemp.SenderName = strRecvData(5)
                        memotemp.SenderChk = CInt(strRecvData(6))
                        memotemp.ReceiverID = strRecvData(7)
                        memotemp.ReceiverName = strRecvData(8)
                        memotemp.PersonCnt = CInt(strRecvData(9))

                        ' GroupName lists every recipient with a read or unread tag, and the first
                        ' one uses the memo's own flag.
                        If (memotemp.ReadCheck = 0) Then
                            memotemp.GroupName = strRecvData(8) & " (확인안함)"
                        Else
                            memotemp.GroupName = strRecvData(8) & " (확인)"
                        End If

                        If (CDbl(strRecvData(9)) > 0) Then  '받는 사람 복수
                            ' The office code sits after n four-field recipient blocks. For n = 1
                            ' it is at index 14, while the one additional name is at 12 and its
                            ' flag at 13.
                            memotemp.OfficeCode = strRecvData(CInt(10 + 4 * CDbl(strRecvData(9))))
                            memotemp.ReceiverName = strRecvData(8) & " 외 " & strRecvData(9) & "명"
                            For iperson = 0 To CInt(CDbl(strRecvData(9)) - 1)
                                memotemp.GroupName = memotemp.GroupName & ", " & strRecvData(12 + iperson * 4)
                                If (CInt(strRecvData(13 + iperson * 4)) = 0) Then
                                    memotemp.GroupName = memotemp.GroupName & " (확인안함)"
                                Else
                                    memotemp.GroupName = memotemp.GroupName & " (확인)"
                                End If
                            Next
                        Else
                            ' With no additional recipients, the office code is at index 10.
                            memotemp.OfficeCode = strRecvData(10)
                        End If

                        If (memotemp.ReadCheck = 0) Then
                            lvtemp = New Windows.Forms.ListViewItem("확인안함")
                        Else
                            lvtemp = New Windows.Forms.ListViewItem("확인")
                        End If

                        lvtemp.SubItems.Add(memotemp.SenderName)
                        lvtemp.SubItems.Add(memotemp.ReceiverName)

                        ' The preview is the trimmed first line of the body, split into lines by
                        ' the hidden rich text box.
                        Form_MemoBox.TempRichTextBox.Text = strRecvData(3)
                        showtext = Trim(Form_MemoBox.TempRichTextBox.Lines(0))

                        lvtemp.SubItems.Add(showtext)
                        lvtemp.SubItems.Add(memotemp.ReceiveTime)
                        lvtemp.Tag = memotemp

                        ' The row is shown only when MemoIndex is 0, but the shared list still
                        ' receives it.
                        If (Form_MemoBox.MemoIndex = 0) Then
                            .ListView.Items.Add(lvtemp)
                        End If

                        ' Uses the same unread/read styling as the received box: black with image
                        ' 9, or grey with image 10, with per-subitem colours enabled.
                        If (memotemp.ReadCheck = 0) Then
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.ForeColor = Color.Black
                            lvtemp.ImageIndex = 9
                            lvtemp.Font = New Font("굴림", 9)
                            lvtemp.SubItems(0).ForeColor = Color.Black
                            lvtemp.SubItems(1).ForeColor = Color.Black
                            lvtemp.SubItems(2).ForeColor = Color.Black
                            lvtemp.SubItems(3).ForeColor = Color.Black
                            lvtemp.SubItems(4).ForeColor = Color.Black
                        Else
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.ImageIndex = 10
                            lvtemp.Font = New Font("굴림", 9)
                            lvtemp.SubItems(0).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(1).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(2).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(3).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(4).ForeColor = Color.FromArgb(150, 150, 150)
                        End If

                        lvtemp.Tag = memotemp
                        ' The row is counted in case "4" whether or not it was displayed.
                        ReceiveMemoList.Add(lvtemp)

                    Case "2", "3"
                        .ListView.Items.Clear()
                        .ListView.EndUpdate()

                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""

                        .RichTextBox.Text = ""
                        ReceiveMemoList.Clear()
                        ' Shows the empty storage box message after the view and the shared list
                        ' are cleared.
                        .LabelInfo.Text = "쪽지 보관함에 쪽지가 없습니다."
                    Case "4"
                        ' The count is taken from the shared list built since the last "0".
                        If (ReceiveMemoList.Count > 0) Then
                            .LabelInfo.Text = "쪽지 보관함에 " & ReceiveMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                        Else
                            .LabelInfo.Text = "쪽지 보관함에 쪽지가 없습니다."
                        End If

                        ' Because of this assignment just before the test, the descending sort on
                        ' the time column is the only one used.
                        .ListView.Tag = True

                        If .ListView.Tag = True Then
                            .ListView.ListViewItemSorter = _
                                   New ListViewItemComparer(4, ListViewItemComparer.ColumnType.String, SortOrder.Descending)

                        Else
                            .ListView.ListViewItemSorter = _
                                New ListViewItemComparer(4, ListViewItemComparer.ColumnType.String, SortOrder.Ascending)
                        End If

                        ' Closes the BeginUpdate from case "0" after the sort is set.
                        .ListView.EndUpdate()
                End Select
            End With
        Catch ex As Exception
            ' An error in any reply is shown with the exception text, and processing of that reply
            ' stops.
            ShowMessageBox(Me, "evvilin 메신저", "쪽지 보관함 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fills the sent-memo box with the same reply protocol as the other two boxes, but with a
    ''' different field layout. The recipient count comes before the receiver id and name, and the
    ''' second column shows the sender name with the additional-recipient count. A fifth column
    ''' marks memos whose body contains ChrW(3). Rows go to SendMemoList, and case "4" sorts by the
    ''' time in column 3 instead of column 4.
    ''' </summary>
    Private Sub ResultSendMemoBox(ByVal ResultCode As String, ByVal Data As String)

        ' Fields are separated by ChrW(2) as in the received box, but their order after index 6 is
        ' different.
        Dim strRecvData() As String = Split(Data, ChrW(2))
        Dim lvtemp As ListViewItem = Nothing
        Dim memotemp As New MemoInfoType
        Dim memodata As String = ""
        Dim tempinfo() As String = Nothing

        Dim iperson As Integer = 0

        Try
            With Form_MemoBox
                Select Case ResultCode
                    Case "0"
                        ' DoEvents lets pending window messages run before the list is cleared and
                        ' painting is suspended.
                        Application.DoEvents()
                        .ListView.BeginUpdate()
                        .ListView.Items.Clear()


                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""

                        .RichTextBox.Text = ""
                        ' SendMemoList is emptied so the count in case "4" covers only this batch.
                        SendMemoList.Clear()


                    Case "1"

                        memotemp.GuID = strRecvData(0)
                        memotemp.SenderID = strRecvData(1)
                        memotemp.ReceiveTime = Mid(strRecvData(2), 1, 4) & "년" & _
                                               Mid(strRecvData(2), 5, 2) & "월" & _
                                               Mid(strRecvData(2), 7, 2) & "일 " & _
                                               Mid(strRecvData(2), 9, 2) & "시" & _
                                               Mid(strRecvData(2), 11, 2) & "분" & _
                                               Mid(strRecvData(2), 13, 2) & "초"
                        memotemp.MemoData = strRecvData(3)
                        memotemp.ReadCheck = CInt(strRecvData(4))
                        memotemp.SenderName = strRecvData(5)
                        memotemp.SenderChk = CInt(strRecvData(6))
                        ' In the sent layout, 7 is the additional-recipient count, 8 the receiver
                        ' id and 9 the receiver name. Recipient blocks still start at 10, with
                        ' names at 12 + 4i and flags at 13 + 4i.
                        memotemp.PersonCnt = CInt(strRecvData(7))
                        memotemp.ReceiverID = strRecvData(8)
                        memotemp.ReceiverName = strRecvData(9)

                        ' GroupName here starts from field 5, the name shown in the second column,
                        ' tagged by the memo's own read flag.
                        If (memotemp.ReadCheck = 0) Then
                            memotemp.GroupName = strRecvData(5) & " (확인안함)"
                        Else
                            memotemp.GroupName = strRecvData(5) & " (확인)"
                        End If

                        If (CInt(strRecvData(7)) > 0) Then  '받는 사람 복수
                            ' The office code follows n four-field blocks at 10 + 4n. With n = 3
                            ' it is at index 22, after names at 12, 16 and 20.
                            memotemp.OfficeCode = strRecvData(10 + 4 * CInt(strRecvData(7)))
                            ' The second column shows field 5 plus "and n others", because
                            ' SenderName is what gets added to the row below.
                            memotemp.SenderName = strRecvData(5) & " 외 " & strRecvData(7) & "명"
                            For iperson = 0 To CInt(strRecvData(7)) - 1
                                memotemp.GroupName = memotemp.GroupName & ", " & strRecvData(12 + iperson * 4)
                                If (CInt(strRecvData(13 + iperson * 4)) = 0) Then
                                    memotemp.GroupName = memotemp.GroupName & " (확인안함)"
                                Else
                                    memotemp.GroupName = memotemp.GroupName & " (확인)"
                                End If
                            Next
                        Else
                            ' Without additional recipients, the office code is read from index 10,
                            ' directly after the receiver name.
                            memotemp.OfficeCode = strRecvData(10)
                        End If

                        If (memotemp.ReadCheck = 0) Then
                            lvtemp = New Windows.Forms.ListViewItem("확인안함")
                        Else
                            lvtemp = New Windows.Forms.ListViewItem("확인")
                        End If

                        ' Column order in this box is read state, name, preview, time, mark, which
                        ' is why the sort key in case "4" is column 3.
                        lvtemp.SubItems.Add(memotemp.SenderName)

                        Dim tempStr As String
                        ' The hidden rich text box only splits the body into lines, and the
                        ' trimmed first line becomes the preview.
                        Form_MemoBox.TempRichTextBox.Text = strRecvData(3)
                        tempStr = Trim(Form_MemoBox.TempRichTextBox.Lines(0))

                        lvtemp.SubItems.Add(tempStr)

                        lvtemp.SubItems.Add(memotemp.ReceiveTime)

                        ' UBound(info) > 0 exactly when the body contains at least one ChrW(3),
                        ' and that selects the mark below.
                        Dim info() As String = Split(strRecvData(3), ChrW(3))

                        ' When field 5 is ChrW(3), the mark column stays empty even if the body
                        ' contains the separator. Every branch turns off UseItemStyleForSubItems
                        ' and gives column 4 the Marlett font, so the "b" is drawn as a Marlett
                        ' glyph rather than as a letter.
                        If (strRecvData(5) = ChrW(3)) Then
                            lvtemp.SubItems.Add("")
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.SubItems(4).Font = New Font("Marlett", 10)
                        Else
                            If (UBound(info) > 0) Then
                                lvtemp.SubItems.Add("b")
                                lvtemp.UseItemStyleForSubItems = False
                                lvtemp.SubItems(4).Font = New Font("Marlett", 10)
                            Else
                                lvtemp.SubItems.Add("")
                                lvtemp.UseItemStyleForSubItems = False
                                lvtemp.SubItems(4).Font = New Font("Marlett", 10)
                            End If
                        End If

                        ' The row is shown only when MemoIndex is 0, but SendMemoList gets it
                        ' regardless.
                        If (Form_MemoBox.MemoIndex = 0) Then
                            .ListView.Items.Add(lvtemp)
                        End If

                        ' Unread rows are black with image 9 and read rows grey (150,150,150) with
                        ' image 10. The subitem colours are set one by one because item styling is
                        ' off.
                        If (memotemp.ReadCheck = 0) Then
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.ForeColor = Color.Black
                            lvtemp.ImageIndex = 9
                            lvtemp.Font = New Font("굴림", 9)
                            lvtemp.SubItems(0).ForeColor = Color.Black
                            lvtemp.SubItems(1).ForeColor = Color.Black
                            lvtemp.SubItems(2).ForeColor = Color.Black
                            lvtemp.SubItems(3).ForeColor = Color.Black
                            lvtemp.SubItems(4).ForeColor = Color.Black
                        Else
                            lvtemp.UseItemStyleForSubItems = False
                            lvtemp.ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.ImageIndex = 10
                            lvtemp.Font = New Font("굴림", 9)
                            lvtemp.SubItems(0).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(1).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(2).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(3).ForeColor = Color.FromArgb(150, 150, 150)
                            lvtemp.SubItems(4).ForeColor = Color.FromArgb(150, 150, 150)
                        End If

                        lvtemp.Tag = memotemp
                        ' SendMemoList holds every row of the batch, shown or not.
                        SendMemoList.Add(lvtemp)

                    Case "2", "3"
                        .ListView.Items.Clear()
                        .ListView.EndUpdate()

                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""

                        .RichTextBox.Text = ""
                        SendMemoList.Clear()
                        .LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                    Case "4"

                        ' Tag is set to True before the test, so the descending branch always
                        ' runs.
                        .ListView.Tag = True

                        If (SendMemoList.Count > 0) Then
                            .LabelInfo.Text = "보낸 쪽지함에 " & SendMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                        Else
                            .LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                        End If

                        If .ListView.Tag = True Then
                            ' Column 3 is the formatted time in this box, so descending string
                            ' order lists the newest sent memo first.
                            .ListView.ListViewItemSorter = _
                            New ListViewItemComparer(3, ListViewItemComparer.ColumnType.String, SortOrder.Descending)

                        Else
                            .ListView.ListViewItemSorter = _
                            New ListViewItemComparer(3, ListViewItemComparer.ColumnType.String, SortOrder.Ascending)
                        End If


                        ' Ends the update begun in case "0".
                        .ListView.EndUpdate()
                End Select
            End With

        Catch ex As Exception
            ' Reports a failure in any sent-box reply together with the exception text.
            ShowMessageBox(Me, "evvilin 메신저", "보낸 쪽지함 정보 처리 중 오류가 발생 했습니다.", ex.ToString, True)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Handles a participant leaving a group chat, where field 0 is the user id and field 1 the
    ''' chat's guid. It finds the open chat window with that guid, blanks the user's slot in
    ''' DialogUserList, lowers the count and posts a notice. When at most one participant is left,
    ''' the window's input controls are disabled and the chat is removed from UserDialogList. Only
    ''' ResultCode "1" does anything.
    ''' </summary>
    Private Sub ResultMultiDialogExit(ByVal ResultCode As String, ByVal Data As String)

        Dim tempDialog As Form_Dialog
        Dim tempNode As TreeNode = Nothing
        Dim tempuserguid As String = Nothing
        Dim strRecvData() As String = Split(Data, ChrW(2))

        Select Case ResultCode

            Case "1"

                Try

                    ' At most one dialog is changed. Exit For leaves the loop as soon as the user
                    ' is found, which also stops the enumeration right after UserDialogList.Remove
                    ' changes the collection.
                    For Each tempDialog In UserDialogList.Values

                        If tempDialog.DialogGuid = strRecvData(1) Then

                            ' A user id that is not in the dialog's list leaves the dialog
                            ' untouched. A repeated leave for the same user therefore changes
                            ' nothing once the slot is blank.
                            If Array.IndexOf(tempDialog.DialogUserList, strRecvData(0)) > -1 Then

                                Dim tempUserinfo As UserInfoType = GetUserInfo(strRecvData(0))
                                ' The slot is set to an empty string rather than removed, so the
                                ' array keeps its length and the other users keep their positions.
                                tempDialog.DialogUserList(Array.IndexOf(tempDialog.DialogUserList, strRecvData(0))) = ""
                                tempDialog.DialogUserCount -= 1

                                ' The notice shows the position and login name, and adds the
                                ' nickname in parentheses only when it is not empty.
                                If tempUserinfo.NickName.Length > 0 Then
                                    tempDialog.OutternalDisplayMessage("", "[" & tempUserinfo.Position & "] " & tempUserinfo.LoginName & " (" & tempUserinfo.NickName &
                                                                       ") 님이 대화방을 나갔습니다.", New Font("굴림", 9), 0, 1)
                                Else
                                    tempDialog.OutternalDisplayMessage("", "[" & tempUserinfo.Position & "] " & tempUserinfo.LoginName & " 님이 대화방을 나갔습니다.", New Font("굴림", 9), 0, 1)
                                End If

                                ' The count is checked after the decrement. From 3, one leave
                                ' gives 2 and a notice naming 2 participants. From 2, it gives 1,
                                ' which posts the empty-chat notice and locks the window.
                                If tempDialog.DialogUserCount > 1 Then
                                    tempDialog.OutternalDisplayMessage("", "현재 " & tempDialog.DialogUserCount & " 명이 대화에 참여중 입니다.", New Font("굴림", 9), 0, 1)
                                Else

                                    tempDialog.OutternalDisplayMessage("", "현재 대화에 참여중인 인원이 없습니다.", New Font("굴림", 9), 0, 1)

                                    ' Hides the input box and disables the font, invite, file and
                                    ' background controls and menu items. The window stays
                                    ' readable but can no longer send.
                                    tempDialog.TextBox.Visible = False
                                    tempDialog.Panel3.BackColor = Color.Gainsboro
                                    tempDialog.Panel3.Enabled = False
                                    tempDialog.PictureBox_글꼴.Enabled = False
                                    tempDialog.PictureBox_초대.Enabled = False
                                    tempDialog.PictureBox_파일.Enabled = False
                                    tempDialog.PictureBox_배경.Enabled = False
                                    tempDialog.LinkLabel_글꼴.Enabled = False
                                    tempDialog.LinkLabel_초대.Enabled = False
                                    tempDialog.LinkLabel_파일.Enabled = False
                                    tempDialog.LinkLabel_배경.Enabled = False
                                    tempDialog.MainMenu_초대하기.Enabled = False
                                    tempDialog.MainMenu_파일보내기.Enabled = False


                                End If

                                ' Uses the same threshold as the lock above, so every locked
                                ' dialog is also dropped from UserDialogList and no later leave
                                ' message will find it.
                                If tempDialog.DialogUserCount <= 1 Then
                                    UserDialogList.Remove(tempDialog.DialogGuid)
                                End If

                                Exit For
                            End If

                        End If

                    Next
                Catch ex As Exception

                    ' Reports the failure with the exception text and leaves the method. Changes
                    ' made before the error stay in place.
                    ShowMessageBox(Me, "evvilin 메신저", "다중 대화방 나감 처리 중 오류가 발생 했습니다.", ex.ToString, True)
                    Exit Sub

                End Try

        End Select

    End Sub
#End Region

End Class
