Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------
    '- 사용자 폼 닫기
    '---------------------------------------------------------------------
    Private Sub MemoBox_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ReduceMemory()
        Me.Dispose()
    End Sub

    '---------------------------------------------------------------------
    '- 키가 눌러졌을때
    '---------------------------------------------------------------------
    Private Sub Form_MemoBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    '---------------------------------------------------------------------
    '- 사용자 화면 로드시
    '---------------------------------------------------------------------
    Private Sub MemoBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window takes its always-on-top state from the shared setting, and the menu check
        ' mirrors it, so the two start in agreement.
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        MenuItem_항상위.Checked = Me.TopMost

        ' Both shared memo lists are emptied on every load, even when DisplayType is 4 and no
        ' request goes out below.
        ReceiveMemoList.Clear()
        SendMemoList.Clear()

        ''-------------------------------------
        Label_Title.Parent = PictureBox_Title
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.main_title_left, False)


        Icon1.Region = GetRegion(Icon1.Image, False)
        Icon2.Region = GetRegion(Icon2.Image, True)
        Icon3.Region = GetRegion(Icon3.Image, True)
        Icon4.Region = GetRegion(Icon4.Image, True)
        Icon5.Region = GetRegion(Icon5.Image, True)

        ' Reparenting the four caption labels to MiddleBar makes them child controls of the bar.
        ' They now draw inside it, and their locations are read relative to it.
        Me.LabelSender.Parent = MiddleBar
        Me.LabelReceiveTime.Parent = MiddleBar
        Me.SenderLabel.Parent = MiddleBar
        Me.ReceiveTimeLabel.Parent = MiddleBar


        Me.TreeView.Nodes.Clear()

        '대메뉴
        Dim RootNode As TreeNode
        Dim ChildNode As TreeNode
        ' The roots start with image 1, the same image the collapse handler uses. The ExpandAll
        ' call below raises AfterExpand for each root, which switches them to image 0.
        RootNode = Me.TreeView.Nodes.Add("쪽지함")
        RootNode.SelectedImageIndex = 1
        RootNode.ImageIndex = 1

        '소메뉴
        ChildNode = RootNode.Nodes.Add("받은 쪽지함")
        ChildNode.SelectedImageIndex = 2
        ChildNode.ImageIndex = 2
        ChildNode = RootNode.Nodes.Add("보낸 쪽지함")
        ChildNode.SelectedImageIndex = 2
        ChildNode.ImageIndex = 2
        ChildNode = RootNode.Nodes.Add("쪽지 보관함")
        ChildNode.SelectedImageIndex = 2
        ChildNode.ImageIndex = 2

        '대메뉴
        RootNode = Me.TreeView.Nodes.Add("대화함")
        RootNode.SelectedImageIndex = 1
        RootNode.ImageIndex = 1

        '소메뉴
        ChildNode = RootNode.Nodes.Add("보관된 대화함")
        ChildNode.SelectedImageIndex = 3
        ChildNode.ImageIndex = 3

        ' Expanding everything fires TreeView_AfterExpand, so the roots show the open-folder index
        ' 0 once the form appears.
        Me.TreeView.ExpandAll()
        Me.ComboBox.SelectedIndex = Me.MemoIndex
        ' A DisplayType of 4 skips all of this: no default folder, no column setup and no server
        ' request.
        If DisplayType <> 4 Then
            '- 기본설정
            Me.TreeView.SelectedNode = Me.TreeView.Nodes(0).Nodes(0)
            Me.DisplayType = 1
            ' This assumes the ListView already has at least five columns. With fewer, indexing
            ' throws and the rest of Load is skipped.
            Me.ListView.Columns(0).Text = "확인"
            Me.ListView.Columns(1).Text = "보낸사람"
            Me.ListView.Columns(2).Text = "받는사람"
            Me.ListView.Columns(3).Text = "내용"
            Me.ListView.Columns(4).Text = "받은일자"
            ' The detail pane is cleared so no earlier memo shows before the user picks one.
            Me.LabelSender.Text = ""
            Me.LabelReceiveTime.Text = ""
            Me.SenderLabel.Text = ""
            Me.ReceiveTimeLabel.Text = ""
            Me.RichTextBox.Text = ""
            '-------------------------------------
            '- 쪽지 데이터 요청
            '- 요청: BA + Chr(2) + "구분자(0:전체, 1:내용, 2:보낸사람)" + Chr(2) + "검색어"
            '- 응답: BA + Chr(2) + "구분자(0:전체, 1:내용, 2:보낸사람)" + Chr(2) + "검색어" + Chr(2) + ...쪽지데이터
            '-------------------------------------

            Dim sMsg As String = "BA" + Chr(2) + _
                                Me.ComboBox.SelectedIndex.ToString + Chr(2) + _
                                Me.SearchText.Text.ToString
            Form_Main.Socket.SendData(sMsg)

            ' The widths add up to 585 pixels across the five columns.
            Me.ListView.Columns(0).Width = 60
            Me.ListView.Columns(1).Width = 100
            Me.ListView.Columns(2).Width = 100
            Me.ListView.Columns(3).Width = 175
            Me.ListView.Columns(4).Width = 150
        End If


    End Sub

    Private Sub TreeView_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles TreeView.AfterCollapse
        ' A collapsed node gets image 1 and an expanded one gets image 0, for both normal and
        ' selected states. Leaf folders keep the 2 or 3 set on load.
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub
    Private Sub TreeView_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub ListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView.ColumnClick
        ' One Tag flag is shared by every column, so each click flips the direction, even when it
        ' lands on a different column. Every column, including the date column, is compared as a
        ' string.
        Me.ListView.Tag = Not Me.ListView.Tag
        '- Set the ListViewItemSorter property to a new ListViewItemComparer 
        '- object. Setting this property immediately sorts the 
        '- ListView using the ListViewItemComparer object.
        If Me.ListView.Tag = True Then
            Me.ListView.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewItemComparer.ColumnType.STRING, SortOrder.Descending)
        Else
            Me.ListView.ListViewItemSorter = New ListViewItemComparer(e.Column, ListViewItemComparer.ColumnType.STRING, SortOrder.Ascending)
        End If
    End Sub

    Private Sub ListView_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView.ItemSelectionChanged
        Dim sMsg As String

        '-------------------------------------
        '- 사용자정보
        Dim MemoInfo As MemoInfoType
        Dim MemoDataComp As String()

        '- 사용자정보
        Dim UserInfo As UserInfoType = Nothing
        '-------------------------------------
        Try

            ' Deselection also raises this event. It only clears the tooltips and leaves the
            ' detail pane showing the last memo.
            If e.IsSelected = False Then
                Me.ToolTip2.RemoveAll()
                Exit Sub
            End If
            '-------------------------------------
            '- 쪽지 받은 메모 리스트의 Item이 선택되었을때
            '-------------------------------------
            If DisplayType = 1 Then
                ' The handler reads e.Item, the row whose selection just changed, so each newly
                ' selected row is shown and marked in turn.
                Dim ListViewItem As ListViewItem = e.Item
                MemoInfo = CType(ListViewItem.Tag, MemoInfoType)

                Me.LabelSender.Text = "받은사람"
                Me.LabelReceiveTime.Text = "받은일자"

                ' A positive PersonCnt means a group memo, so the group name is shown. The tooltip
                ' splits it on ", ", so "A, B" shows as two lines.
                If MemoInfo.PersonCnt > 0 Then
                    Me.SenderLabel.Text = MemoInfo.GroupName
                    Me.ToolTip2.SetToolTip(Me.SenderLabel, Replace(MemoInfo.GroupName, ", ", vbNewLine))
                Else
                    Me.SenderLabel.Text = MemoInfo.ReceiverName
                    Me.ToolTip2.SetToolTip(Me.SenderLabel, MemoInfo.ReceiverName)
                End If

                Me.ReceiveTimeLabel.Text = MemoInfo.ReceiveTime
                Me.RichTextBox.Font = MemoInfo.FontInfo
                Me.RichTextBox.ForeColor = MemoInfo.FontColor


                ' Only the text before the first Chr(3) is displayed; any later parts of MemoData
                ' are not shown here.
                MemoDataComp = Split(MemoInfo.MemoData, Chr(3))
                Me.RichTextBox.Text = MemoDataComp(0)

                '-------------------------------------
                '- 쪽지확인
                If MemoInfo.ReadCheck = 0 Then
                    '- 쪽지확인 (읽음처리)
                    '- 요청: AW+쪽지번호
                    '- 응답: AA+사원번호
                    '- * 받은사람의 사원번호임
                    sMsg = "AW" + MemoInfo.GuID
                    Form_Main.Socket.SendData(sMsg)
                    Form_Main.Socket.SendData("AA" + MyInfo.EmpSeqNo)
                    ' The changed MemoInfo is stored back in Tag along with the new text and
                    ' image. A later selection of this row then finds ReadCheck 1 and sends
                    ' nothing again.
                    MemoInfo.ReadCheck = 1

                    ListViewItem.Text = "확인"
                    ListViewItem.ImageIndex = 10

                    ListViewItem.Tag = MemoInfo

                End If
                ' Graying runs on every selection in this mode, read or not. SubItems(0) is the
                ' row's own text cell, so all five columns turn RGB 150,150,150.
                ListViewItem.ForeColor = Color.FromArgb(150, 150, 150) '- 확인된 쪽지는 회색으로 반전 변경

                ListViewItem.SubItems(0).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(1).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(2).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(3).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(4).ForeColor = Color.FromArgb(150, 150, 150)


                Exit Sub
            End If

            '-------------------------------------
            '- 쪽지 보낸 메모 리스트의 Item이 선택되었을때
            '-------------------------------------
            If DisplayType = 2 Then
                Dim ListViewItem As ListViewItem = e.Item
                MemoInfo = CType(ListViewItem.Tag, MemoInfoType)

                ' For sent memos the captions become recipient and sent date. A single-recipient
                ' memo shows SenderName, unlike the received and archive branches, which show
                ' ReceiverName.
                Me.LabelSender.Text = "받는사람"
                Me.LabelReceiveTime.Text = "보낸일자"

                If MemoInfo.PersonCnt > 0 Then
                    Me.SenderLabel.Text = MemoInfo.GroupName
                    Me.ToolTip2.SetToolTip(Me.SenderLabel, Replace(MemoInfo.GroupName, ", ", vbNewLine))
                Else
                    Me.SenderLabel.Text = MemoInfo.SenderName
                    Me.ToolTip2.SetToolTip(Me.SenderLabel, MemoInfo.SenderName)
                End If

                Me.ReceiveTimeLabel.Text = MemoInfo.ReceiveTime
                Me.RichTextBox.Font = MemoInfo.FontInfo
                Me.RichTextBox.ForeColor = MemoInfo.FontColor

                MemoDataComp = Split(MemoInfo.MemoData, Chr(3))
                Me.RichTextBox.Text = MemoDataComp(0)
                Exit Sub
            End If


            '-------------------------------------
            '- 쪽지 보관함
            '-------------------------------------
            If DisplayType = 5 Then
                ' The archive branch repeats the received branch's display and graying but never
                ' sends a read message or changes ReadCheck.
                Dim ListViewItem As ListViewItem = e.Item
                MemoInfo = CType(ListViewItem.Tag, MemoInfoType)

                Me.LabelSender.Text = "받은사람"
                Me.LabelReceiveTime.Text = "받은일자"

                If MemoInfo.PersonCnt > 0 Then
                    Me.SenderLabel.Text = MemoInfo.GroupName
                    Me.ToolTip2.SetToolTip(Me.SenderLabel, Replace(MemoInfo.GroupName, ", ", vbNewLine))
                Else
                    Me.SenderLabel.Text = MemoInfo.ReceiverName
                    Me.ToolTip2.SetToolTip(Me.SenderLabel, MemoInfo.ReceiverName)
                End If
                Me.ReceiveTimeLabel.Text = MemoInfo.ReceiveTime
                Me.RichTextBox.Font = MemoInfo.FontInfo
                Me.RichTextBox.ForeColor = MemoInfo.FontColor

                MemoDataComp = Split(MemoInfo.MemoData, Chr(3))
                Me.RichTextBox.Text = MemoDataComp(0)

                ListViewItem.ForeColor = Color.FromArgb(150, 150, 150) '- 확인된 쪽지는 회색으로 반전 변경
                ListViewItem.SubItems(0).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(1).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(2).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(3).ForeColor = Color.FromArgb(150, 150, 150)
                ListViewItem.SubItems(4).ForeColor = Color.FromArgb(150, 150, 150)
                Exit Sub
            End If

        Catch
        End Try

    End Sub

    Private Sub ListView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView.KeyDown
        ' With Ctrl held, every row is selected in turn. Each assignment raises
        ' ItemSelectionChanged for that row, so each received row is marked read.
        If e.KeyCode = Keys.A Then
            If e.Control = True Then
                '- Ctrl + A가 입력되면 전체선택
                Dim mItem As ListViewItem
                For Each mItem In Me.ListView.Items
                    mItem.Selected = True
                Next
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            '- Delete선택
            Icon4_Click(sender, e)
        End If
    End Sub

    Private Sub Icon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon1.Click
        '- 쪽지 보내기
        ShowMemoSend("", "", "", "0")
    End Sub

    Private Sub Icon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon2.Click
        Dim MemoInfo As MemoInfoType

        Try
            Dim ListViewItem As ListViewItem

            '-------------------------------------
            '- 쪽지 받은 목록
            If DisplayType = 1 Then
                '- 쪽지 받은 목록(TAG에 받은 쪽지 데이터 타입을 붙여놓음)
                '- ListView에서 선택된 ROW를 확인
                ListViewItem = Me.ListView.SelectedItems(0)

                If Not ListViewItem Is Nothing Then
                    '- 해당 ListViewItem에서 TAG에 붙여놓은 MemoInfo Type을 얻어와 변수에 할당
                    MemoInfo = CType(ListViewItem.Tag, MemoInfoType)
                    '-------------------------------------
                    '- 제한사항 검사

                    '- 발신자 정보가 없으면
                    If MemoInfo.SenderChk < 0 Then
                        ShowMessageBox(Me, "사내 알리미", "퇴사하신 분은 회신할 수 없습니다.", "", True)
                        Exit Sub
                    End If

                    '- 발신자정보가 자신이면
                    If MemoInfo.SenderID = MyInfo.LoginID Then
                        ShowMessageBox(Me, "사내 알리미", "내 자신에게는 회신할 수 없습니다.", "", True)
                        Exit Sub
                    End If

                    ' The whole MemoData is passed on, including any parts after Chr(3) that the
                    ' detail pane hides.
                    ShowMemoSend(MemoInfo.SenderID, MemoInfo.SenderName, MemoInfo.MemoData, "1")
                    Exit Sub
                End If

            Else
                Exit Sub
            End If

        Catch
        End Try

    End Sub

End Class
