Imports System.IO

''' <summary>
''' INI files, settings, translations, the encoding of the delete method, the licence check and
''' the Preferences that rest on them.
''' </summary>
Public Class Net2commonTests

    <Fact>
    Public Sub IniFilesFollowTheProfileRules()
        ' TempFolder makes a new empty folder on each call, so a.ini does not exist yet and the
        ' first read expects the default for a missing file.
        Dim ini As String = TempFolder() & "/a.ini"
        Assert.Equal("dflt", ReadINI("S", "K", ini, "dflt"))
        ' The file mixes a comment line, a blank line, spaces around '=' and a quoted value with a
        ' trailing space. The reads below expect section and key names to match without regard to
        ' case, and "Key = ""quoted value"" " to read back as quoted value with the quotes and
        ' spaces stripped.
        File.WriteAllLines(ini, {"; note", "[Main]", "Key = ""quoted value"" ", "", "[Other]", "Key=2"})
        Assert.Equal("quoted value", ReadINI("main", "KEY", ini, "dflt"))
        ' A missing section and a missing key both give the caller's default rather than an error.
        Assert.Equal("dflt", ReadINI("Missing", "Key", ini, "dflt"))
        Assert.Equal("dflt", ReadINI("Main", "Missing", ini, "dflt"))

        WriteINI("MAIN", "key", "new", ini)
        WriteINI("Main", "Added", "3", ini)
        WriteINI("Third", "K", "4", ini)
        ' The expected layout: the existing Key line is replaced in place, using the spelling of
        ' the key that was passed and dropping the spaces and quotes. A new key goes at the end of
        ' its section, before the blank line. A new section is appended at the end of the file.
        Assert.Equal({"; note", "[Main]", "key=new", "Added=3", "", "[Other]", "Key=2", "[Third]", "K=4"}, File.ReadAllLines(ini))

        Dim created As String = TempFolder() & "/b.ini"
        ' Writing to a path with no file is expected to create it, so the next read finds the
        ' value.
        WriteINI("S", "K", "v", created)
        Assert.Equal("v", ReadINI("S", "K", created))
    End Sub

    <Fact>
    Public Sub SettingsRoundTripInTheSettingsFolder()
        Fresh()
        ' Fresh deletes every file in the settings folder, so an unset key reads back as an empty
        ' string.
        Assert.Equal("", getSet("SETTINGS", "RUN-ONCE-AMOUNT"))
        ' The number 5000 is passed and read back as the text "5000". The raw ReadINI below shows
        ' the value lands in settings.ini under appSettsFolder.
        saveSet("SETTINGS", "RUN-ONCE-AMOUNT", 5000)
        Assert.Equal("5000", getSet("SETTINGS", "RUN-ONCE-AMOUNT"))
        Assert.Equal("5000", ReadINI("SETTINGS", "RUN-ONCE-AMOUNT", appSettsFolder & "/settings.ini"))
        Assert.Equal("1.0", ReadGeneralINI(SCN, "VERSION"))
    End Sub

    <Fact>
    Public Sub TranslationsFallBackToEnglish()
        Fresh()
        Dim german As String = Application.StartupPath & "/Languages/de.ini"
        Dim germanItems As String = Application.StartupPath & "/Languages/de-items.ini"
        Try
            ' Only entry 20 has a German line, so entry 21 is expected to fall back to its English
            ' text, Advanced list.
            File.WriteAllLines(german, {"[LANGUAGE]", "NAME=Deutsch", "[TRANSLATION]", "20=Einstellungen"})
            ' Item texts are keyed by the English item title. Item 1 of Notepad++.ini gets the
            ' German text, and item 2, with no entry, keeps its English title Backup files.
            File.WriteAllLines(germanItems, {"[ITEMS]", "RECENT FILES LIST=Zuletzt geöffnete Dateien"})
            saveSet("SETTINGS", "LANGUAGE", "de")
            Assert.Equal("Einstellungen", getTranslation("20"))
            Assert.Equal("Advanced list", getTranslation("21"))
            ' supportedLanguages is expected to give only de and en, comma-separated, so no other
            ' language file may sit in Languages while this runs.
            Assert.Equal("de,en", supportedLanguages())
            ' langNameConvertor works both ways: from a code to the NAME in [LANGUAGE], and from
            ' that name back to the code.
            Assert.Equal("Deutsch", langNameConvertor("de"))
            Assert.Equal("de", langNameConvertor("Deutsch"))
            Assert.Equal("Zuletzt geöffnete Dateien", getItemTranslation("Notepad++.ini", 1, "de"))
            Assert.Equal("Backup files", getItemTranslation("Notepad++.ini", 2, "de"))
            ' A code with no language file gives English for every entry.
            saveSet("SETTINGS", "LANGUAGE", "xx")
            Assert.Equal("Preferences", getTranslation("20"))
        Finally
            File.Delete(german)
            File.Delete(germanItems)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteMethodEncodingIsKeyedAndReversible()
        ' The same key must restore the text, another key must not, and input that is not hex is
        ' expected to decode to an empty string instead of throwing.
        Dim coded As String = psEncrypt("7", "ola")
        Assert.NotEqual("7", coded)
        Assert.Equal("7", psDecrypt(coded, "ola"))
        Assert.NotEqual("7", psDecrypt(coded, "key"))
        Assert.Equal("", psDecrypt("not hex", "ola"))
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesWhatItCannotVerify()
        Fresh()
        Assert.False(PRO_isItPro())
        ' A licence that is only the Base64 of PCID is expected to be refused, and a value that is
        ' not Base64 is also refused rather than raising an error.
        saveSet("PRO", "LICENCE", Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(PCID)))
        Assert.False(PRO_isItPro())
        saveSet("PRO", "LICENCE", "not base64")
        Assert.False(PRO_isItPro())
    End Sub

    <Fact>
    Public Sub PreferencesAreSavedAndLoadedBack()
        ' OnUi runs the body on the one STA thread shared by all test forms and rethrows any
        ' failure on the test thread.
        OnUi(Sub()
                 Fresh()
                 Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                 ' CreateDirectory does nothing if the Desktop folder exists, and otherwise gives
                 ' savePreferences a place for the shortcut.
                 Directory.CreateDirectory(desktop)
                 Using w As New WIPE_PROGRAM()
                     ' After Fresh the loaded controls show English and the first delete method.
                     CallPrivate(w, "loadPreferencesList")
                     Assert.Equal("English", w.LanguageBox.Text)
                     Assert.Equal(0, w.deleteMethodCombo.SelectedIndex)
                     w.CheckBox2.Checked = True
                     w.CheckBox3.Checked = True
                     w.CheckBox6.Checked = True
                     w.CheckBox10.Checked = True
                     w.CheckBox12.Checked = True
                     w.CheckBox14.Checked = False
                     w.TextBox1.Text = "2500"
                     ' Saving is expected to raise the 0 in TextBox2 to 1.
                     w.TextBox2.Text = "0"
                     CallPrivate(w, "savePreferences")
                     Assert.Equal("1", w.TextBox2.Text)
                 End Using
                 Assert.True(File.Exists(desktop & "/Wipe.lnk"))
                 ' The shortcut is read as plain text and must name the program start in its
                 ' ARGUMENTS line.
                 Assert.Contains("ARGUMENTS=program", File.ReadAllText(desktop & "/Wipe.lnk"))
                 Assert.Equal("NO", getSet("SETTINGS", "EMPTY-FILES"))
                 Assert.Equal("YES", getSet("SETTINGS", "PROGRAM-ALWAYS-ADMIN"))
                 Assert.Equal("2500", getSet("SETTINGS", "RUN-ONCE-AMOUNT"))

                 ' A new form reads the saved settings back. CheckBox4 was never set, so it must
                 ' stay unchecked.
                 Using w As New WIPE_PROGRAM()
                     CallPrivate(w, "loadPreferencesList")
                     Assert.True(w.CheckBox2.Checked)
                     Assert.True(w.CheckBox3.Checked)
                     Assert.True(w.CheckBox6.Checked)
                     Assert.True(w.CheckBox10.Checked)
                     Assert.True(w.CheckBox12.Checked)
                     Assert.False(w.CheckBox14.Checked)
                     Assert.False(w.CheckBox4.Checked)
                     Assert.Equal(2500, CInt(w.TextBox1.Text))
                     ' Unchecking CheckBox2 and saving again is expected to remove Wipe.lnk.
                     w.CheckBox2.Checked = False
                     CallPrivate(w, "savePreferences")
                 End Using
                 Assert.False(File.Exists(desktop & "/Wipe.lnk"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ProOnlyPreferencesStopAtTheLicencePrompt()
        OnUi(Sub()
                 Fresh()
                 ' DialogAnswerer answers OK to each message box that opens and records its title
                 ' and text, so the licence prompts do not block the UI thread.
                 Using w As New WIPE_PROGRAM(), answers As New DialogAnswerer(DialogResult.OK)
                     CallPrivate(w, "loadPreferencesList")
                     ' Without a licence, index 3 is expected to snap back to 0, CheckBox13 to
                     ' uncheck itself and Button10 to add no item. Each of these three tries shows
                     ' one message holding translation 157, hence the count of 3.
                     w.deleteMethodCombo.SelectedIndex = 3
                     Assert.Equal(0, w.deleteMethodCombo.SelectedIndex)
                     w.CheckBox13.Checked = True
                     Assert.False(w.CheckBox13.Checked)
                     CallPrivate(w, "Button10_Click", w.Button10, EventArgs.Empty)
                     Assert.Equal(0, w.customItems.Items.Count)
                     Assert.Equal(3, answers.Texts.FindAll(Function(t) t.Contains(getTranslation("157"))).Count)
                 End Using
             End Sub)
    End Sub

End Class
