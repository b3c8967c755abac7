' Runs the built installer inside this process and plays a user's part on its window. Main first
' seeds the registry if asked. It then creates a second AppDomain, stores the job arguments in it,
' and hooks Application.Idle there before the installer's Main starts. On the first idle, DoJob
' waits 300 ms and calls the form's own handlers by reflection. Ctl and Handler find controls and
' methods by name on the form's type. Write records labels, visibility, special folders and
' registry values for the test process to read. Every job path except "end" ends the whole process
' with Environment.Exit once its report is written.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' The child-process side of the installer's tests.
''' "Installer.Tests.exe job report folder [installer argument]" runs the built installer in a second
''' AppDomain of this process (through its own Main, with its arguments and start-up checks), does the
''' job on its window through the window's own handlers once it is up, and writes what the window then
''' shows and what the registry holds to the report file. INSTALLER_TEST_SEED="Name=Value" first puts
''' that value under the uninstall key. Started with no arguments (as the installed
''' "Alvivio Messenger.exe"), it writes started.txt beside itself.
''' </summary>
Public Module Driver

    Private Const UninstallKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger"
    ''' <summary>
    ''' Instance members of any visibility, so the form's non-public controls and handlers can be
    ''' reached; a name that is not found gives Nothing, and Ctl or Handler then throws
    ''' NullReferenceException.
    ''' </summary>
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Sub Main(ByVal Args As String())
        ' With no arguments the program is acting as the installed messenger: the "end" job copies
        ' this executable into the install folder, so when the installer starts it, the marker
        ' file lands beside it there.
        If Args.Length = 0 Then
            File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "started.txt"), "started")
            Return
        End If
        Dim Seed As String = Environment.GetEnvironmentVariable("INSTALLER_TEST_SEED")
        ' An unset variable and an empty one both give "", and both skip the seeding;
        ' InstallerTests always sets the variable, to "" when it wants no seed.
        If Seed <> "" Then
            Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey(UninstallKey)
                Key.SetValue(Seed.Split("="c)(0), Seed.Split("="c)(1))
                Key.Flush()
            End Using
        End If
        ' The new domain takes this domain's setup information, so it resolves assemblies from the
        ' same folder where the installer and its libraries lie.
        Dim Setup As AppDomain = AppDomain.CreateDomain("Setup", Nothing, AppDomain.CurrentDomain.SetupInformation)
        ' DoCallBack takes a delegate with no parameters, so the job arguments travel through the
        ' domain's data slot and FirstIdle reads them back with GetData.
        Setup.SetData("job", Args)
        ' Hook runs inside the Setup domain, so the Idle handler is added to that domain's
        ' Application, which is the one the installer's window will use.
        Setup.DoCallBack(AddressOf Hook)
        ' Only the fourth argument on is passed to the installer: "show report folder -uninstall"
        ' gives it {"-uninstall"}, and a run with three arguments gives it none.
        Setup.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Alvivio Messenger Setup.exe"), Args.Skip(3).ToArray)
    End Sub

    Private Sub Hook()
        AddHandler Application.Idle, AddressOf FirstIdle
    End Sub

    Private Sub FirstIdle(ByVal sender As Object, ByVal e As EventArgs)
        ' Removed at once because Idle fires every time the message queue empties; this way the
        ' job starts only once.
        RemoveHandler Application.Idle, AddressOf FirstIdle
        After(300, Sub() DoJob(CType(AppDomain.CurrentDomain.GetData("job"), String())))
    End Sub

    Private Sub DoJob(ByVal Args As String())
        ' An empty Folder means "keep the folder the installer proposes".
        Dim Job As String = Args(0), Report As String = Args(1), Folder As String = Args(2)
        Dim Main As Form = Application.OpenForms("Form_Main")
        Dim Click As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        ' "pick" leaves the text box alone, because its folder has to arrive through the folder
        ' dialog.
        If Folder <> "" AndAlso Job <> "pick" Then Ctl(Main, "txtSetupFolder").Text = Folder
        Select Case Job
            Case "install", "uninstall"
                ' Install and uninstall press the same button; which of the two it does depends on
                ' the screen the installer chose at start.
                Handler(Main, "PictureBox_Install_MouseClick", Click)
            Case "pick"
                ' The dialog's SelectedPath is set in advance, so pressing OK accepts Folder.
                Ctl(Main, "FolderBrowserDialog1").SelectedPath = Folder
                ' The timer is started before the handler, because the handler opens the folder
                ' dialog modally and does not return; the timer ticks inside the dialog's modal
                ' loop, 500 ms later, and presses OK.
                After(500, Sub() PressOK(Main))
                Handler(Main, "btnSetupFolder_Click", EventArgs.Empty)
                Handler(Main, "PictureBox_Install_MouseClick", Click)
            Case "end"
                Handler(Main, "PictureBox_Install_MouseClick", Click)
                ' Overwrites the installed messenger with this test program, so that starting it
                ' writes started.txt into Folder\Alvivio Messenger, which the test waits for.
                File.Copy(GetType(Driver).Assembly.Location, Path.Combine(Folder, "Alvivio Messenger", "Alvivio Messenger.exe"), True)
                ' The report is written before the finishing click, while the window still shows
                ' the completed install.
                Write(Report, Main)
                Handler(Main, "installComplated_Click", EventArgs.Empty)
            Case "link"
                Write(Report, Main)
                ' The report is written first, because the link click is followed at once by
                ' Environment.Exit.
                Handler(Main, "linkButton_Click", EventArgs.Empty)
                Environment.Exit(0)
            Case "close"
                ' The timer is started before the install click. While the install keeps the
                ' message loop running, the timer fires mid-install, records the state (the test
                ' expects Made=True there) and then presses the window's close button.
                After(3000, Sub()
                                Write(Report, Main)
                                Handler(Main, "PictureBox_Close_MouseUp", Click)
                            End Sub)
                Handler(Main, "PictureBox_Install_MouseClick", Click)
        End Select
        ' Reached after the install or uninstall handler has returned; the report then shows the
        ' finished state.
        Write(Report, Main)
        ' Ends both domains, and with them the installer's message loop; otherwise ExecuteAssembly
        ' would keep running until the window is closed.
        Environment.Exit(0)
    End Sub

    ''' <summary>What the window shows, where the installer's special folders are, and the registry values.</summary>
    Private Sub Write(ByVal Report As String, ByVal Main As Form)
        Dim Lines As New List(Of String)
        ' Label1 carries the status message and Label4 the percentage, as the tests read them.
        For Each Name As String In {"Label1", "Label4", "txtSetupFolder"}
            Lines.Add(Name & "=" & Ctl(Main, Name).Text)
        Next
        For Each Name As String In {"PictureBox_Install", "linkButton"}
            Lines.Add(Name & ".Visible=" & Ctl(Main, Name).Visible)
        Next
        ' Made is True only when the product folder exists under the folder shown in the text box
        ' at the time of writing.
        Lines.Add("Made=" & Directory.Exists(Path.Combine(Ctl(Main, "txtSetupFolder").Text, "Alvivio Messenger")))
        ' The special folders are read inside the child process, so they reflect the HOME and
        ' TMPDIR that the test set, and the test uses them to find the shortcuts and the setup
        ' copy.
        Lines.Add("Programs=" & FileIO.SpecialDirectories.Programs)
        Lines.Add("Desktop=" & FileIO.SpecialDirectories.Desktop)
        Lines.Add("AppData=" & FileIO.SpecialDirectories.CurrentUserApplicationData)
        Lines.Add("Temp=" & FileIO.SpecialDirectories.Temp)
        Using Key As RegistryKey = Registry.LocalMachine.OpenSubKey(UninstallKey)
            For Each Name As String In {"DisplayIcon", "DisplayName", "DisplayVersion", "Publisher", "UninstallString", "URLInfoAbout"}
                ' When the key is missing every value is written as "", the same as an empty
                ' value, so the tests check "" for "not registered".
                Lines.Add("HKLM." & Name & "=" & If(Key Is Nothing, "", Key.GetValue(Name, "")))
            Next
            ' Flushing makes the registry store write its data out before the process exits.
            If Key IsNot Nothing Then Key.Flush()
        End Using
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Alvivio\ElveLia Messenger")
            Lines.Add("HKCU.InstallFolder=" & If(Key Is Nothing, "", Key.GetValue("InstallFolder", "")))
            If Key IsNot Nothing Then Key.Flush()
        End Using
        ' Each call overwrites the report, so only the last Write of a job is left.
        File.WriteAllLines(Report, Lines)
    End Sub

    Private Sub After(ByVal Milliseconds As Integer, ByVal Action As Action)
        ' A Windows Forms timer ticks on the thread that created it, which here is the installer's
        ' UI thread, so the Action can touch the window directly.
        Dim Later As New Timer With {.Interval = Milliseconds}
        AddHandler Later.Tick, Sub()
                                   ' Stopped on the first tick, which makes the timer one-shot.
                                   Later.Stop()
                                   Action()
                               End Sub
        Later.Start()
    End Sub

    ''' <summary>Presses OK on the folder dialog the installer opened.</summary>
    Private Sub PressOK(ByVal Main As Form)
        ' The list is copied first, because clicking OK closes the dialog and so changes OpenForms
        ' while it is being walked. Every form other than the main window is expected to hold a
        ' button labelled OK.
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Dialog IsNot Main Then Find(Dialog, "OK").PerformClick()
        Next
    End Sub

    Private Function Find(ByVal Parent As Control, ByVal Text As String) As Button
        ' Depth-first through nested containers; the first button with that exact text wins, and
        ' Nothing comes back when there is none.
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is Button AndAlso Child.Text = Text Then Return Child
            Dim Found As Button = Find(Child, Text)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Private Function Ctl(ByVal Main As Form, ByVal Name As String) As Object
        Return Main.GetType().GetProperty(Name, Any).GetValue(Main)
    End Function

    Private Sub Handler(ByVal Main As Form, ByVal Name As String, ByVal e As EventArgs)
        ' Every handler gets Nothing as its sender, so the handlers used here must not rely on
        ' their sender.
        Main.GetType().GetMethod(Name, Any).Invoke(Main, {Nothing, e})
    End Sub

End Module
