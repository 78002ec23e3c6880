' Runs a selected-item wipe, then powers the machine off. Load creates a group ID. The one-shot
' starter tick then queues one background delete task under that ID for each plugin item marked
' "Y" in checkboxes.ini, and refresher shows the group's running byte total. When the group
' finishes, cleaningGlobalTracksCompleted shows the final total, counts down ten seconds and
' starts a forced Windows shutdown. Button1 ends the application, which is the only way out before
' shutdown.
Partial Public Class WIPE_Clean_And_TurnOFF

    ''' <summary>
    ''' This ID tags every queued task and is used to find this group's entry in wipeGroupsDB.
    ''' </summary>
    Private generalTracksPreviewGroupIDx As Long

    ''' <summary>
    ''' This is reached through the group callback. It reads the field rather than gid to find the
    ''' group.
    ''' </summary>
    Private Function cleaningGlobalTracksCompleted(ByVal gid As Long) As Long
        ' Stopping the timer keeps refresher from overwriting the final total shown below.
        refresher.Enabled = False

        Dim i, countdown As Integer
        Dim psi As ProcessStartInfo

        For i = 0 To WIPE_cleaning.wipeGroupsDB.Length - 1
            If WIPE_cleaning.wipeGroupsDB(i).groupID = generalTracksPreviewGroupIDx Then
                Label1.Text = FormatNumber(WIPE_cleaning.wipeGroupsDB(i).bytesDetectedCurrently, 0) + " " + net2common.getTranslation("8")
                Exit For
            End If
        Next

        Label3.Text = net2common.getTranslation("6")
        ' Translation "7" carries a "1%" placeholder that is replaced with the seconds left.
        Label2.Text = Replace(net2common.getTranslation("7"), "1%", "10")
        PictureBox1.Visible = False
        Application.DoEvents()

        ' The loop sleeps on the UI thread, and DoEvents keeps the form painted and Button1
        ' clickable. Ten steps from 9 down to 0, one second each, give about ten seconds to
        ' cancel.
        For countdown = 9 To 0 Step -1
            Threading.Thread.Sleep(1000)
            Label2.Text = Replace(net2common.getTranslation("7"), "1%", countdown.ToString())
            Application.DoEvents()
        Next

        Label2.Text = net2common.getTranslation("5")
        ' Once the countdown ends the button is disabled, so the shutdown can no longer be
        ' stopped.
        Button1.Enabled = False
        Application.DoEvents()
        Threading.Thread.Sleep(1000)

        Try
            psi = New ProcessStartInfo("shutdown")
            ' -s shuts down, -f forces running applications to close, and -t 00 means no delay.
            psi.Arguments = "-s -f -t 00"
            psi.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(psi)
        Catch ex As Exception
            ' A failure is only logged under code "W1", and the form stays open.
            net2common.ehrrRecord("W1")
        End Try
    End Function

    Private Sub starter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles starter.Tick
        ' The timer is disabled first so this setup runs only once.
        starter.Enabled = False
        Label3.Text = net2common.getTranslation("140")
        Label2.Text = ""
        Label1.Text = ""
        Application.DoEvents()

        ' A missing RECORDS value gives 0, and then nothing is queued.
        Dim records As Integer = CInt(Int(net2common.ReadINI("INFO", "RECORDS", net2common.appSettsFolder + "\installed.ini", "0")))
        Dim i, itemCount As Integer
        Dim pluginFile As String
        Dim itemIndex As Integer
        Dim task As WIPE_cleaning.taskEnviroment

        For i = 1 To records
            pluginFile = net2common.ReadINI("INSTALLED", CStr(i) + "-PLUGIN", net2common.appSettsFolder + "\installed.ini", "")
            itemCount = CInt(Int(net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath + "\Plugins\" + pluginFile, "0")))
            If itemCount > 0 Then
                For itemIndex = 1 To itemCount
                    ' The key is the plugin file name plus the item index, upper-cased. For
                    ' example, "foo.ini" item 3 becomes FOO.INI3, and only the exact value "Y"
                    ' selects it.
                    If net2common.ReadINI("CHECKBOXES", UCase(pluginFile + CStr(itemIndex)), net2common.appSettsFolder + "\checkboxes.ini", "") = "Y" Then
                        task.doDelete = True
                        task.ListBox_OK = Nothing
                        task.ListBox_ERR = Nothing
                        task.pluginFileName = pluginFile
                        task.pluginItemID = itemIndex
                        task.expressCalcLabelName = "tempLabel"
                        task.expressCalcLabelOnObject = Me
                        task.runInBackground = True
                        ' The lambda ignores its gid argument and passes the form's group ID.
                        task.groupCallBackSub = Function(gid As Long) cleaningGlobalTracksCompleted(generalTracksPreviewGroupIDx)
                        task.groupID = generalTracksPreviewGroupIDx
                        task.howCloseRunningApps_0ask1close2skip = 1
                        WIPE_cleaning.processPlugin(task)
                    End If
                Next
            End If
        Next

        ' Polling starts only after every task is queued, and the group is then marked "alladded".
        refresher.Enabled = True
        WIPE_cleaning.updateGroupInformation(generalTracksPreviewGroupIDx, "alladded", 0, "")
        Label3.Text = net2common.getTranslation("3")
        Application.DoEvents()
    End Sub

    Private Sub WIPE_Clean_And_TurnOFF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must run before starter ticks, because every task and lookup uses this ID.
        generalTracksPreviewGroupIDx = WIPE_cleaning.createGroupID()
        Dim proSuffix As String = ""
        If net2common.PRO_isItPro() Then
            proSuffix = " PRO"
        End If
        Me.Text = net2common.softwareTitle + " " + net2common.ReadGeneralINI(net2appOnly.SCN, "VERSION") + proSuffix
        Icon = My.Resources.OLD_STYLE_ICON
        Label3.Text = "Initializing..."
        Label2.Text = ""
        Label1.Text = ""
        Button1.Text = net2common.getTranslation("4")
        PictureBox1.Image = Image.FromFile(Application.StartupPath + "/loading.gif")
    End Sub

    ''' <summary>
    ''' Stops at the first entry with this group's ID. If none exists, the label keeps its old text.
    ''' </summary>
    Private Sub refresher_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refresher.Tick
        Dim i As Integer
        For i = 0 To WIPE_cleaning.wipeGroupsDB.Length - 1
            If WIPE_cleaning.wipeGroupsDB(i).groupID = generalTracksPreviewGroupIDx Then
                Label1.Text = FormatNumber(WIPE_cleaning.wipeGroupsDB(i).bytesDetectedCurrently, 0) + " " + net2common.getTranslation("8")
                Exit For
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub
End Class
