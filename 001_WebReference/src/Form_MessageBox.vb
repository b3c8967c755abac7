''' <summary>
''' The messenger's own message box, shown modally by ShowMessageBox, which fills the title and
''' the two description lines. With AutoCloseFlag set (ShowMessageBox's default) the box closes
''' by itself after AutoCloseTimer's interval; otherwise it stays until the OK picture, the close
''' picture, Enter or Escape closes it. The form has no border, so the title bar drags it.
''' </summary>
Public Class Form_MessageBox

    '//True 이면 일정 시간 후 자동으로 닫힌다.
    Public AutoCloseFlag As Boolean = True

    '//폼 로드
    Private Sub Form_MessageBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The title label is drawn over the title bar picture, as in the other borderless forms.
        Label_Title.Parent = PictureBox_Title

        If AutoCloseFlag = True Then
            AutoCloseTimer.Start()
        End If

    End Sub

    '//자동 닫기
    Private Sub AutoCloseTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoCloseTimer.Tick

        AutoCloseTimer.Stop()
        Me.Close()

    End Sub

    Private Sub Form_MessageBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        AutoCloseTimer.Stop()

    End Sub

    '//키보드 입력
    Private Sub Form_MessageBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    '//-----------------[확인]-----------------//
    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.Click

        Me.Close()

    End Sub

    Private Sub Ok_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseEnter

        Ok_Button.Image = Resource_Messenger.확인_흐림

    End Sub

    Private Sub Ok_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseLeave

        Ok_Button.Image = Resource_Messenger.확인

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
