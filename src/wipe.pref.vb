' Moves the preferences form's state between its controls and stored settings. loadPreferencesList
' fills the tabs from getSet values, from whether shortcut files exist in the Startup and Desktop
' folders, and from the Plugins folder. savePreferences writes the controls back with saveSet and
' creates or deletes shortcut files to match the checkboxes. The custom-items and close-apps lists
' are stored as numbered keys 1..COUNT under their own sections. The button and dialog handlers
' here only change the list boxes, and saveCustomItems and saveCloseListItems, called from
' savePreferences, write those lists out.
Imports System.IO
Imports Wipe.net2common
Imports Microsoft.Win32

Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads keys 1..COUNT under CUSTOM-ITEMS into customItems and skips empty values. For example,
    ''' COUNT "3" with key 2 empty adds only the values of keys 1 and 3.
    ''' </summary>
    Private Sub loadCustomItems()
        If getSet("CUSTOM-ITEMS", "COUNT") = "" Then saveSet("CUSTOM-ITEMS", "COUNT", "0") 'default value
        Dim n As Integer = getSet("CUSTOM-ITEMS", "COUNT")
        ' Returning before Clear means a stored count of 0 leaves whatever customItems already
        ' holds on screen.
        If n = 0 Then Exit Sub
        customItems.Items.Clear()
        For i = 1 To n
            If Len(getSet("CUSTOM-ITEMS", i.ToString)) > 0 Then customItems.Items.Add(getSet("CUSTOM-ITEMS", i.ToString))
        Next
    End Sub

    ''' <summary>
    ''' Writes row i to key i+1, so rows 0, 1 and 2 go to keys 1, 2 and 3, and rows with empty text
    ''' are skipped. Keys above the new count are not removed, but loadCustomItems reads only up to
    ''' COUNT, so shrinking from 5 rows to 2 leaves keys 3-5 stored and unread.
    ''' </summary>
    Private Sub saveCustomItems()
        For i = 0 To customItems.Items.Count - 1
            Dim j As Integer = i + 1
            If Len(customItems.Items(i).ToString) > 0 Then saveSet("CUSTOM-ITEMS", j.ToString, customItems.Items(i).ToString)
        Next
        ' COUNT is written after the rows and includes any row whose text was skipped above, and
        ' loadCustomItems skips empty keys inside that range.
        saveSet("CUSTOM-ITEMS", "COUNT", customItems.Items.Count)
    End Sub

    ''' <summary>
    ''' Removes the row only from the list box, and the stored keys change on the next
    ''' saveCustomItems.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' SelectedIndex is -1 when nothing is selected, and RemoveAt(-1) would throw.
        If customItems.SelectedIndex = -1 Then Exit Sub 'makes most sense because most user would be so lazy to check
        customItems.Items.RemoveAt(customItems.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Saves the two lists first, then the language, the shortcut files, the delete method, the
    ''' numeric boxes and each flag. refreshBackgroundImage4user is called last, after
    ''' DISABLE-BACKGROUND-IMAGE has already been stored.
    ''' </summary>
    Private Sub savePreferences()
        saveCustomItems()
        saveCloseListItems()

        ' The language is compared and stored as the value langNameConvertor returns for the shown
        ' name. The notice from translation 48, with 1% replaced by the chosen name, appears only
        ' when that stored value actually changes.
        If getSet("SETTINGS", "LANGUAGE") <> langNameConvertor(LanguageBox.Text) Then
            saveSet("SETTINGS", "LANGUAGE", langNameConvertor(LanguageBox.Text))
            MsgBox(Replace(getTranslation("48"), "1%", LanguageBox.Text), MsgBoxStyle.Information)
        End If

        ' Each shortcut checkbox either creates its .lnk or deletes an existing one, so the file
        ' itself is the setting, and loadPreferencesList reads it back with CheckFile on the same
        ' path. The four shortcuts pass different fourth arguments to createAppShortcut: "ro",
        ' "tray", "program" and "cs".
        If CheckBox9.Checked = True Then
            createAppShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Run Once.lnk", Application.StartupPath, "wipe.exe", "ro")
        Else
            If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Run Once.lnk") = True Then Kill(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Run Once.lnk")
        End If

        If CheckBox1.Checked = True Then
            createAppShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Tray Agent.lnk", Application.StartupPath, "wipe.exe", "tray")
            ' Turning the tray agent on also starts this executable with the "tray" argument right
            ' away, but only when WIPE.isTrayAgentRunning reports it is not running.
            If WIPE.isTrayAgentRunning = False Then
                System.Diagnostics.Process.Start(Application.ExecutablePath, "tray")
            End If
        Else
            If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Tray Agent.lnk") = True Then Kill(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Tray Agent.lnk")
            ' Turning it off while the agent runs stores the current Unix time under CLOSE-TA-NOW,
            ' and the agent process is not touched here.
            If WIPE.isTrayAgentRunning = True Then saveSet("SETTINGS", "CLOSE-TA-NOW", getUnixTime(DateTime.UtcNow))
        End If

        ' The Desktop folder is created before either desktop shortcut is written.
        If CheckBox2.Checked Or CheckBox7.Checked Then System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        If CheckBox2.Checked = True Then
            createAppShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "Wipe.lnk", Application.StartupPath, "wipe.exe", "program")
        Else
            If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "Wipe.lnk") = True Then Kill(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "Wipe.lnk")
        End If

        If CheckBox7.Checked = True Then
            ' The file name comes from CandTOFFlinkName, so load and save find this shortcut only
            ' while that value is the same in both.
            createAppShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & CandTOFFlinkName & ".lnk", Application.StartupPath, "wipe.exe", "cs")
        Else
            If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & CandTOFFlinkName & ".lnk") = True Then Kill(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & CandTOFFlinkName & ".lnk")
        End If

        'delete method
        If deleteMethodCombo.SelectedIndex = 0 Then saveSet("SETTINGS", "DELMET", "")
        ' Index 0 stores an empty DELMET, and indices 1-9 store psEncrypt of the matching digit
        ' with the same fixed key. loadPreferencesList maps the psDecrypt result back to the same
        ' index. Any other index, including -1, leaves DELMET as it was.
        If deleteMethodCombo.SelectedIndex = 1 Then saveSet("SETTINGS", "DELMET", psEncrypt("1", "ola"))
        If deleteMethodCombo.SelectedIndex = 2 Then saveSet("SETTINGS", "DELMET", psEncrypt("2", "ola"))
        If deleteMethodCombo.SelectedIndex = 3 Then saveSet("SETTINGS", "DELMET", psEncrypt("3", "ola"))
        If deleteMethodCombo.SelectedIndex = 4 Then saveSet("SETTINGS", "DELMET", psEncrypt("4", "ola"))
        If deleteMethodCombo.SelectedIndex = 5 Then saveSet("SETTINGS", "DELMET", psEncrypt("5", "ola"))
        If deleteMethodCombo.SelectedIndex = 6 Then saveSet("SETTINGS", "DELMET", psEncrypt("6", "ola"))
        If deleteMethodCombo.SelectedIndex = 7 Then saveSet("SETTINGS", "DELMET", psEncrypt("7", "ola"))
        If deleteMethodCombo.SelectedIndex = 8 Then saveSet("SETTINGS", "DELMET", psEncrypt("8", "ola"))
        If deleteMethodCombo.SelectedIndex = 9 Then saveSet("SETTINGS", "DELMET", psEncrypt("9", "ola"))

        ' Both numbers are saved only when the text is numeric, otherwise the previous stored
        ' value stays. Int drops the fraction toward negative infinity, so "2.9" saves 2.
        If IsNumeric(TextBox1.Text) Then saveSet("SETTINGS", "RUN-ONCE-AMOUNT", Int(TextBox1.Text))
        If IsNumeric(TextBox2.Text) Then
            ' Passes below 1 are raised to 1 in the text box before saving, so "0", "0.5" and "-3"
            ' all save 1.
            If Int(TextBox2.Text) < 1 Then TextBox2.Text = "1"
            saveSet("SETTINGS", "SDELETE-PASSES", Int(TextBox2.Text))
        End If

        ' Most flags store "YES" when checked and an empty string when not, and
        ' loadPreferencesList treats anything other than "YES" as unchecked.
        If CheckBox16.Checked = True Then
            saveSet("SETTINGS", "HIDE-TRAY-MENU-ICONS", "YES")
        Else
            saveSet("SETTINGS", "HIDE-TRAY-MENU-ICONS", "")
        End If

        If CheckBox3.Checked = True Then
            saveSet("SETTINGS", "PROGRAM-ALWAYS-ADMIN", "YES")
        Else
            saveSet("SETTINGS", "PROGRAM-ALWAYS-ADMIN", "")
        End If

        If CheckBox4.Checked = True Then
            saveSet("SETTINGS", "TRAYAGENT-ALWAYS-ADMIN", "YES")
        Else
            saveSet("SETTINGS", "TRAYAGENT-ALWAYS-ADMIN", "")
        End If

        ' This setting is inverted: checked stores "" and unchecked stores "NO", so a missing
        ' value loads as checked. EMPTY-FILES works the same way, and loadPreferencesList tests both
        ' for "".
        If CheckBox5.Checked = True Then
            saveSet("SETTINGS", "CLOSE-THESE-APPS-POPUP-ON-CLOSE", "")
        Else
            saveSet("SETTINGS", "CLOSE-THESE-APPS-POPUP-ON-CLOSE", "NO")
        End If

        If CheckBox6.Checked = True Then
            saveSet("SETTINGS", "SHOW-ESTIMATED-TRACKS", "YES")
        Else
            saveSet("SETTINGS", "SHOW-ESTIMATED-TRACKS", "")
        End If

        If CheckBox8.Checked = True Then
            saveSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP", "YES")
        Else
            saveSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP", "")
        End If

        If CheckBox10.Checked = True Then
            saveSet("SETTINGS", "ALWAYS-DETECT-APP-CHANGES", "YES")
        Else
            saveSet("SETTINGS", "ALWAYS-DETECT-APP-CHANGES", "")
        End If

        If CheckBox11.Checked = True Then
            saveSet("SETTINGS", "TRAY-BASIC-MENU", "YES")
        Else
            saveSet("SETTINGS", "TRAY-BASIC-MENU", "")
        End If

        If CheckBox12.Checked = True Then
            saveSet("SETTINGS", "DISABLE-BACKGROUND-IMAGE", "YES")
        Else
            saveSet("SETTINGS", "DISABLE-BACKGROUND-IMAGE", "")
        End If

        If CheckBox13.Checked = True Then
            saveSet("SETTINGS", "RENAME-FILES", "YES")
        Else
            saveSet("SETTINGS", "RENAME-FILES", "")
        End If

        If CheckBox14.Checked = True Then
            saveSet("SETTINGS", "EMPTY-FILES", "")
        Else
            saveSet("SETTINGS", "EMPTY-FILES", "NO")
        End If

        If CheckBox15.Checked = True Then
            saveSet("SETTINGS", "SDELETE", "YES")
        Else
            saveSet("SETTINGS", "SDELETE", "")
            ' Turning SDELETE off also deletes the executable kept in appSettsFolder for it, if
            ' present.
            If CheckFile(appSettsFolder & "\sdelete.exe") = True Then Kill(appSettsFolder & "\sdelete.exe")
        End If

        ' Runs after every setting above has been written, so it sees the new
        ' DISABLE-BACKGROUND-IMAGE value.
        refreshBackgroundImage4user()
    End Sub

    ''' <summary>
    ''' Fills the whole form from storage: the three item lists, language names, translated
    ''' delete-method names and tab captions, the version label, plugin lists, the two numeric boxes
    ''' and every checkbox. The delete-method items are added before SelectedIndex is set further
    ''' down, which needs them to exist.
    ''' </summary>
    Private Sub loadPreferencesList()
        loadCustomItems()
        loadCloseListItems()
        loadTaskManagerItems()

        'supported languages
        LanguageBox.Items.Clear()

        ' Each code in the comma-separated supportedLanguages is shown as its converted name, the
        ' same form savePreferences converts back.
        Dim lang As String() = Split(supportedLanguages, ",")
        For Each lan As String In lang
            LanguageBox.Items.Add(langNameConvertor(lan))
        Next
        ' The branch tests getLanguage, but the text shown comes from the stored LANGUAGE setting.
        ' When getLanguage is empty, the box shows the name for "en".
        If Len(getLanguage) > 0 Then
            LanguageBox.Text = langNameConvertor(getSet("SETTINGS", "LANGUAGE"))
        Else
            LanguageBox.Text = langNameConvertor("en")
        End If

        ' Items are added in DELM-0..DELM-9 order, so a combo index equals the digit stored in
        ' DELMET, and reordering them would change what saved values mean.
        deleteMethodCombo.Items.Clear()
        deleteMethodCombo.Items.Add(getTranslation("DELM-0"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-1"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-2"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-3"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-4"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-5"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-6"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-7"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-8"))
        deleteMethodCombo.Items.Add(getTranslation("DELM-9"))


        ' Captions are set by tab position, and tabs 1 and 8 get fixed text instead of a
        ' translation. Adding or moving pages in the designer shifts which caption each page
        ' receives.
        TabControl1.TabPages(0).Text = getTranslation("P-MAIN")
        TabControl1.TabPages(1).Text = "Tray Agent"
        TabControl1.TabPages(2).Text = getTranslation("P-METHOD")
        TabControl1.TabPages(3).Text = getTranslation("P-CUSTOM")
        TabControl1.TabPages(4).Text = getTranslation("P-TASKMAN")
        TabControl1.TabPages(5).Text = getTranslation("P-ALCLOSE")
        TabControl1.TabPages(6).Text = getTranslation("P-RUNONCE")
        TabControl1.TabPages(7).Text = getTranslation("P-ABOUT")
        TabControl1.TabPages(8).Text = "SDelete"


        'show the version
        Dim pro As String = ""
        ' Builds the label from translation 54, VERSION from the general INI plus " PRO" when
        ' PRO_isItPro, translation 55 with RD1/RD2/RD3 joined by slashes, and translation 56 with
        ' 1% replaced by RECORDS from installed.ini, which defaults to "0".
        If PRO_isItPro() Then pro = " PRO"
        Label9.Text = getTranslation("54") & " " & ReadGeneralINI(SCN, "VERSION") & pro & ", " & getTranslation("55") & " " & ReadGeneralINI(SCN, "RD1") & "/" & ReadGeneralINI(SCN, "RD2") & "/" & ReadGeneralINI(SCN, "RD3") & " " & Replace(getTranslation("56"), "1%", ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))


        'detect plugins
        Dim counter As Integer
        ' Any exception, such as a missing Plugins folder, is swallowed. The plugin lists then
        ' stay cleared or partly filled, and Label12 keeps its previous text.
        Try
            counter = 0
            ListBox3.Items.Clear()
            ListBox4.Items.Clear()
            ListBox1.Items.Clear()
            Dim myDirInfo As DirectoryInfo
            Dim myfiles As FileInfo()
            Dim file As FileInfo
            myDirInfo = New DirectoryInfo(Application.StartupPath & "\Plugins")
            myfiles = myDirInfo.GetFiles()

            ' Each file whose name contains ".ini" adds exactly one row to ListBox1, ListBox3 and
            ' ListBox4, so one index means the same plugin in all three, which
            ' ListBox3_SelectedIndexChanged depends on. InStr matches anywhere in the name, so
            ' "a.ini.bak" counts and appears in ListBox1 as "a.bak".
            For Each file In myfiles
                If InStr(file.Name, ".ini") > 0 Then
                    counter += 1
                    ListBox1.Items.Add(Replace(file.Name, ".ini", ""))

                    ListBox3.Items.Add(ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & file.Name) & " " & ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath & "\Plugins\" & file.Name))
                    ListBox4.Items.Add(ReadINI("GENERAL", "URL", Application.StartupPath & "\Plugins\" & file.Name))
                End If
            Next

            Label12.Text = Replace(getTranslation("57"), "1%", counter)
        Catch ex As Exception

        End Try


        ' Cleared so no plugin link or title shows until a row in ListBox3 is selected.
        LinkLabel1.Text = ""
        Label20.Text = ""

        'getting run-once amount
        Dim amount As String = getSet("SETTINGS", "RUN-ONCE-AMOUNT")
        If Len(amount) = 0 Then
            amount = "1000000"
        End If
        ' A missing value becomes 1000000. Int drops any fraction, and FormatNumber with 0
        ' decimals applies the regional grouping, so stored "2500.7" shows as 2500 with that
        ' grouping.
        TextBox1.Text = FormatNumber(Int(amount), 0)
        If IsNumeric(TextBox1.Text) = False Then TextBox1.Text = 0

        'getting Sdelete passes
        Dim amount2 As String = getSet("SETTINGS", "SDELETE-PASSES")
        ' Passes follow the same path with a default of 1.
        If Len(amount2) = 0 Then amount2 = "1"
        TextBox2.Text = FormatNumber(Int(amount2), 0)
        If IsNumeric(TextBox2.Text) = False Then TextBox2.Text = 1

        'load checkboxes
        If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Run Once.lnk") = True Then
            CheckBox9.Checked = True
        Else
            CheckBox9.Checked = False
        End If

        ' Like the Run Once box above, these checkboxes reflect whether each .lnk exists on disk,
        ' at the same paths savePreferences creates or deletes, rather than any stored value.
        If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "Wipe Tray Agent.lnk") = True Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "Wipe.lnk") = True Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        If CheckFile(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & CandTOFFlinkName & ".lnk") = True Then
            CheckBox7.Checked = True
        Else
            CheckBox7.Checked = False
        End If


        'delete method
        deleteMethodCombo.SelectedIndex = 0
        ' Starts from index 0 and switches only on an exact digit match, so an empty or
        ' unrecognised DELMET keeps index 0. Each line reads and decrypts the stored value again.
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "1" Then deleteMethodCombo.SelectedIndex = 1
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "2" Then deleteMethodCombo.SelectedIndex = 2
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "3" Then deleteMethodCombo.SelectedIndex = 3
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "4" Then deleteMethodCombo.SelectedIndex = 4
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "5" Then deleteMethodCombo.SelectedIndex = 5
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "6" Then deleteMethodCombo.SelectedIndex = 6
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "7" Then deleteMethodCombo.SelectedIndex = 7
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "8" Then deleteMethodCombo.SelectedIndex = 8
        If psDecrypt(getSet("SETTINGS", "DELMET"), "ola") = "9" Then deleteMethodCombo.SelectedIndex = 9


        If getSet("SETTINGS", "HIDE-TRAY-MENU-ICONS") = "YES" Then
            CheckBox16.Checked = True
        Else
            CheckBox16.Checked = False
        End If

        If getSet("SETTINGS", "PROGRAM-ALWAYS-ADMIN") = "YES" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        If getSet("SETTINGS", "TRAYAGENT-ALWAYS-ADMIN") = "YES" Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If

        If getSet("SETTINGS", "CLOSE-THESE-APPS-POPUP-ON-CLOSE") = "" Then
            CheckBox5.Checked = True
        Else
            CheckBox5.Checked = False
        End If

        If getSet("SETTINGS", "SHOW-ESTIMATED-TRACKS") = "YES" Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If

        If getSet("SETTINGS", "AUTO-CLOSE-APPS-ON-CLEANUP") = "YES" Then
            CheckBox8.Checked = True
        Else
            CheckBox8.Checked = False
        End If

        If getSet("SETTINGS", "ALWAYS-DETECT-APP-CHANGES") = "YES" Then
            CheckBox10.Checked = True
        Else
            CheckBox10.Checked = False
        End If

        If getSet("SETTINGS", "TRAY-BASIC-MENU") = "YES" Then
            CheckBox11.Checked = True
        Else
            CheckBox11.Checked = False
        End If

        If getSet("SETTINGS", "DISABLE-BACKGROUND-IMAGE") = "YES" Then
            CheckBox12.Checked = True
        Else
            CheckBox12.Checked = False
        End If


        If getSet("SETTINGS", "RENAME-FILES") = "YES" Then
            CheckBox13.Checked = True
        Else
            CheckBox13.Checked = False
        End If

        If getSet("SETTINGS", "EMPTY-FILES") = "" Then
            CheckBox14.Checked = True
        Else
            CheckBox14.Checked = False
        End If
        ' checkbox15helper is True only while CheckBox15 is set from storage, and it is reset
        ' right after.
        checkbox15helper = True
        If getSet("SETTINGS", "SDELETE") = "YES" Then
            CheckBox15.Checked = True
        Else
            CheckBox15.Checked = False
        End If
        checkbox15helper = False
    End Sub

    ''' <summary>
    ''' Nothing opens while isLocked returns True. DereferenceLinks False makes a chosen .lnk come
    ''' back as the shortcut file itself instead of its target.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If isLocked() = True Then Exit Sub
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DereferenceLinks = False
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Iterates FileNames rather than FileName, so each selected path is added when the dialog
    ''' allows multiple selection. Duplicates are not checked.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk_1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        'MULTI FILES SELECT FIX
        For Each item As String In OpenFileDialog1.FileNames
            customItems.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' The folder is added only when the dialog returns OK and CheckFolder confirms the path, so
    ''' Cancel adds nothing.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If isLocked() = True Then Exit Sub
        Dim result As DialogResult
        Dim f As New FolderBrowserDialog
        f.Description = getTranslation("53")
        f.ShowNewFolderButton = False
        result = f.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            If CheckFolder(f.SelectedPath) = True Then customItems.Items.Add(f.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' Multiselect is forced off, so FileNames in the FileOk handler holds one path.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If isLocked() = True Then Exit Sub
        OpenFileDialog2.Multiselect = False
        OpenFileDialog2.CheckFileExists = True
        OpenFileDialog2.CheckPathExists = True
        OpenFileDialog2.DereferenceLinks = False
        OpenFileDialog2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the part after the last backslash is kept, so C:\Apps\tool.exe becomes tool.exe, and
    ''' closeTheseApps holds file names rather than full paths.
    ''' </summary>
    Private Sub OpenFileDialog2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk
        'MULTI FILES SELECT FIX
        For Each item As String In OpenFileDialog2.FileNames
            closeTheseApps.Items.Add(item.Substring(item.LastIndexOf("\") + 1))
        Next
    End Sub

    ''' <summary>
    ''' The index is read once before the check, and only the list box changes until
    ''' saveCloseListItems runs.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim selectedIndx As Integer = closeTheseApps.SelectedIndex
        If selectedIndx = -1 Then Exit Sub 'makes most sense because most user would be so lazy to check
        closeTheseApps.Items.RemoveAt(selectedIndx)
    End Sub

    ''' <summary>
    ''' Uses the same numbered-key scheme as loadCustomItems under CLOSE-LIST-ITEMS, including the
    ''' early return that keeps current rows when COUNT is 0.
    ''' </summary>
    Private Sub loadCloseListItems()
        If getSet("CLOSE-LIST-ITEMS", "COUNT") = "" Then saveSet("CLOSE-LIST-ITEMS", "COUNT", "0") 'default value
        Dim n As Integer = getSet("CLOSE-LIST-ITEMS", "COUNT")
        If n = 0 Then Exit Sub
        closeTheseApps.Items.Clear()
        For i = 1 To n
            If Len(getSet("CLOSE-LIST-ITEMS", i.ToString)) > 0 Then closeTheseApps.Items.Add(getSet("CLOSE-LIST-ITEMS", i.ToString))
        Next
    End Sub
    ''' <summary>
    ''' Mirrors saveCustomItems: row i goes to key i+1, empty rows are skipped and the full row
    ''' count becomes COUNT.
    ''' </summary>
    Private Sub saveCloseListItems()
        For i = 0 To closeTheseApps.Items.Count - 1
            Dim j As Integer = i + 1
            If Len(closeTheseApps.Items(i).ToString) > 0 Then saveSet("CLOSE-LIST-ITEMS", j.ToString, closeTheseApps.Items(i).ToString)
        Next
        saveSet("CLOSE-LIST-ITEMS", "COUNT", closeTheseApps.Items.Count)
    End Sub

    ''' <summary>
    ''' Uses ListBox3's index to read the same plugin's URL from ListBox4 and its base name from
    ''' ListBox1. An empty URL clears the link, and the image path is built from that base name, so
    ''' foo.ini loads Plugins/foo.png. Image.FromFile raises an exception when that file does not
    ''' exist.
    ''' </summary>
    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        If ListBox3.SelectedIndex = -1 Then Exit Sub
        If Len(ListBox4.Items(ListBox3.SelectedIndex)) > 0 Then
            LinkLabel1.Text = ListBox4.Items(ListBox3.SelectedIndex)
        Else
            LinkLabel1.Text = ""
        End If
        Label20.Text = ListBox3.SelectedItem
        PictureBox2.Image = Image.FromFile(Application.StartupPath & "/Plugins/" & ListBox1.Items(ListBox3.SelectedIndex) & ".png")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link text is opened by the shell with its default
        ' handler.
        openWithShell(LinkLabel1.Text)
    End Sub

    ''' <summary>
    ''' Opens the address getURL returns for SCN with the "site" key through openWithShell, the same
    ''' route the plugin link uses.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        openWithShell(getURL(SCN, "site"))
    End Sub

End Class
