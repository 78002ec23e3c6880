Imports System.Security.Principal

''' <summary>
''' The start of wipe.exe: the first argument picks the program.
''' </summary>
Public Module WipeStart

    ''' <summary>
    ''' The second argument of a copy started elevated, so that it does not start another.
    ''' </summary>
    Private Const elevatedCopy As String = "elevated"

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim args() As String = Environment.GetCommandLineArgs()
        Dim mode As String = "program"
        If args.Length > 1 Then mode = LCase(args(1))

        Dim alwaysAdmin As String = ""
        If mode = "program" Then alwaysAdmin = getSet("SETTINGS", "PROGRAM-ALWAYS-ADMIN")
        If mode = "tray" Then alwaysAdmin = getSet("SETTINGS", "TRAYAGENT-ALWAYS-ADMIN")
        If alwaysAdmin = "YES" And Not (args.Length > 2 AndAlso args(2) = elevatedCopy) And Not isElevated() Then
            Try
                Dim elevated As New ProcessStartInfo(Application.ExecutablePath, mode & " " & elevatedCopy)
                elevated.Verb = "runas"
                elevated.UseShellExecute = True
                Process.Start(elevated)
                Exit Sub
            Catch ex As Exception
                ehrrRecord("START1")
            End Try
        End If

        If mode = "tray" Then
            Dim agent As Process = Process.GetCurrentProcess()
            System.IO.File.WriteAllText(appSettsFolder & "\tray.pid", agent.Id & " " & agent.StartTime.Ticks)
        End If
        Application.Run(startForm(mode))
    End Sub

    ''' <summary>
    ''' The form of each program: "program" (or none) the main window, "tray" the tray agent, "ro"
    ''' the run-once check, "cs" clean and turn off, "editor" the Plugin editor.
    ''' </summary>
    Public Function startForm(ByVal mode As String) As Form
        Select Case mode
            Case "tray" : Return New Tray()
            Case "ro" : Return New WIPE_Run_Once()
            Case "cs" : Return New WIPE_Clean_And_TurnOFF()
            Case "editor" : Return New Plugin_Editor()
            Case Else : Return New WIPE_PROGRAM()
        End Select
    End Function

    ''' <summary>
    ''' True while a tray agent runs in another process: the process that tray.pid names, started
    ''' within a second of the time written beside its id, is alive.
    ''' </summary>
    Public Function isTrayAgentRunning() As Boolean
        Try
            Dim written() As String = Split(System.IO.File.ReadAllText(appSettsFolder & "\tray.pid"), " ")
            If CInt(written(0)) = Process.GetCurrentProcess().Id Then Return False
            Dim agent As Process = Process.GetProcessById(CInt(written(0)))
            Return Not agent.HasExited And Math.Abs(agent.StartTime.Ticks - CLng(written(1))) < TimeSpan.TicksPerSecond
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function isElevated() As Boolean
        Try
            Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
