Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The start of the main window: detection on the first run (no installed.ini or an empty
    ''' INSTALLED-MD5) or when ALWAYS-DETECT-APP-CHANGES is set, the new and removed programs when
    ''' there are any, then the dashboard and its estimate.
    ''' </summary>
    Private Sub programStartup_Tick(sender As Object, e As System.EventArgs) Handles programStartup.Tick
        programStartup.Enabled = False
        curPanel = startupDefault
        moveObject(startupDefault)
        Label1.Text = ""

        If getSet("SETTINGS", "DISABLE-BACKGROUND-IMAGE") = "YES" Then
            For Each p As Panel In {startupDefault, mainWindow, Preferences, tracksViewer, cleaningPorgress, solutionsProblems, megaList}
                p.BackgroundImage = Nothing
            Next
        End If
        Application.DoEvents()

        Dim showChanges As Boolean = False
        If CheckFile(appSettsFolder & "\installed.ini") = False Or getSet("SETTINGS", "INSTALLED-MD5") = "" Or getSet("SETTINGS", "ALWAYS-DETECT-APP-CHANGES") = "YES" Then
            showChanges = is_there_new_or_removed_programs() And newProgramsItemHelper > -1
        End If

        loadItems2MegaList()

        If showChanges Then
            moveObject(addRemovePrograms)
        Else
            moveObject(mainWindow)
            previewTimer.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click 'to the dashboard
        moveObject(mainWindow)
        previewTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' One row of newProgsScroll: the plugin's icon, its title and whether it came (0) or went (1).
    ''' </summary>
    Private Sub addIconLine(ByVal row As Integer, ByVal pluginFile As String, ByVal newOrRemoved As Integer)
        Try
            Dim top As Integer = row * 60 + 10
            Dim icon As New PictureBox
            icon.Size = New Size(32, 32)
            icon.Location = New Point(20, top)
            icon.Image = Image.FromFile(Application.StartupPath & "/Plugins/" & pluginFile.Replace(".ini", ".png"))
            newProgsScroll.Controls.Add(icon)

            Dim title As New Label
            title.AutoSize = True
            title.Font = New Font("Arial", 12, FontStyle.Bold)
            title.Location = New Point(65, top)
            title.Text = ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & pluginFile, pluginFile) & " " & ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath & "\Plugins\" & pluginFile, "")
            newProgsScroll.Controls.Add(title)

            Dim state As New Label
            state.AutoSize = True
            state.Font = New Font("Arial", 9, FontStyle.Regular)
            state.Location = New Point(65, top + 22)
            state.Text = getTranslation(If(newOrRemoved = 0, "159", "160"))
            newProgsScroll.Controls.Add(state)
        Catch ex As Exception
            ehrrRecord("WP26")
        End Try
    End Sub

    Private Sub expressCalcTimer_Tick(sender As Object, e As System.EventArgs) Handles expressCalcTimer.Tick
        expressCalcTimerTick(Me)
    End Sub

    ''' <summary>
    ''' Removes the icons of the affected programs from the dashboard before they are drawn again.
    ''' </summary>
    Private Sub destroyEffectedPluginsImages()
        For i As Integer = mainWindow.Controls.Count - 1 To 0 Step -1
            If mainWindow.Controls(i).Name.StartsWith("effected") Then mainWindow.Controls(i).Dispose()
        Next
    End Sub

    ''' <summary>
    ''' The right button on an item opens the tracks viewer with the item's tracks and their bytes.
    ''' </summary>
    Private Sub onRightMouseButtonClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Right Then Exit Sub
        Try
            Dim item As CheckBox = sender
            ' "chkfoo.ini3" gives ("foo", "3").
            Dim detectedProgID() As String = Split(Mid(item.Name, 4), ".ini")
            Dim pluginFile As String = detectedProgID(0) & ".ini"
            ignoreMouseMove = getUnixTime(Date.Now)

            tracksViewerProgName.Text = ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & pluginFile, "")
            tracksViewerTitle.Text = item.Text
            tracksViewerPic.Image = Image.FromFile(Application.StartupPath & "/Plugins/" & detectedProgID(0) & ".png")
            tracksViewerBox.Text = ""
            tracksViewerAmount.Text = "..."
            moveObject(tracksViewer)

            Dim viewTask As New taskEnviroment With {
                .doDelete = False,
                .ListBox_OK = tracksViewerBox,
                .ListBox_ERR = tracksViewerBox,
                .pluginFileName = pluginFile,
                .pluginItemID = detectedProgID(1),
                .expressCalcLabelName = "tracksViewerAmount",
                .expressCalcLabelOnObject = tracksViewer,
                .runInBackground = True,
                .groupCallBackSub = Nothing,
                .groupID = 0,
                .howCloseRunningApps_0ask1close2skip = 0
            }
            tracksViewerDBitemID.Text = processPlugin(viewTask).ToString
        Catch ex As Exception
            ehrrRecord("WP27")
        End Try
    End Sub

    Private Sub backFromTracksViewer_Click(sender As System.Object, e As System.EventArgs) Handles backFromTracksViewer.Click
        moveObject(megaList)
    End Sub

    ''' <summary>
    ''' "Never detect" of a program's options: the plugin goes into NeverDetect.txt, and detection
    ''' runs again without it, so the next start no longer lists it and lists no program as new.
    ''' </summary>
    Private Sub myBoxContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles myBoxContextMenuStrip.ItemClicked
        If CStr(e.ClickedItem.Tag) <> "NeverDetectThisProg" Then Exit Sub
        System.IO.File.AppendAllText(appSettsFolder & "\NeverDetect.txt", menuBTNclicked.Text & vbCrLf)
        analyze_installed_progs(False, Label1, ProgressBar1)
    End Sub

End Class
