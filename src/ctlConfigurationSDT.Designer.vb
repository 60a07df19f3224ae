<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlConfigurationSDT
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.grpModbus = New System.Windows.Forms.GroupBox()
        Me.lblProtocolDesc = New System.Windows.Forms.Label()
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.lblBaudRateDesc = New System.Windows.Forms.Label()
        Me.lblBaudRate = New System.Windows.Forms.Label()
        Me.lblUnitIDDesc = New System.Windows.Forms.Label()
        Me.lblUnitID = New System.Windows.Forms.Label()
        Me.lblAlarmDelayDesc = New System.Windows.Forms.Label()
        Me.lblAlarmDelay = New System.Windows.Forms.Label()
        Me.lblRegisterDelayDesc = New System.Windows.Forms.Label()
        Me.lblRegisterDelay = New System.Windows.Forms.Label()
        Me.lblAlarmConditionDesc = New System.Windows.Forms.Label()
        Me.lblAlarmCondition = New System.Windows.Forms.Label()
        Me.grpModbus.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpModbus
        '
        Me.grpModbus.Controls.Add(Me.lblProtocolDesc)
        Me.grpModbus.Controls.Add(Me.lblProtocol)
        Me.grpModbus.Controls.Add(Me.lblBaudRateDesc)
        Me.grpModbus.Controls.Add(Me.lblBaudRate)
        Me.grpModbus.Controls.Add(Me.lblUnitIDDesc)
        Me.grpModbus.Controls.Add(Me.lblUnitID)
        Me.grpModbus.Controls.Add(Me.lblAlarmDelayDesc)
        Me.grpModbus.Controls.Add(Me.lblAlarmDelay)
        Me.grpModbus.Controls.Add(Me.lblRegisterDelayDesc)
        Me.grpModbus.Controls.Add(Me.lblRegisterDelay)
        Me.grpModbus.Controls.Add(Me.lblAlarmConditionDesc)
        Me.grpModbus.Controls.Add(Me.lblAlarmCondition)
        Me.grpModbus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpModbus.Location = New System.Drawing.Point(0, 0)
        Me.grpModbus.Name = "grpModbus"
        Me.grpModbus.Size = New System.Drawing.Size(294, 124)
        Me.grpModbus.TabIndex = 0
        Me.grpModbus.TabStop = False
        Me.grpModbus.Text = "Modbus Settings"
        '
        'lblProtocolDesc
        '
        Me.lblProtocolDesc.AutoSize = True
        Me.lblProtocolDesc.Location = New System.Drawing.Point(6, 18)
        Me.lblProtocolDesc.Name = "lblProtocolDesc"
        Me.lblProtocolDesc.Size = New System.Drawing.Size(140, 13)
        Me.lblProtocolDesc.TabIndex = 0
        Me.lblProtocolDesc.Text = "Protocol:"
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(160, 18)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(120, 13)
        Me.lblProtocol.TabIndex = 1
        Me.lblProtocol.Text = "unknown"
        '
        'lblBaudRateDesc
        '
        Me.lblBaudRateDesc.AutoSize = True
        Me.lblBaudRateDesc.Location = New System.Drawing.Point(6, 35)
        Me.lblBaudRateDesc.Name = "lblBaudRateDesc"
        Me.lblBaudRateDesc.Size = New System.Drawing.Size(140, 13)
        Me.lblBaudRateDesc.TabIndex = 2
        Me.lblBaudRateDesc.Text = "Baud / Parity / Data / Stop:"
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(160, 35)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(120, 13)
        Me.lblBaudRate.TabIndex = 3
        Me.lblBaudRate.Text = "unknown"
        '
        'lblUnitIDDesc
        '
        Me.lblUnitIDDesc.AutoSize = True
        Me.lblUnitIDDesc.Location = New System.Drawing.Point(6, 52)
        Me.lblUnitIDDesc.Name = "lblUnitIDDesc"
        Me.lblUnitIDDesc.Size = New System.Drawing.Size(140, 13)
        Me.lblUnitIDDesc.TabIndex = 4
        Me.lblUnitIDDesc.Text = "Unit ID:"
        '
        'lblUnitID
        '
        Me.lblUnitID.AutoSize = True
        Me.lblUnitID.Location = New System.Drawing.Point(160, 52)
        Me.lblUnitID.Name = "lblUnitID"
        Me.lblUnitID.Size = New System.Drawing.Size(120, 13)
        Me.lblUnitID.TabIndex = 5
        Me.lblUnitID.Text = "unknown"
        '
        'lblAlarmDelayDesc
        '
        Me.lblAlarmDelayDesc.AutoSize = True
        Me.lblAlarmDelayDesc.Location = New System.Drawing.Point(6, 69)
        Me.lblAlarmDelayDesc.Name = "lblAlarmDelayDesc"
        Me.lblAlarmDelayDesc.Size = New System.Drawing.Size(140, 13)
        Me.lblAlarmDelayDesc.TabIndex = 6
        Me.lblAlarmDelayDesc.Text = "Alarm Delay (sec):"
        '
        'lblAlarmDelay
        '
        Me.lblAlarmDelay.AutoSize = True
        Me.lblAlarmDelay.Location = New System.Drawing.Point(160, 69)
        Me.lblAlarmDelay.Name = "lblAlarmDelay"
        Me.lblAlarmDelay.Size = New System.Drawing.Size(120, 13)
        Me.lblAlarmDelay.TabIndex = 7
        Me.lblAlarmDelay.Text = "unknown"
        '
        'lblRegisterDelayDesc
        '
        Me.lblRegisterDelayDesc.AutoSize = True
        Me.lblRegisterDelayDesc.Location = New System.Drawing.Point(6, 86)
        Me.lblRegisterDelayDesc.Name = "lblRegisterDelayDesc"
        Me.lblRegisterDelayDesc.Size = New System.Drawing.Size(140, 13)
        Me.lblRegisterDelayDesc.TabIndex = 8
        Me.lblRegisterDelayDesc.Text = "Register Delay:"
        '
        'lblRegisterDelay
        '
        Me.lblRegisterDelay.AutoSize = True
        Me.lblRegisterDelay.Location = New System.Drawing.Point(160, 86)
        Me.lblRegisterDelay.Name = "lblRegisterDelay"
        Me.lblRegisterDelay.Size = New System.Drawing.Size(120, 13)
        Me.lblRegisterDelay.TabIndex = 9
        Me.lblRegisterDelay.Text = "unknown"
        '
        'lblAlarmConditionDesc
        '
        Me.lblAlarmConditionDesc.AutoSize = True
        Me.lblAlarmConditionDesc.Location = New System.Drawing.Point(6, 103)
        Me.lblAlarmConditionDesc.Name = "lblAlarmConditionDesc"
        Me.lblAlarmConditionDesc.Size = New System.Drawing.Size(140, 13)
        Me.lblAlarmConditionDesc.TabIndex = 10
        Me.lblAlarmConditionDesc.Text = "Alarm Input Condition:"
        '
        'lblAlarmCondition
        '
        Me.lblAlarmCondition.AutoSize = True
        Me.lblAlarmCondition.Location = New System.Drawing.Point(160, 103)
        Me.lblAlarmCondition.Name = "lblAlarmCondition"
        Me.lblAlarmCondition.Size = New System.Drawing.Size(120, 13)
        Me.lblAlarmCondition.TabIndex = 11
        Me.lblAlarmCondition.Text = "unknown"
        '
        'ctlConfigurationSDT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpModbus)
        Me.Name = "ctlConfigurationSDT"
        Me.Size = New System.Drawing.Size(294, 124)
        Me.grpModbus.ResumeLayout(False)
        Me.grpModbus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpModbus As System.Windows.Forms.GroupBox
    Friend WithEvents lblProtocolDesc As System.Windows.Forms.Label
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents lblBaudRateDesc As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblUnitIDDesc As System.Windows.Forms.Label
    Friend WithEvents lblUnitID As System.Windows.Forms.Label
    Friend WithEvents lblAlarmDelayDesc As System.Windows.Forms.Label
    Friend WithEvents lblAlarmDelay As System.Windows.Forms.Label
    Friend WithEvents lblRegisterDelayDesc As System.Windows.Forms.Label
    Friend WithEvents lblRegisterDelay As System.Windows.Forms.Label
    Friend WithEvents lblAlarmConditionDesc As System.Windows.Forms.Label
    Friend WithEvents lblAlarmCondition As System.Windows.Forms.Label

End Class
