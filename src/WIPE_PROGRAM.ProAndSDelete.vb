' Handles the link, checkbox, button and combo events on one tab of the main form. Three links
' start net1.exe from the startup folder with a verb argument, and two links open the same web
' page through openWithShell. PRO_isItPro gates the features: isLocked and the delete-method combo
' show message 157 and start net1.exe with "proreminder" when it returns False. Button13 confirms
' and opens OpenFileDialog3, whose FileOk handler runs the chosen program, copies it to
' appSettsFolder as sdelete.exe, then ticks CheckBox15 under checkbox15helper.
Imports Microsoft.Win32
Imports System.Management

Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Any exception from Process.Start gets the same "missing module" message, whatever its
        ' cause.
        Try
            Process.Start(Application.StartupPath & "\net1.exe", "updates")
        Catch ex As Exception
            MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            Process.Start(Application.StartupPath & "\net1.exe", "subscribe")
        Catch ex As Exception
            MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Try
            Process.Start(Application.StartupPath & "\net1.exe", "activate")
        Catch ex As Exception
            MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        openWithShell("http://technet.microsoft.com/en-us/sysinternals/bb897443")
    End Sub

    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        ' Opens the same address as LinkLabel9.
        openWithShell("http://technet.microsoft.com/en-us/sysinternals/bb897443")
    End Sub

    Private Sub CheckBox15_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox15.CheckedChanged
        ' Only the FileOk handler raises checkbox15helper, while it sets Checked itself. Without
        ' this exit, that tick would be cleared again below.
        If checkbox15helper Then
            Exit Sub
        End If

        ' A user's tick is undone at once and the tab control moves to page 8, so in this code the
        ' box stays checked only through the FileOk path.
        If CheckBox15.Checked Then
            CheckBox15.Checked = False
            TabControl1.SelectedIndex = 8
        End If
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        ' isLocked shows its own messages, so a non-pro run ends here before the confirmation
        ' prompt.
        If isLocked() Then Exit Sub
        If MsgBox(getTranslation("134"), MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        OpenFileDialog3.CheckFileExists = True
        OpenFileDialog3.CheckPathExists = True
        ' A chosen shortcut is returned as its target, the tool itself.
        OpenFileDialog3.DereferenceLinks = True
        ' The rest of the work happens in OpenFileDialog3_FileOk_1, which runs only when a file is
        ' accepted. A cancel ends here.
        OpenFileDialog3.ShowDialog()
    End Sub

    Private Sub OpenFileDialog3_FileOk_1(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog3.FileOk

        ' FileOk is raised before the dialog closes, and e.Cancel is never set, so every chosen
        ' file is accepted.
        MsgBox(getTranslation("135"), MsgBoxStyle.Information, softwareTitle)

        Try
            ' Runs the chosen file and blocks until it exits. A launch failure is logged as WP25
            ' and nothing is copied.
            Dim otpDetect As New Process
            otpDetect.StartInfo.FileName = OpenFileDialog3.FileName
            otpDetect.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            otpDetect.StartInfo.Arguments = ""
            otpDetect.Start()
            otpDetect.WaitForExit()
            otpDetect.Close()
        Catch ex As Exception
            ehrrRecord("WP25")
            Exit Sub
        End Try

        ' This runs only after the launched program has exited. The target name and folder are
        ' fixed, so each pick writes to the same path.
        copyBinaryFileUsingMemory(OpenFileDialog3.FileName, appSettsFolder & "\sdelete.exe")
        MsgBox(getTranslation("132"), MsgBoxStyle.Information, softwareTitle)

        ' The flag must be True before Checked changes, because CheckedChanged runs synchronously
        ' inside the assignment. It is reset afterwards so that later user clicks go through the
        ' normal handler.
        Me.TabControl1.SelectedIndex = 2
        checkbox15helper = True
        CheckBox15.Checked = True
        checkbox15helper = False
    End Sub

    Private Sub deleteMethodCombo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles deleteMethodCombo.SelectedIndexChanged
        ' Non-pro users are held at index 0. Resetting the index raises this event again with
        ' index 0, which fails the inner test and does nothing.
        If Not PRO_isItPro() Then
            If Me.deleteMethodCombo.SelectedIndex > 0 Then
                Me.deleteMethodCombo.SelectedIndex = 0
                MsgBox(getTranslation("157"), MsgBoxStyle.Information, softwareTitle)

                Try
                    Process.Start(Application.StartupPath & "\net1.exe", "proreminder")
                Catch ex As Exception
                    MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the caller must stop, after showing the reminder. Pro users get False and
    ''' see nothing.
    ''' </summary>
    Private Function isLocked() As Boolean
        If Not PRO_isItPro() Then
            MsgBox(getTranslation("157"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, softwareTitle)

            Try
                Process.Start(Application.StartupPath & "\net1.exe", "proreminder")
            Catch ex As Exception
                MsgBox("Net1.exe module is missing, please re-install " & softwareTitle, MsgBoxStyle.Exclamation)
            End Try
            Return True
        Else
            Return False
        End If
    End Function

End Class
