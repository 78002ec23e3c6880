Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Detection of the installed programs through the DETECTION section of each plugin.
''' </summary>
Public Module WIPE_detection

    ''' <summary>
    ''' Detects every plugin's program, except those in NeverDetect.txt, into installed.ini and
    ''' checks the default items of the newly detected ones in checkboxes.ini. With recordChanges
    ''' the new and removed plugins are listed in installed-changes.ini. An empty INSTALLED-MD5
    ''' detects afresh, as if nothing was installed before. True when the list changed.
    ''' </summary>
    Public Function analyze_installed_progs(ByVal recordChanges As Boolean, ByVal progressLabel As Label, ByVal progressBar As ProgressBar) As Boolean
        Dim installedIni As String = appSettsFolder & "\installed.ini"
        Dim checkboxesIni As String = appSettsFolder & "\checkboxes.ini"

        Dim never As New List(Of String)
        If CheckFile(appSettsFolder & "\NeverDetect.txt") Then
            For Each line As String In File.ReadAllLines(appSettsFolder & "\NeverDetect.txt")
                If Len(line.Trim()) > 0 Then never.Add(UCase(line.Trim()))
            Next
        End If

        Dim previous As New List(Of String)
        If Len(getSet("SETTINGS", "INSTALLED-MD5")) > 0 Then
            For i As Integer = 1 To Val(ReadINI("INFO", "RECORDS", installedIni, "0"))
                previous.Add(ReadINI("INSTALLED", i & "-PLUGIN", installedIni, ""))
            Next
        End If

        Dim plugins() As String = Directory.GetFiles(Application.StartupPath & "\Plugins", "*.ini")
        Array.Sort(plugins, StringComparer.OrdinalIgnoreCase)
        progressBar.Maximum = Math.Max(1, plugins.Length)
        progressBar.Value = 0
        Dim installed As New List(Of String)
        For Each pluginPath As String In plugins
            Dim plugin As String = Path.GetFileName(pluginPath)
            progressLabel.Text = ReadINI("GENERAL", "TITLE", pluginPath, plugin)
            progressBar.Value += 1
            Application.DoEvents()
            If Not never.Contains(UCase(plugin)) AndAlso isSoftInstalled(plugin) Then installed.Add(plugin)
        Next

        If CheckFile(installedIni) Then File.Delete(installedIni)
        WriteINI("INFO", "RECORDS", installed.Count.ToString, installedIni)
        For i As Integer = 1 To installed.Count
            WriteINI("INSTALLED", i & "-PLUGIN", installed(i - 1), installedIni)
        Next

        Dim added As List(Of String) = installed.FindAll(Function(p) Not previous.Contains(p))
        Dim removed As List(Of String) = previous.FindAll(Function(p) Not installed.Contains(p))
        For Each plugin As String In added
            checkDefaultItems(plugin, checkboxesIni)
        Next

        If recordChanges Then
            Dim changesIni As String = appSettsFolder & "\installed-changes.ini"
            If CheckFile(changesIni) Then File.Delete(changesIni)
            WriteINI("COUNT", "NEW-INSTALLED", added.Count.ToString, changesIni)
            WriteINI("COUNT", "REMOVED", removed.Count.ToString, changesIni)
            For i As Integer = 1 To added.Count
                WriteINI("NEW-INSTALLED", i.ToString, added(i - 1), changesIni)
            Next
            For i As Integer = 1 To removed.Count
                WriteINI("REMOVED", i.ToString, removed(i - 1), changesIni)
            Next
        End If

        Dim md5Text As String
        Using md5 As MD5 = MD5.Create()
            md5Text = BitConverter.ToString(md5.ComputeHash(Encoding.UTF8.GetBytes(Join(installed.ToArray(), "|") & "|"))).Replace("-", "")
        End Using
        Dim changed As Boolean = md5Text <> getSet("SETTINGS", "INSTALLED-MD5")
        saveSet("SETTINGS", "INSTALLED-MD5", md5Text)
        ' The tray agent rebuilds its menu from the new list.
        If changed Then saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
        progressLabel.Text = ""
        Return changed
    End Function

    ''' <summary>
    ''' Checks the items of a newly detected plugin: the choice the user made for the same program
    ''' and item title (UPGRADE-CHECKBOX-SELECTION-HELPER), else the item's default.
    ''' </summary>
    Private Sub checkDefaultItems(ByVal plugin As String, ByVal checkboxesIni As String)
        Dim pluginPath As String = Application.StartupPath & "\Plugins\" & plugin
        Dim progTitle As String = UCase(ReadINI("GENERAL", "TITLE", pluginPath, ""))
        For j As Integer = 1 To Val(ReadINI("ITEMS", "TOTAL-COUNT", pluginPath, "0"))
            Dim choice As String = ReadINI("UPGRADE-CHECKBOX-SELECTION-HELPER", progTitle & "-" & UCase(getItemTranslation(plugin, j, getLanguage)), checkboxesIni, "")
            If Len(choice) = 0 Then choice = If(Len(ReadINI("ITEM" & j, "SELECTED-BY-DEFAULT", pluginPath, "")) = 0, "Y", "N")
            WriteINI("CHECKBOXES", UCase(plugin & j), choice, checkboxesIni)
        Next
    End Sub

    ''' <summary>
    ''' True when the plugin's program is installed: always on the listed operating systems;
    ''' otherwise its folder holds EXE-NAME (case-sensitive) and its version begins with VERSION.
    ''' </summary>
    Public Function isSoftInstalled(ByVal plugin As String) As Boolean
        Dim pluginPath As String = Application.StartupPath & "\Plugins\" & plugin
        ' No special command is known, so a plugin that needs one detects nothing.
        If Len(ReadINI("DETECTION", "SPECIAL-COMMAND", pluginPath, "")) > 0 Then Return False

        Dim os As String = Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor
        For Each v As String In Split(ReadINI("DETECTION", "ALWAYS-INSTALLED-ON", pluginPath, ""), ",")
            If v.Trim() = os Then Return True
        Next

        Dim folder As String = getInstallationFolder(plugin)
        If Len(folder) = 0 OrElse Not CheckFolder(folder) Then Return False
        Dim exe As String = exeName(pluginPath)
        If Len(exe) > 0 Then
            Dim found As Boolean = False
            For Each f As String In Directory.GetFiles(folder)
                If Path.GetFileName(f) = exe Then found = True
            Next
            If Not found Then Return False
        End If
        Return getInstalledVersion(plugin).StartsWith(ReadINI("DETECTION", "VERSION", pluginPath, ""))
    End Function

    ''' <summary>
    ''' The installation folder from INSTALL-KEY: a registry key (its default value, else the value
    ''' named by its last part), or "DisplayNamePart|valueName" of an Uninstall entry.
    ''' </summary>
    Public Function getInstallationFolder(ByVal plugin As String) As String
        Dim installKey As String = ReadINI("DETECTION", "INSTALL-KEY", Application.StartupPath & "\Plugins\" & plugin, "")
        If Len(installKey) = 0 Then Return ""
        Dim location As String = ""
        If InStr(installKey, "|") > 0 Then
            Dim parts() As String = Split(installKey, "|")
            For Each uninstall As String In {"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\Microsoft\Windows\CurrentVersion\Uninstall", "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Uninstall"}
                Using key As RegistryKey = openRegKey(uninstall, False)
                    If key IsNot Nothing Then
                        For Each entry As String In key.GetSubKeyNames()
                            Using e As RegistryKey = key.OpenSubKey(entry)
                                If Len(location) = 0 AndAlso e IsNot Nothing AndAlso InStr(CStr(e.GetValue("DisplayName", "")), parts(0), CompareMethod.Text) > 0 Then
                                    location = CStr(e.GetValue(parts(1), ""))
                                End If
                            End Using
                        Next
                    End If
                End Using
            Next
        Else
            location = registryText(installKey)
        End If
        location = cutParameters(location)
        If Len(location) = 0 Then Return ""
        ' An uninstaller or exe path gives its folder.
        If CheckFolder(location) Then Return location
        Return Path.GetDirectoryName(location)
    End Function

    ''' <summary>
    ''' The version from VERSION-FROM-REGISTRY, else the exe's FileVersion (VERSION-FROM-FILEVERSION
    ''' YES) or ProductVersion; "" when none is found.
    ''' </summary>
    Public Function getInstalledVersion(ByVal plugin As String) As String
        Dim pluginPath As String = Application.StartupPath & "\Plugins\" & plugin
        Dim fromRegistry As String = ReadINI("DETECTION", "VERSION-FROM-REGISTRY", pluginPath, "")
        If Len(fromRegistry) > 0 Then Return registryText(fromRegistry)
        Dim exe As String = getInstallationFolder(plugin) & "\" & exeName(pluginPath)
        If Len(exeName(pluginPath)) = 0 OrElse Not CheckFile(exe) Then Return ""
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(exe)
        Dim version As String = If(ReadINI("DETECTION", "VERSION-FROM-FILEVERSION", pluginPath, "") = "YES", info.FileVersion, info.ProductVersion)
        If version Is Nothing Then Return ""
        Return version
    End Function

    ''' <summary>
    ''' EXE-NAME with its parameters cut off.
    ''' </summary>
    Private Function exeName(ByVal pluginPath As String) As String
        Return Path.GetFileName(cutParameters(ReadINI("DETECTION", "EXE-NAME", pluginPath, "")))
    End Function

    ''' <summary>
    ''' A path without quotes and without the parameters behind it: "C:\a b\x.exe" /S gives
    ''' C:\a b\x.exe.
    ''' </summary>
    Private Function cutParameters(ByVal s As String) As String
        s = s.Trim()
        If s.StartsWith("""") Then Return Split(s.Substring(1), """")(0)
        Dim exeEnd As Integer = InStr(s, ".exe ", CompareMethod.Text)
        If exeEnd > 0 Then Return Left(s, exeEnd + 3)
        Return s
    End Function

    ''' <summary>
    ''' The text at a registry location: the default value of the key, else the value named by the
    ''' last part of the path.
    ''' </summary>
    Private Function registryText(ByVal location As String) As String
        Using key As RegistryKey = openRegKey(location, False)
            If key IsNot Nothing AndAlso Len(CStr(key.GetValue("", ""))) > 0 Then Return CStr(key.GetValue("", ""))
        End Using
        Dim cut As Integer = InStrRev(location, "\")
        If cut = 0 Then Return ""
        Using key As RegistryKey = openRegKey(Left(location, cut - 1), False)
            If key IsNot Nothing Then Return CStr(key.GetValue(Mid(location, cut + 1), ""))
        End Using
        Return ""
    End Function

End Module
