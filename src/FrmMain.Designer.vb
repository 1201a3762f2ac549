<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenReportsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConBrowseMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortTypeComboBox = New System.Windows.Forms.ComboBox
        Me.GroupComboBox = New System.Windows.Forms.ComboBox
        Me.UnitLabel = New System.Windows.Forms.Label
        Me.PortTypeLabel = New System.Windows.Forms.Label
        Me.ReportButton = New System.Windows.Forms.Button
        Me.MainPictureBox = New System.Windows.Forms.PictureBox
        Me.AppHelpProvider = New System.Windows.Forms.HelpProvider
        Me.MainMenuStrip.SuspendLayout()
        CType(Me.MainPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenuStrip
        '
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.HelpMenuItem})
        Me.MainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip.Name = "MainMenuStrip"
        Me.MainMenuStrip.Size = New System.Drawing.Size(276, 24)
        Me.MainMenuStrip.TabIndex = 0
        Me.MainMenuStrip.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsMenuItem, Me.ReportSetupMenuItem, Me.OpenReportsMenuItem, Me.ConBrowseMenuItem, Me.ExitMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileMenuItem.Text = "File"
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Image = AppResources.rennotix_tools_16x16x32
        Me.SettingsMenuItem.Name = "SettingsMenuItem"
        Me.SettingsMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SettingsMenuItem.Text = "Settings"
        '
        'ReportSetupMenuItem
        '
        Me.ReportSetupMenuItem.Image = AppResources.rennotix_report_16x16x32
        Me.ReportSetupMenuItem.Name = "ReportSetupMenuItem"
        Me.ReportSetupMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ReportSetupMenuItem.Text = "Configure Reports"
        '
        'OpenReportsMenuItem
        '
        Me.OpenReportsMenuItem.Image = AppResources.rennotix_folder_16x16x32
        Me.OpenReportsMenuItem.Name = "OpenReportsMenuItem"
        Me.OpenReportsMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.OpenReportsMenuItem.Text = "Open Report Archive"
        '
        'ConBrowseMenuItem
        '
        Me.ConBrowseMenuItem.Image = AppResources.rennotix_contact_16x16x32
        Me.ConBrowseMenuItem.Name = "ConBrowseMenuItem"
        Me.ConBrowseMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ConBrowseMenuItem.Text = "Browse Contacts"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Image = AppResources.rennotix_switch_16x16x32
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ExitMenuItem.Text = "Exit"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsMenuItem, Me.RegisterMenuItem, Me.AboutMenuItem})
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenuItem.Text = "Help"
        '
        'ContentsMenuItem
        '
        Me.ContentsMenuItem.Image = AppResources.rennotix_help_16x16x32
        Me.ContentsMenuItem.Name = "ContentsMenuItem"
        Me.ContentsMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ContentsMenuItem.Text = "Contents"
        '
        'RegisterMenuItem
        '
        Me.RegisterMenuItem.Image = AppResources.rennotix_key_16x16x32
        Me.RegisterMenuItem.Name = "RegisterMenuItem"
        Me.RegisterMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RegisterMenuItem.Text = "Register Program"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Image = AppResources.rennotix_about_16x16x32
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutMenuItem.Text = "About"
        '
        'PortTypeComboBox
        '
        Me.PortTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PortTypeComboBox.FormattingEnabled = True
        Me.PortTypeComboBox.Items.AddRange(New Object() {"Cisco AIR-CO", "Cisco Nexus", "Cisco Proprietary"})
        Me.PortTypeComboBox.Location = New System.Drawing.Point(77, 72)
        Me.PortTypeComboBox.Name = "PortTypeComboBox"
        Me.PortTypeComboBox.Size = New System.Drawing.Size(99, 21)
        Me.PortTypeComboBox.TabIndex = 1
        '
        'GroupComboBox
        '
        Me.GroupComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(9, 98)
        Me.GroupComboBox.Name = "GroupComboBox"
        Me.GroupComboBox.Size = New System.Drawing.Size(259, 21)
        Me.GroupComboBox.TabIndex = 2
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Location = New System.Drawing.Point(199, 76)
        Me.UnitLabel.Name = "UnitLabel"
        Me.UnitLabel.Size = New System.Drawing.Size(71, 13)
        Me.UnitLabel.TabIndex = 7
        Me.UnitLabel.Text = "Report Type"
        '
        'PortTypeLabel
        '
        Me.PortTypeLabel.AutoSize = True
        Me.PortTypeLabel.Location = New System.Drawing.Point(5, 76)
        Me.PortTypeLabel.Name = "PortTypeLabel"
        Me.PortTypeLabel.Size = New System.Drawing.Size(54, 13)
        Me.PortTypeLabel.TabIndex = 10
        Me.PortTypeLabel.Text = "Collector"
        '
        'ReportButton
        '
        Me.ReportButton.Location = New System.Drawing.Point(8, 125)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(260, 23)
        Me.ReportButton.TabIndex = 1
        Me.ReportButton.Text = "Run Report"
        Me.ReportButton.UseVisualStyleBackColor = True
        '
        'MainPictureBox
        '
        Me.MainPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MainPictureBox.Image = AppResources.header_transactions
        Me.MainPictureBox.Location = New System.Drawing.Point(0, 24)
        Me.MainPictureBox.Name = "MainPictureBox"
        Me.MainPictureBox.Size = New System.Drawing.Size(276, 45)
        Me.MainPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MainPictureBox.TabIndex = 1
        Me.MainPictureBox.TabStop = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(276, 153)
        Me.Controls.Add(Me.ReportButton)
        Me.Controls.Add(Me.PortTypeLabel)
        Me.Controls.Add(Me.UnitLabel)
        Me.Controls.Add(Me.GroupComboBox)
        Me.Controls.Add(Me.PortTypeComboBox)
        Me.Controls.Add(Me.MainPictureBox)
        Me.Controls.Add(Me.MainMenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        MyBase.MainMenuStrip = Me.MainMenuStrip
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.Text = "SwitchWatch"
        Me.MainMenuStrip.ResumeLayout(False)
        Me.MainMenuStrip.PerformLayout()
        CType(Me.MainPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend Shadows WithEvents MainMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PortTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents PortTypeLabel As System.Windows.Forms.Label
    Friend WithEvents ReportButton As System.Windows.Forms.Button
    Friend WithEvents SettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenReportsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportSetupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConBrowseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppHelpProvider As System.Windows.Forms.HelpProvider

End Class
