' Installs or removes a messenger program from one form, whose start button either runs an install
' or a removal depending on the shared IsUninstall mode. An install runs as a fixed chain on the
' UI thread: it creates the folders, checks memory and disk, writes embedded resources to a temp
' folder, then copies them into place and adds registration, shortcuts and an uninstall entry
' before showing the finished screen. Each step calls the next only on success. A failure goes to
' DisplayError, which rolls back and stops the chain. The shared IsInstalling state decides
' whether closing the form rolls back and whether the finish button launches the installed
' program.
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.RegistryKey

Public Class Form_Main

    ''' <summary>
    ''' Root folder that the user picks on install, or that is read back from the per-user registry
    ''' value on uninstall; every program path is built from this folder plus a fixed subfolder.
    ''' </summary>
    Public InstallFolder As String
    ''' <summary>
    ''' Holds "32" or "64", set at load; ProcessInstallComplete uses it to choose between calling
    ''' the DLL's registration entry in-process and running regsvr32 through cmd.
    ''' </summary>
    Public vOSBit As String


    ''' <summary>
    ''' Calling this loads the named DLL through the normal Windows DLL search and runs its
    ''' self-registration, so it can only succeed after ProcessInstallComplete has copied the DLL
    ''' into the system directory.
    ''' </summary>
    Private Declare Function DllRegisterServer Lib "capicom.dll" () As Long

#Region "이벤트 핸들러 - 폼 로드"

    ' 이벤트 핸들러 - 폼 종료
    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing mid-install, by the close button or any other route, undoes the partial install.
        ' After an error or a completed install the state is no longer InstInglling, so nothing is
        ' rolled back twice or removed after success.
        If IsInstalling = InstallStatus.InstInglling Then

            InstallRollback()

        End If

        If IsInstalling = InstallStatus.InstallComplate Then

        End If

        ' End stops the whole process once the form is disposed, so no code runs after the form
        ' closes.
        Me.Dispose()
        End

    End Sub

    ' 이벤트 핸들러 - 폼 로드
    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Label_Title.Parent = Me.PictureBox_Title
        ' Default set before the mode check, so in uninstall mode the value stays "32".
        vOSBit = "32"
        If IsUninstall = UninstallStatus.normal_status Then

            If Environment.Is64BitOperatingSystem = True Then
                vOSBit = "64"
            Else
                vOSBit = "32"
            End If


            PictureBox_Install.Image = Resource_InstallManager.메인화면_설치시작1  ' 시작(설치/제거) 버튼

            label1.Text = "evvilin 메신저 설치를 시작합니다."
            label2.Text = "설치는 단계별로 자동으로 진행됩니다."

            ' Tells the user which bitness and default program folder were detected.
            Label7.Text = vOSBit + "비트 운영체제[" + My.Computer.FileSystem.SpecialDirectories.ProgramFiles.ToString() + "]"

            ' The framework 4.0 folder under the Windows directory is taken as the sign that the
            ' runtime is present. When the folder is missing, the install button is hidden and the
            ' download link is shown instead.
            Dim dotNet40InstallCheck As String = Environment.GetEnvironmentVariable("SystemRoot").ToString + "\Microsoft.NET\Framework\v4.0.30319"

            If My.Computer.FileSystem.DirectoryExists(dotNet40InstallCheck) = False Then

                PictureBox2.Visible = False
                PictureBox_Install.Visible = False

                Label5.Visible = True
                Label6.Visible = True
                linkButton.Visible = True


            Else
                PictureBox2.Visible = True
                PictureBox_Install.Visible = True

                Label5.Visible = False
                Label6.Visible = False
                linkButton.Visible = False

            End If

            ' Default install root; the user may change it with btnSetupFolder before starting.
            txtSetupFolder.Text = My.Computer.FileSystem.SpecialDirectories.ProgramFiles.ToString()

        ElseIf IsUninstall = UninstallStatus.uninstall_status Then

            ' Uninstall mode shows only the start button. The folder picker is hidden because the
            ' folder is read from the registry when removal starts.
            PictureBox_Install.Image = Resource_InstallManager.메인화면_제거시작1  ' 시작(설치/제거) 버튼

            label1.Text = "evvilin 메신저 제거를 시작합니다."
            label2.Text = "제거는 단계별로 자동으로 진행됩니다."

            Label5.Visible = False
            Label6.Visible = False
            linkButton.Visible = False
            PictureBox2.Visible = False

            PictureBox_Install.Visible = True
            lblInstallFolder.Visible = False
            txtSetupFolder.Visible = False
            btnSetupFolder.Visible = False

        End If


    End Sub

#End Region

#Region "화면 최소화 이벤트 처리"
    ' 화면 최소화 마우스 클릭
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown

        ' The minimise and close buttons each cycle through three images: 1 normal, 2 hover, 3
        ' pressed.
        Me.PictureBox_Min.Image = Resource_InstallManager.최소화3

    End Sub


    ' 화면 최소화 마우스 입력 활성화
    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover

        Me.PictureBox_Min.Image = Resource_InstallManager.최소화2

    End Sub


    ' 화면 최소화 마우스 비활성화
    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave

        Me.PictureBox_Min.Image = Resource_InstallManager.최소화1

    End Sub

    ' 화면 최소화 마우스 클릭 해제
    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp

        Me.PictureBox_Min.Image = Resource_InstallManager.최소화1

        ' The image is reset before minimising so the button is not left drawn as pressed when the
        ' window comes back.
        Me.WindowState = FormWindowState.Minimized

    End Sub

#End Region

#Region "드래그 이벤트 처리"

    ' 마우스로 화면 드래그
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Only a move with the left button held passes the form's handle to
            ' Module_Process.ControlDrag; the title picture below does the same.
            Module_Process.ControlDrag(Me.Handle)

        End If

    End Sub

    ' 마우스로 화면 드래그
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then

            Module_Process.ControlDrag(Me.Handle)

        End If

    End Sub

#End Region

#Region "화면 종료 이벤트 처리"

    ' 화면 종료 마우스 클릭
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown

        Me.PictureBox_Close.Image = Resource_InstallManager.닫기3

    End Sub

    ' 화면 종료 마우스 입력 활성화
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover

        Me.PictureBox_Close.Image = Resource_InstallManager.닫기2

    End Sub

    ' 화면 종료 마우스 비활성화
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave

        Me.PictureBox_Close.Image = Resource_InstallManager.닫기1

    End Sub

    ' 화면 종료 마우스 클릭 해제
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp

        Me.PictureBox_Close.Image = Resource_InstallManager.닫기1

        ' Close raises FormClosing, which rolls back a running install and ends the process.
        Me.Close()

    End Sub

#End Region


#Region "이벤트 핸들러 - 설치 프로세스 초기화"
    ' 이벤트 핸들러 - 설치 프로세스 초기화
    Private Sub ProcessInstallComposition()

        ' 임시 폴더 생성
        Try

            Label3.Text = "임시 폴더를 생성 합니다."
            DisplayProgress(15)

            ' Extraction folder in the user's temp folder, named by ProgramID. ProcessDownload
            ' writes into it, and ProcessInstallComplete copies from it and then deletes it.
            ' CreateDirectory does not fail when the folder already exists.
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID)

        Catch

            DisplayError("임시 폴더 생성을 실패 했습니다.")
            Exit Sub

        End Try

        Delay(500)

        ' 설치 폴더 생성
        Try

            Label3.Text = "프로그램 폴더를 생성 합니다."
            DisplayProgress(30)
            ' Program folder under the chosen root; a rerun over an existing install reuses it.
            My.Computer.FileSystem.CreateDirectory(InstallFolder + "\Alvivio Messenger")

        Catch

            DisplayError("프로그램 폴더 생성을 실패 했습니다.")
            Exit Sub

        End Try

        Delay(500)


        ' 시스템 사양 체크
        ProcessSystemCheck()

    End Sub
#End Region


#Region "이벤트 핸들러 - 시스템 사양 체크"
    ' 이벤트 핸들러 - 시스템 사양 체크
    Private Sub ProcessSystemCheck()

        ' 시스템 체크중
        Label3.Text = "시스템 사양을 체크 합니다."
        DisplayProgress(45)

        ' 메인 메모리 사이즈 체크
        Dim strMainMemory As Integer
        Dim recommendMainMemory As Integer
        Dim recommendDiskAvailable As Integer

        ' Converts bytes to megabytes, and the Double result is rounded into the Integer. For
        ' example, 8 GiB = 8589934592 bytes gives 8192, well above the 256 limit.
        strMainMemory = My.Computer.Info.TotalPhysicalMemory / 1024 / 1024

        recommendMainMemory = 256

        ' Less than 256 MB stops the install through DisplayError, which rolls back.
        If strMainMemory < recommendMainMemory Then

            DisplayError("메인 메모리 사이즈가 너무 작습니다.")
            Exit Sub

        Else

            Delay(300)

        End If

        ' 디스크 용량 확인
        Dim drive As System.IO.DriveInfo
        Dim strDrive As String
        Dim strRecommendAvailable As Integer
        ' Takes the first two characters as the drive, for example "C:\Program Files" gives "C:".
        ' When InstallFolder does not begin with a drive letter and colon, the disk check is skipped.
        strDrive = Mid(InstallFolder, 1, 2)

        Try
            ' GetDriveInfo throws for a name that is not a drive, and the catch then goes straight
            ' on to extraction.
            drive = My.Computer.FileSystem.GetDriveInfo(strDrive)
        Catch
            ProcessDownload()
            Exit Sub
        End Try

        ' Free space in megabytes; for example, 5 GiB free gives 5120. A value under 10 stops the
        ' install.
        strRecommendAvailable = (drive.AvailableFreeSpace / 1024 / 1024)

        recommendDiskAvailable = 10

        If strRecommendAvailable < recommendDiskAvailable Then

            DisplayError("사용 가능한 디스크 사이즈가 너무 작습니다.")
            Exit Sub

        Else

            Delay(700)

        End If

        ' 파일 확장
        ProcessDownload()

    End Sub

#End Region

#Region "이벤트 핸들러 - 설치 파일 확장"
    ' 이벤트 핸들러 - 설치 파일 확장
    Private Sub ProcessDownload()


        Label3.Text = "파일을 확장 합니다."
        DisplayProgress(60)

        Try

            Dim ProgramFileBinary() As Byte
            ' Each resource is written to the temp folder with append False, so a file left by an
            ' earlier run is replaced rather than extended.
            ProgramFileBinary = Resource_InstallManager.Alvivio_Messenger
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID + "\Alvivio Messenger.exe", _
                                                 ProgramFileBinary, _
                                                  False)

        Catch

            DisplayError("파일을 확장할 수 없습니다[Alvivio Messenger.exe].")
            Exit Sub

        End Try

        ' Progress moves only after a file is written. A failed write reports that file's name and
        ' ends the chain.
        DisplayProgress(65)
        Delay(300)

        Try

            Dim ProgramFileBinary() As Byte
            ProgramFileBinary = Resource_InstallManager.Alvivio_Messenger_Update
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID + "\Alvivio Messenger Update.exe", _
                                                 ProgramFileBinary, _
                                                  False)

        Catch

            DisplayError("파일을 확장할 수 없습니다.[Alvivio Messenger Update.exe]")
            Exit Sub

        End Try

        DisplayProgress(68)
        Delay(1000)

        Try

            Dim ProgramFileBinary() As Byte
            ' The DLL is extracted here, but ProcessInstallComplete copies it into the system
            ' directory rather than the program folder.
            ProgramFileBinary = Resource_InstallManager.capicom
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & ProgramID & "\capicom.dll", _
                                                 ProgramFileBinary, _
                                                  False)

        Catch

            DisplayError("파일을 확장할 수 없습니다.[capicom.dll]")
            Exit Sub

        End Try

        DisplayProgress(68)
        Delay(1000)

        ' 설치 완료
        ProcessInstallComplete()

    End Sub


#End Region

    ''' <summary>
    ''' Reads a value from a per-user key, creating the key if needed. When the value is absent, the
    ''' function stores DefaultValue and returns it, so a later read finds it. Any registry error
    ''' also returns DefaultValue, so callers never see an exception. For example, the uninstall
    ''' path passes "" and gets "" back when no folder was recorded.
    ''' </summary>
    Public Function ReadRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal DefaultValue As Object) As Object
        Try
            ReadRegKey = Registry.CurrentUser.CreateSubKey(KeyString).GetValue(KeyName)
            If ReadRegKey Is Nothing Then
                'Return value is nothing, maybe the value has not been write
                'So write the default value
                Registry.CurrentUser.CreateSubKey(KeyString).SetValue(KeyName, DefaultValue)
                ReadRegKey = DefaultValue
            End If
            Registry.CurrentUser.Close()
        Catch ex As Exception
            'can not write, return default value
            ReadRegKey = DefaultValue
        End Try
    End Function

    ''' <summary>
    ''' Always writes to the per-user key and returns True. When the key path starts with the Run
    ''' key, it first also writes the same value under the local machine hive. A failure there skips
    ''' the per-user write and returns False.
    ''' </summary>
    Public Function WriteRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal KeyValue As Object) As Boolean
        Try
            ' IndexOf = 0 means the path begins with the Run key. The comparison is
            ' case-sensitive, so a path with different casing is written only for the current
            ' user.
            If KeyString.IndexOf("Software\Microsoft\Windows\CurrentVersion\Run") = 0 Then
                Registry.LocalMachine.CreateSubKey(KeyString).SetValue(KeyName, KeyValue)
                Registry.LocalMachine.Close()
            End If
            Registry.CurrentUser.CreateSubKey(KeyString).SetValue(KeyName, KeyValue)
            Registry.CurrentUser.Close()
            WriteRegKey = True
        Catch ex As Exception
            WriteRegKey = False
        End Try
    End Function

    ''' <summary>
    ''' Mirrors WriteRegKey for deletion. The per-user key is opened rather than created, so a
    ''' missing key makes OpenSubKey return Nothing and the call throws, giving False. A missing
    ''' value also throws and gives False.
    ''' </summary>
    Public Function DeleteRegKey(ByVal KeyString As String, ByVal KeyName As String) As Boolean
        Try
            If KeyString.IndexOf("Software\Microsoft\Windows\CurrentVersion\Run") = 0 Then
                Registry.LocalMachine.CreateSubKey(KeyString).DeleteValue(KeyName)
                Registry.LocalMachine.Close()
            End If
            Registry.CurrentUser.OpenSubKey(KeyString, True).DeleteValue(KeyName)
            Registry.CurrentUser.Close()
            DeleteRegKey = True
        Catch ex As Exception
            DeleteRegKey = False
        End Try
    End Function

#Region "이벤트 핸들러 - 설치 완료"
    ' 이벤트 핸들러 - 설치 완료
    Private Sub ProcessInstallComplete()

        Dim Success As Boolean

        Success = False

        Try

            Label3.Text = "파일을 복사 합니다."
            DisplayProgress(70)

            ' Any existing copy is deleted before the new one is copied in. ProcessKill has
            ' already stopped a running instance before the chain began.
            If My.Computer.FileSystem.FileExists(InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe") Then
                My.Computer.FileSystem.DeleteFile(InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe")
            End If

            My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID + "\Alvivio Messenger.exe", _
                                            InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe", True)

            DisplayProgress(71)

            ' Same replace-then-copy pattern for the updater executable.
            If My.Computer.FileSystem.FileExists(InstallFolder + "\Alvivio Messenger\Alvivio Messenger Update.exe") Then
                My.Computer.FileSystem.DeleteFile(InstallFolder + "\Alvivio Messenger\Alvivio Messenger Update.exe")
            End If

            My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID + "\Alvivio Messenger Update.exe", _
                                            InstallFolder + "\Alvivio Messenger\Alvivio Messenger Update.exe", True)

            DisplayProgress(72)

            If My.Computer.FileSystem.FileExists(InstallFolder + "\capicom.dll") Then
                My.Computer.FileSystem.DeleteFile(InstallFolder + "\capicom.dll")
            End If

            ' The DLL goes to the Windows system directory so the registration below and the
            ' Declare at the top of the class can find it by name.
            My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID + "\capicom.dll", _
                                         Environment.SystemDirectory.ToString & "\" & "capicom.dll", _
                                         True)

        Catch

            DisplayError("파일을 복사할 수 없습니다.")
            Exit Sub

        End Try

        DisplayProgress(73)
        Delay(1000)

        ' dll 파일 등록하기

        Try

            ' A failure here rolls back and ends the install like the other steps.
            If vOSBit = "32" Then
                ' On a 32-bit OS, the process calls the DLL's own registration entry directly.
                DllRegisterServer()
            Else
                ' On a 64-bit OS, the 32-bit regsvr32 is started through cmd. Process.Start
                ' returns once the process has launched, so only a failure to launch reaches the
                ' catch, and the regsvr32 result is not checked.
                Dim commandParam As String = "c:\windows\SysWOW64\regsvr32.exe " & Environment.SystemDirectory.ToString & "\capicom.dll"
                System.Diagnostics.Process.Start("cmd", "/c " + commandParam)
            End If

        Catch ex As Exception

            DisplayError("dll 파일 오류입니다.")
            Exit Sub

        End Try

        DisplayProgress(74)
        Delay(300)

        Try

            Label3.Text = "프로그램 그룹을 생성 합니다."
            DisplayProgress(75)
            ' Start menu group in the user's Programs folder. The program shortcut and the
            ' uninstall shortcut go here, and InstallRollback deletes the whole folder.
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Programs + "\Alvivio Messenger")

        Catch

            DisplayError("프로그램 그룹을 생성할 수 없습니다.")
            Exit Sub

        End Try

        DisplayProgress(75)
        Delay(300)

        ' Shortcut failures are swallowed one by one, so a missing start menu or desktop entry
        ' never stops the install.
        Try

            Try

                Label3.Text = "바로가기를 생성 합니다."
                DisplayProgress(80)

                CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Programs + "\Alvivio Messenger\Alvivio Messenger.lnk", _
                               InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe", _
                               InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe", _
                               "")

            Catch

            End Try

            Delay(300)

            Try

                Label3.Text = "바탕화면 바로가기를 생성 합니다."
                DisplayProgress(85)

                CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Desktop + "\Alvivio Messenger.lnk", _
                               InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe", _
                               InstallFolder + "\Alvivio Messenger\Alvivio Messenger.exe", _
                               "")

            Catch

            End Try


        Catch

        End Try

        DisplayProgress(76)
        Delay(300)


        Try

            Label3.Text = "임시 폴더를 제거 합니다."
            DisplayProgress(90)
            ' The temp files are no longer needed once copied, and a failed delete is ignored.
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID, FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch

        End Try

        DisplayProgress(77)
        Delay(300)

        Try

            Label3.Text = "제거 관리자 레지스트리를 생성 합니다."
            DisplayProgress(95)
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger")

            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe") Then
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe")
            End If

            ' Copies the running setup program into the user's application data folder, so it can
            ' be started again later from that fixed path with -uninstall.
            My.Computer.FileSystem.CopyFile(Application.ExecutablePath, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe")

            ' This local machine key is the entry the Windows program list reads, and Using closes
            ' it afterwards. UninstallString wraps the path in quotes because the path contains
            ' spaces, then appends -uninstall.
            Using uninstallKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger")
            uninstallKey.SetValue("DisplayIcon", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe")
            uninstallKey.SetValue("DisplayName", "Alvivio Messenger")
            uninstallKey.SetValue("DisplayVersion", "2.0.0.0")
            uninstallKey.SetValue("Publisher", "Alvivio")
            uninstallKey.SetValue("UninstallString", """" + My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe""" + " -uninstall")
            uninstallKey.SetValue("URLInfoAbout", "www.http://www.alvivio.com.com")
            End Using

            Delay(300)

            Try

                Label3.Text = "제거 관리자를 생성 합니다."
                DisplayProgress(100)

                CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Programs + "\Alvivio Messenger\Alvivio Messenger Uninstall.lnk", _
                               My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe", _
                               My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\Alvivio Messenger\Alvivio Messenger Setup.exe", _
                               "-uninstall")

            Catch

            End Try


            ' Records the install root in the per-user key that the uninstall branch of
            ' PictureBox_Install_MouseClick reads back. Any failure in this block, including the
            ' registry writes, is swallowed, and the install still finishes as complete.
            WriteRegKey("Software\Alvivio\ElveLia Messenger", "InstallFolder", InstallFolder)


        Catch

        End Try

        Delay(700)

        ' 설치 종료
        ProcessInstallEnd()

    End Sub
#End Region

#Region "이벤트 핸들러 - 설치 종료"
    ' 이벤트 핸들러 - 설치 종료
    Private Sub ProcessInstallEnd()

        ' 설치 완료 보고 및 종료
        label1.Text = "evvilin 메신저 설치를 완료 했습니다."
        label2.Text = "설치 관리자를 종료합니다."
        Label3.Visible = False
        Label4.Visible = False
        Panel_Progress.Visible = False

        ' InstallComplate stops FormClosing and the finish button from rolling back, and lets the
        ' finish button launch the program.
        IsInstalling = InstallStatus.InstallComplate

        ' 설치완료 버튼 표시
        Me.installComplated.Visible = True  ' 설치완료 버튼

    End Sub
#End Region

#Region "이벤트 핸들러 - 설치 오류"
    ' 이벤트 핸들러 - 설치 오류
    Private Sub DisplayError _
        (ByVal Message As String)

        Module_Process.Delay(500)
        label1.Text = "evvilin 메신저 설치중 오류가 발생 했습니다."
        ' The caller's message replaces the second line, and the progress display is hidden.
        label2.Text = Message
        Label3.Visible = False
        Label4.Visible = False
        Panel_Progress.Visible = False

        ' 설치완료 버튼 표시
        Me.installComplated.Visible = False  ' 설치완료 버튼
        ' The finish button is shown on errors too. By the time it is clicked, InstallRollback has
        ' set the state to InstallCancel, so the button only closes the program.
        Me.installComplated.Visible = True  ' 설치완료 버튼

        ' 설치 롤백
        InstallRollback()

    End Sub
#End Region

#Region "이벤트 핸들러 - 프로그레스 바"
    ' 이벤트 핸들러 - 프로그레스 바
    Private Sub DisplayProgress _
        (ByVal Percent As Integer)

        ' The progress image starts 100 pixels left of its place and slides right one pixel per
        ' percent: 45 gives Left -55, and 100 gives 0, fully shown.
        PictureBox_Progress.Left = (-100) + Percent

        Me.Label4.Text = Percent.ToString() + "%"

        ' The install runs on the UI thread, so DoEvents is what repaints the labels between steps
        ' and lets clicks such as close reach their handlers.
        System.Windows.Forms.Application.DoEvents()

    End Sub
#End Region

#Region "이벤트 핸들러 - 설치 롤백"
    ' 이벤트 핸들러 - 설치 롤백
    Private Sub InstallRollback()

        ' Each removal sits in its own Try, so a missing key, file or folder does not stop the
        ' rest. The same routine serves as the full uninstall and as the cleanup after an error or
        ' a cancelled install.
        Try

            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger")

        Catch

        End Try

        Try

            Registry.CurrentUser.DeleteSubKeyTree("Software\Alvivio Messenger")

        Catch

        End Try

        Try

            Registry.CurrentUser.DeleteSubKeyTree("Software\Alvivio\ElveLia Messenger")

        Catch

        End Try

        Try

            ' The all-users start menu folder is removed by a fixed path on drive C, in addition
            ' to the per-user Programs folder below.
            My.Computer.FileSystem.DeleteDirectory("C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Alvivio Messenger", FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch

        End Try

        Try

            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Programs + "\Alvivio Messenger", FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch

        End Try

        Try

            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Desktop + "\Alvivio Messenger.lnk")

        Catch

        End Try

        Try

            ' Removes the program folder under InstallFolder with all its contents.
            My.Computer.FileSystem.DeleteDirectory(InstallFolder + "\Alvivio Messenger", FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch

        End Try

        Try

            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Temp + "\" + ProgramID, FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch

        End Try

        ' 설치 종료
        IsInstalling = InstallStatus.InstallCancel

    End Sub
#End Region

    ''' <summary>
    ''' The start button has two image sets, install and remove, chosen by IsUninstall, each with
    ''' normal, hover and pressed images.
    ''' </summary>
    Private Sub PictureBox_Install_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Install.MouseDown

        If IsUninstall = UninstallStatus.normal_status Then

            PictureBox_Install.Image = Resource_InstallManager.메인화면_설치시작3

        Else

            PictureBox_Install.Image = Resource_InstallManager.메인화면_제거시작3

        End If

    End Sub

    Private Sub PictureBox_Install_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Install.MouseHover

        If IsUninstall = UninstallStatus.normal_status Then

            PictureBox_Install.Image = Resource_InstallManager.메인화면_설치시작2

        Else

            PictureBox_Install.Image = Resource_InstallManager.메인화면_제거시작2

        End If

    End Sub

    Private Sub PictureBox_Install_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Install.MouseLeave

        If IsUninstall = UninstallStatus.normal_status Then

            PictureBox_Install.Image = Resource_InstallManager.메인화면_설치시작1

        Else

            PictureBox_Install.Image = Resource_InstallManager.메인화면_제거시작1

        End If

    End Sub

    ''' <summary>
    ''' Runs either the install chain or the removal, depending on IsUninstall.
    ''' </summary>
    Private Sub PictureBox_Install_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Install.MouseClick

        ' Mono keeps the mouse captured by this button until the handler returns, so during the
        ' install every click (the close button too) would come back here. Release it first.
        PictureBox_Install.Capture = False

        If IsUninstall = UninstallStatus.normal_status Then

            PictureBox_Install.Image = Resource_InstallManager.메인화면_설치시작1

        Else

            PictureBox_Install.Image = Resource_InstallManager.메인화면_제거시작1

        End If


        If IsUninstall = UninstallStatus.normal_status Then

            ' A folder that is empty or does not exist ends the setup program instead of asking
            ' again. The folder must already exist, because only its subfolder is created later.
            If txtSetupFolder.Text = "" Then

                Label1.Text = "설치할 폴더가 지정되지 않았습니다."
                Label2.Text = "프로그램 설치를 종료 합니다.."
                Dispose()
                Close()
                Exit Sub

            ElseIf My.Computer.FileSystem.DirectoryExists(txtSetupFolder.Text) = False Then

                Label1.Text = "설치할 폴더가 없습니다."
                Label2.Text = "프로그램 설치를 종료 합니다.."
                Dispose()
                Close()
                Exit Sub
            Else

                InstallFolder = txtSetupFolder.Text

            End If

            ' 문구 "설치 중.."으로 변환
            Label3.Text = "설치를 준비중입니다.."
            Label4.Text = "0%"
            ' Shows 0% with the bar image fully off to the left, matching what DisplayProgress(0)
            ' would set.
            PictureBox_Progress.Left = -100

            Panel1.Visible = False
            installComplated.Visible = False
            ' Repaints the hidden panels before the blocking steps start.
            Application.DoEvents()
            Delay(700)

            ' 프로그램 실행중인지 체크
            ProcessKill()

            ' 설치 시작
            IsInstalling = InstallStatus.InstInglling
            ' The state is set just before the chain starts so a close during any step rolls back.
            ' The chain returns here only after it ends in ProcessInstallEnd or DisplayError.
            ProcessInstallComposition()

        ElseIf IsUninstall = UninstallStatus.uninstall_status Then

            Label3.Visible = False
            Label4.Visible = False
            Panel_Progress.Visible = False
            Panel1.Visible = False
            installComplated.Visible = False

            Application.DoEvents()

            ' 설치할 때 기록한 설치 폴더
            InstallFolder = ReadRegKey("Software\Alvivio\ElveLia Messenger", "InstallFolder", "")

            ' 프로그램 실행중인지 체크
            ProcessKill()

            ' 설치 롤백
            InstallRollback()

            ' 제거 완료 보고 및 종료
            Label1.Text = "evvilin 메신저 제거를 완료 했습니다."
            Label2.Text = "설치 관리자를 종료합니다."
            Label3.Visible = False
            Label4.Visible = False
            installComplated.Visible = True  ' 설치완료 버튼

        End If

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs)

    End Sub

#Region "이벤트 핸들러 - 설치/제거 전 프로세스 KILL"
    ' 이벤트 핸들러 - 설치/제거 전 프로세스 KILL
    Private Sub ProcessKill()

        ' The name is compared exactly, without ".exe". Each match is killed and waited on for up
        ' to 5 seconds, so its files can be replaced or deleted. Only processes of that name are
        ' listed: under Mono, reading the name of any other process that has just exited throws.
        For Each objProcess As Process In Process.GetProcessesByName("Alvivio Messenger")

            If objProcess.ProcessName = "Alvivio Messenger" Then

                objProcess.Kill()
                objProcess.WaitForExit(5000)

            End If

        Next

    End Sub
#End Region

    ''' <summary>
    ''' Ends the setup program. A still-running install is rolled back first, a completed one starts
    ''' the installed program, and End stops the process.
    ''' </summary>
    Private Sub installComplated_Click(sender As Object, e As EventArgs) Handles installComplated.Click

        ' 설치 진행중일 경우
        If IsInstalling = InstallStatus.InstInglling Then
            ' 종료 전 롤백
            InstallRollback()
        End If

        ' 설치 완료
        If IsInstalling = InstallStatus.InstallComplate Then
            ' The program is launched only after a completed install. The path is joined with the
            ' system's separator: under Mono a backslash path starts it in the wrong folder.
            Process.Start(Path.Combine(InstallFolder, "Alvivio Messenger", "Alvivio Messenger.exe"))
        End If

        Me.Dispose()
        Me.Close()

        ' 프로그램 종료
        End

    End Sub

    Private Sub linkButton_Click(sender As Object, e As EventArgs) Handles linkButton.Click

        ' Passes the framework download page to ShellOpen, then closes, since installing cannot
        ' start while the runtime folder is missing.
        ShellOpen("http://www.microsoft.com/en-us/download/details.aspx?id=3324")
        Me.Close()

    End Sub

    Private Sub btnSetupFolder_Click(sender As Object, e As EventArgs) Handles btnSetupFolder.Click

        ' Only OK replaces the folder; cancelling keeps the current text.
        Dim objResult As DialogResult = Me.FolderBrowserDialog1.ShowDialog()

        If objResult = DialogResult.OK Then

            Me.txtSetupFolder.Text = Me.FolderBrowserDialog1.SelectedPath

        End If


    End Sub
End Class
