Option Explicit On
Imports System.Windows.Forms

Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    Private Sub Form_MemoBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Because the flag is cleared here, later resizes leave the picture and tooltip alone
        ' until something sets the flag to true again.
        If Me.WindowFormState Then
            Me.WindowFormState = False
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Each link label calls the icon handler with the same number, so clicking the text or the
        ' icon runs the same code.
        Call Icon1_Click(sender, e)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Call Icon2_Click(sender, e)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Call Icon3_Click(sender, e)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Call Icon4_Click(sender, e)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Call Icon5_Click(sender, e)
    End Sub

    '새쪽지 보내기
    Private Sub MenuItem_새쪽지보내기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_새쪽지보내기.Click
        ' The menu items also reuse the icon handlers, so the menu, link and icon versions of an
        ' action cannot drift apart.
        Call Icon1_Click(sender, e)
    End Sub

    '받은쪽지 회신
    Private Sub MenuItem_받은쪽지회신_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_받은쪽지회신.Click
        Call Icon2_Click(sender, e)
    End Sub

    '받은쪽지 전달
    Private Sub MenuItem_받은쪽지전달_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_받은쪽지전달.Click
        Call Icon3_Click(sender, e)
    End Sub

    '선택쪽지 삭제
    Private Sub MenuItem_선택쪽지삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_선택쪽지삭제.Click
        Call Icon4_Click(sender, e)
    End Sub

    '창닫기
    Private Sub MenuItem_닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_닫기.Click
        Me.Close()
    End Sub

    Private Sub MenuItem_상대방프로필보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_상대방프로필보기.Click
        Call Icon5_Click(sender, e)
    End Sub

    '항상위
    Private Sub MenuItem_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_항상위.Click
        ' The check mark is toggled first, and both TopMost and SetAlwaysOnTop then take their
        ' value from it, so the menu state and the window state stay equal.
        MenuItem_항상위.Checked = Not (MenuItem_항상위.Checked)
        If MenuItem_항상위.Checked = True Then
            TopMost = True
        Else
            TopMost = False
        End If
        SetAlwaysOnTop(MenuItem_항상위.Checked)
    End Sub

    '환경설정
    Private Sub MenuItem_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_환경설정.Click
        ' The dialog opens only if the settings form is not already visible, since ShowDialog on a
        ' visible form throws; it always opens on the first tab.
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    '홈페이지 가기
    Private Sub MenuItem_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_홈페이지가기.Click
        ' Any failure to start the process for the web site is caught and ignored, so the menu
        ' item then does nothing instead of raising an error.
        Try
            ShellOpen(CompanyWebSite)
        Catch
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' The panel is filled white and then given a solid one-pixel border in RGB (213, 223, 229)
        ' around its client rectangle.
        Dim g As Graphics = Me.Panel1.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Me.Panel1.Width, Me.Panel1.Height)
        Dim rec As Rectangle = Me.Panel1.ClientRectangle
        Dim BorderColor As Drawing.Color = Drawing.Color.FromArgb(213, 223, 229)
        System.Windows.Forms.ControlPaint.DrawBorder(g, rec, BorderColor, System.Windows.Forms.ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' This repeats the Paint drawing so that the white fill and border match the new panel
        ' size as soon as it changes.
        Dim g As Graphics = Me.Panel1.CreateGraphics()
        g.FillRectangle(Brushes.White, 0, 0, Me.Panel1.Width, Me.Panel1.Height)
        Dim rec As Rectangle = Me.Panel1.ClientRectangle
        Dim BorderColor As Drawing.Color = Drawing.Color.FromArgb(213, 223, 229)
        System.Windows.Forms.ControlPaint.DrawBorder(g, rec, BorderColor, System.Windows.Forms.ButtonBorderStyle.Solid)
        g.Dispose()
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    Private Sub Icon6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon6.Click
        '보관함으로 이동
        Dim Msg As String
        Msg = ""
        If Me.DisplayType = 1 Then

            If ListView.SelectedItems.Count > 0 Then
                If ShowQuestionBox("메디통 메신저", _
                                   "선택한 쪽지를 보관하시겠습니까?", _
                                   False) Then
                    Dim Info As MemoInfoType
                    Dim Item As ListViewItem
                    ' One message is sent per selected item: "BO", then the GuID from the item's
                    ' Tag (read as MemoInfoType), then Chr(2); a note with GuID X produces "BO" &
                    ' X & Chr(2).
                    For Each Item In ListView.SelectedItems
                        ' An exception from the cast or the send is shown and skips only that
                        ' item, and the loop goes on with the rest of the selection.
                        Try
                            If Item IsNot Nothing Then
                                Info = CType(Item.Tag, MemoInfoType)
                                Msg = "BO" & Info.GuID & Chr(2)
                                Form_Main.Socket.SendData(Msg)
                                ' Pending window messages are processed after each send before the
                                ' next item is handled.
                                System.Windows.Forms.Application.DoEvents()
                            End If
                        Catch ex As Exception
                            MessageBox.Show("쪽지를 보관하지 못했습니다." & vbCrLf & ex.Message, "메디통 메신저", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Next
                End If
            End If
        End If

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Call Icon6_Click(sender, e)
    End Sub

End Class


#Region "칼럼정렬 클래스"
''' <summary>
''' Sorts ListView items by one column, comparing it as text, as a number, as a date written
''' yyyy년MM월dd일 HH시mm분ss초 or as a size written "#,##0.0 KB", in the direction it was given.
''' </summary>
Class ListViewItemComparer
    Implements IComparer
    Public Enum ColumnType
        ColumnText = 0
        ColumnNumber = 1
        [String] = 2
        DateType = 3
        DateTime = 4
        FileSize = 5
    End Enum
    Private InSortOrder As SortOrder
    Private InColumnType As ColumnType
    Private InColumn As Integer

    ''' <summary>
    ''' Column, type and order are stored once, so a new comparer is needed to sort by a different
    ''' column or direction.
    ''' </summary>
    Public Sub New(ByVal Column As Integer, ByVal ColumnType As ColumnType, ByRef SortOrder As SortOrder)
        Me.InColumn = Column
        Me.InColumnType = ColumnType
        Me.InSortOrder = SortOrder
    End Sub

    Public Function Compare(ByVal X As Object, ByVal Y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim L1 As ListViewItem = CType(X, ListViewItem)
        Dim L2 As ListViewItem = CType(Y, ListViewItem)
        Dim Factor As Integer

        ' Factor flips or cancels the raw result: comparing "apple" with "banana" gives -1
        ' ascending and 1 descending, and with None every pair returns 0 and counts as equal.
        Select Case Me.InSortOrder
            Case SortOrder.Ascending
                Factor = 1
            Case SortOrder.Descending
                Factor = -1
            Case SortOrder.None
                Factor = 0
        End Select
        Dim First As Object
        Dim Second As Object
        ' Column 0 is the item's own Text and other columns come from SubItems, so that index must
        ' exist on both items.
        If Me.InColumn = 0 Then
            First = L1.Text
            Second = L2.Text
        Else
            First = L1.SubItems(Me.InColumn).Text
            Second = L2.SubItems(Me.InColumn).Text
        End If
        Select Case Me.InColumnType
            Case ColumnType.ColumnText, ColumnType.String
                ' Text columns use String.CompareTo, so "10" sorts before "9".
                Return (CStr(First).CompareTo(CStr(Second)) * Factor)
            Case ColumnType.DateType, ColumnType.DateTime
                ' Texts that are not such dates (other columns) are compared as text.
                Dim F, S As Date
                If Date.TryParseExact(CStr(First), "yyyy년MM월dd일 HH시mm분ss초", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, F) AndAlso
                   Date.TryParseExact(CStr(Second), "yyyy년MM월dd일 HH시mm분ss초", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, S) Then
                    Return (F.CompareTo(S) * Factor)
                End If
                Return (CStr(First).CompareTo(CStr(Second)) * Factor)
            Case ColumnType.FileSize
                ' "1,234.5 KB" is read without its group commas; "없음" counts as 0.
                Dim F As Double = Val(Replace(CStr(First), ",", ""))
                Dim S As Double = Val(Replace(CStr(Second), ",", ""))
                Return (F.CompareTo(S) * Factor)
            Case ColumnType.ColumnNumber
                ' Val reads only the leading numeric part: "12abc" gives 12 and "abc" gives 0, so
                ' "9" sorts before "10" here.
                Dim F As Double = Val(First)
                Dim S As Double = Val(Second)
                Return (F.CompareTo(S) * Factor)
        End Select
    End Function
End Class
#End Region
