<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Modbus_Baud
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
        Me.cmdSave = New System.Windows.Forms.Button
        Me.lblText = New System.Windows.Forms.Label
        Me.cmbProtocol = New System.Windows.Forms.ComboBox
        Me.lblProtocol = New System.Windows.Forms.Label
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox
        Me.lblParity = New System.Windows.Forms.Label
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.lblDataBits = New System.Windows.Forms.Label
        Me.cmbDataBits = New System.Windows.Forms.ComboBox
        Me.lblStopBits = New System.Windows.Forms.Label
        Me.cmbStopBits = New System.Windows.Forms.ComboBox
        Me.lblInterfaceType = New System.Windows.Forms.Label
        Me.cmbInterfaceType = New System.Windows.Forms.ComboBox
        Me.lblDelay = New System.Windows.Forms.Label
        Me.lblMerc_Instrument = New System.Windows.Forms.Label
        Me.cmbMerc_Instrument = New System.Windows.Forms.ComboBox
        Me.nmDelay = New System.Windows.Forms.NumericUpDown
        Me.lblDelaySeconds = New System.Windows.Forms.Label
        Me.txtUnitId = New System.Windows.Forms.TextBox
        Me.cmdDone = New System.Windows.Forms.Button
        CType(Me.nmDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(12, 268)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 18
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 225)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(237, 40)
        Me.lblText.TabIndex = 17
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbProtocol
        '
        Me.cmbProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProtocol.FormattingEnabled = True
        Me.cmbProtocol.Location = New System.Drawing.Point(128, 12)
        Me.cmbProtocol.Name = "cmbProtocol"
        Me.cmbProtocol.Size = New System.Drawing.Size(121, 21)
        Me.cmbProtocol.TabIndex = 1
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(17, 15)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(49, 13)
        Me.lblProtocol.TabIndex = 0
        Me.lblProtocol.Text = "Protocol:"
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(17, 42)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lblBaudRate.TabIndex = 2
        Me.lblBaudRate.Text = "Baud Rate:"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Location = New System.Drawing.Point(128, 39)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(121, 21)
        Me.cmbBaudRate.TabIndex = 3
        '
        'lblParity
        '
        Me.lblParity.AutoSize = True
        Me.lblParity.Location = New System.Drawing.Point(17, 69)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(36, 13)
        Me.lblParity.TabIndex = 4
        Me.lblParity.Text = "Parity:"
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Location = New System.Drawing.Point(128, 66)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(121, 21)
        Me.cmbParity.TabIndex = 5
        '
        'lblDataBits
        '
        Me.lblDataBits.AutoSize = True
        Me.lblDataBits.Location = New System.Drawing.Point(17, 96)
        Me.lblDataBits.Name = "lblDataBits"
        Me.lblDataBits.Size = New System.Drawing.Size(53, 13)
        Me.lblDataBits.TabIndex = 6
        Me.lblDataBits.Text = "Data Bits:"
        '
        'cmbDataBits
        '
        Me.cmbDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataBits.FormattingEnabled = True
        Me.cmbDataBits.Location = New System.Drawing.Point(128, 93)
        Me.cmbDataBits.Name = "cmbDataBits"
        Me.cmbDataBits.Size = New System.Drawing.Size(121, 21)
        Me.cmbDataBits.TabIndex = 7
        '
        'lblStopBits
        '
        Me.lblStopBits.AutoSize = True
        Me.lblStopBits.Location = New System.Drawing.Point(17, 123)
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Size = New System.Drawing.Size(52, 13)
        Me.lblStopBits.TabIndex = 8
        Me.lblStopBits.Text = "Stop Bits:"
        '
        'cmbStopBits
        '
        Me.cmbStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopBits.FormattingEnabled = True
        Me.cmbStopBits.Location = New System.Drawing.Point(128, 120)
        Me.cmbStopBits.Name = "cmbStopBits"
        Me.cmbStopBits.Size = New System.Drawing.Size(121, 21)
        Me.cmbStopBits.TabIndex = 9
        '
        'lblInterfaceType
        '
        Me.lblInterfaceType.AutoSize = True
        Me.lblInterfaceType.Location = New System.Drawing.Point(17, 150)
        Me.lblInterfaceType.Name = "lblInterfaceType"
        Me.lblInterfaceType.Size = New System.Drawing.Size(79, 13)
        Me.lblInterfaceType.TabIndex = 10
        Me.lblInterfaceType.Text = "Interface Type:"
        '
        'cmbInterfaceType
        '
        Me.cmbInterfaceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInterfaceType.FormattingEnabled = True
        Me.cmbInterfaceType.Location = New System.Drawing.Point(128, 147)
        Me.cmbInterfaceType.Name = "cmbInterfaceType"
        Me.cmbInterfaceType.Size = New System.Drawing.Size(121, 21)
        Me.cmbInterfaceType.TabIndex = 11
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.Location = New System.Drawing.Point(17, 177)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(37, 13)
        Me.lblDelay.TabIndex = 12
        Me.lblDelay.Text = "Delay:"
        '
        'lblMerc_Instrument
        '
        Me.lblMerc_Instrument.AutoSize = True
        Me.lblMerc_Instrument.Location = New System.Drawing.Point(17, 204)
        Me.lblMerc_Instrument.Name = "lblMerc_Instrument"
        Me.lblMerc_Instrument.Size = New System.Drawing.Size(86, 13)
        Me.lblMerc_Instrument.TabIndex = 15
        Me.lblMerc_Instrument.Text = "Instrument Type:"
        '
        'cmbMerc_Instrument
        '
        Me.cmbMerc_Instrument.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMerc_Instrument.FormattingEnabled = True
        Me.cmbMerc_Instrument.Location = New System.Drawing.Point(128, 201)
        Me.cmbMerc_Instrument.Name = "cmbMerc_Instrument"
        Me.cmbMerc_Instrument.Size = New System.Drawing.Size(121, 21)
        Me.cmbMerc_Instrument.TabIndex = 11
        '
        'nmDelay
        '
        Me.nmDelay.Location = New System.Drawing.Point(128, 175)
        Me.nmDelay.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nmDelay.Name = "nmDelay"
        Me.nmDelay.ReadOnly = True
        Me.nmDelay.Size = New System.Drawing.Size(41, 20)
        Me.nmDelay.TabIndex = 13
        '
        'lblDelaySeconds
        '
        Me.lblDelaySeconds.AutoSize = True
        Me.lblDelaySeconds.Location = New System.Drawing.Point(175, 177)
        Me.lblDelaySeconds.Name = "lblDelaySeconds"
        Me.lblDelaySeconds.Size = New System.Drawing.Size(49, 13)
        Me.lblDelaySeconds.TabIndex = 14
        Me.lblDelaySeconds.Text = "Seconds"
        '
        'txtUnitId
        '
        Me.txtUnitId.Location = New System.Drawing.Point(128, 201)
        Me.txtUnitId.Name = "txtUnitId"
        Me.txtUnitId.Size = New System.Drawing.Size(68, 20)
        Me.txtUnitId.TabIndex = 16
        Me.txtUnitId.Text = "Unit Address"
        Me.txtUnitId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(179, 268)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 19
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'frm_Modbus_Baud
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(266, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtUnitId)
        Me.Controls.Add(Me.nmDelay)
        Me.Controls.Add(Me.cmbMerc_Instrument)
        Me.Controls.Add(Me.cmbInterfaceType)
        Me.Controls.Add(Me.cmbStopBits)
        Me.Controls.Add(Me.lblMerc_Instrument)
        Me.Controls.Add(Me.cmbDataBits)
        Me.Controls.Add(Me.lblDelaySeconds)
        Me.Controls.Add(Me.lblDelay)
        Me.Controls.Add(Me.cmbParity)
        Me.Controls.Add(Me.lblInterfaceType)
        Me.Controls.Add(Me.cmbBaudRate)
        Me.Controls.Add(Me.lblStopBits)
        Me.Controls.Add(Me.cmbProtocol)
        Me.Controls.Add(Me.lblDataBits)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblParity)
        Me.Controls.Add(Me.lblBaudRate)
        Me.Controls.Add(Me.lblProtocol)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_Modbus_Baud"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modbus Communication Settings"
        CType(Me.nmDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmbProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataBits As System.Windows.Forms.Label
    Friend WithEvents cmbDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents lblStopBits As System.Windows.Forms.Label
    Friend WithEvents cmbStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterfaceType As System.Windows.Forms.Label
    Friend WithEvents cmbInterfaceType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents lblMerc_Instrument As System.Windows.Forms.Label
    Friend WithEvents cmbMerc_Instrument As System.Windows.Forms.ComboBox
    Friend WithEvents nmDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDelaySeconds As System.Windows.Forms.Label
    Friend WithEvents txtUnitId As System.Windows.Forms.TextBox
    Friend WithEvents cmdDone As System.Windows.Forms.Button
End Class
