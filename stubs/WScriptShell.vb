' Stand-in for the Windows Script Host shell (ProgId WScript.Shell), which only Windows has.
' createAppShortcut reaches it through CreateObject; Save writes the shortcut as a small text
' file with its target, arguments and working folder.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(ByVal linkPath As String) As WScriptShortcut
        Return New WScriptShortcut(linkPath)
    End Function

End Class

Public Class WScriptShortcut

    Private ReadOnly linkPath As String

    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property WorkingDirectory As String = ""

    Public Sub New(ByVal linkPath As String)
        Me.linkPath = linkPath
    End Sub

    Public Sub Save()
        System.IO.File.WriteAllLines(linkPath, {"TARGET=" & TargetPath, "ARGUMENTS=" & Arguments, "WORKINGDIRECTORY=" & WorkingDirectory})
    End Sub

End Class
