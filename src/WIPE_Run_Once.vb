' Runs a hidden, one-shot detection scan and may relaunch the main program. Load hides the form,
' reads the RUN-ONCE-AMOUNT threshold and creates a cleaning group ID. The starter timer then
' queues one non-deleting background task for each plugin item marked "Y" in checkboxes.ini. Every
' task shares that group and the cleaningGlobalTracksCompleted callback. The callback compares the
' group's detected bytes with the threshold, and may start the main executable if the user agrees.
' It then ends the process in every case.
Partial Public Class WIPE_Run_Once
    ''' <summary>
    ''' Set in Load from createGroupID, and read by every task, by the callback and by the final
    ''' updateGroupInformation call.
    ''' </summary>
    Private generalTracksPreviewGroupIDx As Long
    ''' <summary>
    ''' Byte threshold; a non-numeric setting gives 0, so any detected bytes above zero prompt the
    ''' user.
    ''' </summary>
    Private runOnceAmount As Long

    ''' <summary>
    ''' The lookup uses the field, not gid; the lambda passes that same field value.
    ''' </summary>
    Private Function cleaningGlobalTracksCompleted(ByVal gid As Long) As Long
        Dim detectedBytes As Long = 0
        For x As Integer = 0 To WIPE_cleaning.wipeGroupsDB.Length - 1
            ' When no group matches, detectedBytes stays 0 and no prompt is shown.
            If WIPE_cleaning.wipeGroupsDB(x).groupID = generalTracksPreviewGroupIDx Then
                detectedBytes = WIPE_cleaning.wipeGroupsDB(x).bytesDetectedCurrently
                Exit For
            End If
        Next

        If detectedBytes > runOnceAmount Then
            Dim s As String = getTranslation("1")
            ' For example, 1234567 detected bytes are formatted with 0 decimals, so under a
            ' culture with comma grouping "1%" becomes "1,234,567".
            s = Replace(s, "1%", FormatNumber(detectedBytes.ToString, 0))
            If MsgBox(s & vbCrLf & vbCrLf & getTranslation("2"), MsgBoxStyle.Information Or MsgBoxStyle.YesNo, softwareTitle & " " & ReadGeneralINI(SCN, "VERSION")) = MsgBoxResult.Yes Then
                ' Starts a new instance with no arguments. The End statement below then exits this
                ' process, whatever the user answered.
                Process.Start(Application.ExecutablePath, "")
            End If
        End If

        End
    End Function

    Private Sub starter_Tick(sender As System.Object, e As System.EventArgs) Handles starter.Tick
        ' Disabled first so that the scan is queued only once.
        starter.Enabled = False

        ' If installed.ini or its key is absent, the default "0" gives no loop passes.
        Dim recCount As Integer = Int(ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))
        For x As Integer = 1 To recCount
            Dim plugFileName As String = ReadINI("INSTALLED", x & "-PLUGIN", appSettsFolder & "\installed.ini", "")

            Dim itemsCount As Integer = Int(ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & plugFileName, "0"))
            If itemsCount > 0 Then
                For y As Integer = 1 To itemsCount
                    ' The key is the upper-cased plugin file name followed by the item number. For
                    ' example, "abc.ini" item 3 gives "ABC.INI3".
                    If ReadINI("CHECKBOXES", UCase(plugFileName & y), appSettsFolder & "\checkboxes.ini", "") = "Y" Then
                        Dim task As WIPE_cleaning.taskEnviroment
                        ' doDelete False makes this a detection pass, and there are no list boxes
                        ' to report into.
                        task.doDelete = False
                        task.ListBox_OK = Nothing
                        task.ListBox_ERR = Nothing

                        task.pluginFileName = plugFileName
                        task.pluginItemID = y

                        task.expressCalcLabelName = "tempLabel"
                        task.expressCalcLabelOnObject = Me
                        task.runInBackground = True
                        task.groupCallBackSub = Function(gid As Long) cleaningGlobalTracksCompleted(generalTracksPreviewGroupIDx)
                        task.groupID = generalTracksPreviewGroupIDx
                        task.howCloseRunningApps_0ask1close2skip = 0
                        WIPE_cleaning.processPlugin(task)
                    End If
                Next
            End If
        Next

        ' Called after all tasks are queued, even when none were.
        WIPE_cleaning.updateGroupInformation(generalTracksPreviewGroupIDx, "alladded", 0, "")
    End Sub

    Private Sub WIPE_Run_Once_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A 1×1 client area placed at the right edge of the working area keeps the form out of
        ' view before the hide.
        Me.ClientSize = New Size(1, 1)
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width
        ' A window manager keeps a shown window on the screen, so the form is hidden once shown.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))

        Dim proSuffix As String = ""
        If PRO_isItPro() Then
            proSuffix = " PRO"
        End If
        Me.Text = softwareTitle & " " & ReadGeneralINI(SCN, "VERSION") & proSuffix

        Me.Icon = My.Resources.OLD_STYLE_ICON

        If Not IsNumeric(getSet("SETTINGS", "RUN-ONCE-AMOUNT")) Then
            runOnceAmount = 0
        Else
            runOnceAmount = CLng(getSet("SETTINGS", "RUN-ONCE-AMOUNT"))
        End If

        generalTracksPreviewGroupIDx = WIPE_cleaning.createGroupID()
    End Sub
End Class
