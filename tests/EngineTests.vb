Imports System.IO
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' The cleaning engine: each action type measured and then deleted, the placeholders, the stop
''' flag, the group tracker, running programs and the delete options.
''' </summary>
Public Class EngineTests

    ''' <summary>
    ''' Runs the item with RunItem's third argument False and reads currentBytes from the
    ''' wipeTasksDB slot it returns; the tests show this mode counts bytes but leaves every file and
    ''' registry value in place.
    ''' </summary>
    Private Function Measure(ByVal plugin As String, Optional ByVal item As Integer = 1) As Long
        Return wipeTasksDB(RunItem(plugin, item, False)).currentBytes
    End Function

    ''' <summary>
    ''' The same as Measure but with True, which deletes what is counted; the returned bytes are
    ''' what the item found before deleting.
    ''' </summary>
    Private Function Clean(ByVal plugin As String, Optional ByVal item As Integer = 1) As Long
        Return wipeTasksDB(RunItem(plugin, item, True)).currentBytes
    End Function

    <Fact>
    Public Sub FileActionsMeasureWhatTheyDelete()
        Fresh()
        Dim d As String = TempFolder()
        File.WriteAllText(d & "/a.txt", "0123456789")
        ' CLEAN FILE SECTION removes the lines from the start marker through the end marker, both
        ' included, so [Keep], x=1 and y=2 must survive.
        File.WriteAllText(d & "/prefs.ini", "[Keep]" & vbLf & "x=1" & vbLf & "[Recent]" & vbLf & "f1=a" & vbLf & "[End]" & vbLf & "y=2" & vbLf)
        ' The pattern "secret|token" holds two alternatives, so the first and third lines match
        ' and only "plain" is kept.
        File.WriteAllText(d & "/history.txt", "open secret" & vbLf & "plain" & vbLf & "a token here" & vbLf)
        Directory.CreateDirectory(d & "/one/sub")
        ' In DELETE FOLDER ONE, x.tmp matches *.tmp; keep.tmp is excluded by the third parameter
        ' "keep", and sub/y.tmp is never reached because this action does not descend.
        File.WriteAllText(d & "/one/x.tmp", "12345")
        File.WriteAllText(d & "/one/keep.tmp", "12345")
        File.WriteAllText(d & "/one/sub/y.tmp", "12345")
        ' DELETE FOLDER RECURSIVE with *.log reaches rec/sub/b.log but must leave rec/a.txt, which
        ' does not match.
        Directory.CreateDirectory(d & "/rec/sub")
        File.WriteAllText(d & "/rec/a.log", "123")
        File.WriteAllText(d & "/rec/a.txt", "123")
        File.WriteAllText(d & "/rec/sub/b.log", "1234")
        ' The actions name paths with backslashes while the files were written with forward
        ' slashes, so both forms have to resolve to the same files.
        MakeInstalledPlugin("T_Files", "Files",
                            "DELETE FILE;" & d & "\a.txt",
                            "CLEAN FILE SECTION;" & d & "\prefs.ini;[Recent];[End]",
                            "CLEAN FILE LINE;" & d & "\history.txt;secret|token",
                            "DELETE FOLDER ONE;" & d & "\one;*.tmp;keep",
                            "DELETE FOLDER RECURSIVE;" & d & "\rec;*.log;",
                            "NOTHING")
        ' Worked total: 10 (a.txt) + 20 ("[Recent]"+LF 9, "f1=a"+LF 5, "[End]"+LF 6) + 25 ("open
        ' secret"+LF 12, "a token here"+LF 13) + 5 (x.tmp) + 3 (a.log) + 4 (b.log) = 67.
        Dim expected As Long = 10 + Len("[Recent]" & vbLf & "f1=a" & vbLf & "[End]" & vbLf) + Len("open secret" & vbLf & "a token here" & vbLf) + 5 + 3 + 4

        Assert.Equal(expected, Measure("T_Files"))
        Assert.True(File.Exists(d & "/a.txt"))
        Assert.True(File.Exists(d & "/one/x.tmp"))
        Assert.True(File.Exists(d & "/rec/sub/b.log"))
        Assert.Contains("[Recent]", File.ReadAllText(d & "/prefs.ini"))
        ' Measuring stores the total as text under the plugin file name and item number, where
        ' lastCalcRead finds it.
        Assert.Equal(expected.ToString, lastCalcRead("T_Files.ini", 1))

        Assert.Equal(expected, Clean("T_Files"))
        Assert.False(File.Exists(d & "/a.txt"))
        Assert.Equal("[Keep]" & vbLf & "x=1" & vbLf & "y=2" & vbLf, File.ReadAllText(d & "/prefs.ini"))
        Assert.Equal("plain" & vbLf, File.ReadAllText(d & "/history.txt"))
        Assert.Equal({"keep.tmp"}, Directory.GetFiles(d & "/one").Select(Function(f) Path.GetFileName(f)).ToArray())
        Assert.True(File.Exists(d & "/one/sub/y.tmp"))
        Assert.False(File.Exists(d & "/rec/a.log"))
        Assert.False(File.Exists(d & "/rec/sub/b.log"))
        Assert.True(File.Exists(d & "/rec/a.txt"))
        ' A second clean finds nothing left to count, which shows every action deleted exactly
        ' what it had measured.
        Assert.Equal(0L, Clean("T_Files"))
    End Sub

    <Fact>
    Public Sub CleanedLinesLeaveTheOthersAndTheEncodingAsTheyWere()
        Fresh()
        Dim d As String = TempFolder()
        Dim singleByte As Encoding = Encoding.GetEncoding(1252)
        ' Code page 1252 stores é as one byte with no preamble, so any re-encoding of the kept
        ' lines would change the bytes checked below.
        File.WriteAllBytes(d & "/ansi.txt", singleByte.GetBytes("keep Caf" & ChrW(233) & vbCrLf & "secret 1" & vbCrLf & "keep 2" & vbCrLf))
        File.WriteAllText(d & "/wide.txt", "keep " & ChrW(233) & vbCrLf & "secret 2" & vbCrLf, Encoding.Unicode)
        MakeInstalledPlugin("T_Enc", "Enc", "CLEAN FILE LINE;" & d & "\ansi.txt;secret", "CLEAN FILE LINE;" & d & "\wide.txt;secret")

        ' Bytes are counted in each file's own encoding: "secret 1"+CRLF is 10 bytes in the
        ' single-byte file, and "secret 2"+CRLF is 10 characters at 2 bytes each in UTF-16, giving
        ' 10 + 20 = 30.
        Assert.Equal(CLng(Len("secret 1" & vbCrLf) + 2 * Len("secret 2" & vbCrLf)), Clean("T_Enc"))
        Assert.Equal(singleByte.GetBytes("keep Caf" & ChrW(233) & vbCrLf & "keep 2" & vbCrLf), File.ReadAllBytes(d & "/ansi.txt"))
        ' The UTF-16 file must keep its byte-order mark in front of the remaining line.
        Assert.Equal(Encoding.Unicode.GetPreamble().Concat(Encoding.Unicode.GetBytes("keep " & ChrW(233) & vbCrLf)).ToArray(), File.ReadAllBytes(d & "/wide.txt"))
    End Sub

    <Fact>
    Public Sub RegistryActionsMeasureWhatTheyDelete()
        Fresh()
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\WipeTest")
            k.SetValue("Last", "C:\secret.doc")
            k.SetValue("Other", "C:\public.doc")
            Using f As RegistryKey = k.CreateSubKey("Folder")
                f.SetValue("MRU1", "a")
                f.SetValue("Size", 5)
                f.CreateSubKey("MRUList").SetValue("x", "1")
                f.CreateSubKey("Settings").SetValue("y", "2")
            End Using
            Using f As RegistryKey = k.CreateSubKey("Folder2")
                f.SetValue("keepme", "1")
                f.SetValue("v1", "value kept")
                f.SetValue("v2", "gone")
            End Using
            Using t As RegistryKey = k.CreateSubKey("Tree")
                t.CreateSubKey("A\B").SetValue("MRU", "deep")
                t.CreateSubKey("A").SetValue("other", "stay")
                t.CreateSubKey("C\MRUCache").SetValue("z", "1")
            End Using
        End Using
        Dim root As String = "HKEY_CURRENT_USER\Software\WipeTest"
        ' PAIR deletes a value only when its data contains the third parameter, so Last goes and
        ' Other stays. FOLDER, given here as HKCU, removes matching value names and, with YES,
        ' matching subkeys. FOLDER 2 keeps values whose name contains "keep" or whose data
        ' contains "kept". TREE removes matching value names at any depth but not subkeys whose
        ' names match.
        MakeInstalledPlugin("T_Reg", "Reg",
                            "DELETE REGISTRY PAIR;" & root & ";Last;secret",
                            "DELETE REGISTRY PAIR;" & root & ";Other;secret",
                            "DELETE REGISTRY FOLDER;HKCU\Software\WipeTest\Folder;MRU;YES",
                            "DELETE REGISTRY FOLDER 2;" & root & "\Folder2;keep;kept",
                            "DELETE REGISTRY TREE;" & root & "\Tree;MRU;")

        Dim measured As Long = Measure("T_Reg")
        ' Only a positive count is checked here; the exact registry byte count is then held to by
        ' Clean returning the same figure.
        Assert.True(measured > 0)
        Assert.Equal("C:\secret.doc", Registry.GetValue(root, "Last", Nothing))
        Assert.Equal(measured, Clean("T_Reg"))

        Assert.Null(Registry.GetValue(root, "Last", Nothing))
        Assert.Equal("C:\public.doc", Registry.GetValue(root, "Other", Nothing))
        Using f As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\WipeTest\Folder")
            ' MRU1 and the MRUList subkey are gone; the Size value and the Settings subkey stay.
            Assert.Equal({"Size"}, f.GetValueNames())
            ' Subkey names are lowercased before comparing, so the check does not depend on the
            ' case the registry reports.
            Assert.Equal({"settings"}, f.GetSubKeyNames().Select(Function(n) LCase(n)).ToArray())
        End Using
        Using f As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\WipeTest\Folder2")
            Assert.Equal({"keepme", "v1"}, f.GetValueNames().OrderBy(Function(n) n).ToArray())
        End Using
        Assert.Null(Registry.GetValue(root & "\Tree\A\B", "MRU", Nothing))
        Assert.Equal("stay", Registry.GetValue(root & "\Tree\A", "other", Nothing))
        ' MRUCache matches the pattern as a subkey name, yet it and its value survive the tree
        ' action.
        Assert.Equal("1", Registry.GetValue(root & "\Tree\C\MRUCache", "z", Nothing))
    End Sub

    <Fact>
    Public Sub PlaceholdersExpandAndUnknownSpecialActionsAreReported()
        Fresh()
        Dim appData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/WipeTestA"
        Directory.CreateDirectory(appData)
        File.WriteAllText(appData & "/f.txt", "12")
        Dim temp As String = TempFolder()
        File.WriteAllText(temp & "/t.txt", "123")
        Dim installed As String = TempFolder()
        File.WriteAllText(installed & "/log.txt", "1234")
        Registry.CurrentUser.CreateSubKey("Software\WipeTest\App").SetValue("", installed)
        ' %A% must expand to the ApplicationData folder, %T% to the parent of the TempFolder
        ' result, and %IN% to the default value of the INSTALL-KEY registry key; the three files
        ' give 2 + 3 + 4 = 9 bytes.
        MakePlugin("T_Vars", "[GENERAL]", "TITLE=Vars", "[DETECTION]", "INSTALL-KEY=HKEY_CURRENT_USER\Software\WipeTest\App", "[ITEMS]", "TOTAL-COUNT=1", "[ITEM1]", "ACTIONS-COUNT=4",
                   "ACTION-1-DO=DELETE FILE", "ACTION-1-PARAM1=%A%\WipeTestA\f.txt",
                   "ACTION-2-DO=DELETE FILE", "ACTION-2-PARAM1=%T%\" & Path.GetFileName(temp) & "\t.txt",
                   "ACTION-3-DO=DELETE FILE", "ACTION-3-PARAM1=%IN%\log.txt",
                   "ACTION-4-DO=SPECIAL ACTION", "ACTION-4-PARAM1=FLUSH DNS")
        Using ok As New TextBox With {.Multiline = True}, err As New TextBox With {.Multiline = True}
            ' The two text boxes collect the per-action report: one non-empty line for each file
            ' found, and an error for the special action the engine does not know.
            Assert.Equal(9L, wipeTasksDB(RunItem("T_Vars", 1, False, ok, err)).currentBytes)
            Assert.Equal(3, ok.Lines.Count(Function(l) l.Length > 0))
            Assert.Contains("Unknown special action: FLUSH DNS", err.Text)
        End Using
        Assert.Equal("", getFFprofile())
    End Sub

    <Fact>
    Public Sub StopFlagEndsATaskWithoutResult()
        Fresh()
        Dim d As String = TempFolder()
        ' With 3000 files the background task is still working when the stop flag is set, so the
        ' stop is tested mid-run.
        For i As Integer = 1 To 3000
            File.WriteAllText(d & "/f" & i & ".tmp", "x")
        Next
        MakeInstalledPlugin("T_Stop", "Stop", "DELETE FOLDER ONE;" & d & ";*;")
        ' processPlugin returns the index of the task's slot in wipeTasksDB, which is how the flag
        ' is set and the running state polled.
        Dim slot As Integer = processPlugin(New taskEnviroment With {.doDelete = True, .pluginFileName = "T_Stop.ini", .pluginItemID = 1, .runInBackground = True})
        wipeTasksDB(slot).stopProcessFlag = True
        Assert.True(Pump(Function() Not wipeTasksDB(slot).isRunning))
        ' At least one file is left, showing the deletion ended early.
        Assert.True(Directory.GetFiles(d).Length > 0)
        ' A stopped task stores no result, so its last calculation stays empty.
        Assert.Equal("", lastCalcRead("T_Stop.ini", 1))
    End Sub

    <Fact>
    Public Sub GroupCallbackRunsOnceAfterAllAdded()
        OnUi(Sub()
                 Fresh()
                 Dim d As String = TempFolder()
                 File.WriteAllText(d & "/a.txt", "12345")
                 MakeInstalledPlugin("T_Group", "Group", "DELETE FILE;" & d & "\a.txt")
                 Dim calls As Integer = 0
                 ' Both tasks share this group ID, so their bytes add up into one wipeGroupsDB
                 ' entry.
                 Dim gid As Long = createGroupID()
                 For i As Integer = 1 To 2
                     ' doDelete is not set, so each task only measures the same 5-byte file.
                     processPlugin(New taskEnviroment With {.pluginFileName = "T_Group.ini", .pluginItemID = 1, .runInBackground = True, .groupID = gid, .groupCallBackSub = Function(g As Long) As Long
                                                                                                                                                                 calls += 1
                                                                                                                                                                 Return 0
                                                                                                                                                             End Function})
                 Next
                 ' Even after time for both tasks to finish, the callback has not run, because the
                 ' group has not yet been told all tasks were added.
                 PumpFor(500)
                 Assert.Equal(0, calls)
                 ' The "alladded" update is what releases the group callback.
                 updateGroupInformation(gid, "alladded", 0, "")
                 Assert.True(Pump(Function() calls > 0))
                 ' Waiting on after the first call checks that the callback does not fire a second
                 ' time.
                 PumpFor(400)
                 Assert.Equal(1, calls)
                 ' Both measuring tasks counted the same 5-byte file, so the group holds 2 × 5 =
                 ' 10.
                 Assert.Equal(10L, wipeGroupsDB.First(Function(g) g.groupID = gid).bytesDetectedCurrently)
             End Sub)
    End Sub

    <Fact>
    Public Sub ItemOfARunningProgramIsSkippedOnChoiceTwo()
        Fresh()
        Dim d As String = TempFolder()
        File.WriteAllText(d & "/a.txt", "12345")
        ' The running program is a copy of sleep under a name that only this test uses.
        File.Copy("/bin/sleep", d & "/wipetestsleep")
        ' CLOSEEXE names the program with .exe although the copy has no extension, so the running
        ' check has to match it anyway.
        MakePlugin("T_Run", "[GENERAL]", "TITLE=Run", "CLOSEEXE=wipetestsleep.exe", "[ITEMS]", "TOTAL-COUNT=1", "[ITEM1]", "ENG-TITLE=History", "ACTIONS-COUNT=1", "ACTION-1-DO=DELETE FILE", "ACTION-1-PARAM1=" & d & "\a.txt")
        Using sleeper As Process = Process.Start(d & "/wipetestsleep", "60"), err As New TextBox With {.Multiline = True}
            Try
                ' While the program runs, the item is skipped: nothing is counted or deleted, and
                ' the reason goes to the error box.
                Assert.Equal(0L, wipeTasksDB(RunItem("T_Run", 1, True, Nothing, err)).currentBytes)
                Assert.True(File.Exists(d & "/a.txt"))
                Assert.Contains("wipetestsleep.exe is running", err.Text)
            Finally
                sleeper.Kill()
            End Try
        End Using
        ' Once the process is killed, the same item is cleaned normally and reports the file's 5
        ' bytes.
        Assert.Equal(5L, Clean("T_Run"))
    End Sub

    <Fact>
    Public Sub ProDeleteOptionsAreNotAppliedUnpaid()
        Fresh()
        Dim d As String = TempFolder()
        Dim sdelete As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/Wipe/sdelete.exe"
        File.WriteAllText(sdelete, "#!/bin/sh" & vbLf & "touch " & d & "/sdelete-ran" & vbLf)
        Process.Start("chmod", "+x " & sdelete).WaitForExit()
        saveSet("SETTINGS", "DELMET", psEncrypt("9", "ola"))
        saveSet("SETTINGS", "RENAME-FILES", "YES")
        saveSet("SETTINGS", "SDELETE", "YES")
        MakeInstalledPlugin("T_Opts", "Opts", "DELETE FILE;" & d & "\a.txt")

        ' A second name of the same file shows what happened to its content.
        For Each emptyFiles As String In {"NO", ""}
            saveSet("SETTINGS", "EMPTY-FILES", emptyFiles)
            File.WriteAllText(d & "/a.txt", "content")
            ' The hard link is a second name for a.txt's content, so it still shows that content
            ' after a.txt is gone.
            Process.Start("ln", """" & d & "/a.txt"" """ & d & "/link.txt""").WaitForExit()
            Assert.Equal(7L, Clean("T_Opts"))
            Assert.False(File.Exists(d & "/a.txt"))
            ' With EMPTY-FILES set to "NO" the content survives the deletion; with an empty
            ' setting the file is emptied before it is removed.
            Assert.Equal(If(emptyFiles = "NO", "content", ""), File.ReadAllText(d & "/link.txt"))
            ' Only link.txt remains: no sdelete-ran marker and no renamed leftover of a.txt, so
            ' neither RENAME-FILES nor SDELETE took effect.
            Assert.Equal(1, Directory.GetFiles(d).Length)
            File.Delete(d & "/link.txt")
        Next
    End Sub

End Class
