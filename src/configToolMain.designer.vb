<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class configTool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(configTool))
        Me.btnTest = New System.Windows.Forms.Button()
        Me.led_RadioPower = New System.Windows.Forms.Label()
        Me.led_tx = New System.Windows.Forms.Label()
        Me.led_rx = New System.Windows.Forms.Label()
        Me.mainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.progressStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.tblLayoutLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.tblLayoutRight = New System.Windows.Forms.TableLayoutPanel()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewEventLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveEventlog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadUnitSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSerialPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMeterSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModbus = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModbusPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModbusAlarmDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChannelsSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPowerSupply = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdvanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveProfileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadProfileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadTemplateToBATCloudToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuICPSetToDefaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortUnitSelectionPreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.hlpMainHelp = New System.Windows.Forms.HelpProvider()
        Me.txtTX = New System.Windows.Forms.TextBox()
        Me.txtRX = New System.Windows.Forms.TextBox()
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgSelectFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.bwWorker = New System.ComponentModel.BackgroundWorker()
        Me.lblGlobalWarning = New System.Windows.Forms.Label()
        Me.bhPort = New UniversalConfigTool.bhCom(Me.components)
        Me.bhOrbPort = New UniversalConfigTool.bhOrb(Me.components)
        Me.mainStatusStrip.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(759, 0)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(19, 22)
        Me.btnTest.TabIndex = 10
        Me.btnTest.Text = "TestButton"
        Me.btnTest.UseVisualStyleBackColor = True
        Me.btnTest.Visible = False
        '
        'led_RadioPower
        '
        Me.led_RadioPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.led_RadioPower.BackColor = System.Drawing.Color.Black
        Me.led_RadioPower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.led_RadioPower.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_RadioPower.Location = New System.Drawing.Point(738, 557)
        Me.led_RadioPower.Name = "led_RadioPower"
        Me.led_RadioPower.Size = New System.Drawing.Size(10, 10)
        Me.led_RadioPower.TabIndex = 4
        '
        'led_tx
        '
        Me.led_tx.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.led_tx.BackColor = System.Drawing.Color.Black
        Me.led_tx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.led_tx.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_tx.Location = New System.Drawing.Point(754, 557)
        Me.led_tx.Name = "led_tx"
        Me.led_tx.Size = New System.Drawing.Size(10, 10)
        Me.led_tx.TabIndex = 5
        '
        'led_rx
        '
        Me.led_rx.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.led_rx.BackColor = System.Drawing.Color.Black
        Me.led_rx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.led_rx.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_rx.Location = New System.Drawing.Point(770, 557)
        Me.led_rx.Name = "led_rx"
        Me.led_rx.Size = New System.Drawing.Size(10, 10)
        Me.led_rx.TabIndex = 6
        '
        'mainStatusStrip
        '
        Me.mainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.progressStatus})
        Me.mainStatusStrip.Location = New System.Drawing.Point(0, 546)
        Me.mainStatusStrip.Name = "mainStatusStrip"
        Me.mainStatusStrip.Size = New System.Drawing.Size(790, 22)
        Me.mainStatusStrip.SizingGrip = False
        Me.mainStatusStrip.TabIndex = 3
        Me.mainStatusStrip.Text = "mainStatusStrip"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = False
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(340, 17)
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'progressStatus
        '
        Me.progressStatus.AutoSize = False
        Me.progressStatus.Name = "progressStatus"
        Me.progressStatus.Size = New System.Drawing.Size(200, 16)
        Me.progressStatus.Step = 5
        Me.progressStatus.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.progressStatus.Value = 2
        Me.progressStatus.Visible = False
        '
        'tblLayoutLeft
        '
        Me.tblLayoutLeft.BackColor = System.Drawing.Color.Transparent
        Me.tblLayoutLeft.ColumnCount = 1
        Me.tblLayoutLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLayoutLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblLayoutLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.tblLayoutLeft.Location = New System.Drawing.Point(0, 24)
        Me.tblLayoutLeft.Name = "tblLayoutLeft"
        Me.tblLayoutLeft.RowCount = 7
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblLayoutLeft.Size = New System.Drawing.Size(250, 522)
        Me.tblLayoutLeft.TabIndex = 1
        '
        'tblLayoutRight
        '
        Me.tblLayoutRight.BackColor = System.Drawing.Color.Transparent
        Me.tblLayoutRight.ColumnCount = 1
        Me.tblLayoutRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLayoutRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.tblLayoutRight.Location = New System.Drawing.Point(250, 24)
        Me.tblLayoutRight.Name = "tblLayoutRight"
        Me.tblLayoutRight.RowCount = 5
        Me.tblLayoutRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblLayoutRight.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutRight.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutRight.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tblLayoutRight.Size = New System.Drawing.Size(540, 522)
        Me.tblLayoutRight.TabIndex = 2
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(790, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewEventLog, Me.mnuSaveEventlog, Me.ToolStripSeparator1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuViewEventLog
        '
        Me.mnuViewEventLog.Name = "mnuViewEventLog"
        Me.mnuViewEventLog.ShortcutKeyDisplayString = ""
        Me.mnuViewEventLog.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuViewEventLog.Size = New System.Drawing.Size(242, 22)
        Me.mnuViewEventLog.Text = "&View Event Log"
        '
        'mnuSaveEventlog
        '
        Me.mnuSaveEventlog.Enabled = False
        Me.mnuSaveEventlog.Name = "mnuSaveEventlog"
        Me.mnuSaveEventlog.Size = New System.Drawing.Size(242, 22)
        Me.mnuSaveEventlog.Text = "&Save Current Setup in Event Log"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(239, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(242, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReadUnitSettings, Me.mnuSettings, Me.mnuAdvanced, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'mnuReadUnitSettings
        '
        Me.mnuReadUnitSettings.Name = "mnuReadUnitSettings"
        Me.mnuReadUnitSettings.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuReadUnitSettings.Size = New System.Drawing.Size(189, 22)
        Me.mnuReadUnitSettings.Text = "&Read Unit Settings"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSerialPort, Me.ToolStripSeparator2, Me.mnuClock, Me.mnuReportTime, Me.ToolStripSeparator5, Me.mnuMeterSetup, Me.mnuModbus, Me.mnuChannelsSetup, Me.ToolStripSeparator3, Me.mnuPowerSupply})
        Me.mnuSettings.Enabled = False
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(189, 22)
        Me.mnuSettings.Text = "Unit &Settings"
        '
        'mnuSerialPort
        '
        Me.mnuSerialPort.Name = "mnuSerialPort"
        Me.mnuSerialPort.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuSerialPort.Size = New System.Drawing.Size(247, 22)
        Me.mnuSerialPort.Text = "Serial Port / Another Unit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(244, 6)
        '
        'mnuClock
        '
        Me.mnuClock.Name = "mnuClock"
        Me.mnuClock.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuClock.Size = New System.Drawing.Size(247, 22)
        Me.mnuClock.Text = "&Controller Clock"
        '
        'mnuReportTime
        '
        Me.mnuReportTime.Name = "mnuReportTime"
        Me.mnuReportTime.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuReportTime.Size = New System.Drawing.Size(247, 22)
        Me.mnuReportTime.Text = "&Transmission Schedule"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(244, 6)
        '
        'mnuMeterSetup
        '
        Me.mnuMeterSetup.Enabled = False
        Me.mnuMeterSetup.Name = "mnuMeterSetup"
        Me.mnuMeterSetup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuMeterSetup.Size = New System.Drawing.Size(247, 22)
        Me.mnuMeterSetup.Text = "&Meter Setup"
        '
        'mnuModbus
        '
        Me.mnuModbus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModbusPort, Me.mnuModbusAlarmDelay})
        Me.mnuModbus.Enabled = False
        Me.mnuModbus.Name = "mnuModbus"
        Me.mnuModbus.Size = New System.Drawing.Size(247, 22)
        Me.mnuModbus.Text = "Modbus"
        '
        'mnuModbusPort
        '
        Me.mnuModbusPort.Name = "mnuModbusPort"
        Me.mnuModbusPort.Size = New System.Drawing.Size(156, 22)
        Me.mnuModbusPort.Text = "&Comm Settings"
        '
        'mnuModbusAlarmDelay
        '
        Me.mnuModbusAlarmDelay.Name = "mnuModbusAlarmDelay"
        Me.mnuModbusAlarmDelay.Size = New System.Drawing.Size(156, 22)
        Me.mnuModbusAlarmDelay.Text = "&Alarm Delay"
        '
        'mnuChannelsSetup
        '
        Me.mnuChannelsSetup.Enabled = False
        Me.mnuChannelsSetup.Name = "mnuChannelsSetup"
        Me.mnuChannelsSetup.Size = New System.Drawing.Size(247, 22)
        Me.mnuChannelsSetup.Text = "Channels"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'mnuPowerSupply
        '
        Me.mnuPowerSupply.Name = "mnuPowerSupply"
        Me.mnuPowerSupply.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuPowerSupply.Size = New System.Drawing.Size(247, 22)
        Me.mnuPowerSupply.Text = "&Battery Information"
        '
        'mnuAdvanced
        '
        Me.mnuAdvanced.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfileToolStripMenuItem1, Me.mnuTemplate, Me.mnuICPSetToDefaults, Me.PortUnitSelectionPreferencesToolStripMenuItem})
        Me.mnuAdvanced.Enabled = False
        Me.mnuAdvanced.Name = "mnuAdvanced"
        Me.mnuAdvanced.Size = New System.Drawing.Size(189, 22)
        Me.mnuAdvanced.Text = "&Advanced"
        '
        'ProfileToolStripMenuItem1
        '
        Me.ProfileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveProfileToolStripMenuItem1, Me.LoadProfileToolStripMenuItem1})
        Me.ProfileToolStripMenuItem1.Enabled = False
        Me.ProfileToolStripMenuItem1.Name = "ProfileToolStripMenuItem1"
        Me.ProfileToolStripMenuItem1.Size = New System.Drawing.Size(243, 22)
        Me.ProfileToolStripMenuItem1.Text = "Profile"
        Me.ProfileToolStripMenuItem1.Visible = False
        '
        'SaveProfileToolStripMenuItem1
        '
        Me.SaveProfileToolStripMenuItem1.Enabled = False
        Me.SaveProfileToolStripMenuItem1.Name = "SaveProfileToolStripMenuItem1"
        Me.SaveProfileToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveProfileToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.SaveProfileToolStripMenuItem1.Text = "&Save Profile"
        '
        'LoadProfileToolStripMenuItem1
        '
        Me.LoadProfileToolStripMenuItem1.Enabled = False
        Me.LoadProfileToolStripMenuItem1.Name = "LoadProfileToolStripMenuItem1"
        Me.LoadProfileToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LoadProfileToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.LoadProfileToolStripMenuItem1.Text = "&Load Profile"
        '
        'mnuTemplate
        '
        Me.mnuTemplate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaveTemplate, Me.mnuLoadTemplate, Me.UploadTemplateToBATCloudToolStripMenuItem})
        Me.mnuTemplate.Enabled = False
        Me.mnuTemplate.Name = "mnuTemplate"
        Me.mnuTemplate.Size = New System.Drawing.Size(243, 22)
        Me.mnuTemplate.Text = "Template"
        '
        'mnuSaveTemplate
        '
        Me.mnuSaveTemplate.Enabled = False
        Me.mnuSaveTemplate.Name = "mnuSaveTemplate"
        Me.mnuSaveTemplate.Size = New System.Drawing.Size(239, 22)
        Me.mnuSaveTemplate.Text = "Save to Template"
        '
        'mnuLoadTemplate
        '
        Me.mnuLoadTemplate.Enabled = False
        Me.mnuLoadTemplate.Name = "mnuLoadTemplate"
        Me.mnuLoadTemplate.Size = New System.Drawing.Size(239, 22)
        Me.mnuLoadTemplate.Text = "Load from Template"
        '
        'UploadTemplateToBATCloudToolStripMenuItem
        '
        Me.UploadTemplateToBATCloudToolStripMenuItem.Name = "UploadTemplateToBATCloudToolStripMenuItem"
        Me.UploadTemplateToBATCloudToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.UploadTemplateToBATCloudToolStripMenuItem.Text = "Upload Template to BAT Cloud"
        '
        'mnuICPSetToDefaults
        '
        Me.mnuICPSetToDefaults.Enabled = False
        Me.mnuICPSetToDefaults.Name = "mnuICPSetToDefaults"
        Me.mnuICPSetToDefaults.Size = New System.Drawing.Size(243, 22)
        Me.mnuICPSetToDefaults.Text = "Return unit to defaults"
        '
        'PortUnitSelectionPreferencesToolStripMenuItem
        '
        Me.PortUnitSelectionPreferencesToolStripMenuItem.Name = "PortUnitSelectionPreferencesToolStripMenuItem"
        Me.PortUnitSelectionPreferencesToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.PortUnitSelectionPreferencesToolStripMenuItem.Text = "Port/Baud Selection Preferences"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ToolStripMenuItem1, Me.toolStripSeparator7, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.ToolStripMenuItem1.Text = "New Features"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(155, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'txtTX
        '
        Me.txtTX.Enabled = False
        Me.txtTX.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTX.Location = New System.Drawing.Point(391, 4)
        Me.txtTX.Name = "txtTX"
        Me.txtTX.Size = New System.Drawing.Size(69, 18)
        Me.txtTX.TabIndex = 8
        Me.txtTX.Visible = False
        '
        'txtRX
        '
        Me.txtRX.Enabled = False
        Me.txtRX.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRX.Location = New System.Drawing.Point(466, 4)
        Me.txtRX.Name = "txtRX"
        Me.txtRX.Size = New System.Drawing.Size(287, 18)
        Me.txtRX.TabIndex = 9
        Me.txtRX.Visible = False
        '
        'tmrMain
        '
        Me.tmrMain.Interval = 30000
        '
        'dlgFileOpen
        '
        Me.dlgFileOpen.FileName = "OpenFileDialog1"
        '
        'dlgSelectFolder
        '
        Me.dlgSelectFolder.Description = "Please specify a location where the log files should be saved. You can change it" & _
            " later under Tools | Advanced Settings."
        '
        'bwWorker
        '
        Me.bwWorker.WorkerReportsProgress = True
        Me.bwWorker.WorkerSupportsCancellation = True
        '
        'lblGlobalWarning
        '
        Me.lblGlobalWarning.BackColor = System.Drawing.Color.Red
        Me.lblGlobalWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalWarning.Location = New System.Drawing.Point(338, 0)
        Me.lblGlobalWarning.Name = "lblGlobalWarning"
        Me.lblGlobalWarning.Size = New System.Drawing.Size(415, 21)
        Me.lblGlobalWarning.TabIndex = 7
        Me.lblGlobalWarning.Text = "Global Warning"
        Me.lblGlobalWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bhPort
        '
        Me.bhPort.Awake = False
        Me.bhPort.baudRate = 9600
        Me.bhPort.CommPort = "COM1"
        Me.bhPort.isOrbserial = False
        Me.bhPort.isSerial = True
        Me.bhPort.isUSB = False
        Me.bhPort.portOpen = False
        Me.bhPort.serialCommsType = "serial"
        '
        'bhOrbPort
        '
        Me.bhOrbPort.Awake = False
        Me.bhOrbPort.baudRate = 4800
        Me.bhOrbPort.CommPort = "COM1"
        Me.bhOrbPort.headerStyle = UniversalConfigTool.unitTypes.calibrationHeaders.useAscii
        Me.bhOrbPort.portOpen = False
        '
        'configTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.BackgroundImage = My.Resources.Resources.bullhorn
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(790, 568)
        Me.Controls.Add(Me.lblGlobalWarning)
        Me.Controls.Add(Me.txtRX)
        Me.Controls.Add(Me.txtTX)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.tblLayoutRight)
        Me.Controls.Add(Me.tblLayoutLeft)
        Me.Controls.Add(Me.led_rx)
        Me.Controls.Add(Me.led_tx)
        Me.Controls.Add(Me.led_RadioPower)
        Me.Controls.Add(Me.mainStatusStrip)
        Me.Controls.Add(Me.mnuMain)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "configTool"
        Me.hlpMainHelp.SetShowHelp(Me, False)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration Tool"
        Me.mainStatusStrip.ResumeLayout(False)
        Me.mainStatusStrip.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents led_RadioPower As System.Windows.Forms.Label
    Friend WithEvents led_tx As System.Windows.Forms.Label
    Friend WithEvents led_rx As System.Windows.Forms.Label
    Friend WithEvents mainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents progressStatus As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tblLayoutLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblLayoutRight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents hlpMainHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents txtTX As System.Windows.Forms.TextBox
    Friend WithEvents txtRX As System.Windows.Forms.TextBox
    Public WithEvents bhPort As UniversalConfigTool.bhCom
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReadUnitSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMeterSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModbus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModbusPort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChannelsSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPowerSupply As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdvanced As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveProfileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadProfileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSerialPort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveEventlog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewEventLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuModbusAlarmDelay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents mnuTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dlgSelectFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents bhOrbPort As UniversalConfigTool.bhOrb
    Friend WithEvents bwWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblGlobalWarning As System.Windows.Forms.Label
    Friend WithEvents mnuICPSetToDefaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortUnitSelectionPreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadTemplateToBATCloudToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
