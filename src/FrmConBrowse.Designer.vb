<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConBrowse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConBrowse))
        Me.TBxConversation = New System.Windows.Forms.TextBox
        Me.ConversationLabel = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SwitchSelector = New System.Windows.Forms.ComboBox
        Me.CloseMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBxConversation
        '
        Me.TBxConversation.BackColor = System.Drawing.Color.White
        Me.TBxConversation.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TBxConversation.Location = New System.Drawing.Point(0, 56)
        Me.TBxConversation.Multiline = True
        Me.TBxConversation.Name = "TBxConversation"
        Me.TBxConversation.ReadOnly = True
        Me.TBxConversation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TBxConversation.Size = New System.Drawing.Size(414, 293)
        Me.TBxConversation.TabIndex = 1
        '
        'ConversationLabel
        '
        Me.ConversationLabel.AutoSize = True
        Me.ConversationLabel.Location = New System.Drawing.Point(19, 34)
        Me.ConversationLabel.Name = "Label1"
        Me.ConversationLabel.Size = New System.Drawing.Size(70, 13)
        Me.ConversationLabel.TabIndex = 0
        Me.ConversationLabel.Text = "Select Switch:"
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MStripConBrowse"
        Me.MainMenu.Size = New System.Drawing.Size(414, 24)
        Me.MainMenu.TabIndex = 3
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseMenuItem})
        Me.FileMenuItem.Name = "FileTSMI"
        Me.FileMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileMenuItem.Text = "File"
        '
        'SwitchSelector
        '
        Me.SwitchSelector.FormattingEnabled = True
        Me.SwitchSelector.Location = New System.Drawing.Point(95, 30)
        Me.SwitchSelector.Name = "CBxSwitch"
        Me.SwitchSelector.Size = New System.Drawing.Size(293, 21)
        Me.SwitchSelector.TabIndex = 0
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Image = AppResources._1305843536_Off1
        Me.CloseMenuItem.Name = "CLoseTSMI"
        Me.CloseMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CloseMenuItem.Text = "Close"
        '
        'FrmConBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 349)
        Me.Controls.Add(Me.SwitchSelector)
        Me.Controls.Add(Me.ConversationLabel)
        Me.Controls.Add(Me.TBxConversation)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmConBrowse"
        Me.Text = "Browse Conversations"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBxConversation As System.Windows.Forms.TextBox
    Friend WithEvents ConversationLabel As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchSelector As System.Windows.Forms.ComboBox
End Class
