Imports System.IO

''' <summary>
''' The start of each program, the run-once check and clean-and-turn-off in their own processes,
''' and the tray agent found running.
''' </summary>
Public Class ProgramStartTests

    ''' <summary>
    ''' Starts wipe.exe in a process of its own, with the stand-ins of stubs/ first on PATH.
    ''' </summary>
    Private Function StartWipe(ByVal mode As String, Optional ByVal shutdownLog As String = "") As Process
        ' The stubs folder is four levels above the build output. The assertion makes a wrong
        ' layout fail here, with a clear cause.
        Dim stubs As String = Path.GetFullPath(Application.StartupPath & "/../../../../stubs")
        Assert.True(File.Exists(stubs & "/shutdown"))
        ' wipe.exe runs under mono with the mode as its only argument. The path is quoted so
        ' spaces in it survive.
        Dim psi As New ProcessStartInfo("mono", """" & Application.StartupPath & "/wipe.exe"" " & mode)
        psi.UseShellExecute = False
        ' Putting stubs first on the ':'-separated PATH makes the stub shutdown be found before
        ' any system one. The clean-and-turn-off test expects the shutdown arguments to appear in
        ' the file named by WIPE_SHUTDOWN_LOG.
        psi.EnvironmentVariables("PATH") = stubs & ":" & Environment.GetEnvironmentVariable("PATH")
        psi.EnvironmentVariables("WIPE_SHUTDOWN_LOG") = shutdownLog
        Return Process.Start(psi)
    End Function

    Private Function OneCheckedItem() As String
        ' Sets up one detected program whose single item deletes a 5-byte file, and returns the
        ' folder that holds the file.
        Fresh()
        Dim d As String = TempFolder()
        File.WriteAllText(d & "/a.txt", "12345")
        MakeInstalledPlugin("T_Start", "Start", "DELETE FILE;" & d & "\a.txt")
        analyze_installed_progs(False, New Label, New ProgressBar)
        Return d
    End Function

    <Fact>
    Public Sub EachProgramStartOpensItsForm()
        OnUi(Sub()
                 Fresh()
                 Environment.CurrentDirectory = Application.StartupPath
                 For Each mode As String In {"program", "ro", "cs", "editor"}
                     Using f As Form = startForm(mode)
                         f.Show()
                         ' PumpFor lets the form's load and shown events run before it is checked.
                         PumpFor(300)
                         ' The run-once check hides its form once shown.
                         If mode <> "ro" Then Assert.True(f.Visible)
                         Select Case mode
                             Case "program"
                                 Assert.IsType(Of WIPE_PROGRAM)(f)
                                 ' Pump waits up to 15 seconds for mainWindow to reach Top 0.
                                 Assert.True(Pump(Function() CType(f, WIPE_PROGRAM).mainWindow.Top = 0))
                             Case "ro" : Assert.IsType(Of WIPE_Run_Once)(f)
                             Case "cs" : Assert.IsType(Of WIPE_Clean_And_TurnOFF)(f)
                             Case "editor" : Assert.IsType(Of Plugin_Editor)(f)
                         End Select
                         If mode <> "editor" Then Assert.Equal("Wipe 1.0", f.Text)
                     End Using
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub TrayAgentStartedByWipeIsFoundRunningAndEndsOnRequest()
        OneCheckedItem()
        Using agent As Process = StartWipe("tray")
            Try
                ' The agent runs in another process. It has up to 20 seconds before this process
                ' must see it running.
                Assert.True(Pump(Function() isTrayAgentRunning(), 20000))
                ' The close request that Preferences makes.
                saveSet("SETTINGS", "CLOSE-TA-NOW", getUnixTime(Date.UtcNow))
                Assert.True(agent.WaitForExit(10000))
            Finally
                ' The kill happens only if the agent is still alive. WaitForExit follows so the
                ' final check does not see a dying process.
                If Not agent.HasExited Then agent.Kill()
                agent.WaitForExit()
            End Try
        End Using
        Assert.False(isTrayAgentRunning())
    End Sub

    <Fact>
    Public Sub RunOnceEndsBelowTheAmountAndOffersWipeAboveIt()
        OneCheckedItem()
        ' The item holds 5 bytes. With an amount of 100 the check is expected to end by itself and
        ' record 5 for item 1 of T_Start.ini.
        saveSet("SETTINGS", "RUN-ONCE-AMOUNT", "100")
        Using check As Process = StartWipe("ro")
            Assert.True(check.WaitForExit(30000))
        End Using
        Assert.Equal("5", lastCalcRead("T_Start.ini", 1))

        ' With an amount of 4, the 5 bytes exceed it, so the process stays open and must be
        ' killed.
        saveSet("SETTINGS", "RUN-ONCE-AMOUNT", "4")
        Using check As Process = StartWipe("ro")
            ' It waits at the offer to open Wipe.
            Assert.False(check.WaitForExit(10000))
            check.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub CleanAndTurnOffCleansThenRunsShutdown()
        Dim d As String = OneCheckedItem()
        Dim log As String = TempFolder() & "/shutdown.log"
        Using cs As Process = StartWipe("cs", log)
            Try
                ' The log appears when the stub shutdown runs, within 40 seconds. The process is
                ' killed afterwards in any case.
                Assert.True(Pump(Function() File.Exists(log), 40000))
            Finally
                cs.Kill()
            End Try
        End Using
        ' Expected arguments are -s -f -t 00, and the checked 5-byte file is expected to be
        ' erased.
        Assert.Equal("-s -f -t 00", File.ReadAllText(log).Trim())
        Assert.False(File.Exists(d & "/a.txt"))
    End Sub

End Class
