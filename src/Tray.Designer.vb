<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tray
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.messageAlerts = New System.Windows.Forms.Timer(Me.components)
        Me.tempLabel = New System.Windows.Forms.Label()
        Me.trayIconBlinking = New System.Windows.Forms.Timer(Me.components)
        Me.newProgramsDetector = New System.Windows.Forms.Timer(Me.components)
        Me.runningAppsList = New System.Windows.Forms.ListBox()
        Me.appsControl = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'messageAlerts
        '
        Me.messageAlerts.Enabled = True
        Me.messageAlerts.Interval = 1000
        '
        'tempLabel
        '
        Me.tempLabel.AutoSize = True
        Me.tempLabel.Location = New System.Drawing.Point(12, 9)
        Me.tempLabel.Name = "tempLabel"
        Me.tempLabel.Size = New System.Drawing.Size(56, 13)
        Me.tempLabel.TabIndex = 4
        Me.tempLabel.Text = "tempLabel"
        '
        'trayIconBlinking
        '
        Me.trayIconBlinking.Enabled = True
        Me.trayIconBlinking.Interval = 200
        '
        'newProgramsDetector
        '
        Me.newProgramsDetector.Enabled = True
        Me.newProgramsDetector.Interval = 60000
        '
        'runningAppsList
        '
        Me.runningAppsList.FormattingEnabled = True
        Me.runningAppsList.Location = New System.Drawing.Point(12, 25)
        Me.runningAppsList.Name = "runningAppsList"
        Me.runningAppsList.Size = New System.Drawing.Size(151, 43)
        Me.runningAppsList.TabIndex = 5
        '
        'appsControl
        '
        Me.appsControl.Enabled = True
        Me.appsControl.Interval = 3000
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(116, 7)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(33, 14)
        Me.ProgressBar1.TabIndex = 6
        '
        'Tray
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(10, 12)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.tempLabel)
        Me.Controls.Add(Me.runningAppsList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tray"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Tray"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents messageAlerts As System.Windows.Forms.Timer
    Friend WithEvents tempLabel As System.Windows.Forms.Label
    Friend WithEvents trayIconBlinking As System.Windows.Forms.Timer
    Friend WithEvents newProgramsDetector As System.Windows.Forms.Timer
    Friend WithEvents runningAppsList As System.Windows.Forms.ListBox
    Friend WithEvents appsControl As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
