' Stand-in for the messenger server (see Program.vb): its directory, read from directory.xml,
' and what the clients change while it runs (kept in memory only).
Imports System.IO
Imports System.Text
Imports System.Xml

Public Class CompanyGroup
    Public Id As String
    Public Name As String
    Public Parent As String
End Class

Public Class PrivateGroup
    Public Id As String
    Public Name As String
    ''' <summary>Members by EmpSeqNo.</summary>
    Public Members As New List(Of String)
End Class

Public Class UserRecord
    Public LoginID As String
    ''' <summary>Base64(MD5(password)), as the client's MD5Encode makes it.</summary>
    Public PasswordHash As String
    Public Name As String
    Public Position As String
    Public NickName As String
    ''' <summary>The state the directory gives while the user is not connected.</summary>
    Public State As Integer
    Public Phone As String
    Public Mobile As String
    Public Part As String
    Public IP As String
    Public EmpSeqNo As String
    Public OfficeCode As String
    Public GroupId As String
    Public Photo As String
    Public Approvals As Integer
    Public PrivateGroups As New List(Of PrivateGroup)
    ''' <summary>Favourite links, title and URL.</summary>
    Public Links As New List(Of String())
End Class

Public Class MemoRecipient
    Public EmpSeqNo As String
    Public Read As Boolean
    Public Stored As Boolean
    Public Deleted As Boolean
End Class

Public Class Memo
    Public Guid As String
    Public SenderEmpSeqNo As String
    ''' <summary>yyyyMMddHHmmss</summary>
    Public Time As String
    Public Text As String
    ''' <summary>Field 3 of the AS request (empty from this client), kept as sent.</summary>
    Public Extra As String
    ''' <summary>"0" = the sender asked for a read receipt, "1" = not.</summary>
    Public ReceiptFlag As String
    Public OfficeCode As String
    Public SenderDeleted As Boolean
    Public Recipients As New List(Of MemoRecipient)
End Class

Public Class DirectoryData
    Public Groups As New List(Of CompanyGroup)
    Public Users As New List(Of UserRecord)
    ''' <summary>HP reply: key ("01", "02") and URL.</summary>
    Public HomePages As New List(Of String())
    Public UpdateVersion As String = ""
    Public UpdateFile As String = ""
    ''' <summary>Local file served as /update/&lt;UpdateFile&gt;.</summary>
    Public UpdateSource As String = ""
    ''' <summary>Folder of the photos: &lt;PhotoFolder&gt;/&lt;EmpSeqNo&gt;/&lt;file&gt;.</summary>
    Public PhotoFolder As String
    Public Memos As New List(Of Memo)
    Private LastGroupId As Integer

    Public Shared Function Load(ByVal FileName As String, ByVal WebRoot As String) As DirectoryData
        Dim Result As New DirectoryData
        Dim Doc As New XmlDocument
        Dim Folder As String = Path.GetDirectoryName(Path.GetFullPath(FileName))

        Doc.Load(FileName)
        ' photos/ beside the data file, else the stand-in's own (for a data file kept elsewhere).
        Result.PhotoFolder = Path.Combine(Folder, "photos")
        If Not Directory.Exists(Result.PhotoFolder) Then Result.PhotoFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "photos")

        For Each Node As XmlElement In Doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
            Select Case Node.Name
                Case "homepage"
                    Result.HomePages.Add(New String() {Node.GetAttribute("key"), Node.GetAttribute("url").Replace("{web}", WebRoot)})
                Case "update"
                    Result.UpdateVersion = Node.GetAttribute("version")
                    Result.UpdateFile = Node.GetAttribute("file")
                    If Node.GetAttribute("source").Length > 0 Then
                        Result.UpdateSource = Path.Combine(Folder, Node.GetAttribute("source"))
                    ElseIf Result.UpdateFile.Length > 0 Then
                        Result.UpdateSource = Path.Combine(Folder, "update", Result.UpdateFile)
                    End If
                Case "group"
                    Dim Group As New CompanyGroup With {.Id = Node.GetAttribute("id"), .Name = Node.GetAttribute("name"), .Parent = Node.GetAttribute("parent")}
                    If Group.Parent <> "ROOT" AndAlso Not Result.Groups.Exists(Function(g) g.Id = Group.Parent) Then
                        Throw New InvalidDataException("group " & Group.Id & ": parent " & Group.Parent & " must come before it")
                    End If
                    Result.Groups.Add(Group)
                Case "user"
                    Dim User As New UserRecord
                    With User
                        .LoginID = Node.GetAttribute("login")
                        .PasswordHash = MD5Encode(Node.GetAttribute("password"))
                        .Name = Node.GetAttribute("name")
                        .Position = Node.GetAttribute("position")
                        .NickName = Node.GetAttribute("nick")
                        .State = Val(Node.GetAttribute("state"))
                        .Phone = Node.GetAttribute("phone")
                        .Mobile = Node.GetAttribute("mobile")
                        .Part = Node.GetAttribute("part")
                        .IP = Node.GetAttribute("ip")
                        .EmpSeqNo = Node.GetAttribute("empseqno")
                        .OfficeCode = Node.GetAttribute("office")
                        .GroupId = Node.GetAttribute("group")
                        .Photo = Node.GetAttribute("photo")
                        .Approvals = Val(Node.GetAttribute("approvals"))
                    End With
                    For Each Child As XmlElement In Node.ChildNodes.OfType(Of XmlElement)()
                        If Child.Name = "private" Then
                            Dim Group As New PrivateGroup With {.Id = Child.GetAttribute("id"), .Name = Child.GetAttribute("name")}
                            Group.Members.AddRange(Child.GetAttribute("members").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
                            User.PrivateGroups.Add(Group)
                            Result.LastGroupId = Math.Max(Result.LastGroupId, CInt(Val(Group.Id)))
                        ElseIf Child.Name = "link" Then
                            User.Links.Add(New String() {Child.GetAttribute("title"), Child.GetAttribute("url").Replace("{web}", WebRoot)})
                        End If
                    Next
                    Result.Users.Add(User)
            End Select
        Next

        For Each Group As CompanyGroup In Result.Groups
            Result.LastGroupId = Math.Max(Result.LastGroupId, CInt(Val(Group.Id)))
        Next
        Return Result
    End Function

    ''' <summary>As the client's Module_Main.MD5Encode: Base64(MD5(Encoding.Default bytes)).</summary>
    Public Shared Function MD5Encode(ByVal Data As String) As String
        Using Hash As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Return Convert.ToBase64String(Hash.ComputeHash(Encoding.Default.GetBytes(Data)))
        End Using
    End Function

    Public Function FindByLogin(ByVal LoginID As String) As UserRecord
        Return Users.Find(Function(u) u.LoginID = LoginID)
    End Function

    Public Function FindByEmp(ByVal EmpSeqNo As String) As UserRecord
        Return Users.Find(Function(u) u.EmpSeqNo = EmpSeqNo)
    End Function

    ''' <summary>By EmpSeqNo first, then by LoginID (the client sends either, protocol.md §0.3).</summary>
    Public Function FindAny(ByVal Id As String) As UserRecord
        Dim User As UserRecord = FindByEmp(Id)
        If User Is Nothing Then User = FindByLogin(Id)
        Return User
    End Function

    Public Function NewGroupId() As String
        LastGroupId += 1
        Return CStr(LastGroupId)
    End Function

    Public Function FindMemo(ByVal Guid As String) As Memo
        Return Memos.Find(Function(m) m.Guid = Guid)
    End Function

End Class
