Partial Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSave = New System.Windows.Forms.Button
        Me.lblText = New System.Windows.Forms.Label
        Me.cmdDone = New System.Windows.Forms.Button
        Me.grpChannelSetting = New System.Windows.Forms.GroupBox
        Me.lblAccHasChanged = New System.Windows.Forms.Label
        Me.lblHasChanged = New System.Windows.Forms.Label
        Me.lblChannelName = New System.Windows.Forms.Label
        Me.chkEnable = New System.Windows.Forms.CheckBox
        Me.rbActiveDigital = New System.Windows.Forms.RadioButton
        Me.rbDryContact = New System.Windows.Forms.RadioButton
        Me.rbAnalog = New System.Windows.Forms.RadioButton
        Me.grpSettingsAnalog = New System.Windows.Forms.GroupBox
        Me.tblAnalogLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblResponseFilter = New System.Windows.Forms.Label
        Me.lblEq2 = New System.Windows.Forms.Label
        Me.lblEq1 = New System.Windows.Forms.Label
        Me.lblEngUnitsMinValue = New System.Windows.Forms.Label
        Me.lblEngUnitsMaxValue = New System.Windows.Forms.Label
        Me.lblEngUnitsHi = New System.Windows.Forms.Label
        Me.txtEngUnitsMax = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbHighGain = New System.Windows.Forms.RadioButton
        Me.rbLoGain = New System.Windows.Forms.RadioButton
        Me.txtEngUnitsMin = New System.Windows.Forms.TextBox
        Me.txtEngineeringUnits = New System.Windows.Forms.TextBox
        Me.txtRawLo = New System.Windows.Forms.TextBox
        Me.lblRawUnitsLo = New System.Windows.Forms.Label
        Me.lblEngUnitsLo = New System.Windows.Forms.Label
        Me.lblRawUnitsHi = New System.Windows.Forms.Label
        Me.txtRawHi = New System.Windows.Forms.TextBox
        Me.lblAnalogSettingsDescription = New System.Windows.Forms.Label
        Me.cmdChangeFilter = New System.Windows.Forms.Button
        Me.txtFilter = New System.Windows.Forms.TextBox
        Me.lblTranslatesTo = New System.Windows.Forms.Label
        Me.lblEngUnitsDesc = New System.Windows.Forms.Label
        Me.lblLo = New System.Windows.Forms.Label
        Me.lblHi = New System.Windows.Forms.Label
        Me.lblBlank = New System.Windows.Forms.Label
        Me.grpSettingsDigital = New System.Windows.Forms.GroupBox
        Me.tblDigLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblDebounce = New System.Windows.Forms.Label
        Me.txtDebounce = New System.Windows.Forms.TextBox
        Me.lblDebounceDesc = New System.Windows.Forms.Label
        Me.grpAlarm = New System.Windows.Forms.GroupBox
        Me.tblAlarmLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblAlarmLo = New System.Windows.Forms.Label
        Me.lblDeadbandLo = New System.Windows.Forms.Label
        Me.txtAlarmLo = New System.Windows.Forms.TextBox
        Me.txtDeadbandLo = New System.Windows.Forms.TextBox
        Me.lblAlarmHi = New System.Windows.Forms.Label
        Me.txtAlarmHi = New System.Windows.Forms.TextBox
        Me.txtDeadBandHi = New System.Windows.Forms.TextBox
        Me.lblDeadBandHi = New System.Windows.Forms.Label
        Me.chkTransmitLoAlarm = New System.Windows.Forms.CheckBox
        Me.chkTransmitHiAlarm = New System.Windows.Forms.CheckBox
        Me.chkRptHiAlarm = New System.Windows.Forms.CheckBox
        Me.chkRptLoAlarm = New System.Windows.Forms.CheckBox
        Me.lblPersistence = New System.Windows.Forms.Label
        Me.txtPersistence = New System.Windows.Forms.TextBox
        Me.txtAlarmRepeat = New System.Windows.Forms.TextBox
        Me.lblAlarmRepeat = New System.Windows.Forms.Label
        Me.lblAlmHiEngUnits = New System.Windows.Forms.Label
        Me.lblDeadbandHiEngUnits = New System.Windows.Forms.Label
        Me.lblDeadbandLoEngUnits = New System.Windows.Forms.Label
        Me.lblAlmLoEngUnits = New System.Windows.Forms.Label
        Me.grpAccumulator = New System.Windows.Forms.GroupBox
        Me.tblAccLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblAccValue = New System.Windows.Forms.Label
        Me.txtAccValue = New System.Windows.Forms.TextBox
        Me.lblAccAlarmValue = New System.Windows.Forms.Label
        Me.lblAccResetValue = New System.Windows.Forms.Label
        Me.txtAccResetValue = New System.Windows.Forms.TextBox
        Me.lblAccAlarmRepeat = New System.Windows.Forms.Label
        Me.chkAccResetLowCh6 = New System.Windows.Forms.CheckBox
        Me.chkAccResetHiCh6 = New System.Windows.Forms.CheckBox
        Me.txtAccAlarmValue = New System.Windows.Forms.TextBox
        Me.txtAccAlmRepeat = New System.Windows.Forms.TextBox
        Me.tblMainLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lnkCheckEntries = New System.Windows.Forms.LinkLabel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.grpChannelSetting.SuspendLayout()
        Me.grpSettingsAnalog.SuspendLayout()
        Me.tblAnalogLayout.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpSettingsDigital.SuspendLayout()
        Me.tblDigLayout.SuspendLayout()
        Me.grpAlarm.SuspendLayout()
        Me.tblAlarmLayout.SuspendLayout()
        Me.grpAccumulator.SuspendLayout()
        Me.tblAccLayout.SuspendLayout()
        Me.tblMainLayout.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(3, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblText.Location = New System.Drawing.Point(3, 723)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(540, 13)
        Me.lblText.TabIndex = 5
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDone
        '
        Me.cmdDone.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdDone.Location = New System.Drawing.Point(468, 3)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 1
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'grpChannelSetting
        '
        Me.grpChannelSetting.AutoSize = True
        Me.grpChannelSetting.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpChannelSetting.Controls.Add(Me.lblAccHasChanged)
        Me.grpChannelSetting.Controls.Add(Me.lblHasChanged)
        Me.grpChannelSetting.Controls.Add(Me.lblChannelName)
        Me.grpChannelSetting.Controls.Add(Me.chkEnable)
        Me.grpChannelSetting.Controls.Add(Me.rbActiveDigital)
        Me.grpChannelSetting.Controls.Add(Me.rbDryContact)
        Me.grpChannelSetting.Controls.Add(Me.rbAnalog)
        Me.grpChannelSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpChannelSetting.Location = New System.Drawing.Point(3, 3)
        Me.grpChannelSetting.Name = "grpChannelSetting"
        Me.grpChannelSetting.Size = New System.Drawing.Size(540, 105)
        Me.grpChannelSetting.TabIndex = 0
        Me.grpChannelSetting.TabStop = False
        Me.grpChannelSetting.Text = "Channel Setting"
        '
        'lblAccHasChanged
        '
        Me.lblAccHasChanged.AutoSize = True
        Me.lblAccHasChanged.Location = New System.Drawing.Point(18, 76)
        Me.lblAccHasChanged.Name = "lblAccHasChanged"
        Me.lblAccHasChanged.Size = New System.Drawing.Size(98, 13)
        Me.lblAccHasChanged.TabIndex = 4
        Me.lblAccHasChanged.Text = "lblAccHasChanged"
        Me.lblAccHasChanged.Visible = False
        '
        'lblHasChanged
        '
        Me.lblHasChanged.AutoSize = True
        Me.lblHasChanged.Location = New System.Drawing.Point(18, 63)
        Me.lblHasChanged.Name = "lblHasChanged"
        Me.lblHasChanged.Size = New System.Drawing.Size(79, 13)
        Me.lblHasChanged.TabIndex = 3
        Me.lblHasChanged.Text = "lblHasChanged"
        Me.lblHasChanged.Visible = False
        '
        'lblChannelName
        '
        Me.lblChannelName.AutoSize = True
        Me.lblChannelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChannelName.Location = New System.Drawing.Point(7, 19)
        Me.lblChannelName.Name = "lblChannelName"
        Me.lblChannelName.Size = New System.Drawing.Size(100, 24)
        Me.lblChannelName.TabIndex = 0
        Me.lblChannelName.Text = "Channel X"
        '
        'chkEnable
        '
        Me.chkEnable.AutoSize = True
        Me.chkEnable.Location = New System.Drawing.Point(21, 46)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(59, 17)
        Me.chkEnable.TabIndex = 2
        Me.chkEnable.Text = "Enable"
        Me.chkEnable.UseVisualStyleBackColor = True
        '
        'rbActiveDigital
        '
        Me.rbActiveDigital.AutoSize = True
        Me.rbActiveDigital.Location = New System.Drawing.Point(139, 63)
        Me.rbActiveDigital.Name = "rbActiveDigital"
        Me.rbActiveDigital.Size = New System.Drawing.Size(87, 17)
        Me.rbActiveDigital.TabIndex = 6
        Me.rbActiveDigital.TabStop = True
        Me.rbActiveDigital.Text = "Active Digital"
        Me.rbActiveDigital.UseVisualStyleBackColor = True
        '
        'rbDryContact
        '
        Me.rbDryContact.AutoSize = True
        Me.rbDryContact.Enabled = False
        Me.rbDryContact.Location = New System.Drawing.Point(139, 41)
        Me.rbDryContact.Name = "rbDryContact"
        Me.rbDryContact.Size = New System.Drawing.Size(113, 17)
        Me.rbDryContact.TabIndex = 5
        Me.rbDryContact.TabStop = True
        Me.rbDryContact.Text = "Digital Dry Contact"
        Me.rbDryContact.UseVisualStyleBackColor = True
        '
        'rbAnalog
        '
        Me.rbAnalog.AutoSize = True
        Me.rbAnalog.Location = New System.Drawing.Point(139, 19)
        Me.rbAnalog.Name = "rbAnalog"
        Me.rbAnalog.Size = New System.Drawing.Size(58, 17)
        Me.rbAnalog.TabIndex = 1
        Me.rbAnalog.TabStop = True
        Me.rbAnalog.Text = "Analog"
        Me.rbAnalog.UseVisualStyleBackColor = True
        '
        'grpSettingsAnalog
        '
        Me.grpSettingsAnalog.AutoSize = True
        Me.grpSettingsAnalog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSettingsAnalog.Controls.Add(Me.tblAnalogLayout)
        Me.grpSettingsAnalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSettingsAnalog.Location = New System.Drawing.Point(3, 114)
        Me.grpSettingsAnalog.Name = "grpSettingsAnalog"
        Me.grpSettingsAnalog.Size = New System.Drawing.Size(540, 183)
        Me.grpSettingsAnalog.TabIndex = 1
        Me.grpSettingsAnalog.TabStop = False
        Me.grpSettingsAnalog.Text = "Analog Scaling Settings"
        '
        'tblAnalogLayout
        '
        Me.tblAnalogLayout.AutoSize = True
        Me.tblAnalogLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblAnalogLayout.ColumnCount = 8
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAnalogLayout.Controls.Add(Me.lblResponseFilter, 0, 5)
        Me.tblAnalogLayout.Controls.Add(Me.lblEq2, 3, 3)
        Me.tblAnalogLayout.Controls.Add(Me.lblEq1, 3, 2)
        Me.tblAnalogLayout.Controls.Add(Me.lblEngUnitsMinValue, 4, 2)
        Me.tblAnalogLayout.Controls.Add(Me.lblEngUnitsMaxValue, 4, 3)
        Me.tblAnalogLayout.Controls.Add(Me.lblEngUnitsHi, 6, 3)
        Me.tblAnalogLayout.Controls.Add(Me.txtEngUnitsMax, 5, 3)
        Me.tblAnalogLayout.Controls.Add(Me.Panel1, 1, 0)
        Me.tblAnalogLayout.Controls.Add(Me.txtEngUnitsMin, 5, 2)
        Me.tblAnalogLayout.Controls.Add(Me.txtEngineeringUnits, 6, 1)
        Me.tblAnalogLayout.Controls.Add(Me.txtRawLo, 1, 2)
        Me.tblAnalogLayout.Controls.Add(Me.lblRawUnitsLo, 2, 2)
        Me.tblAnalogLayout.Controls.Add(Me.lblEngUnitsLo, 6, 2)
        Me.tblAnalogLayout.Controls.Add(Me.lblRawUnitsHi, 2, 3)
        Me.tblAnalogLayout.Controls.Add(Me.txtRawHi, 1, 3)
        Me.tblAnalogLayout.Controls.Add(Me.lblAnalogSettingsDescription, 1, 1)
        Me.tblAnalogLayout.Controls.Add(Me.cmdChangeFilter, 5, 5)
        Me.tblAnalogLayout.Controls.Add(Me.txtFilter, 2, 5)
        Me.tblAnalogLayout.Controls.Add(Me.lblTranslatesTo, 2, 1)
        Me.tblAnalogLayout.Controls.Add(Me.lblEngUnitsDesc, 5, 1)
        Me.tblAnalogLayout.Controls.Add(Me.lblLo, 0, 2)
        Me.tblAnalogLayout.Controls.Add(Me.lblHi, 0, 3)
        Me.tblAnalogLayout.Controls.Add(Me.lblBlank, 0, 1)
        Me.tblAnalogLayout.Location = New System.Drawing.Point(6, 19)
        Me.tblAnalogLayout.Name = "tblAnalogLayout"
        Me.tblAnalogLayout.RowCount = 6
        Me.tblAnalogLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAnalogLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAnalogLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAnalogLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAnalogLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tblAnalogLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAnalogLayout.Size = New System.Drawing.Size(509, 145)
        Me.tblAnalogLayout.TabIndex = 2
        '
        'lblResponseFilter
        '
        Me.lblResponseFilter.AutoSize = True
        Me.tblAnalogLayout.SetColumnSpan(Me.lblResponseFilter, 2)
        Me.lblResponseFilter.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblResponseFilter.Location = New System.Drawing.Point(23, 117)
        Me.lblResponseFilter.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblResponseFilter.Name = "lblResponseFilter"
        Me.lblResponseFilter.Size = New System.Drawing.Size(109, 28)
        Me.lblResponseFilter.TabIndex = 16
        Me.lblResponseFilter.Text = "Response Filter Time " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(to settle within 1%)"
        Me.lblResponseFilter.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblEq2
        '
        Me.lblEq2.AutoSize = True
        Me.lblEq2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEq2.Location = New System.Drawing.Point(209, 81)
        Me.lblEq2.Name = "lblEq2"
        Me.lblEq2.Size = New System.Drawing.Size(13, 26)
        Me.lblEq2.TabIndex = 12
        Me.lblEq2.Text = "="
        Me.lblEq2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEq1
        '
        Me.lblEq1.AutoSize = True
        Me.lblEq1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEq1.Location = New System.Drawing.Point(209, 55)
        Me.lblEq1.Name = "lblEq1"
        Me.lblEq1.Size = New System.Drawing.Size(13, 26)
        Me.lblEq1.TabIndex = 6
        Me.lblEq1.Text = "="
        Me.lblEq1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEngUnitsMinValue
        '
        Me.lblEngUnitsMinValue.AutoSize = True
        Me.lblEngUnitsMinValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEngUnitsMinValue.Location = New System.Drawing.Point(228, 55)
        Me.lblEngUnitsMinValue.Name = "lblEngUnitsMinValue"
        Me.lblEngUnitsMinValue.Size = New System.Drawing.Size(94, 26)
        Me.lblEngUnitsMinValue.TabIndex = 7
        Me.lblEngUnitsMinValue.Text = "Transducer Value:"
        Me.lblEngUnitsMinValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEngUnitsMaxValue
        '
        Me.lblEngUnitsMaxValue.AutoSize = True
        Me.lblEngUnitsMaxValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEngUnitsMaxValue.Location = New System.Drawing.Point(228, 81)
        Me.lblEngUnitsMaxValue.Name = "lblEngUnitsMaxValue"
        Me.lblEngUnitsMaxValue.Size = New System.Drawing.Size(94, 26)
        Me.lblEngUnitsMaxValue.TabIndex = 13
        Me.lblEngUnitsMaxValue.Text = "Transducer Value:"
        Me.lblEngUnitsMaxValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEngUnitsHi
        '
        Me.lblEngUnitsHi.AutoSize = True
        Me.lblEngUnitsHi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEngUnitsHi.Location = New System.Drawing.Point(434, 81)
        Me.lblEngUnitsHi.Name = "lblEngUnitsHi"
        Me.lblEngUnitsHi.Size = New System.Drawing.Size(72, 26)
        Me.lblEngUnitsHi.TabIndex = 15
        Me.lblEngUnitsHi.Text = "EngHiUnits"
        Me.lblEngUnitsHi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEngUnitsMax
        '
        Me.txtEngUnitsMax.Location = New System.Drawing.Point(328, 84)
        Me.txtEngUnitsMax.Name = "txtEngUnitsMax"
        Me.txtEngUnitsMax.Size = New System.Drawing.Size(100, 20)
        Me.txtEngUnitsMax.TabIndex = 14
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblAnalogLayout.SetColumnSpan(Me.Panel1, 7)
        Me.Panel1.Controls.Add(Me.rbHighGain)
        Me.Panel1.Controls.Add(Me.rbLoGain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(32, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(474, 23)
        Me.Panel1.TabIndex = 3
        '
        'rbHighGain
        '
        Me.rbHighGain.AutoSize = True
        Me.rbHighGain.Location = New System.Drawing.Point(10, 3)
        Me.rbHighGain.Name = "rbHighGain"
        Me.rbHighGain.Size = New System.Drawing.Size(40, 17)
        Me.rbHighGain.TabIndex = 0
        Me.rbHighGain.TabStop = True
        Me.rbHighGain.Text = "mV"
        Me.rbHighGain.UseVisualStyleBackColor = True
        '
        'rbLoGain
        '
        Me.rbLoGain.AutoSize = True
        Me.rbLoGain.Location = New System.Drawing.Point(94, 3)
        Me.rbLoGain.Name = "rbLoGain"
        Me.rbLoGain.Size = New System.Drawing.Size(48, 17)
        Me.rbLoGain.TabIndex = 1
        Me.rbLoGain.TabStop = True
        Me.rbLoGain.Text = "Volts"
        Me.rbLoGain.UseVisualStyleBackColor = True
        '
        'txtEngUnitsMin
        '
        Me.txtEngUnitsMin.Location = New System.Drawing.Point(328, 58)
        Me.txtEngUnitsMin.Name = "txtEngUnitsMin"
        Me.txtEngUnitsMin.Size = New System.Drawing.Size(100, 20)
        Me.txtEngUnitsMin.TabIndex = 8
        '
        'txtEngineeringUnits
        '
        Me.txtEngineeringUnits.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtEngineeringUnits.Location = New System.Drawing.Point(434, 32)
        Me.txtEngineeringUnits.Name = "txtEngineeringUnits"
        Me.txtEngineeringUnits.Size = New System.Drawing.Size(72, 20)
        Me.txtEngineeringUnits.TabIndex = 3
        '
        'txtRawLo
        '
        Me.txtRawLo.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtRawLo.Location = New System.Drawing.Point(32, 58)
        Me.txtRawLo.Name = "txtRawLo"
        Me.txtRawLo.Size = New System.Drawing.Size(100, 20)
        Me.txtRawLo.TabIndex = 4
        '
        'lblRawUnitsLo
        '
        Me.lblRawUnitsLo.AutoSize = True
        Me.lblRawUnitsLo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRawUnitsLo.Location = New System.Drawing.Point(138, 55)
        Me.lblRawUnitsLo.Name = "lblRawUnitsLo"
        Me.lblRawUnitsLo.Size = New System.Drawing.Size(65, 26)
        Me.lblRawUnitsLo.TabIndex = 5
        Me.lblRawUnitsLo.Text = "RawUnitsLo"
        Me.lblRawUnitsLo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEngUnitsLo
        '
        Me.lblEngUnitsLo.AutoSize = True
        Me.lblEngUnitsLo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEngUnitsLo.Location = New System.Drawing.Point(434, 55)
        Me.lblEngUnitsLo.Name = "lblEngUnitsLo"
        Me.lblEngUnitsLo.Size = New System.Drawing.Size(72, 26)
        Me.lblEngUnitsLo.TabIndex = 9
        Me.lblEngUnitsLo.Text = "EngLoUnits"
        Me.lblEngUnitsLo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRawUnitsHi
        '
        Me.lblRawUnitsHi.AutoSize = True
        Me.lblRawUnitsHi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRawUnitsHi.Location = New System.Drawing.Point(138, 81)
        Me.lblRawUnitsHi.Name = "lblRawUnitsHi"
        Me.lblRawUnitsHi.Size = New System.Drawing.Size(65, 26)
        Me.lblRawUnitsHi.TabIndex = 11
        Me.lblRawUnitsHi.Text = "RawUnitsHi"
        Me.lblRawUnitsHi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRawHi
        '
        Me.txtRawHi.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtRawHi.Location = New System.Drawing.Point(32, 84)
        Me.txtRawHi.Name = "txtRawHi"
        Me.txtRawHi.Size = New System.Drawing.Size(100, 20)
        Me.txtRawHi.TabIndex = 10
        '
        'lblAnalogSettingsDescription
        '
        Me.lblAnalogSettingsDescription.AutoSize = True
        Me.lblAnalogSettingsDescription.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblAnalogSettingsDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAnalogSettingsDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalogSettingsDescription.Location = New System.Drawing.Point(29, 29)
        Me.lblAnalogSettingsDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAnalogSettingsDescription.Name = "lblAnalogSettingsDescription"
        Me.lblAnalogSettingsDescription.Size = New System.Drawing.Size(106, 26)
        Me.lblAnalogSettingsDescription.TabIndex = 0
        Me.lblAnalogSettingsDescription.Text = "Raw voltage values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(on unit input)"
        Me.lblAnalogSettingsDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdChangeFilter
        '
        Me.cmdChangeFilter.AutoSize = True
        Me.cmdChangeFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdChangeFilter.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdChangeFilter.Font = New System.Drawing.Font("Wingdings 3", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdChangeFilter.Image = My.Resources.Resources.rotationselector_sm
        Me.cmdChangeFilter.Location = New System.Drawing.Point(328, 120)
        Me.cmdChangeFilter.Name = "cmdChangeFilter"
        Me.cmdChangeFilter.Size = New System.Drawing.Size(21, 22)
        Me.cmdChangeFilter.TabIndex = 18
        Me.cmdChangeFilter.UseVisualStyleBackColor = True
        '
        'txtFilter
        '
        Me.tblAnalogLayout.SetColumnSpan(Me.txtFilter, 3)
        Me.txtFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFilter.Location = New System.Drawing.Point(138, 120)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.ReadOnly = True
        Me.txtFilter.Size = New System.Drawing.Size(184, 20)
        Me.txtFilter.TabIndex = 17
        Me.txtFilter.Text = "Filter Here"
        '
        'lblTranslatesTo
        '
        Me.lblTranslatesTo.AutoSize = True
        Me.lblTranslatesTo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tblAnalogLayout.SetColumnSpan(Me.lblTranslatesTo, 3)
        Me.lblTranslatesTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTranslatesTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTranslatesTo.Location = New System.Drawing.Point(135, 29)
        Me.lblTranslatesTo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTranslatesTo.Name = "lblTranslatesTo"
        Me.lblTranslatesTo.Size = New System.Drawing.Size(190, 26)
        Me.lblTranslatesTo.TabIndex = 1
        Me.lblTranslatesTo.Text = "translates from"
        Me.lblTranslatesTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEngUnitsDesc
        '
        Me.lblEngUnitsDesc.AutoSize = True
        Me.lblEngUnitsDesc.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblEngUnitsDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEngUnitsDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEngUnitsDesc.Location = New System.Drawing.Point(325, 29)
        Me.lblEngUnitsDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEngUnitsDesc.Name = "lblEngUnitsDesc"
        Me.lblEngUnitsDesc.Size = New System.Drawing.Size(106, 26)
        Me.lblEngUnitsDesc.TabIndex = 2
        Me.lblEngUnitsDesc.Text = "Engineering Units" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(on transducer)"
        Me.lblEngUnitsDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLo
        '
        Me.lblLo.AutoSize = True
        Me.lblLo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLo.Location = New System.Drawing.Point(0, 55)
        Me.lblLo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLo.Name = "lblLo"
        Me.lblLo.Size = New System.Drawing.Size(29, 26)
        Me.lblLo.TabIndex = 19
        Me.lblLo.Text = "Low"
        Me.lblLo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHi
        '
        Me.lblHi.AutoSize = True
        Me.lblHi.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblHi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHi.Location = New System.Drawing.Point(0, 81)
        Me.lblHi.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHi.Name = "lblHi"
        Me.lblHi.Size = New System.Drawing.Size(29, 26)
        Me.lblHi.TabIndex = 19
        Me.lblHi.Text = "High"
        Me.lblHi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBlank
        '
        Me.lblBlank.AutoSize = True
        Me.lblBlank.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblBlank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBlank.Location = New System.Drawing.Point(0, 29)
        Me.lblBlank.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBlank.Name = "lblBlank"
        Me.lblBlank.Size = New System.Drawing.Size(29, 26)
        Me.lblBlank.TabIndex = 20
        Me.lblBlank.Text = " "
        '
        'grpSettingsDigital
        '
        Me.grpSettingsDigital.AutoSize = True
        Me.grpSettingsDigital.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpSettingsDigital.Controls.Add(Me.tblDigLayout)
        Me.grpSettingsDigital.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSettingsDigital.Location = New System.Drawing.Point(3, 303)
        Me.grpSettingsDigital.Name = "grpSettingsDigital"
        Me.grpSettingsDigital.Size = New System.Drawing.Size(540, 77)
        Me.grpSettingsDigital.TabIndex = 2
        Me.grpSettingsDigital.TabStop = False
        Me.grpSettingsDigital.Text = "Digital Settings"
        '
        'tblDigLayout
        '
        Me.tblDigLayout.AutoSize = True
        Me.tblDigLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblDigLayout.ColumnCount = 2
        Me.tblDigLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblDigLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblDigLayout.Controls.Add(Me.lblDebounce, 0, 0)
        Me.tblDigLayout.Controls.Add(Me.txtDebounce, 1, 0)
        Me.tblDigLayout.Controls.Add(Me.lblDebounceDesc, 0, 1)
        Me.tblDigLayout.Location = New System.Drawing.Point(6, 19)
        Me.tblDigLayout.Name = "tblDigLayout"
        Me.tblDigLayout.RowCount = 2
        Me.tblDigLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblDigLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblDigLayout.Size = New System.Drawing.Size(191, 39)
        Me.tblDigLayout.TabIndex = 0
        '
        'lblDebounce
        '
        Me.lblDebounce.AutoSize = True
        Me.lblDebounce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDebounce.Location = New System.Drawing.Point(3, 0)
        Me.lblDebounce.Name = "lblDebounce"
        Me.lblDebounce.Size = New System.Drawing.Size(79, 26)
        Me.lblDebounce.TabIndex = 0
        Me.lblDebounce.Text = "Debounce filter"
        Me.lblDebounce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDebounce
        '
        Me.txtDebounce.Location = New System.Drawing.Point(88, 3)
        Me.txtDebounce.Name = "txtDebounce"
        Me.txtDebounce.Size = New System.Drawing.Size(100, 20)
        Me.txtDebounce.TabIndex = 1
        '
        'lblDebounceDesc
        '
        Me.lblDebounceDesc.AutoSize = True
        Me.tblDigLayout.SetColumnSpan(Me.lblDebounceDesc, 2)
        Me.lblDebounceDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDebounceDesc.Location = New System.Drawing.Point(3, 26)
        Me.lblDebounceDesc.Name = "lblDebounceDesc"
        Me.lblDebounceDesc.Size = New System.Drawing.Size(185, 13)
        Me.lblDebounceDesc.TabIndex = 2
        Me.lblDebounceDesc.Text = "(Number of Seconds)"
        '
        'grpAlarm
        '
        Me.grpAlarm.AutoSize = True
        Me.grpAlarm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpAlarm.Controls.Add(Me.tblAlarmLayout)
        Me.grpAlarm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAlarm.Location = New System.Drawing.Point(3, 512)
        Me.grpAlarm.Name = "grpAlarm"
        Me.grpAlarm.Size = New System.Drawing.Size(540, 203)
        Me.grpAlarm.TabIndex = 4
        Me.grpAlarm.TabStop = False
        Me.grpAlarm.Text = "Alarm Settings"
        '
        'tblAlarmLayout
        '
        Me.tblAlarmLayout.AutoSize = True
        Me.tblAlarmLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblAlarmLayout.ColumnCount = 6
        Me.tblAlarmLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAlarmLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAlarmLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAlarmLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAlarmLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAlarmLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAlarmLayout.Controls.Add(Me.lblAlarmLo, 0, 5)
        Me.tblAlarmLayout.Controls.Add(Me.lblDeadbandLo, 0, 6)
        Me.tblAlarmLayout.Controls.Add(Me.txtAlarmLo, 1, 5)
        Me.tblAlarmLayout.Controls.Add(Me.txtDeadbandLo, 1, 6)
        Me.tblAlarmLayout.Controls.Add(Me.lblAlarmHi, 3, 5)
        Me.tblAlarmLayout.Controls.Add(Me.txtAlarmHi, 4, 5)
        Me.tblAlarmLayout.Controls.Add(Me.txtDeadBandHi, 4, 6)
        Me.tblAlarmLayout.Controls.Add(Me.lblDeadBandHi, 3, 6)
        Me.tblAlarmLayout.Controls.Add(Me.chkTransmitLoAlarm, 0, 0)
        Me.tblAlarmLayout.Controls.Add(Me.chkTransmitHiAlarm, 3, 0)
        Me.tblAlarmLayout.Controls.Add(Me.chkRptHiAlarm, 3, 1)
        Me.tblAlarmLayout.Controls.Add(Me.chkRptLoAlarm, 0, 1)
        Me.tblAlarmLayout.Controls.Add(Me.lblPersistence, 0, 8)
        Me.tblAlarmLayout.Controls.Add(Me.txtPersistence, 1, 8)
        Me.tblAlarmLayout.Controls.Add(Me.txtAlarmRepeat, 2, 3)
        Me.tblAlarmLayout.Controls.Add(Me.lblAlarmRepeat, 0, 3)
        Me.tblAlarmLayout.Controls.Add(Me.lblAlmHiEngUnits, 5, 5)
        Me.tblAlarmLayout.Controls.Add(Me.lblDeadbandHiEngUnits, 5, 6)
        Me.tblAlarmLayout.Controls.Add(Me.lblDeadbandLoEngUnits, 2, 6)
        Me.tblAlarmLayout.Controls.Add(Me.lblAlmLoEngUnits, 2, 5)
        Me.tblAlarmLayout.Location = New System.Drawing.Point(6, 19)
        Me.tblAlarmLayout.Name = "tblAlarmLayout"
        Me.tblAlarmLayout.RowCount = 9
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblAlarmLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAlarmLayout.Size = New System.Drawing.Size(467, 165)
        Me.tblAlarmLayout.TabIndex = 19
        '
        'lblAlarmLo
        '
        Me.lblAlarmLo.AutoSize = True
        Me.lblAlarmLo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlarmLo.Location = New System.Drawing.Point(3, 82)
        Me.lblAlarmLo.Name = "lblAlarmLo"
        Me.lblAlarmLo.Size = New System.Drawing.Size(62, 26)
        Me.lblAlarmLo.TabIndex = 6
        Me.lblAlarmLo.Text = "Low Alarm"
        Me.lblAlarmLo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAlarmLo.Visible = False
        '
        'lblDeadbandLo
        '
        Me.lblDeadbandLo.AutoSize = True
        Me.lblDeadbandLo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeadbandLo.Location = New System.Drawing.Point(3, 108)
        Me.lblDeadbandLo.Name = "lblDeadbandLo"
        Me.lblDeadbandLo.Size = New System.Drawing.Size(62, 26)
        Me.lblDeadbandLo.TabIndex = 12
        Me.lblDeadbandLo.Text = "Deadband"
        Me.lblDeadbandLo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDeadbandLo.Visible = False
        '
        'txtAlarmLo
        '
        Me.txtAlarmLo.Location = New System.Drawing.Point(71, 85)
        Me.txtAlarmLo.Name = "txtAlarmLo"
        Me.txtAlarmLo.Size = New System.Drawing.Size(100, 20)
        Me.txtAlarmLo.TabIndex = 7
        Me.txtAlarmLo.Visible = False
        '
        'txtDeadbandLo
        '
        Me.txtDeadbandLo.Location = New System.Drawing.Point(71, 111)
        Me.txtDeadbandLo.Name = "txtDeadbandLo"
        Me.txtDeadbandLo.Size = New System.Drawing.Size(100, 20)
        Me.txtDeadbandLo.TabIndex = 13
        Me.txtDeadbandLo.Visible = False
        '
        'lblAlarmHi
        '
        Me.lblAlarmHi.AutoSize = True
        Me.lblAlarmHi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlarmHi.Location = New System.Drawing.Point(233, 82)
        Me.lblAlarmHi.Name = "lblAlarmHi"
        Me.lblAlarmHi.Size = New System.Drawing.Size(69, 26)
        Me.lblAlarmHi.TabIndex = 9
        Me.lblAlarmHi.Text = "High Alarm"
        Me.lblAlarmHi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAlarmHi.Visible = False
        '
        'txtAlarmHi
        '
        Me.txtAlarmHi.Location = New System.Drawing.Point(308, 85)
        Me.txtAlarmHi.Name = "txtAlarmHi"
        Me.txtAlarmHi.Size = New System.Drawing.Size(100, 20)
        Me.txtAlarmHi.TabIndex = 10
        Me.txtAlarmHi.Visible = False
        '
        'txtDeadBandHi
        '
        Me.txtDeadBandHi.Location = New System.Drawing.Point(308, 111)
        Me.txtDeadBandHi.Name = "txtDeadBandHi"
        Me.txtDeadBandHi.Size = New System.Drawing.Size(100, 20)
        Me.txtDeadBandHi.TabIndex = 16
        Me.txtDeadBandHi.Visible = False
        '
        'lblDeadBandHi
        '
        Me.lblDeadBandHi.AutoSize = True
        Me.lblDeadBandHi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeadBandHi.Location = New System.Drawing.Point(233, 108)
        Me.lblDeadBandHi.Name = "lblDeadBandHi"
        Me.lblDeadBandHi.Size = New System.Drawing.Size(69, 26)
        Me.lblDeadBandHi.TabIndex = 15
        Me.lblDeadBandHi.Text = "Deadband"
        Me.lblDeadBandHi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDeadBandHi.Visible = False
        '
        'chkTransmitLoAlarm
        '
        Me.chkTransmitLoAlarm.AutoSize = True
        Me.tblAlarmLayout.SetColumnSpan(Me.chkTransmitLoAlarm, 2)
        Me.chkTransmitLoAlarm.Location = New System.Drawing.Point(3, 3)
        Me.chkTransmitLoAlarm.Name = "chkTransmitLoAlarm"
        Me.chkTransmitLoAlarm.Size = New System.Drawing.Size(118, 17)
        Me.chkTransmitLoAlarm.TabIndex = 0
        Me.chkTransmitLoAlarm.Text = "Transmit Low Alarm"
        Me.chkTransmitLoAlarm.UseVisualStyleBackColor = True
        '
        'chkTransmitHiAlarm
        '
        Me.chkTransmitHiAlarm.AutoSize = True
        Me.tblAlarmLayout.SetColumnSpan(Me.chkTransmitHiAlarm, 2)
        Me.chkTransmitHiAlarm.Location = New System.Drawing.Point(233, 3)
        Me.chkTransmitHiAlarm.Name = "chkTransmitHiAlarm"
        Me.chkTransmitHiAlarm.Size = New System.Drawing.Size(120, 17)
        Me.chkTransmitHiAlarm.TabIndex = 1
        Me.chkTransmitHiAlarm.Text = "Transmit High Alarm"
        Me.chkTransmitHiAlarm.UseVisualStyleBackColor = True
        '
        'chkRptHiAlarm
        '
        Me.chkRptHiAlarm.AutoSize = True
        Me.tblAlarmLayout.SetColumnSpan(Me.chkRptHiAlarm, 2)
        Me.chkRptHiAlarm.Location = New System.Drawing.Point(233, 26)
        Me.chkRptHiAlarm.Name = "chkRptHiAlarm"
        Me.chkRptHiAlarm.Size = New System.Drawing.Size(115, 17)
        Me.chkRptHiAlarm.TabIndex = 3
        Me.chkRptHiAlarm.Text = "Repeat High Alarm"
        Me.chkRptHiAlarm.UseVisualStyleBackColor = True
        Me.chkRptHiAlarm.Visible = False
        '
        'chkRptLoAlarm
        '
        Me.chkRptLoAlarm.AutoSize = True
        Me.tblAlarmLayout.SetColumnSpan(Me.chkRptLoAlarm, 2)
        Me.chkRptLoAlarm.Location = New System.Drawing.Point(3, 26)
        Me.chkRptLoAlarm.Name = "chkRptLoAlarm"
        Me.chkRptLoAlarm.Size = New System.Drawing.Size(113, 17)
        Me.chkRptLoAlarm.TabIndex = 2
        Me.chkRptLoAlarm.Text = "Repeat Low Alarm"
        Me.chkRptLoAlarm.UseVisualStyleBackColor = True
        Me.chkRptLoAlarm.Visible = False
        '
        'lblPersistence
        '
        Me.lblPersistence.AutoSize = True
        Me.lblPersistence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPersistence.Location = New System.Drawing.Point(3, 139)
        Me.lblPersistence.Name = "lblPersistence"
        Me.lblPersistence.Size = New System.Drawing.Size(62, 26)
        Me.lblPersistence.TabIndex = 18
        Me.lblPersistence.Text = "Persistence"
        Me.lblPersistence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPersistence.Visible = False
        '
        'txtPersistence
        '
        Me.txtPersistence.Location = New System.Drawing.Point(71, 142)
        Me.txtPersistence.Name = "txtPersistence"
        Me.txtPersistence.Size = New System.Drawing.Size(100, 20)
        Me.txtPersistence.TabIndex = 19
        Me.txtPersistence.Visible = False
        '
        'txtAlarmRepeat
        '
        Me.tblAlarmLayout.SetColumnSpan(Me.txtAlarmRepeat, 2)
        Me.txtAlarmRepeat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtAlarmRepeat.Location = New System.Drawing.Point(177, 54)
        Me.txtAlarmRepeat.Name = "txtAlarmRepeat"
        Me.txtAlarmRepeat.Size = New System.Drawing.Size(125, 20)
        Me.txtAlarmRepeat.TabIndex = 5
        Me.txtAlarmRepeat.Visible = False
        '
        'lblAlarmRepeat
        '
        Me.tblAlarmLayout.SetColumnSpan(Me.lblAlarmRepeat, 2)
        Me.lblAlarmRepeat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAlarmRepeat.Location = New System.Drawing.Point(3, 54)
        Me.lblAlarmRepeat.Name = "lblAlarmRepeat"
        Me.lblAlarmRepeat.Size = New System.Drawing.Size(168, 23)
        Me.lblAlarmRepeat.TabIndex = 4
        Me.lblAlarmRepeat.Text = "Repeat delay in minutes"
        Me.lblAlarmRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAlmHiEngUnits
        '
        Me.lblAlmHiEngUnits.AutoSize = True
        Me.lblAlmHiEngUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlmHiEngUnits.Location = New System.Drawing.Point(414, 82)
        Me.lblAlmHiEngUnits.Name = "lblAlmHiEngUnits"
        Me.lblAlmHiEngUnits.Size = New System.Drawing.Size(50, 26)
        Me.lblAlmHiEngUnits.TabIndex = 11
        Me.lblAlmHiEngUnits.Text = "EngUnits"
        Me.lblAlmHiEngUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeadbandHiEngUnits
        '
        Me.lblDeadbandHiEngUnits.AutoSize = True
        Me.lblDeadbandHiEngUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeadbandHiEngUnits.Location = New System.Drawing.Point(414, 108)
        Me.lblDeadbandHiEngUnits.Name = "lblDeadbandHiEngUnits"
        Me.lblDeadbandHiEngUnits.Size = New System.Drawing.Size(50, 26)
        Me.lblDeadbandHiEngUnits.TabIndex = 17
        Me.lblDeadbandHiEngUnits.Text = "EngUnits"
        Me.lblDeadbandHiEngUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeadbandLoEngUnits
        '
        Me.lblDeadbandLoEngUnits.AutoSize = True
        Me.lblDeadbandLoEngUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDeadbandLoEngUnits.Location = New System.Drawing.Point(177, 108)
        Me.lblDeadbandLoEngUnits.Name = "lblDeadbandLoEngUnits"
        Me.lblDeadbandLoEngUnits.Size = New System.Drawing.Size(50, 26)
        Me.lblDeadbandLoEngUnits.TabIndex = 14
        Me.lblDeadbandLoEngUnits.Text = "EngUnits"
        Me.lblDeadbandLoEngUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlmLoEngUnits
        '
        Me.lblAlmLoEngUnits.AutoSize = True
        Me.lblAlmLoEngUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlmLoEngUnits.Location = New System.Drawing.Point(177, 82)
        Me.lblAlmLoEngUnits.Name = "lblAlmLoEngUnits"
        Me.lblAlmLoEngUnits.Size = New System.Drawing.Size(50, 26)
        Me.lblAlmLoEngUnits.TabIndex = 8
        Me.lblAlmLoEngUnits.Text = "EngUnits"
        Me.lblAlmLoEngUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpAccumulator
        '
        Me.grpAccumulator.AutoSize = True
        Me.grpAccumulator.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpAccumulator.Controls.Add(Me.tblAccLayout)
        Me.grpAccumulator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAccumulator.Location = New System.Drawing.Point(3, 386)
        Me.grpAccumulator.Name = "grpAccumulator"
        Me.grpAccumulator.Size = New System.Drawing.Size(540, 120)
        Me.grpAccumulator.TabIndex = 3
        Me.grpAccumulator.TabStop = False
        Me.grpAccumulator.Text = "Accumulator"
        '
        'tblAccLayout
        '
        Me.tblAccLayout.AutoSize = True
        Me.tblAccLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblAccLayout.ColumnCount = 5
        Me.tblAccLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAccLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAccLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblAccLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAccLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAccLayout.Controls.Add(Me.lblAccValue, 0, 0)
        Me.tblAccLayout.Controls.Add(Me.txtAccValue, 1, 0)
        Me.tblAccLayout.Controls.Add(Me.lblAccAlarmValue, 0, 1)
        Me.tblAccLayout.Controls.Add(Me.lblAccResetValue, 3, 0)
        Me.tblAccLayout.Controls.Add(Me.txtAccResetValue, 4, 0)
        Me.tblAccLayout.Controls.Add(Me.lblAccAlarmRepeat, 3, 1)
        Me.tblAccLayout.Controls.Add(Me.chkAccResetLowCh6, 3, 3)
        Me.tblAccLayout.Controls.Add(Me.chkAccResetHiCh6, 0, 3)
        Me.tblAccLayout.Controls.Add(Me.txtAccAlarmValue, 1, 1)
        Me.tblAccLayout.Controls.Add(Me.txtAccAlmRepeat, 4, 1)
        Me.tblAccLayout.Location = New System.Drawing.Point(6, 19)
        Me.tblAccLayout.Name = "tblAccLayout"
        Me.tblAccLayout.RowCount = 4
        Me.tblAccLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAccLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblAccLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblAccLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblAccLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAccLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAccLayout.Size = New System.Drawing.Size(528, 82)
        Me.tblAccLayout.TabIndex = 0
        '
        'lblAccValue
        '
        Me.lblAccValue.AutoSize = True
        Me.lblAccValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccValue.Location = New System.Drawing.Point(3, 0)
        Me.lblAccValue.Name = "lblAccValue"
        Me.lblAccValue.Size = New System.Drawing.Size(133, 26)
        Me.lblAccValue.TabIndex = 0
        Me.lblAccValue.Text = "Current Accumulator Value"
        Me.lblAccValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccValue.Visible = False
        '
        'txtAccValue
        '
        Me.txtAccValue.Location = New System.Drawing.Point(142, 3)
        Me.txtAccValue.Name = "txtAccValue"
        Me.txtAccValue.Size = New System.Drawing.Size(100, 20)
        Me.txtAccValue.TabIndex = 1
        Me.txtAccValue.Visible = False
        '
        'lblAccAlarmValue
        '
        Me.lblAccAlarmValue.AutoSize = True
        Me.lblAccAlarmValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccAlarmValue.Location = New System.Drawing.Point(3, 26)
        Me.lblAccAlarmValue.Name = "lblAccAlarmValue"
        Me.lblAccAlarmValue.Size = New System.Drawing.Size(133, 26)
        Me.lblAccAlarmValue.TabIndex = 4
        Me.lblAccAlarmValue.Text = "Accumulator Alarm Value"
        Me.lblAccAlarmValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccAlarmValue.Visible = False
        '
        'lblAccResetValue
        '
        Me.lblAccResetValue.AutoSize = True
        Me.lblAccResetValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccResetValue.Location = New System.Drawing.Point(253, 0)
        Me.lblAccResetValue.Name = "lblAccResetValue"
        Me.lblAccResetValue.Size = New System.Drawing.Size(166, 26)
        Me.lblAccResetValue.TabIndex = 2
        Me.lblAccResetValue.Text = "Accumulator Reset Value"
        Me.lblAccResetValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccResetValue.Visible = False
        '
        'txtAccResetValue
        '
        Me.txtAccResetValue.Location = New System.Drawing.Point(425, 3)
        Me.txtAccResetValue.Name = "txtAccResetValue"
        Me.txtAccResetValue.Size = New System.Drawing.Size(100, 20)
        Me.txtAccResetValue.TabIndex = 3
        Me.txtAccResetValue.Visible = False
        '
        'lblAccAlarmRepeat
        '
        Me.lblAccAlarmRepeat.AutoSize = True
        Me.lblAccAlarmRepeat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAccAlarmRepeat.Location = New System.Drawing.Point(253, 26)
        Me.lblAccAlarmRepeat.Name = "lblAccAlarmRepeat"
        Me.lblAccAlarmRepeat.Size = New System.Drawing.Size(166, 26)
        Me.lblAccAlarmRepeat.TabIndex = 6
        Me.lblAccAlarmRepeat.Text = "Repeat Alarm frequency (minutes)"
        Me.lblAccAlarmRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccAlarmRepeat.Visible = False
        '
        'chkAccResetLowCh6
        '
        Me.chkAccResetLowCh6.AutoSize = True
        Me.tblAccLayout.SetColumnSpan(Me.chkAccResetLowCh6, 2)
        Me.chkAccResetLowCh6.Location = New System.Drawing.Point(253, 60)
        Me.chkAccResetLowCh6.Name = "chkAccResetLowCh6"
        Me.chkAccResetLowCh6.Size = New System.Drawing.Size(149, 17)
        Me.chkAccResetLowCh6.TabIndex = 9
        Me.chkAccResetLowCh6.Text = "Reset on Low Alt Channel"
        Me.chkAccResetLowCh6.UseVisualStyleBackColor = True
        Me.chkAccResetLowCh6.Visible = False
        '
        'chkAccResetHiCh6
        '
        Me.chkAccResetHiCh6.AutoSize = True
        Me.tblAccLayout.SetColumnSpan(Me.chkAccResetHiCh6, 2)
        Me.chkAccResetHiCh6.Location = New System.Drawing.Point(3, 60)
        Me.chkAccResetHiCh6.Name = "chkAccResetHiCh6"
        Me.chkAccResetHiCh6.Size = New System.Drawing.Size(151, 17)
        Me.chkAccResetHiCh6.TabIndex = 8
        Me.chkAccResetHiCh6.Text = "Reset on High Alt Channel"
        Me.chkAccResetHiCh6.UseVisualStyleBackColor = True
        Me.chkAccResetHiCh6.Visible = False
        '
        'txtAccAlarmValue
        '
        Me.txtAccAlarmValue.Location = New System.Drawing.Point(142, 29)
        Me.txtAccAlarmValue.Name = "txtAccAlarmValue"
        Me.txtAccAlarmValue.Size = New System.Drawing.Size(100, 20)
        Me.txtAccAlarmValue.TabIndex = 5
        Me.txtAccAlarmValue.Visible = False
        '
        'txtAccAlmRepeat
        '
        Me.txtAccAlmRepeat.Location = New System.Drawing.Point(425, 29)
        Me.txtAccAlmRepeat.Name = "txtAccAlmRepeat"
        Me.txtAccAlmRepeat.Size = New System.Drawing.Size(100, 20)
        Me.txtAccAlmRepeat.TabIndex = 7
        Me.txtAccAlmRepeat.Visible = False
        '
        'tblMainLayout
        '
        Me.tblMainLayout.AutoSize = True
        Me.tblMainLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblMainLayout.ColumnCount = 2
        Me.tblMainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblMainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblMainLayout.Controls.Add(Me.grpAlarm, 0, 4)
        Me.tblMainLayout.Controls.Add(Me.grpAccumulator, 0, 3)
        Me.tblMainLayout.Controls.Add(Me.grpSettingsDigital, 0, 2)
        Me.tblMainLayout.Controls.Add(Me.grpSettingsAnalog, 0, 1)
        Me.tblMainLayout.Controls.Add(Me.grpChannelSetting, 0, 0)
        Me.tblMainLayout.Controls.Add(Me.lblText, 0, 7)
        Me.tblMainLayout.Controls.Add(Me.lnkCheckEntries, 0, 9)
        Me.tblMainLayout.Controls.Add(Me.TableLayoutPanel1, 0, 10)
        Me.tblMainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMainLayout.Location = New System.Drawing.Point(0, 0)
        Me.tblMainLayout.Name = "tblMainLayout"
        Me.tblMainLayout.RowCount = 12
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.tblMainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tblMainLayout.Size = New System.Drawing.Size(719, 746)
        Me.tblMainLayout.TabIndex = 20
        '
        'lnkCheckEntries
        '
        Me.lnkCheckEntries.AutoSize = True
        Me.lnkCheckEntries.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkCheckEntries.Location = New System.Drawing.Point(3, 741)
        Me.lnkCheckEntries.Name = "lnkCheckEntries"
        Me.lnkCheckEntries.Size = New System.Drawing.Size(540, 23)
        Me.lnkCheckEntries.TabIndex = 6
        Me.lnkCheckEntries.TabStop = True
        Me.lnkCheckEntries.Text = "Validate / Check Entries"
        Me.lnkCheckEntries.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSave, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdDone, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 764)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(546, 29)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'frm_APM_ChannelConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(719, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.tblMainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_APM_ChannelConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Channel setup"
        Me.grpChannelSetting.ResumeLayout(False)
        Me.grpChannelSetting.PerformLayout()
        Me.grpSettingsAnalog.ResumeLayout(False)
        Me.grpSettingsAnalog.PerformLayout()
        Me.tblAnalogLayout.ResumeLayout(False)
        Me.tblAnalogLayout.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpSettingsDigital.ResumeLayout(False)
        Me.grpSettingsDigital.PerformLayout()
        Me.tblDigLayout.ResumeLayout(False)
        Me.tblDigLayout.PerformLayout()
        Me.grpAlarm.ResumeLayout(False)
        Me.grpAlarm.PerformLayout()
        Me.tblAlarmLayout.ResumeLayout(False)
        Me.tblAlarmLayout.PerformLayout()
        Me.grpAccumulator.ResumeLayout(False)
        Me.grpAccumulator.PerformLayout()
        Me.tblAccLayout.ResumeLayout(False)
        Me.tblAccLayout.PerformLayout()
        Me.tblMainLayout.ResumeLayout(False)
        Me.tblMainLayout.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
