' Maintenance tools for the English titles of plugin items. Three handlers scan every file in the
' Plugins folder whose name contains ".ini" anywhere, read ITEMS/TOTAL-COUNT, and walk sections
' ITEM1 through ITEMn for their ENG-TITLE values. One handler registers titles missing from the
' English language file, one does a confirmed find-and-replace, and one filters titles into
' ListBox1 as the user types. Button27 copies the list selection back into TextBox9, which fires
' that filter again. The handlers share no state beyond the form's controls.
Imports System.IO
Partial Public Class Plugin_Editor
    Inherits System.Windows.Forms.Form

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        ' Only a Yes answer lets the scan go on to write into en-items.ini.
        If MsgBox("Are you sure?", vbCritical + vbYesNo) = vbNo Then Exit Sub

        Dim di As New IO.DirectoryInfo(Application.StartupPath + "\Plugins")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        Dim itemsCount, at As Integer
        Dim engTitle As String

        For Each fi In aryFi
            If InStr(fi.Name, ".ini") > 0 Then

                ' A plugin without TOTAL-COUNT falls back to "0" and is skipped.
                itemsCount = CInt(net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath + "\Plugins\" + fi.Name, "0"))

                If itemsCount > 0 Then
                    For at = 1 To itemsCount

                        engTitle = net2common.ReadINI("ITEM" + CStr(at), "ENG-TITLE", Application.StartupPath + "\Plugins\" + fi.Name, "")
                        ' The lookup key is the upper-cased title, while the stored value keeps
                        ' the original case, so "Temp Files" becomes TEMP FILES=Temp Files. Keys
                        ' already present are left untouched, so existing entries are never
                        ' overwritten.
                        If Len(net2common.ReadINI("ITEMS", UCase(engTitle), Application.StartupPath + "\Languages\en-items.ini", "")) = 0 Then
                            ' The "No name" test is case-sensitive, so only titles that contain
                            ' that exact text are left out.
                            If InStr(engTitle, "No name") = 0 Then net2common.WriteINI("ITEMS", UCase(engTitle), engTitle, Application.StartupPath + "\Languages\en-items.ini")
                        End If
                    Next
                End If
            End If
        Next

        MsgBox("Done!", vbInformation)
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click

        ' Lowercasing both sides makes the match case-insensitive. An empty search cancels, but an
        ' empty replacement is still offered for writing.
        Dim engLine As String = InputBox("What english string we're loking for? (cAsE NOT sensetive)")
        If Len(engLine) = 0 Then Exit Sub
        Dim replaceWith As String = InputBox("How to replace it?")

        Dim di As New IO.DirectoryInfo(Application.StartupPath + "\Plugins")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        Dim itemsCount, at As Integer
        Dim engTitle As String

        For Each fi In aryFi
            If InStr(fi.Name, ".ini") > 0 Then

                itemsCount = CInt(net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath + "\Plugins\" + fi.Name, "0"))

                If itemsCount > 0 Then
                    For at = 1 To itemsCount
                        engTitle = net2common.ReadINI("ITEM" + CStr(at), "ENG-TITLE", Application.StartupPath + "\Plugins\" + fi.Name, "")
                        ' A substring match is enough, yet the whole ENG-TITLE is overwritten. For
                        ' example, searching "cache" matches "Browser Cache", and the title
                        ' becomes exactly replaceWith.
                        If InStr(LCase(engTitle), LCase(engLine)) > 0 Then
                            If MsgBox("Action " + CStr(at) + " of plugin " + fi.Name + vbCrLf + vbCrLf + engTitle + vbCrLf + vbCrLf + "--> replace to -->" + vbCrLf + vbCrLf + replaceWith, vbQuestion + vbCritical + vbYesNo) = vbYes Then
                                net2common.WriteINI("ITEM" + CStr(at), "ENG-TITLE", replaceWith, Application.StartupPath + "\Plugins\" + fi.Name)
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged

        ' On each keystroke the list is rebuilt from scratch, with a rescan of every plugin file.
        ListBox1.Items.Clear()

        Dim di As New IO.DirectoryInfo(Application.StartupPath + "\Plugins")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        Dim itemsCount, at As Integer
        Dim engTitle As String

        For Each fi In aryFi
            If InStr(fi.Name, ".ini") > 0 Then

                itemsCount = CInt(net2common.ReadINI("ITEMS", "TOTAL-COUNT", Application.StartupPath + "\Plugins\" + fi.Name, "0"))

                If itemsCount > 0 Then
                    For at = 1 To itemsCount
                        engTitle = net2common.ReadINI("ITEM" + CStr(at), "ENG-TITLE", Application.StartupPath + "\Plugins\" + fi.Name, "")
                        ' Unlike the replace tool, this match is case-sensitive. An empty filter
                        ' lets through every non-empty title.
                        If InStr(engTitle, TextBox9.Text) > 0 Then
                            If isInListBox1(engTitle) = False Then
                                ListBox1.Items.Add(engTitle)
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' A linear scan of ListBox1 for an exact match, which keeps each title in the list only once.
    ''' </summary>
    Private Function isInListBox1(ByVal title As String) As Boolean
        isInListBox1 = False
        Dim v As Integer
        For v = 0 To ListBox1.Items.Count - 1
            If title = ListBox1.Items(v) Then
                isInListBox1 = True
                Exit For
            End If
        Next
    End Function

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Setting the text fires TextChanged, so the list is refilled with the titles that contain
        ' the chosen one.
        TextBox9.Text = ListBox1.SelectedItem
    End Sub

    Private Sub pluginListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pluginListView.SelectedIndexChanged

    End Sub
End Class
