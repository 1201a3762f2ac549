<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAbout
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PBxWelriNor = New System.Windows.Forms.PictureBox()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblReg = New System.Windows.Forms.Label()
        Me.LkLblWelriNor = New System.Windows.Forms.LinkLabel()
        CType(Me.PBxWelriNor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PBxWelriNor
        '
        Me.PBxWelriNor.Image = AppResources.pelrotro
        Me.PBxWelriNor.Location = New System.Drawing.Point(1, 1)
        Me.PBxWelriNor.Name = "PBxWelriNor"
        Me.PBxWelriNor.Size = New System.Drawing.Size(227, 68)
        Me.PBxWelriNor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBxWelriNor.TabIndex = 0
        Me.PBxWelriNor.TabStop = False
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(7, 72)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(215, 13)
        Me.LblVersion.TabIndex = 0
        Me.LblVersion.Text = "Версия:"
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblReg
        '
        Me.LblReg.Location = New System.Drawing.Point(7, 90)
        Me.LblReg.Name = "LblReg"
        Me.LblReg.Size = New System.Drawing.Size(215, 13)
        Me.LblReg.TabIndex = 0
        Me.LblReg.Text = "На данный ....."
        Me.LblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LkLblWelriNor
        '
        Me.LkLblWelriNor.AutoSize = True
        Me.LkLblWelriNor.Location = New System.Drawing.Point(72, 106)
        Me.LkLblWelriNor.Name = "LkLblWelriNor"
        Me.LkLblWelriNor.Size = New System.Drawing.Size(94, 13)
        Me.LkLblWelriNor.TabIndex = 1
        Me.LkLblWelriNor.TabStop = True
        Me.LkLblWelriNor.Text = "http://welrinor.example"
        '
        'FrmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 126)
        Me.Controls.Add(Me.LkLblWelriNor)
        Me.Controls.Add(Me.LblReg)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.PBxWelriNor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmAbout"
        Me.Text = "О программе."
        CType(Me.PBxWelriNor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PBxWelriNor As System.Windows.Forms.PictureBox
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblReg As System.Windows.Forms.Label
    Friend WithEvents LkLblWelriNor As System.Windows.Forms.LinkLabel
End Class
