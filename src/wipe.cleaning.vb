' Drives the cleaning screens of the main form: a one-shot preview timer asks each checked plugin
' item to calculate its size without deleting, and a refresher timer sums the per-item labels into
' group and grand totals. A cleaning run starts through the startCleanUp timer, which first stops
' leftover tasks, then hands each checked item to WIPE_cleaning.processPlugin under one new group
' ID whose callback reports the outcome. Both the preview and the run read installed.ini, each
' plugin's own INI file and checkboxes.ini in the same order. Button8's visibility doubles as the
' "not cancelled" signal shared by the start loop, the stop button and the completion callback.
' Other handlers switch panels, write a diagnostic report, restart the program, and list or end
' running processes.
Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

#Region "Stop and start wiping processes"
    Private Sub previewTimer_Tick(sender As Object, e As System.EventArgs) Handles previewTimer.Tick
        ' Turning the timer off first makes each Enabled = True (see LinkLabel2_LinkClicked) run a
        ' single preview pass.
        previewTimer.Enabled = False

        'Create the expresscalc on the main window

        Dim nplugins As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))
        Dim i As Integer
        ' Any exception, for example a calc label that is not on myBox, abandons the rest of the
        ' pass with no message.
        Try
            ' The first pass marks every item's calc label "..." so old figures are not summed
            ' while new ones are pending; the refresher's IsNumeric test skips "...".
            For i = 1 To nplugins
                Dim currplugin As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")
                Dim folderitems As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & currplugin, "0"))
                If folderitems > 0 Then
                    For pluginitemid As Integer = 1 To folderitems
                        myBox.Controls.Item("calc" & currplugin & pluginitemid).Text = "..."
                    Next
                End If
            Next
            ' Enabled only after every label shows "...", so the first refresh already sees the
            ' pending state rather than stale numbers.
            totalBytesRefresher.Enabled = True
            For i = 1 To nplugins
                Dim currplugin As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")

                Dim folderitems As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & currplugin, "0"))

                If folderitems > 0 Then
                    For pluginitemid As Integer = 1 To folderitems

                        ' Keys are the upper-cased plugin file name plus item number; only the
                        ' exact value "Y" counts as checked.
                        Dim prefskey As String = ReadINI("CHECKBOXES", UCase(currplugin & pluginitemid), appSettsFolder & "\checkboxes.ini", "")

                        If prefskey = "Y" Then
                            ' doDelete is False, with no result list boxes and no group callback,
                            ' so the item only reports its size into its own calc label on myBox,
                            ' in the background.
                            Dim myenv As New taskEnviroment With {
                                .doDelete = False,
                                .ListBox_OK = Nothing,
                                .ListBox_ERR = Nothing,
                                .pluginFileName = currplugin,
                                .pluginItemID = pluginitemid,
                                .expressCalcLabelName = "calc" & currplugin & pluginitemid,
                                .expressCalcLabelOnObject = myBox,
                                .runInBackground = True,
                                .groupCallBackSub = Nothing,
                                .groupID = 0,
                                .howCloseRunningApps_0ask1close2skip = 0
                            }
                            processPlugin(myenv)
                        Else
                            ' An empty label is treated as zero by the refresher.
                            myBox.Controls.Item("calc" & currplugin & pluginitemid).Text = "" 'empty the previous saved results
                        End If

                    Next
                End If

                'End of the foreach plugin
            Next
        Catch ex As Exception

        End Try

        'End of Expresscalc

    End Sub 'preview timer

    Private Sub totalBytesRefresher_Tick(sender As Object, e As System.EventArgs) Handles totalBytesRefresher.Tick


        ' An exception, such as a listed label or total that is missing, ends this tick; the next
        ' tick of the timer counts both totals again from zero.
        Dim currentGroupID As String = ""
        ' groupbytes sums the current run of labels sharing one group ID; runningbytes sums all of
        ' them.
        Dim groupbytes As Long = 0
        Dim runningbytes As Long = 0

        Try

            ' Indexing starts at 1, so slot 0 of both arrays is never read; the arrays are
            ' parallel, with HELPER(i) holding the group ID of label i.
            For i = 1 To allCalcLabelsInMegaList.Length - 1


                If Len(currentGroupID) = 0 Then
                    currentGroupID = allCalcLabelsInMegaListHELPER(i)
                End If
                ' A group is closed whenever the ID changes, so the labels of one group must sit
                ' next to each other in the list for the group to get a single total.
                If currentGroupID <> allCalcLabelsInMegaListHELPER(i) Then
                    'the dumb way:
                    If groupbytes > 0 Then
                        ' Example: labels "1.000" and "500" in group A followed by a label of
                        ' group B; on reaching B, A's total 1500 is written with no decimals and A
                        ' is recorded as affected.
                        myBox.Controls.Item("total" & currentGroupID).Text = FormatNumber(groupbytes.ToString, 0)
                        addEffectedPluginIfNotAlreadyAdded(currentGroupID)
                    Else
                        myBox.Controls.Item("total" & currentGroupID).Text = ""
                        removedEffectedPluginOnlyIfExists(currentGroupID)
                    End If
                    currentGroupID = allCalcLabelsInMegaListHELPER(i)
                    groupbytes = 0
                End If

                Dim labelText As String = myBox.Controls.Item(allCalcLabelsInMegaList(i)).Text

                If Len(labelText) > 0 Then
                    ' Removes the dots that number grouping may have put in the figure, e.g.
                    ' "1.234" becomes "1234"; "..." becomes empty and fails IsNumeric, so pending
                    ' items add nothing.
                    labelText = labelText.Replace(".", "")
                    If IsNumeric(labelText) Then
                        ' Adding the string relies on VB's implicit conversion to Long.
                        groupbytes += labelText
                        runningbytes += labelText
                    End If
                End If
            Next

        Catch ex As Exception
            Exit Sub
        End Try

        'apply the last group

        Try
            ' The last group has no following ID change to close it, so it is closed here after
            ' the loop.
            If groupbytes > 0 Then
                myBox.Controls.Item("total" & currentGroupID).Text = FormatNumber(groupbytes.ToString, 0)
                addEffectedPluginIfNotAlreadyAdded(currentGroupID)
            ElseIf Len(currentGroupID) > 0 Then 'no label was listed, so there is no last group
                myBox.Controls.Item("total" & currentGroupID).Text = ""
                removedEffectedPluginOnlyIfExists(currentGroupID)
            End If

            totalBytes.Text = FormatNumber(runningbytes.ToString, 0)

        Catch ex As Exception
            Exit Sub
        End Try


        'show report link
        Try

            Dim isStopped As Boolean = True

            ' Slots 0 to 501 of wipeTasksDB are checked; the report link shows only when none is
            ' running, and PictureBox1 shows while any is.
            For i = 0 To 501
                If wipeTasksDB(i).isRunning Then
                    isStopped = False
                End If
            Next

            LinkLabel2.Visible = isStopped

            If isStopped Then
                PictureBox1.Visible = False
            Else
                PictureBox1.Visible = True
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub back2main_Click(sender As System.Object, e As System.EventArgs) Handles back2main.Click
        moveObject(mainWindow)
    End Sub

    ''' <summary>
    ''' Re-enabling the one-shot preview timer reruns the whole size calculation on its next tick.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        'generat report
        previewTimer.Enabled = True
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start(getURL(net2appOnly.SCN, "support"))
    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        ' Even after Yes, nothing happens unless checkboxes.ini exists; then the INSTALLED-MD5
        ' setting is cleared, the checkbox and NeverDetect files are deleted, a fresh copy of the
        ' executable is started and End ends this one at once.
        If MsgBox(getTranslation("144"), MsgBoxStyle.YesNo + MsgBoxStyle.Information) = vbYes Then
            If CheckFile(appSettsFolder & "\checkboxes.ini") Then
                saveSet("SETTINGS", "INSTALLED-MD5", "")
                If CheckFile(appSettsFolder & "\checkboxes.ini") Then Kill(appSettsFolder & "\checkboxes.ini")
                If CheckFile(appSettsFolder & "\NeverDetect.txt") Then Kill(appSettsFolder & "\NeverDetect.txt")
                Process.Start(Application.ExecutablePath)
                Me.Close()
                End
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click ' advanced prefs
        moveObject(megaList)

        ' An empty setting means the warning was never shown; storing "WAS" afterwards makes it a
        ' one-time message.
        If getSet("SETTINGS", "ADVANCED-LIST-FIRST-WARN") = "" Then
            MsgBox(getTranslation("141") & vbCrLf & vbCrLf & getTranslation("109"), MsgBoxStyle.Information)
            saveSet("SETTINGS", "ADVANCED-LIST-FIRST-WARN", "WAS")
        End If
        myBox.Focus()
    End Sub

    ''' <summary>
    ''' Clears the previous run's status, error and total fields, shows the progress panel, and
    ''' leaves the work to the startCleanUp timer so the panel appears before the run begins.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        LinkLabel8.Text = ""
        Label26x.Text = ""
        systemCleaningStatus.Text = "Launching ..."
        groupCleaningExpressCalc.Text = ""
        moveObject(cleaningPorgress)
        cleaningERRbox.Text = ""
        startCleanUp.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as Button3_Click.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        LinkLabel8.Text = ""
        Label26x.Text = ""
        systemCleaningStatus.Text = "Launching ..."
        groupCleaningExpressCalc.Text = ""
        moveObject(cleaningPorgress)
        cleaningERRbox.Text = ""
        startCleanUp.Enabled = True
    End Sub
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click 'preferences 
        loadPreferencesList()
        moveObject(Preferences)
    End Sub

    Private Sub startCleanUp_Tick(sender As Object, e As System.EventArgs) Handles startCleanUp.Tick

        ' One-shot: the timer is enabled by Button3 or Button14 and turned off at once, so each
        ' click starts one run.
        startCleanUp.Enabled = False
        Button7.Visible = False
        Button8.Visible = False
        systemCleaningStatus.Text = getTranslation("102")
        groupCleaningExpressCalc.Text = ""

        'if any process still running by mistake - stop it from here
        For i As Integer = 0 To 501
            If WIPE_cleaning.wipeTasksDB(i).isRunning Then
                WIPE_cleaning.wipeTasksDB(i).stopProcessFlag = True
            End If
        Next

        Dim stopProcessesTime As DateTime = Now

' Busy wait: DoEvents keeps the form responsive while the loop jumps back here until no slot
' reports isRunning; once DateDiff counts more than 15 second boundaries, it logs an error code,
' tells the user to reinstall and ends the program.
REPEAT_TILL_RUNNING_PROCESSES_ARE_DONE:
        Application.DoEvents()
        Dim totalSeconds As Integer = DateDiff(DateInterval.Second, stopProcessesTime, Now)
        If totalSeconds > 15 Then
            ehrrRecord("OLDTSKSNOTSTPPD")
            MsgBox("Please, re-install " & softwareTitle & vbCrLf & vbCrLf & getTranslation("103"), MsgBoxStyle.Exclamation)
            End
        End If
        For i As Integer = 0 To 501
            If WIPE_cleaning.wipeTasksDB(i).isRunning Then
                GoTo REPEAT_TILL_RUNNING_PROCESSES_ARE_DONE
            End If
        Next

        systemCleaningStatus.Text = getTranslation("106")
        ' Button8 is the stop button; from here on its visibility means the run has not been
        ' cancelled.
        Button8.Visible = True

        Dim startingThreadFrom As DateTime = Now

        Application.DoEvents()

        ' Set to 1 only when the AUTO-CLOSE-APPS-ON-CLEANUP setting is exactly "YES", otherwise 0;
        ' every task of the run gets this value.
        Dim autoUnlockPrograms_0ask1close2skip As Integer = 0
        If getSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP") = "YES" Then
            autoUnlockPrograms_0ask1close2skip = 1
        End If

        ' Counts tasks handed out, not tasks finished.
        Dim groupDoneProcesses As Integer = 0

        ' Every task of this run gets the same new group ID and this delegate, which points at
        ' cleaningGlobalTracksCompleted.
        Dim groupCompleted As New WIPE_cleaning.GroupCallBack(AddressOf cleaningGlobalTracksCompleted)
        cleaningGroupId = WIPE_cleaning.createGroupID()

        Dim nplugins As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))

        'start foreach plugin
        For i = 1 To nplugins
            Dim currplugin As String = ReadINI("INSTALLED", i & "-PLUGIN", appSettsFolder & "\installed.ini", "")

            Dim folderitems As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & currplugin, "0"))

            If folderitems > 0 Then
                ' Shows the plugin's title while its items are handed out; DoEvents lets it paint
                ' and lets a click on Button8 register.
                groupCleaningExpressCalc.Text = ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & currplugin, "")
                Application.DoEvents()

                For pluginitemid As Integer = 1 To folderitems

                    Dim prefskey As String = ReadINI("CHECKBOXES", UCase(currplugin & pluginitemid), appSettsFolder & "\checkboxes.ini", "")

                    If prefskey = "Y" Then

                        ' Checking Button8 inside the loop means a stop click during start-up
                        ' stops further items from being handed out, though the remaining plugins
                        ' are still read.
                        If Button8.Visible Then
                            groupDoneProcesses += 1
                            ' Unlike the preview, doDelete is True, errors go to cleaningERRbox,
                            ' and every item writes to the one shared label
                            ' tempExpressCalc4cleaning.
                            Dim myenv As New taskEnviroment With {
                                .doDelete = True,
                                .ListBox_OK = Nothing,
                                .ListBox_ERR = cleaningERRbox,
                                .pluginFileName = currplugin,
                                .pluginItemID = pluginitemid,
                                .expressCalcLabelName = "tempExpressCalc4cleaning",
                                .expressCalcLabelOnObject = cleaningPorgress,
                                .runInBackground = True,
                                .groupCallBackSub = groupCompleted,
                                .groupID = cleaningGroupId,
                                .howCloseRunningApps_0ask1close2skip = autoUnlockPrograms_0ask1close2skip
                            }
                            WIPE_cleaning.processPlugin(myenv)
                        End If
                        'end if prefskey = "Y"
                    End If

                Next

            End If

        Next 'next currplugin

        ' Slow set-up is only logged: 20 to 40 seconds records one code, over 40 another, under 20
        ' nothing.
        Dim totalSeconds2 As Integer = DateDiff(DateInterval.Second, startingThreadFrom, Now)

        If totalSeconds2 >= 20 Then
            If totalSeconds2 > 40 Then
                ehrrRecord("NEWTSKSPRPOVER40SECS")
            Else
                ehrrRecord("NEWTSKSPRP2040SECS")
            End If
        End If

        systemCleaningStatus.Text = getTranslation("104")

        ' Starts periodic updates of the group's byte count; the completion routine turns them
        ' off.
        cleaningRefresher.Enabled = True
        Application.DoEvents()

        ' Called only after every task has been handed out, tagging the group "alladded".
        updateGroupInformation(cleaningGroupId, "alladded", 0, "")

        ' With no task started, the completion routine is called directly so the screen still
        ' reaches its finished state.
        If groupDoneProcesses = 0 Then 'In case the group has done everything
            cleaningGlobalTracksCompleted(cleaningGroupId)
        End If


    End Sub

    'That sub is used as callback coming from the timer task tracker
    Private Function cleaningGlobalTracksCompleted(ByVal gid As Long) As Long
        ' Stops the periodic refresh first so it cannot overwrite the final figure written below.
        cleaningRefresher.Enabled = False

        Try
            ' The group is found by cleaningGroupId; the first matching record supplies the final
            ' byte count.
            For groupTaskIndex As Integer = 0 To wipeGroupsDB.Length - 1
                If wipeGroupsDB(groupTaskIndex).groupID = cleaningGroupId Then
                    groupCleaningExpressCalc.Text = FormatNumber(wipeGroupsDB(groupTaskIndex).bytesDetectedCurrently, 0)
                    Exit For
                End If
            Next
            ' Button8_Click hides the stop button, so a visible one means the run was not cancelled.
            If Button8.Visible Then
                systemCleaningStatus.Text = getTranslation("111") 'All the selected cleaning tasks were competed successfully
            Else
                systemCleaningStatus.Text = getTranslation("105") 'The operation has been cancelled
            End If

            ' Button7, which ends the program, replaces the stop button.
            Button7.Visible = True
            Button8.Visible = False

            ' Any text in the error box adds the link to the problems panel and an explanatory
            ' note.
            If Len(cleaningERRbox.Text) > 0 Then
                LinkLabel8.Text = (getTranslation("145"))
                Label26x.Text = getTranslation("115")
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Same lookup as the completion routine, showing the bytes counted so far for this run's
    ''' group; errors are ignored until the next tick.
    ''' </summary>
    Private Sub cleaningRefresher_Tick(sender As Object, e As System.EventArgs) Handles cleaningRefresher.Tick
        'update the final cleaning bytes
        Try
            For groupTaskIndex As Integer = 0 To wipeGroupsDB.Length - 1
                If wipeGroupsDB(groupTaskIndex).groupID = cleaningGroupId Then
                    groupCleaningExpressCalc.Text = FormatNumber(wipeGroupsDB(groupTaskIndex).bytesDetectedCurrently, 0)
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click 'go back to the start screen
        ' Int(20 * Rnd() + 1) gives 1 to 20, and the empty Then branch skips PRO users and draws
        ' above 5, so others see the reminder about one time in four; End then terminates the
        ' program whether or not it started.
        Randomize()
        Dim showsproreminder As Integer = Int(20 * Rnd() + 1)

        If PRO_isItPro() Or showsproreminder > 5 Then
        Else
            Try
                Process.Start(Application.StartupPath & "\net1.exe", "proreminder")
            Catch ex As Exception
                ehrrRecord("WP3")
            End Try
        End If
        End

    End Sub
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click

        ' Sets stop flags on every running slot and hides the button; the hidden button is how
        ' startCleanUp_Tick and cleaningGlobalTracksCompleted detect a cancel.
        For i As Integer = 0 To 501
            If WIPE_cleaning.wipeTasksDB(i).isRunning Then
                WIPE_cleaning.wipeTasksDB(i).stopProcessFlag = True
            End If
        Next
        Button8.Visible = False

    End Sub

    Private Sub LinkLabel6x_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6x.LinkClicked
        ' Starts another copy of the executable; on Windows major version 6 or later the runas
        ' verb asks for elevation, which needs UseShellExecute True. Disposing the Process object
        ' only releases the handle, and End then closes this copy whether or not the start worked.
        Me.Cursor = Cursors.WaitCursor
        Dim elevatedProcess As Process = Nothing

        Try
            Dim elevatedStartInfo As New ProcessStartInfo
            elevatedStartInfo.FileName = Application.ExecutablePath

            'Check if the current OS is Vista or windows 7
            If Environment.OSVersion.Version.Major >= 6 Then
                elevatedStartInfo.Verb = "runas"
            End If

            elevatedStartInfo.Arguments = ""
            elevatedStartInfo.WindowStyle = ProcessWindowStyle.Normal

            elevatedStartInfo.UseShellExecute = True
            elevatedProcess = Process.Start(elevatedStartInfo)

        Catch ex As Exception
            ehrrRecord("WP22")
        Finally
            If elevatedProcess IsNot Nothing Then
                elevatedProcess.Dispose()
            End If
        End Try


        Me.Cursor = Cursors.Hand

        End
    End Sub

    Private Sub LinkLabel7x_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7x.LinkClicked

        ' Holds "-1" when elevated (VB's True converts to -1), "0" when not, or "ERROR".
        Dim isRunningAsAdmin As String = ""
        Try
            Dim identity As System.Security.Principal.WindowsIdentity =
                     System.Security.Principal.WindowsIdentity.GetCurrent()
            Dim principal As System.Security.Principal.WindowsPrincipal =
                     New System.Security.Principal.WindowsPrincipal(identity)


            Dim isElevated As Boolean
            isElevated = principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
            isRunningAsAdmin = Int(isElevated)
        Catch ex As Exception
            isRunningAsAdmin = "ERROR"
            ehrrRecord("WP23")
        End Try


        Dim runningProcesses As String = ""
        Try
            ' One process name per line; any failure replaces the whole list with an error text.
            For Each proc As Process In Process.GetProcesses()
                runningProcesses &= proc.ProcessName & vbCrLf
            Next
        Catch ex As Exception
            runningProcesses = "Error getting running windows"
        End Try


        Try
            System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            ' Overwrites a text file on the desktop named after softwareTitle, holding the
            ' version, PCID, SDELETE setting, elevation state, process names and the cleaning
            ' errors.
            Dim SW As New System.IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\" & softwareTitle & " error report.txt", False)
            SW.WriteLine(" ")
            SW.WriteLine("************************** " & UCase(softwareTitle) & " ERROR REPORT **************************")
            SW.WriteLine(" ")
            SW.WriteLine(UCase(softwareTitle) & " " & ReadGeneralINI(net2appOnly.SCN, "VERSION") & " PCID: " & PCID)
            SW.WriteLine("SDELETE: " & getSet("SETTINGS", "SDELETE") & " ELEVATED: " & isRunningAsAdmin)
            SW.WriteLine(" ")
            SW.WriteLine("Please send this file to our support department at " & getURL(net2appOnly.SCN, "www"))
            SW.WriteLine(" ")

            SW.WriteLine("RUNNING PROCESSES: " & vbCrLf & runningProcesses)

            SW.WriteLine(" ")
            SW.Write(cleaningERRbox.Text)
            SW.WriteLine(" ")
            SW.WriteLine("END OF REPORT. HAVE A NICE DAY!")
            SW.Close()
        Catch ex As Exception
            ehrrRecord("WP24")
        End Try

        ' Whether or not the report was written, the user is then asked whether to open the
        ' support page.
        If MsgBox(getTranslation("116"), MsgBoxStyle.Information + MsgBoxStyle.YesNo) = vbYes Then
            openWithShell(getURL(net2appOnly.SCN, "support"))
        End If
    End Sub
    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click ' errors
        moveObject(cleaningPorgress)
    End Sub

    Private Sub LinkLabel8_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        'show errros link in the screen
        moveObject(solutionsProblems)

    End Sub
#End Region

#Region "Task manager"
    Private Sub RefreshTaskManagerButton_Click(sender As System.Object, e As System.EventArgs) Handles RefreshTaskManagerButton.Click
        loadTaskManagerItems()
    End Sub
    ''' <summary>
    ''' Hides the detail label and buttons until a new selection is made, then lists current process
    ''' names, one entry per running instance.
    ''' </summary>
    Private Sub loadTaskManagerItems()
        'empty the textbox and load the runnign processes
        learnMoreButton.Visible = False
        Label16.Visible = False
        killSelectedProcessButton.Visible = False


        taskManItems.Items.Clear()
        For Each proc As Process In Process.GetProcesses()
            Try
                taskManItems.Items.Add(proc.ProcessName)
            Catch ex As InvalidOperationException
                ' The process ended after the list was taken.
            End Try
        Next
    End Sub

    Private Sub killSelectedProcessButton_Click(sender As System.Object, e As System.EventArgs) Handles killSelectedProcessButton.Click
        If isLocked() Then Exit Sub

        ' A missing selection has length 0, so nothing selected means no action.
        If Len(taskManItems.SelectedItem) = 0 Then
            'no item was selected
            Exit Sub
        End If

        ' The "1%" placeholder in the translated text is replaced by the process name.
        If MsgBox(Replace(getTranslation("65"), "1%", taskManItems.SelectedItem), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = vbNo Then Exit Sub

        Try
            ' Every process with the selected name is killed, not just one; the first failure
            ' stops the loop and shows its message, and the list is reloaded either way.
            For Each proc As Process In Process.GetProcesses()
                If proc.ProcessName = taskManItems.SelectedItem Then
                    proc.Kill()
                End If
            Next
            MsgBox(getTranslation("66"), MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox(getTranslation("67") & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
        loadTaskManagerItems()
    End Sub
    Private Sub taskManItems_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles taskManItems.SelectedIndexChanged
        Dim selectedprocess As String = taskManItems.SelectedItem
        ' When the selection is cleared the handler exits early, leaving the detail controls as
        ' they were.
        If Len(selectedprocess) = 0 Then Exit Sub

        learnMoreButton.Visible = True
        killSelectedProcessButton.Visible = True
        Label16.Text = selectedprocess
        Label16.Visible = True

    End Sub

    Private Sub learnMoreButton_Click(sender As System.Object, e As System.EventArgs) Handles learnMoreButton.Click
        ' Opens a web search for the selected name plus ".exe" through the shell.
        openWithShell("https://www.google.com/search?q=" & Label16.Text & ".exe")
    End Sub
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click 'back to main from prefpanel
        ' Flags the tray menu for rebuild and saves the preferences before returning to the main
        ' panel.
        saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
        savePreferences()
        moveObject(mainWindow)
    End Sub
#End Region

#Region "Not yet released"

    Private Sub CheckBox13_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox13.CheckedChanged
        ' Turning the box on without PRO shows a message, starts net1.exe with "proreminder" and
        ' unchecks the box again; that second change event does nothing because the box is then
        ' unchecked.
        If CheckBox13.Checked Then
            If PRO_isItPro() = False Then
                MsgBox(getTranslation("120") & vbCrLf & vbCrLf & getTranslation("157"), MsgBoxStyle.Information, softwareTitle)
                Try
                    Process.Start(Application.StartupPath & "\net1.exe", "proreminder")
                Catch ex As Exception
                    MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
                End Try
                CheckBox13.Checked = False
            End If
        End If
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        moveObject(mainWindow)
    End Sub

#End Region

End Class
