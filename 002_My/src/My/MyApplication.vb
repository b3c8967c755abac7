' Decides at startup whether the application runs in uninstall mode, and records the result in
' IsUninstall. A "-uninstall" first argument selects that mode directly. Otherwise the startup
' handler probes six values under one HKLM uninstall key through RegistryChk, and any value that
' is found switches to uninstall mode.
Namespace My

    Partial Class MyApplication

        ''' <summary>
        ''' Returns True when the value is missing or empty, and False when it holds text. A missing
        ''' subkey makes OpenSubKey return Nothing, so the GetValue call throws and the Catch also
        ''' gives True.
        ''' </summary>
        Private Function RegistryChk(SubKey As String, Value As String) As Boolean

            Dim RegClass As Microsoft.Win32.RegistryKey = Nothing
            Dim RegK As Microsoft.Win32.RegistryKey _
                 = Microsoft.Win32.Registry.LocalMachine
            Dim RegStr As String

            Try

                ' SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger
                RegClass = RegK.OpenSubKey(SubKey)
                ' An absent value yields the supplied default, so ToString gives the enum name
                ' that the next test compares against.
                RegStr = RegClass.GetValue(Value, VariantType.Null).ToString

                If (RegStr = VariantType.Null.ToString) Or (RegStr = "") Or (RegStr = Nothing) Then
                    RegistryChk = True
                Else
                    RegistryChk = False
                End If

            Catch ex As Exception


                RegistryChk = True



            Finally
                If RegClass IsNot Nothing Then RegClass.Close()
            End Try
        End Function

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup

            Try

                ' With no arguments, indexing the empty collection throws, and IsUninstall keeps
                ' its prior value.
                Select Case Trim(e.CommandLine(0))

                    Case "-uninstall"

                        IsUninstall = 1

                    Case Else

                        IsUninstall = 0

                End Select
            Catch ex As Exception

            End Try


            If IsUninstall = 0 Then

                ' Chk Install 
                If Not RegistryChk("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger", "DisplayIcon") Then
                    GoTo _Uninstall_
                End If

                If Not RegistryChk("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger", "DisplayName") Then
                    GoTo _Uninstall_
                End If

                If Not RegistryChk("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger", "DisplayVersion") Then
                    GoTo _Uninstall_
                End If

                If Not RegistryChk("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger", "Publisher") Then
                    GoTo _Uninstall_
                End If

                If Not RegistryChk("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger", "UninstallString") Then
                    GoTo _Uninstall_
                End If

                If Not RegistryChk("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Alvivio Messenger", "URLInfoAbout") Then
                    GoTo _Uninstall_
                End If

                IsUninstall = 0
                Exit Sub

' Reached as soon as any one of the six values holds text.
_Uninstall_:

                IsUninstall = 1
                Exit Sub
            End If


        End Sub

    End Class

End Namespace
