' Sets up the plugin editor window. On load, it forces a 600 by 520 client area and centres the
' form on its screen's working area. It then sizes the list columns and shows the Welcome panel.
' The editorStart timer finishes start-up by refreshing the listing and putting the cursor back.
' Panels are switched by moveObject, which keeps the visible panel in the shared curPanel field
' and moves the previous one just past the form's right edge. The wait cursor set in Load stays
' until editorStart ticks.
#Region "Imports"

Imports System.Management

#End Region

Partial Public Class Plugin_Editor
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents executionResultsPanel As System.Windows.Forms.Panel
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents executionErrors As System.Windows.Forms.TextBox
    Friend WithEvents executionResults As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pluginListView As System.Windows.Forms.ListView
    Friend WithEvents ImageList4plugins As System.Windows.Forms.ImageList
    Friend WithEvents expressCalc As System.Windows.Forms.Label
    Friend WithEvents ExpressCalcTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' When this timer ticks, it finishes the start-up work that Load leaves undone.
    ''' </summary>
    Friend WithEvents editorStart As System.Windows.Forms.Timer
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ParamsChangedBlink As System.Windows.Forms.Timer
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label

#Region "Internals"

    ''' <summary>
    ''' Shows one panel at a time. The chosen panel goes to the client origin, and the one that was
    ''' showing is moved to Left = Me.Width, outside the visible area.
    ''' </summary>
    Private Sub moveObject(ByVal obj As Panel)
        ' Panels are compared by Name, so the current panel is only moved away when a different
        ' one is chosen. Two panels with the same Name would count as the same panel.
        If obj.Name <> curPanel.Name Then
            curPanel.Left = Me.Width
            curPanel.Top = 0
        End If
        obj.Left = 0
        obj.Top = 0
        curPanel = obj
    End Sub

#End Region

    Private Sub Plugin_Editor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is the frame thickness on each side. For example, Width 616 and ClientSize.Width
        ' 600 give 8. An odd difference such as 17 gives 8.5, which CInt rounds to 8.
        Dim borderSize As Integer = CInt(Int(Me.Width - ClientSize.Width) / 2)
        ' This is the title bar height: the height difference minus both borders. For example, 559
        ' - 520 - 16 = 23.
        Dim titleLine = Int(Me.Height - ClientSize.Height - (2 * borderSize))

        ' Adding back the borders and title bar makes the client area exactly 600 by 520. With the
        ' sample numbers, the form becomes 616 by 559.
        Me.Width = Int(600 + (borderSize * 2))
        Me.Height = Int(520 + (borderSize * 2) + titleLine)

        Dim desktopSize As Rectangle = Screen.FromControl(Me).WorkingArea()
        ' Centring is done within the working area, offset by its Top and Left. For example, a
        ' height of 1040 and a form of 559 give 240.5, and CInt rounds that to 240.
        Me.Top = desktopSize.Top + CInt((desktopSize.Height / 2) - (Me.Height / 2))
        Me.Left = desktopSize.Left + CInt((desktopSize.Width / 2) - (Me.Width / 2))

        ListView1.Columns(0).Width = 280
        ListView1.Columns(1).Width = 70
        ListView1.Columns(2).Width = 50
        ListView1.Columns(3).Width = 100
        Me.Text = "Plugin Editor on " & Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor
        Me.Cursor = Cursors.WaitCursor
        ' curPanel must be set before moveObject reads curPanel.Name. Setting it to Welcome also
        ' makes moveObject skip moving anything off-screen.
        curPanel = Welcome
        moveObject(Welcome)

        putActions2combo()

        Button20.Visible = False

        ' The keys "A" and "B" are the group names that items join.
        Me.pluginListView.Groups.Add("A", "Not yet finished")
        Me.pluginListView.Groups.Add("B", "Finished")
        Me.pluginListView.Columns.Add("Plugin")
        Me.pluginListView.Columns.Add("Program Name")
        Me.pluginListView.Columns.Add("Custom column info")
        ' Each column gets a third of the width minus 10. For example, a width of 600 gives 190
        ' per column and leaves 30 pixels spare.
        Me.pluginListView.Columns(0).Width = CInt(Int(pluginListView.Width / 3) - 10)
        Me.pluginListView.Columns(1).Width = CInt(Int(pluginListView.Width / 3) - 10)
        Me.pluginListView.Columns(2).Width = CInt(Int(pluginListView.Width / 3) - 10)
    End Sub

    Private Sub editorStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles editorStart.Tick
        ' The timer is disabled first so this start-up work runs only once per enabling.
        editorStart.Enabled = False
        refreshListing()
        Label11.Text = "Plugin Editor v.3"
        Label26.Text = ""
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub
End Class
