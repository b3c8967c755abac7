''' <summary>
''' RichTextBox of the chat window with links of any text and controls kept over the text.
''' InsertLink writes the link text underlined in the link colour, followed by as many zero-width
''' characters as Chr(1) &amp; hyperlink has (where Windows' RichTextBox would hold them as hidden
''' text, so the callers' character offsets stay as they are), and remembers the range; a left
''' click on the text raises LinkClicked with text &amp; Chr(1) &amp; hyperlink. The ranges are
''' kept here, not as CFE_LINK or hidden text, because Mono's RichTextBox has neither (and draws a
''' line wrongly once it mixes font sizes). The ranges and the controls' character indexes move
''' with every SelectedText replacement before them; a replacement of a control's character hides
''' the control.
''' </summary>
Public Class RichTextBoxEx
    Inherits System.Windows.Forms.RichTextBox

    Private Class LinkRange
        Public Start As Integer
        Public Length As Integer
        Public TextLength As Integer
        Public LinkText As String
    End Class

    Private Class ControlPosition
        Public Control As Control
        Public CharIndex As Integer
    End Class

    Private LinkList As New List(Of LinkRange)
    Private ControlList As New List(Of ControlPosition)

    Public Sub New()
        MyBase.New()

        ' URL text would otherwise raise LinkClicked without the Chr(1) part.
        Me.DetectUrls = False
    End Sub

    ''' <summary>
    ''' Inserts text as a link carrying hyperlink, at position or, without one, at the caret.
    ''' </summary>
    Public Sub InsertLink(ByVal font As Font, ByVal text As String, ByVal hyperlink As String, Optional ByVal position As Integer = -1)
        Dim Link As New LinkRange

        If font Is Nothing Then font = Me.Font
        If position < 0 Then position = Me.SelectionStart

        Link.LinkText = text & Chr(1) & hyperlink
        Link.Start = position
        Link.Length = Link.LinkText.Length
        Link.TextLength = text.Length

        Me.Select(position, 0)
        Me.SelectedText = text & StrDup(Link.Length - text.Length, ChrW(&H200B))
        LinkList.Add(Link)

        Me.Select(position, text.Length)
        Me.SelectionFont = New Font(font, font.Style Or FontStyle.Underline)
        Me.SelectionColor = Color.Blue

        ' The zero-width part carries the plain format on to the text written after the link.
        Me.Select(position + text.Length, Link.Length - text.Length)
        Me.SelectionFont = font
        Me.SelectionColor = Me.ForeColor

        Me.Select(position + Link.Length, 0)
        PlaceControls()
    End Sub

    ''' <summary>
    ''' Shows control (a child of the form or of a panel) over the character at charIndex, or just
    ''' past a link that follows it on that line, and keeps it there while the text scrolls, grows
    ''' or is resized; it is hidden while that character is out of view, and forgotten once it is
    ''' taken off its parent.
    ''' </summary>
    Public Sub InsertControl(ByVal control As Control, ByVal charIndex As Integer)
        Dim Item As New ControlPosition

        Item.Control = control
        Item.CharIndex = charIndex
        ControlList.Add(Item)

        control.BringToFront()
        PlaceControls()
    End Sub

    Public Overrides Property SelectedText() As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            Dim Start As Integer = Me.SelectionStart
            ' Mono's SelectionLength can be one more than the selected characters.
            Dim Length As Integer = MyBase.SelectedText.Length
            Dim OldLength As Integer = Me.TextLength
            Dim NewFont As Font = Nothing
            Dim NewColor As Color
            Dim Delta As Integer

            ' The new text takes the format of the first replaced character, as in Windows'
            ' RichTextBox (Mono's takes it from elsewhere).
            If Length > 0 Then
                Me.Select(Start, 1)
                NewFont = Me.SelectionFont
                NewColor = Me.SelectionColor
                Me.Select(Start, Length)
            End If

            MyBase.SelectedText = value
            Delta = Me.TextLength - OldLength

            If NewFont IsNot Nothing AndAlso Length + Delta > 0 Then
                Me.Select(Start, Length + Delta)
                Me.SelectionFont = NewFont
                Me.SelectionColor = NewColor
                Me.Select(Start + Length + Delta, 0)
            End If

            MoveRanges(Start, Length, Delta)
        End Set
    End Property

    ''' <summary>
    ''' Windows' RichTextBox keeps a colour without its alpha, so Color.FromArgb(0) (the chat's
    ''' stored default colour) shows black there; Mono's would draw such text invisible.
    ''' </summary>
    Public Shadows Property SelectionColor() As Color
        Get
            Return MyBase.SelectionColor
        End Get
        Set(ByVal value As Color)
            MyBase.SelectionColor = Color.FromArgb(255, value)
        End Set
    End Property

    ''' <summary>Mono's SelectAll selects nothing when the text ends with a line break.</summary>
    Public Shadows Sub SelectAll()
        Me.Select(0, Me.TextLength)
    End Sub

    ''' <summary>
    ''' Mono's RichTextBox writes each character above U+007F as \' and all its hex digits, which
    ''' for one above U+00FF (Hangul, for one) are more than the two \' takes, so the file reads
    ''' back garbled; such a character is written as \uN? here, RTF's form for it.
    ''' </summary>
    Public Shadows Sub SaveFile(ByVal path As String, ByVal fileType As RichTextBoxStreamType)
        Dim Rtf As String
        Dim Result As New System.Text.StringBuilder
        Dim Escapes As New List(Of Integer)
        Dim Wide As New List(Of Integer)
        Dim Index, Digits, Code, TextIndex As Integer

        If fileType <> RichTextBoxStreamType.RichText Then
            MyBase.SaveFile(path, fileType)
            Exit Sub
        End If

        Rtf = MyBase.Rtf
        ' Where each \' is (an escaped backslash is passed over).
        Index = 0
        Do While Index < Rtf.Length - 1
            If Rtf(Index) = "\"c AndAlso Rtf(Index + 1) = "'"c Then Escapes.Add(Index)
            Index = Index + If(Rtf(Index) = "\"c, 2, 1)
        Loop
        ' The text's own characters above U+007F are the last escapes, in order, which tells their
        ' digits; any escape before them (in a font name) is read as up to four digits.
        For Each Character As Char In MyBase.Text
            If Convert.ToInt32(Character) > 127 Then Wide.Add(Convert.ToInt32(Character))
        Next

        Index = 0
        For i As Integer = 0 To Escapes.Count - 1
            Result.Append(Rtf, Index, Escapes(i) - Index)
            TextIndex = i - (Escapes.Count - Wide.Count)
            If TextIndex >= 0 Then
                Code = Wide(TextIndex)
                Digits = Hex(Code).Length
            Else
                Digits = 0
                Do While Digits < 4 AndAlso Escapes(i) + 2 + Digits < Rtf.Length AndAlso Uri.IsHexDigit(Rtf(Escapes(i) + 2 + Digits))
                    Digits = Digits + 1
                Loop
                Code = Convert.ToInt32("0" & Rtf.Substring(Escapes(i) + 2, Digits), 16)
            End If

            If Code > 255 Then
                Result.Append("\u" & CStr(If(Code > 32767, Code - 65536, Code)) & "?")
            Else
                Result.Append(Rtf, Escapes(i), 2 + Digits)
            End If
            Index = Escapes(i) + 2 + Digits
        Next
        Result.Append(Rtf, Index, Rtf.Length - Index)

        IO.File.WriteAllText(path, Result.ToString, System.Text.Encoding.ASCII)
    End Sub

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value

            ' The base constructor may set Text before the lists exist.
            If LinkList Is Nothing Then Exit Property

            LinkList.Clear()
            For Each Item As ControlPosition In ControlList
                Item.Control.Visible = False
            Next
            ControlList.Clear()
        End Set
    End Property

    ' Start..Start+Length was replaced and the text grew by Delta characters. A link the
    ' replacement cuts into stops being one.
    Private Sub MoveRanges(ByVal Start As Integer, ByVal Length As Integer, ByVal Delta As Integer)
        For Each Link As LinkRange In LinkList.ToArray()
            If Link.Start >= Start + Length Then
                Link.Start = Link.Start + Delta
            ElseIf Link.Start + Link.Length > Start Then
                If Length > 0 Then
                    LinkList.Remove(Link)
                Else
                    Link.Length = Link.Length + Delta
                End If
            End If
        Next

        For Each Item As ControlPosition In ControlList.ToArray()
            If Item.CharIndex >= Start + Length Then
                Item.CharIndex = Item.CharIndex + Delta
            ElseIf Item.CharIndex >= Start AndAlso Length > 0 Then
                ' Its character was replaced: the control goes with it, as an embedded object would.
                Item.Control.Visible = False
                ControlList.Remove(Item)
            End If
        Next

        PlaceControls()
    End Sub

    Private Sub PlaceControls()
        Dim CharPoint As Point

        If ControlList Is Nothing OrElse ControlList.Count = 0 OrElse Not Me.IsHandleCreated Then Exit Sub

        For Each Item As ControlPosition In ControlList.ToArray()
            If Item.Control.IsDisposed OrElse Item.Control.Parent Is Nothing Then
                ControlList.Remove(Item)
            Else
                CharPoint = Me.GetPositionFromCharIndex(Item.CharIndex)
                ' A link written just after the control (its "(취소)") stays in view: the control
                ' moves on past it, as text after an embedded object would.
                For Each Link As LinkRange In LinkList
                    Dim TextStart As Point = Me.GetPositionFromCharIndex(Link.Start)
                    If Link.Start >= Item.CharIndex AndAlso TextStart.Y = CharPoint.Y AndAlso TextStart.X < CharPoint.X + Item.Control.Width Then
                        CharPoint.X = Math.Max(CharPoint.X, Me.GetPositionFromCharIndex(Link.Start + Link.TextLength).X + 4)
                    End If
                Next
                Item.Control.Location = Item.Control.Parent.PointToClient(Me.PointToScreen(CharPoint))
                Item.Control.Visible = Item.CharIndex <= Me.TextLength AndAlso CharPoint.Y >= 0 _
                                       AndAlso CharPoint.Y + Item.Control.Height <= Me.ClientSize.Height
            End If
        Next
    End Sub

    ' The link whose text is under Location, or Nothing.
    Private Function GetLinkAt(ByVal Location As Point) As LinkRange
        Dim Index As Integer = Me.GetCharIndexFromPosition(Location)
        Dim TextStart, TextEnd As Point

        For Each Link As LinkRange In LinkList
            If Index >= Link.Start AndAlso Index < Link.Start + Link.Length Then
                TextStart = Me.GetPositionFromCharIndex(Link.Start)
                TextEnd = Me.GetPositionFromCharIndex(Link.Start + Link.TextLength)
                ' A link on one line counts only between its ends (past a line's end the nearest
                ' character is the line's last one).
                If TextStart.Y <> TextEnd.Y OrElse (Location.X >= TextStart.X AndAlso Location.X < TextEnd.X) Then
                    Return Link
                End If
            End If
        Next

        Return Nothing
    End Function

    Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
        Dim Link As LinkRange = Nothing

        If mevent.Button = MouseButtons.Left AndAlso MyBase.SelectedText.Length = 0 Then Link = GetLinkAt(mevent.Location)

        MyBase.OnMouseUp(mevent)

        If Link IsNot Nothing Then
            OnLinkClicked(New LinkClickedEventArgs(Link.LinkText))
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        If GetLinkAt(e.Location) IsNot Nothing Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.IBeam
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        PlaceControls()
    End Sub

    Protected Overrides Sub OnVScroll(ByVal e As EventArgs)
        MyBase.OnVScroll(e)
        PlaceControls()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        PlaceControls()
    End Sub

    Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
        MyBase.OnLocationChanged(e)
        PlaceControls()
    End Sub
End Class
