Imports System.IO
Imports System.Text

''' <summary>
''' Holds the messenger client's process-wide state and the helpers its forms share.
''' ReadEnvironmentInfo fills EnvironmentInfo and MyInfo from the registry, so it must run before
''' any code that reads them. RefreshUser draws the company and private trees from the UserInfoType
''' kept in each node's Tag, and GetUserInfo searches those same company nodes. The popup, question,
''' message-box and memo helpers build and show forms, and GetRegion shapes logo images by a key
''' color. The stored password passes through the RSA pair EncryptData and DecryptData, while
''' MD5Encode and GetHashKey return Base64 digests.
''' </summary>
Module Module_Main
    '응용프로그램 정보
    Public MessengerVersion As String = My.Application.Info.Version.ToString
    ''' <summary>
    ''' These are defaults only. ReadEnvironmentInfo passes them as fallbacks, so registry values
    ''' replace both when present.
    ''' </summary>
    Public MessengerServerIP As String = "203.0.113.10"
    Public MessengerServerPortNo As Integer = 38000
    Public CompanyWebSite As String = "http://www.messenger.example"
    Public GroupWareWebSite As String = "http://gw.messenger.example"
    ''' <summary>
    ''' An upper bound of 32 gives each array 33 slots, indexes 0 to 32.
    ''' </summary>
    Public LinkItemTitle(32) As String
    Public LinkItem(32) As String

    Public MaxDialogUser As Integer = 50

    '사용자 정보
    Public Structure MyInfoType
        Dim OfficeID As String
        Dim OfficeCode As String
        Dim EmpSeqNo As String
        Dim LoginID As String
        Dim LoginPassword As String
        Dim LoginName As String
        Dim Position As String
        Dim NickName As String
        Dim PhotoImage As String
        Dim Phone As String
        Dim HP As String
        Dim Part As String
        Dim LoginFlag As Boolean
        Dim LoginState As Integer
    End Structure
    ''' <summary>
    ''' The signed-in user's own details. ReadEnvironmentInfo loads LoginID, OfficeID and
    ''' LoginPassword from the registry, and GetUserInfo falls back to these fields when asked about
    ''' this user.
    ''' </summary>
    Public MyInfo As MyInfoType

    Public Structure FileGetInfoType
        Dim IsUse As Boolean
        Dim Mode As Integer
        Dim FileStream As FileStream
        Dim SenderID As String
        Dim FileHandle As Integer
        Dim FileName As String
        Dim FileSize As Long
        Dim EventIndex As Integer
        Dim FileOffset As Long
        Dim Graph As Control_Progress
    End Structure

    Public Structure FileOpenInfoType
        Dim IsUse As Boolean
        Dim FileName As String
        Dim OpenIndex As Integer
    End Structure

    Public Structure FileSendInfoType
        Dim IsUse As Boolean
        Dim FileStream As FileStream
        Dim FileName As String
        Dim FileSize As Long
        Dim FileHandle As Integer
        Dim EventIndex As Integer
        Dim UserCount As Integer
        Dim UserInfo() As FileSendSubInfoType
    End Structure

    Public Structure FileSendSubInfoType
        Dim UserID As String
        Dim EmpSeqNo As String
        Dim Graph As Control_Progress
        Dim EventIndex As Integer
    End Structure

    Public Structure MemoInfoType
        Dim GuID As String
        Dim OfficeCode As String
        Dim SenderID As String
        Dim SenderName As String
        Dim SenderChk As Integer
        Dim FileName As String
        Dim ReceiveTime As String
        Dim MemoData As String
        Dim FontInfo As Font
        Dim FontColor As Color
        Dim ReadCheck As Integer
        Dim PersonCnt As Integer
        Dim GroupName As String
        Dim ReceiverID As String
        Dim ReceiverName As String
    End Structure

    ''' <summary>
    ''' Each node's Tag must hold a UserInfoType, because GetUserInfo and RefreshUser cast every
    ''' value to it.
    ''' </summary>
    Public CompanyTreeNodeList As New Dictionary(Of String, TreeNode)
    ''' <summary>
    ''' Holds TreeNodes in the same form: RefreshUser casts each element to TreeNode and its Tag to
    ''' UserInfoType.
    ''' </summary>
    Public PrivateTreeNodeList As New ArrayList

    Public FavoriteTreeNodeList As New ArrayList

    Public TreeViewUserType As Boolean

    ''' <summary>
    ''' SetAlwaysOnTop walks these chat forms to keep each one's menu check in step with the
    ''' setting.
    ''' </summary>
    Public UserDialogList As New Dictionary(Of String, Form_Dialog)
    Public UserProfileList As New Dictionary(Of String, Form_Profile)

    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function FlashWindow Lib "user32" (ByVal Hwnd As Integer, ByVal bInvert As Integer) As Integer
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' ReduceMemory calls this with -1 for both sizes, which asks Windows to trim the process
    ''' working set.
    ''' </summary>
    Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As Int32, ByVal max As Int32) As Boolean

    Public MemoSendList As New ArrayList
    Public MemoReceiveList As New ArrayList

    Public ReceiveMemoList As New ArrayList
    Public SendMemoList As New ArrayList

    Public MemoSendUserList As String

    Public TimerWaitFlag As Boolean
    Public FirstWork As Boolean

    Public LoginCancelFlag As Boolean
    Public UserListCloseFlag As Boolean
    Public LogInFlag As Boolean = False
    Public LogoutProcessFlag As Boolean
    Public UpdateFlag As Boolean = True

    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' ReadEnvironmentInfo sizes this to four rows and one column per popup height that fits on the
    ''' working area.
    ''' </summary>
    Public MiniDialogBoxList(,) As Integer

    Public Declare Function ReleaseCapture Lib "user32" () As Integer

    Public DisplayFont As New Font("굴림", 9.0F)
    Public DisplayColor As Color = Color.FromArgb(0, 0, 0)

    '프로그램 이름(메시지 창 제목)
    Public Const MesProgramName As String = "메디통 메신저"

    '패킷 구분자: 필드 Chr(2), 목록 Chr(3)
    Public Const FSPLIT As String = ChrW(2)
    Public Const vbStx As String = ChrW(2)
    Public Const ETX As String = ChrW(3)
    Public Const vbEtx As String = ChrW(3)

    '접속 상태(LoginState 0~6)
    Public Enum UserState
        오프라인 = 0
        온라인 = 1
        자리비움 = 2
        다른작업중 = 3
        통화중 = 4
        회의중 = 5
        외근중 = 6
    End Enum

    Public Enum MessengerStatus
        Offline = 0
        Online = 1
        TemporarilyAway = 2
        DoNotDisturb = 3
        OnPhone = 4
        InMeeting = 5
        OutMeeting = 6
    End Enum

    Public Enum LoginStateCode
        LogOff = 0
    End Enum

    'InternalDisplayMessage의 SystemMessageType
    Public Enum MessageType
        Text = 0
    End Enum

    Public Enum InternalMessageCode
        IMCode_SendFileOneOn1Dialog = 2
    End Enum

    'Form_MemoBox.DisplayType (TrashBox는 쪽지함 화면에 없는 값)
    Public Enum MemoDialog
        ReceiveBox = 1
        SendBox = 2
        StoreBox = 5
        TrashBox = 6
    End Enum

    'ImageList 0: 폴더열림, 1: 폴더닫힘
    Public Enum ImageIndication
        unfold = 0
        fold = 1
    End Enum

#Region "Control Move"

    ''' <summary>
    ''' Starts a window move as if the title bar had been pressed. Capture held by the clicked
    ''' control is released first so the system move loop can take the mouse. Then &amp;HA1
    ''' (WM_NCLBUTTONDOWN) is sent with hit-test 2 (HTCAPTION).
    ''' </summary>
    Public Sub ControlDrag(ByVal Handle As Integer)
        ReleaseCapture()
        SendMessage(Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' Works like ControlDrag but uses hit-test 17 (HTBOTTOMRIGHT), so the system starts a resize
    ''' from the lower-right corner.
    ''' </summary>
    Public Sub ControlResize(ByVal Handle As Integer)
        ReleaseCapture()
        SendMessage(Handle, &HA1, 17, 0)
    End Sub

#End Region

#Region "Message Box Popup"

    ''' <summary>
    ''' Shows a modal Form_MessageBox over OwnerWindow and returns once it closes. CloseFlag is
    ''' passed through as AutoCloseFlag.
    ''' </summary>
    Public Sub ShowMessageBox(ByVal OwnerWindow As System.Windows.Forms.Form, ByVal Title As String, ByVal Prompt As String, Optional ByVal Description As String = "", Optional ByVal CloseFlag As Boolean = True)
        Dim MessageBox As New Form_MessageBox
        With MessageBox
            .AutoCloseFlag = CloseFlag

            .Text = Title
            .Label_Title.Text = Title

            Dim DescriptionList As String()

            ' The split is on the two literal characters backslash and n, not on a newline, and
            ' only two label lines exist. For example, "A\nB\nC" shows A and B and drops C.
            DescriptionList = Split(Prompt, "\n")
            If DescriptionList.Length = 1 Then
                .Description_Label1.Text = DescriptionList(0)
                .Description_Label2.Text = ""
            Else
                .Description_Label1.Text = DescriptionList(0)
                .Description_Label2.Text = DescriptionList(1)
            End If

            .ShowDialog(OwnerWindow)
        End With
    End Sub

    ''' <summary>
    ''' Shows Form_QuetionBox modally with no owner and returns its Result after it closes. The
    ''' prompt is split as in ShowMessageBox, so at most two lines appear.
    ''' </summary>
    Public Function ShowQuestionBox(ByVal Title As String, ByVal Prompt As String, Optional ByVal ExFlag As Boolean = False) As Boolean
        Dim QuestionBox As New Form_QuetionBox
        With QuestionBox
            .Text = Title
            .Label_Title.Text = Title

            Dim DescriptionList As String()

            DescriptionList = Split(Prompt, "\n")
            If DescriptionList.Length = 1 Then
                .Description_Label1.Text = DescriptionList(0)
                .Description_Label2.Text = ""
            Else
                .Description_Label1.Text = DescriptionList(0)
                .Description_Label2.Text = DescriptionList(1)
            End If

            ' ExFlag turns the captions into a save or don't-save choice. Buttons and link labels
            ' get the same text, so both controls read alike.
            If ExFlag = True Then
                .Ok_Button.Text = "저장"
                .Close_Button.Text = "저장안함"

                .LinkLabel_Ok.Text = "저장"
                .LinkLabel_Cancel.Text = "저장안함"
            Else
                .Ok_Button.Text = "예"
                .Close_Button.Text = "아니요"
                .LinkLabel_Ok.Text = "예"
                .LinkLabel_Cancel.Text = "아니요"
            End If

            .ShowDialog()
            Return .Result
        End With
    End Function

#End Region

#Region "Dialog Box Popup"

    ''' <summary>
    ''' Shows a non-modal, topmost Form_Popup and hands it the delay, target form, extra data and
    ''' AutoShow. The method returns at once and keeps no reference to the popup.
    ''' </summary>
    Public Sub ShowDialogBox(ByVal LogoImage As System.Drawing.Image, ByVal Title As String, ByVal Prompt As String, ByVal DestinationForm As System.Windows.Forms.Form, ByVal AutoShow As Boolean, ByVal DelayTime As Integer, Optional ByVal ExtraFlag As Integer = 0, Optional ByVal ExtraData As String = "")
        Dim CurrentForegroundWindow As Integer
        Dim DialogBox As Form_Popup

        ' The foreground window is remembered before the popup appears so it can be given focus
        ' back. Otherwise the shown popup would take keystrokes away from whatever the user was
        ' typing into.
        CurrentForegroundWindow = GetForegroundWindow()

        DialogBox = New Form_Popup
        With DialogBox
            .DelayTime = DelayTime

            .LogoImage.Image = LogoImage
            ' GetRegion cuts away the logo's magenta pixels. An image of Nothing gives a region of
            ' Nothing.
            .LogoImage.Region = GetRegion(.LogoImage.Image)

            .TitleLabel.Text = Title
            ' Here "\n" becomes real line breaks, so the popup has no two-line limit, unlike the
            ' message and question boxes.
            .PromptLabel.Text = Replace(Prompt, "\n", vbNewLine)
            .DestinationForm = DestinationForm
            .ExtraFlag = ExtraFlag
            .ExtraData = ExtraData
            .AutoShow = AutoShow

            .TopMost = True
            .Show()

            SetForegroundWindow(CurrentForegroundWindow)
        End With
    End Sub

    ''' <summary>
    ''' Follows the same flow as ShowDialogBox, except that no DestinationForm is set on the popup.
    ''' </summary>
    Public Sub ShowDialogBoxURL(ByVal LogoImage As System.Drawing.Image, ByVal Title As String, ByVal Prompt As String, ByVal DestinationUrl As String, ByVal AutoShow As Boolean, ByVal DelayTime As Integer, Optional ByVal ExtraFlag As Integer = 0, Optional ByVal ExtraData As String = "")
        Dim CurrentForegroundWindow As Integer
        Dim DialogBox As Form_Popup

        CurrentForegroundWindow = GetForegroundWindow()

        DialogBox = New Form_Popup
        With DialogBox
            .DelayTime = DelayTime

            .LogoImage.Image = LogoImage
            .LogoImage.Region = GetRegion(.LogoImage.Image)

            .TitleLabel.Text = Title
            .PromptLabel.Text = Replace(Prompt, "\n", vbNewLine)
            .DestinationUrl = DestinationUrl
            .ExtraFlag = ExtraFlag
            .ExtraData = ExtraData
            .AutoShow = AutoShow

            .TopMost = True
            .Show()

            SetForegroundWindow(CurrentForegroundWindow)
        End With
    End Sub

#End Region

#Region "Memo Reqest"

    ''' <summary>
    ''' Opens a non-modal Form_MemoSend addressed to one or more users. Any exception while building
    ''' or showing the form is swallowed, so a failure shows nothing and returns normally.
    ''' </summary>
    Public Sub ShowMemoSend(ByVal DestinationID As String, ByVal DestinationName As String, ByVal MemoTxt As String, ByVal strGb As String)
        Try
            Dim MemoSend As New Form_MemoSend
            With MemoSend
                .WindowState = FormWindowState.Normal
                ' IDs and names arrive joined by vbEtx and are split into two arrays by the same
                ' separator. Entry n of each array belongs to the same user only if the caller
                ' keeps both strings in the same order.
                .MemoUserList = Split(DestinationID, vbEtx)
                .MemoUserNameList = Split(DestinationName, vbEtx)

                ' A non-empty MemoTxt makes this a quoted reply. Blank lines for the new text come
                ' first. Then a header names DestinationName as sender and this user's position
                ' and name as receiver. The old text follows.
                If MemoTxt.Length > 0 Then
                    .RichTextBox.Text = vbLf & vbCr & vbLf & vbCr & vbLf & "---- 이전 내용 ----" & vbCr & vbLf & " - 보낸 사람 : " & DestinationName & vbCr & vbLf & " - 받는 사람 : [" & MyInfo.Position & "] " & MyInfo.LoginName & vbCr & vbLf & " - 내용 : " & vbCr & vbLf & MemoTxt
                End If

                ' Only "1" changes the caption to the reply title. Any other value keeps the
                ' form's default caption.
                Select Case strGb
                    Case "1"
                        .Text = "쪽지 회신"
                        .Label_Title.Text = "쪽지 회신"
                End Select

                .Show()
                .Activate()
            End With
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "UserInfo"

    ''' <summary>
    ''' Per-user data stored in tree node Tags. Because this is a structure, each CType from a Tag
    ''' yields a copy. Changing a field of that copy leaves the node unchanged until the Tag is
    ''' reassigned.
    ''' </summary>
    Public Structure UserInfoType
        Dim OfficeCode As String
        Dim EmpSeqNo As String
        Dim LoginID As String
        Dim LoginName As String
        Dim Position As String
        Dim NickName As String
        Dim Phone As String
        Dim HP As String
        Dim Part As String
        Dim LoginState As Integer
        Dim IP As String
        Dim LoginCount As Integer
        Dim TotalCount As Integer

        Dim CompanyGroupNode As TreeNode
        Dim PrivateGroupNode As TreeNode
    End Structure


    ''' <summary>
    ''' Scans every company node and returns the first match. A node matches on employee number, or
    ''' on login ID without its leading U, compared case-insensitively. Without a match, a key equal
    ''' to MyInfo's EmpSeqNo or LoginID returns this user's own data; any other key returns a
    ''' placeholder.
    ''' </summary>
    Public Function GetUserInfo(ByVal EmpSeqNo As String) As UserInfoType
        Dim UserInfo As New UserInfoType

        For Each Node As TreeNode In CompanyTreeNodeList.Values
            UserInfo = CType(Node.Tag, UserInfoType)
            ' Only LoginIDs starting with U in either case qualify. For example, key "1234"
            ' matches EmpSeqNo "1234" or LoginID "u1234", since Mid from position 2 drops the
            ' prefix and both sides are upper-cased.
            If UCase(Mid(UserInfo.LoginID, 1, 1)) = "U" AndAlso (UserInfo.EmpSeqNo = EmpSeqNo Or UCase(Mid(UserInfo.LoginID, 2)) = UCase(EmpSeqNo)) Then
                Return UserInfo
            End If
        Next

        ' A fresh value clears whatever the last scanned node left in UserInfo.
        UserInfo = New UserInfoType

        ' This own-user test is exact and case-sensitive, and it compares against the full
        ' LoginID, prefix included.
        If EmpSeqNo = MyInfo.EmpSeqNo Or EmpSeqNo = MyInfo.LoginID Then
            UserInfo.OfficeCode = MyInfo.OfficeCode
            UserInfo.EmpSeqNo = MyInfo.EmpSeqNo
            UserInfo.LoginID = MyInfo.LoginID
            UserInfo.LoginName = MyInfo.LoginName
            UserInfo.Position = MyInfo.Position
            UserInfo.NickName = MyInfo.NickName
            UserInfo.Phone = MyInfo.Phone
            UserInfo.Part = MyInfo.Part
            UserInfo.LoginState = MyInfo.LoginState
        Else
            ' For an unknown key only EmpSeqNo is filled. Name and position get fixed "no ID" and
            ' "none" texts, and every other field keeps its default.
            UserInfo.EmpSeqNo = EmpSeqNo
            UserInfo.LoginName = "ID없음"
            UserInfo.Position = "없음"
        End If

        Return UserInfo

    End Function


#End Region

#Region "Always On Top"

    ''' <summary>
    ''' Stores the flag in EnvironmentInfo and the registry first. Then it applies the flag to every
    ''' open form and syncs the menu checks on the memo box, the main form and each chat form.
    ''' </summary>
    Public Sub SetAlwaysOnTop(ByVal Flag As Boolean)
        EnvironmentInfo.AlwaysOnTopFlag = Flag

        If Flag = True Then
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AlwaysOnTopFlag", True)
        Else
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AlwaysOnTopFlag", False)
        End If

        For Each Form As System.Windows.Forms.Form In My.Application.OpenForms
            ' Form_MiniDialogBox windows are skipped, so their TopMost stays as they set it.
            If Form.Name <> "Form_MiniDialogBox" Then
                Form.TopMost = Flag
            End If
        Next

        If Not Form_MemoBox Is Nothing Then
            Form_MemoBox.MenuItem_항상위.Checked = Flag
        End If

        If Not Form_Main Is Nothing Then
            Form_Main.MainMenu_항상위.Checked = Flag
        End If

        For Each UserDialog As Form_Dialog In UserDialogList.Values
            UserDialog.MainMenu_항상위.Checked = Flag
        Next

    End Sub

#End Region

#Region "Shell Open"

    ''' <summary>
    ''' Opens an address with the program the desktop gives it, as Process.Start does on Windows.
    ''' Mono's Process.Start looks for the desktop's opener at fixed places only, not on the PATH,
    ''' so there the address is handed to xdg-open.
    ''' </summary>
    Public Sub ShellOpen(ByVal Target As String)
        Try
            System.Diagnostics.Process.Start(Target)
        Catch ex As System.ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
            ' A file or folder goes with "/" between its parts (the program joins them with "\").
            If IO.File.Exists(Target) OrElse IO.Directory.Exists(Target) Then Target = Target.Replace("\", "/")
            System.Diagnostics.Process.Start("xdg-open", """" & Target & """")
        End Try
    End Sub

#End Region

#Region "Get Region"

    ''' <summary>
    ''' Builds a region covering every pixel that differs from a key color: magenta (255,0,255), or
    ''' white when IsWhite is set. Each row is scanned left to right, and each run of non-key pixels
    ''' adds a one-pixel-high rectangle. Example: the 5-wide row [key, A, B, key, C] opens a run at
    ''' x=1 and closes it at x=3 with width 2. A second run opens at x=4 and is closed at the row's
    ''' end with width 5-4=1.
    ''' </summary>
    Public Function GetRegion(ByVal Image As Bitmap, Optional ByVal IsWhite As Boolean = False) As Region
        Dim ImageRegion As New Region
        Dim FillingRectangle As New Rectangle(0, 0, 0, 0)
        Dim MakingRectangle As Boolean = False
        Dim ColumnIndex As Integer = 0
        Dim RowIndex As Integer = 0
        Dim BaseColor As Color

        If Image Is Nothing Then
            Return Nothing
        End If

        If IsWhite = True Then
            BaseColor = Color.FromArgb(255, 255, 255)
        Else
            BaseColor = Color.FromArgb(255, 0, 255)
        End If

        ' A new Region starts out infinite. Emptying it first makes the result only the union of
        ' the runs found.
        ImageRegion.MakeEmpty()
        While RowIndex <> Image.Height
            ColumnIndex = 0
            While ColumnIndex <> Image.Width
                If MakingRectangle = False Then
                    ' Colors compare by full ARGB, so a pixel with key RGB but less than full
                    ' alpha counts as part of the shape.
                    If Image.GetPixel(ColumnIndex, RowIndex) <> BaseColor Then
                        MakingRectangle = True
                        FillingRectangle.X = ColumnIndex
                        FillingRectangle.Y = RowIndex
                        FillingRectangle.Height = 1
                    End If
                Else
                    If Image.GetPixel(ColumnIndex, RowIndex) = BaseColor Then
                        MakingRectangle = False
                        FillingRectangle.Width = ColumnIndex - FillingRectangle.X
                        ImageRegion.Union(FillingRectangle)
                    End If
                End If
                ColumnIndex += 1
            End While
            ' A run still open at the end of the row is closed at the image width, so shapes
            ' touching the right edge are kept.
            If MakingRectangle = True Then
                MakingRectangle = False
                FillingRectangle.Width = Image.Width - FillingRectangle.X
                ImageRegion.Union(FillingRectangle)
            End If
            RowIndex += 1
        End While

        Return ImageRegion
    End Function

#End Region

#Region "KeyBoard Check"

    ''' <summary>
    ''' Returns True if any virtual key code from 1 to 222, mouse buttons included, reads exactly
    ''' -32767. That value is bits &amp;H8001: the key is down now and was pressed since the
    ''' previous query. A key held down throughout reads -32768 and does not count. On Error Resume
    ''' Next makes any error fall through.
    ''' </summary>
    Public Function KeyBoardCheck() As Boolean
        On Error Resume Next
        Dim Result As Integer
        Dim KeyShiftState As Integer
        Dim i As Integer

        For i = 1 To 222
            Result = GetAsyncKeyState(i)
            KeyShiftState = Result
            If KeyShiftState = -32767 Then
                Return True
            End If
        Next

        Return False
    End Function

#End Region

#Region "Mouse Check"

    Public PrevMouseX As Long
    Public PrevMouseY As Long

    ''' <summary>
    ''' Returns True when the cursor has moved since the previous call and records the new position,
    ''' so two calls without movement give True, then False. The stored position starts at 0,0, so
    ''' the first call is True unless the cursor is there.
    ''' </summary>
    Public Function MouseCheck() As Boolean
        Dim CurrentMousePosition As Point

        CurrentMousePosition = System.Windows.Forms.Cursor.Position

        If PrevMouseX = CurrentMousePosition.X And PrevMouseY = CurrentMousePosition.Y Then
            Return False
        Else
            PrevMouseX = CurrentMousePosition.X
            PrevMouseY = CurrentMousePosition.Y

            Return True
        End If
    End Function

#End Region

    ''' <summary>
    ''' Rewrites the text and tooltip of every user node in both trees from its Tag and the current
    ''' display settings. Call it after those settings or any user's state change. Form_Main's trees
    ''' must already exist. BeginUpdate and EndUpdate make each tree repaint once instead of per
    ''' node.
    ''' </summary>
    Public Sub RefreshUser()
        Dim NickName As String = ""
        Dim UserInfo As UserInfoType

        Form_Main.CompanyTree.BeginUpdate()
        For Each Node As TreeNode In CompanyTreeNodeList.Values
            UserInfo = CType(Node.Tag, UserInfoType)
            With Node
                ' This prefix test is case-sensitive: only an upper-case U marks a user node.
                ' Other nodes keep their text and tooltip.
                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    ' NickName first holds the status suffix. States 0 and 1 add none; states 2 to
                    ' 6 add a bracketed away, busy, on-call, in-meeting or out-of-office tag.
                    Select Case UserInfo.LoginState
                        Case 0
                            NickName = ""
                        Case 1
                            NickName = ""
                        Case 2
                            NickName = "[자리비움]"
                        Case 3
                            NickName = "[다른 작업 중]"
                        Case 4
                            NickName = "[통화 중]"
                        Case 5
                            NickName = "[회의 중]"
                        Case 6
                            NickName = "[외근 중]"
                    End Select

                    ' UserViewType picks the prefix: 0 shows the position, 1 the login ID without
                    ' its U, 2 nothing. Example with view 1, LoginID "U1234", name Kim, nickname
                    ' Ace shown and state 4: "[1234] Kim (Ace) [통화 중]". Any other view type leaves
                    ' the text as it was.
                    Select Case EnvironmentInfo.UserViewType
                        Case 0
                            .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & NickName
                        Case 1
                            .Text = "[" & Mid$(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & NickName
                        Case 2
                            .Text = UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & NickName
                    End Select

                    ' NickName is reused to build the tooltip, one line per enabled field, each
                    ' line ending in a space and vbCrLf.
                    If EnvironmentInfo.ToolTipViewType_UserPart = True Or EnvironmentInfo.ToolTipViewType_UserID = True Or EnvironmentInfo.ToolTipViewType_UserName = True Or _
                       EnvironmentInfo.ToolTipViewType_UserTel = True Or EnvironmentInfo.ToolTipViewType_UserHP = True Then
                        NickName = ""
                        If EnvironmentInfo.ToolTipViewType_UserPart = True Then
                            NickName = NickName + " 부서 : " + UserInfo.Part + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserID = True Then
                            NickName = NickName + " 아이디 : " + Mid$(UserInfo.LoginID, 2) + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserName = True Then
                            NickName = NickName + " 이름 : " + UserInfo.LoginName + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserTel = True Then
                            NickName = NickName + " 전화 : " + UserInfo.Phone + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserHP = True Then
                            NickName = NickName + " 휴대폰 : " + UserInfo.HP + " " + vbCrLf
                        End If

                        ' Since at least one field is enabled here, the string is long enough to
                        ' cut its last two characters, the trailing vbCrLf. With only the part
                        ' field on and part Sales, " 부서 : Sales " plus vbCrLf becomes " 부서 : Sales
                        ' ".
                        .ToolTipText = Mid$(NickName, 1, NickName.Length - 2)
                    Else
                        .ToolTipText = ""
                    End If

                End If

            End With
        Next
        Form_Main.CompanyTree.EndUpdate()

        Form_Main.PrivateTree.BeginUpdate()
        ' Renders exactly as the company tree does, except that PrivateGroupNicknameView decides
        ' whether the nickname is shown.
        For Each Node As TreeNode In PrivateTreeNodeList
            UserInfo = CType(Node.Tag, UserInfoType)
            With Node
                If Mid(UserInfo.LoginID, 1, 1) = "U" Then
                    Select Case UserInfo.LoginState
                        Case 0
                            NickName = ""
                        Case 1
                            NickName = ""
                        Case 2
                            NickName = "[자리비움]"
                        Case 3
                            NickName = "[다른 작업 중]"
                        Case 4
                            NickName = "[통화 중]"
                        Case 5
                            NickName = "[회의 중]"
                        Case 6
                            NickName = "[외근 중]"
                    End Select

                    Select Case EnvironmentInfo.UserViewType
                        Case 0
                            .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & NickName
                        Case 1
                            .Text = "[" & Mid$(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & NickName
                        Case 2
                            .Text = UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & NickName
                    End Select


                    If EnvironmentInfo.ToolTipViewType_UserPart = True Or EnvironmentInfo.ToolTipViewType_UserID = True Or EnvironmentInfo.ToolTipViewType_UserName = True Or _
                       EnvironmentInfo.ToolTipViewType_UserTel = True Or EnvironmentInfo.ToolTipViewType_UserHP = True Then
                        NickName = ""
                        If EnvironmentInfo.ToolTipViewType_UserPart = True Then
                            NickName = NickName + " 부서 : " + UserInfo.Part + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserID = True Then
                            NickName = NickName + " 아이디 : " + Mid$(UserInfo.LoginID, 2) + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserName = True Then
                            NickName = NickName + " 이름 : " + UserInfo.LoginName + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserTel = True Then
                            NickName = NickName + " 전화 : " + UserInfo.Phone + " " + vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserHP = True Then
                            NickName = NickName + " 휴대폰 : " + UserInfo.HP + " " + vbCrLf
                        End If

                        .ToolTipText = Mid$(NickName, 1, NickName.Length - 2)
                    Else
                        .ToolTipText = ""
                    End If

                End If

            End With
        Next
        Form_Main.PrivateTree.EndUpdate()

    End Sub


#Region "Reduce Memory"

    ''' <summary>
    ''' Forces a full garbage collection, waits for pending finalizers to finish, then trims the
    ''' working set. Any failure is ignored.
    ''' </summary>
    Public Sub ReduceMemory()
        Try
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

            Dim currentProc As Process = Process.GetCurrentProcess
            ' Passing -1 for both minimum and maximum asks Windows to remove as many pages as it
            ' can from the working set; they are paged back in on next use.
            SetProcessWorkingSetSize(currentProc.Handle, -1, -1)
        Catch
        End Try
    End Sub

#End Region

#Region "Registry"

    ''' <summary>
    ''' Reads a value under HKCU\KeyString. A missing value is written with DefaultValue and
    ''' DefaultValue is returned, as it is on any error.
    ''' </summary>
    Public Function ReadRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal DefaultValue As Object) As Object
        Try
            ReadRegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyString).GetValue(KeyName)
            If ReadRegKey Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyString).SetValue(KeyName, DefaultValue)
                ReadRegKey = DefaultValue
            End If
            Microsoft.Win32.Registry.CurrentUser.Close()
        Catch ex As Exception
            ReadRegKey = DefaultValue
        End Try
    End Function

    ''' <summary>
    ''' Writes a value under HKCU\KeyString; keys under the Run key are written to HKLM as well.
    ''' </summary>
    Public Function WriteRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal KeyValue As Object) As Boolean
        Try
            If KeyString.IndexOf("Software\Microsoft\Windows\CurrentVersion\Run") = 0 Then
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey(KeyString).SetValue(KeyName, KeyValue)
                Microsoft.Win32.Registry.LocalMachine.Close()
            End If
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyString).SetValue(KeyName, KeyValue)
            Microsoft.Win32.Registry.CurrentUser.Close()
            WriteRegKey = True
        Catch ex As Exception
            WriteRegKey = False
        End Try
    End Function

    ''' <summary>
    ''' Deletes a value under HKCU\KeyString (and under HKLM for the Run key); False when it fails.
    ''' </summary>
    Public Function DeleteRegKey(ByVal KeyString As String, ByVal KeyName As String) As Boolean
        Try
            If KeyString.IndexOf("Software\Microsoft\Windows\CurrentVersion\Run") = 0 Then
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey(KeyString).DeleteValue(KeyName)
                Microsoft.Win32.Registry.LocalMachine.Close()
            End If
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyString, True).DeleteValue(KeyName)
            Microsoft.Win32.Registry.CurrentUser.Close()
            DeleteRegKey = True
        Catch ex As Exception
            DeleteRegKey = False
        End Try
    End Function

#End Region

#Region "Environment Info"

    ''' <summary>
    ''' Holds the current settings. ReadEnvironmentInfo loads them, and RefreshUser, SetAlwaysOnTop
    ''' and the forms read them.
    ''' </summary>
    Public EnvironmentInfo As EnvironmentInfoType
    Public Structure EnvironmentInfoType
        Dim OfficeCodeSaveFalg As Boolean
        Dim LoginIDSaveFlag As Boolean
        Dim AutoStart As Boolean
        Dim AutoOrgnExpandAll As Boolean
        Dim AutoLogin As Boolean

        Dim DoubleClickProcess As Integer

        Dim UserViewType As Integer
        Dim ToolTipViewType_UserPart As Boolean
        Dim ToolTipViewType_UserID As Boolean
        Dim ToolTipViewType_UserName As Boolean
        Dim ToolTipViewType_UserTel As Boolean
        Dim ToolTipViewType_UserHP As Boolean

        Dim MemoReceiveCheck As Boolean
        Dim FileReceivePath As String
        Dim FileDialogPath As String
        Dim MemoReceiveType As Integer

        Dim MemoReceiveHideFlag As Boolean
        Dim MemoReceiveHideSecond As Integer

        Dim AlarmWindowHideFlag As Boolean
        Dim AlarmWindowHideSecond As Integer

        Dim UserLoginAlarm As Boolean
        Dim DialogAlarm As Boolean
        Dim ApproAlarm As Boolean
        Dim WaitFlag As Boolean
        Dim WaitFlagMinute As Integer
        Dim AlarmWaveEffect As Boolean

        Dim DialogEndProcess As Integer

        Dim CompanyGroupNicknameView As Boolean
        Dim PrivateGroupNicknameView As Boolean

        Dim DialogBoxImage As String

        Dim FontInfo As String
        Dim FontColor As Integer

        Dim AlwaysOnTopFlag As Boolean
    End Structure


    ''' <summary>
    ''' Loads each setting from the messenger's registry key, using the given default when a value
    ''' is missing. It then applies side effects: the Windows Run entry, the receive folder, the
    ''' popup slot table and the offline tray text. Because it touches Form_Main's tray icon, the
    ''' main form must be usable when this runs.
    ''' </summary>
    Public Sub ReadEnvironmentInfo()
        EnvironmentInfo.LoginIDSaveFlag = ReadRegKey("Software\Alvivio\ElveLia Messenger", "LoginIDSaveFlag", True)
        EnvironmentInfo.OfficeCodeSaveFalg = ReadRegKey("Software\Alvivio\ElveLia Messenger", "OfficeCodeSaveFlag", True)

        EnvironmentInfo.AutoStart = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AutoStart", True)
        EnvironmentInfo.AutoOrgnExpandAll = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AutoOrgnExpandAll", True)

        ' AutoStart is enforced on every load. When on, the Run entry is rewritten with the
        ' current executable path, so it follows a moved program. When off, the entry is removed.
        If EnvironmentInfo.AutoStart = True Then
            WriteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Messenger", Process.GetCurrentProcess.MainModule.FileName)
        Else
            DeleteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Messenger")
        End If

        EnvironmentInfo.AutoLogin = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AutoLogin", False)

        EnvironmentInfo.DoubleClickProcess = ReadRegKey("Software\Alvivio\ElveLia Messenger", "DoubleClickProcess", 0)

        EnvironmentInfo.UserViewType = ReadRegKey("Software\Alvivio\ElveLia Messenger", "UserViewType", 0)
        EnvironmentInfo.ToolTipViewType_UserPart = ReadRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserPart", False)
        EnvironmentInfo.ToolTipViewType_UserID = ReadRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserID", False)
        EnvironmentInfo.ToolTipViewType_UserName = ReadRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserName", False)
        EnvironmentInfo.ToolTipViewType_UserTel = ReadRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserTel", False)
        EnvironmentInfo.ToolTipViewType_UserHP = ReadRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserHP", False)

        EnvironmentInfo.MemoReceiveCheck = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MemoReceiveCheck", True)
        EnvironmentInfo.FileReceivePath = ReadRegKey("Software\Alvivio\ElveLia Messenger", "FileReceivePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ElveLia Messenger Storage")
        EnvironmentInfo.MemoReceiveType = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MemoReceiveType", 0)

        EnvironmentInfo.MemoReceiveHideSecond = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MemoReceiveHideSecond", 5)

        EnvironmentInfo.AlarmWindowHideFlag = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AlarmWindowHideFlag", True)
        EnvironmentInfo.AlarmWindowHideSecond = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AlarmWindowHideSecond", 5)

        EnvironmentInfo.UserLoginAlarm = ReadRegKey("Software\Alvivio\ElveLia Messenger", "UserLoginAlarm", True)
        EnvironmentInfo.DialogAlarm = ReadRegKey("Software\Alvivio\ElveLia Messenger", "DialogAlarm", True)
        EnvironmentInfo.ApproAlarm = ReadRegKey("Software\Alvivio\ElveLia Messenger", "ApproAlarm", False)
        EnvironmentInfo.WaitFlag = ReadRegKey("Software\Alvivio\ElveLia Messenger", "WaitFlag", True)
        EnvironmentInfo.WaitFlagMinute = ReadRegKey("Software\Alvivio\ElveLia Messenger", "WaitFlagMinute", 10)
        EnvironmentInfo.AlarmWaveEffect = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AlarmWaveEffect", True)

        EnvironmentInfo.DialogEndProcess = ReadRegKey("Software\Alvivio\ElveLia Messenger", "DialogEndProcess", 0)

        EnvironmentInfo.CompanyGroupNicknameView = ReadRegKey("Software\Alvivio\ElveLia Messenger", "CompanyGroupNicknameView", True)
        EnvironmentInfo.PrivateGroupNicknameView = ReadRegKey("Software\Alvivio\ElveLia Messenger", "PrivateGroupNicknameView", True)

        EnvironmentInfo.DialogBoxImage = ReadRegKey("Software\Alvivio\ElveLia Messenger", "DialogBoxImage", "")

        EnvironmentInfo.AlwaysOnTopFlag = ReadRegKey("Software\Alvivio\ElveLia Messenger", "AlwaysOnTopFlag", False)

        MyInfo.LoginID = ReadRegKey("Software\Alvivio\ElveLia Messenger", "LoginID", "")
        MyInfo.OfficeID = ReadRegKey("Software\Alvivio\ElveLia Messenger", "OfficeID", "")
        ' The password is stored as Base64 of RSA ciphertext, so whatever saves it must
        ' Base64-encode the output of EncryptData. Any failure inside DecryptData leaves an empty
        ' password.
        MyInfo.LoginPassword = DecryptData(Convert.FromBase64String(ReadRegKey("Software\Alvivio\ElveLia Messenger", "LoginPassword", "")))

        ' The current values act as defaults, so the built-in address and port apply only when the
        ' registry has none.
        MessengerServerIP = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerServerIP", MessengerServerIP)
        MessengerServerPortNo = ReadRegKey("Software\Alvivio\ElveLia Messenger", "MessengerServerPortNo", MessengerServerPortNo)

        If My.Computer.FileSystem.DirectoryExists(EnvironmentInfo.FileReceivePath) = False Then
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
        End If

        Dim WorkingArea As System.Drawing.Rectangle
        WorkingArea = My.Computer.Screen.WorkingArea()

        ' Upper bounds of 3 and Bottom \ popup height give 4 rows and one more column than the
        ' number of whole popups that fit. Example: a bottom edge of 1040 with popup height 130
        ' gives bounds (3, 8), that is, nine columns.
        ReDim MiniDialogBoxList(3, (WorkingArea.Bottom \ Form_Popup.Height))

        ' Row 0's first two cells hold the screen's right and bottom edges. ReDim leaves every
        ' other cell at 0.
        MiniDialogBoxList(0, 0) = WorkingArea.Right
        MiniDialogBoxList(0, 1) = WorkingArea.Bottom

        Form_Main.TrayIcon.Text = "누리온 메신저 - 오프라인 상태입니다."
    End Sub

#End Region

#Region "RSA Cryptography"

    ''' <summary>
    ''' Encrypts the text's code page 949 bytes with RSA and PKCS#1 v1.5 padding; False turns OAEP
    ''' off. The key is reloaded from RSAXml on each call. Any failure returns Nothing, including
    ''' input too long for one RSA block, so check the result before Base64-encoding it.
    ''' </summary>
    Public Function EncryptData(ByVal Data As String) As Byte()
        Dim RetValue As Byte() = Nothing
        Try
            RSACSP.FromXmlString(RSAXml)
            RetValue = RSACSP.Encrypt(System.Text.Encoding.GetEncoding(949).GetBytes(Data), False)
        Catch
        End Try
        Return RetValue
    End Function

    ''' <summary>
    ''' Reverses EncryptData with the same key and padding. Any error, such as a wrong key or
    ''' damaged ciphertext, returns an empty string, so a failure looks the same as an empty
    ''' password.
    ''' </summary>
    Public Function DecryptData(ByVal Data As Byte()) As String
        Try
            RSACSP.FromXmlString(RSAXml)
            Return System.Text.Encoding.GetEncoding(949).GetString(RSACSP.Decrypt(Data, False))
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' EncryptData and DecryptData share this one provider and load RSAXml into it before each use.
    ''' </summary>
    Public RSACSP As New System.Security.Cryptography.RSACryptoServiceProvider()
    Public RSAXml As String = "<RSAKeyValue><Modulus>ixQj8XE08MeISiH/1qX5NLOQ4frHgmkQl7Etbt57+zlrI4OQRQlXiqKjc7eRtUNwLNIQ9C3r07DcufB3TJJU+zAVQtbZTGOdvYFB/kYCO3NchvoO1m32Nokg8zKZ3SDlUxi9z+3IrG9T1Ykx9B85mbi6wOLexRADKvkXslDLIJ8=</Modulus><Exponent>AQAB</Exponent><P>kjtF9Xt/Ua4ZXozr/w7E2dqiSVMJWkAm/PdW0ecV7ACLPm4XWaBfoaGRPL0x/Qi1yxClG/TPmU5x0lUx/eh31w==</P><Q>83pUiapeVNRnfLKZQ4KkkI0UhM8j8ie6sLS0HPEbQcvRJujdF9lo5kQj6Ebz4D/Wq8XRjYOxR1xXI8VARGnkeQ==</Q><DP>aiGE4+bvAAw4s2vZ+HLyoh7RPCB9IDiBU4X8SDnMqk22wefLIKyJ29hUfd3ewwQoVSpOexzR8zWA3KQitWKcXw==</DP><DQ>F8AyKO+2nf3OToq5iq1e0j8A5meycPfRLVWjUENwzj1MnMgQcTgjFHtHKWxqc9CmZ0E3zN8w1u46DeI6/7F4uQ==</DQ><InverseQ>XsnG42vdNzvFkydLXrtbwjPEi0W+40jk7rXm6rvzgNTn+3rePaQ/G3PLcI7nHnm7ZdLMjaOC2UkCr9tR8Amrnw==</InverseQ><D>ElMeBULwQcVYjMP8DJEjy7DZJx0+yk0DlakPnmsMFObU2gIMsTvw3+Bb/vQx65suHYm0GCgwyVylSI6JeXpSXe732Ztsleuuugf5jW5JoDLz5rXS4dn9AetEdRHwY7KNGHw80jCHyHmGxhfM/T8s/p0u8iSr99HxKEDSk20UtnE=</D></RSAKeyValue>"

#End Region

#Region "MD5 Encode"

    ''' <summary>
    ''' Hashes Data's bytes in the system default ANSI code page with MD5 and returns the 16-byte
    ''' digest as 24 Base64 characters. Text outside that code page may therefore hash differently
    ''' on machines with another default.
    ''' </summary>
    Public Function MD5Encode(ByVal Data As String) As String
        Dim UnicodeEncoding As New UnicodeEncoding()
        Dim MD5Value As System.Security.Cryptography.HashAlgorithm = New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim Buffer As Byte()
        Buffer = MD5Value.ComputeHash(System.Text.Encoding.Default.GetBytes(Data))
        Return System.Convert.ToBase64String(Buffer)
    End Function

#End Region

#Region "Get HashKey"

    ''' <summary>
    ''' Hashes Data's UTF-8 bytes with SHA-256 and returns the 32-byte digest as 44 Base64
    ''' characters. Unlike MD5Encode, the result does not depend on the machine's code page.
    ''' </summary>
    Public Function GetHashKey(ByVal Code As String) As String
        Dim UnicodeEncoding As New UnicodeEncoding()
        Dim AsciiEncoding As New ASCIIEncoding()
        Dim SHA256Value As System.Security.Cryptography.HashAlgorithm = New System.Security.Cryptography.SHA256Managed()
        Dim Buffer As Byte()
        Buffer = SHA256Value.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Code))
        Return System.Convert.ToBase64String(Buffer)
    End Function

#End Region

#Region "GetPasswordEncoding"

    ''' <summary>
    ''' Returns the text unchanged. Because ToString is called on the argument, Nothing throws
    ''' instead of passing through.
    ''' </summary>
    Public Function GetPasswordEncoding(ByVal Txt As String) As String
        Return Txt.ToString()
    End Function

#End Region

End Module
