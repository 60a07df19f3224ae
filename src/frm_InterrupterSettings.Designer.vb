<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_InterrupterSettings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_InterrupterSettings))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTimeZoneDescription = New System.Windows.Forms.Label()
        Me.btnIntStartStop = New System.Windows.Forms.Button()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.nmInterrupterProgram = New System.Windows.Forms.NumericUpDown()
        Me.nmIntAHStart = New System.Windows.Forms.NumericUpDown()
        Me.chkAHmode = New System.Windows.Forms.CheckBox()
        Me.nmIntVerifyChannel = New System.Windows.Forms.NumericUpDown()
        Me.lblAHModeDesc = New System.Windows.Forms.Label()
        Me.lblInterruptionStatusDesc = New System.Windows.Forms.Label()
        Me.lblIntAnaChannelDesc = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nmIntAHStop = New System.Windows.Forms.NumericUpDown()
        Me.lblInterrupterStatusDescription = New System.Windows.Forms.Label()
        Me.txtIntCheckTime = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.picMMPower = New System.Windows.Forms.PictureBox()
        Me.lblProgramDesc = New System.Windows.Forms.Label()
        Me.btnIntverifyNow = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDay = New System.Windows.Forms.Label()
        Me.nmIOXIntProgram = New System.Windows.Forms.NumericUpDown()
        Me.chkIOXAna1 = New System.Windows.Forms.CheckBox()
        Me.lblIOX1Desc = New System.Windows.Forms.Label()
        Me.lblInstantOff1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nmIOXHour = New System.Windows.Forms.NumericUpDown()
        Me.lblIOX2Desc = New System.Windows.Forms.Label()
        Me.lblIOX3Desc = New System.Windows.Forms.Label()
        Me.lblIOX4Desc = New System.Windows.Forms.Label()
        Me.lblInstantOff2 = New System.Windows.Forms.Label()
        Me.lblInstantOff3 = New System.Windows.Forms.Label()
        Me.lblInstantOff4 = New System.Windows.Forms.Label()
        Me.chkIOXAna2 = New System.Windows.Forms.CheckBox()
        Me.chkIOXAna3 = New System.Windows.Forms.CheckBox()
        Me.chkIOXAna4 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nmIOXDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnStartIOX = New System.Windows.Forms.Button()
        Me.lblIOXHour = New System.Windows.Forms.Label()
        Me.cmbIOXSchedule = New System.Windows.Forms.ComboBox()
        Me.nmIOXDay = New System.Windows.Forms.NumericUpDown()
        Me.nmIOXMinute = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNormallyOpenRelay = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tmrUpdateValues = New System.Windows.Forms.Timer(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.suggester = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnApply = New System.Windows.Forms.Button()
        Me.thisToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblText = New System.Windows.Forms.Label()
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nmInterrupterProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIntAHStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIntVerifyChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIntAHStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMMPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nmIOXIntProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIOXHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIOXDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIOXDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmIOXMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblTimeZoneDescription, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.btnIntStartStop, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPower, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nmInterrupterProgram, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.nmIntAHStart, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.chkAHmode, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.nmIntVerifyChannel, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAHModeDesc, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInterruptionStatusDesc, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIntAnaChannelDesc, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.nmIntAHStop, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInterrupterStatusDescription, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtIntCheckTime, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.picMMPower, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgramDesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnIntverifyNow, 2, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 15
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(179, 266)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblTimeZoneDescription
        '
        Me.lblTimeZoneDescription.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTimeZoneDescription, 3)
        Me.lblTimeZoneDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTimeZoneDescription.Location = New System.Drawing.Point(3, 181)
        Me.lblTimeZoneDescription.Name = "lblTimeZoneDescription"
        Me.lblTimeZoneDescription.Size = New System.Drawing.Size(173, 23)
        Me.lblTimeZoneDescription.TabIndex = 7
        Me.lblTimeZoneDescription.Text = "Time Zone Description"
        Me.lblTimeZoneDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnIntStartStop
        '
        Me.btnIntStartStop.BackColor = System.Drawing.Color.Transparent
        Me.btnIntStartStop.BackgroundImage = My.Resources.Resources.bulletgray1
        Me.btnIntStartStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIntStartStop.Location = New System.Drawing.Point(153, 28)
        Me.btnIntStartStop.Name = "btnIntStartStop"
        Me.btnIntStartStop.Size = New System.Drawing.Size(23, 23)
        Me.btnIntStartStop.TabIndex = 11
        Me.thisToolTip.SetToolTip(Me.btnIntStartStop, "Start/Stop interruption")
        Me.btnIntStartStop.UseVisualStyleBackColor = False
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPower.Location = New System.Drawing.Point(3, 0)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(102, 20)
        Me.lblPower.TabIndex = 0
        Me.lblPower.Text = "Interrupter Power"
        Me.lblPower.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nmInterrupterProgram
        '
        Me.nmInterrupterProgram.Location = New System.Drawing.Point(111, 28)
        Me.nmInterrupterProgram.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nmInterrupterProgram.Name = "nmInterrupterProgram"
        Me.nmInterrupterProgram.Size = New System.Drawing.Size(36, 20)
        Me.nmInterrupterProgram.TabIndex = 10
        Me.nmInterrupterProgram.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nmIntAHStart
        '
        Me.nmIntAHStart.Location = New System.Drawing.Point(111, 132)
        Me.nmIntAHStart.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nmIntAHStart.Name = "nmIntAHStart"
        Me.nmIntAHStart.Size = New System.Drawing.Size(36, 20)
        Me.nmIntAHStart.TabIndex = 15
        '
        'chkAHmode
        '
        Me.chkAHmode.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkAHmode, 2)
        Me.chkAHmode.Location = New System.Drawing.Point(111, 109)
        Me.chkAHmode.Name = "chkAHmode"
        Me.chkAHmode.Size = New System.Drawing.Size(59, 17)
        Me.chkAHmode.TabIndex = 14
        Me.chkAHmode.Text = "Enable"
        Me.chkAHmode.UseVisualStyleBackColor = True
        '
        'nmIntVerifyChannel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.nmIntVerifyChannel, 2)
        Me.nmIntVerifyChannel.Location = New System.Drawing.Point(111, 212)
        Me.nmIntVerifyChannel.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nmIntVerifyChannel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmIntVerifyChannel.Name = "nmIntVerifyChannel"
        Me.nmIntVerifyChannel.Size = New System.Drawing.Size(36, 20)
        Me.nmIntVerifyChannel.TabIndex = 17
        Me.nmIntVerifyChannel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblAHModeDesc
        '
        Me.lblAHModeDesc.AutoSize = True
        Me.lblAHModeDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAHModeDesc.Location = New System.Drawing.Point(3, 106)
        Me.lblAHModeDesc.Name = "lblAHModeDesc"
        Me.lblAHModeDesc.Size = New System.Drawing.Size(102, 23)
        Me.lblAHModeDesc.TabIndex = 4
        Me.lblAHModeDesc.Text = "Daily Mode"
        Me.lblAHModeDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInterruptionStatusDesc
        '
        Me.lblInterruptionStatusDesc.AutoSize = True
        Me.lblInterruptionStatusDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInterruptionStatusDesc.Location = New System.Drawing.Point(3, 59)
        Me.lblInterruptionStatusDesc.Name = "lblInterruptionStatusDesc"
        Me.lblInterruptionStatusDesc.Size = New System.Drawing.Size(102, 29)
        Me.lblInterruptionStatusDesc.TabIndex = 2
        Me.lblInterruptionStatusDesc.Text = "Interruption Status"
        Me.lblInterruptionStatusDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIntAnaChannelDesc
        '
        Me.lblIntAnaChannelDesc.AutoSize = True
        Me.lblIntAnaChannelDesc.Location = New System.Drawing.Point(3, 209)
        Me.lblIntAnaChannelDesc.Name = "lblIntAnaChannelDesc"
        Me.lblIntAnaChannelDesc.Size = New System.Drawing.Size(97, 26)
        Me.lblIntAnaChannelDesc.TabIndex = 8
        Me.lblIntAnaChannelDesc.Text = "Analog Channel for" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Interruption verify"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 26)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Resume at"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 26)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Suspend At"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nmIntAHStop
        '
        Me.nmIntAHStop.Location = New System.Drawing.Point(111, 158)
        Me.nmIntAHStop.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nmIntAHStop.Name = "nmIntAHStop"
        Me.nmIntAHStop.Size = New System.Drawing.Size(36, 20)
        Me.nmIntAHStop.TabIndex = 16
        '
        'lblInterrupterStatusDescription
        '
        Me.lblInterrupterStatusDescription.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblInterrupterStatusDescription, 3)
        Me.lblInterrupterStatusDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInterrupterStatusDescription.Location = New System.Drawing.Point(3, 88)
        Me.lblInterrupterStatusDescription.Name = "lblInterrupterStatusDescription"
        Me.lblInterrupterStatusDescription.Size = New System.Drawing.Size(173, 13)
        Me.lblInterrupterStatusDescription.TabIndex = 3
        Me.lblInterrupterStatusDescription.Text = "Status Description"
        Me.lblInterrupterStatusDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtIntCheckTime
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtIntCheckTime, 2)
        Me.txtIntCheckTime.Location = New System.Drawing.Point(111, 243)
        Me.txtIntCheckTime.Name = "txtIntCheckTime"
        Me.txtIntCheckTime.Size = New System.Drawing.Size(46, 20)
        Me.txtIntCheckTime.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 26)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Interruption" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "check interval (min)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picMMPower
        '
        Me.picMMPower.Image = My.Resources.Resources.bulletgreen1
        Me.picMMPower.Location = New System.Drawing.Point(111, 3)
        Me.picMMPower.Name = "picMMPower"
        Me.picMMPower.Size = New System.Drawing.Size(14, 14)
        Me.picMMPower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMMPower.TabIndex = 17
        Me.picMMPower.TabStop = False
        '
        'lblProgramDesc
        '
        Me.lblProgramDesc.AutoSize = True
        Me.lblProgramDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProgramDesc.Location = New System.Drawing.Point(3, 25)
        Me.lblProgramDesc.Name = "lblProgramDesc"
        Me.lblProgramDesc.Size = New System.Drawing.Size(102, 29)
        Me.lblProgramDesc.TabIndex = 1
        Me.lblProgramDesc.Text = "Interruption Program"
        Me.lblProgramDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnIntverifyNow
        '
        Me.btnIntverifyNow.BackColor = System.Drawing.Color.Transparent
        Me.btnIntverifyNow.BackgroundImage = My.Resources.Resources.sync
        Me.btnIntverifyNow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIntverifyNow.Location = New System.Drawing.Point(153, 62)
        Me.btnIntverifyNow.Name = "btnIntverifyNow"
        Me.btnIntverifyNow.Size = New System.Drawing.Size(23, 23)
        Me.btnIntverifyNow.TabIndex = 13
        Me.thisToolTip.SetToolTip(Me.btnIntverifyNow, "Request an update")
        Me.btnIntverifyNow.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lblDay, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.nmIOXIntProgram, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.chkIOXAna1, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblIOX1Desc, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInstantOff1, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.nmIOXHour, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblIOX2Desc, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblIOX3Desc, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.lblIOX4Desc, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInstantOff2, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInstantOff3, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInstantOff4, 1, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.chkIOXAna2, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.chkIOXAna3, 2, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.chkIOXAna4, 2, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.nmIOXDelay, 1, 14)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnStartIOX, 0, 15)
        Me.TableLayoutPanel2.Controls.Add(Me.lblIOXHour, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbIOXSchedule, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nmIOXDay, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.nmIOXMinute, 2, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 21)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 16
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(266, 284)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lblDay
        '
        Me.lblDay.AutoSize = True
        Me.lblDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDay.Location = New System.Drawing.Point(3, 27)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(133, 26)
        Me.lblDay.TabIndex = 1
        Me.lblDay.Text = "Day"
        Me.lblDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nmIOXIntProgram
        '
        Me.nmIOXIntProgram.Location = New System.Drawing.Point(142, 87)
        Me.nmIOXIntProgram.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nmIOXIntProgram.Name = "nmIOXIntProgram"
        Me.nmIOXIntProgram.Size = New System.Drawing.Size(36, 20)
        Me.nmIOXIntProgram.TabIndex = 14
        Me.nmIOXIntProgram.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkIOXAna1
        '
        Me.chkIOXAna1.AutoSize = True
        Me.chkIOXAna1.Location = New System.Drawing.Point(192, 118)
        Me.chkIOXAna1.Name = "chkIOXAna1"
        Me.chkIOXAna1.Size = New System.Drawing.Size(59, 17)
        Me.chkIOXAna1.TabIndex = 16
        Me.chkIOXAna1.Text = "Enable"
        Me.chkIOXAna1.UseVisualStyleBackColor = True
        '
        'lblIOX1Desc
        '
        Me.lblIOX1Desc.AutoSize = True
        Me.lblIOX1Desc.Location = New System.Drawing.Point(3, 115)
        Me.lblIOX1Desc.Name = "lblIOX1Desc"
        Me.lblIOX1Desc.Size = New System.Drawing.Size(65, 13)
        Me.lblIOX1Desc.TabIndex = 4
        Me.lblIOX1Desc.Text = "Instant Off 1"
        Me.lblIOX1Desc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstantOff1
        '
        Me.lblInstantOff1.AutoSize = True
        Me.lblInstantOff1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInstantOff1.Location = New System.Drawing.Point(142, 115)
        Me.lblInstantOff1.Name = "lblInstantOff1"
        Me.lblInstantOff1.Size = New System.Drawing.Size(44, 23)
        Me.lblInstantOff1.TabIndex = 15
        Me.lblInstantOff1.Text = "[*]"
        Me.lblInstantOff1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 26)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Interruption Program" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to use for Instant Off"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nmIOXHour
        '
        Me.nmIOXHour.Location = New System.Drawing.Point(142, 56)
        Me.nmIOXHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nmIOXHour.Name = "nmIOXHour"
        Me.nmIOXHour.Size = New System.Drawing.Size(36, 20)
        Me.nmIOXHour.TabIndex = 12
        '
        'lblIOX2Desc
        '
        Me.lblIOX2Desc.AutoSize = True
        Me.lblIOX2Desc.Location = New System.Drawing.Point(3, 143)
        Me.lblIOX2Desc.Name = "lblIOX2Desc"
        Me.lblIOX2Desc.Size = New System.Drawing.Size(65, 13)
        Me.lblIOX2Desc.TabIndex = 5
        Me.lblIOX2Desc.Text = "Instant Off 2"
        Me.lblIOX2Desc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIOX3Desc
        '
        Me.lblIOX3Desc.AutoSize = True
        Me.lblIOX3Desc.Location = New System.Drawing.Point(3, 171)
        Me.lblIOX3Desc.Name = "lblIOX3Desc"
        Me.lblIOX3Desc.Size = New System.Drawing.Size(65, 13)
        Me.lblIOX3Desc.TabIndex = 6
        Me.lblIOX3Desc.Text = "Instant Off 3"
        Me.lblIOX3Desc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIOX4Desc
        '
        Me.lblIOX4Desc.AutoSize = True
        Me.lblIOX4Desc.Location = New System.Drawing.Point(3, 199)
        Me.lblIOX4Desc.Name = "lblIOX4Desc"
        Me.lblIOX4Desc.Size = New System.Drawing.Size(65, 13)
        Me.lblIOX4Desc.TabIndex = 7
        Me.lblIOX4Desc.Text = "Instant Off 4"
        Me.lblIOX4Desc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstantOff2
        '
        Me.lblInstantOff2.AutoSize = True
        Me.lblInstantOff2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInstantOff2.Location = New System.Drawing.Point(142, 143)
        Me.lblInstantOff2.Name = "lblInstantOff2"
        Me.lblInstantOff2.Size = New System.Drawing.Size(44, 23)
        Me.lblInstantOff2.TabIndex = 17
        Me.lblInstantOff2.Text = "[*]"
        Me.lblInstantOff2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstantOff3
        '
        Me.lblInstantOff3.AutoSize = True
        Me.lblInstantOff3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInstantOff3.Location = New System.Drawing.Point(142, 171)
        Me.lblInstantOff3.Name = "lblInstantOff3"
        Me.lblInstantOff3.Size = New System.Drawing.Size(44, 23)
        Me.lblInstantOff3.TabIndex = 19
        Me.lblInstantOff3.Text = "[*]"
        Me.lblInstantOff3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstantOff4
        '
        Me.lblInstantOff4.AutoSize = True
        Me.lblInstantOff4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInstantOff4.Location = New System.Drawing.Point(142, 199)
        Me.lblInstantOff4.Name = "lblInstantOff4"
        Me.lblInstantOff4.Size = New System.Drawing.Size(44, 23)
        Me.lblInstantOff4.TabIndex = 21
        Me.lblInstantOff4.Text = "[*]"
        Me.lblInstantOff4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIOXAna2
        '
        Me.chkIOXAna2.AutoSize = True
        Me.chkIOXAna2.Location = New System.Drawing.Point(192, 146)
        Me.chkIOXAna2.Name = "chkIOXAna2"
        Me.chkIOXAna2.Size = New System.Drawing.Size(59, 17)
        Me.chkIOXAna2.TabIndex = 18
        Me.chkIOXAna2.Text = "Enable"
        Me.chkIOXAna2.UseVisualStyleBackColor = True
        '
        'chkIOXAna3
        '
        Me.chkIOXAna3.AutoSize = True
        Me.chkIOXAna3.Location = New System.Drawing.Point(192, 174)
        Me.chkIOXAna3.Name = "chkIOXAna3"
        Me.chkIOXAna3.Size = New System.Drawing.Size(59, 17)
        Me.chkIOXAna3.TabIndex = 20
        Me.chkIOXAna3.Text = "Enable"
        Me.chkIOXAna3.UseVisualStyleBackColor = True
        '
        'chkIOXAna4
        '
        Me.chkIOXAna4.AutoSize = True
        Me.chkIOXAna4.Location = New System.Drawing.Point(192, 202)
        Me.chkIOXAna4.Name = "chkIOXAna4"
        Me.chkIOXAna4.Size = New System.Drawing.Size(59, 17)
        Me.chkIOXAna4.TabIndex = 22
        Me.chkIOXAna4.Text = "Enable"
        Me.chkIOXAna4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 227)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 26)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Delay (ms)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nmIOXDelay
        '
        Me.nmIOXDelay.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nmIOXDelay.Location = New System.Drawing.Point(142, 230)
        Me.nmIOXDelay.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nmIOXDelay.Name = "nmIOXDelay"
        Me.nmIOXDelay.Size = New System.Drawing.Size(44, 20)
        Me.nmIOXDelay.TabIndex = 23
        Me.nmIOXDelay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 27)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Instant Off Schedule"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStartIOX
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnStartIOX, 3)
        Me.btnStartIOX.Location = New System.Drawing.Point(3, 256)
        Me.btnStartIOX.Name = "btnStartIOX"
        Me.btnStartIOX.Size = New System.Drawing.Size(134, 25)
        Me.btnStartIOX.TabIndex = 9
        Me.btnStartIOX.Text = "Request Instant Off"
        Me.btnStartIOX.UseVisualStyleBackColor = True
        '
        'lblIOXHour
        '
        Me.lblIOXHour.AutoSize = True
        Me.lblIOXHour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIOXHour.Location = New System.Drawing.Point(3, 53)
        Me.lblIOXHour.Name = "lblIOXHour"
        Me.lblIOXHour.Size = New System.Drawing.Size(133, 26)
        Me.lblIOXHour.TabIndex = 2
        Me.lblIOXHour.Text = "At this time in Universal TC"
        Me.lblIOXHour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbIOXSchedule
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbIOXSchedule, 2)
        Me.cmbIOXSchedule.FormattingEnabled = True
        Me.cmbIOXSchedule.Location = New System.Drawing.Point(142, 3)
        Me.cmbIOXSchedule.Name = "cmbIOXSchedule"
        Me.cmbIOXSchedule.Size = New System.Drawing.Size(121, 21)
        Me.cmbIOXSchedule.TabIndex = 10
        '
        'nmIOXDay
        '
        Me.nmIOXDay.Location = New System.Drawing.Point(142, 30)
        Me.nmIOXDay.Maximum = New Decimal(New Integer() {28, 0, 0, 0})
        Me.nmIOXDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmIOXDay.Name = "nmIOXDay"
        Me.nmIOXDay.Size = New System.Drawing.Size(36, 20)
        Me.nmIOXDay.TabIndex = 11
        Me.nmIOXDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nmIOXMinute
        '
        Me.nmIOXMinute.Increment = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nmIOXMinute.Location = New System.Drawing.Point(192, 56)
        Me.nmIOXMinute.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nmIOXMinute.Name = "nmIOXMinute"
        Me.nmIOXMinute.Size = New System.Drawing.Size(36, 20)
        Me.nmIOXMinute.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.chkNormallyOpenRelay)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(213, 321)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Interruption"
        '
        'chkNormallyOpenRelay
        '
        Me.chkNormallyOpenRelay.AutoSize = True
        Me.chkNormallyOpenRelay.Location = New System.Drawing.Point(19, 291)
        Me.chkNormallyOpenRelay.Name = "chkNormallyOpenRelay"
        Me.chkNormallyOpenRelay.Size = New System.Drawing.Size(143, 17)
        Me.chkNormallyOpenRelay.TabIndex = 0
        Me.chkNormallyOpenRelay.Text = "Normally open switch set"
        Me.thisToolTip.SetToolTip(Me.chkNormallyOpenRelay, "Interrupter was programmed to use a normally open interruption switch")
        Me.chkNormallyOpenRelay.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Location = New System.Drawing.Point(244, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 312)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Instant Off"
        '
        'tmrUpdateValues
        '
        Me.tmrUpdateValues.Enabled = True
        Me.tmrUpdateValues.Interval = 30000
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(15, 360)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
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
        Me.btnApply.Location = New System.Drawing.Point(469, 357)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 4
        Me.btnApply.Text = "Apply"
        Me.thisToolTip.SetToolTip(Me.btnApply, "Apply settings")
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 336)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(547, 18)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'frm_InterrupterSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(562, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_InterrupterSettings"
        Me.Text = "Interruption"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nmInterrupterProgram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIntAHStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIntVerifyChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIntAHStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMMPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nmIOXIntProgram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIOXHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIOXDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIOXDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmIOXMinute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblProgramDesc As System.Windows.Forms.Label
    Friend WithEvents lblAHModeDesc As System.Windows.Forms.Label
    Friend WithEvents lblInterruptionStatusDesc As System.Windows.Forms.Label
    Friend WithEvents lblIntAnaChannelDesc As System.Windows.Forms.Label
    Friend WithEvents nmIntVerifyChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkIOXAna1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblIOX1Desc As System.Windows.Forms.Label
    Friend WithEvents lblInstantOff1 As System.Windows.Forms.Label
    Friend WithEvents lblIOX2Desc As System.Windows.Forms.Label
    Friend WithEvents lblIOX3Desc As System.Windows.Forms.Label
    Friend WithEvents lblIOX4Desc As System.Windows.Forms.Label
    Friend WithEvents lblInstantOff2 As System.Windows.Forms.Label
    Friend WithEvents lblInstantOff3 As System.Windows.Forms.Label
    Friend WithEvents lblInstantOff4 As System.Windows.Forms.Label
    Friend WithEvents nmInterrupterProgram As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmIntAHStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAHmode As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nmIntAHStop As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblInterrupterStatusDescription As System.Windows.Forms.Label
    Friend WithEvents chkIOXAna2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIOXAna3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIOXAna4 As System.Windows.Forms.CheckBox
    Friend WithEvents btnStartIOX As System.Windows.Forms.Button
    Friend WithEvents nmIOXIntProgram As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nmIOXDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tmrUpdateValues As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIntCheckTime As System.Windows.Forms.TextBox
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents suggester As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents thisToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents picMMPower As System.Windows.Forms.PictureBox
    Friend WithEvents btnIntStartStop As System.Windows.Forms.Button
    Friend WithEvents lblTimeZoneDescription As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnIntverifyNow As System.Windows.Forms.Button
    Friend WithEvents nmIOXHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIOXHour As System.Windows.Forms.Label
    Friend WithEvents cmbIOXSchedule As System.Windows.Forms.ComboBox
    Friend WithEvents lblDay As System.Windows.Forms.Label
    Friend WithEvents nmIOXDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmIOXMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkNormallyOpenRelay As System.Windows.Forms.CheckBox
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
End Class
