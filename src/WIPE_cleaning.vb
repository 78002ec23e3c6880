Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' The cleaning engine. processPlugin runs one item of a plugin in a slot of wipeTasksDB; items
''' that report to a group of wipeGroupsDB add their bytes to it, and the timer task tracker calls
''' the group's callback once, on the UI thread, after "alladded" when none of its tasks runs.
''' </summary>
Public Module WIPE_cleaning

    ''' <summary>
    ''' Receives the group's ID. taskTracker_Tick calls it once, after the group is marked
    ''' "alladded" and none of its tasks is running.
    ''' </summary>
    Public Delegate Function GroupCallBack(ByVal gid As Long) As Long

    ''' <summary>
    ''' The settings of one run of one plugin item, passed to processPlugin and copied into the
    ''' task's slot, where every action of the run reads it back.
    ''' </summary>
    Public Structure taskEnviroment
        ''' <summary>
        ''' False only measures, so files, lines and registry entries are counted and listed but
        ''' left in place.
        ''' </summary>
        Dim doDelete As Boolean
        ''' <summary>
        ''' Both result boxes are filled through addLine, so they may be the same TextBox, as in the
        ''' tracks viewer, or Nothing.
        ''' </summary>
        Dim ListBox_OK As TextBox
        Dim ListBox_ERR As TextBox
        Dim pluginFileName As String
        ''' <summary>
        ''' Selects the plugin section ITEM&lt;n&gt;; 3 reads section ITEM3.
        ''' </summary>
        Dim pluginItemID As Integer
        ''' <summary>
        ''' After the run, a control with this name is searched for under expressCalcLabelOnObject
        ''' and given the byte count.
        ''' </summary>
        Dim expressCalcLabelName As String
        Dim expressCalcLabelOnObject As Control
        Dim runInBackground As Boolean
        Dim groupCallBackSub As GroupCallBack
        ''' <summary>
        ''' 0 means no group; any other value must come from createGroupID, or the task's bytes and
        ''' callback are ignored.
        ''' </summary>
        Dim groupID As Long
        ''' <summary>
        ''' 0 asks before closing the item's running program, 1 closes it, 2 skips the item.
        ''' </summary>
        Dim howCloseRunningApps_0ask1close2skip As Integer
    End Structure

    ''' <summary>
    ''' One slot of wipeTasksDB, reused by later tasks once isRunning is False.
    ''' </summary>
    Public Structure wipeTask
        ''' <summary>
        ''' The slot's busy flag, set under dbLock by processPlugin and cleared by runTask as its
        ''' last step.
        ''' </summary>
        Dim isRunning As Boolean
        ''' <summary>
        ''' Polled between actions, between files of a folder and between subkeys; the run then ends
        ''' early and reports no estimate.
        ''' </summary>
        Dim stopProcessFlag As Boolean
        Dim pluginFileName As String
        Dim pluginItemID As Integer
        ''' <summary>
        ''' Reset to 0 when the slot is taken and raised by addBytes, so it holds only this run's
        ''' bytes.
        ''' </summary>
        Dim currentBytes As Long
        Dim env As taskEnviroment
    End Structure

    ''' <summary>
    ''' A group collects tasks whose totals and completion are reported together, through one
    ''' callback.
    ''' </summary>
    Public Structure wipeGroup
        Dim groupID As Long
        ''' <summary>
        ''' The sum of the bytes that addBytes has added for every task of the group.
        ''' </summary>
        Dim bytesDetectedCurrently As Long
        Dim helperStringInformation As String
        ''' <summary>
        ''' Without this flag the callback never fires, even after all tasks have ended.
        ''' </summary>
        Dim allAdded As Boolean
        Dim callBack As GroupCallBack
        ''' <summary>
        ''' Set before the callback runs, so each group gets at most one call.
        ''' </summary>
        Dim callBackDone As Boolean
    End Structure

    ''' <summary>
    ''' A finished estimate waiting for expressCalcTimerTick to put it into its label.
    ''' </summary>
    Private Structure finishedLabel
        ''' <summary>
        ''' The control under which the label is searched; entries whose owner has been disposed are
        ''' dropped.
        ''' </summary>
        Dim owner As Control
        Dim labelName As String
        Dim text As String
    End Structure

    ''' <summary>
    ''' The delete options of one task, read once when it starts.
    ''' </summary>
    Private Structure deleteOptions
        Dim emptyFiles As Boolean
        ''' <summary>
        ''' An index into overwritePasses; 0 overwrites nothing.
        ''' </summary>
        Dim overwriteMethod As Integer
        Dim renameFiles As Boolean
        ''' <summary>
        ''' Above 0, sdelete.exe deletes the file with this many passes; 0 deletes it with
        ''' File.Delete.
        ''' </summary>
        Dim sdeletePasses As Integer
    End Structure

    ''' <summary>
    ''' The bound 501 gives 502 slots, indexes 0 to 501, which every loop over the tasks assumes.
    ''' </summary>
    Public wipeTasksDB(501) As wipeTask
    ' Slot 0 is group 0, the tasks of no group.
    Public wipeGroupsDB(0) As wipeGroup

    ''' <summary>
    ''' Guards wipeTasksDB, wipeGroupsDB, lastSlot, lastGroupID and finishedLabels across the UI
    ''' thread and the worker threads.
    ''' </summary>
    Private dbLock As New Object
    Private lastGroupID As Long = 0
    ''' <summary>
    ''' Starting at -1 makes the first slot search begin at index 0.
    ''' </summary>
    Private lastSlot As Integer = -1
    Private finishedLabels As New List(Of finishedLabel)
    ''' <summary>
    ''' Created by the first createGroupID call; until then, no group callback can fire.
    ''' </summary>
    Private WithEvents taskTracker As System.Windows.Forms.Timer

    ' Overwrite passes of the delete methods DELM-0 to DELM-9; method 1 writes zeros, the others
    ' random data.
    Private ReadOnly overwritePasses() As Integer = {0, 1, 1, 2, 3, 4, 5, 7, 10, 35}

#Region "Tasks and groups"

    ''' <summary>
    ''' Runs item ITEM&lt;pluginItemID&gt; of the plugin in a free slot and returns the slot. In the
    ''' background it returns at once; otherwise when the item is done.
    ''' </summary>
    Public Function processPlugin(ByVal task As taskEnviroment) As Integer
        Dim slot As Integer = -1
        Do
            SyncLock dbLock
                For n As Integer = 1 To 502
                    ' The search starts just after the last slot taken and wraps around, so slots
                    ' are used in turn. For example, lastSlot 501 and n 1 give slot 0, and all 502
                    ' slots are tried once.
                    Dim i As Integer = (lastSlot + n) Mod 502
                    If Not wipeTasksDB(i).isRunning Then
                        slot = i
                        Exit For
                    End If
                Next
                If slot > -1 Then
                    lastSlot = slot
                    ' The slot is claimed inside the same lock as the search, so two callers can
                    ' never take the same slot.
                    wipeTasksDB(slot).isRunning = True
                    wipeTasksDB(slot).stopProcessFlag = False
                    wipeTasksDB(slot).pluginFileName = task.pluginFileName
                    wipeTasksDB(slot).pluginItemID = task.pluginItemID
                    wipeTasksDB(slot).currentBytes = 0
                    wipeTasksDB(slot).env = task
                    Dim g As Integer = groupIndex(task.groupID)
                    ' Only the first callback given for a group is kept; later tasks of the group
                    ' cannot replace it.
                    If g > 0 AndAlso wipeGroupsDB(g).callBack Is Nothing Then wipeGroupsDB(g).callBack = task.groupCallBackSub
                End If
            End SyncLock
            ' Every slot is busy: wait for one to end.
            If slot = -1 Then
                ' The wait keeps pumping messages so the window stays responsive, and a running
                ' task's results can still be posted, until a slot frees up.
                Application.DoEvents()
                Thread.Sleep(10)
            End If
        Loop While slot = -1

        If task.runInBackground Then
            ' The thread is a background thread, so it does not keep the process alive once the
            ' form's closing handler ends the program.
            Dim worker As New Thread(Sub() runTask(slot))
            worker.IsBackground = True
            worker.Start()
        Else
            runTask(slot)
        End If
        Return slot
    End Function

    Public Function createGroupID() As Long
        Dim gid As Long
        SyncLock dbLock
            lastGroupID += 1
            gid = lastGroupID
            ' Grows the array by one, so the new group sits at the last index. The first call
            ' turns length 1 into 2 and stores group 1 at index 1.
            ReDim Preserve wipeGroupsDB(wipeGroupsDB.Length)
            wipeGroupsDB(UBound(wipeGroupsDB)).groupID = gid
            wipeGroupsDB(UBound(wipeGroupsDB)).helperStringInformation = ""
        End SyncLock
        ' A Windows Forms timer raises Tick on the thread that created it, so the callbacks run on
        ' whichever thread first calls createGroupID.
        If taskTracker Is Nothing Then
            taskTracker = New System.Windows.Forms.Timer()
            taskTracker.Interval = 100
            taskTracker.Enabled = True
        End If
        Return gid
    End Function

    ''' <summary>
    ''' "infostring" sets the group's text; "alladded" says that no more tasks come. value is not
    ''' used by either.
    ''' </summary>
    Public Sub updateGroupInformation(ByVal gid As Long, ByVal what As String, ByVal value As Long, ByVal text As String)
        SyncLock dbLock
            Dim g As Integer = groupIndex(gid)
            ' Group 0 and unknown IDs give an index below 1 and are ignored.
            If g < 1 Then Exit Sub
            If what = "infostring" Then wipeGroupsDB(g).helperStringInformation = text
            If what = "alladded" Then wipeGroupsDB(g).allAdded = True
        End SyncLock
    End Sub

    ''' <summary>
    ''' The last estimate of an item, "" when it was never measured.
    ''' </summary>
    Public Function lastCalcRead(ByVal pluginFile As String, ByVal itemID As Integer) As String
        ' The key is the plugin file name followed by the item ID, upper-cased; "foo.ini" with
        ' item 3 reads FOO.INI3.
        Return ReadINI("LASTCALC", UCase(pluginFile & itemID), appSettsFolder & "\lastcalc.ini", "")
    End Function

    ''' <summary>
    ''' Puts the finished estimates of the form's items into their labels.
    ''' </summary>
    Public Sub expressCalcTimerTick(ByVal form As Form)
        Dim ready As New List(Of finishedLabel)
        SyncLock dbLock
            ' The loop walks a copy, so entries can be removed from the list while it runs.
            For Each f As finishedLabel In finishedLabels.ToArray()
                If f.owner.IsDisposed Then
                    finishedLabels.Remove(f)
                ElseIf f.owner.FindForm() Is form Then
                    ready.Add(f)
                    finishedLabels.Remove(f)
                End If
            Next
        End SyncLock
        For Each f As finishedLabel In ready
            ' The search covers every descendant of the owner and runs outside the lock; when no
            ' control has the name, the result is dropped.
            Dim found() As Control = f.owner.Controls.Find(f.labelName, True)
            If found.Length > 0 Then found(0).Text = f.text
        Next
    End Sub

    Private Sub taskTracker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles taskTracker.Tick
        ' Index 0 is group 0, the tasks of no group, which have no callback.
        For i As Integer = 1 To wipeGroupsDB.Length - 1
            Dim cb As GroupCallBack = Nothing, gid As Long
            SyncLock dbLock
                If wipeGroupsDB(i).allAdded And Not wipeGroupsDB(i).callBackDone Then
                    gid = wipeGroupsDB(i).groupID
                    Dim running As Boolean = False
                    For s As Integer = 0 To 501
                        If wipeTasksDB(s).isRunning And wipeTasksDB(s).env.groupID = gid Then running = True
                    Next
                    If Not running Then
                        ' The group is marked done even when it has no callback, so it is not
                        ' checked again.
                        wipeGroupsDB(i).callBackDone = True
                        cb = wipeGroupsDB(i).callBack
                    End If
                End If
            End SyncLock
            ' The callback is fetched under the lock but called after the lock is released.
            If cb IsNot Nothing Then cb(gid)
        Next
    End Sub

    Private Function groupIndex(ByVal gid As Long) As Integer
        For i As Integer = 1 To wipeGroupsDB.Length - 1
            If wipeGroupsDB(i).groupID = gid Then Return i
        Next
        Return -1
    End Function

    Private Sub runTask(ByVal slot As Integer)
        ' A structure copy, read once; later changes to the slot do not affect this run.
        Dim env As taskEnviroment = wipeTasksDB(slot).env
        Dim cleaned As Boolean = True
        Try
            cleaned = cleanItem(slot, env)
        Catch ex As Exception
            addLine(env.ListBox_ERR, env.pluginFileName & " " & env.pluginItemID & ": " & ex.Message)
            ehrrRecord("CLN1")
        End Try
        ' A stopped task leaves both the saved estimate and its label unchanged.
        If Not wipeTasksDB(slot).stopProcessFlag Then
            Dim bytes As Long = wipeTasksDB(slot).currentBytes
            ' After a clean the item holds no tracks; a skipped item keeps the estimate it had.
            Dim estimate As String = If(env.doDelete, "0", bytes.ToString)
            ' A skipped item (cleaned False) and an unchanged estimate do not write lastcalc.ini
            ' or flag the tray agent.
            If cleaned And estimate <> lastCalcRead(env.pluginFileName, env.pluginItemID) Then
                WriteINI("LASTCALC", UCase(env.pluginFileName & env.pluginItemID), estimate, appSettsFolder & "\lastcalc.ini")
                ' The tray agent rebuilds its menu with the new estimate.
                saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
            End If
            ' The label always shows the bytes found, even after a delete, where the saved
            ' estimate becomes "0".
            If env.expressCalcLabelOnObject IsNot Nothing And Len(env.expressCalcLabelName) > 0 Then
                SyncLock dbLock
                    ' Only the newest result for each label is kept, so an older run cannot
                    ' overwrite a newer one.
                    finishedLabels.RemoveAll(Function(f) f.owner Is env.expressCalcLabelOnObject And f.labelName = env.expressCalcLabelName)
                    finishedLabels.Add(New finishedLabel With {.owner = env.expressCalcLabelOnObject, .labelName = env.expressCalcLabelName, .text = bytes.ToString})
                End SyncLock
            End If
        End If
        ' Cleared last, so taskTracker sees the task as running until its estimate and label
        ' result are stored.
        wipeTasksDB(slot).isRunning = False
    End Sub

    ''' <summary>
    ''' The task's total and its group's total change under one lock, so the two never drift apart.
    ''' </summary>
    Private Sub addBytes(ByVal slot As Integer, ByVal bytes As Long)
        SyncLock dbLock
            wipeTasksDB(slot).currentBytes += bytes
            Dim g As Integer = groupIndex(wipeTasksDB(slot).env.groupID)
            If g > 0 Then wipeGroupsDB(g).bytesDetectedCurrently += bytes
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds a line to a results box, on the thread that owns it.
    ''' </summary>
    Private Sub addLine(ByVal box As TextBox, ByVal text As String)
        If box Is Nothing Then Exit Sub
        If box.InvokeRequired Then
            ' A call from a worker thread queues itself on the box's thread and returns without
            ' waiting.
            box.BeginInvoke(New Action(Of TextBox, String)(AddressOf addLine), box, text)
        Else
            box.AppendText(text & vbCrLf)
        End If
    End Sub

#End Region

#Region "Actions"

    ''' <summary>
    ''' Runs the item's actions; False when it was skipped because its program runs.
    ''' </summary>
    Private Function cleanItem(ByVal slot As Integer, ByVal env As taskEnviroment) As Boolean
        Dim plugin As String = Application.StartupPath & "\Plugins\" & env.pluginFileName
        Dim section As String = "ITEM" & env.pluginItemID

        If env.doDelete Then
            Dim closeExe As String = ReadINI("GENERAL", "CLOSEEXE", plugin, "")
            ' A running program is checked for only when deleting; measuring leaves it open.
            If Len(closeExe) > 0 AndAlso Not closeRunningProgram(closeExe, env.howCloseRunningApps_0ask1close2skip) Then
                addLine(env.ListBox_ERR, closeExe & " is running: " & ReadINI(section, "ENG-TITLE", plugin, "") & " was not cleaned")
                Return False
            End If
        End If

        Dim opts As deleteOptions
        ' Every option other than emptyFiles keeps its zero default unless PRO_isItPro returns
        ' True.
        opts.emptyFiles = getSet("SETTINGS", "EMPTY-FILES") <> "NO"
        If PRO_isItPro() Then
            opts.overwriteMethod = Val(psDecrypt(getSet("SETTINGS", "DELMET"), "ola"))
            opts.renameFiles = getSet("SETTINGS", "RENAME-FILES") = "YES"
            ' At least one pass is used; an empty or non-numeric SDELETE-PASSES gives Val 0 and
            ' then 1.
            If getSet("SETTINGS", "SDELETE") = "YES" And CheckFile(appSettsFolder & "\sdelete.exe") Then opts.sdeletePasses = Math.Max(1, Val(getSet("SETTINGS", "SDELETE-PASSES")))
        End If

        ' Actions are numbered from 1; a missing ACTIONS-COUNT gives 0 and runs none.
        Dim count As Integer = Val(ReadINI(section, "ACTIONS-COUNT", plugin, "0"))
        For a As Integer = 1 To count
            If wipeTasksDB(slot).stopProcessFlag Then Exit For
            Dim doWhat As String = ReadINI(section, "ACTION-" & a & "-DO", plugin, "")
            ' Index 0 is unused; PARAM1 to PARAM5 fill indexes 1 to 5, each with its placeholders
            ' expanded.
            Dim p(5) As String
            For k As Integer = 1 To 5
                p(k) = expandPath(ReadINI(section, "ACTION-" & a & "-PARAM" & k, plugin, ""), env.pluginFileName)
            Next
            Select Case doWhat
                Case "NOTHING", "-", ""
                Case "DELETE FILE"
                    If CheckFile(p(1)) Then removeFile(slot, p(1), opts)
                Case "CLEAN FILE SECTION"
                    cleanFileLines(slot, p(1), p(2), p(3), "")
                Case "CLEAN FILE LINE"
                    cleanFileLines(slot, p(1), "", "", p(2))
                Case "DELETE FOLDER ONE"
                    cleanFolder(slot, p(1), p(2), p(3), False, opts)
                Case "DELETE FOLDER RECURSIVE"
                    cleanFolder(slot, p(1), p(2), p(3), True, opts)
                Case "DELETE REGISTRY PAIR"
                    ' The key is opened writable only when deleting, and Using disposes it after
                    ' the action.
                    Using key As RegistryKey = openRegKey(p(1), env.doDelete)
                        ' An empty third parameter matches any data, because holds treats an empty
                        ' string as found.
                        If key IsNot Nothing AndAlso key.GetValue(p(2)) IsNot Nothing AndAlso holds(regValueText(key.GetValue(p(2))), p(3)) Then removeRegValue(slot, key, p(1), p(2))
                    End Using
                Case "DELETE REGISTRY FOLDER"
                    Using key As RegistryKey = openRegKey(p(1), env.doDelete)
                        If key IsNot Nothing Then cleanRegKey(slot, key, p(1), p(2), p(3) = "YES", False)
                    End Using
                Case "DELETE REGISTRY FOLDER 2"
                    Using key As RegistryKey = openRegKey(p(1), env.doDelete)
                        If key IsNot Nothing Then
                            For Each name As String In key.GetValueNames()
                                ' This keeps the values whose names hold p(2) or whose data holds
                                ' p(3) and removes all others. With p(2) "Keep", "KeepMe" stays
                                ' and "Recent1" goes; with both empty, every value goes.
                                If Not (Len(p(2)) > 0 AndAlso holds(name, p(2))) And Not (Len(p(3)) > 0 AndAlso holds(regValueText(key.GetValue(name)), p(3))) Then removeRegValue(slot, key, p(1), name)
                            Next
                        End If
                    End Using
                Case "DELETE REGISTRY TREE"
                    Using key As RegistryKey = openRegKey(p(1), env.doDelete)
                        If key IsNot Nothing Then cleanRegKey(slot, key, p(1), p(2), p(3) = "YES", True)
                    End Using
                Case "SPECIAL ACTION"
                    addLine(env.ListBox_ERR, "Unknown special action: " & p(1))
                Case Else
                    addLine(env.ListBox_ERR, "Unknown action: " & doWhat)
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' True when text holds the string, ignoring case; an empty string is held by every text.
    ''' </summary>
    Private Function holds(ByVal text As String, ByVal s As String) As Boolean
        Return Len(s) = 0 OrElse text.IndexOf(s, StringComparison.OrdinalIgnoreCase) > -1
    End Function

    ''' <summary>
    ''' Asks (0), closes (1) or skips (2) when the program runs. False skips the item. The question
    ''' is asked on the UI thread, and only Yes closes the program.
    ''' </summary>
    Private Function closeRunningProgram(ByVal exe As String, ByVal how As Integer) As Boolean
        ' The lookup uses the name without its extension, so "foo.exe" finds the processes named
        ' "foo".
        Dim running() As Process = Process.GetProcessesByName(Path.GetFileNameWithoutExtension(exe))
        If running.Length = 0 Then Return True
        If how = 2 Then Return False
        If how = 0 Then
            ' The translated question marks the executable's name with "1%".
            Dim ask As Func(Of MsgBoxResult) = Function() MsgBox(Replace(getTranslation("161"), "1%", exe), MsgBoxStyle.Question + MsgBoxStyle.YesNo, softwareTitle)
            Dim ui As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault()
            ' When the first open form belongs to another thread, the question is shown through
            ' Invoke on that form's thread; otherwise it is shown directly.
            If If(ui IsNot Nothing AndAlso ui.InvokeRequired, ui.Invoke(ask), ask()) <> MsgBoxResult.Yes Then Return False
        End If
        For Each p As Process In running
            Try
                ' Each process is asked to close its main window and given 5 seconds before it is
                ' killed. Errors, such as the process having already exited, are ignored.
                p.CloseMainWindow()
                If Not p.WaitForExit(5000) Then p.Kill()
                p.WaitForExit(5000)
            Catch ex As Exception
            End Try
        Next
        Return True
    End Function

    Private Sub removeFile(ByVal slot As Integer, ByVal file As String, ByVal opts As deleteOptions)
        Dim env As taskEnviroment = wipeTasksDB(slot).env
        Try
            ' The size is read before any wiping, so the count is the original length; a missing
            ' file throws and goes to the error box with no bytes added.
            Dim size As Long = New FileInfo(file).Length
            If env.doDelete Then wipeFile(file, opts)
            addBytes(slot, size)
            addLine(env.ListBox_OK, file)
        Catch ex As Exception
            addLine(env.ListBox_ERR, file & ": " & ex.Message)
        End Try
    End Sub

    Private Sub wipeFile(ByVal file As String, ByVal opts As deleteOptions)
        ' Methods 1 to 9 overwrite the file in place. Method 1 never fills the buffer, so it
        ' writes zeros; method 3 makes 2 random passes.
        If opts.overwriteMethod > 0 And opts.overwriteMethod <= 9 Then
            Dim buffer(65535) As Byte
            Dim rnd As New Random()
            Using fs As New FileStream(file, FileMode.Open, FileAccess.Write)
                For pass As Integer = 1 To overwritePasses(opts.overwriteMethod)
                    fs.Position = 0
                    Dim left As Long = fs.Length
                    While left > 0
                        If opts.overwriteMethod > 1 Then rnd.NextBytes(buffer)
                        ' The last chunk is cut to the bytes left. A 100000-byte file gets 65536
                        ' and then 34464 bytes; left drops below 0 and the pass ends.
                        fs.Write(buffer, 0, CInt(Math.Min(left, buffer.Length)))
                        left -= buffer.Length
                    End While
                    fs.Flush()
                Next
            End Using
        End If
        If opts.emptyFiles Then
            Using fs As New FileStream(file, FileMode.Truncate, FileAccess.Write)
            End Using
        End If
        If opts.renameFiles Then
            ' The random name stays in the same folder, and file now holds it, so the deletion
            ' below finds the renamed file.
            Dim renamed As String = Path.Combine(Path.GetDirectoryName(file), Path.GetRandomFileName())
            System.IO.File.Move(file, renamed)
            file = renamed
        End If
        If opts.sdeletePasses > 0 Then
            Dim sd As New ProcessStartInfo(appSettsFolder & "\sdelete.exe", "-accepteula -q -p " & opts.sdeletePasses & " """ & file & """")
            sd.WindowStyle = ProcessWindowStyle.Hidden
            Using p As Process = Process.Start(sd)
                ' The task's thread blocks until sdelete exits.
                p.WaitForExit()
            End Using
        Else
            System.IO.File.Delete(file)
        End If
    End Sub

    ''' <summary>
    ''' Removes the lines from startLine to endLine, both included, or, with anyOf, every line that
    ''' holds one of its |-separated strings. The file keeps its encoding and byte order mark, and
    ''' the lines that stay keep their bytes.
    ''' </summary>
    Private Sub cleanFileLines(ByVal slot As Integer, ByVal file As String, ByVal startLine As String, ByVal endLine As String, ByVal anyOf As String)
        If Not CheckFile(file) Then Exit Sub
        Dim env As taskEnviroment = wipeTasksDB(slot).env
        Try
            ' A byte order mark gives the encoding; without one the file is UTF-8 when it reads as
            ' such, else single-byte, which Latin-1 reads and writes back byte for byte.
            Dim enc As Encoding = New UTF8Encoding(False, True), text As String
            ' The strict UTF-8 decoder throws DecoderFallbackException on an invalid byte
            ' sequence, which selects the fallback below.
            Try
                Using r As New StreamReader(file, enc, True)
                    text = r.ReadToEnd()
                    enc = r.CurrentEncoding
                End Using
            Catch ex As DecoderFallbackException
                enc = Encoding.GetEncoding(28591)
                text = System.IO.File.ReadAllText(file, enc)
            End Try
            Dim kept As New StringBuilder, removed As New StringBuilder
            Dim inside As Boolean = False
            ' The lookbehind splits after each line feed and keeps it, so each piece holds its own
            ' line ending. "a\r\nb" gives "a\r\n" and "b", and joining the kept pieces restores
            ' their exact bytes.
            For Each line As String In Regex.Split(text, "(?<=\n)")
                Dim bare As String = line.TrimEnd(ChrW(13), ChrW(10)).Trim()
                Dim remove As Boolean = False
                ' With anyOf set, startLine and endLine are ignored.
                If Len(anyOf) > 0 Then
                    For Each s As String In Split(anyOf, "|")
                        If Len(s) > 0 AndAlso InStr(bare, s) > 0 Then remove = True
                    Next
                ElseIf inside Then
                    remove = True
                    ' The line that ends a section is removed too. When no line matches endLine,
                    ' every line to the end of the file is removed.
                    If bare = endLine.Trim() Then inside = False
                ElseIf Len(startLine) > 0 And bare = startLine.Trim() Then
                    remove = True
                    inside = True
                End If
                If remove Then removed.Append(line) Else kept.Append(line)
            Next
            ' When no line matched, the file is not touched and no bytes are added.
            If removed.Length = 0 Then Exit Sub
            If env.doDelete Then System.IO.File.WriteAllText(file, kept.ToString(), enc)
            ' Bytes are counted in the file's own encoding, so they match what the rewrite
            ' removes.
            addBytes(slot, enc.GetByteCount(removed.ToString()))
            addLine(env.ListBox_OK, file)
        Catch ex As Exception
            addLine(env.ListBox_ERR, file & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Files of the folder that match the template, except names holding one of the |-separated
    ''' strings; with recursive, in its subfolders too.
    ''' </summary>
    Private Sub cleanFolder(ByVal slot As Integer, ByVal folder As String, ByVal template As String, ByVal except As String, ByVal recursive As Boolean, ByVal opts As deleteOptions)
        If Not CheckFolder(folder) Then Exit Sub
        ' An empty template matches every file.
        If Len(template) = 0 Then template = "*"
        Try
            ' GetFiles lists only this folder; subfolders are handled by the recursive call. An
            ' error, such as a denied folder, ends this folder and the subfolders not yet reached.
            For Each f As String In Directory.GetFiles(folder, template)
                If wipeTasksDB(slot).stopProcessFlag Then Exit Sub
                Dim excepted As Boolean = False
                ' Splitting an empty string gives one empty element, which the length check skips.
                For Each s As String In Split(except, "|")
                    If Len(s) > 0 AndAlso holds(Path.GetFileName(f), s) Then excepted = True
                Next
                If Not excepted Then removeFile(slot, f, opts)
            Next
            If recursive Then
                For Each d As String In Directory.GetDirectories(folder)
                    cleanFolder(slot, d, template, except, True, opts)
                Next
            End If
        Catch ex As Exception
            addLine(wipeTasksDB(slot).env.ListBox_ERR, folder & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Values of the key whose names hold filter; with withKeys, also its subkeys whose names hold
    ''' it, with all their contents; with recursive, the same in every subkey.
    ''' </summary>
    Private Sub cleanRegKey(ByVal slot As Integer, ByVal key As RegistryKey, ByVal keyPath As String, ByVal filter As String, ByVal withKeys As Boolean, ByVal recursive As Boolean)
        ' An empty filter matches every value name.
        For Each name As String In key.GetValueNames()
            If holds(name, filter) Then removeRegValue(slot, key, keyPath, name)
        Next
        For Each subName As String In key.GetSubKeyNames()
            If wipeTasksDB(slot).stopProcessFlag Then Exit Sub
            ' A matching subkey is removed whole and not searched; only subkeys that do not match
            ' are entered, and only when recursive is True.
            If withKeys And holds(subName, filter) Then
                removeRegTree(slot, key, keyPath, subName)
            ElseIf recursive Then
                ' The child is opened writable only when deleting.
                Using child As RegistryKey = key.OpenSubKey(subName, wipeTasksDB(slot).env.doDelete)
                    cleanRegKey(slot, child, keyPath & "\" & subName, filter, withKeys, True)
                End Using
            End If
        Next
    End Sub

    Private Sub removeRegValue(ByVal slot As Integer, ByVal key As RegistryKey, ByVal keyPath As String, ByVal name As String)
        Dim env As taskEnviroment = wipeTasksDB(slot).env
        Try
            Dim size As Long = regValueBytes(key, name)
            If env.doDelete Then key.DeleteValue(name)
            addBytes(slot, size)
            addLine(env.ListBox_OK, keyPath & "\" & name)
        Catch ex As Exception
            addLine(env.ListBox_ERR, keyPath & "\" & name & ": " & ex.Message)
        End Try
    End Sub

    Private Sub removeRegTree(ByVal slot As Integer, ByVal parent As RegistryKey, ByVal parentPath As String, ByVal subName As String)
        Dim env As taskEnviroment = wipeTasksDB(slot).env
        Try
            Dim size As Long
            ' The subtree is opened read-only just to measure it; DeleteSubKeyTree then runs on
            ' the parent, which cleanItem opened writable when deleting.
            Using key As RegistryKey = parent.OpenSubKey(subName)
                size = regTreeBytes(key)
            End Using
            If env.doDelete Then parent.DeleteSubKeyTree(subName)
            addBytes(slot, size)
            addLine(env.ListBox_OK, parentPath & "\" & subName)
        Catch ex As Exception
            addLine(env.ListBox_ERR, parentPath & "\" & subName & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Bytes of a value: its name and its data, strings counted in UTF-16.
    ''' </summary>
    Private Function regValueBytes(ByVal key As RegistryKey, ByVal name As String) As Long
        ' Expandable strings are read unexpanded, so the count follows the stored text.
        Dim v As Object = key.GetValue(name, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
        ' Binary data counts its bytes and the name two bytes per character; a 3-character name
        ' with 10 bytes of data gives 16.
        If TypeOf v Is Byte() Then Return Len(name) * 2 + DirectCast(v, Byte()).Length
        ' Other values count both name and text at two bytes per character. Name "Foo" with data
        ' "abc" gives 12; a number such as 1234 counts as the text "1234".
        Return (Len(name) + Len(regValueText(v))) * 2
    End Function

    Private Function regTreeBytes(ByVal key As RegistryKey) As Long
        ' The key's full path is counted as well, two bytes per character.
        Dim size As Long = Len(key.Name) * 2
        For Each name As String In key.GetValueNames()
            size += regValueBytes(key, name)
        Next
        For Each subName As String In key.GetSubKeyNames()
            Using child As RegistryKey = key.OpenSubKey(subName)
                size += regTreeBytes(child)
            End Using
        Next
        Return size
    End Function

    Private Function regValueText(ByVal v As Object) As String
        ' Multi-string values are joined with line feeds and binary data becomes hex pairs such as
        ' "0A-1B", so text filters can be matched against any value type.
        If TypeOf v Is String() Then Return Join(DirectCast(v, String()), vbLf)
        If TypeOf v Is Byte() Then Return BitConverter.ToString(DirectCast(v, Byte()))
        Return CStr(v)
    End Function

    ''' <summary>
    ''' Opens a key given as ROOT\path, the root written in full (HKEY_CURRENT_USER) or short (HKCU).
    ''' </summary>
    Public Function openRegKey(ByVal fullPath As String, ByVal writable As Boolean) As RegistryKey
        Dim root As String = UCase(Split(fullPath, "\")(0))
        ' The rest begins after the root and its backslash; "HKCU\Software\X" gives root "HKCU"
        ' and rest "Software\X".
        Dim rest As String = Mid(fullPath, Len(root) + 2)
        Dim baseKey As RegistryKey = Nothing
        Select Case root
            Case "HKEY_CURRENT_USER", "HKCU" : baseKey = Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE", "HKLM" : baseKey = Registry.LocalMachine
            Case "HKEY_CLASSES_ROOT", "HKCR" : baseKey = Registry.ClassesRoot
            Case "HKEY_USERS", "HKU" : baseKey = Registry.Users
            Case "HKEY_CURRENT_CONFIG", "HKCC" : baseKey = Registry.CurrentConfig
        End Select
        ' An unknown root returns Nothing, which every caller checks before use.
        If baseKey Is Nothing Then Return Nothing
        If Len(rest) = 0 Then Return baseKey
        Return baseKey.OpenSubKey(rest, writable)
    End Function

#End Region

#Region "Path placeholders"

    ''' <summary>
    ''' Expands the placeholders that the Plugin editor's Vars button lists.
    ''' </summary>
    Private Function expandPath(ByVal s As String, ByVal pluginFile As String) As String
        ' Strings without a percent sign are returned unchanged.
        If InStr(s, "%") = 0 Then Return s
        Dim temp As String = Path.GetTempPath()
        s = Replace(s, "%D%", Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        s = Replace(s, "%A%", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        s = Replace(s, "%L%", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
        ' The temp path ends with a backslash, which is removed; "C:\Temp\" gives "C:\Temp".
        s = Replace(s, "%T%", Mid(temp, 1, Len(temp) - 1))
        s = Replace(s, "%R%", Environment.GetFolderPath(Environment.SpecialFolder.Recent))
        s = Replace(s, "%I%", Environment.GetFolderPath(Environment.SpecialFolder.InternetCache))
        s = Replace(s, "%PD%", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
        s = Replace(s, "%C%", Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
        s = Replace(s, "%PF%", Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles))
        ' Browser profile folders are looked up only when their placeholder appears, since each
        ' lookup reads the disk.
        If InStr(s, "%FF%") > 0 Then s = Replace(s, "%FF%", getFFprofile())
        If InStr(s, "%CF%") > 0 Then s = Replace(s, "%CF%", getCFprofile())
        If InStr(s, "%CHROME%") > 0 Then s = Replace(s, "%CHROME%", getCHROMEprofile())
        If InStr(s, "%UCB%") > 0 Then s = Replace(s, "%UCB%", getUCBprofile())
        If InStr(s, "%VIVALDI%") > 0 Then s = Replace(s, "%VIVALDI%", getVIVALDIprofile())
        If InStr(s, "%CHROMODO%") > 0 Then s = Replace(s, "%CHROMODO%", getCHROMODOprofile())
        If InStr(s, "%IRON%") > 0 Then s = Replace(s, "%IRON%", getIRONprofile())
        If InStr(s, "%ICED%") > 0 Then s = Replace(s, "%ICED%", getIDprofile())
        If InStr(s, "%MEDGE%") > 0 Then s = Replace(s, "%MEDGE%", getEDGEprofile())
        If InStr(s, "%IN%") > 0 Then s = Replace(s, "%IN%", getInstallationFolder(pluginFile))
        s = Replace(s, "%U%", Environment.GetEnvironmentVariable("UserProfile"))
        ' %WD% gives only the first character of the Windows folder, e.g. "C" for "C:\Windows".
        s = Replace(s, "%WD%", Mid(Environment.GetEnvironmentVariable("windir"), 1, 1))
        s = Replace(s, "%W%", Environment.GetEnvironmentVariable("windir"))
        s = Replace(s, "%AL%", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData))
        s = Replace(s, "%DOCS%", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))
        ' The ".." stays in the path, so the result points to the LocalLow folder beside the local
        ' application data folder.
        s = Replace(s, "%LOCLOW%", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\..\LocalLow")
        Return s
    End Function

    Public Function getFFprofile() As String
        Return mozillaProfile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\Firefox")
    End Function

    Public Function getCFprofile() As String
        Return mozillaProfile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\8pecxstudios\Cyberfox")
    End Function

    Public Function getIDprofile() As String
        Return mozillaProfile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Comodo\IceDragon")
    End Function

    Public Function getCHROMEprofile() As String
        Return chromiumProfile("Google\Chrome\User Data")
    End Function

    Public Function getUCBprofile() As String
        Return chromiumProfile("UCBrowser\User Data_i18n")
    End Function

    Public Function getVIVALDIprofile() As String
        Return chromiumProfile("Vivaldi\User Data")
    End Function

    Public Function getCHROMODOprofile() As String
        Return chromiumProfile("Comodo\Dragon\User Data")
    End Function

    Public Function getIRONprofile() As String
        Return chromiumProfile("Chromium\User Data")
    End Function

    Public Function getEDGEprofile() As String
        Return chromiumProfile("Microsoft\Edge\User Data")
    End Function

    ''' <summary>
    ''' The default profile named in profiles.ini of a Mozilla-family browser, "" without one.
    ''' </summary>
    Private Function mozillaProfile(ByVal browserFolder As String) As String
        Dim ini As String = browserFolder & "\profiles.ini"
        Dim chosen As String = ""
        ' Profile0 to Profile99 are read in order until the first one without a Path.
        For n As Integer = 0 To 99
            Dim p As String = ReadINI("Profile" & n, "Path", ini, "")
            If Len(p) = 0 Then Exit For
            If ReadINI("Profile" & n, "IsRelative", ini, "1") = "1" Then p = browserFolder & "\" & p.Replace("/", "\")
            ' Profile0 is chosen first, and a later profile with Default=1 replaces it, the last
            ' such profile winning. Relative paths are placed under the browser folder:
            ' "Profiles/abc" gives browserFolder\Profiles\abc.
            If n = 0 Or ReadINI("Profile" & n, "Default", ini, "") = "1" Then chosen = p
        Next
        ' The chosen folder must exist; otherwise the result is "".
        If Len(chosen) > 0 AndAlso CheckFolder(chosen) Then Return chosen
        Return ""
    End Function

    ''' <summary>
    ''' The Default profile of a Chromium-family browser under the local application data folder,
    ''' "" without one.
    ''' </summary>
    Private Function chromiumProfile(ByVal userData As String) As String
        ' Only the profile folder named Default is checked; other profiles of the browser are
        ' never returned.
        Dim p As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & userData & "\Default"
        If CheckFolder(p) Then Return p
        Return ""
    End Function

#End Region

End Module
