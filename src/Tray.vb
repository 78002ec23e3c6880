''' <summary>
''' Runs a hidden tray form that shows a notify icon, builds its context menu from the
''' installed-program records and the per-plugin INI files, and starts cleaning or size-estimation
''' tasks from menu clicks. Timers drive the background work: one rescans installed programs every
''' fifteenth tick, one polls running processes to close listed applications and to erase a
''' program's checked items once it stops running, one shows queued balloon alerts spaced more than
''' five getUnixTime units apart, and one animates the icon while work is counted as active. Menu
''' items carry string tags made of an action prefix plus the plugin file name (and an item number),
''' which SubMenu_Click decodes to pick the handler. Shared settings flags tie the pieces together:
''' TRAY-AGENT-MENU-MUST-UPDATE must be set before a menu rebuild takes effect, and CLOSE-TA-NOW
''' lets another process ask the agent to quit.
''' </summary>
Public Class Tray

    ''' <summary>
    ''' Count of operations currently asking for the blinking icon; startBlinking adds one and
    ''' stopBlinking removes one, so the icon only returns to normal after the last overlapping
    ''' operation finishes.
    ''' </summary>
    Dim trayIconBlinkingTasks As Integer = 0
    ''' <summary>
    ''' Which of the three blink frames is showing, cycled 0, 1, 2 by trayIconBlinking_Tick.
    ''' </summary>
    Dim trayIconBlinkingIconID As Integer = 0

    ''' <summary>
    ''' One queued balloon alert; created holds the getUnixTime stamp taken when it was queued, and
    ''' showed marks it once messageAlerts_Tick has displayed it.
    ''' </summary>
    Private Structure messStructure
        Dim mess As String
        Dim created As Long
        Dim showed As Boolean
        Dim icona As ToolTipIcon
        Dim title As String
    End Structure
    ''' <summary>
    ''' Declared with one element, so slot 0 is never filled by createAlert, and messageAlerts_Tick
    ''' starts scanning at index 1.
    ''' </summary>
    Private messageDb(0) As messStructure
    ''' <summary>
    ''' getUnixTime stamp of the last balloon shown, used to space balloons out; the starting value
    ''' of 0 lets the first one show at once.
    ''' </summary>
    Private messageLastShowed As Long = 0

    ''' <summary>
    ''' Tick counter for newProgramsDetector; the rescan runs when it reaches 15, and it is then
    ''' reset.
    ''' </summary>
    Private newProgramsDetectorTimerMINUTE As Integer = 0
    ''' <summary>
    ''' Uppercase module names of running processes, each wrapped as "=NAME=" and concatenated;
    ''' rebuilt by appsControl_Tick and read by closeTheseAppsFunction and
    ''' checkRunningPrograms4autoCloseFunction, which search for "=NAME=" so that a name cannot
    ''' match inside a longer one.
    ''' </summary>
    Private runningApps As String = ""

    ''' <summary>
    ''' Sets up the invisible host window, the tray icon and its text, runs a first program scan
    ''' when installed.ini does not exist yet, and forces the first menu build.
    ''' </summary>
    Private Sub Tray_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form is shrunk to 1x1 and moved just past the bottom-right of the primary working
        ' area, so it stays out of sight even before Hide runs.
        Me.ClientSize = New Size(1, 1)
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width + 10
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height + 10
        ' A window manager keeps a shown window on the screen, so the form is hidden once shown.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))

        Me.Icon = My.Resources.TrayAgentIcon

        Dim proPRI As String = ""
        ' The " PRO" suffix is added to both the window title and the tray tooltip.
        If PRO_isItPro() Then
            proPRI = " PRO"
        End If

        Me.Text = softwareTitle & proPRI & " " & GetTranslation("47")
        Me.NotifyIcon1.Visible = True
        Me.NotifyIcon1.Text = softwareTitle & proPRI & " " & GetTranslation("47")
        Me.NotifyIcon1.Icon = Me.Icon

        ' Without installed.ini there are no program records for the menu, so the scan runs now
        ' instead of waiting 15 detector ticks.
        If CheckFile(appSettsFolder & "\installed.ini") = False Then
            newProgramsDetectorHELPER()
        End If

        ' ReBuildPopupMenu returns at once unless this flag is non-empty, so setting it here makes
        ' the first call build the menu.
        saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
        ReBuildPopupMenu()

    End Sub

    ''' <summary>
    ''' The rescan runs on every 15th tick: ticks 1 to 14 return early, tick 15 resets the counter
    ''' and scans, and the cycle repeats.
    ''' </summary>
    Private Sub newProgramsDetector_Tick(sender As Object, e As EventArgs) Handles newProgramsDetector.Tick
        newProgramsDetectorTimerMINUTE = newProgramsDetectorTimerMINUTE + 1
        If newProgramsDetectorTimerMINUTE < 15 Then Exit Sub
        newProgramsDetectorTimerMINUTE = 0
        newProgramsDetectorHELPER()
    End Sub

    Private Sub newProgramsDetectorHELPER()
        ' The scan is bracketed by startBlinking and stopBlinking so the icon animates while it
        ' runs; an alert is queued only when analyze_installed_progs returns True.
        startBlinking()
        If analyze_installed_progs(False, Me.tempLabel, Me.ProgressBar1) = True Then
            createAlert(GetTranslation("23"), GetTranslation("24"), ToolTipIcon.Info)
        End If
        stopBlinking()
    End Sub

    ''' <summary>
    ''' Closes every running process whose executable appears in the CLOSE-LIST-ITEMS settings (keys
    ''' "1" to COUNT); it relies on runningApps having just been filled by appsControl_Tick.
    ''' </summary>
    Private Sub closeTheseAppsFunction()

        ' A missing count is stored as "0", so the CInt below has a number to convert.
        If getSet("CLOSE-LIST-ITEMS", "COUNT") = "" Then
            saveSet("CLOSE-LIST-ITEMS", "COUNT", "0")
        End If

        Dim closeListItemsCount As Integer = CInt(getSet("CLOSE-LIST-ITEMS", "COUNT"))

        If closeListItemsCount = 0 Then Exit Sub

        For i As Integer = 1 To closeListItemsCount

            ' Empty entries are skipped, so a cleared slot inside 1..COUNT does not stop the loop.
            If Len(getSet("CLOSE-LIST-ITEMS", i.ToString)) > 0 Then

                Dim closeListApp As String
                closeListApp = UCase(getSet("CLOSE-LIST-ITEMS", i.ToString))

                ' The list entry is uppercased to match the uppercase module names in runningApps,
                ' e.g. "app.exe" is searched as "=APP.EXE=".
                If InStr(runningApps, "=" & closeListApp & "=") > 0 Then

                    ' GetProcessesByName expects a name without extension, so ".EXE" is stripped
                    ' from the uppercased entry, e.g. "APP.EXE" becomes "APP".
                    Dim p As Process() = Process.GetProcessesByName(Replace(closeListApp, ".EXE", ""))
                    For Each p2close As Process In p
                        Try
                            ' The window is asked to close before the process is killed; an
                            ' exception from either lands in the empty Catch, which also skips the
                            ' alert for that process while the loop goes on to the next one.
                            p2close.CloseMainWindow()
                            p2close.Kill()

                            ' The per-entry "-LAST-ALERT" key holds the getUnixTime stamp of the
                            ' last balloon for this entry; empty means never and is treated as 0.
                            Dim lastAlert As String = getSet("CLOSE-LIST-ITEMS", i.ToString & "-LAST-ALERT")

                            If Len(lastAlert) = 0 Then
                                lastAlert = 0
                            End If

                            ' Limits alerts to one per entry per 10 time units: with the last
                            ' alert at 1000, a kill at 1005 gives 1000 < 995, which is false, so
                            ' no balloon; at 1011 it gives 1000 < 1001 and a balloon is queued.
                            ' Alerts also need CLOSE-THESE-APPS-POPUP-ON-CLOSE to be empty.
                            If Int(lastAlert) < (getUnixTime(Date.UtcNow) - 10) Then
                                If getSet("SETTINGS", "CLOSE-THESE-APPS-POPUP-ON-CLOSE") = "" Then
                                    createAlert(closeListApp, GetTranslation("44"), ToolTipIcon.Info)
                                    saveSet("CLOSE-LIST-ITEMS", i.ToString & "-LAST-ALERT", getUnixTime(Date.UtcNow))
                                End If
                            End If

                        Catch ex As Exception
                        End Try
                    Next

                End If

            End If

        Next


    End Sub

    ''' <summary>
    ''' Watches the AUTO-CLEAN-EXE of each installed plugin whose auto-clean on close is "Y", using
    ''' runningAppsList to remember which targets were running on the previous pass.
    ''' </summary>
    Private Sub checkRunningPrograms4autoCloseFunction()

        Dim recCount As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))
        If recCount = 0 Then Exit Sub

        For i As Integer = 1 To recCount

            ' The installed.ini record gives the plugin INI name, and the plugin INI under Plugins
            ' gives the executable and the title.
            Dim pluginFileName As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")
            Dim autoCloseExeTarget As String = UCase(ReadINI("GENERAL", "AUTO-CLEAN-EXE", Application.StartupPath & "\Plugins\" & pluginFileName, ""))
            Dim exeDeletedView As Boolean = False

            If Len(autoCloseExeTarget) > 0 Then

                Dim progTitleUpper As String = UCase(ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & pluginFileName, ""))

                ' AUTO-CLEAN-ON-CLOSE is keyed by the uppercase plugin title, the same key that
                ' menuClick_autoErase toggles.
                If getSet("AUTO-CLEAN-ON-CLOSE", progTitleUpper) = "Y" Then

                    ' Running now, so it is remembered once in runningAppsList; isInRunningList
                    ' keeps it from being added again on every tick.
                    If InStr(runningApps, "=" & autoCloseExeTarget & "=") > 0 Then

                        If isInRunningList(autoCloseExeTarget) = -1 Then
                            runningAppsList.Items.Add(autoCloseExeTarget)
                        End If

                    Else

                        ' Not running but remembered, so the program has exited since the last
                        ' pass: it is forgotten and its items are erased once. A program never
                        ' seen running triggers nothing.
                        If isInRunningList(autoCloseExeTarget) > -1 Then
                            runningAppsList.Items.RemoveAt(isInRunningList(autoCloseExeTarget))
                            exeDeletedView = True
                        End If

                    End If

                    If exeDeletedView Then
                        ' The "erase" prefix builds the same tag format the menu uses, so
                        ' menuClick_eraseApplicationAllItems strips the first five characters to
                        ' get the plugin file name back.
                        menuClick_eraseApplicationAllItems("erase" & pluginFileName)
                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Linear search of runningAppsList by exact item value; returns the first matching index, or
    ''' -1 when the value is absent or the list is empty.
    ''' </summary>
    Private Function isInRunningList(ByVal str As String) As Integer

        For i As Integer = 0 To runningAppsList.Items.Count - 1
            If runningAppsList.Items(i) = str Then
                Return i
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Rebuilds the tray context menu from settings, installed.ini and the plugin INIs, but only
    ''' while TRAY-AGENT-MENU-MUST-UPDATE is set; other code sets that flag when the menu content
    ''' changes.
    ''' </summary>
    Private Sub ReBuildPopupMenu()

        Dim bProVersion As Boolean = PRO_isItPro()
        Dim proPRI As String = ""
        If bProVersion Then
            proPRI = " PRO"
        End If

        ' The flag is cleared before building, so a later click with no changes keeps the existing
        ' menu, and a build that fails partway still leaves the flag cleared.
        If Len(getSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE")) = 0 Then
            Exit Sub
        End If
        saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "")

        ' The basic menu has fixed entries only, with no per-program submenus; a single Try covers
        ' all the additions, so an image that fails to load ends the build at that point with no
        ' message.
        If getSet("SETTINGS", "TRAY-BASIC-MENU") = "YES" Then

            Try
                Me.ContextMenuStrip1.Items.Clear()
                Me.ContextMenuStrip1.Items.Add(getTranslation("25"), Image.FromFile(Application.StartupPath & "/Images/minus.png"), AddressOf exitTRAY)
                If Not bProVersion Then
                    Me.ContextMenuStrip1.Items.Add(getTranslation("26"), Image.FromFile(Application.StartupPath & "/Images/wipe.png"), AddressOf registerPRO)
                End If
                Me.ContextMenuStrip1.Items.Add(getTranslation("29"), Image.FromFile(Application.StartupPath & "/Images/shutdown.png"), AddressOf cleanAllandShutDown)
                Me.ContextMenuStrip1.Items.Add("-")
                Me.ContextMenuStrip1.Items.Add(getTranslation("36"), Image.FromFile(Application.StartupPath & "/Images/info.png"), AddressOf recalcALL)
                Me.ContextMenuStrip1.Items.Add(getTranslation("35"), Image.FromFile(Application.StartupPath & "/Images/bin.png"), AddressOf cleanAll)
                Me.ContextMenuStrip1.Items.Add(softwareTitle & proPRI, Image.FromFile(Application.StartupPath & "/Images/wipe.png"), AddressOf RunWIPE)
                Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
            Catch ex As Exception
            End Try

            ' The basic menu is complete, so the full build below is skipped.
            Exit Sub
        End If

        Try
            Me.ContextMenuStrip1.Items.Clear()
            Me.ContextMenuStrip1.Items.Add(getTranslation("25"), Image.FromFile(Application.StartupPath & "/Images/minus.png"), AddressOf exitTRAY)
            ' PRO status is queried again here instead of reusing bProVersion.
            If Not PRO_isItPro() Then
                Me.ContextMenuStrip1.Items.Add(getTranslation("26"), Image.FromFile(Application.StartupPath & "/Images/wipe.png"), AddressOf registerPRO)
            End If
            Me.ContextMenuStrip1.Items.Add(getTranslation("27"), Image.FromFile(Application.StartupPath & "/Images/refresh.png"), AddressOf check4updates)
        Catch ex As Exception

        End Try

        '===============================================================================================
        '===============================================================================================
        'CLOSE THESE APPS MENU
        Try

            ' Same "0" default as in closeTheseAppsFunction, so CInt has a number to convert.
            If getSet("CLOSE-LIST-ITEMS", "COUNT") = "" Then
                saveSet("CLOSE-LIST-ITEMS", "COUNT", "0")
            End If

            Dim closeListItemsCount As Integer = CInt(getSet("CLOSE-LIST-ITEMS", "COUNT"))

            If closeListItemsCount > 0 Then

                ' The icon is optional: if applications.png fails to load, the submenu is still
                ' built without an image.
                Dim autoCleanImage As Image = Nothing
                Try
                    autoCleanImage = Image.FromFile(Application.StartupPath & "/Images/applications.png")
                Catch ex As Exception
                End Try

                Dim autoCleanMenu As New ToolStripMenuItem(getTranslation("28"), autoCleanImage)

                For i As Integer = 1 To closeListItemsCount

                    If Len(getSet("CLOSE-LIST-ITEMS", i.ToString)) > 0 Then
                        ' Each close-list entry is shown as a disabled item, so the submenu only
                        ' lists the executables and offers no click action for them.
                        autoCleanMenu.DropDownItems.Add(getSet("CLOSE-LIST-ITEMS", i.ToString), Nothing)
                        autoCleanMenu.DropDownItems(autoCleanMenu.DropDownItems.Count - 1).Enabled = False
                    End If

                Next

                autoCleanMenu.DropDownItems.Add("-", Nothing)
                autoCleanMenu.DropDownItems.Add(getTranslation("17"), Nothing)
                autoCleanMenu.DropDownItems(autoCleanMenu.DropDownItems.Count - 1).Enabled = False

                Me.ContextMenuStrip1.Items.Add(autoCleanMenu)

            End If

        Catch ex As Exception
        End Try
        '===============================================================================================
        '===============================================================================================

        Try
            Me.ContextMenuStrip1.Items.Add(getTranslation("29"), Image.FromFile(Application.StartupPath & "/Images/shutdown.png"), AddressOf cleanAllandShutDown)
            Me.ContextMenuStrip1.Items.Add("-")
        Catch ex As Exception
        End Try

        'the good sh*t

        Dim shouldWeShowMenu As Integer = 0


        ' shouldWeShowMenu counts checked items across all plugins and later decides whether the
        ' global recalculate and clean entries appear.
        If CheckFile(appSettsFolder & "\installed.ini") = True Then

            ' With no program recorded the loop adds no program entry, and the rest of the menu
            ' follows as usual.
            Dim recCount As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))


            Dim estimateTracks As Boolean = False
            ' estimateTracks controls both the disabled header line and whether a size estimate is
            ' added to each item.
            If getSet("SETTINGS", "SHOW-ESTIMATED-TRACKS") = "YES" Then
                estimateTracks = True
            End If

            For i As Integer = 1 To recCount


                Dim pluginFileName As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")
                Dim progTitle As String = ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & pluginFileName, "")

                ' A plugin is listed only with a non-empty title, a non-empty file name and a
                ' matching .png beside its INI, e.g. Plugins\app.ini needs Plugins\app.png.
                If Len(progTitle) > 0 And Len(pluginFileName) > 0 And CheckFile(Application.StartupPath & "\Plugins\" & pluginFileName.Replace(".ini", ".png")) Then

                    Dim progImage As Image = Nothing

                    Try
                        progImage = Image.FromFile(Application.StartupPath & "/Plugins/" & pluginFileName.Replace(".ini", ".png"))
                    Catch ex As Exception

                    End Try

                    ' With HIDE-TRAY-MENU-ICONS set to "YES", the loaded image is dropped, so
                    ' neither the submenu nor its erase entry shows an icon.
                    If getSet("SETTINGS", "HIDE-TRAY-MENU-ICONS") = "YES" Then
                        progImage = Nothing
                    End If

                    Dim autoCleanExeTarget As String = ReadINI("GENERAL", "AUTO-CLEAN-EXE", Application.StartupPath & "\Plugins\" & pluginFileName, "")

                    Dim toDisplay As Boolean = True
                    Dim progMenu As New ToolStripMenuItem(progTitle, progImage)

                    ' A missing TOTAL-COUNT reads as "0", which hides the plugin entirely.
                    If ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & pluginFileName, "0") = "0" Then
                        toDisplay = False
                    Else

                        ' The "1%" in translation 30 is replaced by the program title; the tag
                        ' "erase" plus the plugin file name is decoded in SubMenu_Click.
                        progMenu.DropDownItems.Add(Replace(GetTranslation("30"), "1%", progTitle), progImage)
                        progMenu.DropDownItems(progMenu.DropDownItems.Count - 1).Tag = "erase" & pluginFileName

                        If estimateTracks Then
                            progMenu.DropDownItems.Add(GetTranslation("31"), Nothing)
                            progMenu.DropDownItems(progMenu.DropDownItems.Count - 1).Enabled = False
                            'item calculation
                        End If

                        '================
                        'items
                        '================

                        Dim totitems As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & pluginFileName, "1"))
                        Dim chckdcounter As Integer = 0
                        For zz As Integer = 1 To totitems

                            Dim itemDesc As String = GetTranslation("32") & " " & LCase(getItemTranslation(pluginFileName, zz, getLanguage))
                            ' lastCalcRead gives the last stored estimate for item zz; a
                            ' non-numeric result leaves estimateStr empty.
                            Dim itemEstimate As String = lastCalcRead(pluginFileName, zz)

                            Dim estimateStr As String = ""

                            If IsNumeric(itemEstimate) Then
                                ' FormatNumber with 0 decimals groups digits by the current
                                ' culture, e.g. "12345" gives " / 12,345 bytes"; an estimate equal
                                ' to 0 is then replaced by translation 46.
                                estimateStr = " / " & FormatNumber(Int(itemEstimate), 0, , , ) & " bytes"


                                If itemEstimate = 0 Then
                                    estimateStr = " / " & GetTranslation("46")
                                End If

                            End If

                            ' The estimate is always built and is dropped here when estimates are
                            ' turned off.
                            If estimateTracks = False Then
                                estimateStr = ""
                            End If

                            progMenu.DropDownItems.Add(itemDesc & estimateStr, Nothing)
                            ' The tag is "delete" + plugin file name + item number, e.g.
                            ' "deleteapp.ini3", which menuClick_deleteItem splits on ".ini".
                            progMenu.DropDownItems(progMenu.DropDownItems.Count - 1).Tag = "delete" & pluginFileName & zz

                            ' The checkboxes.ini key is the uppercase plugin name plus the item
                            ' number, e.g. "APP.INI3"; unchecked items stay visible but disabled
                            ' and add nothing to either counter.
                            If ReadINI("CHECKBOXES", UCase(pluginFileName & zz), appSettsFolder & "\checkboxes.ini", "") <> "Y" Then
                                progMenu.DropDownItems(progMenu.DropDownItems.Count - 1).Enabled = False
                            Else
                                chckdcounter = chckdcounter + 1
                                shouldWeShowMenu = shouldWeShowMenu + 1
                            End If

                        Next

                        progMenu.DropDownItems.Add("-")
                        '================
                        '================

                        If chckdcounter = 0 Then
                            ' A plugin with items but none of them checked is left out of the
                            ' menu, even though its submenu was already filled.
                            toDisplay = False
                        Else

                            'autoclean
                            If Len(autoCleanExeTarget) > 0 Then
                                ' The auto-clean toggle appears only for plugins that declare
                                ' AUTO-CLEAN-EXE; its tag is "autoerase" + plugin file name.
                                progMenu.DropDownItems.Add(Replace(GetTranslation("33"), "1%", progTitle))
                                progMenu.DropDownItems(progMenu.DropDownItems.Count - 1).Tag = "autoerase" & pluginFileName

                                ' The check mark shows the stored AUTO-CLEAN-ON-CLOSE value for
                                ' the uppercase title.
                                If getSet("AUTO-CLEAN-ON-CLOSE", UCase(progTitle)) = "Y" Then
                                    CType(progMenu.DropDownItems(progMenu.DropDownItems.Count - 1), ToolStripMenuItem).Checked = True
                                End If

                                progMenu.DropDownItems.Add("-")
                            End If

                            Try
                                ' The calculate entry is tagged "calcul" + plugin file name; if
                                ' info.png fails to load, this entry is left out.
                                progMenu.DropDownItems.Add(Replace(GetTranslation("34"), "1%", progTitle), Image.FromFile(Application.StartupPath & "/Images/info.png"))
                                progMenu.DropDownItems(progMenu.DropDownItems.Count - 1).Tag = "calcul" & pluginFileName
                            Catch ex As Exception
                            End Try

                        End If

                    End If

                    If toDisplay Then
                        Me.ContextMenuStrip1.Items.Add(progMenu)
                        ' Each rebuild creates new ToolStripMenuItem objects, so the handler is
                        ' attached once to each new submenu, and every subitem click reaches
                        ' SubMenu_Click with its Tag.
                        AddHandler progMenu.DropDownItemClicked, AddressOf SubMenu_Click
                    End If


                End If

            Next

        End If

        Try

            ' Recalculate-all and clean-all are offered only when at least one item of a listed
            ' plugin is checked.
            If shouldWeShowMenu > 0 Then

                Me.ContextMenuStrip1.Items.Add("-")
                Me.ContextMenuStrip1.Items.Add(getTranslation("36"), Image.FromFile(Application.StartupPath & "/Images/info.png"), AddressOf recalcALL)
                Me.ContextMenuStrip1.Items.Add(getTranslation("35"), Image.FromFile(Application.StartupPath & "/Images/bin.png"), AddressOf cleanAll)

            End If

            Me.ContextMenuStrip1.Items.Add(softwareTitle & proPRI, Image.FromFile(Application.StartupPath & "/Images/wipe.png"), AddressOf RunWIPE)

        Catch ex As Exception
        End Try


        ' Assigned last, so the icon uses the rebuilt strip.
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1

    End Sub

    ''' <summary>
    ''' Every click on the tray icon tries a rebuild; ReBuildPopupMenu does the work only if the
    ''' update flag was set.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick

        ReBuildPopupMenu()

    End Sub


    'icon blinking "animation" control
    Private Sub trayIconBlinking_Tick(sender As Object, e As EventArgs) Handles trayIconBlinking.Tick

        Try

            ' The timer stops itself when no operation is counted, and a negative count is reset
            ' to 0.
            If trayIconBlinkingTasks < 1 Then
                Me.trayIconBlinking.Enabled = False
                trayIconBlinkingTasks = 0
                Exit Sub
            End If

            ' Frames cycle 0, 1, 2, 0: from 2 the increment gives 3, which wraps to 0 and shows
            ' tray_blink_1.
            trayIconBlinkingIconID = trayIconBlinkingIconID + 1
            If trayIconBlinkingIconID > 2 Then trayIconBlinkingIconID = 0

            If trayIconBlinkingIconID = 0 Then Me.NotifyIcon1.Icon = My.Resources.tray_blink_1
            If trayIconBlinkingIconID = 1 Then Me.NotifyIcon1.Icon = My.Resources.tray_blink_2
            If trayIconBlinkingIconID = 2 Then Me.NotifyIcon1.Icon = My.Resources.tray_blink_3

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Raises the count and enables the timer; each call has to be matched by one stopBlinking, or
    ''' the icon keeps blinking.
    ''' </summary>
    Private Sub startBlinking()
        trayIconBlinkingTasks = trayIconBlinkingTasks + 1
        Me.trayIconBlinking.Enabled = True
    End Sub

    Private Sub stopBlinking()
        trayIconBlinkingTasks = trayIconBlinkingTasks - 1

        ' The normal icon is restored and the timer stopped only when the last counted operation
        ' ends; extra calls keep the count at 0.
        If trayIconBlinkingTasks < 1 Then
            Me.NotifyIcon1.Icon = Me.Icon
            Me.trayIconBlinking.Enabled = False
            trayIconBlinkingTasks = 0
        End If

    End Sub


    ''' <summary>
    ''' Starts net1.exe from the application folder with "updates"; if it cannot be started, the
    ''' user is told to reinstall.
    ''' </summary>
    Private Sub check4updates()

        Try
            Process.Start(Application.StartupPath & "\net1.exe", "updates")
        Catch ex As Exception
            MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Same launcher, with "activate".
    ''' </summary>
    Private Sub registerPRO()

        Try
            Process.Start(Application.StartupPath & "\net1.exe", "activate")
        Catch ex As Exception
            MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Starts another instance of this executable with no arguments.
    ''' </summary>
    Private Sub RunWIPE()
        Process.Start(Application.ExecutablePath, "")
    End Sub
    ''' <summary>
    ''' Asks whether to keep the agent at startup: Yes creates the startup-folder shortcut that runs
    ''' wipe.exe with "tray", and No deletes that shortcut if it exists; either way the agent then
    ''' quits.
    ''' </summary>
    Private Sub exitTRAY()

        If MsgBox(getTranslation("37"), MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            createAppShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe" & " Tray Agent.lnk", Application.StartupPath, "wipe.exe", "tray")
        Else
            If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe" & " Tray Agent.lnk") Then
                Kill(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe" & " Tray Agent.lnk")
            End If
        End If

        ' The icon is hidden first so it leaves the notification area before End stops the
        ' process.
        Me.NotifyIcon1.Visible = False
        Me.Dispose()
        End

    End Sub

    ''' <summary>
    ''' Erases one item in the foreground; the tag is "delete" + plugin file name + item number.
    ''' </summary>
    Private Sub menuClick_deleteItem(tag As String)
        startBlinking()
        Dim taskenv As wipe_cleaning.taskEnviroment

        Dim shouldCloseApps As Integer = 0
        If getSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP") = "YES" Then
            shouldCloseApps = 1
        End If


        ' Mid from position 7 skips "delete" (6 characters), e.g. "deleteapp.ini3" gives
        ' "app.ini3", which the split on ".ini" turns into "app" and "3".
        Dim tagTarget As String = Mid(tag, 7, Len(tag))
        Dim tagParts() As String = Split(tagTarget, ".ini")

        Dim itemTitle As String = getItemTranslation(tagParts(0) & ".ini", CInt(tagParts(1)), getLanguage)

        taskenv.doDelete = True
        taskenv.ListBox_OK = Nothing
        taskenv.ListBox_ERR = Nothing
        taskenv.pluginFileName = tagParts(0) & ".ini"
        taskenv.pluginItemID = CInt(tagParts(1))
        taskenv.expressCalcLabelName = "tempLabel"
        taskenv.expressCalcLabelOnObject = Me
        taskenv.runInBackground = False
        taskenv.groupID = 0
        taskenv.groupCallBackSub = Nothing
        ' 1 when AUTO-CLOSE-APPS-ON-CLEANUP is "YES", otherwise 0.
        taskenv.howCloseRunningApps_0ask1close2skip = shouldCloseApps
        ' Blinking is stopped before processPlugin runs, so the icon does not animate during this
        ' foreground task.
        stopBlinking()

        ' With runInBackground False, the byte count is read from wipeTasksDB at the returned
        ' index right after the call.
        Dim taskid As Integer = processPlugin(taskenv)
        Dim estimateString As String = GetTranslation("38")
        ' Translation 38 takes the program title for "1%" and the lowercase item name for "2%";
        ' translation 39 takes the formatted byte count.
        estimateString = Replace(estimateString, "1%", ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & tagParts(0) & ".ini", ""))
        estimateString = Replace(estimateString, "2%", LCase(itemTitle))

        createAlert(Replace(GetTranslation("39"), "1%", FormatNumber(wipeTasksDB(taskid).currentBytes, 0, , , )), estimateString, ToolTipIcon.Warning)

    End Sub

    ''' <summary>
    ''' Queues background estimate tasks (doDelete False) for every checked item of one plugin under
    ''' one group, whose callback reports the total.
    ''' </summary>
    Private Sub menuClick_calculateApplicationItems(tag As String)

        startBlinking()

        ' Mid from position 7 skips "calcul"; the part before ".ini", with ".ini" added back, is
        ' the plugin file name.
        Dim tagTarget As String = Mid(tag, 7, Len(tag))
        Dim tagParts() As String = Split(tagTarget, ".ini")

        Dim toCalcPluginFileName As String = tagParts(0) & ".ini"

        Dim gid As Long = createGroupID()
        updateGroupInformation(gid, "infostring", 0, ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & toCalcPluginFileName, ""))

        Dim itemsCount As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & toCalcPluginFileName, "0"))
        ' With no items, the blink started above is undone before leaving.
        If itemsCount = 0 Then stopBlinking() : Exit Sub

        Dim taskenv As wipe_cleaning.taskEnviroment

        For zz As Integer = 1 To itemsCount

            ' Only items checked in checkboxes.ini are queued, with the same key as in the menu,
            ' e.g. "APP.INI3".
            If ReadINI("CHECKBOXES", UCase(tagParts(0) & ".ini" & zz), appSettsFolder & "\checkboxes.ini", "") = "Y" Then

                taskenv.doDelete = False
                taskenv.ListBox_OK = Nothing
                taskenv.ListBox_ERR = Nothing
                taskenv.pluginFileName = toCalcPluginFileName
                taskenv.pluginItemID = zz
                taskenv.expressCalcLabelName = "tempLabel"
                taskenv.expressCalcLabelOnObject = Me
                taskenv.runInBackground = True
                taskenv.groupCallBackSub = AddressOf calculation_of_ApplicationTracksCompleted
                taskenv.groupID = gid
                ' Estimation always passes 0 here, whatever AUTO-CLOSE-APPS-ON-CLEANUP says.
                taskenv.howCloseRunningApps_0ask1close2skip = 0

                processPlugin(taskenv)

            End If

        Next

        ' Sent after the loop, once every checked item has been queued for this group.
        updateGroupInformation(gid, "alladded", 0, "")

    End Sub

    ''' <summary>
    ''' Group callback: ends one blink count and queues one alert from the matching wipeGroupsDB
    ''' entry; no alert is queued if the id is not found.
    ''' </summary>
    Private Function calculation_of_ApplicationTracksCompleted(gid As Long) As Long

        stopBlinking()

        Dim msgTitle As String = GetTranslation("40")
        For q As Integer = 0 To wipeGroupsDB.Length - 1
            If wipeGroupsDB(q).groupID = gid Then
                ' The title's "1%" comes from the group's helperStringInformation, and the text
                ' shows its bytesDetectedCurrently.
                msgTitle = Replace(msgTitle, "1%", wipeGroupsDB(q).helperStringInformation)
                createAlert(Replace(GetTranslation("45"), "1%", FormatNumber(wipeGroupsDB(q).bytesDetectedCurrently, 0, , , )), msgTitle, ToolTipIcon.Info)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Erases every checked item of one plugin in the background;
    ''' checkRunningPrograms4autoCloseFunction also calls it when the watched program exits.
    ''' </summary>
    Private Sub menuClick_eraseApplicationAllItems(tag As String)

        startBlinking()

        Dim shouldCloseApps As Integer = 0
        If getSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP") = "YES" Then
            shouldCloseApps = 1
        End If


        ' Mid from position 6 skips "erase" (5 characters), e.g. "eraseapp.ini" gives "app.ini".
        Dim tagTarget As String = Mid(tag, 6, Len(tag))
        Dim tagParts() As String = Split(tagTarget, ".ini")

        Dim toErasePluginFileName As String = tagParts(0) & ".ini"

        Dim itemsCount As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & toErasePluginFileName, "0"))
        ' The item count is checked before the group is created, unlike the calculate path.
        If itemsCount = 0 Then stopBlinking() : Exit Sub

        Dim gid As Long = createGroupID()
        updateGroupInformation(gid, "infostring", 0, ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & toErasePluginFileName, ""))

        Dim taskenv As wipe_cleaning.taskEnviroment

        For zz As Integer = 1 To itemsCount

            If ReadINI("CHECKBOXES", UCase(tagParts(0) & ".ini" & zz), appSettsFolder & "\checkboxes.ini", "") = "Y" Then

                taskenv.doDelete = True
                taskenv.ListBox_OK = Nothing
                taskenv.ListBox_ERR = Nothing
                taskenv.pluginFileName = toErasePluginFileName
                taskenv.pluginItemID = zz
                taskenv.expressCalcLabelName = "tempLabel"
                taskenv.expressCalcLabelOnObject = Me
                taskenv.runInBackground = True
                taskenv.groupCallBackSub = AddressOf eraseApplicationAllItemsCompleted
                taskenv.groupID = gid
                ' Erase tasks follow AUTO-CLOSE-APPS-ON-CLEANUP through shouldCloseApps.
                taskenv.howCloseRunningApps_0ask1close2skip = shouldCloseApps

                processPlugin(taskenv)

            End If

        Next

        updateGroupInformation(gid, "alladded", 0, "")

    End Sub

    ''' <summary>
    ''' Same lookup as the calculate callback, but with translation 41 as the title, 39 as the text
    ''' and a warning icon.
    ''' </summary>
    Private Function eraseApplicationAllItemsCompleted(gid As Long) As Long

        stopBlinking()

        Dim msgTitle As String = GetTranslation("41")
        For q As Integer = 0 To wipeGroupsDB.Length - 1
            If wipeGroupsDB(q).groupID = gid Then
                msgTitle = Replace(msgTitle, "1%", wipeGroupsDB(q).helperStringInformation)
                createAlert(Replace(GetTranslation("39"), "1%", FormatNumber(wipeGroupsDB(q).bytesDetectedCurrently, 0, , , )), msgTitle, ToolTipIcon.Warning)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Erases every checked item of every installed plugin as one background group; a plugin whose
    ''' TOTAL-COUNT is 0 or missing adds nothing.
    ''' </summary>
    Private Sub cleanAll()

        startBlinking()

        Dim shouldCloseApps As Integer = 0
        If getSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP") = "YES" Then
            shouldCloseApps = 1
        End If


        Dim recCount As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))
        ' With no records, the blink started above is undone before leaving.
        If recCount = 0 Then stopBlinking() : Exit Sub

        Dim gid As Long = createGroupID()

        Dim taskenv As wipe_cleaning.taskEnviroment

        For i As Integer = 1 To recCount

            Dim pluginFileName As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")


            Dim totitems As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & pluginFileName, "0"))

            If totitems > 0 Then

                For zz As Integer = 1 To totitems

                    If ReadINI("CHECKBOXES", UCase(pluginFileName & zz), appSettsFolder & "\checkboxes.ini", "") = "Y" Then

                        taskenv.doDelete = True
                        taskenv.ListBox_OK = Nothing
                        taskenv.ListBox_ERR = Nothing
                        taskenv.pluginFileName = pluginFileName
                        taskenv.pluginItemID = zz
                        taskenv.expressCalcLabelName = "tempLabel"
                        taskenv.expressCalcLabelOnObject = Me
                        taskenv.runInBackground = True
                        taskenv.groupCallBackSub = AddressOf cleanAllTracksCompleted
                        taskenv.groupID = gid
                        taskenv.howCloseRunningApps_0ask1close2skip = shouldCloseApps

                        processPlugin(taskenv)

                    End If

                Next

            End If

        Next

        updateGroupInformation(gid, "alladded", 0, "")

    End Sub

    ''' <summary>
    ''' Reports the group's byte total under the fixed title from translation 42.
    ''' </summary>
    Private Function cleanAllTracksCompleted(gid As Long) As Long

        stopBlinking()

        For q As Integer = 0 To wipeGroupsDB.Length - 1
            If wipeGroupsDB(q).groupID = gid Then
                createAlert(Replace(GetTranslation("39"), "1%", FormatNumber(wipeGroupsDB(q).bytesDetectedCurrently, 0, , , )), GetTranslation("42"), ToolTipIcon.Warning)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Like cleanAll, but with doDelete False and a close mode of 0, so it only refreshes
    ''' estimates.
    ''' </summary>
    Private Sub recalcALL()

        startBlinking()

        Dim recCount As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))
        If recCount = 0 Then stopBlinking() : Exit Sub

        Dim gid As Long = createGroupID()

        Dim taskenv As wipe_cleaning.taskEnviroment

        For i As Integer = 1 To recCount

            Dim pluginFileName As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")


            Dim totitems As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & pluginFileName, "0"))

            If totitems > 0 Then

                For zz As Integer = 1 To totitems

                    If ReadINI("CHECKBOXES", UCase(pluginFileName & zz), appSettsFolder & "\checkboxes.ini", "") = "Y" Then

                        taskenv.doDelete = False
                        taskenv.ListBox_OK = Nothing
                        taskenv.ListBox_ERR = Nothing
                        taskenv.pluginFileName = pluginFileName
                        taskenv.pluginItemID = zz
                        taskenv.expressCalcLabelName = "tempLabel"
                        taskenv.expressCalcLabelOnObject = Me
                        taskenv.runInBackground = True
                        taskenv.groupCallBackSub = AddressOf recalcAllTracksCompleted
                        taskenv.groupID = gid
                        taskenv.howCloseRunningApps_0ask1close2skip = 0

                        processPlugin(taskenv)

                    End If

                Next

            End If

        Next

        updateGroupInformation(gid, "alladded", 0, "")

    End Sub

    ''' <summary>
    ''' Reports the recalculated total under the fixed title from translation 43.
    ''' </summary>
    Private Function recalcAllTracksCompleted(gid As Long) As Long

        stopBlinking()

        For q As Integer = 0 To wipeGroupsDB.Length - 1
            If wipeGroupsDB(q).groupID = gid Then
                createAlert(Replace(GetTranslation("45"), "1%", FormatNumber(wipeGroupsDB(q).bytesDetectedCurrently, 0, , , )), GetTranslation("43"), ToolTipIcon.Info)
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Hands the clean-and-shut-down work to a new instance started with the "cs" argument.
    ''' </summary>
    Private Sub cleanAllandShutDown()

        Process.Start(Application.ExecutablePath, "cs")

    End Sub

    ''' <summary>
    ''' Dispatches a submenu click by tag prefix; each tag built in ReBuildPopupMenu matches only
    ''' one prefix, e.g. "autoerase…" starts with "autoe", so the five-character "erase" test does
    ''' not fire for it.
    ''' </summary>
    Private Sub SubMenu_Click(sender As Object, e As ToolStripItemClickedEventArgs)

        If Mid(e.ClickedItem.Tag, 1, 9) = "autoerase" Then
            menuClick_autoErase(e.ClickedItem.Tag)
        End If
        If Mid(e.ClickedItem.Tag, 1, 6) = "delete" Then

            menuClick_deleteItem(e.ClickedItem.Tag)

        End If

        If Mid(e.ClickedItem.Tag, 1, 6) = "calcul" Then
            menuClick_calculateApplicationItems(e.ClickedItem.Tag)
        End If

        If Mid(e.ClickedItem.Tag, 1, 5) = "erase" Then
            menuClick_eraseApplicationAllItems(e.ClickedItem.Tag)
        End If


    End Sub

    ''' <summary>
    ''' Non-PRO users get message 157 and the net1.exe "proreminder" launch; PRO users toggle
    ''' auto-clean on close for the plugin.
    ''' </summary>
    Private Sub menuClick_autoErase(tname As String)

        'autoerase
        If PRO_isItPro() = False Then
            MsgBox(GetTranslation("157"), MsgBoxStyle.Exclamation, softwareTitle)

            Try
                Process.Start(Application.StartupPath & "\net1.exe", "proreminder")
            Catch ex As Exception
                MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
            End Try

        Else


            ' The flag is set so the next icon click rebuilds the menu and the check mark follows
            ' the new value.
            saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")

            ' Mid from position 10 skips "autoerase" (9 characters), leaving the plugin file name.
            Dim pluginFileName As String = Mid(tname, 10, Len(tname))
            Dim progTitle As String = UCase(ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & pluginFileName, ""))

            ' Toggle: an empty value becomes "Y" and any other value becomes empty, keyed by the
            ' uppercase title that the menu and checkRunningPrograms4autoCloseFunction read.
            If getSet("AUTO-CLEAN-ON-CLOSE", progTitle) = "" Then
                saveSet("AUTO-CLEAN-ON-CLOSE", progTitle, "Y")
            Else
                saveSet("AUTO-CLEAN-ON-CLOSE", progTitle, "")
            End If

        End If
    End Sub


    ''' <summary>
    ''' Only queues the alert; messageAlerts_Tick shows it later.
    ''' </summary>
    Private Sub createAlert(title As String, message As String, sti As ToolTipIcon)

        Try
            ' Grows the array by one and fills the new last slot, e.g. a length of 1 becomes 2 and
            ' slot 1 is filled.
            ReDim Preserve messageDb(messageDb.Length)
            messageDb(messageDb.Length - 1).title = title
            messageDb(messageDb.Length - 1).mess = message
            messageDb(messageDb.Length - 1).created = getUnixTime(Date.UtcNow)
            messageDb(messageDb.Length - 1).showed = False
            messageDb(messageDb.Length - 1).icona = sti
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shows at most one queued alert per tick: the oldest one not yet shown.
    ''' </summary>
    Private Sub messageAlerts_Tick(sender As Object, e As EventArgs) Handles messageAlerts.Tick

        If messageDb.Length < 1 Then Exit Sub
        ' Spacing check: with the last balloon at 100, a tick at 105 sees 100 >= 100 and waits,
        ' while a tick at 106 sees 100 >= 101 as false and shows the next alert.
        If messageLastShowed >= (getUnixTime(Date.UtcNow) - 5) Then Exit Sub

        ' Scanning from index 1 skips the unused slot 0; shown entries stay in the array with
        ' showed True, so each alert appears once, in queue order.
        For i As Integer = 1 To messageDb.Length - 1

            If messageDb(i).showed = False Then

                messageLastShowed = getUnixTime(Date.UtcNow)
                messageDb(i).showed = True

                Try
                    Me.NotifyIcon1.BalloonTipText = messageDb(i).mess
                    Me.NotifyIcon1.BalloonTipTitle = messageDb(i).title
                    Me.NotifyIcon1.BalloonTipIcon = messageDb(i).icona
                    ' 15000 ms is the display timeout requested for the balloon.
                    Me.NotifyIcon1.ShowBalloonTip(15000)
                Catch ex As Exception
                End Try
                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Periodic upkeep: keeps the form off-screen and handles quit requests; when something needs
    ''' watching, it also records the running processes and runs the close-list and auto-clean
    ''' checks.
    ''' </summary>
    Private Sub appsControl_Tick(sender As Object, e As EventArgs) Handles appsControl.Tick

        Try

            ' Reapplied every tick, so the 1x1 form stays just right of the primary working area
            ' even if it was moved.
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width + 1
            Me.Top = 1
            Me.ClientSize = New Size(1, 1)

            ' CLOSE-TA-NOW holds a getUnixTime stamp written by whatever asks the agent to quit.
            Dim closeRequestTime As String = getSet("SETTINGS", "CLOSE-TA-NOW")

            If Len(closeRequestTime) > 0 Then
                ' Cleared before the age check, so an old request is used up without effect.
                saveSet("SETTINGS", "CLOSE-TA-NOW", "")

                ' Only requests less than 30 time units old are obeyed: a stamp of 1000 closes the
                ' agent at 1020 but is ignored at 1030.
                If getUnixTime(Date.UtcNow) < Int(closeRequestTime) + 30 Then
                    'ok, highly close this fucking windows before its been assimilated ok?
                    Me.NotifyIcon1.Visible = False
                    Me.Dispose()
                    End
                End If

            End If


            If getSet("CLOSE-LIST-ITEMS", "COUNT") = "" Then
                saveSet("CLOSE-LIST-ITEMS", "COUNT", "0")
            End If

            ' Tells whether any close-list entries exist.
            Dim closeListItemsCount As Integer = Int(getSet("CLOSE-LIST-ITEMS", "COUNT"))
            Dim autoCleanOnCloseCount As Integer = 0

            'START OF

            Dim recCount As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))

            If recCount > 0 Then

                For i As Integer = 1 To recCount

                    Dim pluginFileName As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")
                    Dim autoCloseExeTarget As String = UCase(ReadINI("GENERAL", "AUTO-CLEAN-EXE", Application.StartupPath & "\Plugins\" & pluginFileName, ""))

                    If Len(autoCloseExeTarget) > 0 Then
                        Dim progTitleUpper As String = UCase(ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & pluginFileName, ""))

                        If getSet("AUTO-CLEAN-ON-CLOSE", progTitleUpper) = "Y" Then
                            ' Counts the plugins with an AUTO-CLEAN-EXE whose auto-clean on close
                            ' is "Y".
                            autoCleanOnCloseCount = autoCleanOnCloseCount + 1
                        End If
                    End If

                Next


                'END OF


            End If

            ' With nothing to watch, process enumeration is skipped for this tick.
            If closeListItemsCount = 0 And autoCleanOnCloseCount = 0 Then
                Exit Sub
            End If

            ' Rebuilt from scratch on each pass, so processes that have exited drop out.
            runningApps = ""

            Dim moduleName As String = ""

            For Each p As Process In Process.GetProcesses()
                Try
                    ' MainModule can throw for processes this one cannot inspect; those are left
                    ' out of runningApps.
                    moduleName = p.MainModule.ModuleName.ToUpper
                Catch ex As Exception
                    moduleName = ""
                End Try
                If Len(moduleName) > 0 Then
                    runningApps = runningApps & "=" & moduleName & "="
                End If
                ' Each Process object is disposed after its module name is read.
                p.Dispose()
            Next

            ' Both checks read the runningApps string built just above, so they have to run after
            ' it; the close list is handled first.
            closeTheseAppsFunction()
            checkRunningPrograms4autoCloseFunction()

        Catch ex As Exception
        End Try

    End Sub
End Class
