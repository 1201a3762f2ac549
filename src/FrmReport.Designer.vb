<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReport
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
        Me.LblIdleUnit = New System.Windows.Forms.Label
        Me.LblIdle = New System.Windows.Forms.Label
        Me.NUDIdle = New System.Windows.Forms.NumericUpDown
        Me.CBxIdle = New System.Windows.Forms.ComboBox
        Me.ChkBxIdle = New System.Windows.Forms.CheckBox
        Me.ChkBxReliability = New System.Windows.Forms.CheckBox
        Me.LblReliability = New System.Windows.Forms.Label
        Me.CBxReliability = New System.Windows.Forms.ComboBox
        Me.NUDReliability = New System.Windows.Forms.NumericUpDown
        Me.CBxTXLoad = New System.Windows.Forms.ComboBox
        Me.NUDTXLoad = New System.Windows.Forms.NumericUpDown
        Me.LblTXLoad = New System.Windows.Forms.Label
        Me.ChkBxTXLoad = New System.Windows.Forms.CheckBox
        Me.CBxRXLoad = New System.Windows.Forms.ComboBox
        Me.NUDRXLoad = New System.Windows.Forms.NumericUpDown
        Me.LblRXLoad = New System.Windows.Forms.Label
        Me.ChkBxRXLoad = New System.Windows.Forms.CheckBox
        Me.CBxOPError = New System.Windows.Forms.ComboBox
        Me.LblOPError = New System.Windows.Forms.Label
        Me.ChkBxOPError = New System.Windows.Forms.CheckBox
        Me.CBxIPError = New System.Windows.Forms.ComboBox
        Me.LblIPError = New System.Windows.Forms.Label
        Me.ChkBxIPError = New System.Windows.Forms.CheckBox
        Me.NUDOPError = New System.Windows.Forms.NumericUpDown
        Me.NUDIPError = New System.Windows.Forms.NumericUpDown
        Me.GBxIdle = New System.Windows.Forms.GroupBox
        Me.ChkBxIdleRep = New System.Windows.Forms.CheckBox
        Me.GBxReliability = New System.Windows.Forms.GroupBox
        Me.ChkBxRelRep = New System.Windows.Forms.CheckBox
        Me.CBxLOG_TX_RX = New System.Windows.Forms.ComboBox
        Me.CBxLOG_Rel_TX = New System.Windows.Forms.ComboBox
        Me.GBxErrors = New System.Windows.Forms.GroupBox
        Me.ChkBxErrRep = New System.Windows.Forms.CheckBox
        Me.CBxLOG_IP_OP = New System.Windows.Forms.ComboBox
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.GBxPOE = New System.Windows.Forms.GroupBox
        Me.ChkBxPOERep = New System.Windows.Forms.CheckBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GBxCollisions = New System.Windows.Forms.GroupBox
        Me.ChkBxCollisionRep = New System.Windows.Forms.CheckBox
        Me.ChkBxCollision = New System.Windows.Forms.CheckBox
        Me.LblCollision = New System.Windows.Forms.Label
        Me.CBxCollision = New System.Windows.Forms.ComboBox
        Me.NUDCollision = New System.Windows.Forms.NumericUpDown
        Me.GBxExport = New System.Windows.Forms.GroupBox
        Me.ChkBxExCSV = New System.Windows.Forms.CheckBox
        CType(Me.NUDIdle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDReliability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDTXLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDRXLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDOPError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDIPError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBxIdle.SuspendLayout()
        Me.GBxReliability.SuspendLayout()
        Me.GBxErrors.SuspendLayout()
        Me.GBxPOE.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBxCollisions.SuspendLayout()
        CType(Me.NUDCollision, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBxExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblIdleUnit
        '
        Me.LblIdleUnit.AutoSize = True
        Me.LblIdleUnit.Location = New System.Drawing.Point(177, 18)
        Me.LblIdleUnit.Name = "LblIdleUnit"
        Me.LblIdleUnit.Size = New System.Drawing.Size(35, 13)
        Me.LblIdleUnit.TabIndex = 12
        Me.LblIdleUnit.Text = "Units"
        '
        'LblIdle
        '
        Me.LblIdle.AutoSize = True
        Me.LblIdle.Location = New System.Drawing.Point(22, 18)
        Me.LblIdle.Name = "LblIdle"
        Me.LblIdle.Size = New System.Drawing.Size(46, 13)
        Me.LblIdle.TabIndex = 11
        Me.LblIdle.Text = "Precision"
        '
        'NUDIdle
        '
        Me.NUDIdle.Location = New System.Drawing.Point(130, 14)
        Me.NUDIdle.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDIdle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDIdle.Name = "NUDIdle"
        Me.NUDIdle.Size = New System.Drawing.Size(49, 20)
        Me.NUDIdle.TabIndex = 3
        Me.NUDIdle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CBxIdle
        '
        Me.CBxIdle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxIdle.FormattingEnabled = True
        Me.CBxIdle.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxIdle.Location = New System.Drawing.Point(80, 14)
        Me.CBxIdle.Name = "CBxIdle"
        Me.CBxIdle.Size = New System.Drawing.Size(33, 21)
        Me.CBxIdle.TabIndex = 2
        '
        'ChkBxIdle
        '
        Me.ChkBxIdle.AutoSize = True
        Me.ChkBxIdle.Location = New System.Drawing.Point(6, 17)
        Me.ChkBxIdle.Name = "ChkBxIdle"
        Me.ChkBxIdle.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxIdle.TabIndex = 1
        Me.ChkBxIdle.UseVisualStyleBackColor = True
        '
        'ChkBxReliability
        '
        Me.ChkBxReliability.AutoSize = True
        Me.ChkBxReliability.Location = New System.Drawing.Point(6, 19)
        Me.ChkBxReliability.Name = "ChkBxReliability"
        Me.ChkBxReliability.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxReliability.TabIndex = 5
        Me.ChkBxReliability.UseVisualStyleBackColor = True
        '
        'LblReliability
        '
        Me.LblReliability.AutoSize = True
        Me.LblReliability.Location = New System.Drawing.Point(22, 20)
        Me.LblReliability.Name = "LblReliability"
        Me.LblReliability.Size = New System.Drawing.Size(51, 13)
        Me.LblReliability.TabIndex = 16
        Me.LblReliability.Text = "Reliability"
        '
        'CBxReliability
        '
        Me.CBxReliability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxReliability.FormattingEnabled = True
        Me.CBxReliability.ItemHeight = 13
        Me.CBxReliability.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxReliability.Location = New System.Drawing.Point(80, 16)
        Me.CBxReliability.Name = "CBxReliability"
        Me.CBxReliability.Size = New System.Drawing.Size(33, 21)
        Me.CBxReliability.TabIndex = 6
        '
        'NUDReliability
        '
        Me.NUDReliability.Location = New System.Drawing.Point(130, 16)
        Me.NUDReliability.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDReliability.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDReliability.Name = "NUDReliability"
        Me.NUDReliability.Size = New System.Drawing.Size(49, 20)
        Me.NUDReliability.TabIndex = 7
        Me.NUDReliability.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CBxTXLoad
        '
        Me.CBxTXLoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxTXLoad.FormattingEnabled = True
        Me.CBxTXLoad.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxTXLoad.Location = New System.Drawing.Point(80, 44)
        Me.CBxTXLoad.Name = "CBxTXLoad"
        Me.CBxTXLoad.Size = New System.Drawing.Size(33, 21)
        Me.CBxTXLoad.TabIndex = 10
        '
        'NUDTXLoad
        '
        Me.NUDTXLoad.Location = New System.Drawing.Point(130, 44)
        Me.NUDTXLoad.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDTXLoad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDTXLoad.Name = "NUDTXLoad"
        Me.NUDTXLoad.Size = New System.Drawing.Size(49, 20)
        Me.NUDTXLoad.TabIndex = 11
        Me.NUDTXLoad.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LblTXLoad
        '
        Me.LblTXLoad.AutoSize = True
        Me.LblTXLoad.Location = New System.Drawing.Point(22, 48)
        Me.LblTXLoad.Name = "LblTXLoad"
        Me.LblTXLoad.Size = New System.Drawing.Size(48, 13)
        Me.LblTXLoad.TabIndex = 20
        Me.LblTXLoad.Text = "TX Load"
        '
        'ChkBxTXLoad
        '
        Me.ChkBxTXLoad.AutoSize = True
        Me.ChkBxTXLoad.Location = New System.Drawing.Point(6, 47)
        Me.ChkBxTXLoad.Name = "ChkBxTXLoad"
        Me.ChkBxTXLoad.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxTXLoad.TabIndex = 9
        Me.ChkBxTXLoad.UseVisualStyleBackColor = True
        '
        'CBxRXLoad
        '
        Me.CBxRXLoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxRXLoad.FormattingEnabled = True
        Me.CBxRXLoad.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxRXLoad.Location = New System.Drawing.Point(80, 73)
        Me.CBxRXLoad.Name = "CBxRXLoad"
        Me.CBxRXLoad.Size = New System.Drawing.Size(33, 21)
        Me.CBxRXLoad.TabIndex = 14
        '
        'NUDRXLoad
        '
        Me.NUDRXLoad.Location = New System.Drawing.Point(130, 73)
        Me.NUDRXLoad.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDRXLoad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDRXLoad.Name = "NUDRXLoad"
        Me.NUDRXLoad.Size = New System.Drawing.Size(49, 20)
        Me.NUDRXLoad.TabIndex = 15
        Me.NUDRXLoad.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LblRXLoad
        '
        Me.LblRXLoad.AutoSize = True
        Me.LblRXLoad.Location = New System.Drawing.Point(22, 77)
        Me.LblRXLoad.Name = "LblRXLoad"
        Me.LblRXLoad.Size = New System.Drawing.Size(49, 13)
        Me.LblRXLoad.TabIndex = 24
        Me.LblRXLoad.Text = "RX Load"
        '
        'ChkBxRXLoad
        '
        Me.ChkBxRXLoad.AutoSize = True
        Me.ChkBxRXLoad.Location = New System.Drawing.Point(6, 76)
        Me.ChkBxRXLoad.Name = "ChkBxRXLoad"
        Me.ChkBxRXLoad.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxRXLoad.TabIndex = 13
        Me.ChkBxRXLoad.UseVisualStyleBackColor = True
        '
        'CBxOPError
        '
        Me.CBxOPError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxOPError.FormattingEnabled = True
        Me.CBxOPError.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxOPError.Location = New System.Drawing.Point(91, 43)
        Me.CBxOPError.Name = "CBxOPError"
        Me.CBxOPError.Size = New System.Drawing.Size(33, 21)
        Me.CBxOPError.TabIndex = 22
        '
        'LblOPError
        '
        Me.LblOPError.AutoSize = True
        Me.LblOPError.Location = New System.Drawing.Point(22, 47)
        Me.LblOPError.Name = "LblOPError"
        Me.LblOPError.Size = New System.Drawing.Size(68, 13)
        Me.LblOPError.TabIndex = 31
        Me.LblOPError.Text = "Output Rate"
        '
        'ChkBxOPError
        '
        Me.ChkBxOPError.AutoSize = True
        Me.ChkBxOPError.Location = New System.Drawing.Point(6, 46)
        Me.ChkBxOPError.Name = "ChkBxOPError"
        Me.ChkBxOPError.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxOPError.TabIndex = 21
        Me.ChkBxOPError.UseVisualStyleBackColor = True
        '
        'CBxIPError
        '
        Me.CBxIPError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxIPError.FormattingEnabled = True
        Me.CBxIPError.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxIPError.Location = New System.Drawing.Point(91, 16)
        Me.CBxIPError.Name = "CBxIPError"
        Me.CBxIPError.Size = New System.Drawing.Size(33, 21)
        Me.CBxIPError.TabIndex = 18
        '
        'LblIPError
        '
        Me.LblIPError.AutoSize = True
        Me.LblIPError.Location = New System.Drawing.Point(22, 20)
        Me.LblIPError.Name = "LblIPError"
        Me.LblIPError.Size = New System.Drawing.Size(60, 13)
        Me.LblIPError.TabIndex = 28
        Me.LblIPError.Text = "Input Rate"
        '
        'ChkBxIPError
        '
        Me.ChkBxIPError.AutoSize = True
        Me.ChkBxIPError.Location = New System.Drawing.Point(6, 19)
        Me.ChkBxIPError.Name = "ChkBxIPError"
        Me.ChkBxIPError.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxIPError.TabIndex = 17
        Me.ChkBxIPError.UseVisualStyleBackColor = True
        '
        'NUDOPError
        '
        Me.NUDOPError.Location = New System.Drawing.Point(130, 43)
        Me.NUDOPError.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.NUDOPError.Name = "NUDOPError"
        Me.NUDOPError.Size = New System.Drawing.Size(77, 20)
        Me.NUDOPError.TabIndex = 23
        Me.NUDOPError.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUDIPError
        '
        Me.NUDIPError.Location = New System.Drawing.Point(130, 16)
        Me.NUDIPError.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.NUDIPError.Name = "NUDIPError"
        Me.NUDIPError.Size = New System.Drawing.Size(77, 20)
        Me.NUDIPError.TabIndex = 19
        Me.NUDIPError.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GBxIdle
        '
        Me.GBxIdle.Controls.Add(Me.ChkBxIdleRep)
        Me.GBxIdle.Controls.Add(Me.ChkBxIdle)
        Me.GBxIdle.Controls.Add(Me.NUDIdle)
        Me.GBxIdle.Controls.Add(Me.LblIdle)
        Me.GBxIdle.Controls.Add(Me.CBxIdle)
        Me.GBxIdle.Controls.Add(Me.LblIdleUnit)
        Me.GBxIdle.Location = New System.Drawing.Point(8, 6)
        Me.GBxIdle.Name = "GBxIdle"
        Me.GBxIdle.Size = New System.Drawing.Size(268, 64)
        Me.GBxIdle.TabIndex = 36
        Me.GBxIdle.TabStop = False
        Me.GBxIdle.Text = "Idle Time"
        '
        'ChkBxIdleRep
        '
        Me.ChkBxIdleRep.AutoSize = True
        Me.ChkBxIdleRep.Location = New System.Drawing.Point(6, 41)
        Me.ChkBxIdleRep.Name = "ChkBxIdleRep"
        Me.ChkBxIdleRep.Size = New System.Drawing.Size(155, 17)
        Me.ChkBxIdleRep.TabIndex = 4
        Me.ChkBxIdleRep.Text = "Include in the report header"
        Me.ChkBxIdleRep.UseVisualStyleBackColor = True
        '
        'GBxReliability
        '
        Me.GBxReliability.Controls.Add(Me.ChkBxRelRep)
        Me.GBxReliability.Controls.Add(Me.ChkBxReliability)
        Me.GBxReliability.Controls.Add(Me.CBxLOG_TX_RX)
        Me.GBxReliability.Controls.Add(Me.LblReliability)
        Me.GBxReliability.Controls.Add(Me.CBxLOG_Rel_TX)
        Me.GBxReliability.Controls.Add(Me.NUDReliability)
        Me.GBxReliability.Controls.Add(Me.CBxReliability)
        Me.GBxReliability.Controls.Add(Me.ChkBxTXLoad)
        Me.GBxReliability.Controls.Add(Me.LblTXLoad)
        Me.GBxReliability.Controls.Add(Me.NUDTXLoad)
        Me.GBxReliability.Controls.Add(Me.CBxTXLoad)
        Me.GBxReliability.Controls.Add(Me.ChkBxRXLoad)
        Me.GBxReliability.Controls.Add(Me.LblRXLoad)
        Me.GBxReliability.Controls.Add(Me.NUDRXLoad)
        Me.GBxReliability.Controls.Add(Me.CBxRXLoad)
        Me.GBxReliability.Location = New System.Drawing.Point(8, 76)
        Me.GBxReliability.Name = "GBxReliability"
        Me.GBxReliability.Size = New System.Drawing.Size(268, 121)
        Me.GBxReliability.TabIndex = 37
        Me.GBxReliability.TabStop = False
        Me.GBxReliability.Text = "Reliability"
        '
        'ChkBxRelRep
        '
        Me.ChkBxRelRep.AutoSize = True
        Me.ChkBxRelRep.Location = New System.Drawing.Point(6, 99)
        Me.ChkBxRelRep.Name = "ChkBxRelRep"
        Me.ChkBxRelRep.Size = New System.Drawing.Size(155, 17)
        Me.ChkBxRelRep.TabIndex = 16
        Me.ChkBxRelRep.Text = "Include in the report header"
        Me.ChkBxRelRep.UseVisualStyleBackColor = True
        '
        'CBxLOG_TX_RX
        '
        Me.CBxLOG_TX_RX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxLOG_TX_RX.FormattingEnabled = True
        Me.CBxLOG_TX_RX.Items.AddRange(New Object() {"And", "Or"})
        Me.CBxLOG_TX_RX.Location = New System.Drawing.Point(194, 44)
        Me.CBxLOG_TX_RX.Name = "CBxLOG_TX_RX"
        Me.CBxLOG_TX_RX.Size = New System.Drawing.Size(48, 21)
        Me.CBxLOG_TX_RX.TabIndex = 12
        '
        'CBxLOG_Rel_TX
        '
        Me.CBxLOG_Rel_TX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxLOG_Rel_TX.FormattingEnabled = True
        Me.CBxLOG_Rel_TX.ItemHeight = 13
        Me.CBxLOG_Rel_TX.Items.AddRange(New Object() {"And", "Or"})
        Me.CBxLOG_Rel_TX.Location = New System.Drawing.Point(194, 16)
        Me.CBxLOG_Rel_TX.Name = "CBxLOG_Rel_TX"
        Me.CBxLOG_Rel_TX.Size = New System.Drawing.Size(48, 21)
        Me.CBxLOG_Rel_TX.TabIndex = 8
        '
        'GBxErrors
        '
        Me.GBxErrors.Controls.Add(Me.ChkBxErrRep)
        Me.GBxErrors.Controls.Add(Me.CBxLOG_IP_OP)
        Me.GBxErrors.Controls.Add(Me.ChkBxIPError)
        Me.GBxErrors.Controls.Add(Me.LblIPError)
        Me.GBxErrors.Controls.Add(Me.CBxIPError)
        Me.GBxErrors.Controls.Add(Me.NUDIPError)
        Me.GBxErrors.Controls.Add(Me.NUDOPError)
        Me.GBxErrors.Controls.Add(Me.ChkBxOPError)
        Me.GBxErrors.Controls.Add(Me.CBxOPError)
        Me.GBxErrors.Controls.Add(Me.LblOPError)
        Me.GBxErrors.Location = New System.Drawing.Point(8, 203)
        Me.GBxErrors.Name = "GBxErrors"
        Me.GBxErrors.Size = New System.Drawing.Size(268, 92)
        Me.GBxErrors.TabIndex = 38
        Me.GBxErrors.TabStop = False
        Me.GBxErrors.Text = "Error Rates"
        '
        'ChkBxErrRep
        '
        Me.ChkBxErrRep.AutoSize = True
        Me.ChkBxErrRep.Location = New System.Drawing.Point(6, 69)
        Me.ChkBxErrRep.Name = "ChkBxErrRep"
        Me.ChkBxErrRep.Size = New System.Drawing.Size(155, 17)
        Me.ChkBxErrRep.TabIndex = 24
        Me.ChkBxErrRep.Text = "Include in the report header"
        Me.ChkBxErrRep.UseVisualStyleBackColor = True
        '
        'CBxLOG_IP_OP
        '
        Me.CBxLOG_IP_OP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxLOG_IP_OP.FormattingEnabled = True
        Me.CBxLOG_IP_OP.Items.AddRange(New Object() {"And", "Or"})
        Me.CBxLOG_IP_OP.Location = New System.Drawing.Point(213, 16)
        Me.CBxLOG_IP_OP.Name = "CBxLOG_IP_OP"
        Me.CBxLOG_IP_OP.Size = New System.Drawing.Size(48, 21)
        Me.CBxLOG_IP_OP.TabIndex = 20
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(196, 472)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(56, 23)
        Me.BtnCancel.TabIndex = 27
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(33, 472)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(56, 23)
        Me.BtnSave.TabIndex = 26
        Me.BtnSave.Text = "Save"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'GBxPOE
        '
        Me.GBxPOE.Controls.Add(Me.ChkBxPOERep)
        Me.GBxPOE.Location = New System.Drawing.Point(8, 375)
        Me.GBxPOE.Name = "GBxPOE"
        Me.GBxPOE.Size = New System.Drawing.Size(268, 40)
        Me.GBxPOE.TabIndex = 41
        Me.GBxPOE.TabStop = False
        Me.GBxPOE.Text = StringResources.GetString(-1148904937)
        '
        'ChkBxPOERep
        '
        Me.ChkBxPOERep.AutoSize = True
        Me.ChkBxPOERep.Location = New System.Drawing.Point(6, 15)
        Me.ChkBxPOERep.Name = "ChkBxPOERep"
        Me.ChkBxPOERep.Size = New System.Drawing.Size(155, 17)
        Me.ChkBxPOERep.TabIndex = 25
        Me.ChkBxPOERep.Text = "Include in the report header"
        Me.ChkBxPOERep.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GBxCollisions
        '
        Me.GBxCollisions.Controls.Add(Me.ChkBxCollisionRep)
        Me.GBxCollisions.Controls.Add(Me.ChkBxCollision)
        Me.GBxCollisions.Controls.Add(Me.LblCollision)
        Me.GBxCollisions.Controls.Add(Me.CBxCollision)
        Me.GBxCollisions.Controls.Add(Me.NUDCollision)
        Me.GBxCollisions.Location = New System.Drawing.Point(8, 301)
        Me.GBxCollisions.Name = "GBxCollisions"
        Me.GBxCollisions.Size = New System.Drawing.Size(268, 68)
        Me.GBxCollisions.TabIndex = 42
        Me.GBxCollisions.TabStop = False
        Me.GBxCollisions.Text = "Quantity"
        '
        'ChkBxCollisionRep
        '
        Me.ChkBxCollisionRep.AutoSize = True
        Me.ChkBxCollisionRep.Location = New System.Drawing.Point(6, 42)
        Me.ChkBxCollisionRep.Name = "ChkBxCollisionRep"
        Me.ChkBxCollisionRep.Size = New System.Drawing.Size(155, 17)
        Me.ChkBxCollisionRep.TabIndex = 33
        Me.ChkBxCollisionRep.Text = "Include in the report header"
        Me.ChkBxCollisionRep.UseVisualStyleBackColor = True
        '
        'ChkBxCollision
        '
        Me.ChkBxCollision.AutoSize = True
        Me.ChkBxCollision.Location = New System.Drawing.Point(6, 19)
        Me.ChkBxCollision.Name = "ChkBxCollision"
        Me.ChkBxCollision.Size = New System.Drawing.Size(15, 14)
        Me.ChkBxCollision.TabIndex = 29
        Me.ChkBxCollision.UseVisualStyleBackColor = True
        '
        'LblCollision
        '
        Me.LblCollision.AutoSize = True
        Me.LblCollision.Location = New System.Drawing.Point(22, 20)
        Me.LblCollision.Name = "LblCollision"
        Me.LblCollision.Size = New System.Drawing.Size(50, 13)
        Me.LblCollision.TabIndex = 32
        Me.LblCollision.Text = "Quantity"
        '
        'CBxCollision
        '
        Me.CBxCollision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBxCollision.FormattingEnabled = True
        Me.CBxCollision.Items.AddRange(New Object() {"ms", "μs", "ns"})
        Me.CBxCollision.Location = New System.Drawing.Point(91, 16)
        Me.CBxCollision.Name = "CBxCollision"
        Me.CBxCollision.Size = New System.Drawing.Size(33, 21)
        Me.CBxCollision.TabIndex = 30
        '
        'NUDCollision
        '
        Me.NUDCollision.Location = New System.Drawing.Point(130, 16)
        Me.NUDCollision.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.NUDCollision.Name = "NUDCollision"
        Me.NUDCollision.Size = New System.Drawing.Size(77, 20)
        Me.NUDCollision.TabIndex = 31
        Me.NUDCollision.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GBxExport
        '
        Me.GBxExport.Controls.Add(Me.ChkBxExCSV)
        Me.GBxExport.Location = New System.Drawing.Point(9, 422)
        Me.GBxExport.Name = "GBxExport"
        Me.GBxExport.Size = New System.Drawing.Size(268, 40)
        Me.GBxExport.TabIndex = 42
        Me.GBxExport.TabStop = False
        Me.GBxExport.Text = "Export Data"
        '
        'ChkBxExCSV
        '
        Me.ChkBxExCSV.AutoSize = True
        Me.ChkBxExCSV.Location = New System.Drawing.Point(6, 15)
        Me.ChkBxExCSV.Name = "ChkBxExCSV"
        Me.ChkBxExCSV.Size = New System.Drawing.Size(151, 17)
        Me.ChkBxExCSV.TabIndex = 25
        Me.ChkBxExCSV.Text = "Include in CSV data file"
        Me.ChkBxExCSV.UseVisualStyleBackColor = True
        '
        'FrmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 505)
        Me.Controls.Add(Me.GBxExport)
        Me.Controls.Add(Me.GBxCollisions)
        Me.Controls.Add(Me.GBxPOE)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GBxErrors)
        Me.Controls.Add(Me.GBxReliability)
        Me.Controls.Add(Me.GBxIdle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmReport"
        Me.Text = "Report Formatting"
        CType(Me.NUDIdle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDReliability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDTXLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDRXLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDOPError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDIPError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBxIdle.ResumeLayout(False)
        Me.GBxIdle.PerformLayout()
        Me.GBxReliability.ResumeLayout(False)
        Me.GBxReliability.PerformLayout()
        Me.GBxErrors.ResumeLayout(False)
        Me.GBxErrors.PerformLayout()
        Me.GBxPOE.ResumeLayout(False)
        Me.GBxPOE.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBxCollisions.ResumeLayout(False)
        Me.GBxCollisions.PerformLayout()
        CType(Me.NUDCollision, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBxExport.ResumeLayout(False)
        Me.GBxExport.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblIdleUnit As System.Windows.Forms.Label
    Friend WithEvents LblIdle As System.Windows.Forms.Label
    Friend WithEvents NUDIdle As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBxIdle As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBxIdle As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBxReliability As System.Windows.Forms.CheckBox
    Friend WithEvents LblReliability As System.Windows.Forms.Label
    Friend WithEvents CBxReliability As System.Windows.Forms.ComboBox
    Friend WithEvents NUDReliability As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBxTXLoad As System.Windows.Forms.ComboBox
    Friend WithEvents NUDTXLoad As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblTXLoad As System.Windows.Forms.Label
    Friend WithEvents ChkBxTXLoad As System.Windows.Forms.CheckBox
    Friend WithEvents CBxRXLoad As System.Windows.Forms.ComboBox
    Friend WithEvents NUDRXLoad As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblRXLoad As System.Windows.Forms.Label
    Friend WithEvents ChkBxRXLoad As System.Windows.Forms.CheckBox
    Friend WithEvents CBxOPError As System.Windows.Forms.ComboBox
    Friend WithEvents LblOPError As System.Windows.Forms.Label
    Friend WithEvents ChkBxOPError As System.Windows.Forms.CheckBox
    Friend WithEvents CBxIPError As System.Windows.Forms.ComboBox
    Friend WithEvents LblIPError As System.Windows.Forms.Label
    Friend WithEvents ChkBxIPError As System.Windows.Forms.CheckBox
    Friend WithEvents NUDOPError As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDIPError As System.Windows.Forms.NumericUpDown
    Friend WithEvents GBxIdle As System.Windows.Forms.GroupBox
    Friend WithEvents GBxReliability As System.Windows.Forms.GroupBox
    Friend WithEvents GBxErrors As System.Windows.Forms.GroupBox
    Friend WithEvents CBxLOG_Rel_TX As System.Windows.Forms.ComboBox
    Friend WithEvents CBxLOG_TX_RX As System.Windows.Forms.ComboBox
    Friend WithEvents CBxLOG_IP_OP As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ChkBxIdleRep As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBxRelRep As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBxErrRep As System.Windows.Forms.CheckBox
    Friend WithEvents GBxPOE As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBxPOERep As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GBxCollisions As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBxCollision As System.Windows.Forms.CheckBox
    Friend WithEvents LblCollision As System.Windows.Forms.Label
    Friend WithEvents CBxCollision As System.Windows.Forms.ComboBox
    Friend WithEvents NUDCollision As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkBxCollisionRep As System.Windows.Forms.CheckBox
    Friend WithEvents GBxExport As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBxExCSV As System.Windows.Forms.CheckBox
End Class
