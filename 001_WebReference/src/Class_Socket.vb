Imports System.Threading
Imports System.Net.Sockets

''' <summary>
''' Wraps one TCP connection that exchanges text messages ended by byte 7F. Received messages are
''' queued and then raised one at a time from a background thread.
''' </summary>
Public Class Class_Socket

    ''' <summary>
    ''' Collects bytes from successive receives until a chunk ends with the 7F delimiter.
    ''' TotalReceiveBufferSize holds its current length and is set back to zero after each decode.
    ''' </summary>
    Private TotalReceiveBuffer() As Byte
    Private TotalReceiveBufferSize As Integer
    Private InternalReceiveBuffer(65535) As Byte
    Private UserSocket As Socket

    Private SocketThread As Thread
    ''' <summary>
    ''' Shared by the receive callback and DataReceiveThread, so every Enqueue and Dequeue is done
    ''' under SyncLock on the queue.
    ''' </summary>
    Private ProcessQueue As Queue
    Private ProcessEvent As ManualResetEvent
    ''' <summary>
    ''' Set by Close so that the socket shutdown it causes is not reported as a remote close through
    ''' SocketClose(2).
    ''' </summary>
    Private SocketCloseFlag As Boolean

    Public RemoteHost As String
    Public RemotePort As Integer

    Public Event SocketConnect()
    Public Event SocketClose(ByVal CloseCode As Integer)
    Public Event SocketDataArrival(ByVal Data As String)
    Public Event SocketSendBegin()
    Public Event SocketSendComplete()

    Public Sub New()

        'Init Thread
        ProcessEvent = New ManualResetEvent(False)
        ProcessQueue = New Queue
        ' The worker runs for the object's lifetime and raises SocketDataArrival on its own
        ' thread, not the UI thread. As a background thread it does not keep the process alive.
        SocketThread = New Thread(AddressOf DataReceiveThread)
        SocketThread.IsBackground = True
        SocketThread.Start()

    End Sub

    Public Sub Connect()

        Try

            'Socket Init
            SocketCloseFlag = False
            UserSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)

            'Connect
            UserSocket.BeginConnect(RemoteHost, RemotePort, AddressOf ConnectComplete, Nothing)

        Catch ex As Exception

            ' Close code 1 means the connection could not be started or completed. Code 2 means an
            ' open connection ended or failed.
            RaiseEvent SocketClose(1)

        End Try

    End Sub

    Public Sub Close()

        SocketCloseFlag = True
        If (UserSocket Is Nothing) = False Then
            UserSocket.Close()
        End If

    End Sub

    Private Sub ConnectComplete(ByVal ar As System.IAsyncResult)

        Try

            ' A refused or failed connection throws here.
            UserSocket.EndConnect(ar)

            'Begin Receive
            UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, SocketFlags.None, _
                                    AddressOf ReceiveComplete, Nothing)

            'Raise Connect Event
            RaiseEvent SocketConnect()

        Catch ex As Exception

            RaiseEvent SocketClose(1)

        End Try

    End Sub

    Private Sub ReceiveComplete(ByVal ar As System.IAsyncResult)

        Dim LoopCnt As Integer, RcvCount As Integer
        Dim Data As String
        Dim RcvData() As String
        Dim UTF8 As New Text.UTF8Encoding

        Try

            'Receive Data
            RcvCount = UserSocket.EndReceive(ar)

            ' A receive of zero bytes means the remote side closed the connection.
            If RcvCount = 0 Then

                UserSocket.Close()

                If SocketCloseFlag = False Then
                    RaiseEvent SocketClose(2)
                End If


            Else

                'Resize total buffer , data add
                TotalReceiveBufferSize = TotalReceiveBufferSize + RcvCount
                Array.Resize(TotalReceiveBuffer, TotalReceiveBufferSize)
                Array.Copy(InternalReceiveBuffer, 0, TotalReceiveBuffer, TotalReceiveBufferSize - RcvCount, RcvCount)

                'is Data Received Complete
                If InternalReceiveBuffer(RcvCount - 1) = &H7F Then

                    Data = UTF8.GetString(TotalReceiveBuffer)
                    RcvData = Split(Data, Chr(&H7F))

                    ' Split leaves an empty element after the final delimiter, so the upper bound
                    ' is skipped. For example, bytes "A",7F,"B",7F split into "A","B","" and only
                    ' "A" and "B" are queued.
                    For LoopCnt = 0 To RcvData.GetUpperBound(0) - 1

                        SyncLock ProcessQueue
                            ProcessQueue.Enqueue(RcvData(LoopCnt))
                        End SyncLock

                    Next LoopCnt

                    ' Wakes DataReceiveThread so it drains the queue.
                    ProcessEvent.Set()
                    TotalReceiveBufferSize = 0

                End If

                'Next Receive
                UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, SocketFlags.None, _
                                        AddressOf ReceiveComplete, Nothing)

            End If

        Catch ex As Exception

            If SocketCloseFlag = False Then
                RaiseEvent SocketClose(2)
            End If

        End Try

    End Sub

    Public Sub SendData(ByVal Data As String)

        Dim SendBuffer() As Byte
        Dim UTF8 As New Text.UTF8Encoding

        Try

            ' Every outgoing message gets the "MC" prefix and the 7F terminator. SocketSendBegin
            ' fires as soon as the send is started, before it completes.
            SendBuffer = UTF8.GetBytes("MC" & Data & Chr(&H7F))
            UserSocket.BeginSend(SendBuffer, 0, SendBuffer.Length, SocketFlags.None, AddressOf SendComplete, Nothing)
            RaiseEvent SocketSendBegin()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SendComplete(ByVal ar As System.IAsyncResult)

        Try

            'Send Complete
            UserSocket.EndSend(ar)

            'Raise Event
            RaiseEvent SocketSendComplete()

        Catch ex As Exception

            If SocketCloseFlag = False Then
                RaiseEvent SocketClose(2)
            End If

        End Try

    End Sub

    Private Sub DataReceiveThread()

        Dim Data As String

        Try

            Do While True
                If ProcessEvent.WaitOne() Then

                    ' The event is reset before draining, so a Set from messages queued during the
                    ' drain makes the next wait return again.
                    ProcessEvent.Reset()

                    Do While ProcessQueue.Count <> 0

                        SyncLock ProcessQueue
                            Data = CStr(ProcessQueue.Dequeue)
                        End SyncLock

                        Try
                            RaiseEvent SocketDataArrival(Data)
                        Catch HandlerEx As Exception
                            MessageBox.Show("DataReceiveThread[" & HandlerEx.ToString & "]")
                        End Try

                    Loop

                End If
            Loop

        Catch ex As ThreadAbortException
            ' Mono aborts background threads when the process ends; that is no error to show.
        Catch ex As Exception
            MessageBox.Show("DataReceiveThread[" & ex.ToString & "]")
        End Try

    End Sub

End Class
