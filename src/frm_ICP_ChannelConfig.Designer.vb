Partial Class frm_ICP_ChannelConfig
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ICP_ChannelConfig))
        Me.tblLayoutChannelA1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.tblLoDO2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rbAnaLoD2Hi = New System.Windows.Forms.RadioButton()
        Me.rbAnaLoD2Lo = New System.Windows.Forms.RadioButton()
        Me.rbAnaLoD2None = New System.Windows.Forms.RadioButton()
        Me.tblLoDO1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rbAnaLoD1Hi = New System.Windows.Forms.RadioButton()
        Me.rbAnaLoD1Lo = New System.Windows.Forms.RadioButton()
        Me.rbAnaLoD1None = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtScaledRead = New System.Windows.Forms.TextBox()
        Me.txtRawRead = New System.Windows.Forms.TextBox()
        Me.txtAnaHiAlarm = New System.Windows.Forms.TextBox()
        Me.txtAnaLoAlarm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAnaFilter = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbVoltageCard = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.tblHiDO1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.rbAnaHiD1Hi = New System.Windows.Forms.RadioButton()
        Me.rbAnaHiD1Lo = New System.Windows.Forms.RadioButton()
        Me.rbAnaHiD1None = New System.Windows.Forms.RadioButton()
        Me.tblHiDO2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rbAnaHiD2Hi = New System.Windows.Forms.RadioButton()
        Me.rbAnaHiD2Lo = New System.Windows.Forms.RadioButton()
        Me.rbAnaHiD2None = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAnaPersistence = New System.Windows.Forms.TextBox()
        Me.txtAnaCheckTime = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDigPersistence = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAl = New System.Windows.Forms.Label()
        Me.chkDigAlarm1 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkDigAlarm2 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkDigAlarm3 = New System.Windows.Forms.CheckBox()
        Me.chkDigAlarm4 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbDig1Lo = New System.Windows.Forms.RadioButton()
        Me.rbDig1Hi = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbDig2Lo = New System.Windows.Forms.RadioButton()
        Me.rbDig2Hi = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbDig3Lo = New System.Windows.Forms.RadioButton()
        Me.rbDig3Hi = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rbDig4Lo = New System.Windows.Forms.RadioButton()
        Me.rbDig4Hi = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkDigAlarm5 = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rbDig5Lo = New System.Windows.Forms.RadioButton()
        Me.rbDig5Hi = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lnkCounter1 = New System.Windows.Forms.LinkLabel()
        Me.lnkCounter2 = New System.Windows.Forms.LinkLabel()
        Me.lnkCounter3 = New System.Windows.Forms.LinkLabel()
        Me.txtDigVal1 = New System.Windows.Forms.Label()
        Me.txtDigVal2 = New System.Windows.Forms.Label()
        Me.txtDigVal3 = New System.Windows.Forms.Label()
        Me.txtDigVal4 = New System.Windows.Forms.Label()
        Me.txtDigVal5 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtAlarmACC1 = New System.Windows.Forms.TextBox()
        Me.txtAlarmACC2 = New System.Windows.Forms.TextBox()
        Me.txtAlarmACC3 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nmAnaChan = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAnaOut = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tmrUpdateValues = New System.Windows.Forms.Timer(Me.components)
        Me.btnMOD = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.suggester = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnApply = New System.Windows.Forms.Button()
        Me.thisToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblText = New System.Windows.Forms.Label()
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.btnCheckInputs = New System.Windows.Forms.Button()
        Me.tblLayoutChannelA1.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tblLoDO2.SuspendLayout()
        Me.tblLoDO1.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.tblHiDO1.SuspendLayout()
        Me.tblHiDO2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nmAnaChan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblLayoutChannelA1
        '
        Me.tblLayoutChannelA1.AutoSize = True
        Me.tblLayoutChannelA1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblLayoutChannelA1.ColumnCount = 4
        Me.tblLayoutChannelA1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLayoutChannelA1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLayoutChannelA1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLayoutChannelA1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLayoutChannelA1.Controls.Add(Me.TableLayoutPanel11, 0, 1)
        Me.tblLayoutChannelA1.Controls.Add(Me.Label30, 2, 3)
        Me.tblLayoutChannelA1.Controls.Add(Me.TableLayoutPanel12, 1, 1)
        Me.tblLayoutChannelA1.Controls.Add(Me.Label29, 0, 3)
        Me.tblLayoutChannelA1.Controls.Add(Me.txtScaledRead, 3, 3)
        Me.tblLayoutChannelA1.Controls.Add(Me.txtRawRead, 1, 3)
        Me.tblLayoutChannelA1.Controls.Add(Me.txtAnaHiAlarm, 3, 0)
        Me.tblLayoutChannelA1.Controls.Add(Me.txtAnaLoAlarm, 1, 0)
        Me.tblLayoutChannelA1.Controls.Add(Me.Label3, 0, 0)
        Me.tblLayoutChannelA1.Controls.Add(Me.Label2, 2, 0)
        Me.tblLayoutChannelA1.Controls.Add(Me.Label4, 0, 2)
        Me.tblLayoutChannelA1.Controls.Add(Me.txtAnaFilter, 1, 2)
        Me.tblLayoutChannelA1.Controls.Add(Me.Label9, 2, 2)
        Me.tblLayoutChannelA1.Controls.Add(Me.cmbVoltageCard, 3, 2)
        Me.tblLayoutChannelA1.Controls.Add(Me.TableLayoutPanel13, 2, 1)
        Me.tblLayoutChannelA1.Controls.Add(Me.TableLayoutPanel14, 3, 1)
        Me.tblLayoutChannelA1.Location = New System.Drawing.Point(22, 64)
        Me.tblLayoutChannelA1.Name = "tblLayoutChannelA1"
        Me.tblLayoutChannelA1.RowCount = 4
        Me.tblLayoutChannelA1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblLayoutChannelA1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutChannelA1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblLayoutChannelA1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblLayoutChannelA1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblLayoutChannelA1.Size = New System.Drawing.Size(349, 175)
        Me.tblLayoutChannelA1.TabIndex = 1
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label34, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label35, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Label36, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(16, 33)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 4
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(46, 83)
        Me.TableLayoutPanel11.TabIndex = 22
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label34.Location = New System.Drawing.Point(10, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(33, 20)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Open"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label35.Location = New System.Drawing.Point(4, 40)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 20)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Closed"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label36.Location = New System.Drawing.Point(10, 60)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 23)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "None"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Trigger"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Location = New System.Drawing.Point(162, 149)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 26)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "Scaled Read"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.tblLoDO2, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.tblLoDO1, 0, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(68, 33)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(88, 83)
        Me.TableLayoutPanel12.TabIndex = 7
        '
        'tblLoDO2
        '
        Me.tblLoDO2.AutoSize = True
        Me.tblLoDO2.ColumnCount = 1
        Me.tblLoDO2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLoDO2.Controls.Add(Me.Label15, 0, 0)
        Me.tblLoDO2.Controls.Add(Me.rbAnaLoD2Hi, 0, 1)
        Me.tblLoDO2.Controls.Add(Me.rbAnaLoD2Lo, 0, 2)
        Me.tblLoDO2.Controls.Add(Me.rbAnaLoD2None, 0, 3)
        Me.tblLoDO2.Location = New System.Drawing.Point(47, 3)
        Me.tblLoDO2.Name = "tblLoDO2"
        Me.tblLoDO2.RowCount = 4
        Me.tblLoDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO2.Size = New System.Drawing.Size(38, 76)
        Me.tblLoDO2.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 19)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "DO 2"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbAnaLoD2Hi
        '
        Me.rbAnaLoD2Hi.AutoSize = True
        Me.rbAnaLoD2Hi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaLoD2Hi.Location = New System.Drawing.Point(3, 22)
        Me.rbAnaLoD2Hi.Name = "rbAnaLoD2Hi"
        Me.rbAnaLoD2Hi.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaLoD2Hi.TabIndex = 1
        Me.rbAnaLoD2Hi.UseVisualStyleBackColor = True
        '
        'rbAnaLoD2Lo
        '
        Me.rbAnaLoD2Lo.AutoSize = True
        Me.rbAnaLoD2Lo.Checked = True
        Me.rbAnaLoD2Lo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaLoD2Lo.Location = New System.Drawing.Point(3, 41)
        Me.rbAnaLoD2Lo.Name = "rbAnaLoD2Lo"
        Me.rbAnaLoD2Lo.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaLoD2Lo.TabIndex = 2
        Me.rbAnaLoD2Lo.TabStop = True
        Me.rbAnaLoD2Lo.UseVisualStyleBackColor = True
        '
        'rbAnaLoD2None
        '
        Me.rbAnaLoD2None.AutoSize = True
        Me.rbAnaLoD2None.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaLoD2None.Location = New System.Drawing.Point(3, 60)
        Me.rbAnaLoD2None.Name = "rbAnaLoD2None"
        Me.rbAnaLoD2None.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaLoD2None.TabIndex = 3
        Me.rbAnaLoD2None.UseVisualStyleBackColor = True
        '
        'tblLoDO1
        '
        Me.tblLoDO1.AutoSize = True
        Me.tblLoDO1.ColumnCount = 1
        Me.tblLoDO1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLoDO1.Controls.Add(Me.Label11, 0, 0)
        Me.tblLoDO1.Controls.Add(Me.rbAnaLoD1Hi, 0, 1)
        Me.tblLoDO1.Controls.Add(Me.rbAnaLoD1Lo, 0, 2)
        Me.tblLoDO1.Controls.Add(Me.rbAnaLoD1None, 0, 3)
        Me.tblLoDO1.Location = New System.Drawing.Point(3, 3)
        Me.tblLoDO1.Name = "tblLoDO1"
        Me.tblLoDO1.RowCount = 4
        Me.tblLoDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblLoDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblLoDO1.Size = New System.Drawing.Size(38, 77)
        Me.tblLoDO1.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "DO 1"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbAnaLoD1Hi
        '
        Me.rbAnaLoD1Hi.AutoSize = True
        Me.rbAnaLoD1Hi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaLoD1Hi.Location = New System.Drawing.Point(3, 23)
        Me.rbAnaLoD1Hi.Name = "rbAnaLoD1Hi"
        Me.rbAnaLoD1Hi.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaLoD1Hi.TabIndex = 1
        Me.rbAnaLoD1Hi.UseVisualStyleBackColor = True
        '
        'rbAnaLoD1Lo
        '
        Me.rbAnaLoD1Lo.AutoSize = True
        Me.rbAnaLoD1Lo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaLoD1Lo.Location = New System.Drawing.Point(3, 42)
        Me.rbAnaLoD1Lo.Name = "rbAnaLoD1Lo"
        Me.rbAnaLoD1Lo.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaLoD1Lo.TabIndex = 2
        Me.rbAnaLoD1Lo.UseVisualStyleBackColor = True
        '
        'rbAnaLoD1None
        '
        Me.rbAnaLoD1None.AutoSize = True
        Me.rbAnaLoD1None.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaLoD1None.Location = New System.Drawing.Point(3, 61)
        Me.rbAnaLoD1None.Name = "rbAnaLoD1None"
        Me.rbAnaLoD1None.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaLoD1None.TabIndex = 3
        Me.rbAnaLoD1None.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Location = New System.Drawing.Point(3, 149)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 26)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Raw Read"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtScaledRead
        '
        Me.txtScaledRead.Location = New System.Drawing.Point(237, 152)
        Me.txtScaledRead.Name = "txtScaledRead"
        Me.txtScaledRead.ReadOnly = True
        Me.txtScaledRead.Size = New System.Drawing.Size(76, 20)
        Me.txtScaledRead.TabIndex = 12
        '
        'txtRawRead
        '
        Me.txtRawRead.Location = New System.Drawing.Point(68, 152)
        Me.txtRawRead.Name = "txtRawRead"
        Me.txtRawRead.ReadOnly = True
        Me.txtRawRead.Size = New System.Drawing.Size(76, 20)
        Me.txtRawRead.TabIndex = 8
        '
        'txtAnaHiAlarm
        '
        Me.txtAnaHiAlarm.Location = New System.Drawing.Point(237, 3)
        Me.txtAnaHiAlarm.Name = "txtAnaHiAlarm"
        Me.txtAnaHiAlarm.Size = New System.Drawing.Size(76, 20)
        Me.txtAnaHiAlarm.TabIndex = 3
        '
        'txtAnaLoAlarm
        '
        Me.txtAnaLoAlarm.Location = New System.Drawing.Point(68, 3)
        Me.txtAnaLoAlarm.Name = "txtAnaLoAlarm"
        Me.txtAnaLoAlarm.Size = New System.Drawing.Size(76, 20)
        Me.txtAnaLoAlarm.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 30)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Low Alarm"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(162, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hi Alarm"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 30)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Filter Value"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnaFilter
        '
        Me.txtAnaFilter.Location = New System.Drawing.Point(68, 122)
        Me.txtAnaFilter.Name = "txtAnaFilter"
        Me.txtAnaFilter.Size = New System.Drawing.Size(76, 20)
        Me.txtAnaFilter.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(162, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 30)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Voltage Card"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVoltageCard
        '
        Me.cmbVoltageCard.FormattingEnabled = True
        Me.cmbVoltageCard.Location = New System.Drawing.Point(237, 122)
        Me.cmbVoltageCard.Name = "cmbVoltageCard"
        Me.cmbVoltageCard.Size = New System.Drawing.Size(109, 21)
        Me.cmbVoltageCard.TabIndex = 11
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label18, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Label37, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(185, 33)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 4
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(46, 83)
        Me.TableLayoutPanel13.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label17.Location = New System.Drawing.Point(10, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 20)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Open"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label18.Location = New System.Drawing.Point(4, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 20)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Closed"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label37.Location = New System.Drawing.Point(10, 60)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 23)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "None"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Trigger"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.tblHiDO1, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tblHiDO2, 1, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(237, 33)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(109, 83)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'tblHiDO1
        '
        Me.tblHiDO1.AutoSize = True
        Me.tblHiDO1.ColumnCount = 1
        Me.tblHiDO1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblHiDO1.Controls.Add(Me.Label39, 0, 0)
        Me.tblHiDO1.Controls.Add(Me.rbAnaHiD1Hi, 0, 1)
        Me.tblHiDO1.Controls.Add(Me.rbAnaHiD1Lo, 0, 2)
        Me.tblHiDO1.Controls.Add(Me.rbAnaHiD1None, 0, 3)
        Me.tblHiDO1.Location = New System.Drawing.Point(3, 3)
        Me.tblHiDO1.Name = "tblHiDO1"
        Me.tblHiDO1.RowCount = 4
        Me.tblHiDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblHiDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO1.Size = New System.Drawing.Size(38, 77)
        Me.tblHiDO1.TabIndex = 22
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Location = New System.Drawing.Point(3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 20)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "DO 1"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbAnaHiD1Hi
        '
        Me.rbAnaHiD1Hi.AutoSize = True
        Me.rbAnaHiD1Hi.Checked = True
        Me.rbAnaHiD1Hi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaHiD1Hi.Location = New System.Drawing.Point(3, 23)
        Me.rbAnaHiD1Hi.Name = "rbAnaHiD1Hi"
        Me.rbAnaHiD1Hi.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaHiD1Hi.TabIndex = 1
        Me.rbAnaHiD1Hi.TabStop = True
        Me.rbAnaHiD1Hi.UseVisualStyleBackColor = True
        '
        'rbAnaHiD1Lo
        '
        Me.rbAnaHiD1Lo.AutoSize = True
        Me.rbAnaHiD1Lo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaHiD1Lo.Location = New System.Drawing.Point(3, 42)
        Me.rbAnaHiD1Lo.Name = "rbAnaHiD1Lo"
        Me.rbAnaHiD1Lo.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaHiD1Lo.TabIndex = 2
        Me.rbAnaHiD1Lo.UseVisualStyleBackColor = True
        '
        'rbAnaHiD1None
        '
        Me.rbAnaHiD1None.AutoSize = True
        Me.rbAnaHiD1None.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaHiD1None.Location = New System.Drawing.Point(3, 61)
        Me.rbAnaHiD1None.Name = "rbAnaHiD1None"
        Me.rbAnaHiD1None.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaHiD1None.TabIndex = 3
        Me.rbAnaHiD1None.UseVisualStyleBackColor = True
        '
        'tblHiDO2
        '
        Me.tblHiDO2.AutoSize = True
        Me.tblHiDO2.ColumnCount = 1
        Me.tblHiDO2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblHiDO2.Controls.Add(Me.Label38, 0, 0)
        Me.tblHiDO2.Controls.Add(Me.rbAnaHiD2Hi, 0, 1)
        Me.tblHiDO2.Controls.Add(Me.rbAnaHiD2Lo, 0, 2)
        Me.tblHiDO2.Controls.Add(Me.rbAnaHiD2None, 0, 3)
        Me.tblHiDO2.Location = New System.Drawing.Point(57, 3)
        Me.tblHiDO2.Name = "tblHiDO2"
        Me.tblHiDO2.RowCount = 4
        Me.tblHiDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblHiDO2.Size = New System.Drawing.Size(38, 76)
        Me.tblHiDO2.TabIndex = 22
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Location = New System.Drawing.Point(3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 19)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "DO 2"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbAnaHiD2Hi
        '
        Me.rbAnaHiD2Hi.AutoSize = True
        Me.rbAnaHiD2Hi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaHiD2Hi.Location = New System.Drawing.Point(3, 22)
        Me.rbAnaHiD2Hi.Name = "rbAnaHiD2Hi"
        Me.rbAnaHiD2Hi.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaHiD2Hi.TabIndex = 1
        Me.rbAnaHiD2Hi.UseVisualStyleBackColor = True
        '
        'rbAnaHiD2Lo
        '
        Me.rbAnaHiD2Lo.AutoSize = True
        Me.rbAnaHiD2Lo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaHiD2Lo.Location = New System.Drawing.Point(3, 41)
        Me.rbAnaHiD2Lo.Name = "rbAnaHiD2Lo"
        Me.rbAnaHiD2Lo.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaHiD2Lo.TabIndex = 2
        Me.rbAnaHiD2Lo.UseVisualStyleBackColor = True
        '
        'rbAnaHiD2None
        '
        Me.rbAnaHiD2None.AutoSize = True
        Me.rbAnaHiD2None.Checked = True
        Me.rbAnaHiD2None.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbAnaHiD2None.Location = New System.Drawing.Point(3, 60)
        Me.rbAnaHiD2None.Name = "rbAnaHiD2None"
        Me.rbAnaHiD2None.Size = New System.Drawing.Size(32, 13)
        Me.rbAnaHiD2None.TabIndex = 3
        Me.rbAnaHiD2None.TabStop = True
        Me.rbAnaHiD2None.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(261, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Persistence (minutes)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Check Interval (s)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAnaPersistence
        '
        Me.txtAnaPersistence.Location = New System.Drawing.Point(265, 38)
        Me.txtAnaPersistence.Name = "txtAnaPersistence"
        Me.txtAnaPersistence.Size = New System.Drawing.Size(106, 20)
        Me.txtAnaPersistence.TabIndex = 3
        '
        'txtAnaCheckTime
        '
        Me.txtAnaCheckTime.Location = New System.Drawing.Point(102, 19)
        Me.txtAnaCheckTime.Name = "txtAnaCheckTime"
        Me.txtAnaCheckTime.Size = New System.Drawing.Size(58, 20)
        Me.txtAnaCheckTime.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Persistence (m)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigPersistence
        '
        Me.txtDigPersistence.Location = New System.Drawing.Point(95, 17)
        Me.txtDigPersistence.Name = "txtDigPersistence"
        Me.txtDigPersistence.Size = New System.Drawing.Size(106, 20)
        Me.txtDigPersistence.TabIndex = 1
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel7.ColumnCount = 6
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.lblAl, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.chkDigAlarm1, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.chkDigAlarm2, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label10, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.chkDigAlarm3, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.chkDigAlarm4, 4, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel1, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel2, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel3, 3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel4, 4, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.chkDigAlarm5, 5, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel5, 5, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label21, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lnkCounter1, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lnkCounter2, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lnkCounter3, 3, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.txtDigVal1, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtDigVal2, 2, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtDigVal3, 3, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtDigVal4, 4, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.txtDigVal5, 5, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label20, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label23, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label32, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label33, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtAlarmACC1, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.txtAlarmACC2, 2, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.txtAlarmACC3, 3, 5)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(11, 63)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 6
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(370, 157)
        Me.TableLayoutPanel7.TabIndex = 3
        '
        'lblAl
        '
        Me.lblAl.AutoSize = True
        Me.lblAl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAl.Location = New System.Drawing.Point(3, 131)
        Me.lblAl.Name = "lblAl"
        Me.lblAl.Size = New System.Drawing.Size(69, 26)
        Me.lblAl.TabIndex = 4
        Me.lblAl.Text = "Alarm"
        Me.lblAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDigAlarm1
        '
        Me.chkDigAlarm1.AutoSize = True
        Me.chkDigAlarm1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDigAlarm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDigAlarm1.Location = New System.Drawing.Point(78, 23)
        Me.chkDigAlarm1.Name = "chkDigAlarm1"
        Me.chkDigAlarm1.Size = New System.Drawing.Size(53, 17)
        Me.chkDigAlarm1.TabIndex = 10
        Me.chkDigAlarm1.Text = " "
        Me.chkDigAlarm1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Value"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDigAlarm2
        '
        Me.chkDigAlarm2.AutoSize = True
        Me.chkDigAlarm2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDigAlarm2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDigAlarm2.Location = New System.Drawing.Point(137, 23)
        Me.chkDigAlarm2.Name = "chkDigAlarm2"
        Me.chkDigAlarm2.Size = New System.Drawing.Size(53, 17)
        Me.chkDigAlarm2.TabIndex = 11
        Me.chkDigAlarm2.Text = " "
        Me.chkDigAlarm2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(78, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 20)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "I/O#1"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDigAlarm3
        '
        Me.chkDigAlarm3.AutoSize = True
        Me.chkDigAlarm3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDigAlarm3.Checked = True
        Me.chkDigAlarm3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDigAlarm3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDigAlarm3.Location = New System.Drawing.Point(196, 23)
        Me.chkDigAlarm3.Name = "chkDigAlarm3"
        Me.chkDigAlarm3.Size = New System.Drawing.Size(53, 17)
        Me.chkDigAlarm3.TabIndex = 12
        Me.chkDigAlarm3.Text = " "
        Me.chkDigAlarm3.UseVisualStyleBackColor = True
        '
        'chkDigAlarm4
        '
        Me.chkDigAlarm4.AutoSize = True
        Me.chkDigAlarm4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDigAlarm4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDigAlarm4.Location = New System.Drawing.Point(255, 23)
        Me.chkDigAlarm4.Name = "chkDigAlarm4"
        Me.chkDigAlarm4.Size = New System.Drawing.Size(53, 17)
        Me.chkDigAlarm4.TabIndex = 13
        Me.chkDigAlarm4.Text = " "
        Me.chkDigAlarm4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbDig1Lo)
        Me.Panel1.Controls.Add(Me.rbDig1Hi)
        Me.Panel1.Location = New System.Drawing.Point(78, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(53, 42)
        Me.Panel1.TabIndex = 15
        '
        'rbDig1Lo
        '
        Me.rbDig1Lo.AutoSize = True
        Me.rbDig1Lo.Location = New System.Drawing.Point(3, 20)
        Me.rbDig1Lo.Name = "rbDig1Lo"
        Me.rbDig1Lo.Size = New System.Drawing.Size(37, 17)
        Me.rbDig1Lo.TabIndex = 1
        Me.rbDig1Lo.Text = "Lo"
        Me.rbDig1Lo.UseVisualStyleBackColor = True
        '
        'rbDig1Hi
        '
        Me.rbDig1Hi.AutoSize = True
        Me.rbDig1Hi.Checked = True
        Me.rbDig1Hi.Location = New System.Drawing.Point(3, 3)
        Me.rbDig1Hi.Name = "rbDig1Hi"
        Me.rbDig1Hi.Size = New System.Drawing.Size(35, 17)
        Me.rbDig1Hi.TabIndex = 1
        Me.rbDig1Hi.TabStop = True
        Me.rbDig1Hi.Text = "Hi"
        Me.rbDig1Hi.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbDig2Lo)
        Me.Panel2.Controls.Add(Me.rbDig2Hi)
        Me.Panel2.Location = New System.Drawing.Point(137, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(53, 42)
        Me.Panel2.TabIndex = 16
        '
        'rbDig2Lo
        '
        Me.rbDig2Lo.AutoSize = True
        Me.rbDig2Lo.Checked = True
        Me.rbDig2Lo.Location = New System.Drawing.Point(3, 20)
        Me.rbDig2Lo.Name = "rbDig2Lo"
        Me.rbDig2Lo.Size = New System.Drawing.Size(37, 17)
        Me.rbDig2Lo.TabIndex = 1
        Me.rbDig2Lo.TabStop = True
        Me.rbDig2Lo.Text = "Lo"
        Me.rbDig2Lo.UseVisualStyleBackColor = True
        '
        'rbDig2Hi
        '
        Me.rbDig2Hi.AutoSize = True
        Me.rbDig2Hi.Location = New System.Drawing.Point(3, 3)
        Me.rbDig2Hi.Name = "rbDig2Hi"
        Me.rbDig2Hi.Size = New System.Drawing.Size(35, 17)
        Me.rbDig2Hi.TabIndex = 0
        Me.rbDig2Hi.Text = "Hi"
        Me.rbDig2Hi.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rbDig3Lo)
        Me.Panel3.Controls.Add(Me.rbDig3Hi)
        Me.Panel3.Location = New System.Drawing.Point(196, 46)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(53, 42)
        Me.Panel3.TabIndex = 17
        '
        'rbDig3Lo
        '
        Me.rbDig3Lo.AutoSize = True
        Me.rbDig3Lo.Location = New System.Drawing.Point(3, 20)
        Me.rbDig3Lo.Name = "rbDig3Lo"
        Me.rbDig3Lo.Size = New System.Drawing.Size(37, 17)
        Me.rbDig3Lo.TabIndex = 1
        Me.rbDig3Lo.Text = "Lo"
        Me.rbDig3Lo.UseVisualStyleBackColor = True
        '
        'rbDig3Hi
        '
        Me.rbDig3Hi.AutoSize = True
        Me.rbDig3Hi.Checked = True
        Me.rbDig3Hi.Location = New System.Drawing.Point(3, 3)
        Me.rbDig3Hi.Name = "rbDig3Hi"
        Me.rbDig3Hi.Size = New System.Drawing.Size(35, 17)
        Me.rbDig3Hi.TabIndex = 0
        Me.rbDig3Hi.TabStop = True
        Me.rbDig3Hi.Text = "Hi"
        Me.rbDig3Hi.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rbDig4Lo)
        Me.Panel4.Controls.Add(Me.rbDig4Hi)
        Me.Panel4.Location = New System.Drawing.Point(255, 46)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(53, 42)
        Me.Panel4.TabIndex = 18
        '
        'rbDig4Lo
        '
        Me.rbDig4Lo.AutoSize = True
        Me.rbDig4Lo.Checked = True
        Me.rbDig4Lo.Location = New System.Drawing.Point(3, 20)
        Me.rbDig4Lo.Name = "rbDig4Lo"
        Me.rbDig4Lo.Size = New System.Drawing.Size(37, 17)
        Me.rbDig4Lo.TabIndex = 1
        Me.rbDig4Lo.TabStop = True
        Me.rbDig4Lo.Text = "Lo"
        Me.rbDig4Lo.UseVisualStyleBackColor = True
        '
        'rbDig4Hi
        '
        Me.rbDig4Hi.AutoSize = True
        Me.rbDig4Hi.Location = New System.Drawing.Point(3, 3)
        Me.rbDig4Hi.Name = "rbDig4Hi"
        Me.rbDig4Hi.Size = New System.Drawing.Size(35, 17)
        Me.rbDig4Hi.TabIndex = 0
        Me.rbDig4Hi.Text = "Hi"
        Me.rbDig4Hi.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(3, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 23)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Alarm Enable"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDigAlarm5
        '
        Me.chkDigAlarm5.AutoSize = True
        Me.chkDigAlarm5.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDigAlarm5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkDigAlarm5.Location = New System.Drawing.Point(314, 23)
        Me.chkDigAlarm5.Name = "chkDigAlarm5"
        Me.chkDigAlarm5.Size = New System.Drawing.Size(53, 17)
        Me.chkDigAlarm5.TabIndex = 14
        Me.chkDigAlarm5.Text = " "
        Me.chkDigAlarm5.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rbDig5Lo)
        Me.Panel5.Controls.Add(Me.rbDig5Hi)
        Me.Panel5.Location = New System.Drawing.Point(314, 46)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(53, 42)
        Me.Panel5.TabIndex = 19
        '
        'rbDig5Lo
        '
        Me.rbDig5Lo.AutoSize = True
        Me.rbDig5Lo.Checked = True
        Me.rbDig5Lo.Location = New System.Drawing.Point(3, 20)
        Me.rbDig5Lo.Name = "rbDig5Lo"
        Me.rbDig5Lo.Size = New System.Drawing.Size(37, 17)
        Me.rbDig5Lo.TabIndex = 1
        Me.rbDig5Lo.TabStop = True
        Me.rbDig5Lo.Text = "Lo"
        Me.rbDig5Lo.UseVisualStyleBackColor = True
        '
        'rbDig5Hi
        '
        Me.rbDig5Hi.AutoSize = True
        Me.rbDig5Hi.Location = New System.Drawing.Point(3, 3)
        Me.rbDig5Hi.Name = "rbDig5Hi"
        Me.rbDig5Hi.Size = New System.Drawing.Size(35, 17)
        Me.rbDig5Hi.TabIndex = 0
        Me.rbDig5Hi.Text = "Hi"
        Me.rbDig5Hi.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(3, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 48)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Trigger on"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(3, 91)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 20)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Counter"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCounter1
        '
        Me.lnkCounter1.AutoSize = True
        Me.lnkCounter1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkCounter1.Location = New System.Drawing.Point(78, 91)
        Me.lnkCounter1.Name = "lnkCounter1"
        Me.lnkCounter1.Size = New System.Drawing.Size(53, 20)
        Me.lnkCounter1.TabIndex = 20
        Me.lnkCounter1.TabStop = True
        Me.lnkCounter1.Text = "-000-"
        Me.lnkCounter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCounter2
        '
        Me.lnkCounter2.AutoSize = True
        Me.lnkCounter2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkCounter2.Location = New System.Drawing.Point(137, 91)
        Me.lnkCounter2.Name = "lnkCounter2"
        Me.lnkCounter2.Size = New System.Drawing.Size(53, 20)
        Me.lnkCounter2.TabIndex = 21
        Me.lnkCounter2.TabStop = True
        Me.lnkCounter2.Text = "-000-"
        Me.lnkCounter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCounter3
        '
        Me.lnkCounter3.AutoSize = True
        Me.lnkCounter3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lnkCounter3.Location = New System.Drawing.Point(196, 91)
        Me.lnkCounter3.Name = "lnkCounter3"
        Me.lnkCounter3.Size = New System.Drawing.Size(53, 20)
        Me.lnkCounter3.TabIndex = 22
        Me.lnkCounter3.TabStop = True
        Me.lnkCounter3.Text = "-000-"
        Me.lnkCounter3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal1
        '
        Me.txtDigVal1.AutoSize = True
        Me.txtDigVal1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDigVal1.Location = New System.Drawing.Point(78, 111)
        Me.txtDigVal1.Name = "txtDigVal1"
        Me.txtDigVal1.Size = New System.Drawing.Size(53, 20)
        Me.txtDigVal1.TabIndex = 23
        Me.txtDigVal1.Text = "*HL"
        Me.txtDigVal1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal2
        '
        Me.txtDigVal2.AutoSize = True
        Me.txtDigVal2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDigVal2.Location = New System.Drawing.Point(137, 111)
        Me.txtDigVal2.Name = "txtDigVal2"
        Me.txtDigVal2.Size = New System.Drawing.Size(53, 20)
        Me.txtDigVal2.TabIndex = 24
        Me.txtDigVal2.Text = "*HL"
        Me.txtDigVal2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal3
        '
        Me.txtDigVal3.AutoSize = True
        Me.txtDigVal3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDigVal3.Location = New System.Drawing.Point(196, 111)
        Me.txtDigVal3.Name = "txtDigVal3"
        Me.txtDigVal3.Size = New System.Drawing.Size(53, 20)
        Me.txtDigVal3.TabIndex = 25
        Me.txtDigVal3.Text = "*HL"
        Me.txtDigVal3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal4
        '
        Me.txtDigVal4.AutoSize = True
        Me.txtDigVal4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDigVal4.Location = New System.Drawing.Point(255, 111)
        Me.txtDigVal4.Name = "txtDigVal4"
        Me.txtDigVal4.Size = New System.Drawing.Size(53, 20)
        Me.txtDigVal4.TabIndex = 26
        Me.txtDigVal4.Text = "*HL"
        Me.txtDigVal4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal5
        '
        Me.txtDigVal5.AutoSize = True
        Me.txtDigVal5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDigVal5.Location = New System.Drawing.Point(314, 111)
        Me.txtDigVal5.Name = "txtDigVal5"
        Me.txtDigVal5.Size = New System.Drawing.Size(53, 20)
        Me.txtDigVal5.TabIndex = 27
        Me.txtDigVal5.Text = "*HL"
        Me.txtDigVal5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(137, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 20)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "I/O#2"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(196, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 20)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "I/O#3"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Location = New System.Drawing.Point(255, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 20)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "I/O#4"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(314, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 20)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "I/O#5"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAlarmACC1
        '
        Me.txtAlarmACC1.Location = New System.Drawing.Point(78, 134)
        Me.txtAlarmACC1.Name = "txtAlarmACC1"
        Me.txtAlarmACC1.Size = New System.Drawing.Size(53, 20)
        Me.txtAlarmACC1.TabIndex = 28
        '
        'txtAlarmACC2
        '
        Me.txtAlarmACC2.Location = New System.Drawing.Point(137, 134)
        Me.txtAlarmACC2.Name = "txtAlarmACC2"
        Me.txtAlarmACC2.Size = New System.Drawing.Size(53, 20)
        Me.txtAlarmACC2.TabIndex = 29
        '
        'txtAlarmACC3
        '
        Me.txtAlarmACC3.Location = New System.Drawing.Point(196, 134)
        Me.txtAlarmACC3.Name = "txtAlarmACC3"
        Me.txtAlarmACC3.Size = New System.Drawing.Size(53, 20)
        Me.txtAlarmACC3.TabIndex = 30
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nmAnaChan)
        Me.GroupBox1.Controls.Add(Me.txtAnaPersistence)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tblLayoutChannelA1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 268)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Analog Channels"
        '
        'nmAnaChan
        '
        Me.nmAnaChan.Location = New System.Drawing.Point(119, 19)
        Me.nmAnaChan.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nmAnaChan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmAnaChan.Name = "nmAnaChan"
        Me.nmAnaChan.Size = New System.Drawing.Size(49, 20)
        Me.nmAnaChan.TabIndex = 1
        Me.nmAnaChan.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Settings for Channel"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAnaOut
        '
        Me.txtAnaOut.Location = New System.Drawing.Point(281, 19)
        Me.txtAnaOut.Name = "txtAnaOut"
        Me.txtAnaOut.Size = New System.Drawing.Size(84, 20)
        Me.txtAnaOut.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(200, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(76, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Analog Out (V)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblPower)
        Me.GroupBox2.Controls.Add(Me.txtDigPersistence)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox2.Location = New System.Drawing.Point(408, 69)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 233)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Digital Channels"
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPower.Location = New System.Drawing.Point(301, 19)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(77, 15)
        Me.lblPower.TabIndex = 2
        Me.lblPower.Text = "Dig I/O Power"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtAnaCheckTime)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtAnaOut)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Location = New System.Drawing.Point(408, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(396, 51)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "General Settings"
        '
        'tmrUpdateValues
        '
        Me.tmrUpdateValues.Interval = 5000
        '
        'btnMOD
        '
        Me.btnMOD.Location = New System.Drawing.Point(26, 286)
        Me.btnMOD.Name = "btnMOD"
        Me.btnMOD.Size = New System.Drawing.Size(143, 23)
        Me.btnMOD.TabIndex = 4
        Me.btnMOD.Text = "Request Measurement"
        Me.btnMOD.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(725, 312)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'suggester
        '
        Me.suggester.BlinkRate = 2000
        Me.suggester.ContainerControl = Me
        Me.suggester.Icon = CType(resources.GetObject("suggester.Icon"), System.Drawing.Icon)
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.Location = New System.Drawing.Point(644, 312)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 5
        Me.btnApply.Text = "Apply"
        Me.thisToolTip.SetToolTip(Me.btnApply, "Apply settings")
        Me.btnApply.UseVisualStyleBackColor = True
        Me.btnApply.Visible = False
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 317)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(390, 18)
        Me.lblText.TabIndex = 3
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.CheckBox1, 0, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(24, 3)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 8)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'btnCheckInputs
        '
        Me.btnCheckInputs.Location = New System.Drawing.Point(240, 286)
        Me.btnCheckInputs.Name = "btnCheckInputs"
        Me.btnCheckInputs.Size = New System.Drawing.Size(143, 23)
        Me.btnCheckInputs.TabIndex = 4
        Me.btnCheckInputs.Text = "Request Inputs check"
        Me.btnCheckInputs.UseVisualStyleBackColor = True
        '
        'frm_ICP_ChannelConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(812, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCheckInputs)
        Me.Controls.Add(Me.btnMOD)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_ICP_ChannelConfig"
        Me.Text = "ICP+ Channels"
        Me.tblLayoutChannelA1.ResumeLayout(False)
        Me.tblLayoutChannelA1.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.tblLoDO2.ResumeLayout(False)
        Me.tblLoDO2.PerformLayout()
        Me.tblLoDO1.ResumeLayout(False)
        Me.tblLoDO1.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.tblHiDO1.ResumeLayout(False)
        Me.tblHiDO1.PerformLayout()
        Me.tblHiDO2.ResumeLayout(False)
        Me.tblHiDO2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nmAnaChan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
