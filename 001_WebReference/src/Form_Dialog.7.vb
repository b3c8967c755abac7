Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Path

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    '창 크기 조절

    '1대1 대화일 경우 상대방 정보

    ''' <summary>
    ''' Shows the font dialog and, only if the user confirms with OK, applies the chosen font and
    ''' color to this session and saves both so later sessions can restore them; Cancel leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub PictureBox_글꼴_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_글꼴.Click
        Dim FontStyle As Integer

        '글꼴 설정 대화 상자를 챙긴다.
        With FontDialog
            .AllowVerticalFonts = False
            ' Color selection is switched on because the chosen color is stored separately, in
            ' DisplayColor and EnvironmentInfo.FontColor.
            .ShowColor = True
        End With

        '글꼴을 설정한다.
        If FontDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            '디스플레이 폰트를 수정한다.
            DisplayFont = FontDialog.Font
            DisplayColor = FontDialog.Color

            ' Packs the style flags into one integer, using the same bit values as
            ' System.Drawing.FontStyle: Bold 1, Italic 2, Underline 4, Strikeout 8. For example, a
            ' bold underlined font gives 1 Or 4 = 5.
            FontStyle = CInt(IIf(DisplayFont.Bold, 1, 0) Or IIf(DisplayFont.Italic, 2, 0) Or IIf(DisplayFont.Strikeout, 8, 0) Or IIf(DisplayFont.Underline, 4, 0))
            ' FontInfo joins name, size and style with Chr(3) between them, for example "Arial",
            ' Chr(3), "9", Chr(3), "5". Any reader must split on Chr(3) and expect exactly these
            ' three fields in this order.
            EnvironmentInfo.FontInfo = DisplayFont.Name & Chr(3) & DisplayFont.Size & Chr(3) & (FontStyle).ToString

            ' ToArgb turns the color into a single 32-bit integer, so it can be stored as a number
            ' and rebuilt with Color.FromArgb.
            EnvironmentInfo.FontColor = DisplayColor.ToArgb()
            '레지스트리에 글꼴 정보를 저장한다.
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "FontInfo", EnvironmentInfo.FontInfo)
            ' Both values go under the same registry key and into EnvironmentInfo, so the saved
            ' settings match what the current session shows.
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "FontColor", EnvironmentInfo.FontColor)

        End If
    End Sub

    ''' <summary>
    ''' Opens the user list modally with offline search on and an empty preset list, then invites
    ''' from MemoSendUserList. Because ShowDialog blocks, the invite only runs after that window has
    ''' closed.
    ''' </summary>
    Private Sub PictureBox_초대_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_초대.Click
        Form_UserList.IsOffLineFind = True
        Form_UserList.PreUserList = ""
        Form_UserList.ShowDialog(Me)

        Dialog_Invite(MemoSendUserList)
    End Sub

    ''' <summary>
    ''' Adds each online, not-yet-present user from a Chr(3)-separated ID list to this chat. It
    ''' stores them in free slots of DialogUserList, raises DialogUserCount, switches to group mode
    ''' above two participants and posts an announcement per invitee.
    ''' </summary>
    Private Sub Dialog_Invite(ByVal MemoSendUserList As String)
        Dim UserList() As String
        Dim i, j, k As Integer
        Dim UserIndex As UserInfoType

        UserList = Split(MemoSendUserList, Chr(3))

        ' The loop stops one short of the upper bound, so the piece after the last Chr(3) is never
        ' processed. For "a", Chr(3), "b", Chr(3), the split gives "a", "b" and "", and only "a"
        ' and "b" are visited.
        For i = 0 To UserList.GetUpperBound(0) - 1
            UserIndex = GetUserInfo(UserList(i))
            ' A LoginState of 0 skips the user silently, with no message shown.
            If UserIndex.LoginState = 0 Then Continue For '접속하지 않은 사용자는 초대할 수 없음.
            '이미 초대 목록에 있으면 초대하지 않는다.
            If Array.IndexOf(DialogUserList, UserList(i)) <> -1 Then Continue For

            '초대 정원을 확인한다.
            If DialogUserCount > MaxDialogUser Then
                ' The count does not change on this path, so every remaining name in the list is
                ' turned away the same way, each with its own message box.
                ShowMessageBox(Me, "알림", "대화상대를 초대할 수 없습니다.\n동시에 대화할 수 있는 정원이 찼습니다.", "", True)
                Continue For
            End If

            '초대 순서상 후미 인덱스에 저장한다.
            For k = 0 To DialogUserList.GetUpperBound(0)
                ' A slot counts as free when it is Nothing or an empty string. Filling the first
                ' free slot keeps the IDs in invitation order, and the Array.IndexOf check above
                ' then catches a second invitation of the same ID.
                If DialogUserList(k) Is Nothing OrElse DialogUserList(k) = "" Then
                    DialogUserList(k) = UserList(i)
                    Exit For
                End If
            Next

            '초대된 숫자를 증가시킨다.
            DialogUserCount = DialogUserCount + 1

            '2명 이상이 되면 1대다 대화로 전환한다.
            If DialogUserCount > 2 Then
                ' Group mode is one-way here: nothing in this file sets DialogType back to 0. The
                ' one-to-one partner fields and DestinationID are cleared because they no longer
                ' name a single partner.
                DialogType = 1
                strDialogEmpSeqNo = vbNullString
                strDialogUserName = vbNullString
                '지난대화보기 메뉴를 비활성화한다.
                MainMenu_지난대화보기.Enabled = False
                '대화 상태 타이틀을 설정한다.
                DestinationID = ""
                DialogLabel.Text = "다중 대화방 입니다."
                Me.Text = "다중 대화방 입니다"
                Me.Label_Title.Text = Me.Text
                ' The group icon replaces the partner picture. The next line clips the control to
                ' the image's own shape through GetRegion.
                PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                '이미지의 영역을  PictureBox_UserInfo의 Region 속성에 대입
                PictureBox_UserInfo.Region = GetRegion(PictureBox_UserInfo.Image, True)
            End If

            ' UserIndex is looked up again for the invitee so the announcement uses that user's
            ' details.
            UserIndex = GetUserInfo(UserList(i))

            ' The nickname appears in parentheses only when it is non-empty. For example, Position
            ' "Manager" and LoginName "Kim" with nickname "K" give "[Manager] Kim (K)".
            If MyInfo.NickName.Length > 0 Then
                InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이", 1)
            Else
                InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이", 1)
            End If

            If UserIndex.NickName.Length > 0 Then
                InternalDisplayMessage("[" & UserIndex.Position & "] " & UserIndex.LoginName & " (" & UserIndex.NickName & ") 님을 대화에 초대 했습니다.", 1)
            Else
                InternalDisplayMessage("[" & UserIndex.Position & "] " & UserIndex.LoginName & " 님을 대화에 초대 했습니다.", 1)
            End If

            ' Posted once per accepted invitee, so inviting two people in one list produces two
            ' running counts.
            InternalDisplayMessage("현재 " & DialogUserCount & " 명이 대화에 참여 중 입니다.", 1)
        Next

    End Sub
    Private Sub PictureBox_배경_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_배경.Click
        Dim pLocation As Point

        pLocation.X = 1
        pLocation.Y = 23
        ' Opens the background image menu at an offset of (1, 23) relative to the background
        ' button, rather than at the mouse position.
        ImageMenu.Show(PictureBox_배경, pLocation)
    End Sub

    Private Sub LinkLabel_글꼴_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_글꼴.LinkClicked
        ' The link labels reuse the matching button handlers, so the link and the button always
        ' behave the same.
        PictureBox_글꼴_Click(sender, e)
    End Sub

    Private Sub LinkLabel_초대_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_초대.LinkClicked
        PictureBox_초대_Click(sender, e)
    End Sub
    Private Sub LinkLabel_파일_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_파일.LinkClicked
        PictureBox_파일_Click(sender, e)
    End Sub
    Private Sub LinkLabel_배경_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_배경.LinkClicked
        PictureBox_배경_Click(sender, e)
    End Sub

    Private Sub LinkLabel_대화상대_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_대화상대.LinkClicked
        DialogTitle_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Double-clicking the title toggles maximize through the same code as the maximize button,
    ''' which keeps the image, tooltip and WindowFormState in step.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Label_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' ControlDrag is called on each move while the left button is held, with the form's
            ' handle as an Int32.
            ControlDrag(Me.Handle.ToInt32)
        End If
    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle.ToInt32)
        End If
    End Sub

#Region "Title Drag&Drop"

    Private Sub PictureBox_Close_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        ' The close button shows image 3 while pressed, image 2 on hover and image 1 when the
        ' pointer leaves or the button is released. The minimize and maximize buttons below follow
        ' the same pattern.
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        ' Closing happens on MouseUp, so a press that ends elsewhere still closes the window once
        ' the button is released.
        Me.Close()
    End Sub

    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' While the left button is held on the resize grip, each move passes the form's handle
            ' to ControlResize.
            ControlResize(Me.Handle.ToInt32)
        End If
    End Sub

#End Region

#Region "PictureBox_최소화"

    Private Sub PictureBox_Min_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        ' Only minimizes; WindowFormState is left as it was.
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region

#Region "PictureBox_최대화"

    Private Sub PictureBox_Max_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        ' WindowFormState chooses between the restore images and the maximize images, so the
        ' button always shows the action the next click will take.
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    ''' <summary>
    ''' Toggles between Normal and Maximized, updating the image, the tooltip and WindowFormState
    ''' together.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState Then
            '이전크기 로 버튼을 클릭했을 때.
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            '최대화 버튼을 클릭했을 때.
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            ' Setting WindowState raises Resize, and the Resize handler clears WindowFormState.
            ' The flag is therefore set only after the state change; in the reverse order it would
            ' be reset at once.
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

    ''' <summary>
    ''' Any resize after maximizing, including a drag or a minimize, resets the button to its
    ''' maximize look and clears WindowFormState. The next click then maximizes again instead of
    ''' restoring.
    ''' </summary>
    Private Sub Form_MemoBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If WindowFormState Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub

#End Region

    Private Sub LinkLabel_쪽지쓰기_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_쪽지쓰기.LinkClicked
        Memo_Button_Click(sender, e)
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    Private Sub UserOtherText_VScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserOtherText.VScroll
        ' Both controls are repainted on every vertical scroll so the panel and the text are
        ' redrawn together.
        UserOther.Refresh()
        UserOtherText.Refresh()
    End Sub

#Region "PictureBox_Opacity_Encoding"

    ''' <summary>
    ''' Draws the opacity slider for Value, expected in the range 0.40 to 1.00, into a 69 by 16
    ''' bitmap. It copies the bitmap to PictureBox_Encoding in one draw, then sets the form's
    ''' opacity. It paints straight to the control rather than through its Paint event, so a repaint
    ''' must come from a call such as Panel1's.
    ''' </summary>
    Public Sub DisplayOpacityBar(ByVal Value As Double)
        Dim g As Graphics
        Dim img As Bitmap
        Dim imgBarG As Graphics

        g = PictureBox_Encoding.CreateGraphics
        img = New Bitmap(69, 16)
        Dim pBlack As New Pen(Color.FromArgb(170, 170, 170))
        Dim pWhite As New Pen(Color.FromArgb(240, 240, 240))

        imgBarG = Graphics.FromImage(img)
        '투명도 조절바
        imgBarG.DrawImage(Resource_Messenger.대화창_투명도조절배경, 0, 0, PictureBox_Encoding.Width, PictureBox_Encoding.Height)
        imgBarG.DrawLine(pBlack, 0, 7, PictureBox_Encoding.Width, 7)
        imgBarG.DrawLine(pWhite, 0, 8, PictureBox_Encoding.Width, 8)
        ' The thumb's left edge is Value * 100 - 40. For example, 0.70 gives x = 30, and the range
        ' 0.40 to 1.00 maps to x = 0 to 60. An 8-pixel thumb at 60 ends at 68, inside the 69-pixel
        ' bitmap.
        imgBarG.DrawImage(Resource_Messenger.대화창_투명도조절배경, CInt(Value * 100 - 40), 0, 8, 16)
        imgBarG.DrawRectangle(Pens.Black, New Rectangle(CInt(Value * 100 - 40), 0, 8, 15))
        g.DrawImage(img, New Point(0, 0))

        ' The Graphics objects and the bitmap are disposed after each draw, so nothing is kept
        ' between calls.
        g.Dispose()
        img.Dispose()
        imgBarG.Dispose()
        pBlack.Dispose()
        pWhite.Dispose()

        Me.Opacity = Value
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Redraws the slider with the current opacity whenever Panel1 is painted.
        DisplayOpacityBar(Me.Opacity)
    End Sub

    Private Sub PictureBox_Encoding_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Encoding.MouseClick
        Dim Value As Double

        ' Turns the click position into an opacity: subtract 4, clamp to 0 to 60, add 40 and
        ' divide by 100. For example, a click at x = 34 gives 30 and then 0.70. The 4-pixel shift
        ' roughly centres the 8-pixel thumb under the pointer.
        Value = e.X - 4
        If Value < 0 Then Value = 0
        If Value > 60 Then Value = 60
        Value = (Value + 40) / 100

        DisplayOpacityBar(Value)
    End Sub

    Private Sub PictureBox_Encoding_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Encoding.MouseMove
        Dim Value As Double

        ' Dragging only tracks the left button; the mapping is the same as for a click.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Value = e.X - 4
        If Value < 0 Then Value = 0
        If Value > 60 Then Value = 60
        Value = (Value + 40) / 100

        DisplayOpacityBar(Value)
    End Sub

#End Region

    ''' <summary>
    ''' Copies the selection, or the whole chat if nothing is selected, to the clipboard as Unicode
    ''' text, with the Chr(1) formatting tokens removed. Lines are split on Chr(10) and rejoined
    ''' with CR LF. Any exception is swallowed, leaving the clipboard unchanged.
    ''' </summary>
    Private Sub RichTextBox_Copy()
        Dim InternalMsg As String
        Dim InternalSplit() As String
        Dim fullMsg As String
        Dim SplitString As String
        Dim myString As String

        InternalMsg = ""
        fullMsg = ""
        SplitString = ""
        Dim _instr As Integer = 1

        Try
            '선택한 글자가 없는경우 전체 문자열 넘겨준다.
            If RichTextBox.SelectedText = "" Then
                InternalMsg = RichTextBox.Text
            Else
                InternalMsg = RichTextBox.SelectedText
            End If

            InternalSplit = Split(InternalMsg, Chr(10))

            For Each myString In InternalSplit
                Do
                    ' Each pass looks for Chr(1) followed by a letter from A to G, testing A
                    ' first. The token runs up to, but not including, the next space, and Replace
                    ' removes every copy of it from the line. For example, "hi", Chr(1), "A12
                    ' there" becomes "hi  there". When no space follows, the rest of the line is
                    ' removed and the loop ends.
                    If InStr(_instr, myString, Chr(1) & "A") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "A"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    ElseIf InStr(_instr, myString, Chr(1) & "B") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "B"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    ElseIf InStr(_instr, myString, Chr(1) & "C") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "C"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    ElseIf InStr(_instr, myString, Chr(1) & "D") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "D"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    ElseIf InStr(_instr, myString, Chr(1) & "E") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "E"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    ElseIf InStr(_instr, myString, Chr(1) & "F") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "F"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    ElseIf InStr(_instr, myString, Chr(1) & "G") > 0 Then
                        SplitString = Mid(myString, InStr(_instr, myString, Chr(1) & "G"))
                        If InStr(_instr, SplitString, " ") > 0 Then
                            SplitString = Mid(SplitString, 1, InStr(_instr, SplitString, " ") - 1)
                            myString = Replace(myString, SplitString, "")
                        Else
                            myString = Replace(myString, SplitString, "")
                            Exit Do
                        End If
                    Else
                        ' The loop also ends when no Chr(1) token with a letter from A to G is
                        ' left. Because _instr stays 1, every search starts again at the beginning
                        ' of the line.
                        Exit Do
                    End If
                Loop
                ' Every line, including the last, gets CR LF appended. The check below trims the
                ' final two characters.
                fullMsg = fullMsg + myString + Chr(13) + Chr(10)
            Next myString

            If Len(fullMsg) > 0 Then
                fullMsg = Mid(fullMsg, 1, Len(fullMsg) - 2)
            End If
            ' An empty result, such as copying an empty chat, makes Clipboard.SetText throw. The
            ' Catch below absorbs that, so nothing is copied.
            Clipboard.SetText(fullMsg, TextDataFormat.UnicodeText)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub PopupMenu_대화내용복사_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_대화내용복사.Click
        Try
            RichTextBox_Copy()
        Catch
        End Try
    End Sub
    Private Sub PopupMenu_대화내용모두선택_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_대화내용모두선택.Click
        RichTextBox.Focus()
        RichTextBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Clears the chat text, then repaints the background picture and the text box so no leftover
    ''' drawing remains.
    ''' </summary>
    Private Sub PopupMenu_대화내용모두지우기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_대화내용모두지우기.Click
        '대화 내용을 모두 초기화한다.

        RichTextBox.Text = ""
        BackGroundPicture.Refresh()
        RichTextBox.Refresh()
    End Sub

    Private Sub MiniPopupMenu_잘라내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_잘라내기.Click
        ' Cut, paste, select-all and copy in the small menu act on the input box TextBox, not on
        ' the chat history.
        TextBox.Cut()
    End Sub

    Private Sub MiniPopupMenu_붙여넣기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_붙여넣기.Click
        TextBox.Paste()

    End Sub
    Private Sub MiniPopupMenu_모두선택_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_모두선택.Click
        TextBox.SelectAll()
    End Sub
    Private Sub MainMenu_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        Try
            ' Opens the address in CompanyWebSite through the shell's default handler. Any failure
            ' to start it is ignored.
            ShellOpen(CompanyWebSite)
        Catch
        End Try
    End Sub

    Private Sub MainMenu_그룹웨어가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹웨어가기.Click
        Try
            ' Opens the address in GroupWareWebSite the same way, also ignoring failures.
            ShellOpen(GroupWareWebSite)
        Catch
        End Try
    End Sub

    Private Sub MiniPopupMenu_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_copy.Click
        TextBox.Copy()
    End Sub

End Class
