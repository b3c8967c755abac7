Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 자신의 로그인 상태를 변경시키는 프로세스
    ''' </summary>
    ''' <param name="State">변경할 상태</param>
    Public Sub MyStateProcess(ByVal State As Integer, Optional ByVal Wait As Boolean = False)

        ' The tray icon is made visible before the Try, so it appears even if a later step throws.
        ' Every other step sits inside a Try whose empty Catch ends the update silently at
        ' whatever step raised the error.
        TrayIcon.Visible = True

        Try
            ' A State of 0 is stored as 1, so LoginState is never 0 after this line. For example,
            ' MyStateProcess(0) shows the 온라인 state and sends nothing, while MyStateProcess(3)
            ' stores 3 and sends "AE3". A value outside 0 to 6 is stored as given, but no Case
            ' below matches it, so all menu items stay cleared and the label and icon keep their
            ' old values.
            MyInfo.LoginState = IIf(State = 0, 1, State)
            ' TimerWaitFlag is cleared unless the caller passes Wait=True, which leaves the flag
            ' as it was.
            If Wait = False Then TimerWaitFlag = False

            ' All eighteen items are cleared first, so each Case below only has to check its own
            ' item in each set.
            MainMenu_온라인.Checked = False
            MainMenu_자리비움.Checked = False
            MainMenu_다른작업중.Checked = False
            MainMenu_통화중.Checked = False
            MainMenu_회의중.Checked = False
            MainMenu_외근중.Checked = False
            MiniPopupMenu_온라인.Checked = False
            MiniPopupMenu_자리비움.Checked = False
            MiniPopupMenu_다른작업중.Checked = False
            MiniPopupMenu_통화중.Checked = False
            MiniPopupMenu_회의중.Checked = False
            MiniPopupMenu_외근중.Checked = False
            TrayPopupMenu_온라인.Checked = False
            TrayPopupMenu_자리비움.Checked = False
            TrayPopupMenu_다른작업중.Checked = False
            TrayPopupMenu_통화중.Checked = False
            TrayPopupMenu_회의중.Checked = False
            TrayPopupMenu_외근중.Checked = False

            ' Each Case does the same steps for its state: it checks its item in all three menu
            ' sets, rebuilds MyName, swaps the tray icon and tooltip, then copies the choice into
            ' the MainMenu_ items of every open Form_Dialog in UserDialogList.
            Select Case MyInfo.LoginState
                Case 1
                    MainMenu_온라인.Checked = True
                    MiniPopupMenu_온라인.Checked = True
                    TrayPopupMenu_온라인.Checked = True
                    Me.MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (온라인)"
                    Me.TrayIcon.Icon = Resource_Messenger.온라인아이콘
                    TrayIcon.Text = "메디통 메신저 - 온라인 상태입니다."
                    ' The dialogs' own six items were not cleared above, so each one is set here
                    ' explicitly, to true for the current state and false for the rest.
                    For Each Item As Form_Dialog In UserDialogList.Values
                        With Item
                            .MainMenu_온라인.Checked = True
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next
                Case 2
                    MainMenu_자리비움.Checked = True
                    MiniPopupMenu_자리비움.Checked = True
                    TrayPopupMenu_자리비움.Checked = True
                    Me.MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (자리비움)"
                    Me.TrayIcon.Icon = Resource_Messenger.자리비움아이콘
                    Me.TrayIcon.Text = "메디통 메신저 - 자리비움 상태입니다."
                    For Each Item As Form_Dialog In UserDialogList.Values
                        With Item
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = True
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next
                Case 3
                    MainMenu_다른작업중.Checked = True
                    MiniPopupMenu_다른작업중.Checked = True
                    TrayPopupMenu_다른작업중.Checked = True
                    Me.MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (다른 작업 중)"
                    Me.TrayIcon.Icon = Resource_Messenger.다른작업중아이콘
                    Me.TrayIcon.Text = "메디통 메신저 - 다른 작업 중 상태입니다."
                    For Each Item As Form_Dialog In UserDialogList.Values
                        With Item
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = True
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next

                Case 4
                    MainMenu_통화중.Checked = True
                    MiniPopupMenu_통화중.Checked = True
                    TrayPopupMenu_통화중.Checked = True
                    Me.MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (통화 중)"
                    Me.TrayIcon.Icon = Resource_Messenger.통화중아이콘
                    Me.TrayIcon.Text = "메디통 메신저 - 통화 중 상태입니다."
                    For Each Item As Form_Dialog In UserDialogList.Values
                        With Item
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = True
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next
                Case 5
                    MainMenu_회의중.Checked = True
                    MiniPopupMenu_회의중.Checked = True
                    TrayPopupMenu_회의중.Checked = True
                    Me.MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (회의 중)"
                    Me.TrayIcon.Icon = Resource_Messenger.회의중아이콘
                    Me.TrayIcon.Text = "메디통 메신저 - 회의 중 상태입니다."
                    For Each Item As Form_Dialog In UserDialogList.Values
                        With Item
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = True
                            .MainMenu_외근중.Checked = False
                        End With
                    Next
                Case 6
                    MainMenu_외근중.Checked = True
                    MiniPopupMenu_외근중.Checked = True
                    TrayPopupMenu_외근중.Checked = True
                    Me.MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (외근 중)"
                    Me.TrayIcon.Icon = Resource_Messenger.외근중아이콘
                    Me.TrayIcon.Text = "메디통 메신저 - 외근 중 상태입니다."
                    For Each Item As Form_Dialog In UserDialogList.Values
                        With Item
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = True
                        End With
                    Next
            End Select

            ' This test uses the caller's State, not the normalized LoginState, so only an
            ' explicit nonzero request reaches the server. The message is "AE" followed by the
            ' number, for example 5 gives "AE5".
            If State <> 0 Then
                Dim SendMessage As String = ("AE" & State.ToString)
                Me.Socket.SendData(SendMessage)
            End If

            ' MyState is reused as scratch text. In each dialog it first holds the partner's state
            ' label, then the user's own state label.
            Dim MyState As String
            ' A second pass over the dialogs refreshes their banner area. DialogType 0 shows the
            ' partner's state and the user's own state. DialogType 1 shows only the user's own
            ' state. Dialogs of any other type are left unchanged.
            For Each Item As Form_Dialog In UserDialogList.Values
                If Item.DialogType = 0 Then
                    ' The partner is looked up by DestinationID through Module_Main.GetUserInfo.
                    ' The banner therefore shows the partner state that module currently holds,
                    ' not anything passed into this call.
                    Dim UserInfo As UserInfoType = Module_Main.GetUserInfo(Item.DestinationID)


                    ' The partner's state chooses the status picture and the label text. States 0
                    ' and 1, and any unknown code, leave the label empty.
                    Select Case UserInfo.LoginState
                        Case 0
                            MyState = ""
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                        Case 1
                            MyState = ""
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                        Case 2
                            MyState = "자리비움"
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                        Case 3
                            MyState = "다른 작업 중"
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                        Case 4
                            MyState = "통화 중"
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                        Case 5
                            MyState = "회의 중"
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                        Case 6
                            MyState = "외근 중"
                            Item.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                        Case Else
                            MyState = ""
                    End Select
                    ' The region is rebuilt from the new picture every time, so the picture box's
                    ' clipped shape follows the status image that was just assigned.
                    Item.PictureBox_UserInfo.Region = GetRegion(Item.PictureBox_UserInfo.Image, True)

                    ' home is True when the partner line has text, meaning the partner's state is
                    ' not 1. Below, it decides whether a line break comes before the user's own
                    ' line and whether the banner stays visible while the user is 온라인.
                    Dim home As Boolean
                    If Not UserInfo.LoginState = 1 Then
                        ' When the partner's state is 0, the input TextBox is hidden and Panel3 is
                        ' greyed and disabled, so no message can be typed. The other non-1 states
                        ' keep input enabled and only show a warning.
                        If UserInfo.LoginState = 0 Then
                            Item.UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님은 [" & MyState & "] 상태 입니다."
                            Item.TextBox.Visible = False
                            Item.Panel3.BackColor = Color.Gainsboro
                            Item.Panel3.Enabled = False
                        Else
                            Item.UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & MyState & "] 이므로 응답하지 않을 수 있습니다."
                        End If
                        home = True
                    Else
                        ' When the partner's state is 1, this branch undoes the state 0 branch: it
                        ' clears the text, shows the input box and re-enables Panel3.
                        Item.UserOtherText.Text = ""
                        Item.TextBox.Visible = True
                        Item.Panel3.BackColor = Color.White
                        Item.Panel3.Enabled = True
                        home = False
                    End If
                    Item.UserOther.Refresh()
                    Item.UserOtherText.Refresh()

                    ' When the user's own state is not 1, a line about it is appended below the
                    ' partner line. The banner is then shown and the content moved down. The
                    ' background starts at 40 with height CenterPanel-40, and the RichTextBox
                    ' starts at 43 with height CenterPanel-46, leaving 3 pixels above and below
                    ' it. For example, a CenterPanel of 300 places the RichTextBox from 43 to 297.
                    If Not MyInfo.LoginState = 1 Then
                        Select Case MyInfo.LoginState
                            Case 2 : MyState = "자리비움"
                            Case 3 : MyState = "다른 작업 중"
                            Case 4 : MyState = "통화 중"
                            Case 5 : MyState = "회의 중"
                            Case 6 : MyState = "외근 중"
                            Case Else : MyState = ""
                        End Select
                        If home = True Then
                            Item.UserOtherText.AppendText(vbCrLf)
                        End If
                        Item.UserOtherText.AppendText("회원님은 현재 [" & MyState & "] 으로 설정되어 있습니다.")
                        Item.UserOther.Visible = True
                        Item.UserOtherText.Visible = True
                        Item.BackGroundPicture.Top = 40
                        Item.BackGroundPicture.Height = Item.CenterPanel.Height - 40
                        Item.RichTextBox.Top = 43
                        Item.RichTextBox.Height = Item.CenterPanel.Height - 46
                        Item.UserOther.Refresh()
                        Item.UserOtherText.Refresh()
                        Item.UserOtherText.BringToFront()
                    Else
                        ' While the user is 온라인, the banner stays only when a partner line exists.
                        ' Otherwise it collapses: the background fills the panel and the
                        ' RichTextBox starts at 3 with height minus 6, for example 3 to 297 for a
                        ' 300 high panel.
                        If home = True Then
                            Item.UserOther.Visible = True
                            Item.UserOtherText.Visible = True
                            Item.BackGroundPicture.Top = 40
                            Item.BackGroundPicture.Height = Item.CenterPanel.Height - 40
                            Item.RichTextBox.Top = 43
                            Item.RichTextBox.Height = Item.CenterPanel.Height - 46
                            Item.UserOtherText.BringToFront()
                        Else
                            Item.UserOther.Visible = False
                            Item.UserOtherText.Visible = False
                            Item.BackGroundPicture.Top = 0
                            Item.BackGroundPicture.Height = Item.CenterPanel.Height
                            Item.RichTextBox.Top = 3
                            Item.RichTextBox.Height = Item.CenterPanel.Height - 6
                        End If
                    End If
                    ' DoEvents lets the new layout and the refreshes paint before ScrollToCaret
                    ' runs, so the caret is scrolled into view inside the box that was just moved
                    ' and resized.
                    System.Windows.Forms.Application.DoEvents()
                    Item.RichTextBox.ScrollToCaret()
                ElseIf Item.DialogType = 1 Then
                    If Not MyInfo.LoginState = 1 Then
                        Select Case MyInfo.LoginState
                            Case 2 : MyState = "자리비움"
                            Case 3 : MyState = "다른 작업 중"
                            Case 4 : MyState = "통화 중"
                            Case 5 : MyState = "회의 중"
                            Case 6 : MyState = "외근 중"
                            Case Else : MyState = ""
                        End Select
                        Item.UserOtherText.Text = "회원님은 현재 [" & MyState & "] 으로 설정되어 있습니다."
                        Item.UserOther.Visible = True
                        Item.UserOtherText.Visible = True
                        Item.BackGroundPicture.Top = 40
                        Item.BackGroundPicture.Height = Item.CenterPanel.Height - 40
                        Item.RichTextBox.Top = 43
                        Item.RichTextBox.Height = Item.CenterPanel.Height - 46
                        Item.UserOther.Refresh()
                        Item.UserOtherText.Refresh()
                        Item.UserOtherText.BringToFront()
                    Else
                        Item.UserOther.Visible = False
                        Item.UserOtherText.Visible = False
                        Item.BackGroundPicture.Top = 0
                        Item.BackGroundPicture.Height = Item.CenterPanel.Height
                        Item.RichTextBox.Top = 3
                        Item.RichTextBox.Height = Item.CenterPanel.Height - 6
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    Item.RichTextBox.ScrollToCaret()
                End If
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' 홈페이지 리스트 요청에 대한 결과 처리
    ''' </summary>
    Private Sub ResultHomePageList(ByVal ResultCode As String, ByVal Data As String)
        ' Data holds Chr(2)-separated key and value pairs. Key "01" sets CompanyWebSite, key "02"
        ' sets GroupWareWebSite, and other keys are skipped. For example, "01",A,"02",B sets the
        ' first to A and the second to B.
        Try
            Dim DataArray() As String = Split(Data, Chr(2))
            Select Case ResultCode
                Case "1"
                    ' Empty Data leaves both sites unchanged. With an odd number of fields, the
                    ' last Loop1+1 read goes past the array end. The Catch then ends the method
                    ' after the earlier pairs have been applied.
                    If Data.Length > 0 Then
                        For Loop1 As Integer = 0 To DataArray.Length - 1 Step 2
                            If DataArray(Loop1 + 0) = "01" Then
                                CompanyWebSite = DataArray(Loop1 + 1).ToString
                            ElseIf DataArray(Loop1 + 0) = "02" Then
                                GroupWareWebSite = DataArray(Loop1 + 1).ToString
                            End If
                        Next
                    End If
                ' Code "2" takes no action. Codes "3" and "9" show a server error message. Any
                ' other code is ignored.
                Case "2"
                Case "3"
                    ShowMessageBox(Me, "메디통 메신저", "홈페이지 리스트 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", "", True)
                Case "9"
                    ShowMessageBox(Me, "메디통 메신저", "홈페이지 리스트 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 링크 업데이트에 대한 결과 처리
    ''' </summary>
    Private Sub ResultLinkUpdate(ByVal ResultCode As String, ByVal Data As String)
        Dim UserInfo As New UserInfoType
        Dim UserMessage As String = Nothing
        Dim ParentNode As TreeNode
        Dim ChildNode As TreeNode
        Dim ChildCount As Integer

        ' Data is a flat Chr(3)-separated list that alternates title and link: title, link, title,
        ' link, and so on.
        Dim DataArray() As String = Split(Data, Chr(3))
        Select Case ResultCode
            Case "1"
                Try
                    ' A success reply replaces everything. It clears FavoriteTreeNodeList, slots 1
                    ' through 32 of LinkItemTitle and LinkItem, and the tree nodes, so no link
                    ' from an earlier reply remains. The arrays need at least 33 elements, or
                    ' Array.Clear throws and the Catch skips the rebuild.
                    FavoriteTreeNodeList.Clear()
                    Array.Clear(LinkItemTitle, 1, 32)
                    Array.Clear(LinkItem, 1, 32)

                    ' BeginUpdate stops redrawing while the nodes are rebuilt. The Finally block
                    ' always pairs it with EndUpdate, even when a step throws.
                    FavoriteTree.BeginUpdate()
                    FavoriteTree.Nodes.Clear()

                    UserInfo.LoginID = "G00000" : UserInfo.LoginName = "바로가기" : UserInfo.LoginCount = 0 : UserInfo.TotalCount = 0
                    ' The root node's Tag carries LoginID "G00001". It uses image index 1, a bold
                    ' blue font, and takes its text from LoginName.
                    ParentNode = FavoriteTree.Nodes.Add("즐겨찾기")
                    UserInfo.LoginID = "G00001" : UserInfo.LoginName = "즐겨찾기" : UserInfo.LoginCount = 0 : UserInfo.TotalCount = 0
                    With ParentNode
                        .Tag = UserInfo
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New System.Drawing.Font("굴림", 9!, System.Drawing.FontStyle.Bold)
                    End With
                    ParentNode.Text = UserInfo.LoginName
                    ' FavoriteTreeNodeList holds the root first and then each child, in the same
                    ' order as the tree.
                    FavoriteTreeNodeList.Add(ParentNode)

                    ' Because the bound is GetUpperBound-1 with step 2, the loop reads only
                    ' complete pairs. For example, "T1␃L1␃T2␃L2␃" splits into 5 elements with an
                    ' upper bound of 4, so Loop1 takes the values 0 and 2, adds two links, and
                    ' drops the trailing empty element.
                    For Loop1 As Integer = 0 To DataArray.GetUpperBound(0) - 1 Step 2
                        ChildNode = New TreeNode(DataArray(Loop1), 0, 0)
                        ParentNode.Nodes.Add(ChildNode)
                        ' ChildCount starts at 0 and is raised before it is used, so links fill
                        ' LinkItemTitle and LinkItem from index 1. More pairs than the arrays can
                        ' hold throw an exception, which stops the loop after the nodes already
                        ' added.
                        ChildCount = ChildCount + 1
                        LinkItemTitle(ChildCount) = DataArray(Loop1)
                        LinkItem(ChildCount) = DataArray(Loop1 + 1)
                        ' Each child's Tag carries "U" plus the title as LoginID and the link as
                        ' LoginName, with the other fields blank and LoginState 0. The node shows
                        ' image 9 in grey.
                        UserInfo.LoginID = "U" & DataArray(Loop1)
                        UserInfo.LoginName = DataArray(Loop1 + 1)
                        UserInfo.Position = "" : UserInfo.NickName = "" : UserInfo.LoginState = 0 : UserInfo.Phone = "" : UserInfo.HP = "" : UserInfo.Part = ""
                        With ChildNode
                            .Tag = UserInfo
                            .ImageIndex = 9
                            .SelectedImageIndex = 9
                            .ForeColor = Color.FromArgb(112, 112, 112)
                        End With
                        FavoriteTreeNodeList.Add(ChildNode)
                    Next


                Catch
                Finally
                    ' These steps run even after a partial failure. The tree is expanded and the
                    ' root is selected whenever any node exists.
                    FavoriteTree.ExpandAll()
                    If FavoriteTree.Nodes.Count > 0 Then
                        FavoriteTree.SelectedNode = FavoriteTree.Nodes(0)
                    End If
                    FavoriteTree.EndUpdate()
                End Try

            ' On a failure code the tree and link arrays stay as they were. Only a message is
            ' shown. Codes that are not listed are ignored.
            Case "2"
                ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", "", True)
            Case "3"
                ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", "", True)
            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", "", True)
        End Select
    End Sub

    ''' <summary>
    ''' 프로필 이미지 변경 요청에 대한 결과 처리
    ''' </summary>
    Private Sub ResultProfileImage(ByVal ResultCode As String)
        ' Code "1" takes no action. Here "2" means a server internal error. In the favorites and
        ' password replies that error is code "3".
        Select Case ResultCode
            Case "1"
                ' The photo just sent (Form_Profile) becomes the main window's own photo, drawn to
                ' its size as the login draws the downloaded one.
                If PendingProfileImage IsNot Nothing Then
                    Dim bmp As New Bitmap(MyImage.Width, MyImage.Height)
                    Using gr As Graphics = Graphics.FromImage(bmp)
                        gr.Clear(Color.White)
                        gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        gr.DrawImage(PendingProfileImage, New Rectangle(-1, -1, MyImage.Width + 1, MyImage.Height + 1), New Rectangle(0, 0, PendingProfileImage.Width, PendingProfileImage.Height), GraphicsUnit.Pixel)
                    End Using
                    MyImage.Visible = True
                    MyImage.Image = bmp
                End If
                PendingProfileImage = Nothing
            Case "2"
                PendingProfileImage = Nothing
                ShowMessageBox(Me, "메디통 메신저", "프로필 이미지 변경을 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)
            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "프로필 이미지 변경을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)
        End Select
    End Sub

    ''' <summary>
    ''' 비밀번호 변경 요청에 대한 결과 처리
    ''' </summary>
    Private Sub ResultPasswordChange(ByVal ResultCode As String)
        ' This is the only reply that also reports success with a message box. Code "2" means the
        ' current password was rejected. Codes that are not listed are ignored.
        Select Case ResultCode
            Case "1"
                ShowMessageBox(Me, "메디통 메신저", "비밀번호를 변경했습니다.", "", True)
            Case "2"
                ShowMessageBox(Me, "메디통 메신저", "비밀번호 변경을 실패 했습니다.\n현재 비밀번호가 틀립니다.", "", True)
            Case "3"
                ShowMessageBox(Me, "메디통 메신저", "비밀번호 변경을 실패 했습니다.\n서버오류: 서버 내부 오류", "", True)
            Case "9"
                ShowMessageBox(Me, "메디통 메신저", "비밀번호 변경을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", "", True)
        End Select
    End Sub

End Class
