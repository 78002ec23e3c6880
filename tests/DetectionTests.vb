Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Detection of the installed programs and the lists it keeps.
''' </summary>
Public Class DetectionTests

    ''' <summary>
    ''' Runs detection with a throwaway label and progress bar, so no form is needed. The tests read
    ''' its Boolean as "the installed set changed": True on a first run, False on an unchanged
    ''' rerun, and True again once a plugin is renamed or excluded.
    ''' </summary>
    Private Function Analyze(ByVal recordChanges As Boolean) As Boolean
        Return analyze_installed_progs(recordChanges, New Label, New ProgressBar)
    End Function

    Private Function Installed() As String()
        Dim ini As String = appSettsFolder & "\installed.ini"
        ' Rebuilds the list detection stored. [INFO] RECORDS gives a count n, and keys 1-PLUGIN to
        ' n-PLUGIN of [INSTALLED] give the file names in order. With no file, RECORDS falls back
        ' to "0", and Enumerable.Range(1, 0) gives an empty array.
        Return Enumerable.Range(1, CInt(ReadINI("INFO", "RECORDS", ini, "0"))).Select(Function(i) ReadINI("INSTALLED", i & "-PLUGIN", ini)).ToArray()
    End Function

    <Fact>
    Public Sub UninstallEntryExeAndVersionDetectAProgram()
        Fresh()
        Dim folder As String = TempFolder()
        ' A real executable under the detected name, so the exe check finds a file and the version
        ' checks have a file version to read.
        File.Copy(Application.StartupPath & "/wipe.exe", folder & "/TApp.exe")
        ' The plugin's INSTALL-KEY gives lowercase "test app", and the test expects that to match
        ' this DisplayName. The folder of the quoted uninstall path, without its quotes and /S, is
        ' what getInstallationFolder must return.
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\T_App")
            k.SetValue("DisplayName", "Test App 1.0")
            k.SetValue("UninstallString", """" & folder & "/uninstall.exe"" /S")
        End Using
        ' The " /run" after the exe name is part of EXE-NAME, and detection still finds TApp.exe.
        Dim plugin As String() = {"[GENERAL]", "TITLE=Test App", "[DETECTION]", "INSTALL-KEY=test app|UninstallString", "EXE-NAME=TApp.exe /run"}

        ' VERSION=1.0 against a file version of 1.0.0.x counts as installed, so the shorter
        ' version is taken as a match for the longer one.
        MakePlugin("T_App", plugin.Concat({"VERSION=1.0"}).ToArray())
        Assert.True(isSoftInstalled("T_App.ini"))
        Assert.Equal(folder, getInstallationFolder("T_App.ini"))
        Assert.StartsWith("1.0.0", getInstalledVersion("T_App.ini"))

        ' With VERSION-FROM-FILEVERSION=YES the whole four-part file version is reported and must
        ' equal VERSION.
        MakePlugin("T_App", plugin.Concat({"VERSION=1.0.0.0", "VERSION-FROM-FILEVERSION=YES"}).ToArray())
        Assert.Equal("1.0.0.0", getInstalledVersion("T_App.ini"))
        Assert.True(isSoftInstalled("T_App.ini"))

        MakePlugin("T_App", plugin.Concat({"VERSION=2"}).ToArray())
        Assert.False(isSoftInstalled("T_App.ini"))

        ' The exe name now differs only in case, and there is no VERSION line; the test expects no
        ' detection.
        MakePlugin("T_App", plugin.Select(Function(l) l.Replace("TApp.exe", "tapp.exe")).ToArray())
        Assert.False(isSoftInstalled("T_App.ini"))

        Registry.CurrentUser.CreateSubKey("Software\WipeTest").SetValue("Version", "7.2")
        ' The version is read from the registry value instead. As with 1.0 above, the shorter
        ' VERSION=7 is expected to match 7.2.
        MakePlugin("T_App", plugin.Concat({"VERSION=7", "VERSION-FROM-REGISTRY=HKEY_CURRENT_USER\Software\WipeTest\Version"}).ToArray())
        Assert.True(isSoftInstalled("T_App.ini"))
    End Sub

    <Fact>
    Public Sub AlwaysInstalledOnAndSpecialCommands()
        Fresh()
        ' ALWAYS-INSTALLED-ON is a comma list of OS versions, and the plugin is detected only when
        ' the current one is in it.
        MakePlugin("T_Os", "[DETECTION]", "ALWAYS-INSTALLED-ON=1.0," & OsVersion())
        Assert.True(isSoftInstalled("T_Os.ini"))
        MakePlugin("T_Os", "[DETECTION]", "ALWAYS-INSTALLED-ON=1.0,2.5")
        Assert.False(isSoftInstalled("T_Os.ini"))
        ' A matching OS version is not enough once a SPECIAL-COMMAND is set.
        MakePlugin("T_Os", "[DETECTION]", "ALWAYS-INSTALLED-ON=" & OsVersion(), "SPECIAL-COMMAND=DETECT-SOMETHING")
        Assert.False(isSoftInstalled("T_Os.ini"))
    End Sub

    <Fact>
    Public Sub RunsListNewAndRemovedProgramsAndKeepTheUsersChoices()
        Fresh()
        ' Item 1 has no SELECTED-BY-DEFAULT, so its checkbox starts as "Y"; item 2 says NO and
        ' starts as "N".
        Dim items As String() = {"[ITEMS]", "TOTAL-COUNT=2", "[ITEM1]", "ENG-TITLE=History", "[ITEM2]", "ENG-TITLE=Cache", "SELECTED-BY-DEFAULT=NO"}
        MakePlugin("T_A", {"[GENERAL]", "TITLE=Alpha", "[DETECTION]", "ALWAYS-INSTALLED-ON=" & OsVersion()}.Concat(items).ToArray())
        MakePlugin("T_B", "[GENERAL]", "TITLE=Beta", "[DETECTION]", "ALWAYS-INSTALLED-ON=" & OsVersion())
        Dim changes As String = appSettsFolder & "\installed-changes.ini"
        Dim checkboxes As String = appSettsFolder & "\checkboxes.ini"

        ' Checkbox keys are the plugin file name in upper case followed by the item number, as in
        ' T_A.INI1.
        Assert.True(Analyze(True))
        Assert.Equal({"T_A.ini", "T_B.ini"}, Installed())
        Assert.Equal("2", ReadINI("COUNT", "NEW-INSTALLED", changes))
        Assert.Equal("Y", ReadINI("CHECKBOXES", "T_A.INI1", checkboxes))
        Assert.Equal("N", ReadINI("CHECKBOXES", "T_A.INI2", checkboxes))

        ' A rerun must keep the user's "N" rather than reset it to the default.
        WriteINI("CHECKBOXES", "T_A.INI1", "N", checkboxes)
        Assert.False(Analyze(True))
        Assert.Equal("0", ReadINI("COUNT", "NEW-INSTALLED", changes))
        Assert.Equal("0", ReadINI("COUNT", "REMOVED", changes))
        Assert.Equal("N", ReadINI("CHECKBOXES", "T_A.INI1", checkboxes))

        ' Beta is never detected again; Alpha is upgraded to a new plugin of the same title, and the
        ' user's choice for its History item is kept.
        File.WriteAllText(appSettsFolder & "\NeverDetect.txt", "T_B.ini" & vbCrLf)
        File.Move(PluginsFolder & "/T_A.ini", PluginsFolder & "/T_A2.ini")
        ' Helper keys are the title and the item title in upper case, joined by "-". The "Y" for
        ' Cache is expected to override item 2's default of NO.
        WriteINI("UPGRADE-CHECKBOX-SELECTION-HELPER", "ALPHA-HISTORY", "N", checkboxes)
        WriteINI("UPGRADE-CHECKBOX-SELECTION-HELPER", "ALPHA-CACHE", "Y", checkboxes)
        Assert.True(Analyze(True))
        Assert.Equal({"T_A2.ini"}, Installed())
        Assert.Equal("T_A2.ini", ReadINI("NEW-INSTALLED", "1", changes))
        Assert.Equal("2", ReadINI("COUNT", "REMOVED", changes))
        Assert.Equal("T_A.ini", ReadINI("REMOVED", "1", changes))
        Assert.Equal("T_B.ini", ReadINI("REMOVED", "2", changes))
        Assert.Equal("N", ReadINI("CHECKBOXES", "T_A2.INI1", checkboxes))
        Assert.Equal("Y", ReadINI("CHECKBOXES", "T_A2.INI2", checkboxes))

        ' An empty INSTALLED-MD5 detects afresh: the program counts as new again.
        saveSet("SETTINGS", "INSTALLED-MD5", "")
        Assert.True(Analyze(True))
        ' Only T_A2.ini is detected now, so the new count is 1.
        Assert.Equal("1", ReadINI("COUNT", "NEW-INSTALLED", changes))
    End Sub

End Class
