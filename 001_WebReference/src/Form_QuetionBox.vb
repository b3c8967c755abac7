''' <summary>
''' The messenger's yes/no question box, shown modally by ShowQuestionBox, which fills the title,
''' the two description lines and the captions ("예"/"아니요" or "저장"/"저장안함"), then reads
''' Result after it closes. Result is True only when the OK picture or its caption is clicked or
''' Enter is pressed; the cancel picture, its caption, the close picture and Escape leave it False.
''' The designer names the form "Form_QuestionBox", the name LogoutProcess closes it by.
''' </summary>
Public Class Form_QuetionBox

    '//질문에 대한 응답 (True: 예/저장)
    Public Result As Boolean = False

    '//폼 로드
    Private Sub Form_QuetionBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Label_Title.Parent = PictureBox_Title

        ' Each caption is drawn centred over its button picture, so the picture and the caption
        ' that ShowQuestionBox sets read as one button.
        LinkLabel_Ok.Parent = Ok_Button
        LinkLabel_Ok.Location = New Point((Ok_Button.Width - LinkLabel_Ok.Width) \ 2, (Ok_Button.Height - LinkLabel_Ok.Height) \ 2)

        LinkLabel_Cancel.Parent = Close_Button
        LinkLabel_Cancel.Location = New Point((Close_Button.Width - LinkLabel_Cancel.Width) \ 2, (Close_Button.Height - LinkLabel_Cancel.Height) \ 2)

        ' A line of the question longer than its label wraps: the label grows to its wrapped text,
        ' and what lies below it (the other line, the buttons, the window) moves down as much.
        Dim Grow As Integer = 0
        For Each Line As Label In {Description_Label1, Description_Label2}
            Line.Top += Grow
            Dim Needed As Integer = TextRenderer.MeasureText(Line.Text, Line.Font, New Size(Line.Width, 0), TextFormatFlags.WordBreak).Height
            If Needed > Line.Height Then
                Grow += Needed - Line.Height
                Line.Height = Needed
            End If
        Next
        Ok_Button.Top += Grow
        Close_Button.Top += Grow
        Panel_OutLine.Height += Grow
        Me.Height += Grow

        Result = False

    End Sub

    '//키보드 입력
    Private Sub Form_QuetionBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            Result = True
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            Result = False
            Me.Close()
        End If

    End Sub

    '//-----------------[예]-----------------//
    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.Click

        Result = True
        Me.Close()

    End Sub

    Private Sub LinkLabel_Ok_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Ok.LinkClicked

        Ok_Button_Click(sender, Nothing)

    End Sub

    Private Sub Ok_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseEnter, LinkLabel_Ok.MouseEnter

        Ok_Button.Image = Resource_Messenger.확인_흐림1

    End Sub

    Private Sub Ok_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseLeave, LinkLabel_Ok.MouseLeave

        Ok_Button.Image = Resource_Messenger.확인1

    End Sub

    '//-----------------[아니요]-----------------//
    Private Sub Close_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close_Button.Click

        Result = False
        Me.Close()

    End Sub

    Private Sub LinkLabel_Cancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Cancel.LinkClicked

        Close_Button_Click(sender, Nothing)

    End Sub

    Private Sub Close_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close_Button.MouseEnter, LinkLabel_Cancel.MouseEnter

        Close_Button.Image = Resource_Messenger.취소_흐림1

    End Sub

    Private Sub Close_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Close_Button.MouseLeave, LinkLabel_Cancel.MouseLeave

        Close_Button.Image = Resource_Messenger.취소1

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

        ' Closing by the title bar answers no.
        Result = False
        Me.Close()

    End Sub

    '//-----------------[드레그]-----------------//
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove

        If e.Button = MouseButtons.Left Then

            ControlDrag(Me.Handle)

        End If

    End Sub

End Class
