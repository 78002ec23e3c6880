Imports System.IO

''' <summary>
''' The main window: its start, the dashboard estimate, the advanced list, the tracks viewer,
''' never-detect, the cleanup, restoring defaults and the links.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' A detected program with one checked item holding a 5-byte file.
    ''' </summary>
    Private Function OneProgram(ByVal detect As Boolean) As String
        Fresh()
        saveSet("SETTINGS", "ADVANCED-LIST-FIRST-WARN", "WAS")
        Dim d As String = TempFolder()
        File.WriteAllText(d & "/a.txt", "12345")
        MakeInstalledPlugin("T_Main", "Main", "DELETE FILE;" & d & "\a.txt")
        ' With detect True, detection runs before the window starts, so the start goes to the
        ' dashboard; with False the program is still new and the window opens on
        ' addRemovePrograms.
        If detect Then analyze_installed_progs(False, New Label, New ProgressBar)
        Return d
    End Function

    Private Function Started() As WIPE_PROGRAM
        Dim w As New WIPE_PROGRAM()
        w.Show()
        ' Started waits until one of the two start panels is shown, since which one appears
        ' depends on whether detection already ran.
        Assert.True(Pump(Function() Shown(w.mainWindow) Or Shown(w.addRemovePrograms)))
        Return w
    End Function

    ''' <summary>
    ''' moveObject shows a panel at 0,0.
    ''' </summary>
    Private Function Shown(ByVal panel As Panel) As Boolean
        Return panel.Left = 0 And panel.Top = 0
    End Function

    <Fact>
    Public Sub FirstStartShowsNewProgramsThenEstimatesAndFollowsTheAdvancedList()
        OnUi(Sub()
                 OneProgram(False)
                 Using w As WIPE_PROGRAM = Started()
                     Assert.True(Shown(w.addRemovePrograms))
                     Dim rows As String() = w.newProgsScroll.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray()
                     Assert.Contains("Main 1", rows)
                     ' The list of new programs shows the program title with a count, next to the
                     ' translated text with ID 159.
                     Assert.Contains(getTranslation("159"), rows)

                     w.Button1.PerformClick()
                     Assert.True(Shown(w.mainWindow))
                     ' Leaving the new-programs panel starts the estimate in the background, so
                     ' the test waits for the 5-byte total and the effected1 entry.
                     Assert.True(Pump(Function() w.totalBytes.Text = "5" And w.mainWindow.Controls.ContainsKey("effected1")))

                     w.Button2.PerformClick()
                     Assert.True(Shown(w.megaList))
                     ' Checkbox names are built from a prefix, the plugin file name and the item
                     ' number: chk and calc for an item, multi for the whole program.
                     Dim item As CheckBox = w.myBox.Controls("chkT_Main.ini1")
                     Dim multi As CheckBox = w.myBox.Controls("multiT_Main.ini")
                     Assert.True(item.Checked And multi.Checked)
                     Assert.Equal("5", w.myBox.Controls("calcT_Main.ini1").Text)

                     ' Unchecking the program box also unchecks its item, stores N under the
                     ' upper-case key in checkboxes.ini, and then drops the total to 0 and removes
                     ' effected1.
                     multi.Checked = False
                     Assert.False(item.Checked)
                     Assert.Equal("N", ReadINI("CHECKBOXES", "T_MAIN.INI1", appSettsFolder & "\checkboxes.ini"))
                     Assert.True(Pump(Function() w.totalBytes.Text = "0" And Not w.mainWindow.Controls.ContainsKey("effected1")))

                     ' Checking the item again stores Y and triggers a new estimate of its 5
                     ' bytes.
                     item.Checked = True
                     Assert.Equal("Y", ReadINI("CHECKBOXES", "T_MAIN.INI1", appSettsFolder & "\checkboxes.ini"))
                     Assert.True(Pump(Function() w.myBox.Controls("calcT_Main.ini1").Text = "5" And w.mainWindow.Controls.ContainsKey("effected1")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub LaterStartGoesStraightToTheDashboard()
        OnUi(Sub()
                 OneProgram(True)
                 saveSet("SETTINGS", "ALWAYS-DETECT-APP-CHANGES", "YES")
                 saveSet("SETTINGS", "DISABLE-BACKGROUND-IMAGE", "YES")
                 Using w As WIPE_PROGRAM = Started()
                     Assert.True(Shown(w.mainWindow))
                     Assert.False(Shown(w.addRemovePrograms))
                     ' The startupDefault panel is placed at the window's right edge, out of view.
                     Assert.Equal(w.Width, w.startupDefault.Left)
                     ' With DISABLE-BACKGROUND-IMAGE set to YES the dashboard has no background
                     ' image.
                     Assert.Null(w.mainWindow.BackgroundImage)
                     Assert.True(Pump(Function() w.totalBytes.Text = "5"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub EstimateTickEndsWhenALabelOfTheListIsMissing()
        OnUi(Sub()
                 OneProgram(True)
                 Using w As WIPE_PROGRAM = Started()
                     Assert.True(Pump(Function() w.totalBytes.Text = "5"))
                     ' Turning off the timer leaves only the manual ticks below running.
                     w.totalBytesRefresher.Enabled = False
                     For Each name As String In {"totalT_Main.ini", "calcT_Main.ini1"}
                         w.myBox.Controls.RemoveByKey(name)
                         ' Each pass removes one more label that the tick reads, then runs the
                         ' private handler on a worker thread; it must return within five seconds
                         ' rather than hang or wait forever on the missing control.
                         Dim tick As Task = Task.Run(Sub() CallPrivate(w, "totalBytesRefresher_Tick", w.totalBytesRefresher, EventArgs.Empty))
                         Assert.True(tick.Wait(5000), name)
                     Next
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RightClickOnAnItemShowsItsTracks()
        OnUi(Sub()
                 Dim d As String = OneProgram(True)
                 Using w As WIPE_PROGRAM = Started()
                     w.Button2.PerformClick()
                     ' The private right-click handler is called directly with a right-button
                     ' event for the item's checkbox.
                     CallPrivate(w, "onRightMouseButtonClick", w.myBox.Controls("chkT_Main.ini1"), New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                     Assert.True(Shown(w.tracksViewer))
                     Assert.Equal("Main", w.tracksViewerProgName.Text)
                     Assert.Equal("Item of Main", w.tracksViewerTitle.Text)
                     ' The tracks viewer measures the item in the background and lists the file it
                     ' found, while the file itself stays in place.
                     Assert.True(Pump(Function() w.tracksViewerAmount.Text = "5"))
                     Assert.Contains("a.txt", w.tracksViewerBox.Text)
                     Assert.True(File.Exists(d & "/a.txt"))
                     w.backFromTracksViewer.PerformClick()
                     Assert.True(Shown(w.megaList))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub NeverDetectDropsTheProgramAtTheNextStart()
        OnUi(Sub()
                 OneProgram(False)
                 MakeInstalledPlugin("T_Other", "Other", "NOTHING")
                 analyze_installed_progs(False, New Label, New ProgressBar)
                 Using w As WIPE_PROGRAM = Started()
                     w.Button2.PerformClick()
                     ' Opening the program's options fills the context menu, whose first entry is
                     ' tagged NeverDetectThisProg.
                     CallPrivate(w, "PluginOptionsClicked", w.myBox.Controls("progmenuT_Main.ini"), EventArgs.Empty)
                     Dim entry As ToolStripItem = w.myBoxContextMenuStrip.Items(0)
                     Assert.Equal("NeverDetectThisProg", entry.Tag)
                     CallPrivate(w, "myBoxContextMenuStrip_ItemClicked", w.myBoxContextMenuStrip, New ToolStripItemClickedEventArgs(entry))
                     w.myBoxContextMenuStrip.Close()
                 End Using
                 ' The choice is kept by writing the plugin file name to NeverDetect.txt in the
                 ' settings folder.
                 Assert.Contains("T_Main.ini", File.ReadAllText(appSettsFolder & "\NeverDetect.txt"))
                 Using w As WIPE_PROGRAM = Started()
                     ' The program that stays is not listed as new.
                     Assert.True(Shown(w.mainWindow))
                     ' installed.ini now records one program, T_Other, and T_Main no longer gets
                     ' list controls.
                     Assert.Equal("1", ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini"))
                     Assert.False(w.myBox.Controls.ContainsKey("chkT_Main.ini1"))
                     Assert.True(w.myBox.Controls.ContainsKey("chkT_Other.ini1"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub CleanupRemovesTracksAndReportsErrors()
        OnUi(Sub()
                 Dim d As String = OneProgram(False)
                 ' ALWAYS-INSTALLED-ON is set to the running OS version, so T_Bad is always
                 ' detected, and its only action is a special action the engine does not know,
                 ' which is certain to produce an error.
                 MakePlugin("T_Bad", "[GENERAL]", "TITLE=Bad", "[DETECTION]", "ALWAYS-INSTALLED-ON=" & OsVersion(), "[ITEMS]", "TOTAL-COUNT=1", "[ITEM1]", "ENG-TITLE=Odd", "ACTIONS-COUNT=1", "ACTION-1-DO=SPECIAL ACTION", "ACTION-1-PARAM1=REBOOT-MODEM")
                 analyze_installed_progs(False, New Label, New ProgressBar)
                 Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                 ' The Desktop folder is removed first, so the error report below can be read only
                 ' if saving it creates that folder again.
                 If Directory.Exists(desktop) Then Directory.Delete(desktop, True)
                 Using w As WIPE_PROGRAM = Started()
                     w.Button3.PerformClick()
                     ' Button3 starts the cleanup; the status text with translation 111 marks its
                     ' end, after which Button7 is shown.
                     Assert.True(Pump(Function() w.systemCleaningStatus.Text = getTranslation("111")))
                     Assert.True(w.Button7.Visible)
                     Assert.Equal("5", w.groupCleaningExpressCalc.Text)
                     Assert.False(File.Exists(d & "/a.txt"))
                     Assert.Contains("Unknown special action: REBOOT-MODEM", w.cleaningERRbox.Text)
                     ' Because an action failed, LinkLabel8 shows translation 145 and leads to the
                     ' solutionsProblems panel.
                     Assert.Equal(getTranslation("145"), w.LinkLabel8.Text)

                     CallPrivate(w, "LinkLabel8_LinkClicked_1", w.LinkLabel8, Nothing)
                     Assert.True(Shown(w.solutionsProblems))
                     ' DialogAnswerer answers No to each dialog and records its text; exactly one
                     ' dialog appears while saving the report.
                     Using answers As New DialogAnswerer(DialogResult.No)
                         CallPrivate(w, "LinkLabel7x_LinkClicked", w.LinkLabel7x, Nothing)
                         Assert.Equal(1, answers.Texts.Count)
                     End Using
                     Dim report As String = File.ReadAllText(desktop & "/Wipe error report.txt")
                     Assert.Contains("WIPE ERROR REPORT", report)
                     Assert.Contains("REBOOT-MODEM", report)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ItemSkippedBecauseItsProgramRunsKeepsItsEstimate()
        OnUi(Sub()
                 Dim d As String = OneProgram(True)
                 ' The running program is a copy of sleep under a name that only this test uses.
                 File.Copy("/bin/sleep", d & "/wipetestsleep")
                 ' CLOSEEXE is added after detection, so the item is already listed with its
                 ' estimate when the program is found running.
                 WriteINI("GENERAL", "CLOSEEXE", "wipetestsleep.exe", PluginsFolder & "/T_Main.ini")
                 Using sleeper As Process = Process.Start(d & "/wipetestsleep", "60"), w As WIPE_PROGRAM = Started()
                     Try
                         Assert.True(Pump(Function() w.totalBytes.Text = "5"))
                         Using answers As New DialogAnswerer(DialogResult.No)
                             w.Button3.PerformClick()
                             Assert.True(Pump(Function() w.systemCleaningStatus.Text = getTranslation("111")))
                             ' Exactly one dialog, answered No, comes up about the running program
                             ' during the cleanup.
                             Assert.Equal(1, answers.Texts.Count)
                         End Using
                         Assert.True(File.Exists(d & "/a.txt"))
                         ' The skipped item keeps its 5-byte estimate instead of being reset, and
                         ' its file is left alone.
                         Assert.Equal("5", lastCalcRead("T_Main.ini", 1))
                     Finally
                         sleeper.Kill()
                     End Try
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StopCancelsTheCleanup()
        OnUi(Sub()
                 Fresh()
                 Dim d As String = TempFolder()
                 ' 5000 files keep the cleanup busy long enough for the stop button to cut it
                 ' short.
                 For i As Integer = 1 To 5000
                     File.WriteAllText(d & "/f" & i & ".tmp", "x")
                 Next
                 MakeInstalledPlugin("T_Big", "Big", "DELETE FOLDER ONE;" & d & ";*;")
                 analyze_installed_progs(False, New Label, New ProgressBar)
                 Using w As WIPE_PROGRAM = Started()
                     w.Button3.PerformClick()
                     ' Calling the timer's handler directly starts the cleanup at once instead of
                     ' waiting for the timer.
                     CallPrivate(w, "startCleanUp_Tick", w.startCleanUp, EventArgs.Empty)
                     w.Button8.PerformClick()
                     Assert.True(Pump(Function() w.Button7.Visible))
                     ' After Button8 the status shows translation 105, Button7 appears, and files
                     ' are left undeleted.
                     Assert.Equal(getTranslation("105"), w.systemCleaningStatus.Text)
                     Assert.True(Directory.GetFiles(d).Length > 0)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub StartAfterRestoringDefaultsDetectsAfreshWithDefaultChoices()
        OnUi(Sub()
                 OneProgram(True)
                 WriteINI("CHECKBOXES", "T_MAIN.INI1", "N", appSettsFolder & "\checkboxes.ini")
                 ' What Button17 leaves before it restarts the program.
                 saveSet("SETTINGS", "INSTALLED-MD5", "")
                 File.Delete(appSettsFolder & "\checkboxes.ini")
                 Using w As WIPE_PROGRAM = Started()
                     ' With INSTALLED-MD5 cleared the start goes back to the new-programs panel
                     ' although detection ran before.
                     Assert.True(Shown(w.addRemovePrograms))
                     w.Button1.PerformClick()
                     ' checkboxes.ini was deleted, so the item is checked by default again despite
                     ' the earlier N.
                     Assert.True(CType(w.myBox.Controls("chkT_Main.ini1"), CheckBox).Checked)
                     Assert.True(Pump(Function() w.totalBytes.Text = "5"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub LinksStartNet1WithTheirRequest()
        OnUi(Sub()
                 Fresh()
                 ' Each link starts net1, which appends one line per request to net1.log next to
                 ' the program, so the test counts lines there.
                 Dim log As String = Application.StartupPath & "/net1.log"
                 File.Delete(log)
                 Using w As WIPE_PROGRAM = Started()
                     CallPrivate(w, "LinkLabel4_LinkClicked", w.LinkLabel4, Nothing)
                     Assert.True(Pump(Function() File.Exists(log)))
                     CallPrivate(w, "LinkLabel7_LinkClicked", w.LinkLabel7, Nothing)
                     ' The update link and the activation link together give two lines.
                     Assert.True(Pump(Function() File.ReadAllLines(log).Length = 2))
                 End Using
                 Dim lines As String() = File.ReadAllLines(log)
                 Assert.Contains("net1 updates: No update found.", lines)
                 Assert.Contains(lines, Function(l) l.StartsWith("net1 activate: Activation refused"))
                 ' The refused activation leaves the program unpaid.
                 Assert.False(PRO_isItPro())
                 ' pkill ends any net1 process still running after the test.
                 Process.Start("pkill", "-f net1.exe").WaitForExit()
             End Sub)
    End Sub

End Class
