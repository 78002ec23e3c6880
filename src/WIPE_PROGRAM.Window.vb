' Sets up and runs the main window. On load, the form is sized to a 700x550 client area, centered
' on its screen, given translated control texts and a title with an optional PRO suffix, and each
' panel gets its background image from the startup folder. Panels are switched by moving the shown
' one to the origin and pushing the previous one off to the right, with curPanel tracking which
' panel is visible. On closing, stop flags are set on all 502 task slots and the process ends once
' none is running or 15 seconds pass. A further function turns the new and removed program lists
' from installed-changes.ini into icon rows.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32


Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The old startupDefault image is held until the new one is assigned and only then disposed.
    ''' If loading background.jpg throws, the assignment never happens, the old image stays shown
    ''' and is not disposed, and only WP1 is recorded.
    ''' </summary>
    Private Sub refreshBackgroundImage4user()
        Try
            Me.BackgroundImageLayout = ImageLayout.None
            Me.BackgroundImage = Nothing
            startupDefault.BackgroundImageLayout = ImageLayout.None
            Dim previousImage As Image = startupDefault.BackgroundImage
            startupDefault.BackgroundImage = Image.FromFile(Application.StartupPath & "/background.jpg")
            If previousImage IsNot Nothing Then previousImage.Dispose()
        Catch ex As Exception
            ehrrRecord("WP1")
        End Try
    End Sub

    ''' <summary>
    ''' curPanel must already be set, because its Name is read first. If it is Nothing, the
    ''' exception is caught and only WP2 is recorded.
    ''' </summary>
    Private Sub moveObject(ByVal obj As Panel)
        Try
            LockWindowUpdate(Me.Handle)
            ' The name check keeps a panel that is already current from being pushed off to x =
            ' Me.Width. The lines after it then place obj back at 0,0 anyway.
            If obj.Name <> curPanel.Name Then
                curPanel.Left = Me.Width
                curPanel.Top = 0
            End If
            obj.Left = 0
            obj.Top = 0
            curPanel = obj
            LockWindowUpdate(0)
        Catch ex As Exception
            ehrrRecord("WP2")
        End Try
    End Sub

    ''' <summary>
    ''' Stop flags are raised on slots 0 to 501 before the form is hidden, so running tasks can see
    ''' the request while the wait loop below pumps messages.
    ''' </summary>
    Private Sub WIPE_PROGRAM_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For i As Integer = 0 To 501
            wipeTasksDB(i).stopProcessFlag = True
        Next

        Me.Visible = False
        Me.Hide()
        Application.DoEvents()
        Dim elapsedSeconds As Integer, closingStart As Date

        closingStart = Now
checklastone:
        Application.DoEvents()
        ' DateDiff counts whole seconds, so the forced End happens on the first check where at
        ' least 16 whole seconds have passed.
        elapsedSeconds = DateDiff(DateInterval.Second, closingStart, Now)
        If elapsedSeconds > 15 Then End

        For i As Integer = 0 To 501
            ' A single running task sends control back to the label. The scan then restarts from
            ' slot 0, so End is reached only after one full pass finds every slot idle.
            If wipeTasksDB(i).isRunning Then GoTo checklastone
        Next

        End
    End Sub

    Private Sub WIPE_PROGRAM_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim remain As Integer
        Dim workingArea As Rectangle
        Dim txt As String: Dim reminderDraw As Integer
        'form size
        Dim free_space As Integer
        ' remain is half the horizontal border size, and free_space is the remaining vertical
        ' non-client height. For example, with Width 716 and a client width of 700, remain is 8.
        ' With Height 589 and a client height of 550, free_space is 589-550-16 = 23. The new size
        ' is then 716x589, which gives a 700x550 client area.
        remain = Int(Me.Width - Me.ClientSize.Width) / 2
        free_space = Int((Me.Height - Me.ClientSize.Height - (2 * remain)))
        Me.Width = Int(700 + (remain * 2))
        Me.Height = Int(550 + (remain * 2) + free_space)

        workingArea = Windows.Forms.Screen.FromControl(Me).WorkingArea
        ' Centering uses the screen's working area, which leaves out the taskbar. The area's own
        ' Top and Left are added so the form also centers on a secondary monitor.
        Me.Top = workingArea.Top + CInt((workingArea.Height / 2) - (Me.Height / 2))
        Me.Left = workingArea.Left + CInt((workingArea.Width / 2) - (Me.Width / 2))

        Me.Icon = My.Resources.OLD_STYLE_ICON

        'translate window elements
        CheckBox10.Text = getTranslation("107")
        ' Each control gets its text from a translation key. Some keys are shared by more than one
        ' control, such as "79", "86" and "22".
        CheckBox12.Text = getTranslation("112")
        Button18.Text = getTranslation("50")
        Button5.Text = getTranslation("51")

        LinkLabel3.Text = getTranslation("58")
        LinkLabel4.Text = getTranslation("59")
        LinkLabel5.Text = getTranslation("60")
        LinkLabel7.Text = getTranslation("118")

        Label13.Text = getTranslation("P-ABOUT")
        Label14.Text = getTranslation("P-TASKMAN")
        Label18.Text = getTranslation("P-ALCLOSE")
        Label7.Text = getTranslation("P-CUSTOM")
        Label19.Text = getTranslation("P-RUNONCE")
        Label5.Text = getTranslation("P-AGENT")
        Label6.Text = getTranslation("P-METHOD")
        Label8.Text = getTranslation("P-MAIN")

        Label15.Text = getTranslation("61")
        Label22.Text = getTranslation("74")
        Label23.Text = getTranslation("75")
        Label36.Text = getTranslation("158")

        RefreshTaskManagerButton.Text = getTranslation("62")
        learnMoreButton.Text = getTranslation("63")
        killSelectedProcessButton.Text = getTranslation("64")

        Label17.Text = getTranslation("68")
        CheckBox5.Text = getTranslation("69")
        Button12.Text = getTranslation("70")
        Button10.Text = getTranslation("71")
        Button11.Text = getTranslation("72")

        Label21.Text = getTranslation("73")
        CheckBox1.Text = getTranslation("76")
        CheckBox4.Text = getTranslation("77")
        CheckBox6.Text = getTranslation("78")
        Label10.Text = getTranslation("79")
        Label11.Text = getTranslation("79")

        Label24.Text = getTranslation("80")
        CheckBox2.Text = getTranslation("81")
        CheckBox3.Text = getTranslation("82")
        CheckBox7.Text = getTranslation("83")
        CheckBox8.Text = getTranslation("84")
        CheckBox9.Text = getTranslation("142")
        CheckBox13.Text = getTranslation("120")
        CheckBox14.Text = getTranslation("121")
        CheckBox15.Text = getTranslation("123")

        LinkLabel9.Text = getTranslation("125")
        LinkLabel10.Text = getTranslation("136")
        Label25.Text = getTranslation("85")
        CheckBox11.Text = getTranslation("110")
        Label26.Text = getTranslation("122")

        ' Four translated paragraphs are joined with a blank line between each one.
        Label28.Text = getTranslation("126") & vbCrLf & vbCrLf & getTranslation("127") & vbCrLf & vbCrLf & getTranslation("128") & vbCrLf & vbCrLf & getTranslation("129")
        Button13.Text = getTranslation("130")
        Button19.Text = getTranslation("86")

        backFromTracksViewer.Text = getTranslation("86")
        Button1.Text = getTranslation("90")
        back2main.Text = getTranslation("93")

        Button8.Text = getTranslation("100")
        Button7.Text = "Ok"

        LinkLabel6x.Text = getTranslation("146")
        LinkLabel7x.Text = getTranslation("147")
        LinkLabel8.Text = getTranslation("145")

        Label32.Text = getTranslation("148")
        Label33.Text = getTranslation("149")
        Label31.Text = getTranslation("150")
        Label34.Text = getTranslation("151")
        Label35.Text = getTranslation("152")

        Label26x.Text = getTranslation("115")
        Label2.Text = getTranslation("94")

        Button4.Text = getTranslation("20")
        Button2.Text = getTranslation("21")
        Button3.Text = getTranslation("22")
        Button14.Text = getTranslation("22")

        LinkLabel2.Text = getTranslation("19")
        Label3.Text = getTranslation("16")
        Label29.Text = getTranslation("133")

        'free trial vs pro
        Button17.Text = getTranslation("143")

        txt = ""
        ' txt stays empty unless PRO_isItPro is true. The same suffix goes onto the title, which
        ' also shows VERSION from the general INI, and onto both heading labels.
        If PRO_isItPro() Then txt = " PRO"
        Me.Text = softwareTitle & " " & ReadGeneralINI(SCN, "VERSION") & txt
        Label30.Text = UCase(softwareTitle) & txt
        Label4.Text = UCase(softwareTitle) & txt

        'proreminder
        Randomize()
        ' The draw gives an integer from 1 to 10. Non-PRO users see the reminder link only on
        ' draws 1 to 5, so on about half of all launches.
        reminderDraw = Int((10 * Rnd()) + 1)
        If PRO_isItPro() Or reminderDraw > 5 Then
            LinkLabel6.Visible = False
        Else
            LinkLabel6.Text = getTranslation("117")
        End If


        ' Each panel's background4all.jpg is loaded by its own FromFile call, so every panel holds
        ' a separate Image instance.
        startupDefault.BackgroundImage = Image.FromFile(Application.StartupPath & "/background.jpg")
        PictureBox1.Image = Image.FromFile(Application.StartupPath & "/loading.gif")

        mainWindow.BackgroundImage = Image.FromFile(Application.StartupPath & "/background4all.jpg")
        Preferences.BackgroundImage = Image.FromFile(Application.StartupPath & "/background4all.jpg")
        tracksViewer.BackgroundImage = Image.FromFile(Application.StartupPath & "/background4all.jpg")
        cleaningPorgress.BackgroundImage = Image.FromFile(Application.StartupPath & "/background4all.jpg")
        solutionsProblems.BackgroundImage = Image.FromFile(Application.StartupPath & "/background4all.jpg")
        megaList.BackgroundImage = Image.FromFile(Application.StartupPath & "/background4all.jpg")

    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' net1.exe is started with the argument "proreminder" only if it exists in the startup
        ' folder. Otherwise the user is told to reinstall.
        If CheckFile(Application.StartupPath & "\net1.exe") Then
            Try
                Process.Start(Application.StartupPath & "\net1.exe", "proreminder")
            Catch ex As Exception
                ehrrRecord("WP3")
            End Try
        Else
            MsgBox("Reinstall application", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Function is_there_new_or_removed_programs() As Boolean
        Dim listChanged As Boolean, newCount As Integer, il As Integer, removedCount As Integer
        ' The flag returned by analyze_installed_progs becomes the function's result unchanged.
        ' The counts below are read from installed-changes.ini right after that call.
        listChanged = analyze_installed_progs(True, Label1, ProgressBar1)

        'analyze if there are any changes
        newCount = Int(ReadINI("COUNT", "NEW-INSTALLED", appSettsFolder & "\installed-changes.ini", "0"))
        ' A missing key defaults to "0", so no rows are added for that group.
        removedCount = Int(ReadINI("COUNT", "REMOVED", appSettsFolder & "\installed-changes.ini", "0"))

        If newCount > 0 Then
            For il = 1 To newCount
                ' newProgramsItemHelper is not reset here, so each call appends rows after those
                ' added before it. New programs are added with flag 0 and removed ones with flag
                ' 1.
                newProgramsItemHelper = newProgramsItemHelper + 1
                addIconLine(newProgramsItemHelper, ReadINI("NEW-INSTALLED", il.ToString, appSettsFolder & "\installed-changes.ini", ""), 0)
            Next
            newProgsScroll.Focus()
        End If
        ' One row index is skipped between the groups when both are present. For example, starting
        ' from 0 with 3 new and 2 removed programs, the new rows are 1 to 3, index 4 is left
        ' empty, and the removed rows are 5 and 6.
        If newCount > 0 And removedCount > 0 Then newProgramsItemHelper = newProgramsItemHelper + 1
        If removedCount > 0 Then
            For il = 1 To removedCount
                newProgramsItemHelper = newProgramsItemHelper + 1
                addIconLine(newProgramsItemHelper, ReadINI("REMOVED", il.ToString, appSettsFolder & "\installed-changes.ini", ""), 1)
            Next
            newProgsScroll.Focus()
        End If
        ' The background turns white once the row index passes 7, counting rows from earlier calls
        ' too.
        If newProgramsItemHelper > 7 Then newProgsScroll.BackColor = Color.White

        is_there_new_or_removed_programs = listChanged
    End Function

End Class
