' Downloads a replacement messenger executable from the URL captured at startup, swaps it in for
' the old one and relaunches it. The Shown handler drives the flow: it clears any leftover temp
' file, calls FileDownload, and on success deletes the old executable and renames the temp file in
' its place. If the download fails or any exception occurs, it starts the existing executable with
' a "NoUpdate" argument when that file exists, then exits. All work runs on the UI thread, so
' DoEvents calls let the labels and progress bar repaint between blocking sleeps and reads.
Imports System.Net
Imports System.IO
Imports System.Drawing.Drawing2D


Public Class Form_Main

#Region "폼 로드시"

    Private Sub Form_Downloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Making the label a child of the title picture box draws it inside that image.
        Label_Title.Parent = PictureBox_Title
        PictureBox_Icon.Region = GetRegion(My.Resources.Resource_Messenger.타이틀아이콘, False)
    End Sub

    Private Sub Form_Downloader_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            System.Threading.Thread.Sleep(1000)
            ' File.Delete does not throw when the file is absent, so a first run without a
            ' leftover temp file passes here.
            File.Delete(Path.Combine(Application.StartupPath, "Alvivio Messenger Update.Dat"))

            ' CommandLine holds the text after the "Update:" prefix, set in MyApplication_Startup.
            If FileDownload(CommandLine, Path.Combine(Application.StartupPath, "Alvivio Messenger Update.Dat")) = True Then
                ' The old executable is removed first because RenameFile fails when the target
                ' name already exists.
                File.Delete(Path.Combine(Application.StartupPath, "Alvivio Messenger.exe"))
                My.Computer.FileSystem.RenameFile(Path.Combine(Application.StartupPath, "Alvivio Messenger Update.Dat"), "Alvivio Messenger.exe")
                DownloaderLabel1.Text = "다운로드를 완료 했습니다. 메신저를 실행합니다."
                ' DoEvents repaints the status label before the blocking two-second sleep.
                Application.DoEvents()
                System.Threading.Thread.Sleep(2000)

                Process.Start(Path.Combine(Application.StartupPath, "Alvivio Messenger.exe"))
                Application.Exit()
            Else
                DownloaderLabel1.Text = "다운로드를 실패 했습니다. 메신저를 실행합니다."
                Application.DoEvents()
                System.Threading.Thread.Sleep(2000)

                If File.Exists(Path.Combine(Application.StartupPath, "Alvivio Messenger.exe")) = True Then
                    Process.Start(Path.Combine(Application.StartupPath, "Alvivio Messenger.exe"), "NoUpdate")
                End If

                Application.Exit()
            End If
        Catch
            ' Any exception from delete, rename or start lands here and takes the same fallback as
            ' a failed download.
            DownloaderLabel1.Text = "다운로드를 실패 했습니다. 메신저를 실행합니다."
            Application.DoEvents()
            System.Threading.Thread.Sleep(2000)
            If File.Exists(Path.Combine(Application.StartupPath, "Alvivio Messenger.exe")) = True Then
                Process.Start(Path.Combine(Application.StartupPath, "Alvivio Messenger.exe"), "NoUpdate")
            End If
            Application.Exit()

        End Try

    End Sub

#End Region

#Region "파일 다운로드"

    ''' <summary>
    ''' Streams the response in 4096-byte chunks into FileName, truncating any existing file through
    ''' FileMode.Create. Returns True once the stream ends, or False on any exception, closing both
    ''' streams either way.
    ''' </summary>
    Private Function FileDownload(ByVal URL As String, ByVal FileName As String) As Boolean
        Dim fs As FileStream = Nothing
        Dim Read As Stream = Nothing
        Try
            Dim i As Integer
            Dim CompleteSize, RecevicenSize As Integer
            fs = New FileStream(FileName, FileMode.Create)
            Dim temp(4095) As Byte
            DownloaderLabel2.Text = "서버 접속중.." & URL
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Dim Req As HttpWebRequest = HttpWebRequest.Create(URL)
            DownloaderLabel2.Text = "파일 정보 수신중.."
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Req.Method = WebRequestMethods.File.DownloadFile
            Dim Res As HttpWebResponse = Req.GetResponse

            Read = Req.GetResponse.GetResponseStream
            CompleteSize = Res.ContentLength
            DownloaderLabel2.Text = "파일 다운로드중.."
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Do
                i = Read.Read(temp, 0, 4096)
                fs.Write(temp, 0, i)
                RecevicenSize += i
                ' ContentLength is -1 when the server sends no length, so the bar then stays
                ' unchanged. For example, 2048 of 4096 bytes gives 2048 / 4096 * 100 = 50.
                If CompleteSize > 0 Then
                    ProgressBar.Value = RecevicenSize / CompleteSize * 100
                End If
                Application.DoEvents()
            Loop Until i = 0
            DownloaderLabel2.Text = "파일 다운로드 완료"
            System.Threading.Thread.Sleep(1000)
            Read.Close()
            fs.Close()
            Return True
        Catch ex As Exception
            ' A partial temp file stays on disk, and the caller then leaves the old executable in
            ' place.
            If Read IsNot Nothing Then Read.Close()
            If fs IsNot Nothing Then fs.Close()
            DownloaderLabel2.Text = "파일 다운로드 실패"
            Application.DoEvents()
            Return False
        End Try
    End Function

#End Region

#Region "윈도우 드레그 바 무브"

    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        ' Only a left-button drag passes the form handle to ControlDrag.
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

#End Region

End Class
