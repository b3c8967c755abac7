''' <summary>
''' Settings dialog that fills its controls on Load from the shared EnvironmentInfo values, the
''' global server address and port, and the LinkItemTitle and LinkItem arrays. On OK or Apply it
''' copies the controls back into EnvironmentInfo and writes each value to the registry. While
''' logged in it also sends password, nickname and link-list messages through Form_Main.Socket.
''' Nearly every change handler enables all five Apply buttons, and WriteEnvironmentSetting disables
''' them again only when a save runs to its end, so an enabled Apply marks changes that are not yet
''' saved. Link rows are edited only in the ListView, through the shared SelectedListView field, and
''' reach the arrays and the server only on a save. MyInfo.LoginFlag, read on Load, decides whether
''' the server fields or the password fields can be edited, and the panel Paint handlers colour each
''' frame to match.
''' </summary>
Public Class Form_Setting

    Private Sub EnvironmentSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ReduceMemory runs on every way out of the form, because Escape, Cancel, the close
        ' picture and OK all end in Me.Close, which raises this event.
        Call ReduceMemory()
        ' A modal one is left to ShowDialog: under Mono its loop can go on after the form is disposed
        ' while it closes.
        If Not Me.Modal Then Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape acts like Cancel: it closes without writing anything, though values stored by an
    ''' earlier Apply stay stored.
    ''' </summary>
    Private Sub EnvironmentSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies stored settings into the controls and writes nothing. Assigning a value that differs
    ''' from the designer's raises that control's change handler below, so the Apply buttons can
    ''' already be enabled once loading ends.
    ''' </summary>
    Private Sub EnvironmentSetting_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The form stays above other windows when the stored always-on-top flag is set.
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        ' Clips the icon box to the region that GetRegion builds from the left title image.
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.main_title_left, False)
        ' Makes the label a child of the title picture, so the label's Location now counts from
        ' that picture's corner and it is drawn inside it.
        Label_Title.Parent = PictureBox_Title

        AutoStartCheck.Checked = EnvironmentInfo.AutoStart
        AutoLoginCheck.Checked = EnvironmentInfo.AutoLogin
        AutoOrgnExpandAll.Checked = EnvironmentInfo.AutoOrgnExpandAll

        ' SelectedIndex accepts only -1 or an index within the combo's items; any other stored
        ' number raises ArgumentOutOfRangeException, and Load has no handler for it.
        DoubleClickProcessCombo.SelectedIndex = EnvironmentInfo.DoubleClickProcess
        UserViewTypeCombo.SelectedIndex = EnvironmentInfo.UserViewType
        ToolTipViewType_UserPart.Checked = EnvironmentInfo.ToolTipViewType_UserPart
        ToolTipViewType_UserID.Checked = EnvironmentInfo.ToolTipViewType_UserID
        ToolTipViewType_UserName.Checked = EnvironmentInfo.ToolTipViewType_UserName
        ToolTipViewType_UserTel.Checked = EnvironmentInfo.ToolTipViewType_UserTel
        ToolTipViewType_UserHP.Checked = EnvironmentInfo.ToolTipViewType_UserHP

        MemoReceiveCheck.Checked = EnvironmentInfo.MemoReceiveCheck
        ' The receive folder is only shown here; the save step creates it if it does not exist.
        FileReceivePath.Text = EnvironmentInfo.FileReceivePath

        ' Only 0 selects the first radio and any other stored number selects the second; a save
        ' writes the choice back as 0 or 1, so a stored 2 comes back as 1.
        If EnvironmentInfo.MemoReceiveType = 0 Then
            MemoReceiveTypeRadio1.Checked = True
        Else
            MemoReceiveTypeRadio2.Checked = True
        End If
        ' The number is set as text, and the save reads it back through Val, so a value that is
        ' not among the combo's items still round-trips.
        MemoReceiveHideSecond.Text = CStr(EnvironmentInfo.MemoReceiveHideSecond)

        AlarmWindowHideFlagCheck.Checked = EnvironmentInfo.AlarmWindowHideFlag

        ' The seconds box is usable only while auto-hide is on, the same rule
        ' AlarmWindowHideFlagCheck_CheckedChanged applies later.
        If AlarmWindowHideFlagCheck.Checked Then
            AlarmWindowHideSecond.Enabled = True
        Else
            AlarmWindowHideSecond.Enabled = False
        End If

        AlarmWindowHideSecond.Text = CStr(EnvironmentInfo.AlarmWindowHideSecond)
        UserLoginAlarmCheck.Checked = EnvironmentInfo.UserLoginAlarm

        DialogAlarmCheck.Checked = EnvironmentInfo.DialogAlarm
        DialogApproCheck.Checked = EnvironmentInfo.ApproAlarm

        WaitFlagCheck.Checked = EnvironmentInfo.WaitFlag
        WaitFlagMinute.Text = CStr(EnvironmentInfo.WaitFlagMinute)

        ' Same rule for the idle minutes: the box is editable only while the wait flag is checked,
        ' as WaitFlagCheck_CheckedChanged also does.
        If WaitFlagCheck.Checked Then
            WaitFlagMinute.Enabled = True
        Else
            WaitFlagMinute.Enabled = False
        End If

        AlarmWaveEffect.Checked = EnvironmentInfo.AlarmWaveEffect

        ' Same SelectedIndex range rule as the other combos: the stored value must be -1 or a
        ' valid item index.
        DialogEndProcessCombo.SelectedIndex = EnvironmentInfo.DialogEndProcess

        ' The server address and port come from the global variables rather than EnvironmentInfo,
        ' and the save writes them under their own registry names.
        MessengerServerIPText.Text = MessengerServerIP
        MessengerServerPortNoText.Text = CStr(MessengerServerPortNo)

        ' Logged in, the server fields are locked and the password fields open; logged out, it is
        ' the reverse. White or WhiteSmoke here matches what Panel5 to Panel8 paint behind each
        ' box.
        If MyInfo.LoginFlag = True Then
            MessengerServerIPText.BackColor = Color.WhiteSmoke
            MessengerServerPortNoText.BackColor = Color.WhiteSmoke
            TextBox_PrevPassword.BackColor = Color.White
            TextBox_ChangePassword.BackColor = Color.White
            MessengerServerIPText.Enabled = False
            MessengerServerPortNoText.Enabled = False
            TextBox_PrevPassword.Enabled = True
            TextBox_ChangePassword.Enabled = True
        Else
            MessengerServerIPText.BackColor = Color.White
            MessengerServerPortNoText.BackColor = Color.White
            TextBox_PrevPassword.BackColor = Color.WhiteSmoke
            TextBox_ChangePassword.BackColor = Color.WhiteSmoke
            MessengerServerIPText.Enabled = True
            MessengerServerPortNoText.Enabled = True
            TextBox_PrevPassword.Enabled = False
            TextBox_ChangePassword.Enabled = False
        End If

        ' Cleared first so the list starts empty even when the user is logged out and nothing is
        ' loaded.
        LinkListView.Items.Clear()

        If MyInfo.LoginFlag = True Then
            Dim LinkList As ListViewItem
            ' Slots 1 through 32 are read and an empty title skips its slot. Titles at slots 1 and
            ' 3 therefore become rows 0 and 1 here, and a save writes them back into slots 1 and
            ' 2.
            For I As Integer = 1 To 32
                If LinkItemTitle(I) <> "" Then
                    LinkList = LinkListView.Items.Add(LinkItemTitle(I))
                    LinkList.SubItems.Add(LinkItem(I))
                End If
            Next
            ' Adding and removing links is possible only while logged in, the only state in which
            ' a save copies the list and sends it.
            Button5.Enabled = True
            Button7.Enabled = True
        Else
            Button5.Enabled = False
            Button7.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' All five OK buttons share this handler. True asks WriteEnvironmentSetting to close the form,
    ''' which happens only if the save reaches its last step.
    ''' </summary>
    Private Sub Ok_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button1.Click, Ok_Button2.Click, Ok_Button3.Click, Ok_Button4.Click, Ok_Button5.Click
        Call WriteEnvironmentSetting(True)
    End Sub

    ''' <summary>
    ''' All five Cancel buttons close without writing; nothing stored by an earlier Apply is undone.
    ''' </summary>
    Private Sub Cancel_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button1.Click, Cancel_Button2.Click, Cancel_Button3.Click, Cancel_Button4.Click, Cancel_Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' All five Apply buttons save with the form left open; a successful save disables them until
    ''' the next change.
    ''' </summary>
    Private Sub Apply_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply_Button1.Click, Apply_Button2.Click, Apply_Button3.Click, Apply_Button4.Click, Apply_Button5.Click
        Call WriteEnvironmentSetting(False)
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: controls into EnvironmentInfo, EnvironmentInfo into the registry,
    ''' the server address check, the password change, the receive folder, RefreshUser, then the
    ''' nickname and link messages. An early Exit Sub or an exception keeps every earlier step and
    ''' skips all later ones, including disabling Apply and closing.
    ''' </summary>
    Private Sub WriteEnvironmentSetting(ByVal IsClose As Boolean)
        Dim SendData As String
        Dim I As Integer
        Try
            EnvironmentInfo.AutoStart = AutoStartCheck.Checked
            EnvironmentInfo.AutoLogin = AutoLoginCheck.Checked
            EnvironmentInfo.AutoOrgnExpandAll = AutoOrgnExpandAll.Checked

            EnvironmentInfo.DoubleClickProcess = DoubleClickProcessCombo.SelectedIndex
            EnvironmentInfo.UserViewType = UserViewTypeCombo.SelectedIndex
            EnvironmentInfo.ToolTipViewType_UserPart = ToolTipViewType_UserPart.Checked
            EnvironmentInfo.ToolTipViewType_UserID = ToolTipViewType_UserID.Checked
            EnvironmentInfo.ToolTipViewType_UserName = ToolTipViewType_UserName.Checked
            EnvironmentInfo.ToolTipViewType_UserTel = ToolTipViewType_UserTel.Checked
            EnvironmentInfo.ToolTipViewType_UserHP = ToolTipViewType_UserHP.Checked

            EnvironmentInfo.MemoReceiveCheck = MemoReceiveCheck.Checked
            ' The path is taken as typed, with no trimming; the folder step below creates it when
            ' it is missing.
            EnvironmentInfo.FileReceivePath = FileReceivePath.Text
            ' Any state other than the first radio checked is saved as type 1.
            If MemoReceiveTypeRadio1.Checked = True Then
                EnvironmentInfo.MemoReceiveType = 0
            Else
                EnvironmentInfo.MemoReceiveType = 1
            End If
            ' Val reads the leading number and ignores the rest, so "12s" gives 12 and an empty
            ' box gives 0. CInt then rounds halves to even, so "2.5" gives 2 and "3.5" gives 4.
            EnvironmentInfo.MemoReceiveHideSecond = CInt(Val(MemoReceiveHideSecond.Text))

            EnvironmentInfo.AlarmWindowHideFlag = AlarmWindowHideFlagCheck.Checked
            EnvironmentInfo.AlarmWindowHideSecond = CInt(Val(AlarmWindowHideSecond.Text))
            EnvironmentInfo.UserLoginAlarm = UserLoginAlarmCheck.Checked
            EnvironmentInfo.DialogAlarm = DialogAlarmCheck.Checked
            EnvironmentInfo.ApproAlarm = DialogApproCheck.Checked
            EnvironmentInfo.WaitFlag = WaitFlagCheck.Checked
            EnvironmentInfo.WaitFlagMinute = CInt(Val(WaitFlagMinute.Text))
            EnvironmentInfo.AlarmWaveEffect = AlarmWaveEffect.Checked
            EnvironmentInfo.DialogEndProcess = DialogEndProcessCombo.SelectedIndex

            ' AutoStart also writes a value named Messenger under the Windows Run key holding this
            ' executable's full path, which Windows uses to start the program at logon. Turning
            ' AutoStart off deletes that value.
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AutoStart", EnvironmentInfo.AutoStart)
            If EnvironmentInfo.AutoStart = True Then
                WriteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Messenger", System.Diagnostics.Process.GetCurrentProcess.MainModule.FileName)
            Else
                DeleteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Messenger")
            End If
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AutoLogin", EnvironmentInfo.AutoLogin)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AutoOrgnExpandAll", EnvironmentInfo.AutoOrgnExpandAll)

            WriteRegKey("Software\Alvivio\ElveLia Messenger", "DoubleClickProcess", EnvironmentInfo.DoubleClickProcess)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "UserViewType", EnvironmentInfo.UserViewType)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserPart", EnvironmentInfo.ToolTipViewType_UserPart)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserID", EnvironmentInfo.ToolTipViewType_UserID)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserName", EnvironmentInfo.ToolTipViewType_UserName)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserTel", EnvironmentInfo.ToolTipViewType_UserTel)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "ToolTipViewType_UserHP", EnvironmentInfo.ToolTipViewType_UserHP)

            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MemoReceiveCheck", EnvironmentInfo.MemoReceiveCheck)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "FileReceivePath", EnvironmentInfo.FileReceivePath)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MemoReceiveType", EnvironmentInfo.MemoReceiveType)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "MemoReceiveHideSecond", EnvironmentInfo.MemoReceiveHideSecond)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AlarmWindowHideFlag", EnvironmentInfo.AlarmWindowHideFlag)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AlarmWindowHideSecond", EnvironmentInfo.AlarmWindowHideSecond)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "UserLoginAlarm", EnvironmentInfo.UserLoginAlarm)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "DialogAlarm", EnvironmentInfo.DialogAlarm)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "ApproAlarm", EnvironmentInfo.ApproAlarm)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "WaitFlag", EnvironmentInfo.WaitFlag)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "WaitFlagMinute", EnvironmentInfo.WaitFlagMinute)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "AlarmWaveEffect", EnvironmentInfo.AlarmWaveEffect)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "DialogEndProcess", EnvironmentInfo.DialogEndProcess)
            ' These two values are written straight from EnvironmentInfo; no control on this form
            ' changes them, so they are rewritten with whatever they already held.
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "CompanyGroupNicknameView", EnvironmentInfo.CompanyGroupNicknameView)
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "PrivateGroupNicknameView", EnvironmentInfo.PrivateGroupNicknameView)

            ' A blank server address stops the save with a message. Every setting above is already
            ' stored, but the password, folder, refresh and network steps are skipped, Apply stays
            ' enabled and the form stays open.
            If Trim(MessengerServerIPText.Text) = "" Then
                Call ShowMessageBox(Me, "메디통 메신저", "메신저 서버 주소가 없습니다.\n메신저 서버 주소를 입력해 주세요.", "", True)
                Exit Sub
            Else
                ' The globals change here before they are written, so the running program sees the
                ' new address at once.
                MessengerServerIP = Trim(MessengerServerIPText.Text)
                ' The port follows the same Val rule, so a blank box stores port 0 and "8080x"
                ' stores 8080.
                MessengerServerPortNo = CInt(Val(MessengerServerPortNoText.Text))
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerServerIP", MessengerServerIP)
                WriteRegKey("Software\Alvivio\ElveLia Messenger", "MessengerServerPortNo", MessengerServerPortNo)
            End If

            ' The password change runs only while logged in and only when either box has text;
            ' with both boxes empty, no change is tried.
            If MyInfo.LoginFlag = True Then
                If Trim(TextBox_PrevPassword.Text) <> "" Or Trim(TextBox_ChangePassword.Text) <> "" Then
                    ' Checks run in this order: current password given, new password given, new
                    ' one at least 4 characters, then current one equal to MyInfo.LoginPassword.
                    ' Each failure shows a message, focuses the box at fault and ends the whole
                    ' save.
                    If Trim(TextBox_PrevPassword.Text) = "" Then
                        Call ShowMessageBox(Me, "메디통 메신저", "현재 비밀번호가 없습니다.\n현재 비밀번호를 입력해 주세요.", "", True)
                        TextBox_PrevPassword.Focus()
                        Exit Sub
                    ElseIf Trim(TextBox_ChangePassword.Text) = "" Then
                        Call ShowMessageBox(Me, "메디통 메신저", "변경할 비밀번호가 없습니다.\n변경할 비밀번호를 입력해 주세요.", "", True)
                        TextBox_ChangePassword.Focus()
                        Exit Sub
                    ElseIf Trim(TextBox_ChangePassword.Text).Length < 4 Then
                        Call ShowMessageBox(Me, "메디통 메신저", "비밀번호는 최소 4자 이상을 입력해야 합니다.", "", True)
                        TextBox_ChangePassword.Focus()
                        Exit Sub
                    ElseIf MyInfo.LoginPassword <> Trim(TextBox_PrevPassword.Text) Then
                        Call ShowMessageBox(Me, "메디통 메신저", "비밀번호가 틀립니다.\n비밀번호를 확인해 주세요.", "", True)
                        TextBox_PrevPassword.Focus()
                        Exit Sub
                    Else
                        ' The message is "CC", then MD5Encode of the stored password, a Chr(3)
                        ' separator, then MD5Encode of the trimmed new password.
                        SendData = "CC" & MD5Encode(MyInfo.LoginPassword) & Chr(3) & MD5Encode(Trim(TextBox_ChangePassword.Text))
                        Form_Main.Socket.SendData(SendData)
                        ' The boxes are cleared after sending, so a later Apply does not send the
                        ' same change again.
                        TextBox_PrevPassword.Text = ""
                        TextBox_ChangePassword.Text = ""
                    End If
                End If
            End If

            ' Directory.Exists is false for an empty path, and CreateDirectory then throws. The
            ' Catch below reports it after the registry writes and any password message have
            ' already happened.
            If System.IO.Directory.Exists(EnvironmentInfo.FileReceivePath) = False Then
                System.IO.Directory.CreateDirectory(EnvironmentInfo.FileReceivePath)
            End If

            ' Runs only after EnvironmentInfo holds the new values and the receive folder exists.
            Call RefreshUser()

            If MyInfo.LoginFlag = True Then
                ' "AD" followed by the nickname is sent on every save that gets this far while
                ' logged in, whether or not anything changed.
                SendData = "AD" & MyInfo.NickName
                Form_Main.Socket.SendData(SendData)
                ' Both timers are stopped first, so with waiting on only StateTimer restarts,
                ' counting a full interval from now, and WaitTimer stays stopped. With waiting
                ' off, both stay stopped.
                If EnvironmentInfo.WaitFlag = True Then
                    Form_Main.StateTimer.Stop()
                    Form_Main.WaitTimer.Stop()
                    Form_Main.StateTimer.Start()
                Else
                    Form_Main.StateTimer.Stop()
                    Form_Main.WaitTimer.Stop()
                End If
            End If

            If MyInfo.LoginFlag = True Then
                SendData = ""
                ' Clears indices 1 to 32 of both arrays, so each needs at least 33 elements; index
                ' 0 is left as it was.
                Array.Clear(LinkItemTitle, 1, 32)
                Array.Clear(LinkItem, 1, 32)
                For Each LinkList As ListViewItem In LinkListView.Items
                    I = I + 1
                    LinkItemTitle(I) = LinkList.Text
                    LinkItem(I) = LinkList.SubItems(1).Text
                    ' Each title and address is followed by Chr(3). Rows (A, u1) and (B, u2) give
                    ' "CA" A Chr(3) u1 Chr(3) B Chr(3) u2 Chr(3), and an empty list sends just
                    ' "CA", which replaces the list with nothing.
                    SendData = SendData & LinkItemTitle(I) & Chr(3) & LinkItem(I) & Chr(3)
                Next

                SendData = "CA" & SendData
                Form_Main.Socket.SendData(SendData)
            End If

            ' Apply is disabled only here, after every step has succeeded, so an early exit or an
            ' exception leaves it enabled.
            Apply_Button1.Enabled = False
            Apply_Button2.Enabled = False
            Apply_Button3.Enabled = False
            Apply_Button4.Enabled = False
            Apply_Button5.Enabled = False

            ' With OK the form closes only now; a failed check or an exception keeps it open with
            ' the user's input still there.
            If IsClose = True Then Me.Close()

        Catch ex As Exception
            ' Any exception from the steps above is shown as its message. The form stays open and
            ' nothing already written or sent is rolled back.
            Call ShowMessageBox(Me, "메디통 메신저", ex.Message, "", True)
        End Try
    End Sub

    Private Sub FolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderButton.Click
        ' Sets the prompt text shown inside the folder picker.
        FolderBrowserDialog.Description = "파일을 저장할 폴더를 선택해 주세요." + vbCrLf + "모든 받은 파일들은 선택한 폴더에 저장됩니다."

        ' The dialog's result is ignored. On Cancel, SelectedPath keeps its earlier value, so a
        ' folder chosen before is applied again, and a first Cancel with an empty path changes
        ' nothing.
        FolderBrowserDialog.ShowDialog(Me)

        If FolderBrowserDialog.SelectedPath.Length > 0 Then
            FileReceivePath.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The first radio's state alone decides the hide-seconds box: it is usable only while this
    ''' radio is checked.
    ''' </summary>
    Private Sub MemoReceiveTypeRadio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveTypeRadio1.CheckedChanged
        If MemoReceiveTypeRadio1.Checked = True Then
            MemoReceiveHideSecond.Enabled = True
        Else
            MemoReceiveHideSecond.Enabled = False
        End If
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the alarm hide-seconds box usable only while auto-hide is checked, then marks the
    ''' settings as changed.
    ''' </summary>
    Private Sub AlarmWindowHideFlagCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmWindowHideFlagCheck.CheckedChanged
        If AlarmWindowHideFlagCheck.Checked = True Then
            AlarmWindowHideSecond.Enabled = True
        Else
            AlarmWindowHideSecond.Enabled = False
        End If
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the idle-minutes box usable only while the wait flag is checked, then marks the
    ''' settings as changed.
    ''' </summary>
    Private Sub WaitFlagCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitFlagCheck.CheckedChanged
        If WaitFlagCheck.Checked = True Then
            WaitFlagMinute.Enabled = True
        Else
            WaitFlagMinute.Enabled = False
        End If
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Like the handlers after it, this only marks the settings as changed by enabling every Apply
    ''' button; the control's value is read when the save runs.
    ''' </summary>
    Private Sub AutoStartCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoStartCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub AutoLoginCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoLoginCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub DoubleClickProcessCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleClickProcessCombo.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub UserViewTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserViewTypeCombo.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub ToolTipViewType_UserPart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserPart.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub ToolTipViewType_UserID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserID.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub ToolTipViewType_UserName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserName.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub ToolTipViewType_UserTel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserTel.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub ToolTipViewType_UserHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserHP.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub MemoReceiveCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub FileReceivePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileReceivePath.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub MemoReceiveTypeRadio2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveTypeRadio2.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub MemoReceiveHideSecond_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveHideSecond.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub AlarmWindowHideSecond_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmWindowHideSecond.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub UserLoginAlarmCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserLoginAlarmCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub DialogAlarmCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DialogAlarmCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub WaitFlagMinute_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitFlagMinute.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub AlarmWaveEffect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmWaveEffect.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub DialogEndProcessCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DialogEndProcessCombo.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub MyNickNameText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub CompanyGroupNicknameViewCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub PrivateGroupNicknameViewCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub WebserverText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Selects the whole address when the box gets focus, so typing replaces it.
    ''' </summary>
    Private Sub MessengerServerIPText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessengerServerIPText.GotFocus
        MessengerServerIPText.SelectAll()
    End Sub

    Private Sub MessengerServerIPText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessengerServerIPText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub MessengerServerPortNoText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessengerServerPortNoText.GotFocus
        MessengerServerPortNoText.SelectAll()
    End Sub

    Private Sub MessengerServerPortNoText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessengerServerPortNoText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Row last clicked in the link list. While it is set, Button5 overwrites that row instead of
    ''' adding one, Button7 removes it, and both reset it to Nothing.
    ''' </summary>
    Private SelectedListView As ListViewItem
    ''' <summary>
    ''' Copies the clicked row's title and address into the edit boxes, whose TextChanged handlers
    ''' then enable the Apply buttons.
    ''' </summary>
    Private Sub LinkListView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LinkListView.MouseClick
        SelectedListView = LinkListView.SelectedItems(0)
        LinkText.Text = SelectedListView.SubItems(0).Text
        LinkURLText.Text = SelectedListView.SubItems(1).Text
    End Sub

    Private Sub LinkText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub LinkURLText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkURLText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Text is trimmed before it is stored. Changes stay in the ListView until a save copies them
    ''' into LinkItemTitle and LinkItem and sends them.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Trim(LinkText.Text) = "" Then
            Call ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 이름을 입력해 주세요.", "", True)
            Exit Sub
        End If
        If Trim(LinkURLText.Text) = "" Then
            Call ShowMessageBox(Me, "메디통 메신저", "즐겨찾기 주소를 입력해 주세요.", "", True)
            Exit Sub
        End If
        ' The 32-row limit applies only when adding, matching the 32 slots that Load reads and the
        ' save writes.
        If SelectedListView Is Nothing Then
            If LinkListView.Items.Count >= 32 Then
                Call ShowMessageBox(Me, "메디통 메신저", "즐겨찾기는 최대 32개까지 입력이 가능합니다.", "", True)
                Exit Sub
            End If
            Dim LinkList As ListViewItem = LinkListView.Items.Add(Trim(LinkText.Text))
            LinkList.SubItems.Add(Trim(LinkURLText.Text))
        Else
            ' Overwrites the selected row in place, then clears the selection so the next click of
            ' this button adds a new row.
            SelectedListView.Text = Trim(LinkText.Text)
            SelectedListView.SubItems(1).Text = Trim(LinkURLText.Text)
            SelectedListView = Nothing
        End If
        ' Clearing the boxes and refocusing the title box readies them for the next entry.
        LinkText.Text = ""
        LinkURLText.Text = ""
        LinkText.Focus()
    End Sub

    ''' <summary>
    ''' Removes the selected row and clears the edit boxes; the server sees the removal only on the
    ''' next save.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        LinkListView.Items.Remove(SelectedListView)
        SelectedListView = Nothing
        LinkText.Text = ""
        LinkURLText.Text = ""
        LinkText.Focus()
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

    Private Sub AutoOrgnExpandAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoOrgnExpandAll.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

#Region "  컨트롤러 관련  "

    ''' <summary>
    ''' Dragging the title label or title picture with the left button held passes the form's
    ''' handle, as an Integer, to ControlDrag.
    ''' </summary>
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = MouseButtons.Left Then
            Call ControlDrag(CInt(Me.Handle))
        End If
    End Sub
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = MouseButtons.Left Then
            Call ControlDrag(CInt(Me.Handle))
        End If
    End Sub

    ''' <summary>
    ''' The close picture switches among three images for pressed, hovered and normal states.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' Releasing the mouse restores the normal image and closes the form wherever the pointer is
    ''' released.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the panel white and draws a solid frame in RGB(213, 223, 229) around its client area.
    ''' The Graphics object is disposed here because this handler created it.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics = Panel1.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(g, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    Private Sub Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub
    ''' <summary>
    ''' Panels 3 to 8 each sit behind one text box. Each is painted White while its box is enabled
    ''' and WhiteSmoke while disabled, matching the BackColor that Load gives the server and
    ''' password boxes.
    ''' </summary>
    Private Sub Panel3_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        Dim g As Graphics = Panel3.CreateGraphics()
        If LinkText.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel3.Width, Panel3.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel3.Width, Panel3.Height)
        End If
        ControlPaint.DrawBorder(g, Panel3.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    ''' <summary>
    ''' Same scheme for the link address box.
    ''' </summary>
    Private Sub Panel4_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint
        Dim g As Graphics = Panel4.CreateGraphics()
        If LinkURLText.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel4.Width, Panel4.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel4.Width, Panel4.Height)
        End If
        ControlPaint.DrawBorder(g, Panel4.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    ''' <summary>
    ''' Same scheme for the server address box, whose Enabled state Load sets from the login state.
    ''' </summary>
    Private Sub Panel5_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint
        Dim g As Graphics = Panel5.CreateGraphics()
        If MessengerServerIPText.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel5.Width, Panel5.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel5.Width, Panel5.Height)
        End If
        ControlPaint.DrawBorder(g, Panel5.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    ''' <summary>
    ''' Same scheme for the server port box.
    ''' </summary>
    Private Sub Panel6_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel6.Paint
        Dim g As Graphics = Panel6.CreateGraphics()
        If MessengerServerPortNoText.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel6.Width, Panel6.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel6.Width, Panel6.Height)
        End If
        ControlPaint.DrawBorder(g, Panel6.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    ''' <summary>
    ''' Same scheme for the new-password box, which is enabled only while logged in.
    ''' </summary>
    Private Sub Panel7_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint
        Dim g As Graphics = Panel7.CreateGraphics()
        If TextBox_ChangePassword.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel7.Width, Panel7.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel7.Width, Panel7.Height)
        End If
        ControlPaint.DrawBorder(g, Panel7.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    ''' <summary>
    ''' Same scheme for the current-password box.
    ''' </summary>
    Private Sub Panel8_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel8.Paint
        Dim g As Graphics = Panel8.CreateGraphics()
        If TextBox_PrevPassword.Enabled = True Then
            g.FillRectangle(Brushes.White, 0, 0, Panel8.Width, Panel8.Height)
        Else
            g.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel8.Width, Panel8.Height)
        End If
        ControlPaint.DrawBorder(g, Panel8.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub

    ''' <summary>
    ''' Selects all on focus, so typing replaces the whole password.
    ''' </summary>
    Private Sub TextBox_PrevPassword_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_PrevPassword.GotFocus
        TextBox_PrevPassword.SelectAll()
    End Sub
    ''' <summary>
    ''' Typing a password only marks the settings as changed; the change is sent only when a save
    ''' reaches the password step.
    ''' </summary>
    Private Sub TextBox_PrevPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_PrevPassword.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub
    ''' <summary>
    ''' Selects all on focus, so typing replaces the whole new password.
    ''' </summary>
    Private Sub TextBox_ChangePassword_GotFocus(sender As Object, e As System.EventArgs) Handles TextBox_ChangePassword.GotFocus
        TextBox_ChangePassword.SelectAll()
    End Sub
    Private Sub TextBox_ChangePassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_ChangePassword.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
    End Sub

#End Region

End Class
