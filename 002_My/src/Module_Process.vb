''' <summary>
''' 설치 관리자가 쓰는 모듈입니다. 설치/제거 상태, 임시 폴더 이름, 창 이동(ControlDrag),
''' 화면을 그리면서 기다리기(Delay), 바로가기 만들기(CreateShortCut), 주소 열기(ShellOpen)를 담습니다.
''' </summary>
Module Module_Process

    ''' <summary>
    ''' 설치 파일을 풀어 두는 임시 폴더(Temp 아래)의 이름입니다.
    ''' </summary>
    Public ProgramID As String = "Alvivio Messenger Setup"

    ''' <summary>
    ''' 설치 진행 상태입니다. 설치를 시작하기 전에는 0으로, 어느 상태도 아닙니다.
    ''' </summary>
    Public Enum InstallStatus
        InstInglling = 1
        InstallComplate = 2
        InstallCancel = 3
    End Enum

    ''' <summary>
    ''' 설치 화면(0)과 제거 화면(1)입니다. MyApplication_Startup이 0과 1을 넣습니다.
    ''' </summary>
    Public Enum UninstallStatus
        normal_status = 0
        uninstall_status = 1
    End Enum

    Public IsInstalling As InstallStatus
    Public IsUninstall As UninstallStatus

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32" () As Integer

    ''' <summary>
    ''' 제목 표시줄을 누른 것처럼 창 이동을 시작합니다. 마우스 캡처를 풀고
    ''' &amp;HA1(WM_NCLBUTTONDOWN)을 HTCAPTION(2)과 함께 보냅니다.
    ''' </summary>
    Public Sub ControlDrag(ByVal Handle As Integer)
        ReleaseCapture()
        SendMessage(Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' 주어진 밀리초 동안 기다립니다. 설치는 UI 스레드에서 돌기 때문에, 기다리는 동안에도
    ''' 메시지를 처리해서 창이 다시 그려지고 닫기 같은 클릭도 받습니다.
    ''' </summary>
    Public Sub Delay(ByVal MilliSeconds As Integer)
        Dim EndTime As Date = Now.AddMilliseconds(MilliSeconds)
        Do While Now < EndTime
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Windows Script Host(WScript.Shell)로 바로가기(.lnk) 파일을 만듭니다.
    ''' </summary>
    Public Sub CreateShortCut(ByVal LinkPath As String, ByVal TargetPath As String, ByVal IconPath As String, ByVal Arguments As String)
        Dim WshShell As Object = CreateObject("WScript.Shell")
        Dim ShortCut As Object = WshShell.CreateShortcut(LinkPath)
        ShortCut.TargetPath = TargetPath
        ShortCut.IconLocation = IconPath
        ShortCut.Arguments = Arguments
        ShortCut.Save()
    End Sub

    ''' <summary>
    ''' 주소를 데스크톱이 정한 프로그램으로 엽니다(Windows의 Process.Start와 같습니다). Mono의
    ''' Process.Start는 데스크톱의 여는 프로그램을 찾지 못하므로, 그때는 xdg-open에 넘깁니다.
    ''' </summary>
    Public Sub ShellOpen(ByVal Target As String)
        Try
            System.Diagnostics.Process.Start(Target)
        Catch ex As System.ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
            System.Diagnostics.Process.Start("xdg-open", """" & Target & """")
        End Try
    End Sub

End Module
