<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.GBxGeneral = New System.Windows.Forms.GroupBox()
        Me.BtnBrowseRepDir = New System.Windows.Forms.Button()
        Me.LblRepDir = New System.Windows.Forms.Label()
        Me.TBxRepDir = New System.Windows.Forms.TextBox()
        Me.GBxSwitches = New System.Windows.Forms.GroupBox()
        Me.BtnAddSwitch = New System.Windows.Forms.Button()
        Me.BtnRemSwitch = New System.Windows.Forms.Button()
        Me.BtnEditSwitch = New System.Windows.Forms.Button()
        Me.LBxSwitches = New System.Windows.Forms.ListBox()
        Me.GBxGroups = New System.Windows.Forms.GroupBox()
        Me.BtnAddGroup = New System.Windows.Forms.Button()
        Me.BtnRemGroup = New System.Windows.Forms.Button()
        Me.BtnEditGroup = New System.Windows.Forms.Button()
        Me.LBxGroups = New System.Windows.Forms.ListBox()
        Me.MStripSettings = New System.Windows.Forms.MenuStrip()
        Me.FileTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.FBrwsDSettings = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GBxGeneral.SuspendLayout()
        Me.GBxSwitches.SuspendLayout()
        Me.GBxGroups.SuspendLayout()
        Me.MStripSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBxGeneral
        '
        Me.GBxGeneral.Controls.Add(Me.BtnBrowseRepDir)
        Me.GBxGeneral.Controls.Add(Me.LblRepDir)
        Me.GBxGeneral.Controls.Add(Me.TBxRepDir)
        Me.GBxGeneral.Location = New System.Drawing.Point(5, 27)
        Me.GBxGeneral.Name = "GBxGeneral"
        Me.GBxGeneral.Size = New System.Drawing.Size(409, 47)
        Me.GBxGeneral.TabIndex = 0
        Me.GBxGeneral.TabStop = False
        Me.GBxGeneral.Text = "General"
        '
        'BtnBrowseRepDir
        '
        Me.BtnBrowseRepDir.Location = New System.Drawing.Point(375, 16)
        Me.BtnBrowseRepDir.Name = "BtnBrowseRepDir"
        Me.BtnBrowseRepDir.Size = New System.Drawing.Size(24, 24)
        Me.BtnBrowseRepDir.TabIndex = 2
        Me.BtnBrowseRepDir.Text = "..."
        Me.BtnBrowseRepDir.UseVisualStyleBackColor = True
        '
        'LblRepDir
        '
        Me.LblRepDir.Location = New System.Drawing.Point(7, 14)
        Me.LblRepDir.Name = "LblRepDir"
        Me.LblRepDir.Size = New System.Drawing.Size(52, 29)
        Me.LblRepDir.TabIndex = 10
        Me.LblRepDir.Text = "Reports directory:"
        '
        'TBxRepDir
        '
        Me.TBxRepDir.Location = New System.Drawing.Point(65, 18)
        Me.TBxRepDir.Name = "TBxRepDir"
        Me.TBxRepDir.Size = New System.Drawing.Size(307, 20)
        Me.TBxRepDir.TabIndex = 1
        '
        'GBxSwitches
        '
        Me.GBxSwitches.Controls.Add(Me.BtnAddSwitch)
        Me.GBxSwitches.Controls.Add(Me.BtnRemSwitch)
        Me.GBxSwitches.Controls.Add(Me.BtnEditSwitch)
        Me.GBxSwitches.Controls.Add(Me.LBxSwitches)
        Me.GBxSwitches.Location = New System.Drawing.Point(211, 76)
        Me.GBxSwitches.Name = "GBxSwitches"
        Me.GBxSwitches.Size = New System.Drawing.Size(203, 236)
        Me.GBxSwitches.TabIndex = 99
        Me.GBxSwitches.TabStop = False
        Me.GBxSwitches.Text = "Switches"
        '
        'BtnAddSwitch
        '
        Me.BtnAddSwitch.Location = New System.Drawing.Point(3, 187)
        Me.BtnAddSwitch.Name = "BtnAddSwitch"
        Me.BtnAddSwitch.Size = New System.Drawing.Size(197, 23)
        Me.BtnAddSwitch.TabIndex = 9
        Me.BtnAddSwitch.Text = "Add Switch"
        Me.BtnAddSwitch.UseVisualStyleBackColor = True
        '
        'BtnRemSwitch
        '
        Me.BtnRemSwitch.Location = New System.Drawing.Point(3, 164)
        Me.BtnRemSwitch.Name = "BtnRemSwitch"
        Me.BtnRemSwitch.Size = New System.Drawing.Size(197, 23)
        Me.BtnRemSwitch.TabIndex = 8
        Me.BtnRemSwitch.Text = "Remove Switch"
        Me.BtnRemSwitch.UseVisualStyleBackColor = True
        '
        'BtnEditSwitch
        '
        Me.BtnEditSwitch.Location = New System.Drawing.Point(3, 210)
        Me.BtnEditSwitch.Name = "BtnEditSwitch"
        Me.BtnEditSwitch.Size = New System.Drawing.Size(197, 23)
        Me.BtnEditSwitch.TabIndex = 10
        Me.BtnEditSwitch.Text = "Edit Switch"
        Me.BtnEditSwitch.UseVisualStyleBackColor = True
        '
        'LBxSwitches
        '
        Me.LBxSwitches.FormattingEnabled = True
        Me.LBxSwitches.Location = New System.Drawing.Point(3, 15)
        Me.LBxSwitches.Name = "LBxSwitches"
        Me.LBxSwitches.Size = New System.Drawing.Size(197, 147)
        Me.LBxSwitches.TabIndex = 7
        '
        'GBxGroups
        '
        Me.GBxGroups.Controls.Add(Me.BtnAddGroup)
        Me.GBxGroups.Controls.Add(Me.BtnRemGroup)
        Me.GBxGroups.Controls.Add(Me.BtnEditGroup)
        Me.GBxGroups.Controls.Add(Me.LBxGroups)
        Me.GBxGroups.Location = New System.Drawing.Point(2, 76)
        Me.GBxGroups.Name = "GBxGroups"
        Me.GBxGroups.Size = New System.Drawing.Size(203, 236)
        Me.GBxGroups.TabIndex = 98
        Me.GBxGroups.TabStop = False
        Me.GBxGroups.Text = "Groups"
        '
        'BtnAddGroup
        '
        Me.BtnAddGroup.Location = New System.Drawing.Point(3, 187)
        Me.BtnAddGroup.Name = "BtnAddGroup"
        Me.BtnAddGroup.Size = New System.Drawing.Size(197, 23)
        Me.BtnAddGroup.TabIndex = 5
        Me.BtnAddGroup.Text = "Add group..."
        Me.BtnAddGroup.UseVisualStyleBackColor = True
        '
        'BtnRemGroup
        '
        Me.BtnRemGroup.Location = New System.Drawing.Point(3, 164)
        Me.BtnRemGroup.Name = "BtnRemGroup"
        Me.BtnRemGroup.Size = New System.Drawing.Size(197, 23)
        Me.BtnRemGroup.TabIndex = 4
        Me.BtnRemGroup.Text = "Remove group"
        Me.BtnRemGroup.UseVisualStyleBackColor = True
        '
        'BtnEditGroup
        '
        Me.BtnEditGroup.Location = New System.Drawing.Point(3, 210)
        Me.BtnEditGroup.Name = "BtnEditGroup"
        Me.BtnEditGroup.Size = New System.Drawing.Size(197, 23)
        Me.BtnEditGroup.TabIndex = 6
        Me.BtnEditGroup.Text = "Edit group"
        Me.BtnEditGroup.UseVisualStyleBackColor = True
        '
        'LBxGroups
        '
        Me.LBxGroups.FormattingEnabled = True
        Me.LBxGroups.Location = New System.Drawing.Point(3, 15)
        Me.LBxGroups.Name = "LBxGroups"
        Me.LBxGroups.Size = New System.Drawing.Size(197, 147)
        Me.LBxGroups.TabIndex = 3
        '
        'MStripSettings
        '
        Me.MStripSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileTSMI})
        Me.MStripSettings.Location = New System.Drawing.Point(0, 0)
        Me.MStripSettings.Name = "MStripSettings"
        Me.MStripSettings.Size = New System.Drawing.Size(418, 24)
        Me.MStripSettings.TabIndex = 3
        Me.MStripSettings.Text = "MenuStrip1"
        '
        'FileTSMI
        '
        Me.FileTSMI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseTSMI})
        Me.FileTSMI.Name = "FileTSMI"
        Me.FileTSMI.Size = New System.Drawing.Size(35, 20)
        Me.FileTSMI.Text = "&File"
        '
        'CloseTSMI
        '
        Me.CloseTSMI.Image = AppResources.close
        Me.CloseTSMI.Name = "CloseTSMI"
        Me.CloseTSMI.Size = New System.Drawing.Size(111, 22)
        Me.CloseTSMI.Text = "&Close"
        '
        'FrmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(418, 317)
        Me.Controls.Add(Me.GBxGroups)
        Me.Controls.Add(Me.GBxSwitches)
        Me.Controls.Add(Me.GBxGeneral)
        Me.Controls.Add(Me.MStripSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MStripSettings
        Me.Name = "FrmSettings"
        Me.Text = "Settings"
        Me.GBxGeneral.ResumeLayout(False)
        Me.GBxGeneral.PerformLayout()
        Me.GBxSwitches.ResumeLayout(False)
        Me.GBxGroups.ResumeLayout(False)
        Me.MStripSettings.ResumeLayout(False)
        Me.MStripSettings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents GBxSwitches As System.Windows.Forms.GroupBox
    Friend WithEvents GBxGroups As System.Windows.Forms.GroupBox
    Friend WithEvents LBxGroups As System.Windows.Forms.ListBox
    Friend WithEvents BtnRemGroup As System.Windows.Forms.Button
    Friend WithEvents BtnEditGroup As System.Windows.Forms.Button
    Friend WithEvents LBxSwitches As System.Windows.Forms.ListBox
    Friend WithEvents BtnAddSwitch As System.Windows.Forms.Button
    Friend WithEvents BtnRemSwitch As System.Windows.Forms.Button
    Friend WithEvents BtnEditSwitch As System.Windows.Forms.Button
    Friend WithEvents BtnAddGroup As System.Windows.Forms.Button
    Friend WithEvents MStripSettings As System.Windows.Forms.MenuStrip
    Friend WithEvents FileTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnBrowseRepDir As System.Windows.Forms.Button
    Friend WithEvents LblRepDir As System.Windows.Forms.Label
    Friend WithEvents TBxRepDir As System.Windows.Forms.TextBox
    Friend WithEvents FBrwsDSettings As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
