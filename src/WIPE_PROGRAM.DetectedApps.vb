' Builds and drives the per-program checklist in myBox, and a strip of plugin icons placed
' relative to the totalBytes control. loadItems2MegaList reads installed.ini and each plugin's ini
' to create, per program, an icon, a header checkbox, an options link, one checkbox and size label
' per item, and a totals label. Handlers find these controls again by name prefix ("multi",
' "progmenu", "chk", "calc", "total") followed by the plugin file name and item number. Item
' checkbox changes write Y or N to checkboxes.ini and either start a background task through
' processPlugin or flag matching running tasks in wipeTasksDB to stop. The add and remove helpers
' edit the shared effectedPlugins array and redraw the icon strip after each change.
#Region "Imports"

Imports System
Imports System.Management
Imports System.Security.Permissions
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

#End Region


Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out one 32x32 icon per non-empty effectedPlugins entry in a grid under totalBytes. The
    ''' icon is the PNG in the Plugins folder named like the entry with ".ini" replaced by ".png". A
    ''' control already named "effected" plus the index only gets its image replaced and keeps its
    ''' position. Otherwise a new PictureBox is created at the current grid cell.
    ''' </summary>
    Private Sub redrawEffectedPlugins()
        System.Windows.Forms.Application.DoEvents()
        ' The grid starts 20 px right of and 100 px below totalBytes' top-left corner.
        Dim leftMargin As Integer = totalBytes.Left + 20
        Dim topMargin As Integer = totalBytes.Top + 100
        For z As Integer = 0 To UBound(effectedPlugins)
            If Len(effectedPlugins(z)) > 0 Then
                ' Reuse the control when one with this index exists, so repeated redraws do not
                ' stack duplicate picture boxes.
                If CntrlExistsIn("effected" & z, mainWindow) Then
                    Dim MYPIC As PictureBox
                    MYPIC = mainWindow.Controls.Item("effected" & z)
                    MYPIC.Image = Drawing.Image.FromFile(Application.StartupPath & "/Plugins/" & effectedPlugins(z).Replace(".ini", ".png"))
                    MYPIC = Nothing
                Else
                    Dim aMyPic As New PictureBox
                    With aMyPic
                        .Name = "effected" & z
                        .Image = Drawing.Image.FromFile(Application.StartupPath & "/Plugins/" & effectedPlugins(z).Replace(".ini", ".png"))
                        .Location = New Point(leftMargin, topMargin)
                        .Size = New Size(32, 32)
                    End With
                    mainWindow.Controls.Add(aMyPic)
                End If
                ' Each icon takes a 40 px cell. Empty entries do not advance the position, so they
                ' leave no gap.
                leftMargin += 40
                ' The row wraps once the next position passes Left+200. With Left=0, icons sit at
                ' x=20, 60, 100, 140 and 180; the next value, 220, wraps to 20 one row down. That
                ' gives five icons per row.
                If leftMargin > Int(totalBytes.Left + 200) Then
                    leftMargin = totalBytes.Left + 20
                    topMargin += 40
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes a plugin file name from effectedPlugins and redraws the icon strip. An empty name,
    ''' or one not in the array, leaves everything untouched.
    ''' </summary>
    Private Sub removedEffectedPluginOnlyIfExists(ByVal pluginFile As String)
        If Len(pluginFile) = 0 Then Exit Sub
        Dim remID As Integer = -1
        ' The scan does not stop at the first hit, so remID ends up as the last matching index.
        For itm As Integer = 0 To UBound(effectedPlugins)
            If Len(effectedPlugins(itm)) > 0 Then
                If effectedPlugins(itm) = pluginFile Then
                    remID = itm
                End If
            End If
        Next
        If remID = -1 Then Exit Sub 'Not added yet!
        ' Clearing the images before the array shrinks lets the redraw rebuild the strip from the
        ' new, shorter list.
        destroyEffectedPluginsImages()
        ' The last entry is moved into the freed slot instead of shifting the rest. Removal
        ' therefore changes the order, and the icon positions shift accordingly on redraw.
        effectedPlugins(remID) = effectedPlugins(effectedPlugins.Length - 1)
        ' Shrinks the array by one. With one element this becomes an empty array with UBound -1,
        ' so later loops over it run zero times.
        ReDim Preserve effectedPlugins(effectedPlugins.Length - 2)
        redrawEffectedPlugins()
    End Sub

    ''' <summary>
    ''' Appends a plugin file name to effectedPlugins only when no entry equals it exactly, then
    ''' clears and redraws the icon strip. Empty names are ignored.
    ''' </summary>
    Private Sub addEffectedPluginIfNotAlreadyAdded(ByVal pluginFile As String)
        If Len(pluginFile) = 0 Then Exit Sub
        For itm As Integer = 0 To UBound(effectedPlugins)
            If effectedPlugins(itm) = pluginFile Then Exit Sub 'Already added!
        Next
        ' ReDim to the current Length adds exactly one slot at the end, which the next line fills.
        ReDim Preserve effectedPlugins(effectedPlugins.Length)
        effectedPlugins(UBound(effectedPlugins)) = pluginFile
        destroyEffectedPluginsImages()
        redrawEffectedPlugins()
    End Sub

    ''' <summary>
    ''' Returns a new square bitmap of size x size with the source stretched to fill it. The aspect
    ''' ratio is not kept.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal picSource As System.Drawing.Image, ByVal size As Integer, Optional ByVal preserveAspectRatio As Boolean = True) As System.Drawing.Image
        Try
            Dim bmpProcessed As New Bitmap(picSource)
            Dim bmpResized As New Bitmap(size, size)
            Dim grpGraphics As Graphics
            grpGraphics = Graphics.FromImage(bmpResized)
            ' The destination rectangle is one pixel wider and taller than the bitmap, so the
            ' stretched image reaches past the last column and row.
            grpGraphics.DrawImage(bmpProcessed, 0, 0, bmpResized.Width + 1, bmpResized.Height + 1)
            grpGraphics.Dispose()
            bmpProcessed.Dispose()
            Return bmpResized
        Catch ex As Exception
            ' On any failure the original image is returned unchanged instead of throwing.
            Return picSource
        End Try
    End Function


#Region "showDetectedApps"

    ''' <summary>
    ''' Fills myBox with one block per program listed in installed.ini (INFO/RECORDS, then
    ''' INSTALLED/&lt;n&gt;-PLUGIN for n from 1). Each block's layout and item list come from that
    ''' program's ini in the Plugins folder. Saved checkbox states come from checkboxes.ini. A
    ''' running TopMargin stacks the blocks vertically.
    ''' </summary>
    Private Sub loadItems2MegaList()
        Dim IsUserAdmin As Boolean
        Try
            ' Admin status only decides whether items marked REQUIRE-ADMIN get a warning appended
            ' to their text. If the check throws, the user is treated as non-admin.
            Dim ADMIN_IDENTITY = System.Security.Principal.WindowsIdentity.GetCurrent()
            Dim ADMIN_PRINCIPIAL = New System.Security.Principal.WindowsPrincipal(ADMIN_IDENTITY)
            IsUserAdmin = ADMIN_PRINCIPIAL.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            IsUserAdmin = False
        End Try
        Dim Spacing As Integer
        Spacing = 60
        ' A missing record count reads as "0", and then nothing is added to myBox at all.
        Dim installedProgramsMaxID As Integer = Int(net2common.ReadINI("INFO", "RECORDS", appSettsFolder & "\installed.ini", "0"))
        If installedProgramsMaxID = 0 Then Exit Sub
        Dim TopMargin As Integer = 15
        Dim j As Integer
        For installedID As Integer = 1 To installedProgramsMaxID
            Dim detectedProgID As String = net2common.ReadINI("INSTALLED", installedID & "-PLUGIN", appSettsFolder & "\installed.ini", "")
            Dim aMultiCheckSupercede As New CheckBox
            Try
                ' The whole header (icon, header checkbox, options link) sits in one Try. If the
                ' icon PNG cannot be loaded, none of the header controls are added, but the item
                ' rows below are still built.
                Dim Program_Image As Image = Drawing.Image.FromFile(Application.StartupPath & "/Plugins/" & detectedProgID.Replace(".ini", ".png"))
                Dim myPicBox As New PictureBox
                With myPicBox
                    .Size = New Size(32, 32)
                    .Name = detectedProgID & "pic"
                    .Image = Program_Image
                    .Location = New Point(Spacing, TopMargin + 5)
                End With
                myBox.Controls.Add(myPicBox)
                ' Counts items whose checkboxes.ini key (upper-cased plugin file name plus item
                ' number, e.g. FOO.INI3) is "Y". The header box starts checked only when every
                ' item is checked.
                Dim allCheckedItems As Integer = 0
                Dim allItems As Integer = Int(net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & detectedProgID, "1"))
                For itemID As Integer = 1 To allItems
                    If net2common.ReadINI("CHECKBOXES", UCase(detectedProgID & itemID), appSettsFolder & "\checkboxes.ini", "") = "Y" Then
                        allCheckedItems += 1
                    End If
                Next
                Dim programFontBIG As Font = New Font("Arial", 12, FontStyle.Bold)
                Dim Program_Version As String = getInstalledVersion(detectedProgID)
                ' An installed version found for the program takes precedence. VERSION2SHOW from
                ' the plugin ini is only the fallback.
                If Len(Program_Version) = 0 Then Program_Version = net2common.ReadINI("GENERAL", "VERSION2SHOW", Application.StartupPath & "\Plugins\" & detectedProgID, "")
                With aMultiCheckSupercede
                    .Font = programFontBIG
                    .Name = "multi" & detectedProgID
                    .Text = net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & detectedProgID, "") & " " & Program_Version
                    .Location = New Point(45 + Spacing, TopMargin + 5)
                    .AutoSize = True
                    .ForeColor = Color.Black
                    .BackColor = Color.Transparent
                    If allCheckedItems = allItems Then
                        .Checked = True
                    End If
                End With
                ' The handler is attached after Checked is set, so the initial state does not fire
                ' onMultiCheckedChanged and cascade into the item boxes.
                AddHandler aMultiCheckSupercede.CheckedChanged, AddressOf onMultiCheckedChanged
                myBox.Controls.Add(aMultiCheckSupercede)
                Dim myprogmenuLabel2 As LinkLabel = New LinkLabel
                Dim programFont2SMALL As Font = New Font("Arial", 8, FontStyle.Regular)
                With myprogmenuLabel2
                    .Font = programFont2SMALL
                    .Name = "progmenu" & detectedProgID
                    .Text = net2common.getTranslation("154")
                    ' The options link is placed directly after the auto-sized header checkbox,
                    ' using its width at this point.
                    .Location = New Point(45 + Spacing + aMultiCheckSupercede.Width, TopMargin + 5)
                    .AutoSize = True
                    .LinkColor = Color.Black
                End With
                AddHandler myprogmenuLabel2.Click, AddressOf PluginOptionsClicked
                myBox.Controls.Add(myprogmenuLabel2)
                TopMargin += 15
            Catch ex As Exception
                ehrrRecord("WP12")
            End Try
            ' A plugin with zero items gets an explanatory label instead of item rows, and its
            ' header checkbox is disabled so it cannot be toggled.
            If net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & detectedProgID, "0") = "0" Then
                Try
                    TopMargin += 30
                    Dim programFontBOLD As Font = New Font("Arial", 10, FontStyle.Regular)
                    Dim goToProgramInfo2 As Label = New Label
                    With goToProgramInfo2
                        .Text = Replace(net2common.getTranslation("108"), "1%", net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & detectedProgID, ""))
                        .Font = programFontBOLD
                        .Name = "info" & detectedProgID & j
                        .Location = New Point(50 + Spacing, TopMargin)
                        .AutoSize = False
                        .Width = 500
                        .Height = 40
                        .BackColor = Color.Transparent
                    End With
                    myBox.Controls.Add(goToProgramInfo2)
                    aMultiCheckSupercede.Enabled = False
                    TopMargin += 20
                Catch ex As Exception
                    ehrrRecord("WP13")
                End Try
            Else
                ' Each item row gets a checkbox "chk"+plugin+j and a size label "calc"+plugin+j at
                ' the same height, 22 px below the previous row.
                Dim maxLoop As Integer = Int(net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath & "\Plugins\" & detectedProgID, "1"))
                For j = 1 To maxLoop
                    Try
                        TopMargin += 22
                        Dim itemWarning As String = ""
                        ' The admin warning is appended only when the item demands admin and the
                        ' current user is not an administrator.
                        If net2common.ReadINI("ITEM" & j.ToString, "REQUIRE-ADMIN", Application.StartupPath & "\Plugins\" & detectedProgID, "") = "YES" And Not IsUserAdmin Then itemWarning = " " & net2common.getTranslation("137")
                        Dim itemNAME As String = getItemTranslation(detectedProgID, j, net2common.getLanguage)
                        Dim programFontTINY As Font
                        ' Longer texts get smaller fonts. More than 50 characters uses 9 pt, 65 or
                        ' more uses 8 pt, otherwise 10 pt; a 60-character text therefore renders
                        ' at 9 pt.
                        If Len(itemNAME & itemWarning) > 50 Then
                            programFontTINY = New Font("Arial", 9, FontStyle.Regular)
                            If Len(itemNAME & itemWarning) >= 65 Then programFontTINY = New Font("Arial", 8, FontStyle.Regular)
                        Else
                            programFontTINY = New Font("Arial", 10, FontStyle.Regular)
                        End If
                        Dim aPlugin2CheckBOX As CheckBox = New CheckBox()
                        With aPlugin2CheckBOX
                            .Font = programFontTINY
                            .Name = "chk" & detectedProgID & j
                            .Text = itemNAME & itemWarning
                            .Location = New Point(45 + Spacing, TopMargin)
                            .AutoSize = False
                            .Width = 530
                            .Height = 22
                            .BackColor = Color.Transparent
                        End With
                        AddHandler aPlugin2CheckBOX.MouseUp, AddressOf onRightMouseButtonClick
                        ' The saved state is applied before the CheckedChanged handler is attached
                        ' below. Restoring it therefore neither rewrites checkboxes.ini nor starts
                        ' a task.
                        If net2common.ReadINI("CHECKBOXES", UCase(detectedProgID & j), appSettsFolder & "\checkboxes.ini", "") = "Y" Then 'Checked already!
                            aPlugin2CheckBOX.Checked = True
                        Else
                            aPlugin2CheckBOX.Checked = False
                        End If
                        AddHandler aPlugin2CheckBOX.CheckedChanged, AddressOf onCheckedChanged
                        AddHandler aPlugin2CheckBOX.MouseEnter, AddressOf mouseOverCheckbox
                        AddHandler aPlugin2CheckBOX.MouseLeave, AddressOf mouseLeftCheckbox
                        myBox.Controls.Add(aPlugin2CheckBOX)
                        Dim InfoFont As Font = New Font("Arial", 10, FontStyle.Regular)
                        Dim aCalcingsLabel As Label = New Label()
                        With aCalcingsLabel
                            .Font = InfoFont
                            .Name = "calc" & detectedProgID & j
                            ' The label sits inside the 530 px wide checkbox area, which starts at
                            ' 45+Spacing.
                            .Location = New Point(490 + Spacing, TopMargin + 3)
                            .AutoSize = True
                        End With
                        ' A checked item starts with "..." as a placeholder until a size result
                        ' replaces it.
                        If aPlugin2CheckBOX.Checked = True Then
                            aCalcingsLabel.Text = "..."
                        Else
                            aCalcingsLabel.Text = ""
                        End If
                        AddHandler aCalcingsLabel.MouseEnter, AddressOf mouseOverCalc
                        AddHandler aCalcingsLabel.MouseLeave, AddressOf mouseLeftCalc
                        myBox.Controls.Add(aCalcingsLabel)
                        ' These two arrays grow in step. Entry n holds a size label's name, and
                        ' the same index in the helper array holds its plugin file name;
                        ' onMultiCheckedChanged relies on this pairing.
                        ReDim Preserve allCalcLabelsInMegaList(allCalcLabelsInMegaList.Length)
                        allCalcLabelsInMegaList(allCalcLabelsInMegaList.Length - 1) = "calc" & detectedProgID & j
                        ReDim Preserve allCalcLabelsInMegaListHELPER(allCalcLabelsInMegaListHELPER.Length)
                        allCalcLabelsInMegaListHELPER(allCalcLabelsInMegaListHELPER.Length - 1) = detectedProgID
                        ' Sending the checkbox back keeps the overlapping size label drawn on top
                        ' of it.
                        aPlugin2CheckBOX.SendToBack()
                    Catch ex As Exception
                        ehrrRecord("WP14")
                    End Try
                Next j
                Try
                    ' The totals label starts empty, one row below the last item.
                    TopMargin += 22
                    Dim totalCheckboxFont As Font = New Font("Arial", 10, FontStyle.Bold)
                    Dim totalCheckboxBytesLabel As Label = New Label
                    With totalCheckboxBytesLabel
                        .Font = totalCheckboxFont
                        .Name = "total" & detectedProgID
                        .Text = ""
                        .Location = New Point(490 + Spacing, TopMargin + 5)
                        .AutoSize = True
                        .ForeColor = Color.Black
                    End With
                    myBox.Controls.Add(totalCheckboxBytesLabel)
                Catch ex As Exception
                    ehrrRecord("WP15")
                End Try
            End If
            ' 70 px of gap separates one program block from the next.
            TopMargin += 70
        Next installedID
        ' An invisible label at the final TopMargin marks where the last block ends below the
        ' other controls.
        Dim fakeObj As Label = New Label
        fakeObj.Name = "fakeObject"
        fakeObj.Text = " "
        fakeObj.Location = New Point(Spacing, TopMargin)
        myBox.Controls.Add(fakeObj)
    End Sub

    ''' <summary>
    ''' Sets every item checkbox of the program named in the sender to the header box's state. Each
    ''' item whose state actually changes fires onCheckedChanged, which saves it and starts or stops
    ''' its task.
    ''' </summary>
    Private Sub onMultiCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim caller As CheckBox = sender
            Dim detectedProgID As String = caller.Name.Replace("multi", "")
            ' The loop starts at 1, so entry 0 of the two parallel arrays is never compared.
            For z = 1 To allCalcLabelsInMegaList.Length - 1
                If allCalcLabelsInMegaListHELPER(z) = detectedProgID Then
                    ' Splitting a label name on ".ini" yields the item number as the second part;
                    ' "calcfoo.ini3" gives "calcfoo" and "3".
                    Dim nameParts() As String = Split(allCalcLabelsInMegaList(z), ".ini")
                    Dim theCheckbox As CheckBox = myBox.Controls.Item("chk" & detectedProgID & nameParts(1))
                    If caller.Checked = True Then
                        theCheckbox.Checked = True
                    Else
                        theCheckbox.Checked = False
                    End If
                End If
            Next
        Catch ex As Exception
            ehrrRecord("WP16")
        End Try
    End Sub

    ''' <summary>
    ''' Opens a one-entry context menu on a program's options link. The entry is tagged
    ''' "NeverDetectThisProg" and its text is translation 153 with the program title inserted. The
    ''' program's file name is stored in menuBTNclicked.Text, and the link's name is stored as the
    ''' menu's Name.
    ''' </summary>
    Private Sub PluginOptionsClicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim senderLink As LinkLabel = sender
            ' Starting at character 9 drops the 8-character "progmenu" prefix, leaving the plugin
            ' file name.
            Dim detectedProgramName As String = Mid(senderLink.Name, 9, Len(senderLink.Name))
            menuBTNclicked.Text = detectedProgramName
            myBoxContextMenuStrip.Name = senderLink.Name
            myBoxContextMenuStrip.Items.Clear()
            myBoxContextMenuStrip.Items.Add(net2common.getTranslation("153").Replace("1%", net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & detectedProgramName, "")))
            myBoxContextMenuStrip.Items(myBoxContextMenuStrip.Items.Count - 1).Tag = "NeverDetectThisProg"
            myBox.Controls.Item(senderLink.Name).ContextMenuStrip = myBoxContextMenuStrip
            myBox.Controls.Item(senderLink.Name).ContextMenuStrip.Show(myBox.Controls.Item(senderLink.Name), 0, 0)
            AddHandler myBox.Controls.Item(senderLink.Name).ContextMenuStrip.Closing, AddressOf PluginOptionsClicked
        Catch ex As Exception
            ehrrRecord("WPPLOPCL")
        End Try
    End Sub

    ''' <summary>
    ''' Highlights an item row by colouring its checkbox and the size label that shares its name
    ''' suffix.
    ''' </summary>
    Private Sub mouseOverCheckbox(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim senderCheckBox As CheckBox = sender
            senderCheckBox.BackColor = lineColorInMegaList
            ' Starting at character 4 drops "chk", leaving plugin file name plus item number for
            ' building the "calc" name.
            Dim calcName As String = Mid(senderCheckBox.Name, 4, Len(senderCheckBox.Name))
            Dim lblCalc As Label = myBox.Controls.Item("calc" & calcName)
            lblCalc.BackColor = lineColorInMegaList
        Catch ex As Exception
            ehrrRecord("WP17")
        End Try
    End Sub

    Private Sub mouseLeftCheckbox(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' While ignoreMouseMove equals the current Unix time, leaving a checkbox keeps the
            ' highlight; the suppression therefore lasts at most until the second changes.
            If ignoreMouseMove = getUnixTime(Date.Now) Then Exit Sub
            Dim senderCheckBox As CheckBox = sender
            senderCheckBox.BackColor = Color.Transparent
            Dim calcName As String = Mid(senderCheckBox.Name, 4, Len(senderCheckBox.Name))
            Dim lblCalc As Label = myBox.Controls.Item("calc" & calcName)
            lblCalc.BackColor = Color.Transparent
        Catch ex As Exception
            ehrrRecord("WP18")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors mouseOverCheckbox, so hovering the size label highlights the whole row as well.
    ''' </summary>
    Private Sub mouseOverCalc(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim senderLabel As Label = sender
            senderLabel.BackColor = lineColorInMegaList
            ' Starting at character 5 drops "calc" to get the suffix shared with the "chk"
            ' checkbox.
            Dim calcName As String = Mid(senderLabel.Name, 5, Len(senderLabel.Name))
            Dim chkCalc As CheckBox = myBox.Controls.Item("chk" & calcName)
            chkCalc.BackColor = lineColorInMegaList
        Catch ex As Exception
            ehrrRecord("WP19")
        End Try
    End Sub

    Private Sub mouseLeftCalc(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim senderLabel As Label = sender
            senderLabel.BackColor = Color.Transparent
            Dim calcName As String = Mid(senderLabel.Name, 5, Len(senderLabel.Name))
            Dim chkCalc As CheckBox = myBox.Controls.Item("chk" & calcName)
            chkCalc.BackColor = Color.Transparent
        Catch ex As Exception
            ehrrRecord("WP20")
        End Try
    End Sub

    ''' <summary>
    ''' Saves an item checkbox's new state and acts on it. Checking writes "Y" and starts a
    ''' background task for that plugin item. Unchecking writes "N", blanks the size label and asks
    ''' matching running tasks to stop. The box is disabled while this runs and re-enabled only if
    ''' no exception occurs.
    ''' </summary>
    Private Sub onCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim senderCheckBox As CheckBox = sender
            senderCheckBox.Enabled = False
            Dim restOfName As String = Mid(senderCheckBox.Name, 4, Len(senderCheckBox.Name))
            ' "foo.ini3" splits into "foo" and "3". ".ini" is added back wherever the plugin file
            ' name is needed.
            Dim detectedProgID As String() = Split(restOfName, ".ini")
            ' The upper-cased suffix matches the checkboxes.ini key format read in
            ' loadItems2MegaList.
            Dim richKeyName As String = UCase(restOfName)
            Dim richItemName As String
            ' Unless the basic tray menu setting is on, any change flags the tray agent's menu for
            ' an update.
            If net2common.getSet("SETTINGS", "TRAY-BASIC-MENU") <> "YES" Then net2common.saveSet("SETTINGS", "TRAY-AGENT-MENU-MUST-UPDATE", "YES")
            richItemName = UCase(senderCheckBox.Text)
            Dim richProgName As String = UCase(net2common.ReadINI("GENERAL", "TITLE", Application.StartupPath & "\Plugins\" & detectedProgID(0) & ".ini", ""))
            If senderCheckBox.Checked Then
                net2common.WriteINI("CHECKBOXES", richKeyName, "Y", appSettsFolder & "\checkboxes.ini")
                ' This second key uses the program title and the checkbox text, which includes any
                ' admin warning appended when the list was built.
                net2common.WriteINI("UPGRADE-CHECKBOX-SELECTION-HELPER", richProgName & "-" & richItemName, "Y", appSettsFolder & "\checkboxes.ini")
                myBox.Controls("calc" & detectedProgID(0) & ".ini" & detectedProgID(1)).Text = "..."

                ' Runs the item in the background with doDelete False. The result goes to the
                ' item's "calc" label in myBox, with no result list boxes and no group callback.
                Dim TaskPar As New taskEnviroment
                TaskPar.doDelete = False
                TaskPar.ListBox_OK = Nothing
                TaskPar.ListBox_ERR = Nothing
                TaskPar.pluginFileName = detectedProgID(0) & ".ini"
                TaskPar.pluginItemID = detectedProgID(1)
                TaskPar.expressCalcLabelName = "calc" & detectedProgID(0) & ".ini" & detectedProgID(1)
                TaskPar.expressCalcLabelOnObject = myBox
                TaskPar.runInBackground = True
                TaskPar.groupID = 0
                TaskPar.groupCallBackSub = Nothing
                TaskPar.howCloseRunningApps_0ask1close2skip = 0
                processPlugin(TaskPar)

            Else
                net2common.WriteINI("CHECKBOXES", richKeyName, "N", appSettsFolder & "\checkboxes.ini")
                net2common.WriteINI("UPGRADE-CHECKBOX-SELECTION-HELPER", richProgName & "-" & richItemName, "N", appSettsFolder & "\checkboxes.ini")
                myBox.Controls("calc" & detectedProgID(0) & ".ini" & detectedProgID(1)).Text = ""
                ' Checks task slots 0 to 501. Only running tasks for this exact plugin file and
                ' item number get stopProcessFlag set; stopping is left to the task itself.
                For x As Integer = 0 To 501
                    If wipeTasksDB(x).isRunning Then
                        If wipeTasksDB(x).pluginFileName = detectedProgID(0) & ".ini" Then
                            If wipeTasksDB(x).pluginItemID = detectedProgID(1) Then
                                wipeTasksDB(x).stopProcessFlag = True
                            End If
                        End If
                    End If
                Next
            End If
            senderCheckBox.Enabled = True
        Catch ex As Exception
            ehrrRecord("WP21")
        End Try

    End Sub

#End Region

End Class
