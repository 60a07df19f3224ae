<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SDT_ChannelConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.txtUnitAddress = New System.Windows.Forms.TextBox()
        Me.txtRegisterAddress = New System.Windows.Forms.TextBox()
        Me.lblScaleDesc = New System.Windows.Forms.Label()
        Me.lblRegisterAddressDesc = New System.Windows.Forms.Label()
        Me.lblUnitAddressDesc = New System.Windows.Forms.Label()
        Me.cmdSaveNext = New System.Windows.Forms.Button()
        Me.chkNormalPacket = New System.Windows.Forms.CheckBox()
        Me.chkAlarmPacket = New System.Windows.Forms.CheckBox()
        Me.chkDoubleRegister = New System.Windows.Forms.CheckBox()
        Me.grpPacketOptions = New System.Windows.Forms.GroupBox()
        Me.grpRegisterType = New System.Windows.Forms.GroupBox()
        Me.rbHoldingRegister = New System.Windows.Forms.RadioButton()
        Me.rbInputRegister = New System.Windows.Forms.RadioButton()
        Me.rbInputStatus = New System.Windows.Forms.RadioButton()
        Me.rbCoilStatus = New System.Windows.Forms.RadioButton()
        Me.lblChannelNumberDesc = New System.Windows.Forms.Label()
        Me.cmbMercuryUnitAddress = New System.Windows.Forms.ComboBox()
        Me.nmChannel = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdScaleLeft = New System.Windows.Forms.Button()
        Me.cmdScaleRight = New System.Windows.Forms.Button()
        Me.cmbDataType = New System.Windows.Forms.ComboBox()
        Me.lblDataTypeDesc = New System.Windows.Forms.Label()
        Me.lblMapped = New System.Windows.Forms.Label()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.grpRegOptions = New System.Windows.Forms.GroupBox()
        Me.lblEffectiveScale = New System.Windows.Forms.Label()
        Me.cmdUnmap = New System.Windows.Forms.Button()
        Me.grpPacketOptions.SuspendLayout()
        Me.grpRegisterType.SuspendLayout()
        CType(Me.nmChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRegOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(5, 316)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(113, 23)
        Me.cmdSave.TabIndex = 18
        Me.cmdSave.Text = "Save + Close"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(373, 316)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(5, 260)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(443, 44)
        Me.lblText.TabIndex = 17
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUnitAddress
        '
        Me.txtUnitAddress.Location = New System.Drawing.Point(12, 66)
        Me.txtUnitAddress.Name = "txtUnitAddress"
        Me.txtUnitAddress.Size = New System.Drawing.Size(68, 20)
        Me.txtUnitAddress.TabIndex = 4
        Me.txtUnitAddress.Text = "Unit Address"
        Me.txtUnitAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRegisterAddress
        '
        Me.txtRegisterAddress.Location = New System.Drawing.Point(160, 68)
        Me.txtRegisterAddress.Name = "txtRegisterAddress"
        Me.txtRegisterAddress.Size = New System.Drawing.Size(105, 20)
        Me.txtRegisterAddress.TabIndex = 6
        Me.txtRegisterAddress.Text = "Register Address"
        Me.txtRegisterAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblScaleDesc
        '
        Me.lblScaleDesc.Location = New System.Drawing.Point(314, 50)
        Me.lblScaleDesc.Name = "lblScaleDesc"
        Me.lblScaleDesc.Size = New System.Drawing.Size(98, 13)
        Me.lblScaleDesc.TabIndex = 9
        Me.lblScaleDesc.Text = "Scale: *"
        Me.lblScaleDesc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRegisterAddressDesc
        '
        Me.lblRegisterAddressDesc.AutoSize = True
        Me.lblRegisterAddressDesc.Location = New System.Drawing.Point(161, 50)
        Me.lblRegisterAddressDesc.Name = "lblRegisterAddressDesc"
        Me.lblRegisterAddressDesc.Size = New System.Drawing.Size(87, 13)
        Me.lblRegisterAddressDesc.TabIndex = 5
        Me.lblRegisterAddressDesc.Text = "Register Address"
        '
        'lblUnitAddressDesc
        '
        Me.lblUnitAddressDesc.AutoSize = True
        Me.lblUnitAddressDesc.Location = New System.Drawing.Point(13, 50)
        Me.lblUnitAddressDesc.Name = "lblUnitAddressDesc"
        Me.lblUnitAddressDesc.Size = New System.Drawing.Size(67, 13)
        Me.lblUnitAddressDesc.TabIndex = 3
        Me.lblUnitAddressDesc.Text = "Unit Address"
        '
        'cmdSaveNext
        '
        Me.cmdSaveNext.Location = New System.Drawing.Point(124, 316)
        Me.cmdSaveNext.Name = "cmdSaveNext"
        Me.cmdSaveNext.Size = New System.Drawing.Size(162, 23)
        Me.cmdSaveNext.TabIndex = 19
        Me.cmdSaveNext.Text = "Next Register"
        Me.cmdSaveNext.UseVisualStyleBackColor = True
        '
        'chkNormalPacket
        '
        Me.chkNormalPacket.AutoSize = True
        Me.chkNormalPacket.Location = New System.Drawing.Point(14, 19)
        Me.chkNormalPacket.Name = "chkNormalPacket"
        Me.chkNormalPacket.Size = New System.Drawing.Size(96, 17)
        Me.chkNormalPacket.TabIndex = 0
        Me.chkNormalPacket.Text = "Normal Packet"
        Me.chkNormalPacket.UseVisualStyleBackColor = True
        '
        'chkAlarmPacket
        '
        Me.chkAlarmPacket.AutoSize = True
        Me.chkAlarmPacket.Location = New System.Drawing.Point(14, 42)
        Me.chkAlarmPacket.Name = "chkAlarmPacket"
        Me.chkAlarmPacket.Size = New System.Drawing.Size(89, 17)
        Me.chkAlarmPacket.TabIndex = 1
        Me.chkAlarmPacket.Text = "Alarm Packet"
        Me.chkAlarmPacket.UseVisualStyleBackColor = True
        '
        'chkDoubleRegister
        '
        Me.chkDoubleRegister.AutoSize = True
        Me.chkDoubleRegister.Location = New System.Drawing.Point(20, 19)
        Me.chkDoubleRegister.Name = "chkDoubleRegister"
        Me.chkDoubleRegister.Size = New System.Drawing.Size(102, 17)
        Me.chkDoubleRegister.TabIndex = 0
        Me.chkDoubleRegister.Text = "Double Register"
        Me.chkDoubleRegister.UseVisualStyleBackColor = True
        '
        'grpPacketOptions
        '
        Me.grpPacketOptions.Controls.Add(Me.chkAlarmPacket)
        Me.grpPacketOptions.Controls.Add(Me.chkNormalPacket)
        Me.grpPacketOptions.Location = New System.Drawing.Point(8, 154)
        Me.grpPacketOptions.Name = "grpPacketOptions"
        Me.grpPacketOptions.Size = New System.Drawing.Size(142, 94)
        Me.grpPacketOptions.TabIndex = 14
        Me.grpPacketOptions.TabStop = False
        Me.grpPacketOptions.Text = "Packet options"
        '
        'grpRegisterType
        '
        Me.grpRegisterType.Controls.Add(Me.rbHoldingRegister)
        Me.grpRegisterType.Controls.Add(Me.rbInputRegister)
        Me.grpRegisterType.Controls.Add(Me.rbInputStatus)
        Me.grpRegisterType.Controls.Add(Me.rbCoilStatus)
        Me.grpRegisterType.Location = New System.Drawing.Point(156, 154)
        Me.grpRegisterType.Name = "grpRegisterType"
        Me.grpRegisterType.Size = New System.Drawing.Size(142, 94)
        Me.grpRegisterType.TabIndex = 15
        Me.grpRegisterType.TabStop = False
        Me.grpRegisterType.Text = "Register Type"
        '
        'rbHoldingRegister
        '
        Me.rbHoldingRegister.AutoSize = True
        Me.rbHoldingRegister.Location = New System.Drawing.Point(19, 69)
        Me.rbHoldingRegister.Name = "rbHoldingRegister"
        Me.rbHoldingRegister.Size = New System.Drawing.Size(103, 17)
        Me.rbHoldingRegister.TabIndex = 3
        Me.rbHoldingRegister.Text = "Holding Register"
        Me.rbHoldingRegister.UseVisualStyleBackColor = True
        '
        'rbInputRegister
        '
        Me.rbInputRegister.AutoSize = True
        Me.rbInputRegister.Location = New System.Drawing.Point(19, 52)
        Me.rbInputRegister.Name = "rbInputRegister"
        Me.rbInputRegister.Size = New System.Drawing.Size(91, 17)
        Me.rbInputRegister.TabIndex = 2
        Me.rbInputRegister.Text = "Input Register"
        Me.rbInputRegister.UseVisualStyleBackColor = True
        '
        'rbInputStatus
        '
        Me.rbInputStatus.AutoSize = True
        Me.rbInputStatus.Location = New System.Drawing.Point(19, 35)
        Me.rbInputStatus.Name = "rbInputStatus"
        Me.rbInputStatus.Size = New System.Drawing.Size(82, 17)
        Me.rbInputStatus.TabIndex = 1
        Me.rbInputStatus.Text = "Input Status"
        Me.rbInputStatus.UseVisualStyleBackColor = True
        '
        'rbCoilStatus
        '
        Me.rbCoilStatus.AutoSize = True
        Me.rbCoilStatus.Location = New System.Drawing.Point(19, 18)
        Me.rbCoilStatus.Name = "rbCoilStatus"
        Me.rbCoilStatus.Size = New System.Drawing.Size(73, 17)
        Me.rbCoilStatus.TabIndex = 0
        Me.rbCoilStatus.Text = "Coil status"
        Me.rbCoilStatus.UseVisualStyleBackColor = True
        '
        'lblChannelNumberDesc
        '
        Me.lblChannelNumberDesc.AutoSize = True
        Me.lblChannelNumberDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChannelNumberDesc.Location = New System.Drawing.Point(12, 9)
        Me.lblChannelNumberDesc.Name = "lblChannelNumberDesc"
        Me.lblChannelNumberDesc.Size = New System.Drawing.Size(142, 20)
        Me.lblChannelNumberDesc.TabIndex = 0
        Me.lblChannelNumberDesc.Text = "Channel Number"
        '
        'cmbMercuryUnitAddress
        '
        Me.cmbMercuryUnitAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMercuryUnitAddress.FormattingEnabled = True
        Me.cmbMercuryUnitAddress.Location = New System.Drawing.Point(12, 66)
        Me.cmbMercuryUnitAddress.Name = "cmbMercuryUnitAddress"
        Me.cmbMercuryUnitAddress.Size = New System.Drawing.Size(138, 21)
        Me.cmbMercuryUnitAddress.TabIndex = 22
        '
        'nmChannel
        '
        Me.nmChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmChannel.Location = New System.Drawing.Point(160, 7)
        Me.nmChannel.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nmChannel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmChannel.Name = "nmChannel"
        Me.nmChannel.ReadOnly = True
        Me.nmChannel.Size = New System.Drawing.Size(54, 26)
        Me.nmChannel.TabIndex = 1
        Me.nmChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nmChannel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdScaleLeft
        '
        Me.cmdScaleLeft.AutoSize = True
        Me.cmdScaleLeft.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdScaleLeft.Font = New System.Drawing.Font("Wingdings 3", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdScaleLeft.Location = New System.Drawing.Point(284, 64)
        Me.cmdScaleLeft.Name = "cmdScaleLeft"
        Me.cmdScaleLeft.Size = New System.Drawing.Size(26, 23)
        Me.cmdScaleLeft.TabIndex = 7
        Me.cmdScaleLeft.Text = "q"
        Me.cmdScaleLeft.UseVisualStyleBackColor = True
        '
        'cmdScaleRight
        '
        Me.cmdScaleRight.AutoSize = True
        Me.cmdScaleRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdScaleRight.Font = New System.Drawing.Font("Wingdings 3", 8.25!)
        Me.cmdScaleRight.Location = New System.Drawing.Point(418, 64)
        Me.cmdScaleRight.Name = "cmdScaleRight"
        Me.cmdScaleRight.Size = New System.Drawing.Size(26, 23)
        Me.cmdScaleRight.TabIndex = 11
        Me.cmdScaleRight.Text = "p"
        Me.cmdScaleRight.UseVisualStyleBackColor = True
        '
        'cmbDataType
        '
        Me.cmbDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataType.FormattingEnabled = True
        Me.cmbDataType.Location = New System.Drawing.Point(12, 115)
        Me.cmbDataType.MaxDropDownItems = 15
        Me.cmbDataType.Name = "cmbDataType"
        Me.cmbDataType.Size = New System.Drawing.Size(202, 21)
        Me.cmbDataType.TabIndex = 13
        '
        'lblDataTypeDesc
        '
        Me.lblDataTypeDesc.AutoSize = True
        Me.lblDataTypeDesc.Location = New System.Drawing.Point(13, 99)
        Me.lblDataTypeDesc.Name = "lblDataTypeDesc"
        Me.lblDataTypeDesc.Size = New System.Drawing.Size(57, 13)
        Me.lblDataTypeDesc.TabIndex = 12
        Me.lblDataTypeDesc.Text = "Data Type"
        '
        'lblMapped
        '
        Me.lblMapped.AutoSize = True
        Me.lblMapped.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMapped.Location = New System.Drawing.Point(233, 9)
        Me.lblMapped.Name = "lblMapped"
        Me.lblMapped.Size = New System.Drawing.Size(106, 20)
        Me.lblMapped.TabIndex = 2
        Me.lblMapped.Text = "Not Mapped"
        '
        'lblScale
        '
        Me.lblScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblScale.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblScale.Location = New System.Drawing.Point(315, 65)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(97, 20)
        Me.lblScale.TabIndex = 10
        Me.lblScale.Text = "000000000.00000"
        Me.lblScale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpRegOptions
        '
        Me.grpRegOptions.Controls.Add(Me.chkDoubleRegister)
        Me.grpRegOptions.Location = New System.Drawing.Point(304, 154)
        Me.grpRegOptions.Name = "grpRegOptions"
        Me.grpRegOptions.Size = New System.Drawing.Size(142, 94)
        Me.grpRegOptions.TabIndex = 16
        Me.grpRegOptions.TabStop = False
        Me.grpRegOptions.Text = "Register Options"
        '
        'lblEffectiveScale
        '
        Me.lblEffectiveScale.Location = New System.Drawing.Point(284, 88)
        Me.lblEffectiveScale.Name = "lblEffectiveScale"
        Me.lblEffectiveScale.Size = New System.Drawing.Size(156, 13)
        Me.lblEffectiveScale.TabIndex = 8
        Me.lblEffectiveScale.Text = "99999"
        Me.lblEffectiveScale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdUnmap
        '
        Me.cmdUnmap.Location = New System.Drawing.Point(292, 316)
        Me.cmdUnmap.Name = "cmdUnmap"
        Me.cmdUnmap.Size = New System.Drawing.Size(75, 23)
        Me.cmdUnmap.TabIndex = 20
        Me.cmdUnmap.Text = "Unmap"
        Me.cmdUnmap.UseVisualStyleBackColor = True
        '
        'frm_SDT_ChannelConfig
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(458, 346)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdUnmap)
        Me.Controls.Add(Me.grpRegOptions)
        Me.Controls.Add(Me.txtUnitAddress)
        Me.Controls.Add(Me.cmdScaleRight)
        Me.Controls.Add(Me.cmdScaleLeft)
        Me.Controls.Add(Me.grpPacketOptions)
        Me.Controls.Add(Me.lblScale)
        Me.Controls.Add(Me.nmChannel)
        Me.Controls.Add(Me.cmbDataType)
        Me.Controls.Add(Me.cmbMercuryUnitAddress)
        Me.Controls.Add(Me.lblMapped)
        Me.Controls.Add(Me.lblChannelNumberDesc)
        Me.Controls.Add(Me.grpRegisterType)
        Me.Controls.Add(Me.lblUnitAddressDesc)
        Me.Controls.Add(Me.lblDataTypeDesc)
        Me.Controls.Add(Me.lblRegisterAddressDesc)
        Me.Controls.Add(Me.lblEffectiveScale)
        Me.Controls.Add(Me.lblScaleDesc)
        Me.Controls.Add(Me.txtRegisterAddress)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveNext)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_SDT_ChannelConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Channel Configuration"
        Me.grpPacketOptions.ResumeLayout(False)
        Me.grpPacketOptions.PerformLayout()
        Me.grpRegisterType.ResumeLayout(False)
        Me.grpRegisterType.PerformLayout()
        CType(Me.nmChannel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRegOptions.ResumeLayout(False)
        Me.grpRegOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtUnitAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtRegisterAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblScaleDesc As System.Windows.Forms.Label
    Friend WithEvents lblRegisterAddressDesc As System.Windows.Forms.Label
    Friend WithEvents lblUnitAddressDesc As System.Windows.Forms.Label
    Friend WithEvents cmdSaveNext As System.Windows.Forms.Button
    Friend WithEvents chkNormalPacket As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlarmPacket As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoubleRegister As System.Windows.Forms.CheckBox
    Friend WithEvents grpPacketOptions As System.Windows.Forms.GroupBox
    Friend WithEvents grpRegisterType As System.Windows.Forms.GroupBox
    Friend WithEvents rbHoldingRegister As System.Windows.Forms.RadioButton
    Friend WithEvents rbInputRegister As System.Windows.Forms.RadioButton
    Friend WithEvents rbInputStatus As System.Windows.Forms.RadioButton
    Friend WithEvents rbCoilStatus As System.Windows.Forms.RadioButton
    Friend WithEvents lblChannelNumberDesc As System.Windows.Forms.Label
    Friend WithEvents cmbMercuryUnitAddress As System.Windows.Forms.ComboBox
    Friend WithEvents nmChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdScaleLeft As System.Windows.Forms.Button
    Friend WithEvents cmdScaleRight As System.Windows.Forms.Button
    Friend WithEvents cmbDataType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataTypeDesc As System.Windows.Forms.Label
    Friend WithEvents lblMapped As System.Windows.Forms.Label
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents grpRegOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblEffectiveScale As System.Windows.Forms.Label
    Friend WithEvents cmdUnmap As System.Windows.Forms.Button
End Class
