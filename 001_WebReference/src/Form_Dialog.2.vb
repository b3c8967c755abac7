Option Explicit On
Option Strict On
Imports Microsoft.VisualBasic

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a four-line text (GuID, UserList, Date, Title) and writes its UTF-8 bytes to
    ''' FileDialogPath\DialogGuid-ID.Minfo. For example, DialogGuid "abc" and ID "u1" give
    ''' abc-u1.Minfo starting with "GuID:abc-u1". Any exception, such as a bad path or a locked
    ''' file, makes it return False instead of propagating.
    ''' </summary>
    Private Function DialogInfoFileSave(ByVal ID As String) As Boolean
        Dim Text As String = ""
        Dim result As Boolean

        Dim UTF8 As System.Text.UTF8Encoding = Nothing
        Dim DialogFile As System.IO.FileStream = Nothing

        result = False
        Try
            UTF8 = New System.Text.UTF8Encoding()
            ' Creates the folder first so the FileStream constructor below does not fail on a
            ' missing directory.
            If System.IO.Directory.Exists(EnvironmentInfo.FileDialogPath) = False Then
                System.IO.Directory.CreateDirectory(EnvironmentInfo.FileDialogPath)
            End If

            ' FileMode.Create truncates an existing file, so each save replaces the whole file
            ' rather than appending.
            DialogFile = New System.IO.FileStream(EnvironmentInfo.FileDialogPath + "\" + DialogGuid + "-" + ID + ".Minfo", IO.FileMode.Create, IO.FileAccess.ReadWrite)
            Dim DialogFileBinaryWriter As New System.IO.BinaryWriter(DialogFile)

            Text = "GuID:" + DialogGuid + "-" + ID + vbCrLf
            Text = Text + "UserList:" + Join(DialogUserList, ",") + vbCrLf
            Text = Text + "Date:" + StartNow + vbCrLf
            Text = Text + "Title:" + DialogTitleData

            DialogFileBinaryWriter.Seek(0, IO.SeekOrigin.Begin)
            DialogFileBinaryWriter.Write(UTF8.GetBytes(Text))

            DialogFile.Close()
            ' Reached only when every write and the Close succeeded.
            result = True
        Catch ex As Exception
            result = False
        Finally
            If Not (UTF8 Is Nothing) Then
                UTF8 = Nothing
            End If
            ' Runs on both success and failure, so a stream left open by a failed write is still
            ' released.
            If Not (DialogFile Is Nothing) Then
                DialogFile.Dispose()
                DialogFile = Nothing
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Any resize sends input focus back to TextBox.
    ''' </summary>
    Private Sub Form_MessengerDialog_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        TextBox.Focus()
    End Sub

    ''' <summary>
    ''' Passes the form's current Opacity to DisplayOpacityBar once the user finishes resizing, not
    ''' on every intermediate size.
    ''' </summary>
    Private Sub Form_MessengerDialog_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        DisplayOpacityBar(Opacity)
    End Sub

    ''' <summary>
    ''' Handles two kinds of drop. File lists become a ChrW(3)-terminated path string passed to
    ''' InternalDisplayMessage. Text is read as ChrW(3)-separated contact names, and those who are
    ''' online and not yet in DialogUserList are passed to Dialog_Invite in the same separated form.
    ''' </summary>
    Private Sub RichTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox.DragDrop
        Dim SendFilePossibility As Boolean
        Dim SendUserCount As Integer

        Dim TempUserList As String = ""

        Dim FileList() As String
        Dim UserList() As String
        Dim Accept_User As String

        Dim TempName As String

        UserList = Nothing
        FileList = Nothing

        Accept_User = Nothing
        TempName = ""

        SendFilePossibility = False
        Try
            ' Drops are ignored while TextBox is hidden. Exit Sub inside Try still runs the
            ' Finally block.
            If TextBox.Visible = False Then
                Exit Sub
            End If

            'FileDrop(파일 드레그앤 드롭)
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                FileList = CType(e.Data.GetData(DataFormats.FileDrop), String())
                For i As Integer = 0 To FileList.Length - 1
                    If My.Computer.FileSystem.FileExists(FileList(i)) = True Then
                        SendUserCount = SendUserCount + 1
                        TempUserList = TempUserList + FileList(i) + ChrW(3)
                    End If
                Next
                ' Nothing is shown when no dropped path exists.
                If SendUserCount > 0 Then
                    InternalDisplayMessage(TempUserList, InternalMessageCode.IMCode_SendFileOneOn1Dialog)
                End If
                'String(텍스트 드레그엔 드롭)
            ElseIf e.Data.GetDataPresent(DataFormats.StringFormat) Then
                TempName = CType(e.Data.GetData(DataFormats.StringFormat), String)
                ' A trailing ChrW(3) leaves an empty last element. For example,
                ' "kim"+ChrW(3)+"lee"+ChrW(3) splits into "kim", "lee" and "", and the length
                ' check below skips the "".
                UserList = Split(TempName, ChrW(3))
                Accept_User = ""
                For Each DropName As String In UserList
                    ' Reset for each name, so one member's match does not suppress the invite for
                    ' the next name.
                    SendFilePossibility = False
                    If (Not (DropName Is Nothing)) = True And DropName.Length > 0 Then
                        ' Contacts whose LoginState is LogOff are skipped without any message.
                        If GetUserInfo(DropName).LoginState <> LoginStateCode.LogOff Then
                            ' Any equal entry marks the name as already present. The loop does not
                            ' stop at the first match.
                            For Each xname As String In Me.DialogUserList
                                If DropName = xname Then
                                    SendFilePossibility = True
                                End If
                            Next
                            If SendFilePossibility = False Then
                                Accept_User = Accept_User + DropName + ChrW(3)
                            End If
                        End If
                    End If
                Next
                ' Dialog_Invite is called once with all accepted names, and only when at least one
                ' name passed both checks.
                If (Not (Accept_User Is Nothing)) = True And Accept_User.Length > 0 Then
                    Call Dialog_Invite(Accept_User)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The effect is always reset to None after a drop, whatever branch ran or failed.
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    ''' <summary>
    ''' On entry only file drops get Copy. A hidden TextBox forces None for every kind of data.
    ''' </summary>
    Private Sub RichTextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox.DragEnter
        Try
            If TextBox.Visible = False Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If

            'FileDrop(파일 드레그앤 드롭)
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Recomputed on every mouse move. It accepts string or file data and does not check TextBox
    ''' visibility; the DragDrop handler does that check.
    ''' </summary>
    Private Sub RichTextBox_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox.DragOver
        If e.Data.GetDataPresent(DataFormats.StringFormat) = True Then
            e.Effect = DragDropEffects.Copy
            Exit Sub
        End If

        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
            Exit Sub
        End If

        e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' Repaints BackGroundPicture before RichTextBox on each vertical scroll, so both are redrawn
    ''' for the new scroll position.
    ''' </summary>
    Private Sub RichTextBox_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox.VScroll
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()
    End Sub

    ''' <summary>
    ''' The same paired repaint runs when RichTextBox gains focus.
    ''' </summary>
    Private Sub RichTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox.GotFocus
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()
    End Sub

    ''' <summary>
    ''' The same paired repaint runs when RichTextBox loses focus.
    ''' </summary>
    Private Sub RichTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox.LostFocus
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()
    End Sub

    ''' <summary>
    ''' Each activation of the form gives focus to TextBox.
    ''' </summary>
    Private Sub MessengerDialog_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        TextBox.Focus()
    End Sub

End Class
