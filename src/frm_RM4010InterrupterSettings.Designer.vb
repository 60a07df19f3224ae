<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_RM4010InterrupterSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer  
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_RM4010InterrupterSettings))
        Me.groupBoxInterruptionSettings = New System.Windows.Forms.GroupBox()
        Me.btnVerify = New System.Windows.Forms.Button()
        Me.dateTimeStopTime = New System.Windows.Forms.DateTimePicker()
        Me.dateTimeStartTime = New System.Windows.Forms.DateTimePicker()
        Me.lblStopTime = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.chkIntModeEnabled = New System.Windows.Forms.CheckBox()
        Me.cboxMode = New System.Windows.Forms.ComboBox()
        Me.groupBoxOnOffTime = New System.Windows.Forms.GroupBox()
        Me.lblOffTime = New System.Windows.Forms.Label()
        Me.spinnerOffTime = New System.Windows.Forms.NumericUpDown()
        Me.lblOnTime = New System.Windows.Forms.Label()
        Me.spinnerOnTime = New System.Windows.Forms.NumericUpDown()
        Me.groupBoxParms = New System.Windows.Forms.GroupBox()
        Me.spinnerUnitNumber = New System.Windows.Forms.NumericUpDown()
        Me.spinnerDelay = New System.Windows.Forms.NumericUpDown()
        Me.spinnerNumUnits = New System.Windows.Forms.NumericUpDown()
        Me.lblDelay = New System.Windows.Forms.Label()
        Me.lblUnitNumber = New System.Windows.Forms.Label()
        Me.lblNumUnits = New System.Windows.Forms.Label()
        Me.groupBoxSyncMode = New System.Windows.Forms.GroupBox()
        Me.groupBoxSync = New System.Windows.Forms.GroupBox()
        Me.radioSyncStart = New System.Windows.Forms.RadioButton()
        Me.radioSyncDuring = New System.Windows.Forms.RadioButton()
        Me.groupBoxOutput = New System.Windows.Forms.GroupBox()
        Me.radioOutputLow = New System.Windows.Forms.RadioButton()
        Me.radioOutputNormal = New System.Windows.Forms.RadioButton()
        Me.dateEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dateStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStopDateTime = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblInterrupterMode = New System.Windows.Forms.Label()
        Me.tmrUpdateValues = New System.Windows.Forms.Timer(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.suggester = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnApply = New System.Windows.Forms.Button()
        Me.thisToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblText = New System.Windows.Forms.Label()
        Me.groupBoxInterruptionSettings.SuspendLayout()
        Me.groupBoxOnOffTime.SuspendLayout()
        CType(Me.spinnerOffTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinnerOnTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxParms.SuspendLayout()
        CType(Me.spinnerUnitNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinnerDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinnerNumUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxSyncMode.SuspendLayout()
        Me.groupBoxSync.SuspendLayout()
        Me.groupBoxOutput.SuspendLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupBoxInterruptionSettings
        '
        Me.groupBoxInterruptionSettings.Controls.Add(Me.btnVerify)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.dateTimeStopTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.dateTimeStartTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.lblStopTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.lblStartTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.chkIntModeEnabled)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.cboxMode)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.groupBoxOnOffTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.groupBoxParms)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.groupBoxSyncMode)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.dateEndDate)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.dateStartDate)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.lblStopDateTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.lblStartDateTime)
        Me.groupBoxInterruptionSettings.Controls.Add(Me.lblInterrupterMode)
        Me.groupBoxInterruptionSettings.Location = New System.Drawing.Point(12, 7)
        Me.groupBoxInterruptionSettings.Name = "groupBoxInterruptionSettings"
        Me.groupBoxInterruptionSettings.Size = New System.Drawing.Size(313, 442)
        Me.groupBoxInterruptionSettings.TabIndex = 0
        Me.groupBoxInterruptionSettings.TabStop = False
        Me.groupBoxInterruptionSettings.Text = "Interruption Settings"
        '
        'btnVerify
        '
        Me.btnVerify.Location = New System.Drawing.Point(221, 14)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(75, 35)
        Me.btnVerify.TabIndex = 14
        Me.btnVerify.Text = "Verify Interruption"
        Me.btnVerify.UseVisualStyleBackColor = True
        '
        'dateTimeStopTime
        '
        Me.dateTimeStopTime.CustomFormat = "HH:mm"
        Me.dateTimeStopTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTimeStopTime.Location = New System.Drawing.Point(230, 94)
        Me.dateTimeStopTime.Name = "dateTimeStopTime"
        Me.dateTimeStopTime.ShowUpDown = True
        Me.dateTimeStopTime.Size = New System.Drawing.Size(51, 20)
        Me.dateTimeStopTime.TabIndex = 9
        Me.dateTimeStopTime.Value = New Date(2010, 9, 9, 22, 30, 0, 0)
        '
        'dateTimeStartTime
        '
        Me.dateTimeStartTime.CustomFormat = "HH:mm"
        Me.dateTimeStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTimeStartTime.Location = New System.Drawing.Point(230, 61)
        Me.dateTimeStartTime.Name = "dateTimeStartTime"
        Me.dateTimeStartTime.ShowUpDown = True
        Me.dateTimeStartTime.Size = New System.Drawing.Size(51, 20)
        Me.dateTimeStartTime.TabIndex = 5
        Me.dateTimeStartTime.Value = New Date(2010, 9, 9, 11, 29, 0, 0)
        '
        'lblStopTime
        '
        Me.lblStopTime.AutoSize = True
        Me.lblStopTime.Location = New System.Drawing.Point(171, 98)
        Me.lblStopTime.Name = "lblStopTime"
        Me.lblStopTime.Size = New System.Drawing.Size(55, 13)
        Me.lblStopTime.TabIndex = 8
        Me.lblStopTime.Text = "Stop Time"
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Location = New System.Drawing.Point(171, 65)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(55, 13)
        Me.lblStartTime.TabIndex = 4
        Me.lblStartTime.Text = "Start Time"
        '
        'chkIntModeEnabled
        '
        Me.chkIntModeEnabled.AutoSize = True
        Me.chkIntModeEnabled.Location = New System.Drawing.Point(9, 349)
        Me.chkIntModeEnabled.Name = "chkIntModeEnabled"
        Me.chkIntModeEnabled.Size = New System.Drawing.Size(155, 17)
        Me.chkIntModeEnabled.TabIndex = 12
        Me.chkIntModeEnabled.Text = "Interference Mode Enabled"
        Me.chkIntModeEnabled.UseVisualStyleBackColor = True
        '
        'cboxMode
        '
        Me.cboxMode.FormattingEnabled = True
        Me.cboxMode.Items.AddRange(New Object() {"Off", "Daily", "Start/Stop", "Continuous"})
        Me.cboxMode.Location = New System.Drawing.Point(122, 26)
        Me.cboxMode.Name = "cboxMode"
        Me.cboxMode.Size = New System.Drawing.Size(81, 21)
        Me.cboxMode.TabIndex = 1
        '
        'groupBoxOnOffTime
        '
        Me.groupBoxOnOffTime.Controls.Add(Me.lblOffTime)
        Me.groupBoxOnOffTime.Controls.Add(Me.spinnerOffTime)
        Me.groupBoxOnOffTime.Controls.Add(Me.lblOnTime)
        Me.groupBoxOnOffTime.Controls.Add(Me.spinnerOnTime)
        Me.groupBoxOnOffTime.Location = New System.Drawing.Point(5, 136)
        Me.groupBoxOnOffTime.Name = "groupBoxOnOffTime"
        Me.groupBoxOnOffTime.Size = New System.Drawing.Size(291, 74)
        Me.groupBoxOnOffTime.TabIndex = 10
        Me.groupBoxOnOffTime.TabStop = False
        Me.groupBoxOnOffTime.Text = "On/Off Times"
        '
        'lblOffTime
        '
        Me.lblOffTime.AutoSize = True
        Me.lblOffTime.Location = New System.Drawing.Point(79, 51)
        Me.lblOffTime.Name = "lblOffTime"
        Me.lblOffTime.Size = New System.Drawing.Size(103, 13)
        Me.lblOffTime.TabIndex = 3
        Me.lblOffTime.Text = "Off Time in Seconds"
        '
        'spinnerOffTime
        '
        Me.spinnerOffTime.DecimalPlaces = 1
        Me.spinnerOffTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.spinnerOffTime.Location = New System.Drawing.Point(10, 48)
        Me.spinnerOffTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.spinnerOffTime.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.spinnerOffTime.Name = "spinnerOffTime"
        Me.spinnerOffTime.Size = New System.Drawing.Size(51, 20)
        Me.spinnerOffTime.TabIndex = 2
        Me.spinnerOffTime.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblOnTime
        '
        Me.lblOnTime.AutoSize = True
        Me.lblOnTime.Location = New System.Drawing.Point(79, 26)
        Me.lblOnTime.Name = "lblOnTime"
        Me.lblOnTime.Size = New System.Drawing.Size(103, 13)
        Me.lblOnTime.TabIndex = 1
        Me.lblOnTime.Text = "On Time in Seconds"
        '
        'spinnerOnTime
        '
        Me.spinnerOnTime.DecimalPlaces = 1
        Me.spinnerOnTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.spinnerOnTime.Location = New System.Drawing.Point(10, 22)
        Me.spinnerOnTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.spinnerOnTime.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.spinnerOnTime.Name = "spinnerOnTime"
        Me.spinnerOnTime.Size = New System.Drawing.Size(52, 20)
        Me.spinnerOnTime.TabIndex = 0
        Me.spinnerOnTime.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'groupBoxParms
        '
        Me.groupBoxParms.Controls.Add(Me.spinnerUnitNumber)
        Me.groupBoxParms.Controls.Add(Me.spinnerDelay)
        Me.groupBoxParms.Controls.Add(Me.spinnerNumUnits)
        Me.groupBoxParms.Controls.Add(Me.lblDelay)
        Me.groupBoxParms.Controls.Add(Me.lblUnitNumber)
        Me.groupBoxParms.Controls.Add(Me.lblNumUnits)
        Me.groupBoxParms.Location = New System.Drawing.Point(6, 374)
        Me.groupBoxParms.Name = "groupBoxParms"
        Me.groupBoxParms.Size = New System.Drawing.Size(291, 62)
        Me.groupBoxParms.TabIndex = 13
        Me.groupBoxParms.TabStop = False
        Me.groupBoxParms.Text = "Interference Mode Parameters"
        '
        'spinnerUnitNumber
        '
        Me.spinnerUnitNumber.Location = New System.Drawing.Point(79, 36)
        Me.spinnerUnitNumber.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.spinnerUnitNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spinnerUnitNumber.Name = "spinnerUnitNumber"
        Me.spinnerUnitNumber.Size = New System.Drawing.Size(40, 20)
        Me.spinnerUnitNumber.TabIndex = 3
        Me.spinnerUnitNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'spinnerDelay
        '
        Me.spinnerDelay.DecimalPlaces = 1
        Me.spinnerDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.spinnerDelay.Location = New System.Drawing.Point(162, 36)
        Me.spinnerDelay.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.spinnerDelay.Name = "spinnerDelay"
        Me.spinnerDelay.Size = New System.Drawing.Size(49, 20)
        Me.spinnerDelay.TabIndex = 5
        '
        'spinnerNumUnits
        '
        Me.spinnerNumUnits.Location = New System.Drawing.Point(10, 36)
        Me.spinnerNumUnits.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.spinnerNumUnits.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spinnerNumUnits.Name = "spinnerNumUnits"
        Me.spinnerNumUnits.Size = New System.Drawing.Size(37, 20)
        Me.spinnerNumUnits.TabIndex = 1
        Me.spinnerNumUnits.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.Location = New System.Drawing.Point(159, 21)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(106, 13)
        Me.lblDelay.TabIndex = 4
        Me.lblDelay.Text = "Delay Between Units"
        '
        'lblUnitNumber
        '
        Me.lblUnitNumber.AutoSize = True
        Me.lblUnitNumber.Location = New System.Drawing.Point(76, 21)
        Me.lblUnitNumber.Name = "lblUnitNumber"
        Me.lblUnitNumber.Size = New System.Drawing.Size(66, 13)
        Me.lblUnitNumber.TabIndex = 2
        Me.lblUnitNumber.Text = "Unit Number"
        '
        'lblNumUnits
        '
        Me.lblNumUnits.AutoSize = True
        Me.lblNumUnits.Location = New System.Drawing.Point(7, 20)
        Me.lblNumUnits.Name = "lblNumUnits"
        Me.lblNumUnits.Size = New System.Drawing.Size(53, 13)
        Me.lblNumUnits.TabIndex = 0
        Me.lblNumUnits.Text = "# of Units"
        '
        'groupBoxSyncMode
        '
        Me.groupBoxSyncMode.Controls.Add(Me.groupBoxSync)
        Me.groupBoxSyncMode.Controls.Add(Me.groupBoxOutput)
        Me.groupBoxSyncMode.Location = New System.Drawing.Point(7, 236)
        Me.groupBoxSyncMode.Name = "groupBoxSyncMode"
        Me.groupBoxSyncMode.Size = New System.Drawing.Size(291, 88)
        Me.groupBoxSyncMode.TabIndex = 11
        Me.groupBoxSyncMode.TabStop = False
        Me.groupBoxSyncMode.Text = "Output and Synchronize Modes"
        '
        'groupBoxSync
        '
        Me.groupBoxSync.Controls.Add(Me.radioSyncStart)
        Me.groupBoxSync.Controls.Add(Me.radioSyncDuring)
        Me.groupBoxSync.Location = New System.Drawing.Point(149, 16)
        Me.groupBoxSync.Name = "groupBoxSync"
        Me.groupBoxSync.Size = New System.Drawing.Size(135, 63)
        Me.groupBoxSync.TabIndex = 1
        Me.groupBoxSync.TabStop = False
        Me.groupBoxSync.Text = "Synchronize"
        '
        'radioSyncStart
        '
        Me.radioSyncStart.AutoSize = True
        Me.radioSyncStart.Location = New System.Drawing.Point(13, 17)
        Me.radioSyncStart.Name = "radioSyncStart"
        Me.radioSyncStart.Size = New System.Drawing.Size(58, 17)
        Me.radioSyncStart.TabIndex = 0
        Me.radioSyncStart.TabStop = True
        Me.radioSyncStart.Text = "Off/On"
        Me.radioSyncStart.UseVisualStyleBackColor = True
        '
        'radioSyncDuring
        '
        Me.radioSyncDuring.AutoSize = True
        Me.radioSyncDuring.Location = New System.Drawing.Point(13, 37)
        Me.radioSyncDuring.Name = "radioSyncDuring"
        Me.radioSyncDuring.Size = New System.Drawing.Size(58, 17)
        Me.radioSyncDuring.TabIndex = 1
        Me.radioSyncDuring.TabStop = True
        Me.radioSyncDuring.Text = "On/Off"
        Me.radioSyncDuring.UseVisualStyleBackColor = True
        '
        'groupBoxOutput
        '
        Me.groupBoxOutput.Controls.Add(Me.radioOutputLow)
        Me.groupBoxOutput.Controls.Add(Me.radioOutputNormal)
        Me.groupBoxOutput.Location = New System.Drawing.Point(7, 16)
        Me.groupBoxOutput.Name = "groupBoxOutput"
        Me.groupBoxOutput.Size = New System.Drawing.Size(135, 63)
        Me.groupBoxOutput.TabIndex = 0
        Me.groupBoxOutput.TabStop = False
        Me.groupBoxOutput.Text = "Output"
        '
        'radioOutputLow
        '
        Me.radioOutputLow.AutoSize = True
        Me.radioOutputLow.Location = New System.Drawing.Point(9, 19)
        Me.radioOutputLow.Name = "radioOutputLow"
        Me.radioOutputLow.Size = New System.Drawing.Size(100, 17)
        Me.radioOutputLow.TabIndex = 0
        Me.radioOutputLow.TabStop = True
        Me.radioOutputLow.Text = "Normally Closed"
        Me.radioOutputLow.UseVisualStyleBackColor = True
        '
        'radioOutputNormal
        '
        Me.radioOutputNormal.AutoSize = True
        Me.radioOutputNormal.Location = New System.Drawing.Point(9, 39)
        Me.radioOutputNormal.Name = "radioOutputNormal"
        Me.radioOutputNormal.Size = New System.Drawing.Size(94, 17)
        Me.radioOutputNormal.TabIndex = 1
        Me.radioOutputNormal.TabStop = True
        Me.radioOutputNormal.Text = "Normally Open"
        Me.radioOutputNormal.UseVisualStyleBackColor = True
        '
        'dateEndDate
        '
        Me.dateEndDate.CustomFormat = "MM/dd/yyyy"
        Me.dateEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateEndDate.Location = New System.Drawing.Point(71, 95)
        Me.dateEndDate.Name = "dateEndDate"
        Me.dateEndDate.Size = New System.Drawing.Size(84, 20)
        Me.dateEndDate.TabIndex = 7
        '
        'dateStartDate
        '
        Me.dateStartDate.CustomFormat = "MM/dd/yyyy"
        Me.dateStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateStartDate.Location = New System.Drawing.Point(71, 61)
        Me.dateStartDate.Name = "dateStartDate"
        Me.dateStartDate.Size = New System.Drawing.Size(84, 20)
        Me.dateStartDate.TabIndex = 3
        '
        'lblStopDateTime
        '
        Me.lblStopDateTime.AutoSize = True
        Me.lblStopDateTime.Location = New System.Drawing.Point(12, 99)
        Me.lblStopDateTime.Name = "lblStopDateTime"
        Me.lblStopDateTime.Size = New System.Drawing.Size(55, 13)
        Me.lblStopDateTime.TabIndex = 6
        Me.lblStopDateTime.Text = "Stop Date"
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.AutoSize = True
        Me.lblStartDateTime.Location = New System.Drawing.Point(12, 64)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(55, 13)
        Me.lblStartDateTime.TabIndex = 2
        Me.lblStartDateTime.Text = "Start Date"
        '
        'lblInterrupterMode
        '
        Me.lblInterrupterMode.AutoSize = True
        Me.lblInterrupterMode.Location = New System.Drawing.Point(12, 31)
        Me.lblInterrupterMode.Name = "lblInterrupterMode"
        Me.lblInterrupterMode.Size = New System.Drawing.Size(85, 13)
        Me.lblInterrupterMode.TabIndex = 0
        Me.lblInterrupterMode.Text = "Interrupter Mode"
        '
        'tmrUpdateValues
        '
        Me.tmrUpdateValues.Enabled = True
        Me.tmrUpdateValues.Interval = 30000
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(13, 490)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'suggester
        '
        Me.suggester.BlinkRate = 2000
        Me.suggester.ContainerControl = Me
        Me.suggester.Icon = CType(resources.GetObject("suggester.Icon"), System.Drawing.Icon)
        Me.suggester.SetError(Me.btnApply, "Settings not applied yet")
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(250, 489)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        Me.thisToolTip.SetToolTip(Me.btnApply, "Apply settings")
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Location = New System.Drawing.Point(16, 463)
        Me.lblText.MaximumSize = New System.Drawing.Size(320, 0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(0, 13)
        Me.lblText.TabIndex = 1
        '
        'frm_RM4010InterrupterSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(339, 525)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.groupBoxInterruptionSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_RM4010InterrupterSettings"
        Me.Text = "Interruption Settings"
        Me.groupBoxInterruptionSettings.ResumeLayout(False)
        Me.groupBoxInterruptionSettings.PerformLayout()
        Me.groupBoxOnOffTime.ResumeLayout(False)
        Me.groupBoxOnOffTime.PerformLayout()
        CType(Me.spinnerOffTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinnerOnTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxParms.ResumeLayout(False)
        Me.groupBoxParms.PerformLayout()
        CType(Me.spinnerUnitNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinnerDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinnerNumUnits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxSyncMode.ResumeLayout(False)
        Me.groupBoxSync.ResumeLayout(False)
        Me.groupBoxSync.PerformLayout()
        Me.groupBoxOutput.ResumeLayout(False)
        Me.groupBoxOutput.PerformLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents groupBoxInterruptionSettings As System.Windows.Forms.GroupBox
    Friend WithEvents tmrUpdateValues As System.Windows.Forms.Timer
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents suggester As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents thisToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblStopDateTime As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblInterrupterMode As System.Windows.Forms.Label
    Friend WithEvents dateEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents groupBoxSyncMode As System.Windows.Forms.GroupBox
    Friend WithEvents radioSyncStart As System.Windows.Forms.RadioButton
    Friend WithEvents radioOutputNormal As System.Windows.Forms.RadioButton
    Friend WithEvents radioOutputLow As System.Windows.Forms.RadioButton
    Friend WithEvents radioSyncDuring As System.Windows.Forms.RadioButton
    Friend WithEvents groupBoxParms As System.Windows.Forms.GroupBox
    Friend WithEvents spinnerDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents spinnerNumUnits As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents lblUnitNumber As System.Windows.Forms.Label
    Friend WithEvents lblNumUnits As System.Windows.Forms.Label
    Friend WithEvents spinnerUnitNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents groupBoxOnOffTime As System.Windows.Forms.GroupBox
    Friend WithEvents lblOffTime As System.Windows.Forms.Label
    Friend WithEvents spinnerOffTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOnTime As System.Windows.Forms.Label
    Friend WithEvents spinnerOnTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents groupBoxOutput As System.Windows.Forms.GroupBox
    Friend WithEvents groupBoxSync As System.Windows.Forms.GroupBox
    Friend WithEvents cboxMode As System.Windows.Forms.ComboBox
    Friend WithEvents chkIntModeEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblStopTime As System.Windows.Forms.Label
    Friend WithEvents dateTimeStopTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateTimeStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnVerify As System.Windows.Forms.Button
End Class
