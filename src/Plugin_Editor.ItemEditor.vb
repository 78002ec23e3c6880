' Edits a plugin's INI file, Plugins\<selectedItem text>.ini under the startup folder, where the
' ITEMS section holds TOTAL-COUNT and each item is a section ITEM<n> holding its flags,
' ACTIONS-COUNT and numbered ACTION-<k>-DO and ACTION-<k>-PARAM1..PARAM5 keys. Clicking an action
' in itemList loads its keys into ComboBox1 and the param boxes through moseClickOnItemList, and
' refreshHelper then shows and labels only the boxes that action type uses. Any edit sets
' parametersChanged, which makes the ParamsChangedBlink timer flash Button10 until a load or a
' save clears it. Saving writes the item flags and the shown action back, then calls load_items.
' Deleting an item moves the last item into its section so item numbers stay 1..TOTAL-COUNT, and
' two buttons hand the current item to processPlugin in a taskEnviroment, one with doDelete False
' and one with True.
Partial Public Class Plugin_Editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True once a param box, the action type or either checkbox has changed since the last load or
    ''' save; moseClickOnItemList and Button10_Click reset it together with Button10's colour, and
    ''' the blink timer only acts while it is True.
    ''' </summary>
    Private parametersChanged As Boolean
    ''' <summary>
    ''' Its text is the plugin name, and every file path in this form is built from it as
    ''' StartupPath\Plugins\&lt;text&gt;.ini.
    ''' </summary>
    Friend WithEvents selectedItem As System.Windows.Forms.Label
    Friend WithEvents editPlugin As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents itemEditor As System.Windows.Forms.Panel
    ''' <summary>
    ''' Its text is the item number n used to form every ITEM&lt;n&gt; section name.
    ''' </summary>
    Friend WithEvents itemID As System.Windows.Forms.Label
    Friend WithEvents itemList As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Save button; its back colour doubles as the unsaved-changes indicator toggled by
    ''' ParamsChangedBlink.
    ''' </summary>
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents param3 As System.Windows.Forms.TextBox
    Friend WithEvents param2 As System.Windows.Forms.TextBox
    Friend WithEvents param1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its text is the action number k used to form the ACTION-&lt;k&gt;-... key names, so a save
    ''' writes to whichever action was loaded last.
    ''' </summary>
    Friend WithEvents actionID As System.Windows.Forms.Label
    Friend WithEvents param5 As System.Windows.Forms.TextBox
    Friend WithEvents param4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These labels carry the per-type captions that refreshHelper writes next to the param boxes.
    ''' </summary>
    Friend WithEvents param3i As System.Windows.Forms.Label
    Friend WithEvents param4i As System.Windows.Forms.Label
    Friend WithEvents param5i As System.Windows.Forms.Label
    Friend WithEvents param1i As System.Windows.Forms.Label
    Friend WithEvents param2i As System.Windows.Forms.Label

    ''' <summary>
    ''' Deletes the selected item by moving the last item into its section: the last section's
    ''' title, flags and actions are copied over the deleted one, then the last section's keys are
    ''' blanked. Example: with TOTAL-COUNT 5 and item #2 deleted, ITEM5 is copied into ITEM2 and
    ''' TOTAL-COUNT becomes 4.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim i As Integer
        Dim FileAlias As String
        Dim totalCount As Integer
        Dim selectedID As Integer = -1
        Dim oldCount As Integer
        ' The loop keeps overwriting, so with several rows selected the last one wins; with none
        ' it stays -1 and the sub exits.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected = True Then selectedID = i
        Next
        If selectedID = -1 Then Exit Sub
        ' ListView rows are 0-based while ITEM sections are 1-based.
        selectedID = selectedID + 1
        If MsgBox("Are you sure you wish to delete action #" & selectedID, vbCritical + vbYesNo, Nothing) = vbNo Then Exit Sub
        FileAlias = Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini"
        totalCount = ReadINI("ITEMS", "TOTAL-COUNT", FileAlias, "0")
        WriteINI("ITEMS", "TOTAL-COUNT", CStr(totalCount - 1), FileAlias)

        Dim i2 As Integer
        ' oldCount is the deleted item's action count and newCount the last item's; the gap takes
        ' the last item's count, then newCount is raised to the larger so the loops touch every
        ' action key either section had. Example: 4 deleted actions and 2 last ones give
        ' ACTIONS-COUNT 2, and the loop runs 1..4, copying empty values into actions 3 and 4.
        oldCount = ReadINI("ITEM" & selectedID, "ACTIONS-COUNT", FileAlias, "0")
        Dim newCount As Integer = ReadINI("ITEM" & totalCount, "ACTIONS-COUNT", FileAlias, "0")
        WriteINI("ITEM" & selectedID, "ACTIONS-COUNT", newCount.ToString, FileAlias)
        If oldCount > newCount Then newCount = oldCount
        ' Reads use an empty default, so keys missing in the last section are written as empty
        ' strings in the target.
        If selectedID <> totalCount Then
            WriteINI("ITEM" & selectedID, "ENG-TITLE", ReadINI("ITEM" & totalCount, "ENG-TITLE", FileAlias, ""), FileAlias)
            WriteINI("ITEM" & selectedID, "SELECTED-BY-DEFAULT", ReadINI("ITEM" & totalCount, "SELECTED-BY-DEFAULT", FileAlias, ""), FileAlias)
            WriteINI("ITEM" & selectedID, "REQUIRE-ADMIN", ReadINI("ITEM" & totalCount, "REQUIRE-ADMIN", FileAlias, ""), FileAlias)
            If newCount > 0 Then
                For i2 = 1 To newCount
                    WriteINI("ITEM" & selectedID, "ACTION-" & i2 & "-DO", ReadINI("ITEM" & totalCount, "ACTION-" & i2 & "-DO", FileAlias, ""), FileAlias)
                    WriteINI("ITEM" & selectedID, "ACTION-" & i2 & "-PARAM1", ReadINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM1", FileAlias, ""), FileAlias)
                    WriteINI("ITEM" & selectedID, "ACTION-" & i2 & "-PARAM2", ReadINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM2", FileAlias, ""), FileAlias)
                    WriteINI("ITEM" & selectedID, "ACTION-" & i2 & "-PARAM3", ReadINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM3", FileAlias, ""), FileAlias)
                    WriteINI("ITEM" & selectedID, "ACTION-" & i2 & "-PARAM4", ReadINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM4", FileAlias, ""), FileAlias)
                    WriteINI("ITEM" & selectedID, "ACTION-" & i2 & "-PARAM5", ReadINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM5", FileAlias, ""), FileAlias)

                    ' Each action slot of the last section is blanked right after it is copied, so
                    ' that section no longer holds the moved actions.
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-DO", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM1", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM2", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM3", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM4", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM5", "", FileAlias)
                Next
            End If
        Else
            ' Deleting the last item needs no move; its keys are simply blanked, including the
            ' ACTIONS-COUNT written a few lines above.
            WriteINI("ITEM" & totalCount, "ENG-TITLE", "", FileAlias)
            WriteINI("ITEM" & totalCount, "SELECTED-BY-DEFAULT", "", FileAlias)
            WriteINI("ITEM" & totalCount, "REQUIRE-ADMIN", "", FileAlias)
            WriteINI("ITEM" & totalCount, "ACTIONS-COUNT", "", FileAlias)
            If newCount > 0 Then
                For i2 = 1 To newCount
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-DO", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM1", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM2", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM3", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM4", "", FileAlias)
                    WriteINI("ITEM" & totalCount, "ACTION-" & i2 & "-PARAM5", "", FileAlias)
                Next
            End If
        End If

        load_items()
    End Sub

    ''' <summary>
    ''' Fills the item panel for item itemID.Text: the two checkboxes from the item flags, itemList
    ''' with entries "# 1" to "# n", then opens action 1.
    ''' </summary>
    Private Sub load_items2list()
        ' SELECTED-BY-DEFAULT is stored inverted: an empty or missing value means checked,
        ' matching Button10_Click, which writes "" for checked and "NO" for unchecked.
        If Len(ReadINI("ITEM" & itemID.Text, "SELECTED-BY-DEFAULT", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")) = 0 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' Only the exact value "YES" checks the admin box; any other value or a missing key leaves
        ' it unchecked.
        If ReadINI("ITEM" & itemID.Text, "REQUIRE-ADMIN", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "") = "YES" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        Dim actionsCount As Integer
        Dim i As Integer
        ' A missing ACTIONS-COUNT reads as "0", leaving the list empty and no action loaded.
        actionsCount = Int(ReadINI("ITEM" & itemID.Text, "ACTIONS-COUNT", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "0"))
        itemList.Items.Clear()
        If actionsCount > 0 Then
            For i = 1 To actionsCount
                itemList.Items.Add("# " & i)
            Next
        End If
        If actionsCount > 0 Then
            ' Setting SelectedIndex does not raise MouseClick, so action 1 is loaded explicitly
            ' before it is highlighted.
            moseClickOnItemList(1)
            itemList.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        TextBox9.Visible = False
        Button17.Visible = False
        moveObject(editPlugin)
        load_items()
    End Sub

    ''' <summary>
    ''' Appends a new action to the current item: count 3 becomes ACTIONS-COUNT 4 with ACTION-4-DO
    ''' set to NOTHING; no PARAM keys are written for it.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim newActionID As Integer
        newActionID = Int(ReadINI("ITEM" & itemID.Text, "ACTIONS-COUNT", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "0")) + 1
        WriteINI("ITEM" & itemID.Text, "ACTIONS-COUNT", newActionID.ToString, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        WriteINI("ITEM" & itemID.Text, "ACTION-" & newActionID.ToString & "-DO", "NOTHING", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")

        ' The type is cleared before the list is reloaded, as a double click on an item does, so
        ' the reload reopens action 1 whole and unchanged, and a save keeps its type.
        ComboBox1.Text = ""
        refreshHelper()

        load_items2list()
    End Sub

    ''' <summary>
    ''' Loads action selectedActionID of the current item into the editor controls, using an empty
    ''' default for any missing key.
    ''' </summary>
    Private Sub moseClickOnItemList(ByVal selectedActionID As Integer)
        ' The number is stored as label text because the later key names and Button10_Click both
        ' read actionID.Text.
        actionID.Text = selectedActionID
        ComboBox1.Text = ReadINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-DO", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")
        param1.Text = ReadINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM1", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")
        param2.Text = ReadINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM2", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")
        param3.Text = ReadINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM3", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")
        param4.Text = ReadINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM4", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")
        param5.Text = ReadINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM5", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini", "")

        ' Called after ComboBox1.Text is set so the visible boxes and captions match the loaded
        ' action type.
        refreshHelper()

        ' The text assignments above raise the TextChanged handlers, which set parametersChanged,
        ' so the reset must come last or a freshly loaded action would blink as unsaved.
        parametersChanged = False
        Button10.BackColor = Color.DarkOliveGreen
    End Sub

    ''' <summary>
    ''' SelectedIndex is 0-based and action numbers are 1-based.
    ''' </summary>
    Private Sub itemList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles itemList.MouseClick
        moseClickOnItemList(itemList.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Saves the item flags and only the action currently shown; other actions of the item are not
    ''' touched.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        parametersChanged = False
        Button10.BackColor = Color.DarkOliveGreen
        ' Checked is written as "" and unchecked as "NO", the inverted form load_items2list reads
        ' back.
        If CheckBox1.Checked Then
            WriteINI("ITEM" & itemID.Text, "SELECTED-BY-DEFAULT", "", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        Else
            WriteINI("ITEM" & itemID.Text, "SELECTED-BY-DEFAULT", "NO", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        End If
        If CheckBox3.Checked Then
            WriteINI("ITEM" & itemID.Text, "REQUIRE-ADMIN", "YES", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        Else
            WriteINI("ITEM" & itemID.Text, "REQUIRE-ADMIN", "", Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        End If

        ' Whatever text ComboBox1 holds is stored as the action type, including "" or "-".
        WriteINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-DO", ComboBox1.Text, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        WriteINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM1", param1.Text, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        WriteINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM2", param2.Text, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        WriteINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM3", param3.Text, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        WriteINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM4", param4.Text, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")
        WriteINI("ITEM" & itemID.Text, "ACTION-" & actionID.Text & "-PARAM5", param5.Text, Application.StartupPath & "\Plugins\" & selectedItem.Text & ".ini")

        load_items()
    End Sub

    ''' <summary>
    ''' A type change relabels the boxes and counts as an unsaved edit.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        refreshHelper()
        parametersChanged = True
    End Sub

    ''' <summary>
    ''' Clears both output controls, shows the results panel and runs processPlugin on the current
    ''' item with doDelete False, in the foreground, with group 0, no callback and 0 for
    ''' howCloseRunningApps_0ask1close2skip, then beeps.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        executionResults.Text = ""
        executionErrors.Text = ""
        moveObject(executionResultsPanel)
        ' Declared without New and filled field by field, so taskEnviroment is a value type and
        ' every field the call reads is assigned here.
        Dim task As taskEnviroment
        task.doDelete = False
        task.ListBox_OK = executionResults
        task.ListBox_ERR = executionErrors
        task.pluginFileName = selectedItem.Text & ".ini"
        task.pluginItemID = itemID.Text
        task.expressCalcLabelName = "expressCalc"
        task.expressCalcLabelOnObject = executionResultsPanel
        task.runInBackground = False
        task.groupID = 0
        task.groupCallBackSub = Nothing
        task.howCloseRunningApps_0ask1close2skip = 0
        processPlugin(task)
        Beep()
    End Sub

    ''' <summary>
    ''' Forwards each tick to expressCalcTimerTick with this form.
    ''' </summary>
    Private Sub ExpressCalcTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpressCalcTimer.Tick
        expressCalcTimerTick(Me)
    End Sub

    ''' <summary>
    ''' Same run as Button15_Click but with doDelete True; answering No returns before any output is
    ''' cleared.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If MsgBox("Delete? Really?", vbQuestion + vbYesNo + vbCritical, "DELETE?") = vbNo Then Exit Sub
        executionResults.Text = ""
        executionErrors.Text = ""
        moveObject(executionResultsPanel)
        Dim task As taskEnviroment
        task.doDelete = True
        task.ListBox_OK = executionResults
        task.ListBox_ERR = executionErrors
        task.pluginFileName = selectedItem.Text & ".ini"
        task.pluginItemID = itemID.Text
        task.expressCalcLabelName = "expressCalc"
        task.expressCalcLabelOnObject = executionResultsPanel
        task.runInBackground = False
        task.groupID = 0
        task.groupCallBackSub = Nothing
        task.howCloseRunningApps_0ask1close2skip = 0
        processPlugin(task)
        Beep()
    End Sub

    ''' <summary>
    ''' Shows each % placeholder with the path it stands for on this machine, taken from special
    ''' folders, environment variables and the get...profile helpers.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Built from LocalApplicationData plus "\..\LocalLow", without normalising the ".." part.
        Dim localLowLine As String = "%LOCLOW% (Win6+ only) - " & Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\..\LocalLow" & Chr(13) & Chr(10)
        ' For %T% the last character of GetTempPath, its trailing backslash, is cut off, so
        ' "C:\Temp\" shows as "C:\Temp"; %WD% keeps only the first character of windir, so
        ' "C:\Windows" shows "C".
        MsgBox("%D% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) & Chr(13) & Chr(10) & "%A% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) _
        & Chr(13) & Chr(10) & "%L% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & Chr(13) & Chr(10) & "%T% - " & Mid(System.IO.Path.GetTempPath(), 1, Len(System.IO.Path.GetTempPath()) - 1) _
        & Chr(13) & Chr(10) & "%R% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.Recent) & Chr(13) & Chr(10) & "%I% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.InternetCache) & Chr(13) & Chr(10) & "%PD% - " _
        & Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & Chr(13) & Chr(10) & "%C% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.Cookies) & Chr(13) & Chr(10) & "%PF% - " _
        & Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles) & Chr(13) & Chr(10) & "%FF% - " _
        & getFFprofile() & Chr(13) & Chr(10) & "%CF% - " _
        & getCFprofile() & Chr(13) & Chr(10) & "%CHROME% - " _
        & getCHROMEprofile() & Chr(13) & Chr(10) & "%UCB% - " _
        & getUCBprofile() & Chr(13) & Chr(10) & "%VIVALDI% - " _
        & getVIVALDIprofile() & Chr(13) & Chr(10) & "%CHROMODO% - " _
        & getCHROMODOprofile() & Chr(13) & Chr(10) & "%IRON% - " _
        & getIRONprofile() & Chr(13) & Chr(10) & "%ICED% - " _
        & getIDprofile() & Chr(13) & Chr(10) & "%MEDGE% - " _
        & getEDGEprofile() & Chr(13) & Chr(10) & "%IN% - Installation folder" & Chr(13) & Chr(10) & "%U% - " & Environment.GetEnvironmentVariable("UserProfile") & Chr(13) & Chr(10) & "%W% - " & Environment.GetEnvironmentVariable("windir") _
        & Chr(13) & Chr(10) & "%WD% - " & Mid(Environment.GetEnvironmentVariable("windir"), 1, 1) & Chr(13) & Chr(10) & "%AL% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) &
        Chr(13) & Chr(10) & "%DOCS% - " & Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) &
        Chr(13) & Chr(10) & localLowLine, MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Passes the item editor panel to moveObject.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        moveObject(itemEditor)
    End Sub

    ''' <summary>
    ''' Programmatic text changes land here too, which is why moseClickOnItemList clears the flag
    ''' after filling the boxes.
    ''' </summary>
    Private Sub param1_TextChanged(sender As Object, e As EventArgs) Handles param1.TextChanged
        parametersChanged = True
    End Sub

    Private Sub param2_TextChanged(sender As Object, e As EventArgs) Handles param2.TextChanged
        parametersChanged = True
    End Sub

    Private Sub param3_TextChanged(sender As Object, e As EventArgs) Handles param3.TextChanged
        parametersChanged = True
    End Sub

    Private Sub param4_TextChanged(sender As Object, e As EventArgs) Handles param4.TextChanged
        parametersChanged = True
    End Sub

    Private Sub param5_TextChanged(sender As Object, e As EventArgs) Handles param5.TextChanged
        parametersChanged = True
    End Sub

    ''' <summary>
    ''' While changes are unsaved, each tick swaps Button10 between DarkOliveGreen and White; once
    ''' the flag is cleared the colour is left as is, so the code that clears it also sets
    ''' DarkOliveGreen.
    ''' </summary>
    Private Sub ParamsChangedBlink_Tick(sender As Object, e As EventArgs) Handles ParamsChangedBlink.Tick
        If parametersChanged = False Then Exit Sub
        If Button10.BackColor = Color.DarkOliveGreen Then
            Button10.BackColor = Color.White
        Else
            Button10.BackColor = Color.DarkOliveGreen
        End If
    End Sub

    ''' <summary>
    ''' load_items2list setting Checked also fires this; the flag is cleared again only when that
    ''' load goes on to open action 1.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        parametersChanged = True
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        parametersChanged = True
    End Sub

    ''' <summary>
    ''' Hides all five boxes and their labels, then shows and captions the ones the current type
    ''' uses; the checks are separate Ifs and each matches one exact string, so any type with no
    ''' branch shows no boxes.
    ''' </summary>
    Private Sub refreshHelper()
        param1.Visible = False
        param2.Visible = False
        param3.Visible = False
        param4.Visible = False
        param5.Visible = False
        param1i.Visible = False
        param2i.Visible = False
        param3i.Visible = False
        param4i.Visible = False
        param5i.Visible = False
        ' An empty type also hides the combo box itself and stops before any branch.
        If ComboBox1.Text = "" Then
            ComboBox1.Visible = False
            Exit Sub
        End If
        ComboBox1.Visible = True

        ' NOTHING takes no parameters, so every box stays hidden.
        If ComboBox1.Text = "NOTHING" Then
        End If

        If ComboBox1.Text = "SPECIAL ACTION" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Hard-coded name of spacial action"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Additional parameters line 1"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Additional parameters line 2"
        End If

        If ComboBox1.Text = "DELETE FILE" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path to file"
        End If

        If ComboBox1.Text = "CLEAN FILE SECTION" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path to file"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Start line (will be removed)"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "End line (will be removed)"
        End If

        If ComboBox1.Text = "CLEAN FILE LINE" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path to file"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Remove all lines which contain this string(s) array | supported"
        End If

        If ComboBox1.Text = "DELETE REGISTRY PAIR" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path in the registry"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Key"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Only if key contains the following"
        End If

        If ComboBox1.Text = "DELETE REGISTRY FOLDER" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path in the registry"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Only if key contains the following"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Delete folder with all contents (YES or empty)"
        End If

        If ComboBox1.Text = "DELETE REGISTRY FOLDER 2" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path in the registry"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Process only if KEY does NOT contain"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Process only if VALUE does NOT contain"
        End If

        If ComboBox1.Text = "DELETE REGISTRY TREE" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path in the registry"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Only if key contains the following"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Delete folder with all contents (YES or empty)"
        End If

        If ComboBox1.Text = "DELETE FOLDER ONE" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path to folder"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Search template like * or *.txt"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Except files which contain the following (separated by |)"
        End If

        If ComboBox1.Text = "DELETE FOLDER RECURSIVE" Then
            param1.Visible = True
            param1i.Visible = True
            param1i.Text = "Path to folder"

            param2.Visible = True
            param2i.Visible = True
            param2i.Text = "Search template like * or *.txt"

            param3.Visible = True
            param3i.Visible = True
            param3i.Text = "Except files which contain the following (separated by |)"
        End If

    End Sub

    ''' <summary>
    ''' Fills the type list with the exact strings that refreshHelper compares and that
    ''' Button10_Click stores as ACTION-&lt;k&gt;-DO; the "-" entries are ordinary items, and
    ''' choosing one shows no boxes.
    ''' </summary>
    Private Sub putActions2combo()
        ComboBox1.Items.Add("NOTHING")
        ComboBox1.Items.Add("-")
        ComboBox1.Items.Add("SPECIAL ACTION")
        ComboBox1.Items.Add("-")
        ComboBox1.Items.Add("DELETE FILE")
        ComboBox1.Items.Add("CLEAN FILE SECTION")
        ComboBox1.Items.Add("CLEAN FILE LINE")
        ComboBox1.Items.Add("-")
        ComboBox1.Items.Add("DELETE FOLDER ONE")
        ComboBox1.Items.Add("DELETE FOLDER RECURSIVE")
        ComboBox1.Items.Add("-")
        ComboBox1.Items.Add("DELETE REGISTRY PAIR")
        ComboBox1.Items.Add("DELETE REGISTRY FOLDER")
        ComboBox1.Items.Add("DELETE REGISTRY FOLDER 2")
        ComboBox1.Items.Add("DELETE REGISTRY TREE")
        ' Choosing this empty entry raises SelectedIndexChanged, and refreshHelper then hides the
        ' combo box.
        ComboBox1.Items.Add("")
    End Sub

End Class
