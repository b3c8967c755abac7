Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Because the app runs as a single instance, a second launch raises this event instead of
        ''' opening a new window. The existing main form is restored and brought to the front.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

            With My.Forms.Form_Main
                .WindowState = FormWindowState.Normal
                .Show()
                .BringToFront()
                .Activate()
            End With

        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            Try

                ' With no command-line arguments, reading CommandLine(0) throws and the Catch
                ' turns the update check on. Only a first argument of exactly "NoUpdate", ignoring
                ' surrounding spaces, turns it off.
                Dim CommandArg As String = Trim(e.CommandLine(0))

                If CommandArg = "NoUpdate" Then
                    Module_Main.UpdateFlag = False
                    Exit Sub
                End If

                Module_Main.UpdateFlag = True

            Catch ex As Exception

                Module_Main.UpdateFlag = True

            End Try

        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

            With My.Forms.Form_Exception
                .ExceptionMessage = e.Exception.ToString
                .Label_Title.Text = "예외 오류 알림 - [" & e.Exception.Source & "]"
                .Text = "예외 오류 알림 - [" & e.Exception.Source & "]"
                .WindowState = FormWindowState.Normal
                .ShowDialog()
                .BringToFront()
                .Activate()
            End With

            ' Keeps the application running after the report dialog is closed instead of ending
            ' it.
            e.ExitApplication = False

        End Sub

    End Class

End Namespace
