Imports System.IO

''' <summary>
''' The tray agent: its menu, its actions and their alerts, and the new-programs check.
''' </summary>
Public Class TrayTests

    ''' <summary>
    ''' The tray agent started by wipe.exe's start, with one detected program whose checked item holds
    ''' a 5-byte file.
    ''' </summary>
    Private Function StartedTray(ByRef folder As String) As Tray
        ' folder is ByRef so the caller learns where the 5-byte file lies. Fresh first clears
        ' settings and every T_ plugin.
        Fresh()
        folder = TempFolder()
        File.WriteAllText(folder & "/a.txt", "12345")
        MakeInstalledPlugin("T_Tray", "Tray", "DELETE FILE;" & folder & "\a.txt")
        analyze_installed_progs(False, New Label, New ProgressBar)
        ' Pump waits until the tray has built its context menu.
        Dim t As Tray = startForm("tray")
        t.Show()
        Assert.True(Pump(Function() t.ContextMenuStrip1.Items.Count > 0))
        Return t
    End Function

    Private Function Alerts(ByVal t As Tray) As String()
        Dim texts As New List(Of String)
        ' messageDb is read by reflection as an array of entries with public fields title and
        ' mess, joined as "title / mess" for comparison.
        For Each m As Object In CType(GetPrivate(t, "messageDb"), Array)
            texts.Add(m.GetType().GetField("title").GetValue(m) & " / " & m.GetType().GetField("mess").GetValue(m))
        Next
        Return texts.ToArray()
    End Function

    Private Function Texts(ByVal items As ToolStripItemCollection) As String()
        Return items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub MenuListsDetectedProgramsAndTheirCheckedItems()
        OnUi(Sub()
                 Dim d As String = Nothing
                 saveSet("SETTINGS", "SHOW-ESTIMATED-TRACKS", "YES")
                 Using t As Tray = StartedTray(d)
                     Dim top As String() = Texts(t.ContextMenuStrip1.Items)
                     Assert.Contains(getTranslation("35"), top)
                     Assert.Contains(getTranslation("36"), top)
                     ' The program entry is found by its plugin TITLE. Its item is found by Tag,
                     ' which joins "delete", the plugin file name and the item number.
                     Dim program As ToolStripMenuItem = t.ContextMenuStrip1.Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Tray")
                     Dim item As ToolStripItem = program.DropDownItems.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = "deleteT_Tray.ini1")
                     ' The item text is translation 32 followed by the ENG-TITLE in lower case, so
                     ' "Item of Tray" shows as "item of tray".
                     Assert.Equal(getTranslation("32") & " item of tray", item.Text)
                     Assert.True(item.Enabled)

                     ' With TRAY-BASIC-MENU the rebuilt menu is expected to drop the program
                     ' entries but keep entry 35.
                     saveSet("SETTINGS", "TRAY-BASIC-MENU", "YES")
                     saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
                     CallPrivate(t, "ReBuildPopupMenu")
                     Assert.DoesNotContain("Tray", Texts(t.ContextMenuStrip1.Items))
                     Assert.Contains(getTranslation("35"), Texts(t.ContextMenuStrip1.Items))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MenuActionsEndInAlertsWithTheirBytes()
        OnUi(Sub()
                 Dim d As String = Nothing
                 Using t As Tray = StartedTray(d)
                     ' The delete runs at once: the file is gone, and the alert has the title "5
                     ' bytes erased" and the text "Tray: item of tray".
                     CallPrivate(t, "menuClick_deleteItem", "deleteT_Tray.ini1")
                     Assert.False(File.Exists(d & "/a.txt"))
                     Assert.Contains("5 bytes erased / Tray: item of tray", Alerts(t))

                     ' A 3-byte file is written again. The calculation is awaited with Pump and
                     ' must leave the file in place.
                     File.WriteAllText(d & "/a.txt", "123")
                     CallPrivate(t, "menuClick_calculateApplicationItems", "calculT_Tray.ini")
                     Assert.True(Pump(Function() Alerts(t).Contains("3 bytes of tracks found / Tracks of Tray")))
                     Assert.True(File.Exists(d & "/a.txt"))

                     CallPrivate(t, "cleanAll")
                     ' cleanAll erases the 3 bytes, and its alert has translation 42 as its text.
                     Assert.True(Pump(Function() Alerts(t).Contains("3 bytes erased / " & getTranslation("42"))))
                     Assert.False(File.Exists(d & "/a.txt"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub MenuShowsTheNewEstimateAfterAnErase()
        OnUi(Sub()
                 Dim d As String = Nothing
                 Using t As Tray = StartedTray(d)
                     saveSet("SETTINGS", "SHOW-ESTIMATED-TRACKS", "YES")
                     CallPrivate(t, "menuClick_deleteItem", "deleteT_Tray.ini1")
                     ' A right click on the icon is expected to refresh the menu, so the item now
                     ' ends with " / " and translation 46.
                     CallPrivate(t, "NotifyIcon1_MouseClick", t.NotifyIcon1, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                     Dim program As ToolStripMenuItem = t.ContextMenuStrip1.Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Tray")
                     Assert.Contains(getTranslation("32") & " item of tray / " & getTranslation("46"), Texts(program.DropDownItems))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub NoProgramRecordedLeavesTheAgentRunningAndItsIconStill()
        OnUi(Sub()
                 Dim d As String = Nothing
                 Using t As Tray = StartedTray(d)
                     ' With RECORDS=0 in installed.ini, the rebuilt menu is expected to hold no
                     ' program but still hold softwareTitle.
                     WriteINI("INFO", "RECORDS", "0", appSettsFolder & "\installed.ini")
                     saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
                     CallPrivate(t, "ReBuildPopupMenu")
                     Assert.DoesNotContain("Tray", Texts(t.ContextMenuStrip1.Items))
                     Assert.Contains(softwareTitle, Texts(t.ContextMenuStrip1.Items))
                     CallPrivate(t, "cleanAll")
                     CallPrivate(t, "recalcALL")
                     ' Cleaning and recalculating with nothing recorded must leave
                     ' trayIconBlinkingTasks at 0, so the icon does not blink.
                     Assert.Equal(0, GetPrivate(t, "trayIconBlinkingTasks"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub NewProgramsCheckAlertsAndRebuildsTheMenu()
        OnUi(Sub()
                 Dim d As String = Nothing
                 Using t As Tray = StartedTray(d)
                     ' A second always-installed plugin appears after the tray started. The check
                     ' is expected to raise the alert with translations 23 and 24, and the rebuild
                     ' adds Second to the menu.
                     MakeInstalledPlugin("T_Tray2", "Second", "NOTHING")
                     CallPrivate(t, "newProgramsDetectorHELPER")
                     Assert.Contains(getTranslation("23") & " / " & getTranslation("24"), Alerts(t))
                     CallPrivate(t, "ReBuildPopupMenu")
                     Assert.Contains("Second", Texts(t.ContextMenuStrip1.Items))
                 End Using
             End Sub)
    End Sub

End Class
