''' <summary>
''' Closes on Enter, Escape or a click anywhere except the notice text box, which is not in the
''' click handler list; loading applies the always-on-top preference and writes the version into
''' Label4, and closing calls ReduceMemory before disposing a modeless one.
''' </summary>
Public Class Form_ProgramInfo

    Private Sub ProgramInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ReduceMemory()
        ' A modal one is left to ShowDialog: under Mono its loop can go on after the form is disposed
        ' while it closes.
        If Not Me.Modal Then Me.Dispose()
    End Sub

    Private Sub ProgramInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Works even while the text box has focus, because the designer sets KeyPreview.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ProgramInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        ' Replaces the designer's placeholder version text.
        Me.Label4.Text = "메디통 메신저 ver " & MessengerVersion

    End Sub

    Private Sub ProgramInfo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, Panel_OutLine.MouseClick, Label4.MouseClick, Label1.MouseClick
        Me.Close()
    End Sub

End Class
