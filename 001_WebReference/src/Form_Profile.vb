''' <summary>
''' A colleague's profile window, made and filled by ResultUserProfile from the "AT" reply: Label18
''' the ID, Label11 the name, and Label5, Label12, Label13, Label14 and Label15 reply fields 2 to 6
''' (position, nickname, phone, mobile and department, in the order of the AL user record), each
''' beside its caption. ResultUserProfile keeps the window in UserProfileList under ProfileGuid;
''' closing removes it from there. On the user's own profile (DestinationID = MyInfo.LoginID) a
''' click on the photo picks a new image file, shows it and sends it to the server as "CB"
''' (file name, Chr(2), the file's bytes in Base64); ResultProfileImage handles the reply. The
''' designer names the form "Form_UserProfile", the name LogoutProcess closes it by.
''' </summary>
Public Class Form_Profile

    '//프로필 사용자 ID
    Public DestinationID As String = ""
    '//UserProfileList의 키
    Public ProfileGuid As String = ""

    '//폼 로드
    Private Sub Form_Profile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        Label_Title.Parent = PictureBox_Title

    End Sub

    Private Sub Form_Profile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        UserProfileList.Remove(ProfileGuid)

    End Sub

    '//키보드 입력
    Private Sub Form_Profile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    '//-----------------[프로필 이미지 변경]-----------------//
    Private Sub ProfileImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProfileImage.Click

        ' Only the user's own photo can be changed (ResultUserProfile gives only it the hand
        ' cursor and tooltip).
        If DestinationID <> MyInfo.LoginID Then Exit Sub

        Dim FileDialog As New OpenFileDialog
        With FileDialog
            .Title = "프로필 이미지 선택"
            .Filter = "이미지 파일 (*.jpg;*.jpeg;*.gif;*.png;*.bmp)|*.jpg;*.jpeg;*.gif;*.png;*.bmp|모든 파일 (*.*)|*.*"
            .Multiselect = False
        End With

        If FileDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        Try
            Dim FileData As Byte() = IO.File.ReadAllBytes(FileDialog.FileName)

            ' A file that is not an image throws here, before anything is sent.
            Dim bm As Image = Image.FromStream(New IO.MemoryStream(FileData))
            Dim bmp As New Bitmap(ProfileImage.Width, ProfileImage.Height)
            Dim gr As Graphics = Graphics.FromImage(bmp)

            ' Drawn to the picture's size the same way ResultUserProfile draws the downloaded photo.
            gr.Clear(Color.White)
            gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            gr.DrawImage(bm, New Rectangle(-1, -1, ProfileImage.Width + 1, ProfileImage.Height + 1), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)
            gr.Dispose()

            ProfileImage.Image = bmp

            '//프로필 이미지 변경 요청 (the main window's photo follows once the server accepts it)
            Form_Main.PendingProfileImage = bm
            Form_Main.Socket.SendData("CB" & IO.Path.GetFileName(FileDialog.FileName) & Chr(2) & Convert.ToBase64String(FileData))

        Catch ex As Exception
            ShowMessageBox(Me, "evvilin 메신저", "프로필 이미지 변경을 실패 했습니다.\n이미지 파일을 읽을 수 없습니다.", ex.ToString, True)
        End Try

    End Sub

    '//-----------------[닫기]-----------------//
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown

        PictureBox_Close.Image = Resource_Messenger.닫기3

    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover

        PictureBox_Close.Image = Resource_Messenger.닫기2

    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave

        PictureBox_Close.Image = Resource_Messenger.닫기1

    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp

        PictureBox_Close.Image = Resource_Messenger.닫기1

        Me.Close()

    End Sub

    '//-----------------[드레그]-----------------//
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove

        If e.Button = MouseButtons.Left Then

            ControlDrag(Me.Handle)

        End If

    End Sub

End Class
