Imports WebReference
Imports Xunit

''' <summary>The session jobs: log in, failed logins, log out.</summary>
<Collection("Messenger")>
Public Class SessionTests
    Private ReadOnly Server As ServerFixture

    Public Sub New(ByVal Server As ServerFixture)
        Me.Server = Server
    End Sub

    ''' <summary>The main window, shown, with the login panel up (logging out first if needed).</summary>
    Public Shared Function MainWindow() As Form_Main
        Dim Main As Form_Main = Run(Function() WebReference.My.MyProject.Forms.Form_Main)
        Run(Sub() Main.Show())
        If Run(Function() MyInfo.LoginFlag) Then
            Raise(Main, "MainMenu_로그아웃_Click", Main.MainMenu_로그아웃, EventArgs.Empty)
            WaitFor(Function() Main.LoginPanel.Visible, "logout")
        End If
        Return Main
    End Function

    ''' <summary>Types the ID and password into the login panel and releases the login button.</summary>
    Public Shared Function LogIn(ByVal ID As String, ByVal Password As String) As Form_Main
        Dim Main As Form_Main = MainWindow()
        Run(Sub()
                Main.LoginID.Text = ID
                Main.LoginPassword.Text = Password
            End Sub)
        Raise(Main, "LoginButton_MouseUp", Main.LoginButton, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Return Main
    End Function

    <Fact>
    Public Sub Log_in_shows_the_trees_and_tells_a_colleague()
        Using Colleague As New Peer(Server.Port, "kim", "kim1234")
            Dim Main As Form_Main = LogIn("hong", "hong1234")
            WaitFor(Function() Not Main.LoginPanel.Visible, "the main window")
            Assert.Equal("hong" & Chr(2) & "1", Colleague.Expect("AE").Substring(1))
            Run(Sub()
                    Assert.Contains("홍길동", Main.MyName.Text)
                    Assert.Contains(Main.CompanyTree.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith("알비비오 ("))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Unknown_ID_and_wrong_password_leave_the_login_screen()
        Dim Main As Form_Main = LogIn("nobody", "x")
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, "the message box")
        Assert.Contains("아이디가 존재하지 않습니다", Run(Function() CType(OpenForm("Form_MessageBox"), Form_MessageBox).Description_Label2.Text))
        WaitFor(Function() OpenForm("Form_MessageBox") Is Nothing, "the box to close")
        LogIn("hong", "wrong")
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, "the message box")
        Assert.Contains("비밀번호가 틀립니다", Run(Function() CType(OpenForm("Form_MessageBox"), Form_MessageBox).Description_Label2.Text))
        WaitFor(Function() OpenForm("Form_MessageBox") Is Nothing, "the box to close")
        Run(Sub() Assert.True(Main.LoginPanel.Visible))
    End Sub
End Class
