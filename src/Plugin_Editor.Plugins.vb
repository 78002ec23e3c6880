' Lets the user browse, create, duplicate, edit and archive plugin definitions, each stored as an
' .ini and a .png with the same base name in the Plugins folder under the startup path.
' refreshListing fills pluginListView from that folder. Selecting a row puts the base name into
' selectedItem.Text, and most later handlers build the ini path from it before reading or writing
' keys through ReadINI/WriteINI. The editing panels are switched with moveObject, and each Save
' button writes its fields back and returns to a parent panel. A plugin's items are kept as
' sections ITEM1..ITEMn, with ITEMS/TOTAL-COUNT giving n.
Imports System.IO

Partial Public Class Plugin_Editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from scratch. Both the image list and the items are cleared first, so
    ''' repeated calls do not meet image keys or rows that already exist.
    ''' </summary>
    Private Sub refreshListing()
        ImageList4plugins.Images.Clear()
        pluginListView.Items.Clear()

        Dim objDirInfo As New IO.DirectoryInfo(Application.StartupPath + "\Plugins")

        Dim objFilesInfo() As IO.FileInfo = objDirInfo.GetFiles("*.ini", IO.SearchOption.TopDirectoryOnly)

        Dim objFileInfo As IO.FileInfo

        ' Each .ini needs a matching .png beside it, because Image.FromFile throws when the
        ' picture is absent and the rest of the folder is then not listed.
        For Each objFileInfo In objFilesInfo
            ' An empty filter lists every file. Otherwise the else branch runs the same body, but
            ' only for names containing the TextBox10 text; for example, "fire" keeps
            ' "firefox.ini".
            If Len(TextBox10.Text) = 0 Then
                If InStr(objFileInfo.Name, ".ini") > 0 Then
                    ' The picture name comes from the ini name, e.g. "vlc.ini" becomes "vlc.png".
                    Dim pictureName As String = objFileInfo.Name.Replace(".ini", "") + ".png"
                    ' The image is keyed by the ini file name, the same key passed as imageKey to
                    ' Items.Add below.
                    ImageList4plugins.Images.Add(objFileInfo.Name, Image.FromFile(Application.StartupPath + "/Plugins/" + pictureName))

                    Dim lvi1 As ListViewItem

                    lvi1 = pluginListView.Items.Add(objFileInfo.Name, objFileInfo.Name)
                    ' The second column is TITLE and VERSION2SHOW joined by a space, e.g. "VLC
                    ' 3.0".
                    lvi1.SubItems.Add(net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath + "\Plugins\" + objFileInfo.Name, "") + " " + net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath + "\Plugins\" + objFileInfo.Name, ""))
                    ' A third column is added only when both a section (TextBox14) and a key
                    ' (TextBox15) are given, letting any ini value be shown per plugin.
                    ' TextBox15_KeyUp keeps that column's header in step.
                    If Len(TextBox14.Text) > 0 And Len(TextBox15.Text) > 0 Then lvi1.SubItems.Add(net2common.ReadINI(TextBox14.Text, TextBox15.Text, Application.StartupPath + "\Plugins\" + objFileInfo.Name, ""))

                    ' Only an exact "YES" puts the row in Groups(1); anything else, including a
                    ' missing key, puts it in Groups(0). Items(Count - 1) is the row just added.
                    If net2common.ReadINI("GENERAL", "FINISHED", Application.StartupPath + "\Plugins\" + objFileInfo.Name, "") = "YES" Then
                        pluginListView.Items(pluginListView.Items.Count - 1).Group = pluginListView.Groups(1)
                    Else
                        pluginListView.Items(pluginListView.Items.Count - 1).Group = pluginListView.Groups(0)
                    End If
                End If
            Else
                If InStr(objFileInfo.Name, ".ini") > 0 And InStr(objFileInfo.Name, TextBox10.Text) > 0 Then
                    Dim pictureName As String = objFileInfo.Name.Replace(".ini", "") + ".png"
                    ImageList4plugins.Images.Add(objFileInfo.Name, Image.FromFile(Application.StartupPath + "/Plugins/" + pictureName))

                    Dim lvi1 As ListViewItem

                    lvi1 = pluginListView.Items.Add(objFileInfo.Name, objFileInfo.Name)
                    lvi1.SubItems.Add(net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath + "\Plugins\" + objFileInfo.Name, "") + " " + net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath + "\Plugins\" + objFileInfo.Name, ""))
                    If Len(TextBox14.Text) > 0 And Len(TextBox15.Text) > 0 Then lvi1.SubItems.Add(net2common.ReadINI(TextBox14.Text, TextBox15.Text, Application.StartupPath + "\Plugins\" + objFileInfo.Name, ""))

                    If net2common.ReadINI("GENERAL", "FINISHED", Application.StartupPath + "\Plugins\" + objFileInfo.Name, "") = "YES" Then
                        pluginListView.Items(pluginListView.Items.Count - 1).Group = pluginListView.Groups(1)
                    Else
                        pluginListView.Items(pluginListView.Items.Count - 1).Group = pluginListView.Groups(0)
                    End If
                End If
            End If
        Next

        Label26.Text = "" 'clean tray
    End Sub

    ''' <summary>
    ''' The button is disabled, and DoEvents lets the form repaint before the long analysis blocks
    ''' the UI thread. Label26 and ProgressBar1 are handed over so the analysis can report progress
    ''' into them.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Button24.Enabled = False
        Application.DoEvents()
        Dim res As Boolean = analyze_installed_progs(False, Label26, ProgressBar1)
        Button24.Enabled = True
        Label26.Text = "" 'clean tray
        MsgBox("Analysys finished with result: " & res, MsgBoxStyle.Information)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        moveObject(AddNewPlugin)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        moveObject(Welcome)
    End Sub
    ''' <summary>
    ''' Creates a new plugin named by TextBox1 from the executable chosen in Button4_Click, whose
    ''' path is in Label27. It refuses to overwrite an existing ini.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim filename As String = Application.StartupPath + "\Plugins\" + TextBox1.Text + ".ini"
        If Not File.Exists(filename) Then
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Label27.Text)

            Dim exeVersion As String = ""
            ' Version fallback order: ProductVersion, then FileVersion, then major.minor, which
            ' yields "0.0" for a file with no version numbers.
            If Len(versionInfo.ProductVersion) > 0 Then
                exeVersion = versionInfo.ProductVersion
            ElseIf Len(versionInfo.FileVersion) > 0 Then
                exeVersion = versionInfo.FileVersion
            Else
                exeVersion = versionInfo.ProductMajorPart & "." & versionInfo.ProductMinorPart
            End If

            ' Only the file name is kept, e.g. "C:\Apps\foo.exe" gives "foo.exe". It fills both
            ' AUTO-CLEAN-EXE and EXE-NAME.
            Dim FILE_NAME As String = Path.GetFileName(Label27.Text)
            Dim objWriter As New System.IO.StreamWriter(filename)
            objWriter.WriteLine("[GENERAL]")
            objWriter.WriteLine("TITLE=" + TextBox2.Text)
            objWriter.WriteLine("VERSION2SHOW=" + TextBox3.Text)
            objWriter.WriteLine("AUTO-CLEAN-EXE=" + FILE_NAME)
            objWriter.WriteLine("URL=" + TextBox19.Text)

            objWriter.WriteLine("[DETECTION]")
            objWriter.WriteLine("EXE-NAME=" + FILE_NAME)
            ' The key is the title followed by "|UninstallString", e.g. "Foo|UninstallString".
            objWriter.WriteLine("INSTALL-KEY=" + TextBox2.Text + "|UninstallString")
            objWriter.WriteLine("VERSION=" + exeVersion)

            ' The writer is closed before the png is saved and the listing reads the new ini back.
            objWriter.Close()

            ' Relies on Button4_Click having filled PictureBox5 with the icon drawn on a
            ' transparent bitmap, so the listing finds a picture for the new ini.
            PictureBox5.Image.Save(Application.StartupPath + "/Plugins/" + TextBox1.Text + ".png", System.Drawing.Imaging.ImageFormat.Png)
        Else
            MsgBox("File Already Exist", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        refreshListing()
        moveObject(Welcome)
    End Sub

    ''' <summary>
    ''' This event also fires on deselection, so every row is scanned for its current Selected
    ''' state. With several rows selected, the last one wins. selectedItem.Text gets the base name
    ''' without ".ini", which the other handlers reuse as the key to the plugin's files.
    ''' </summary>
    Private Sub pluginListView_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles pluginListView.ItemSelectionChanged
        For i As Integer = 0 To pluginListView.Items.Count - 1
            If pluginListView.Items(i).Selected Then
                Dim text As String = pluginListView.Items(i).Text
                text = Replace(text, ".ini", "")
                selectedItem.Text = text

                Label11.Text = net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "") + " " + net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
                PictureBox2.Image = Image.FromFile(Application.StartupPath + "/Plugins/" + selectedItem.Text + ".png")
            End If
        Next
    End Sub

    ''' <summary>
    ''' A right-click opens the plugin's URL from the row chosen by the last selection change.
    ''' </summary>
    Private Sub pluginListView_MouseClick(sender As Object, e As MouseEventArgs) Handles pluginListView.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            openWithShell(net2common.ReadINI("GENERAL", "URL", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", ""))
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit panel for the selected plugin. The item-rename box stays hidden until
    ''' ListView1_MouseClick picks an item.
    ''' </summary>
    Private Sub pluginListView_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pluginListView.MouseDoubleClick
        TextBox9.Visible = False
        Button17.Visible = False
        moveObject(editPlugin)

        PictureBox3.Image = PictureBox2.Image
        PictureBox4.Image = PictureBox2.Image
        Label13.Text = net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "") + " " + net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")

        If net2common.ReadINI("GENERAL", "FINISHED", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "") = "YES" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' Fills ListView1 with the plugin's ITEMn sections.
        load_items()
    End Sub


    ''' <summary>
    ''' PictureBox1 shows the icon's own bitmap. PictureBox5 gets the icon redrawn at its native
    ''' size onto a cleared transparent bitmap, and that is the image Button2_Click saves as the
    ''' plugin's png.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Using ofd As New OpenFileDialog
            ofd.Multiselect = False

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Label27.Text = ofd.FileName

                Dim ico As Icon = Icon.ExtractAssociatedIcon(ofd.FileName)

                Dim img As Image = ico.ToBitmap()

                PictureBox1.Image = img

                Dim new_bmp As New Bitmap(ico.Width, ico.Height)
                Using gr As Graphics = Graphics.FromImage(new_bmp)
                    gr.Clear(Color.Transparent)
                    gr.DrawIcon(ico, New Rectangle(0, 0, ico.Width, ico.Height))
                End Using

                PictureBox5.Image = new_bmp
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Duplicates the selected plugin under a new version. If no row is selected, plugName stays
    ''' empty and nothing happens.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim plugName As String = ""
        For i As Integer = 0 To pluginListView.Items.Count - 1
            If pluginListView.Items(i).Selected Then
                plugName = pluginListView.Items(i).Text
            End If
        Next

        If Len(plugName) = 0 Then Exit Sub
        plugName = Replace(plugName, ".ini", "")

        Dim answ As Integer = MsgBox("Are you sure you wish to duplicate plugin: " + plugName, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
        If answ = vbNo Then Exit Sub

        Dim title As String = net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath + "\Plugins\" + plugName + ".ini", "")
        Dim verFile As String = net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath + "\Plugins\" + plugName + ".ini", "")

        ' Cancelling the InputBox returns an empty string, which ends the duplication.
        Dim newverFile As String = InputBox("What is the new version number? The old is " + verFile)
        If Len(newverFile) = 0 Then Exit Sub

        ' The suggested name swaps the old version text inside the file name. For example,
        ' "app-52" with old "52" and new "53" gives "app-53"; if the version is not in the name,
        ' the suggestion is unchanged for the user to edit.
        Dim newPlugName As String = Replace(plugName, verFile, newverFile)

        newPlugName = InputBox("What is the new file name?", softwareTitle, newPlugName)
        ' An existing target is rejected before anything is copied, so the source plugin is never
        ' overwritten.
        If CheckFile(Application.StartupPath + "\Plugins\" + newPlugName + ".ini") = True Then
            MsgBox("File " + Application.StartupPath + "\Plugins\" + newPlugName + ".ini" + " already exists!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Len(newPlugName) = 0 Then Exit Sub

        '//copies the file ini and file png
        FileCopy(Application.StartupPath + "\Plugins\" + plugName + ".ini", Application.StartupPath + "\Plugins\" + newPlugName + ".ini")
        ' The png is copied as well, since refreshListing needs one for every ini.
        FileCopy(Application.StartupPath + "\Plugins\" + plugName + ".png", Application.StartupPath + "\Plugins\" + newPlugName + ".png")

        '///change title AND finished!
        WriteINI("GENERAL", "TITLE", title, Application.StartupPath + "\Plugins\" + newPlugName + ".ini")
        ' Clearing FINISHED places the copy in the unfinished group. Both displayed and detection
        ' versions take the new number, while the title is written back unchanged.
        WriteINI("GENERAL", "FINISHED", "", Application.StartupPath + "\Plugins\" + newPlugName + ".ini")
        WriteINI("GENERAL", "VERSION2SHOW", newverFile, Application.StartupPath + "\Plugins\" + newPlugName + ".ini")
        WriteINI("DETECTION", "VERSION", newverFile, Application.StartupPath + "\Plugins\" + newPlugName + ".ini")

        MsgBox("Created " + newPlugName, MsgBoxStyle.Information)


        refreshListing()
    End Sub

    ''' <summary>
    ''' Each keystroke in the filter rescans the folder. The clear button is visible only while a
    ''' filter is set.
    ''' </summary>
    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs) Handles TextBox10.TextChanged
        refreshListing()

        If Len(TextBox10.Text) > 0 Then
            Button20.Visible = True
        Else
            Button20.Visible = False
        End If
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' Clearing the text raises TextChanged, which refreshes the list and hides this button.
        TextBox10.Text = ""
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        refreshListing()
    End Sub

    Private Sub TextBox15_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox15.KeyUp
        ' The header of the optional third column follows the key name typed in TextBox15.
        pluginListView.Columns(2).Text = TextBox15.Text
    End Sub

    ''' <summary>
    ''' Writes every top-level .ini and then every .png from Plugins into Plugins.zip next to the
    ''' executable.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        ' An old archive is deleted first, because OpenOrCreate would otherwise open the existing
        ' package and add to it.
        If CheckFile(Application.StartupPath + "\Plugins.zip") = True Then
            Kill(Application.StartupPath + "\Plugins.zip")
        End If

        Dim zipPack As Packaging.Package
        ' System.IO.Packaging writes an Open Packaging Conventions file, so the archive also
        ' carries the package's own content-types part alongside the plugin files.
        zipPack = System.IO.Packaging.Package.Open(Application.StartupPath + "\Plugins.zip", FileMode.OpenOrCreate, FileAccess.ReadWrite)

        Try
            Dim objDirInfo As New IO.DirectoryInfo(Application.StartupPath + "\Plugins")
            Dim objFilesInfo() As IO.FileInfo = objDirInfo.GetFiles("*.ini", IO.SearchOption.TopDirectoryOnly)
            Dim objFileInfo As IO.FileInfo
            For Each objFileInfo In objFilesInfo
                YZip.AddFileToZip(zipPack, IO.Path.Combine(Application.StartupPath + "\Plugins", objFileInfo.Name))
            Next

            Dim objFilesInfo2() As IO.FileInfo = objDirInfo.GetFiles("*.png", IO.SearchOption.TopDirectoryOnly)
            Dim objFileInfo2 As IO.FileInfo
            For Each objFileInfo2 In objFilesInfo2
                YZip.AddFileToZip(zipPack, IO.Path.Combine(Application.StartupPath + "\Plugins", objFileInfo2.Name))
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error occured", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failure partway still writes out the parts already added, but the archive is not
            ' reported as created.
            zipPack.Close()
            Exit Sub
        End Try

        ' Closing the package is what flushes it to disk.
        zipPack.Close()
        zipPack = Nothing
        MsgBox("ZIP file created!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Stamps LAST-ADMIN-ACCESS with the value getUnixTime returns for the current UTC time.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        WriteINI("GENERAL", "LAST-ADMIN-ACCESS", getUnixTime(DateTime.UtcNow).ToString, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")

        ' FINISHED is written as "YES" or an empty string, the two values the listing and the
        ' double-click handler tell apart.
        If CheckBox2.Checked Then
            WriteINI("GENERAL", "FINISHED", "YES", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        Else
            WriteINI("GENERAL", "FINISHED", "", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        End If

        moveObject(Welcome)
        refreshListing() 'just to update the finished/unfinished groups
    End Sub

    ''' <summary>
    ''' Loads the detection fields into the detection panel before switching to it. CheckBox5 is
    ''' checked only for an exact "YES".
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        TextBox4.Text = net2common.ReadINI("DETECTION", "EXE-NAME", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox5.Text = net2common.ReadINI("DETECTION", "INSTALL-KEY", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox6.Text = net2common.ReadINI("DETECTION", "VERSION", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")

        TextBox11.Text = net2common.ReadINI("DETECTION", "ALWAYS-INSTALLED-ON", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox13.Text = net2common.ReadINI("DETECTION", "SPECIAL-COMMAND", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox16.Text = net2common.ReadINI("DETECTION", "VERSION-FROM-REGISTRY", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")

        If net2common.ReadINI("DETECTION", "VERSION-FROM-FILEVERSION", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "") = "YES" Then
            CheckBox5.Checked = True
        Else
            CheckBox5.Checked = False
        End If

        moveObject(detectionPlugin)
    End Sub


    ''' <summary>
    ''' Saves the detection fields. An unchecked box is stored as an empty value rather than as a
    ''' missing key.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        WriteINI("DETECTION", "EXE-NAME", TextBox4.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("DETECTION", "INSTALL-KEY", TextBox5.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("DETECTION", "VERSION", TextBox6.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")

        WriteINI("DETECTION", "ALWAYS-INSTALLED-ON", TextBox11.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("DETECTION", "SPECIAL-COMMAND", TextBox13.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("DETECTION", "VERSION-FROM-REGISTRY", TextBox16.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")

        If CheckBox5.Checked Then
            WriteINI("DETECTION", "VERSION-FROM-FILEVERSION", "YES", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        Else
            WriteINI("DETECTION", "VERSION-FROM-FILEVERSION", "", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        End If


        ' Unlike selectedItem.Text, the name passed to the detection helpers includes the ".ini"
        ' extension.
        Dim FileWithout As String = selectedItem.Text + ".ini"

        Dim iconNo As MsgBoxStyle
        ' The message icon reflects the detection result: Information when installed, Exclamation
        ' otherwise.
        If isSoftInstalled(FileWithout) = True Then
            iconNo = MsgBoxStyle.Information
        Else
            iconNo = MsgBoxStyle.Exclamation
        End If

        ' The report shows install folder, detected version and installed state. Answering Yes
        ' returns to the edit panel; No stays here so the fields can be adjusted and tested again.
        If MsgBox("Plugin: " & FileWithout & vbCrLf & vbCrLf & "Installed to:" & vbCrLf & getInstallationFolder(FileWithout) & vbCrLf & vbCrLf & "Version found:" & vbCrLf & getInstalledVersion(FileWithout) & vbCrLf & vbCrLf & "Is soft installed? " & vbCrLf & isSoftInstalled(FileWithout), iconNo + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            TextBox9.Visible = False
            Button17.Visible = False
            moveObject(editPlugin)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from ITEM1..ITEMn. The columns are title, default flag, item number and
    ''' admin flag. The number in SubItems(2) is what the click handlers use to find the item's
    ''' section.
    ''' </summary>
    Private Sub load_items()
        ListView1.Items.Clear()

        ' The count is read as text, with "0" as the default when missing, and converted
        ' implicitly to Integer, so a non-numeric value throws.
        Dim itemCount As Integer = ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "0")
        If itemCount > 0 Then
            For i As Integer = 1 To itemCount

                Dim isDefaultChecked As String = "NO"
                ' Shows "YES" when SELECTED-BY-DEFAULT is empty or absent, and "NO" for any other
                ' value.
                If Len(ReadINI("ITEM" & i, "SELECTED-BY-DEFAULT", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")) = 0 Then
                    isDefaultChecked = "YES"
                End If

                Dim mustRunAsRoot As String = ""
                If ReadINI("ITEM" & i, "REQUIRE-ADMIN", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "") = "YES" Then
                    mustRunAsRoot = "YES"
                End If

                Dim itemTitle As String = ReadINI("ITEM" & i, "ENG-TITLE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")

                Dim lvi1 As ListViewItem
                lvi1 = ListView1.Items.Add(itemTitle)
                lvi1.SubItems.Add(isDefaultChecked)
                lvi1.SubItems.Add(CStr(i))
                lvi1.SubItems.Add(mustRunAsRoot)

                '//adauga in multilang!
                If Len(net2common.ReadINI("ITEMS", UCase(itemTitle), Application.StartupPath + "\Languages\en-items.ini", "")) = 0 Then

                    ' InStr returns 0 when there is no match, and 0 equals Nothing here. So only
                    ' titles without "No name" are registered, which keeps the placeholders from
                    ' Button9_Click out.
                    If InStr(itemTitle, "No name") = Nothing Then
                        net2common.WriteINI("ITEMS", UCase(itemTitle), itemTitle, Application.StartupPath + "\Languages\en-items.ini")
                    End If

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends a new item. For example, with TOTAL-COUNT 2 it writes 3 and creates ITEM3 titled "No
    ''' name 3", then reloads the list.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim totalCount As Integer = ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "0")
        totalCount += 1

        WriteINI("ITEMS", "TOTAL-COUNT", totalCount.ToString, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("ITEM" & totalCount, "ENG-TITLE", "No name " & totalCount.ToString, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        load_items()
    End Sub

    ''' <summary>
    ''' Renames the item whose number ListView1_MouseClick stored in itemID. An empty name only
    ''' beeps.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If Len(TextBox9.Text) = 0 Then
            Beep()
            Exit Sub
        End If
        WriteINI("ITEM" & itemID.Text, "ENG-TITLE", TextBox9.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        load_items()
    End Sub

    ''' <summary>
    ''' Puts the selected item's stored title into the rename box and remembers its number in itemID
    ''' for Button17_Click. If nothing is selected, Label12 just repeats the box's previous text.
    ''' </summary>
    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        For i As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                Dim no As String = ListView1.Items(i).SubItems(2).Text

                Dim newName As String = ReadINI("ITEM" & no, "ENG-TITLE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
                TextBox9.Text = newName
                TextBox9.Visible = True
                Button17.Visible = True

                itemID.Text = no
            End If
        Next

        Label12.Text = TextBox9.Text
    End Sub

    ''' <summary>
    ''' Opens the item editor for the selected item's number, with the combo box cleared before the
    ''' helper and list are loaded.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        For i As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Selected Then
                Dim no As String = ListView1.Items(i).SubItems(2).Text
                itemID.Text = no

                moveObject(itemEditor)
                ComboBox1.Text = ""
                refreshHelper()
                load_items2list()

            End If
        Next
        ' The unsaved-changes flag and Button10's colour are reset after loading, so the loading
        ' itself does not count as an edit.
        parametersChanged = False
        Button10.BackColor = System.Drawing.Color.DarkOliveGreen

    End Sub

    ''' <summary>
    ''' Loads the GENERAL section into the general-info panel before showing it.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        TextBox7.Text = net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox8.Text = net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox12.Text = net2common.ReadINI("GENERAL", "CLOSEEXE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox17.Text = net2common.ReadINI("GENERAL", "AUTO-CLEAN-EXE", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")
        TextBox18.Text = net2common.ReadINI("GENERAL", "URL", Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini", "")

        moveObject(genInfo)
    End Sub

    ''' <summary>
    ''' Saves the GENERAL fields. Label13 is then set to the title alone, while the double-click
    ''' handler shows the title followed by the version.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        WriteINI("GENERAL", "TITLE", TextBox7.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("GENERAL", "VERSION2SHOW", TextBox8.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("GENERAL", "CLOSEEXE", TextBox12.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("GENERAL", "AUTO-CLEAN-EXE", TextBox17.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
        WriteINI("GENERAL", "URL", TextBox18.Text, Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")

        Label13.Text = TextBox7.Text
        TextBox9.Visible = False
        Button17.Visible = False
        moveObject(editPlugin)
    End Sub

    ''' <summary>
    ''' Opens the selected plugin's raw ini with the shell's default handler.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        openWithShell(Application.StartupPath + "\Plugins\" + selectedItem.Text + ".ini")
    End Sub
End Class
