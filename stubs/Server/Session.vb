' Stand-in for the messenger server (see Program.vb): one messenger connection and its framing,
' as Class_Socket.vb of the messenger sends and reads it.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class Session
    Public ReadOnly Id As Integer
    Public ReadOnly Peer As String
    ''' <summary>Set by a successful login.</summary>
    Public User As UserRecord
    ''' <summary>LoginState 1..6 while logged in (protocol.md §0.3).</summary>
    Public State As Integer
    ''' <summary>False once a newer login of the same user took over (AR was sent).</summary>
    Public Current As Boolean

    Private ReadOnly Client As TcpClient
    Private ReadOnly Stream As NetworkStream
    Private ReadOnly WriteGate As New Object
    Private Shared ReadOnly UTF8 As New UTF8Encoding(False)

    Public Sub New(ByVal Id As Integer, ByVal Client As TcpClient)
        Me.Id = Id
        Me.Client = Client
        Me.Stream = Client.GetStream()
        Me.Peer = CType(Client.Client.RemoteEndPoint, System.Net.IPEndPoint).Address.ToString()
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return "#" & Id & " " & If(User Is Nothing, "-", User.LoginID)
        End Get
    End Property

    ''' <summary>
    ''' Reads frames until the connection ends and hands each payload (after "MC") to Handler.
    ''' Bytes are collected up to each 7F; a read may hold several frames or part of one.
    ''' </summary>
    Public Sub ReadLoop(ByVal Handler As Action(Of Session, String))
        Dim Buffer(65535) As Byte
        Dim Pending As New MemoryStream
        Dim Count As Integer

        Do
            Try
                Count = Stream.Read(Buffer, 0, Buffer.Length)
            Catch ex As Exception
                Count = 0
            End Try
            If Count <= 0 Then Exit Do

            Dim Start As Integer = 0
            For Index As Integer = 0 To Count - 1
                If Buffer(Index) = &H7F Then
                    Pending.Write(Buffer, Start, Index - Start)
                    Dim Frame As String = UTF8.GetString(Pending.ToArray())
                    Pending.SetLength(0)
                    Start = Index + 1
                    If Frame.StartsWith("MC") Then
                        Handler(Me, Frame.Substring(2))
                    Else
                        Log(Name & " C>S ignored (no MC): " & Shown(Frame))
                    End If
                End If
            Next
            Pending.Write(Buffer, Start, Count - Start)
        Loop
    End Sub

    ''' <summary>Sends "MS" + Code + Result + Data + 7F and logs it.</summary>
    Public Sub Send(ByVal Code As String, ByVal Result As String, ByVal Data As String)
        Dim Message As String = "MS" & Code & Result & Data
        Dim Bytes() As Byte = UTF8.GetBytes(Message & ChrW(&H7F))

        Log(Name & " S>C " & Shown(Message))
        SyncLock WriteGate
            Try
                Stream.Write(Bytes, 0, Bytes.Length)
            Catch ex As Exception
                Log(Name & " send failed: " & ex.Message)
            End Try
        End SyncLock
    End Sub

    Public Sub Close()
        Try
            Client.Close()
        Catch
        End Try
    End Sub

End Class
