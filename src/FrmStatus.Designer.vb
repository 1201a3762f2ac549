<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStatus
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
        Me.components = New System.ComponentModel.Container
        Me.PBarSwitchStatus = New System.Windows.Forms.ProgressBar
        Me.TmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.LblSwitches = New System.Windows.Forms.Label
        Me.BgWkrStatus = New System.ComponentModel.BackgroundWorker
        Me.BgWkrCollector = New System.ComponentModel.BackgroundWorker
        Me.PBarPortStatus = New System.Windows.Forms.ProgressBar
        Me.LblPorts = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PBarSwitchStatus
        '
        Me.PBarSwitchStatus.Location = New System.Drawing.Point(162, 3)
        Me.PBarSwitchStatus.Name = "PBarSwitchStatus"
        Me.PBarSwitchStatus.Size = New System.Drawing.Size(357, 17)
        Me.PBarSwitchStatus.TabIndex = 0
        '
        'TmrStatus
        '
        Me.TmrStatus.Enabled = True
        Me.TmrStatus.Interval = 500
        '
        'LblSwitches
        '
        Me.LblSwitches.Location = New System.Drawing.Point(6, 5)
        Me.LblSwitches.Name = "LblSwitches"
        Me.LblSwitches.Size = New System.Drawing.Size(150, 13)
        Me.LblSwitches.TabIndex = 1
        Me.LblSwitches.Text = "Loading switches: please wait"
        Me.LblSwitches.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BgWkrStatus
        '
        '
        'BgWkrCollector
        '
        '
        'PBarPortStatus
        '
        Me.PBarPortStatus.Location = New System.Drawing.Point(162, 25)
        Me.PBarPortStatus.Name = "PBarPortStatus"
        Me.PBarPortStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBarPortStatus.RightToLeftLayout = True
        Me.PBarPortStatus.Size = New System.Drawing.Size(357, 17)
        Me.PBarPortStatus.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.PBarPortStatus.TabIndex = 2
        '
        'LblPorts
        '
        Me.LblPorts.Location = New System.Drawing.Point(6, 27)
        Me.LblPorts.Name = "LblPorts"
        Me.LblPorts.Size = New System.Drawing.Size(150, 13)
        Me.LblPorts.TabIndex = 3
        Me.LblPorts.Text = "Loading ports: please wait"
        Me.LblPorts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 47)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblPorts)
        Me.Controls.Add(Me.PBarPortStatus)
        Me.Controls.Add(Me.LblSwitches)
        Me.Controls.Add(Me.PBarSwitchStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmStatus"
        Me.Text = "Loading"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PBarSwitchStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents TmrStatus As System.Windows.Forms.Timer
    Friend WithEvents LblSwitches As System.Windows.Forms.Label
    Friend WithEvents BgWkrStatus As System.ComponentModel.BackgroundWorker
    Friend WithEvents BgWkrCollector As System.ComponentModel.BackgroundWorker
    Friend WithEvents PBarPortStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents LblPorts As System.Windows.Forms.Label
End Class
