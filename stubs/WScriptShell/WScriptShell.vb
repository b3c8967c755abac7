' Stand-in for "WScript.Shell", the Windows Script Host COM object that the installer
' (002_My, Module_Process.CreateShortCut) creates with CreateObject to write shortcuts.
' Under Mono, CreateObject("WScript.Shell") finds this class by its ProgId when
' WScriptShell.dll lies in the program's folder (002's build copies it there).
' Save writes the shortcut as a small text file (target, arguments, icon), not a binary .lnk.
Imports System.IO
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("WScript.Shell")>
Public Class WshShell

    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = PathLink}
    End Function

End Class

Public Class WshShortcut

    Public Property FullName As String = ""
    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property IconLocation As String = ""

    Public Sub Save()
        File.WriteAllLines(FullName, {"[Shortcut]", "TargetPath=" & TargetPath, "Arguments=" & Arguments, "IconLocation=" & IconLocation})
    End Sub

End Class
