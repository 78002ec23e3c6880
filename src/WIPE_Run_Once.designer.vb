<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WIPE_Run_Once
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

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.starter = New System.Windows.Forms.Timer(Me.components)
        Me.tempLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'starter
        '
        Me.starter.Enabled = True
        '
        'tempLabel
        '
        Me.tempLabel.AutoSize = True
        Me.tempLabel.Location = New System.Drawing.Point(76, 36)
        Me.tempLabel.Name = "tempLabel"
        Me.tempLabel.Size = New System.Drawing.Size(39, 13)
        Me.tempLabel.TabIndex = 0
        Me.tempLabel.Text = "Label1"
        '
        'WIPE_Run_Once
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(170, 85)
        Me.Controls.Add(Me.tempLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WIPE_Run_Once"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "WIPE_Run_Once"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents starter As System.Windows.Forms.Timer
    Friend WithEvents tempLabel As System.Windows.Forms.Label
End Class
