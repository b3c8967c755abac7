Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The popup and main menu items act the same way and pass the same stored colleague values.
    ''' </summary>
    Private Sub PopupMenu_지난대화보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_지난대화보기.Click
        Call PriviewDialogList(strDialogEmpSeqNo, strDialogUserName)
    End Sub

    Private Sub MainMenu_지난대화보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_지난대화보기.Click

        Call PriviewDialogList(strDialogEmpSeqNo, strDialogUserName)


    End Sub

    ''' <summary>
    ''' Uses the default Form_MemoBox instance, so repeated calls reuse one window; it is shown only
    ''' if hidden, then restored, raised and given focus.
    ''' </summary>
    Public Sub PriviewDialogList(ByVal strEmpSeqNo As String, ByVal strUserName As String)

        Dim objFrm As Form_MemoBox = Form_MemoBox

        If Not objFrm.Visible Then
            objFrm.DisplayType = 4
            objFrm.Show()
        End If
        objFrm.WindowState = FormWindowState.Normal
        objFrm.BringToFront()
        objFrm.Activate()
        ' Swaps the plain list for the user list and resets the combo box to its first entry, so
        ' SelectedIndex 0 requires at least one item.
        objFrm.ListView.Visible = False
        objFrm.UserListView.Visible = True
        objFrm.UserComboBox.SelectedIndex = 0
        objFrm.UserComboBox.Visible = True

        objFrm.DisplayType = 4
        objFrm.UserListView.SmallImageList = ImageList
        ' Selects the first child of the second root node, so the tree must already have at least
        ' two roots and the second must have a child, or indexing throws.
        Dim objSelectedNode = objFrm.TreeView.Nodes(1).Nodes(0)
        objFrm.TreeView.SelectedNode = objSelectedNode

        ' The employee number is passed only with a name: for a name of "" and number "1001",
        ' strEmpSeqNo becomes Nothing and the search box is cleared.
        If strUserName Is Nothing OrElse strUserName.Length <= 0 Then
            objFrm.strEmpSeqNo = Nothing
            objFrm.SearchText.Text = ""
        Else
            objFrm.strEmpSeqNo = strEmpSeqNo
            objFrm.SearchText.Text = strUserName
        End If
        ' Runs the history form's search handler directly, with no sender, so the list reflects
        ' the filter just set.
        objFrm.SearchButton_Click(Nothing, New EventArgs())
        objFrm = Nothing

    End Sub


    ''' <summary>
    ''' Sends two messages on each tick, each a prefix followed by the signed-in employee number:
    ''' for number "1001", first "AA1001", then "PR1001".
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        ' 운영중.
        Dim strSend As String
        strSend = "AA" & MyInfo.EmpSeqNo ' 사원번호
        Socket.SendData(strSend)

        strSend = "PR" & MyInfo.EmpSeqNo ' 사원번호
        Socket.SendData(strSend)

    End Sub

    ''' <summary>
    ''' Logs out before any message appears, whatever the code.
    ''' </summary>
    Private Sub SocketErrorProcess(ByVal CloseCode As Integer)
        Call LogoutProcess()
        ' A code of 1 means the server could not be reached, and that message is skipped while
        ' LoginCancelFlag is set. Any other code shows the disconnected message every time.
        If CloseCode = 1 Then
            If Not LoginCancelFlag Then
                Call ShowMessageBox(Me, "사내 톡", "서버에 접속할 수 없습니다.\n잠시 후 다시 시도해 주세요.", "", True)
            End If
        Else
            Call ShowMessageBox(Me, "사내 톡", "서버와 연결이 끊겼습니다.", "", True)
        End If
    End Sub


End Class
