' Stand-in for the messenger server (see Program.vb): the TCP side. Each request of the messenger
' (protocol.md §1) gets the reply its handler parses (§2), and what concerns others is relayed in
' the shape their handlers parse (§2.9). All state is guarded by one lock.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Once Start has bound the loopback port, AcceptLoop keeps accepting clients, giving each a
''' numbered session and a background reader thread that passes payloads to Handle. When reading
''' ends, the thread drops the session and, if it was the user's current one, sends AE state 0 to
''' the others. The first two characters of a payload pick the request, and other codes are ignored
''' until AB logs the session in. A later login of the same user unsets the older session's Current
''' flag and sends it AR. GetPhoto prefers photos stored by CB over the photo folder.
''' </summary>
Public Class MessengerServer

    Private Shared ReadOnly STX As String = ChrW(2)
    Private Shared ReadOnly ETX As String = ChrW(3)

    Private ReadOnly Data As DirectoryData
    Private ReadOnly WebRoot As String
    Private ReadOnly Gate As New Object
    Private ReadOnly Sessions As New List(Of Session)
    ''' <summary>Photos changed by CB, by "&lt;EmpSeqNo&gt;/&lt;file&gt;".</summary>
    Private ReadOnly UploadedPhotos As New Dictionary(Of String, Byte())
    Private Listener As TcpListener
    Private LastSessionId As Integer

    Public Sub New(ByVal Data As DirectoryData, ByVal WebRoot As String)
        Me.Data = Data
        Me.WebRoot = WebRoot
    End Sub

#Region "Connections"

    Public Sub Start(ByVal Port As Integer)
        Listener = New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
    End Sub

    Public Sub AcceptLoop()
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim NewSession As Session
            SyncLock Gate
                LastSessionId += 1
                NewSession = New Session(LastSessionId, Client)
                Sessions.Add(NewSession)
            End SyncLock
            Log(NewSession.Name & " connected from " & NewSession.Peer)
            Dim Reader As New Thread(Sub()
                                         NewSession.ReadLoop(AddressOf Handle)
                                         Disconnected(NewSession)
                                     End Sub)
            Reader.IsBackground = True
            Reader.Start()
        Loop
    End Sub

    ''' <summary>The messenger sends no logout: a closed connection is the logout (AE ␂0).</summary>
    Private Sub Disconnected(ByVal Closed As Session)
        SyncLock Gate
            Sessions.Remove(Closed)
            Closed.Close()
            Log(Closed.Name & " disconnected")
            If Closed.User IsNot Nothing AndAlso Closed.Current Then
                Closed.Current = False
                Broadcast(Closed, "AE", Closed.User.LoginID & STX & "0")
            End If
        End SyncLock
    End Sub

    Private Function SessionOf(ByVal User As UserRecord) As Session
        Return Sessions.Find(Function(s) s.Current AndAlso s.User Is User)
    End Function

    ''' <summary>To every logged-in messenger but From.</summary>
    Private Sub Broadcast(ByVal From As Session, ByVal Code As String, ByVal Message As String)
        For Each Other As Session In Sessions.ToArray()
            If Other IsNot From AndAlso Other.Current Then Other.Send(Code, "1", Message)
        Next
    End Sub

    ''' <summary>
    ''' To each member of a ␃ list (EmpSeqNo, or LoginID) but the sender, once each, when online.
    ''' </summary>
    Private Sub Relay(ByVal From As Session, ByVal Members As String, ByVal Code As String, ByVal Message As String)
        Dim Done As New List(Of UserRecord)
        For Each Id As String In Split(Members, ETX)
            If Id.Length = 0 Then Continue For
            Dim Member As UserRecord = Data.FindAny(Id)
            If Member Is Nothing Then
                Log(From.Name & " relay " & Code & ": unknown member " & Id)
            ElseIf Member IsNot From.User AndAlso Not Done.Contains(Member) Then
                Done.Add(Member)
                Dim Target As Session = SessionOf(Member)
                If Target Is Nothing Then
                    Log(From.Name & " relay " & Code & ": " & Member.LoginID & " is offline, not delivered")
                Else
                    Target.Send(Code, "1", Message)
                End If
            End If
        Next
    End Sub

#End Region

#Region "Requests"

    Private Sub Handle(ByVal From As Session, ByVal Payload As String)
        SyncLock Gate
            Log(From.Name & " C>S " & Shown(Payload))
            Try
                Dim Code As String = Left(Payload, 2)
                Dim Rest As String = Mid(Payload, 3)
                If Code = "AB" Then
                    Login(From, Rest)
                ElseIf From.User Is Nothing OrElse Not From.Current Then
                    Log(From.Name & " not logged in: ignored")
                Else
                    Dispatch(From, Code, Rest)
                End If
            Catch ex As Exception
                Log(From.Name & " error: " & ex.ToString())
            End Try
        End SyncLock
    End Sub

    Private Sub Dispatch(ByVal From As Session, ByVal Code As String, ByVal Rest As String)
        Dim Me_ As UserRecord = From.User
        Dim F() As String = Split(Rest, STX)

        Select Case Code
            Case "HP"
                Dim Pairs As New List(Of String)
                For Each Page As String() In Data.HomePages
                    Pairs.Add(Page(0))
                    Pairs.Add(Page(1))
                Next
                From.Send("HP", "1", String.Join(STX, Pairs))
            Case "PR"
                Dim User As UserRecord = If(Data.FindAny(Rest), Me_)
                From.Send("PR", "1", CStr(User.Approvals))
            Case "AA"
                Dim User As UserRecord = If(Data.FindAny(Rest), Me_)
                From.Send("AA", "1", CStr(UnreadCount(User)))
            Case "AG"
                Dim Fields As New List(Of String)
                For Each Group As CompanyGroup In Data.Groups
                    Fields.AddRange(New String() {Group.Id, Group.Name, Group.Parent})
                Next
                From.Send("AG", "1", String.Join(STX, Fields))
            Case "AL"
                Dim Records As New List(Of String)
                For Each User As UserRecord In Data.Users
                    Records.Add(Record(User.GroupId, User))
                Next
                From.Send("AL", "1", String.Join(STX, Records))
            Case "AH"
                Dim Fields As New List(Of String)
                For Each Group As PrivateGroup In Me_.PrivateGroups
                    Fields.Add(Group.Id)
                    Fields.Add(Group.Name)
                Next
                From.Send("AH", "1", String.Join(STX, Fields))
            Case "AM"
                Dim Records As New List(Of String)
                For Each Group As PrivateGroup In Me_.PrivateGroups
                    For Each Member As String In Group.Members
                        Dim User As UserRecord = Data.FindByEmp(Member)
                        If User IsNot Nothing Then Records.Add(Record(Group.Id, User))
                    Next
                Next
                From.Send("AM", "1", String.Join(STX, Records))
            Case "BL"
                From.Send("BL", "1", LinkList(Me_))
            Case "CA"
                Dim Items() As String = Split(Rest, ETX)
                Me_.Links.Clear()
                For Index As Integer = 0 To Items.Length - 2 Step 2
                    If Items(Index).Length > 0 OrElse Items(Index + 1).Length > 0 Then
                        Me_.Links.Add(New String() {Items(Index), Items(Index + 1)})
                    End If
                Next
                From.Send("CA", "1", LinkList(Me_))

            Case "AE"
                If Rest.Length = 1 AndAlso "0123456".Contains(Rest) Then
                    From.State = CInt(Rest)
                    Broadcast(From, "AE", Me_.LoginID & STX & Rest)
                Else
                    Log(From.Name & " AE: bad state, ignored")
                End If
            Case "AD"
                Me_.NickName = Rest
                Broadcast(Nothing, "AD", Me_.LoginID & STX & Rest)
            Case "AT"
                Dim User As UserRecord = Data.FindAny(F(0))
                If User Is Nothing Then
                    From.Send("AT", "2", Rest)
                Else
                    ' LoginID, name, position, nickname, phone, mobile, department, photo, photo folder.
                    From.Send("AT", "1", String.Join(STX, New String() {User.LoginID, User.Name, User.Position, User.NickName,
                                                                        User.Phone, User.Mobile, User.Part, User.Photo, User.EmpSeqNo}))
                End If
            Case "CB"
                ChangePhoto(From, F)
            Case "CC"
                Dim Hashes() As String = Split(Rest, ETX)
                If Hashes.Length <> 2 OrElse Hashes(1).Length = 0 Then
                    From.Send("CC", "3", "")
                ElseIf Hashes(0) <> Me_.PasswordHash Then
                    From.Send("CC", "2", "")
                Else
                    Me_.PasswordHash = Hashes(1)
                    From.Send("CC", "1", "")
                End If

            Case "AI", "AJ", "AK", "AN", "AO", "AP"
                PrivateGroupRequest(From, Code, Rest, F)

            Case "AQ", "AV", "BD"
                ' guid␂from␂(member␃)*␂font␂text␂type: the same payload to the other members.
                If F.Length < 3 Then Log(From.Name & " " & Code & ": too few fields") : Return
                Relay(From, F(2), Code, Rest)
            Case "BF"
                ' Sent guid␂flag␂(member␃)*; parsed x␂guid␂flag␂typist (Form_Main.14.vb:26-43).
                If F.Length < 3 Then Log(From.Name & " BF: too few fields") : Return
                Relay(From, F(2), "BF", Me_.EmpSeqNo & STX & F(0) & STX & F(1) & STX & Me_.EmpSeqNo)
            Case "BE"
                ' Sent guid␂(member␃)*; parsed leaver␂guid (Form_Main.13.vb:666-684).
                If F.Length < 2 Then Log(From.Name & " BE: too few fields") : Return
                Relay(From, F(1), "BE", Me_.EmpSeqNo & STX & F(0))
            Case "BG"
                ' Sent a␂from␂target(s)␂guid␂handle␂rest; parsed a␂from␂guid␂handle␂rest (§3).
                If F.Length < 5 Then Log(From.Name & " BG: too few fields") : Return
                Dim Tail As String = If(F.Length > 5, String.Join(STX, F, 5, F.Length - 5), "")
                Relay(From, F(2), "BG", F(0) & STX & F(1) & STX & F(3) & STX & F(4) & STX & Tail)

            Case "AS", "AY", "AW", "AX", "BC", "BM", "BO", "BA", "BB", "BN"
                MemoRequest(From, Code, Rest, F)

            Case Else
                Log(From.Name & " " & Code & ": not answered (no such request in the messenger's server protocol)")
        End Select
    End Sub

    Private Sub Login(ByVal From As Session, ByVal Rest As String)
        ' LoginID␂MD5Encode(password)␂OfficeID (the office id is not checked).
        Dim F() As String = Split(Rest, STX)
        Dim User As UserRecord = Data.FindByLogin(F(0))

        If User Is Nothing Then
            From.Send("AB", "1", "0")
            Return
        End If
        If F.Length < 2 OrElse F(1) <> User.PasswordHash Then
            From.Send("AB", "1", "2")
            Return
        End If

        Dim Older As Session = SessionOf(User)
        If Older IsNot Nothing AndAlso Older IsNot From Then
            Older.Current = False
            Older.Send("AR", "1", "")
        End If
        From.User = User
        From.State = 1
        From.Current = True

        Dim UpdateURL As String = ""
        If Data.UpdateVersion.Length > 0 Then UpdateURL = WebRoot & "/update/" & Uri.EscapeDataString(Data.UpdateFile)
        From.Send("AB", "1", String.Join(STX, New String() {"1", User.LoginID, User.Name, User.Position, User.NickName, User.Phone,
                                                            User.Mobile, User.Part, User.Photo, Data.UpdateVersion, UpdateURL,
                                                            User.EmpSeqNo, User.OfficeCode}))
        Broadcast(From, "AE", User.LoginID & STX & "1")
    End Sub

    ''' <summary>The 12-field user record of AL/AM (protocol.md §2.2); state and IP are live.</summary>
    Private Function Record(ByVal GroupId As String, ByVal User As UserRecord) As String
        Dim Online As Session = SessionOf(User)
        Return String.Join(STX, New String() {GroupId, User.LoginID, User.Name, User.Position, User.NickName,
                                              CStr(If(Online Is Nothing, User.State, Online.State)),
                                              User.Phone, User.Mobile, User.Part,
                                              If(Online Is Nothing, User.IP, Online.Peer),
                                              User.EmpSeqNo, User.OfficeCode})
    End Function

    Private Function LinkList(ByVal User As UserRecord) As String
        Dim Result As String = ""
        For Each Link As String() In User.Links
            Result &= Link(0) & ETX & Link(1) & ETX
        Next
        Return Result
    End Function

    ''' <summary>CB&lt;file name&gt;␂&lt;base64 of the image&gt;: the sender's new photo.</summary>
    Private Sub ChangePhoto(ByVal From As Session, ByVal F() As String)
        Dim FileName As String = Path.GetFileName(F(0))
        Dim Bytes() As Byte
        Try
            Bytes = Convert.FromBase64String(If(F.Length > 1, F(1), ""))
        Catch ex As FormatException
            Bytes = Nothing
        End Try
        If FileName.Length = 0 OrElse Bytes Is Nothing OrElse Bytes.Length = 0 Then
            From.Send("CB", "2", "")
            Return
        End If
        UploadedPhotos(From.User.EmpSeqNo & "/" & FileName) = Bytes
        From.User.Photo = FileName
        From.Send("CB", "1", "")
    End Sub

    ''' <summary>A photo for /member/&lt;folder&gt;/&lt;file&gt;: changed by CB, else from the photo folder.</summary>
    Public Function GetPhoto(ByVal Folder As String, ByVal FileName As String) As Byte()
        If Folder.Contains("..") OrElse FileName.Contains("..") OrElse Folder.Length = 0 OrElse FileName.Length = 0 Then Return Nothing
        SyncLock Gate
            If UploadedPhotos.ContainsKey(Folder & "/" & FileName) Then Return UploadedPhotos(Folder & "/" & FileName)
        End SyncLock
        Dim FullName As String = Path.Combine(Data.PhotoFolder, Folder, FileName)
        If File.Exists(FullName) Then Return File.ReadAllBytes(FullName)
        Return Nothing
    End Function

    ''' <summary>The file served as /update/&lt;name&gt;, when the data names one.</summary>
    Public Function GetUpdateFile(ByVal FileName As String) As String
        If Data.UpdateFile.Length = 0 OrElse FileName <> Data.UpdateFile OrElse Not File.Exists(Data.UpdateSource) Then Return Nothing
        Return Data.UpdateSource
    End Function

#End Region

#Region "Private groups and friends"

    Private Sub PrivateGroupRequest(ByVal From As Session, ByVal Code As String, ByVal Rest As String, ByVal F() As String)
        Dim Groups As List(Of PrivateGroup) = From.User.PrivateGroups
        Dim FindGroup As Func(Of String, PrivateGroup) = Function(Id) Groups.Find(Function(g) g.Id = Id)

        Select Case Code
            Case "AI"
                ' name → newGid␂name; 2 = a group of that name exists.
                If Groups.Exists(Function(g) g.Name = Rest) Then
                    From.Send("AI", "2", Rest)
                Else
                    Dim Group As New PrivateGroup With {.Id = Data.NewGroupId(), .Name = Rest}
                    Groups.Add(Group)
                    From.Send("AI", "1", Group.Id & STX & Group.Name)
                End If
            Case "AJ"
                ' gid␂old␂new → the same; 2 = another group has the new name.
                Dim Group As PrivateGroup = FindGroup(F(0))
                If Group Is Nothing OrElse F.Length < 3 Then
                    From.Send("AJ", "4", Rest)
                ElseIf Groups.Exists(Function(g) g IsNot Group AndAlso g.Name = F(2)) Then
                    From.Send("AJ", "2", Rest)
                Else
                    Group.Name = F(2)
                    From.Send("AJ", "1", Rest)
                End If
            Case "AK"
                ' gid → gid; 2 = the group still has friends.
                Dim Group As PrivateGroup = FindGroup(Rest)
                If Group Is Nothing Then
                    From.Send("AK", "4", Rest)
                ElseIf Group.Members.Count > 0 Then
                    From.Send("AK", "2", Rest)
                Else
                    Groups.Remove(Group)
                    From.Send("AK", "1", Rest)
                End If
            Case "AN"
                ' Sent "G"gid␂EmpSeqNo␂LoginID; the reply's f0 is compared with the group's tree
                ' key ("G"+gid) and f1 is looked up as a LoginID (Form_Main.7.vb:175-184).
                Dim GroupId As String = If(F(0).StartsWith("G"), F(0).Substring(1), F(0))
                Dim Group As PrivateGroup = FindGroup(GroupId)
                Dim Friend_ As UserRecord = If(F.Length > 1, Data.FindByEmp(F(1)), Nothing)
                If Friend_ Is Nothing AndAlso F.Length > 2 Then Friend_ = Data.FindByLogin(F(2))
                If Group Is Nothing OrElse Friend_ Is Nothing Then
                    From.Send("AN", "4", Rest)
                ElseIf Group.Members.Contains(Friend_.EmpSeqNo) Then
                    From.Send("AN", "2", Rest)
                Else
                    Group.Members.Add(Friend_.EmpSeqNo)
                    From.Send("AN", "1", "G" & Group.Id & STX & Friend_.LoginID)
                End If
            Case "AO"
                ' gid␂EmpSeqNo → the same.
                Dim Group As PrivateGroup = FindGroup(F(0))
                Dim Friend_ As UserRecord = If(F.Length > 1, Data.FindAny(F(1)), Nothing)
                If Group Is Nothing OrElse Friend_ Is Nothing OrElse Not Group.Members.Contains(Friend_.EmpSeqNo) Then
                    From.Send("AO", "2", Rest)
                Else
                    Group.Members.Remove(Friend_.EmpSeqNo)
                    From.Send("AO", "1", F(0) & STX & F(1))
                End If
            Case "AP"
                ' srcGid␂EmpSeqNo␂dstGid (the client has already moved the node).
                Dim Source As PrivateGroup = FindGroup(F(0))
                Dim Target As PrivateGroup = If(F.Length > 2, FindGroup(F(2)), Nothing)
                Dim Friend_ As UserRecord = If(F.Length > 1, Data.FindAny(F(1)), Nothing)
                If Source Is Nothing OrElse Target Is Nothing OrElse Friend_ Is Nothing Then
                    From.Send("AP", "2", Rest)
                Else
                    Source.Members.Remove(Friend_.EmpSeqNo)
                    If Not Target.Members.Contains(Friend_.EmpSeqNo) Then Target.Members.Add(Friend_.EmpSeqNo)
                    From.Send("AP", "1", Rest)
                End If
        End Select
    End Sub

#End Region

#Region "Memos"

    Private Sub MemoRequest(ByVal From As Session, ByVal Code As String, ByVal Rest As String, ByVal F() As String)
        Dim Me_ As UserRecord = From.User

        Select Case Code
            Case "AS"
                ' from␂rcpt(␃rcpt)*␂text␂x␂1␂receipt␂office
                If F.Length < 3 Then From.Send("AZ", "9", "") : Return
                SendMemo(From, F(1), F(2), Field(F, 3), Field(F, 5), Field(F, 6))
            Case "AY"
                ' memoGuid␂from␂rcpts␂text␂x␂1␂receipt␂office␂: forwarded as a new memo.
                If F.Length < 4 Then From.Send("AZ", "9", "") : Return
                SendMemo(From, F(2), F(3), Field(F, 4), Field(F, 6), Field(F, 7))
            Case "AW"
                ' Mark read; the client asks AA itself right after, so nothing is answered.
                Dim Entry As MemoRecipient = RecipientEntry(F(0), Me_)
                If Entry IsNot Nothing Then Entry.Read = True
                Log(From.Name & " AW: " & If(Entry Is Nothing, "no such memo", "read") & " (no reply)")
            Case "AX"
                ' Delete from the received box.
                Dim Entry As MemoRecipient = RecipientEntry(F(0), Me_)
                If Entry Is Nothing OrElse Entry.Stored Then
                    From.Send("AX", "2", Rest)
                Else
                    Entry.Deleted = True
                    From.Send("AX", "1", Rest)
                End If
            Case "BM"
                ' Delete from the storage box.
                Dim Entry As MemoRecipient = RecipientEntry(F(0), Me_)
                If Entry Is Nothing OrElse Not Entry.Stored Then
                    From.Send("BM", "2", Rest)
                Else
                    Entry.Deleted = True
                    From.Send("BM", "1", Rest)
                End If
            Case "BO"
                ' Move a received memo to the storage box.
                Dim Entry As MemoRecipient = RecipientEntry(F(0), Me_)
                If Entry Is Nothing Then
                    From.Send("BO", "2", Rest)
                Else
                    Entry.Stored = True
                    From.Send("BO", "1", Rest)
                End If
            Case "BC"
                ' Delete from the sent box: memoGuid␂SenderID.
                Dim Item As Memo = Data.FindMemo(F(0))
                If Item Is Nothing OrElse Item.SenderEmpSeqNo <> Me_.EmpSeqNo OrElse Item.SenderDeleted Then
                    From.Send("BC", "2", Rest)
                Else
                    Item.SenderDeleted = True
                    From.Send("BC", "1", Rest)
                End If
            Case "BA", "BN"
                ' ␂idx␂search: received (BA) or stored (BN) memos, in the 0 / 1… / 4 batches.
                Dim Rows As New List(Of String)
                For Each Item As Memo In Data.Memos
                    Dim Entry As MemoRecipient = Item.Recipients.Find(Function(r) r.EmpSeqNo = Me_.EmpSeqNo)
                    If Entry Is Nothing OrElse Entry.Deleted OrElse Entry.Stored <> (Code = "BN") Then Continue For
                    If Not Matches(Field(F, 1), Field(F, 2), NameOf_(Item.SenderEmpSeqNo), Item.Text) Then Continue For
                    Rows.Add(ReceivedRow(Item, Entry, Me_))
                Next
                SendBatch(From, Code, Rows)
            Case "BB"
                Dim Rows As New List(Of String)
                For Each Item As Memo In Data.Memos
                    If Item.SenderEmpSeqNo <> Me_.EmpSeqNo OrElse Item.SenderDeleted Then Continue For
                    Dim Names As String = String.Join(", ", Item.Recipients.Select(Function(r) NameOf_(r.EmpSeqNo)))
                    If Not Matches(Field(F, 1), Field(F, 2), Names, Item.Text) Then Continue For
                    Rows.Add(SentRow(Item))
                Next
                SendBatch(From, "BB", Rows)
        End Select
    End Sub

    ''' <summary>
    ''' Stores a memo of the sender to the listed recipients (EmpSeqNo or LoginID, ␃ between or
    ''' after them, blanks skipped), answers AZ and pushes AS to the recipients who are online:
    ''' the request's own layout (protocol.md §2.7) with the new memo's guid added as field 7.
    ''' </summary>
    Private Sub SendMemo(ByVal From As Session, ByVal Recipients As String, ByVal Text As String, ByVal Extra As String,
                         ByVal ReceiptFlag As String, ByVal OfficeCode As String)
        Dim Item As New Memo With {.Guid = Guid.NewGuid().ToString(), .SenderEmpSeqNo = From.User.EmpSeqNo,
                                   .Time = Format(Now, "yyyyMMddHHmmss"), .Text = Text, .Extra = Extra,
                                   .ReceiptFlag = ReceiptFlag, .OfficeCode = If(OfficeCode.Length > 0, OfficeCode, From.User.OfficeCode)}
        For Each Id As String In Split(Recipients, ETX)
            Dim User As UserRecord = If(Id.Length > 0, Data.FindAny(Id), Nothing)
            If User Is Nothing Then
                If Id.Length > 0 Then Log(From.Name & " memo: unknown recipient " & Id)
            ElseIf Not Item.Recipients.Exists(Function(r) r.EmpSeqNo = User.EmpSeqNo) Then
                Item.Recipients.Add(New MemoRecipient With {.EmpSeqNo = User.EmpSeqNo})
            End If
        Next
        If Item.Recipients.Count = 0 Then
            From.Send("AZ", "9", "")
            Return
        End If

        Data.Memos.Add(Item)
        From.Send("AZ", "1", Item.Guid)
        Dim Push As String = String.Join(STX, New String() {Item.SenderEmpSeqNo, String.Join(ETX, Item.Recipients.Select(Function(r) r.EmpSeqNo)),
                                                           Item.Text, Item.Extra, "1", Item.ReceiptFlag, Item.OfficeCode, Item.Guid})
        For Each Entry As MemoRecipient In Item.Recipients
            Dim Target As Session = SessionOf(Data.FindByEmp(Entry.EmpSeqNo))
            If Target IsNot Nothing Then Target.Send("AS", "1", Push)
        Next
    End Sub

    Private Function RecipientEntry(ByVal MemoGuid As String, ByVal User As UserRecord) As MemoRecipient
        Dim Item As Memo = Data.FindMemo(MemoGuid)
        If Item Is Nothing Then Return Nothing
        Dim Entry As MemoRecipient = Item.Recipients.Find(Function(r) r.EmpSeqNo = User.EmpSeqNo)
        If Entry Is Nothing OrElse Entry.Deleted Then Return Nothing
        Return Entry
    End Function

    Private Function UnreadCount(ByVal User As UserRecord) As Integer
        Dim Count As Integer = 0
        For Each Item As Memo In Data.Memos
            If Item.Recipients.Exists(Function(r) r.EmpSeqNo = User.EmpSeqNo AndAlso Not r.Read AndAlso Not r.Deleted AndAlso Not r.Stored) Then Count += 1
        Next
        Return Count
    End Function

    ''' <summary>Search of the memo boxes: idx 0 = by name, 1 = by content; SQL-like % dropped.</summary>
    Private Shared Function Matches(ByVal Index As String, ByVal Search As String, ByVal Names As String, ByVal Text As String) As Boolean
        Dim Word As String = Search.Replace("%", "")
        If Word.Length = 0 Then Return True
        If Index = "1" Then Return Text.IndexOf(Word, StringComparison.OrdinalIgnoreCase) >= 0
        Return Names.IndexOf(Word, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    Private Sub SendBatch(ByVal From As Session, ByVal Code As String, ByVal Rows As List(Of String))
        From.Send(Code, "0", "")
        If Rows.Count = 0 Then
            From.Send(Code, "2", "")
            Return
        End If
        For Each Row As String In Rows
            From.Send(Code, "1", Row)
        Next
        From.Send(Code, "4", CStr(Rows.Count))
    End Sub

    Private Function NameOf_(ByVal EmpSeqNo As String) As String
        Dim User As UserRecord = Data.FindByEmp(EmpSeqNo)
        Return If(User Is Nothing, EmpSeqNo, User.Name)
    End Function

    ''' <summary>One extra recipient: id, LoginID, name, read flag (the client reads the last two).</summary>
    Private Function RecipientBlock(ByVal Entry As MemoRecipient) As String
        Dim User As UserRecord = Data.FindByEmp(Entry.EmpSeqNo)
        Return String.Join(STX, New String() {Entry.EmpSeqNo, If(User Is Nothing, "", User.LoginID), NameOf_(Entry.EmpSeqNo), If(Entry.Read, "1", "0")})
    End Function

    ''' <summary>
    ''' BA/BN row (Form_Main.13.vb:70-187): guid, SenderID, time, body, own read flag, sender name,
    ''' SenderChk, own id, own name, n, n blocks of the other recipients, OfficeCode at 10+4n.
    ''' </summary>
    Private Function ReceivedRow(ByVal Item As Memo, ByVal Entry As MemoRecipient, ByVal User As UserRecord) As String
        Dim Fields As New List(Of String) From {Item.Guid, Item.SenderEmpSeqNo, Item.Time, Item.Text, If(Entry.Read, "1", "0"),
                                                NameOf_(Item.SenderEmpSeqNo), If(Data.FindByEmp(Item.SenderEmpSeqNo) Is Nothing, "-1", "0"),
                                                User.EmpSeqNo, User.Name}
        Dim Others As List(Of MemoRecipient) = Item.Recipients.FindAll(Function(r) r IsNot Entry)
        Fields.Add(CStr(Others.Count))
        For Each Other As MemoRecipient In Others
            Fields.Add(RecipientBlock(Other))
        Next
        Fields.Add(Item.OfficeCode)
        Return String.Join(STX, Fields)
    End Function

    ''' <summary>
    ''' BB row (Form_Main.13.vb:476-603): guid, all recipient ids joined by ␃ (split again on
    ''' double-click), time, body, first recipient's read flag, first recipient's name, SenderChk,
    ''' n, first recipient's id and name, n blocks of the other recipients, OfficeCode at 10+4n.
    ''' </summary>
    Private Function SentRow(ByVal Item As Memo) As String
        Dim First As MemoRecipient = Item.Recipients(0)
        Dim Fields As New List(Of String) From {Item.Guid, String.Join(ETX, Item.Recipients.Select(Function(r) r.EmpSeqNo)), Item.Time,
                                                Item.Text, If(First.Read, "1", "0"), NameOf_(First.EmpSeqNo), "0",
                                                CStr(Item.Recipients.Count - 1), First.EmpSeqNo, NameOf_(First.EmpSeqNo)}
        For Index As Integer = 1 To Item.Recipients.Count - 1
            Fields.Add(RecipientBlock(Item.Recipients(Index)))
        Next
        Fields.Add(Item.OfficeCode)
        Return String.Join(STX, Fields)
    End Function

    Private Shared Function Field(ByVal F() As String, ByVal Index As Integer) As String
        Return If(Index < F.Length, F(Index), "")
    End Function

#End Region

End Class
