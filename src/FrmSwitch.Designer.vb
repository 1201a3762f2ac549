<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSwitch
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
        Me.CBxGroups = New System.Windows.Forms.ComboBox()
        Me.LblGroup = New System.Windows.Forms.Label()
        Me.TBxPassword = New System.Windows.Forms.TextBox()
        Me.LblPassword = New System.Windows.Forms.Label()
        Me.TBxUserName = New System.Windows.Forms.TextBox()
        Me.LblUserName = New System.Windows.Forms.Label()
        Me.TBxHostName = New System.Windows.Forms.TextBox()
        Me.LblHostName = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBxGroups
        '
        Me.CBxGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxGroups.Location = New System.Drawing.Point(75, 68)
        Me.CBxGroups.Name = "CBxGroups"
        Me.CBxGroups.Size = New System.Drawing.Size(213, 21)
        Me.CBxGroups.TabIndex = 16
        '
        'LblGroup
        '
        Me.LblGroup.AutoSize = True
        Me.LblGroup.Location = New System.Drawing.Point(1, 72)
        Me.LblGroup.Name = "LblGroup"
        Me.LblGroup.Size = New System.Drawing.Size(36, 13)
        Me.LblGroup.TabIndex = 15
        Me.LblGroup.Text = "Group"
        '
        'TBxPassword
        '
        Me.TBxPassword.Location = New System.Drawing.Point(75, 46)
        Me.TBxPassword.Name = "TBxPassword"
        Me.TBxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBxPassword.Size = New System.Drawing.Size(213, 20)
        Me.TBxPassword.TabIndex = 14
        '
        'LblPassword
        '
        Me.LblPassword.AutoSize = True
        Me.LblPassword.Location = New System.Drawing.Point(1, 50)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(53, 13)
        Me.LblPassword.TabIndex = 13
        Me.LblPassword.Text = "Password"
        '
        'TBxUserName
        '
        Me.TBxUserName.Location = New System.Drawing.Point(75, 24)
        Me.TBxUserName.Name = "TBxUserName"
        Me.TBxUserName.Size = New System.Drawing.Size(213, 20)
        Me.TBxUserName.TabIndex = 12
        '
        'LblUserName
        '
        Me.LblUserName.AutoSize = True
        Me.LblUserName.Location = New System.Drawing.Point(1, 28)
        Me.LblUserName.Name = "LblUserName"
        Me.LblUserName.Size = New System.Drawing.Size(55, 13)
        Me.LblUserName.TabIndex = 11
        Me.LblUserName.Text = "User Name"
        '
        'TBxHostName
        '
        Me.TBxHostName.Location = New System.Drawing.Point(75, 2)
        Me.TBxHostName.Name = "TBxHostName"
        Me.TBxHostName.Size = New System.Drawing.Size(213, 20)
        Me.TBxHostName.TabIndex = 10
        '
        'LblHostName
        '
        Me.LblHostName.AutoSize = True
        Me.LblHostName.Location = New System.Drawing.Point(1, 6)
        Me.LblHostName.Name = "LblHostName"
        Me.LblHostName.Size = New System.Drawing.Size(70, 13)
        Me.LblHostName.TabIndex = 9
        Me.LblHostName.Text = "Host Address"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(194, 95)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(56, 23)
        Me.BtnCancel.TabIndex = 18
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(43, 95)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(56, 23)
        Me.BtnSave.TabIndex = 17
        Me.BtnSave.Text = "Save"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'FrmSwitch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 122)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.CBxGroups)
        Me.Controls.Add(Me.LblGroup)
        Me.Controls.Add(Me.TBxPassword)
        Me.Controls.Add(Me.LblPassword)
        Me.Controls.Add(Me.TBxUserName)
        Me.Controls.Add(Me.LblUserName)
        Me.Controls.Add(Me.TBxHostName)
        Me.Controls.Add(Me.LblHostName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmSwitch"
        Me.Text = "Add Switch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBxGroups As System.Windows.Forms.ComboBox
    Friend WithEvents LblGroup As System.Windows.Forms.Label
    Friend WithEvents TBxPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblPassword As System.Windows.Forms.Label
    Friend WithEvents TBxUserName As System.Windows.Forms.TextBox
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents TBxHostName As System.Windows.Forms.TextBox
    Friend WithEvents LblHostName As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
End Class
