Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text

''' <summary>
''' Shows the error text held in ExceptionMessage in a read-only box and writes the same text to a
''' time-stamped file under the user's documents folder. The caller must set ExceptionMessage before
''' the form loads. The form has no border, so the picture boxes act as its minimise, maximise and
''' close buttons, and the title bar and corner grip move and resize it. WindowFormState is shared
''' by the maximise button, the title double-click and the Resize handler to pick the right icon and
''' tooltip. Any close ends the whole program.
''' </summary>
Public Class Form_Exception

    '//예외 사항입니다.
    Public ExceptionMessage As String

    ''' <summary>
    ''' True only while the form was maximised through the maximise button or a title double-click;
    ''' any later resize clears it.
    ''' </summary>
    Dim WindowFormState As Boolean = False

    '//-----------------[프로그램 종료]-----------------//
    Private Sub Form_Exception_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '//--------------메모리 반환----------//
        ReduceMemory()

        ' End stops the process at once, so closing this alert in any way also exits the
        ' application.
        Dispose()

        End

    End Sub

    '//키보드 입력
    Private Sub Form_Exception_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview is on in the designer, so Escape reaches the form even while the text box has
        ' focus.
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    '//폼 로드
    Private Sub Form_Exception_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '//--------------[환경 변수]----------//
        Dim FilePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\BizWiz Messenger Storage"

        Me.TopMost = True

        ' Makes the title label a child of the title bar picture box so it draws over it. The
        ' picture box sits at (0,0), so the label's (4,7) position stays the same on screen.
        Label_Title.Parent = PictureBox_Title

        ' An unset ExceptionMessage leaves the box empty.
        RichTextBox.AppendText(ExceptionMessage)

        ' The Catch is empty, so a failure to create the folder or write the file is ignored and
        ' the alert still shows.
        Try
            If Not System.IO.Directory.Exists(FilePath & "\Exception") Then

                System.IO.Directory.CreateDirectory(FilePath & "\Exception")

            End If

            '//-----------------[오류 내용 저장]-----------------//
            Using FileStream As New System.IO.FileStream(FilePath & "\Exception\exc." & Format(Now, "yyyyMMddHHmmss") & ".Txt", System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
            ' The name is "exc." plus a 14-digit stamp from year to second. FileMode.Create
            ' overwrites a file written within the same second.
            Dim BinaryWriter As System.IO.BinaryWriter = New System.IO.BinaryWriter(FileStream)

            BinaryWriter.Seek(0, System.IO.SeekOrigin.Begin)
            ' Encoding.Default is the system ANSI code page, so characters outside it are
            ' replaced. Only the raw bytes are written, with no length prefix.
            BinaryWriter.Write(System.Text.Encoding.Default.GetBytes(ExceptionMessage))

            FileStream.Close()
            End Using
        Catch
        End Try

    End Sub

    '//-----------------[최소화]-----------------//
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown

        ' Image suffix 1 is normal, 2 is hover and 3 is pressed, and the same scheme holds for all
        ' three buttons.
        PictureBox_Min.Image = Resource_Messenger.최소화3

    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover

        PictureBox_Min.Image = Resource_Messenger.최소화2

    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave

        PictureBox_Min.Image = Resource_Messenger.최소화1

    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp

        PictureBox_Min.Image = Resource_Messenger.최소화1

        ' The window minimises on release, not on press.
        Me.WindowState = FormWindowState.Minimized

    End Sub

    '//-----------------[최대화]-----------------//
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown

        ' The flag chooses the restore icons when maximised and the maximise icons otherwise.
        If WindowFormState Then

            PictureBox_Max.Image = Resource_Messenger.이전크기3

        Else

            PictureBox_Max.Image = Resource_Messenger.최대화3

        End If

    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover

        If WindowFormState Then

            PictureBox_Max.Image = Resource_Messenger.이전크기2

        Else

            PictureBox_Max.Image = Resource_Messenger.최대화2

        End If

    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave

        If WindowFormState Then

            PictureBox_Max.Image = Resource_Messenger.이전크기1

        Else

            PictureBox_Max.Image = Resource_Messenger.최대화1

        End If

    End Sub

    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp

        If WindowFormState Then

            PictureBox_Max.Image = Resource_Messenger.최대화1

            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal

            WindowFormState = False

        Else

            PictureBox_Max.Image = Resource_Messenger.이전크기1

            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            ' Setting WindowState raises Resize before the flag is set on the next line, so that
            ' handler still sees False and leaves the new icon alone.
            Me.WindowState = FormWindowState.Maximized

            WindowFormState = True

        End If

    End Sub

    Private Sub Form_MemoBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Restoring or minimising from maximised clears the flag here. On a restore this runs
        ' before the MouseUp branch also sets it False.
        If WindowFormState Then

            WindowFormState = False

            PictureBox_Max.Image = Resource_Messenger.최대화1

            ToolTip1.SetToolTip(PictureBox_Max, "크게")

        End If

    End Sub

    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick

        ' A double-click on the title reuses the button's release handler and toggles maximise the
        ' same way.
        PictureBox_Max_MouseUp(sender, e)

    End Sub

    '//-----------------[드레그]-----------------//
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove

        If e.Button = MouseButtons.Left Then

            ' Called on every mouse move while the left button is held.
            ControlDrag(Me.Handle)

        End If

    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick

        PictureBox_Max_MouseUp(sender, e)

    End Sub

    '//-----------------[드레그]-----------------//
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove

        If e.Button = MouseButtons.Left Then

            ControlDrag(Me.Handle)

        End If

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

        ' Close raises FormClosing, which ends the program.
        Me.Close()

    End Sub

    '//-----------------[드레그]-----------------//
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove

        If e.Button = MouseButtons.Left Then

            ' MinimumSize in the designer keeps the form at least 420 by 260.
            Call ControlResize(Me.Handle)

        End If

    End Sub

End Class
