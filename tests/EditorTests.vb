Imports System.IO
Imports System.IO.Packaging

''' <summary>
''' The Plugin editor, through its own handlers; where a file dialog blocks, the step behind
''' it.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' The shared English item titles in the program folder. Tests that add titles save its text
    ''' first and write it back in Finally.
    ''' </summary>
    Private ReadOnly englishItems As String = Application.StartupPath & "/Languages/en-items.ini"

    Private Function Plugin(ByVal name As String) As String
        Return Application.StartupPath & "\Plugins\" & name & ".ini"
    End Function

    ''' <summary>
    ''' The editor started on two plugins, the first one finished.
    ''' </summary>
    Private Function StartedEditor() As Plugin_Editor
        Fresh()
        ' Set to the program folder before the editor starts; the new-plugin test later moves it
        ' to where a file dialog would leave it.
        Environment.CurrentDirectory = Application.StartupPath
        MakePlugin("T_Ed1", "[GENERAL]", "TITLE=Edit One", "VERSION2SHOW=2", "FINISHED=YES")
        MakePlugin("T_Ed2", "[GENERAL]", "TITLE=Edit Two", "VERSION2SHOW=5")
        Dim e As Plugin_Editor = startForm("editor")
        e.Show()
        ' Pump waits on the condition; the editor counts as started once its editorStart button is
        ' disabled.
        Assert.True(Pump(Function() Not e.editorStart.Enabled))
        Return e
    End Function

    Private Function Listed(ByVal e As Plugin_Editor, ByVal name As String) As ListViewItem
        ' Returns Nothing when no row shows that file name, which lets the tests check that a
        ' plugin has appeared in the list.
        Return e.pluginListView.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = name & ".ini")
    End Function

    ''' <summary>
    ''' Selects a plugin in the list and opens it, as a double click does.
    ''' </summary>
    Private Sub OpenPlugin(ByVal e As Plugin_Editor, ByVal name As String)
        Listed(e, name).Selected = True
        Assert.Equal(name, e.selectedItem.Text)
        ' The private handler is called directly, with a two-click MouseEventArgs, in place of a
        ' real double click.
        CallPrivate(e, "pluginListView_MouseDoubleClick", e.pluginListView, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' A Left of 0 is what these tests take as "this panel is on view", here and for
        ' AddNewPlugin, itemEditor and executionResultsPanel.
        Assert.Equal(0, e.editPlugin.Left)
    End Sub

    <Fact>
    Public Sub ListGroupsFiltersAndShowsACustomColumn()
        OnUi(Sub()
                 Using e As Plugin_Editor = StartedEditor()
                     ' Rows are grouped by the plugin's FINISHED flag.
                     Assert.Equal("Finished", Listed(e, "T_Ed1").Group.Header)
                     Assert.Equal("Not yet finished", Listed(e, "T_Ed2").Group.Header)
                     ' The second column joins TITLE and VERSION2SHOW with a space.
                     Assert.Equal("Edit Two 5", Listed(e, "T_Ed2").SubItems(1).Text)

                     e.TextBox14.Text = "GENERAL"
                     e.TextBox15.Text = "VERSION2SHOW"
                     ' Button21 adds a third column holding the value of the section and key typed
                     ' into TextBox14 and TextBox15.
                     e.Button21.PerformClick()
                     Assert.Equal("2", Listed(e, "T_Ed1").SubItems(2).Text)

                     ' Typing into TextBox10 filters the list at once, leaving only the matching
                     ' row. Button20 clears the filter, and the list again has more than the two
                     ' test plugins.
                     e.TextBox10.Text = "T_Ed2"
                     Assert.Equal(1, e.pluginListView.Items.Count)
                     e.Button20.PerformClick()
                     Assert.True(e.pluginListView.Items.Count > 2)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub NewPluginFromAnExeAndDuplicateForANewVersion()
        OnUi(Sub()
                 Using e As Plugin_Editor = StartedEditor()
                     Dim exe As String = TempFolder() & "/Ed.exe"
                     File.Copy(Application.StartupPath & "/wipe.exe", exe)
                     ' Button1 opens the new-plugin panel.
                     e.Button1.PerformClick()
                     Assert.Equal(0, e.AddNewPlugin.Left)
                     ' Button4's file dialog leaves the exe and its icon here.
                     e.Label27.Text = exe
                     e.PictureBox5.Image = System.Drawing.Icon.ExtractAssociatedIcon(exe).ToBitmap()
                     e.TextBox1.Text = "T_New"
                     e.TextBox2.Text = "New App"
                     e.TextBox3.Text = "3"
                     e.TextBox19.Text = "http://localhost/new"
                     ' On Windows the file dialog leaves the current folder where the exe was picked.
                     Environment.CurrentDirectory = Path.GetDirectoryName(exe)
                     ' Button2 writes the plugin from the panel. EXE-NAME takes only the exe's
                     ' file name, INSTALL-KEY is the title with "|UninstallString", VERSION starts
                     ' from the exe's file version, and the icon is saved as a png beside the
                     ' plugin.
                     e.Button2.PerformClick()
                     Assert.Equal("Ed.exe", ReadINI("DETECTION", "EXE-NAME", Plugin("T_New")))
                     Assert.Equal("New App|UninstallString", ReadINI("DETECTION", "INSTALL-KEY", Plugin("T_New")))
                     Assert.StartsWith("1.0.0", ReadINI("DETECTION", "VERSION", Plugin("T_New")))
                     Assert.True(File.Exists(PluginsFolder & "/T_New.png"))
                     Assert.NotNull(Listed(e, "T_New"))

                     Listed(e, "T_New").Selected = True
                     ' The dialogs Button8 opens are answered in turn with Yes, "4" and "T_New4".
                     ' The copy takes 4 for both VERSION2SHOW and VERSION, keeps the title, and
                     ' gets its own png.
                     Using answers As New DialogAnswerer(DialogResult.Yes, "4", "T_New4")
                         CallPrivate(e, "Button8_Click", e.Button8, EventArgs.Empty)
                     End Using
                     Assert.Equal("4", ReadINI("GENERAL", "VERSION2SHOW", Plugin("T_New4")))
                     Assert.Equal("4", ReadINI("DETECTION", "VERSION", Plugin("T_New4")))
                     Assert.Equal("New App", ReadINI("GENERAL", "TITLE", Plugin("T_New4")))
                     Assert.True(File.Exists(PluginsFolder & "/T_New4.png"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub GeneralInformationDetectionAndFinishedFlagAreSaved()
        OnUi(Sub()
                 Using e As Plugin_Editor = StartedEditor()
                     OpenPlugin(e, "T_Ed2")
                     ' Button12 loads the general panel from the opened plugin, and Button13
                     ' writes TITLE and CLOSEEXE back.
                     e.Button12.PerformClick()
                     Assert.Equal("Edit Two", e.TextBox7.Text)
                     e.TextBox7.Text = "Edited"
                     e.TextBox12.Text = "edit.exe"
                     e.Button13.PerformClick()
                     Assert.Equal("Edited", ReadINI("GENERAL", "TITLE", Plugin("T_Ed2")))
                     Assert.Equal("edit.exe", ReadINI("GENERAL", "CLOSEEXE", Plugin("T_Ed2")))

                     e.Button6.PerformClick()
                     e.TextBox11.Text = OsVersion()
                     Using answers As New DialogAnswerer(DialogResult.No)
                         ' Button7 saves the detection fields and then reports the detection
                         ' result in a message, which is answered with No.
                         e.Button7.PerformClick()
                         Assert.Contains("Is soft installed? " & vbCrLf & "True", answers.Texts(0))
                     End Using
                     Assert.Equal(OsVersion(), ReadINI("DETECTION", "ALWAYS-INSTALLED-ON", Plugin("T_Ed2")))

                     e.CheckBox2.Checked = True
                     ' Setting FINISHED moves the row to the Finished group at once.
                     e.Button5.PerformClick()
                     Assert.Equal("YES", ReadINI("GENERAL", "FINISHED", Plugin("T_Ed2")))
                     Assert.Equal("Finished", Listed(e, "T_Ed2").Group.Header)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ItemsAreAddedRenamedFlaggedAndDeleted()
        OnUi(Sub()
                 Dim shipped As String = File.ReadAllText(englishItems)
                 Try
                     Using e As Plugin_Editor = StartedEditor()
                         OpenPlugin(e, "T_Ed1")
                         For i As Integer = 1 To 3
                             ' Each click adds one item titled "No name n". Adding alone does not
                             ' put the title into en-items.ini.
                             e.Button9.PerformClick()
                         Next
                         Assert.Equal(3, e.ListView1.Items.Count)
                         Assert.Equal("", ReadINI("ITEMS", "NO NAME 1", englishItems))

                         e.ListView1.Items(0).Selected = True
                         ' A single click loads the selected item's title into TextBox9. Button17
                         ' then writes ENG-TITLE and adds the title to en-items.ini under its
                         ' upper-case form.
                         CallPrivate(e, "ListView1_MouseClick", e.ListView1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                         Assert.Equal("No name 1", e.TextBox9.Text)
                         e.TextBox9.Text = "T History"
                         e.Button17.PerformClick()
                         Assert.Equal("T History", ReadINI("ITEM1", "ENG-TITLE", Plugin("T_Ed1")))
                         Assert.Equal("T History", ReadINI("ITEMS", "T HISTORY", englishItems))

                         e.ListView1.Items(0).Selected = False
                         e.ListView1.Items(2).Selected = True
                         CallPrivate(e, "ListView1_MouseDoubleClick", e.ListView1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                         Assert.Equal(0, e.itemEditor.Left)
                         ' In the item editor, an unchecked CheckBox1 saves SELECTED-BY-DEFAULT=NO
                         ' and a checked CheckBox3 saves REQUIRE-ADMIN=YES.
                         e.CheckBox1.Checked = False
                         e.CheckBox3.Checked = True
                         e.Button10.PerformClick()
                         Assert.Equal("NO", ReadINI("ITEM3", "SELECTED-BY-DEFAULT", Plugin("T_Ed1")))
                         Assert.Equal("YES", ReadINI("ITEM3", "REQUIRE-ADMIN", Plugin("T_Ed1")))
                         e.Button11.PerformClick()

                         For Each row As ListViewItem In e.ListView1.Items
                             ' Leaves only the first row selected, clearing any earlier selection.
                             row.Selected = row.Index = 0
                         Next
                         Using answers As New DialogAnswerer(DialogResult.Yes)
                             CallPrivate(e, "Button25_Click", e.Button25, EventArgs.Empty)
                         End Using
                         Assert.Equal("2", ReadINI("ITEMS", "TOTAL-COUNT", Plugin("T_Ed1")))
                         ' After item 1 is deleted, the test expects the last item, No name 3 with
                         ' its REQUIRE-ADMIN flag, in slot 1, and the count to drop to 2.
                         Assert.Equal("No name 3", ReadINI("ITEM1", "ENG-TITLE", Plugin("T_Ed1")))
                         Assert.Equal("YES", ReadINI("ITEM1", "REQUIRE-ADMIN", Plugin("T_Ed1")))
                         Assert.Equal(2, e.ListView1.Items.Count)
                     End Using
                 Finally
                     File.WriteAllText(englishItems, shipped)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Opens the action editor on item 1 of T_Ed1, which deletes the file given.
    ''' </summary>
    Private Sub EditAction(ByVal e As Plugin_Editor, ByVal file As String)
        OpenPlugin(e, "T_Ed1")
        ' Adds the item that the action belongs to.
        e.Button9.PerformClick()
        e.ListView1.Items(0).Selected = True
        CallPrivate(e, "ListView1_MouseDoubleClick", e.ListView1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' Button14 adds action "# 1" and already writes ACTION-1-DO=NOTHING to the plugin.
        e.Button14.PerformClick()
        Assert.Equal({"# 1"}, e.itemList.Items.Cast(Of String).ToArray())
        Assert.Equal("NOTHING", ReadINI("ITEM1", "ACTION-1-DO", Plugin("T_Ed1")))
        e.itemList.SelectedIndex = 0
        CallPrivate(e, "itemList_MouseClick", e.itemList, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' Choosing the action type relabels the parameter fields; DELETE FILE needs one path, so
        ' param2 is hidden.
        e.ComboBox1.SelectedItem = "DELETE FILE"
        Assert.Equal("Path to file", e.param1i.Text)
        Assert.False(e.param2.Visible)
        e.param1.Text = file
        e.Button10.PerformClick()
    End Sub

    <Fact>
    Public Sub ActionsAreEditedAndPlaceholdersListed()
        OnUi(Sub()
                 Using e As Plugin_Editor = StartedEditor()
                     EditAction(e, "%T%\gone.txt")
                     ' Type and path are stored as entered, with the %T% placeholder left
                     ' unexpanded.
                     Assert.Equal("DELETE FILE", ReadINI("ITEM1", "ACTION-1-DO", Plugin("T_Ed1")))
                     Assert.Equal("%T%\gone.txt", ReadINI("ITEM1", "ACTION-1-PARAM1", Plugin("T_Ed1")))
                     ' A save right after adding a second action keeps the first one's type.
                     e.Button14.PerformClick()
                     e.Button10.PerformClick()
                     Assert.Equal("DELETE FILE", ReadINI("ITEM1", "ACTION-1-DO", Plugin("T_Ed1")))
                     Assert.Equal("NOTHING", ReadINI("ITEM1", "ACTION-2-DO", Plugin("T_Ed1")))
                     Using answers As New DialogAnswerer(DialogResult.OK)
                         ' Button16 lists each placeholder with what it stands for; %T% shows the
                         ' temp path without its trailing slash.
                         e.Button16.PerformClick()
                         Assert.Contains("%T% - " & Path.GetTempPath().TrimEnd("/"c), answers.Texts(0))
                         Assert.Contains("%IN% - Installation folder", answers.Texts(0))
                     End Using
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ItemTestReadsThenCleans()
        OnUi(Sub()
                 Using e As Plugin_Editor = StartedEditor()
                     Dim d As String = TempFolder()
                     File.WriteAllText(d & "/a.txt", "12345")
                     EditAction(e, d & "\a.txt")
                     ' Button15 runs the item as a test, listing what it would touch without
                     ' deleting anything.
                     e.Button15.PerformClick()
                     Assert.Equal(0, e.executionResultsPanel.Left)
                     Assert.Contains("a.txt", e.executionResults.Text)
                     ' The figure in expressCalc is the size of the five-byte file; Pump waits for
                     ' it, as it may arrive after the click returns.
                     Assert.True(Pump(Function() e.expressCalc.Text = "5"))
                     Assert.True(File.Exists(d & "/a.txt"))

                     e.Button19.PerformClick()
                     Using answers As New DialogAnswerer(DialogResult.Yes)
                         ' Button18 cleans for real once its question is answered Yes: the file
                         ' goes, and the error box stays empty.
                         e.Button18.PerformClick()
                     End Using
                     Assert.False(File.Exists(d & "/a.txt"))
                     Assert.Contains("a.txt", e.executionResults.Text)
                     Assert.Equal("", e.executionErrors.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ZipAnalyseAndEnglishTitles()
        OnUi(Sub()
                 Dim shipped As String = File.ReadAllText(englishItems)
                 Try
                     Using e As Plugin_Editor = StartedEditor()
                         MakeInstalledPlugin("T_Ed3", "Edit Three", "NOTHING")
                         Using answers As New DialogAnswerer(DialogResult.OK)
                             ' Button28 packs the Plugins folder into Plugins.zip. Each part is
                             ' named after its file, so unescaping a part URI and trimming its
                             ' leading "/" gives back the file name.
                             e.Button28.PerformClick()
                         End Using
                         Dim zipped As String()
                         Using zip As Package = Package.Open(Application.StartupPath & "/Plugins.zip", FileMode.Open, FileAccess.Read)
                             zipped = zip.GetParts().Select(Function(p) Uri.UnescapeDataString(p.Uri.ToString).TrimStart("/"c)).ToArray()
                         End Using
                         Dim files As String() = Directory.GetFiles(PluginsFolder).Select(Function(f) Path.GetFileName(f)).ToArray()
                         Assert.Equal(files.OrderBy(Function(f) f), zipped.OrderBy(Function(f) f))

                         Using answers As New DialogAnswerer(DialogResult.OK)
                             ' Button24 runs detection, reports "result: True" for the newly
                             ' installed T_Ed3, and records it in installed.ini.
                             e.Button24.PerformClick()
                             Assert.Contains("result: True", answers.Texts(0))
                         End Using
                         Assert.Contains("T_Ed3.ini", File.ReadAllText(appSettsFolder & "\installed.ini"))

                         Using answers As New DialogAnswerer(DialogResult.Yes)
                             ' Button23 adds the English titles of the plugins' items to
                             ' en-items.ini, keyed in upper case.
                             e.Button23.PerformClick()
                         End Using
                         Assert.Equal("Item of Edit Three", ReadINI("ITEMS", "ITEM OF EDIT THREE", englishItems))

                         ' Button26's dialogs are answered with Yes, "of edit three" and "Edit
                         ' Three history". The test expects item 1's English title to become the
                         ' whole second answer.
                         Using answers As New DialogAnswerer(DialogResult.Yes, "of edit three", "Edit Three history")
                             e.Button26.PerformClick()
                         End Using
                         Assert.Equal("Edit Three history", ReadINI("ITEM1", "ENG-TITLE", Plugin("T_Ed3")))
                     End Using
                 Finally
                     File.WriteAllText(englishItems, shipped)
                 End Try
             End Sub)
    End Sub

End Class
