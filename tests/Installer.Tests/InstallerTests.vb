' Tests the installer end to end. Each test starts Installer.Tests.exe (Driver) as a child process
' with its own HOME, temp folder and Mono registry, and with SystemRoot and PATH pointing at the
' test's Windows and browser folders. Run passes the job, the report file, the folder and an
' optional installer argument, then reads the key=value report the Driver wrote. Some tests chain
' runs that share one Home and so one registry: install, then uninstall or show. Carried compares
' installed files with the resource embedded in the installer assembly.
Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Runs the built installer in a child process (see Driver) with its own HOME, temp folder and registry,
''' SystemRoot and PATH as the README's start sets them.
''' </summary>
Public Class InstallerTests
    Implements IDisposable

    ''' <summary>
    ''' One new folder per test instance (xUnit builds the class again for each test), so registry,
    ''' desktop and temp never leak between tests; Dispose deletes it.
    ''' </summary>
    Private ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "installer-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Target As String = Path.Combine(Home, "target")
    ''' <summary>
    ''' Climbs four folders from the test assembly's folder to the stubs/windows folder, which
    ''' serves as SystemRoot and as the first entry of PATH.
    ''' </summary>
    Private ReadOnly Windows As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(InstallerTests).Assembly.Location), "..", "..", "..", "..", "stubs", "windows"))

    Public Sub New()
        ' Target must exist for the install, pick and close jobs; Desktop and tmp are created
        ' because HOME and TMPDIR point into this folder.
        For Each Folder As String In {Target, Path.Combine(Home, "Desktop"), Path.Combine(Home, "tmp")}
            Directory.CreateDirectory(Folder)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Home, True)
    End Sub

    Private Function Run(ByVal Job As String, ByVal Folder As String, Optional ByVal Argument As String = "",
                         Optional ByVal SystemRoot As String = Nothing, Optional ByVal Seed As String = "") As Dictionary(Of String, String)
        Dim Report As String = Path.Combine(Home, Job & ".txt")
        ' The report and the folder are quoted because they may contain spaces; with an empty
        ' Argument the Driver sees three arguments and gives the installer none.
        Dim Info As New ProcessStartInfo(Path.Combine(Path.GetDirectoryName(GetType(InstallerTests).Assembly.Location), "Installer.Tests.exe"),
                                         String.Format("{0} ""{1}"" ""{2}"" {3}", Job, Report, Folder, Argument))
        Info.UseShellExecute = False
        Info.EnvironmentVariables("HOME") = Home
        Info.EnvironmentVariables("TMPDIR") = Path.Combine(Home, "tmp")
        ' Every run of a test gets the same registry path under Home, so an install is still
        ' registered for the uninstall or show run that follows it.
        Info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(Home, "registry")
        ' Makes Mono accept the installer's backslash paths and mismatched letter case on a
        ' case-sensitive file system.
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Nothing keeps the test's Windows folder; passing Home instead gives a SystemRoot without
        ' the framework folders.
        Info.EnvironmentVariables("SystemRoot") = If(SystemRoot, Windows)
        ' The test's Windows folder and the browser folder go ahead of the inherited PATH, so
        ' programs the installer starts are looked up there first.
        Info.EnvironmentVariables("PATH") = Windows & ":" & Path.Combine(Windows, "..", "browser") & ":" & Info.EnvironmentVariables("PATH")
        Info.EnvironmentVariables("INSTALLER_TEST_SEED") = Seed
        ' Removes a report left by an earlier run, so a run that writes none is seen as Nothing
        ' rather than as old results.
        File.Delete(Report)
        Using Child As Process = Process.Start(Info)
            ' Fails the test if the child has not ended after two minutes.
            Assert.True(Child.WaitForExit(120000), "the installer did not end")
        End Using
        If Not File.Exists(Report) Then Return Nothing
        ' Each line is split at its first "=", so a value that itself holds "=" or quotes, such as
        ' the uninstall string, stays whole; duplicate names would throw, and the Driver writes
        ' each name once.
        Return File.ReadAllLines(Report).ToDictionary(Function(Line) Line.Split("="c)(0), Function(Line) Line.Substring(Line.IndexOf("="c) + 1))
    End Function

    Private Shared Function Carried(ByVal Name As String) As Byte()
        ' Reads the named byte resource from the installer's "Resource_InstallManager" resources,
        ' the messenger it carries, so the installed copy can be compared byte for byte.
        Return New Resources.ResourceManager("Resource_InstallManager", GetType(Form_Main).Assembly).GetObject(Name)
    End Function

    ''' <summary>Both programs, the shortcuts, the setup copy and the registry values of a finished install.</summary>
    Private Shared Sub AssertInstalled(ByVal R As Dictionary(Of String, String), ByVal Folder As String)
        Dim Programs As String = Path.Combine(Folder, "Alvivio Messenger")
        Assert.Equal("evvilin 메신저 설치를 완료 했습니다.", R("Label1"))
        Assert.Equal("100%", R("Label4"))
        Assert.Equal(Carried("Alvivio_Messenger"), File.ReadAllBytes(Path.Combine(Programs, "Alvivio Messenger.exe")))
        ' Checks only that the file is an assembly with that name, not its bytes.
        Assert.Equal("Alvivio Messenger Update", AssemblyName.GetAssemblyName(Path.Combine(Programs, "Alvivio Messenger Update.exe")).Name)
        ' The shortcut is the text form written by the WScript.Shell class, and its target keeps
        ' the installer's backslash path under Folder.
        Assert.Contains("TargetPath=" & Folder & "\Alvivio Messenger\Alvivio Messenger.exe", File.ReadAllLines(Path.Combine(R("Programs"), "Alvivio Messenger", "Alvivio Messenger.lnk")))
        Assert.Contains("Arguments=-uninstall", File.ReadAllLines(Path.Combine(R("Programs"), "Alvivio Messenger", "Alvivio Messenger Uninstall.lnk")))
        Assert.True(File.Exists(Path.Combine(R("Desktop"), "Alvivio Messenger.lnk")))
        Dim SetupCopy As String = Path.Combine(R("AppData"), "Alvivio Messenger", "Alvivio Messenger Setup.exe")
        Assert.True(File.Exists(SetupCopy))
        Assert.Equal(R("AppData") & "\Alvivio Messenger\Alvivio Messenger Setup.exe", R("HKLM.DisplayIcon"))
        Assert.Equal("Alvivio Messenger", R("HKLM.DisplayName"))
        ' The uninstall string quotes the setup copy's path and adds the -uninstall switch, as the
        ' installed Windows entry would.
        Assert.Equal("""" & R("AppData") & "\Alvivio Messenger\Alvivio Messenger Setup.exe"" -uninstall", R("HKLM.UninstallString"))
        Assert.Equal(Folder, R("HKCU.InstallFolder"))
        ' The temporary extraction folder under the child's Temp must be gone after a finished
        ' install.
        Assert.False(Directory.Exists(Path.Combine(R("Temp"), "Alvivio Messenger Setup")))
    End Sub

    <Fact>
    Public Sub Install_into_the_default_folder()
        ' An empty folder keeps the installer's proposed folder, which comes back in the report as
        ' txtSetupFolder.
        Dim R As Dictionary(Of String, String) = Run("install", "")
        Try
            AssertInstalled(R, R("txtSetupFolder"))
        Finally
            ' Runs in Finally, so the install into the default folder is undone even when an
            ' assertion fails.
            Run("uninstall", "")
        End Try
    End Sub

    <Fact>
    Public Sub Install_into_a_folder_picked_with_the_folder_button()
        Dim R As Dictionary(Of String, String) = Run("pick", Target)
        Assert.Equal(Target, R("txtSetupFolder"))
        AssertInstalled(R, Target)
    End Sub

    <Fact>
    Public Sub The_end_button_starts_the_installed_messenger()
        ' The report is not used; this test only waits for the effect of starting the program.
        Run("end", Target)
        Dim Marker As String = Path.Combine(Target, "Alvivio Messenger", "started.txt")
        ' Polls for up to 100 × 100 ms = 10 s, because the started program runs on its own after
        ' the child has exited.
        For i As Integer = 1 To 100
            If File.Exists(Marker) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(File.Exists(Marker))
    End Sub

    <Fact>
    Public Sub A_missing_folder_is_reported_and_nothing_is_installed()
        ' A folder under Home that is never created.
        Dim R As Dictionary(Of String, String) = Run("install", Path.Combine(Home, "missing"))
        Assert.Equal("설치할 폴더가 없습니다.", R("Label1"))
        Assert.False(Directory.Exists(Path.Combine(R("Temp"), "Alvivio Messenger Setup")))
        Assert.Equal("", R("HKLM.DisplayName"))
    End Sub

    <Fact>
    Public Sub The_second_start_uninstalls_everything()
        Run("install", Target)
        ' The second run, with no folder and the registry values of the first, opens the uninstall
        ' screen, and its click removes everything.
        Dim R As Dictionary(Of String, String) = Run("uninstall", "")
        Assert.Equal("evvilin 메신저 제거를 완료 했습니다.", R("Label1"))
        Assert.False(Directory.Exists(Path.Combine(Target, "Alvivio Messenger")))
        Assert.False(Directory.Exists(Path.Combine(R("Programs"), "Alvivio Messenger")))
        Assert.False(File.Exists(Path.Combine(R("Desktop"), "Alvivio Messenger.lnk")))
        Assert.Equal("", R("HKLM.DisplayName"))
        Assert.Equal("", R("HKLM.UninstallString"))
        Assert.Equal("", R("HKCU.InstallFolder"))
    End Sub

    <Fact>
    Public Sub The_uninstall_switch_opens_the_uninstall_screen()
        Assert.Equal("evvilin 메신저 제거를 시작합니다.", Run("show", "", "-uninstall")("Label1"))
    End Sub

    <Fact>
    Public Sub Closing_in_the_middle_of_the_install_rolls_back()
        ' This report was written by the timer in the middle of the install, so Made=True proves
        ' the folder had been made before the close.
        Dim During As Dictionary(Of String, String) = Run("close", Target)
        Assert.Equal("True", During("Made"))
        Assert.False(Directory.Exists(Path.Combine(Target, "Alvivio Messenger")))
        Assert.False(Directory.Exists(Path.Combine(During("Temp"), "Alvivio Messenger Setup")))
        ' A fresh start with the same registry shows the install screen again, so the close also
        ' removed the uninstall values.
        Dim After As Dictionary(Of String, String) = Run("show", "")
        Assert.Equal("evvilin 메신저 설치를 시작합니다.", After("Label1"))
        Assert.Equal("", After("HKLM.DisplayName"))
    End Sub

    <Fact>
    Public Sub Without_dotNET_4_the_install_button_is_hidden_and_the_download_link_opens_the_page()
        ' With SystemRoot set to Home the installer finds no .NET 4 under it.
        Dim R As Dictionary(Of String, String) = Run("link", "", SystemRoot:=Home)
        Assert.Equal("False", R("PictureBox_Install.Visible"))
        Assert.Equal("True", R("linkButton.Visible"))
        ' The link opens the download page with the browser stand-in, which writes it to ~/xdg-open.log.
        Dim Opened As String = Path.Combine(Home, "xdg-open.log")
        ' The browser program runs apart from the child, so the log is polled for up to 20 s.
        Dim Limit As Date = Now.AddSeconds(20)
        Do Until File.Exists(Opened) OrElse Now > Limit
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal({"http://www.microsoft.com/en-us/download/details.aspx?id=3324"}, File.ReadAllLines(Opened))
    End Sub

    <Fact>
    Public Sub One_leftover_uninstall_value_opens_the_uninstall_screen()
        ' A single non-empty uninstall value is enough to start on the uninstall screen.
        Assert.Equal("evvilin 메신저 제거를 시작합니다.", Run("show", "", Seed:="URLInfoAbout=www.alvivio.com")("Label1"))
    End Sub

    <Fact>
    Public Sub Empty_uninstall_values_count_as_missing()
        ' An empty DisplayName, with no other value, still starts the install screen.
        Assert.Equal("evvilin 메신저 설치를 시작합니다.", Run("show", "", Seed:="DisplayName=")("Label1"))
    End Sub

End Class
