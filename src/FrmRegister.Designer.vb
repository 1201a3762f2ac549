<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmRegister
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblReg = New System.Windows.Forms.Label()
        Me.LkLblReg = New System.Windows.Forms.LinkLabel()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TBxName = New System.Windows.Forms.TextBox()
        Me.GBxReg = New System.Windows.Forms.GroupBox()
        Me.TBxEmail = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TBxCode = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.BtnReg = New System.Windows.Forms.Button()
        Me.GBxReg.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblReg
        '
        Me.LblReg.Font = New System.Drawing.Font("MS Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblReg.Location = New System.Drawing.Point(7, 11)
        Me.LblReg.Name = "LblReg"
        Me.LblReg.Size = New System.Drawing.Size(332, 51)
        Me.LblReg.TabIndex = 0
        Me.LblReg.Text = "SwitchWatch is free for unlimited usage. We have to spend a lot of time, money an" & _
            "d effort to develop and update this software. To support us, just buy a registra" & _
            "tion code. (Whats a registration code?)"
        '
        'LkLblReg
        '
        Me.LkLblReg.AutoSize = True
        Me.LkLblReg.Location = New System.Drawing.Point(212, 46)
        Me.LkLblReg.Name = "LkLblReg"
        Me.LkLblReg.Size = New System.Drawing.Size(56, 13)
        Me.LkLblReg.TabIndex = 5
        Me.LkLblReg.TabStop = True
        Me.LkLblReg.Text = "Click Here"
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.Location = New System.Drawing.Point(0, 74)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(35, 13)
        Me.LblName.TabIndex = 2
        Me.LblName.Text = "Name"
        '
        'TBxName
        '
        Me.TBxName.Location = New System.Drawing.Point(56, 70)
        Me.TBxName.Name = "TBxName"
        Me.TBxName.Size = New System.Drawing.Size(298, 20)
        Me.TBxName.TabIndex = 1
        '
        'GBxReg
        '
        Me.GBxReg.Controls.Add(Me.LkLblReg)
        Me.GBxReg.Controls.Add(Me.LblReg)
        Me.GBxReg.Location = New System.Drawing.Point(5, -2)
        Me.GBxReg.Name = "GBxReg"
        Me.GBxReg.Size = New System.Drawing.Size(346, 67)
        Me.GBxReg.TabIndex = 4
        Me.GBxReg.TabStop = False
        '
        'TBxEmail
        '
        Me.TBxEmail.Location = New System.Drawing.Point(56, 92)
        Me.TBxEmail.Name = "TBxEmail"
        Me.TBxEmail.Size = New System.Drawing.Size(298, 20)
        Me.TBxEmail.TabIndex = 2
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(0, 96)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(32, 13)
        Me.LblEmail.TabIndex = 5
        Me.LblEmail.Text = "Email"
        '
        'TBxCode
        '
        Me.TBxCode.Location = New System.Drawing.Point(56, 114)
        Me.TBxCode.Name = "TBxCode"
        Me.TBxCode.Size = New System.Drawing.Size(298, 20)
        Me.TBxCode.TabIndex = 3
        '
        'LblCode
        '
        Me.LblCode.AutoSize = True
        Me.LblCode.Location = New System.Drawing.Point(0, 118)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(55, 13)
        Me.LblCode.TabIndex = 7
        Me.LblCode.Text = "Reg. Code"
        '
        'BtnReg
        '
        Me.BtnReg.Location = New System.Drawing.Point(134, 137)
        Me.BtnReg.Name = "BtnReg"
        Me.BtnReg.Size = New System.Drawing.Size(89, 23)
        Me.BtnReg.TabIndex = 4
        Me.BtnReg.Text = "Register"
        Me.BtnReg.UseVisualStyleBackColor = True
        '
        'FrmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 163)
        Me.Controls.Add(Me.BtnReg)
        Me.Controls.Add(Me.TBxCode)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.TBxEmail)
        Me.Controls.Add(Me.LblEmail)
        Me.Controls.Add(Me.GBxReg)
        Me.Controls.Add(Me.TBxName)
        Me.Controls.Add(Me.LblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmRegister"
        Me.Text = "Registration Code"
        Me.GBxReg.ResumeLayout(False)
        Me.GBxReg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblReg As System.Windows.Forms.Label
    Friend WithEvents LkLblReg As System.Windows.Forms.LinkLabel
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TBxName As System.Windows.Forms.TextBox
    Friend WithEvents GBxReg As System.Windows.Forms.GroupBox
    Friend WithEvents TBxEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TBxCode As System.Windows.Forms.TextBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents BtnReg As System.Windows.Forms.Button
End Class
