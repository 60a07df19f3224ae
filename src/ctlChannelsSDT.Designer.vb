<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlChannelsSDT
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAlarmInput = New System.Windows.Forms.Label()
        Me.lblAlarmInputDesc = New System.Windows.Forms.Label()
        Me.pnlRegisters = New System.Windows.Forms.Panel()
        Me.pnlChannels = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUniAddressDesc = New System.Windows.Forms.Label()
        Me.lblRegisterAddressDesc = New System.Windows.Forms.Label()
        Me.lblScalingDesc = New System.Windows.Forms.Label()
        Me.lblReadingDesc = New System.Windows.Forms.Label()
        Me.lblPacketContentsDesc = New System.Windows.Forms.Label()
        Me.lblChannelDesc = New System.Windows.Forms.Label()
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.btnReadNow = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lnkChangeInputSettingsgs = New System.Windows.Forms.LinkLabel()
        Me.tmrAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.lblDebounceInput = New System.Windows.Forms.Label()
        Me.lblDebounce = New System.Windows.Forms.Label()
        Me.pnlRegisters.SuspendLayout()
        Me.pnlChannels.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(68, 13)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(0, 20)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'lblAlarmInput
        '
        Me.lblAlarmInput.BackColor = System.Drawing.Color.Black
        Me.lblAlarmInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlarmInput.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAlarmInput.ForeColor = System.Drawing.Color.Lime
        Me.lblAlarmInput.Location = New System.Drawing.Point(133, 15)
        Me.lblAlarmInput.Name = "lblAlarmInput"
        Me.lblAlarmInput.Size = New System.Drawing.Size(70, 18)
        Me.lblAlarmInput.TabIndex = 0
        Me.lblAlarmInput.Text = "[*]"
        Me.lblAlarmInput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAlarmInputDesc
        '
        Me.lblAlarmInputDesc.Location = New System.Drawing.Point(12, 15)
        Me.lblAlarmInputDesc.Name = "lblAlarmInputDesc"
        Me.lblAlarmInputDesc.Size = New System.Drawing.Size(80, 18)
        Me.lblAlarmInputDesc.TabIndex = 5
        Me.lblAlarmInputDesc.Text = "Alarm Input"
        Me.lblAlarmInputDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlRegisters
        '
        Me.pnlRegisters.AutoSize = True
        Me.pnlRegisters.Controls.Add(Me.pnlChannels)
        Me.pnlRegisters.Location = New System.Drawing.Point(9, 62)
        Me.pnlRegisters.Name = "pnlRegisters"
        Me.pnlRegisters.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlRegisters.Size = New System.Drawing.Size(489, 26)
        Me.pnlRegisters.TabIndex = 8
        '
        'pnlChannels
        '
        Me.pnlChannels.AutoSize = True
        Me.pnlChannels.Controls.Add(Me.TableLayoutPanel3)
        Me.pnlChannels.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlChannels.Location = New System.Drawing.Point(2, 2)
        Me.pnlChannels.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlChannels.Name = "pnlChannels"
        Me.pnlChannels.Size = New System.Drawing.Size(485, 21)
        Me.pnlChannels.TabIndex = 9
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lblUniAddressDesc, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblRegisterAddressDesc, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblScalingDesc, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblReadingDesc, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPacketContentsDesc, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblChannelDesc, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(485, 18)
        Me.TableLayoutPanel3.TabIndex = 8
        '
        'lblUniAddressDesc
        '
        Me.lblUniAddressDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblUniAddressDesc.ForeColor = System.Drawing.Color.White
        Me.lblUniAddressDesc.Location = New System.Drawing.Point(94, 0)
        Me.lblUniAddressDesc.Name = "lblUniAddressDesc"
        Me.lblUniAddressDesc.Size = New System.Drawing.Size(70, 16)
        Me.lblUniAddressDesc.TabIndex = 0
        Me.lblUniAddressDesc.Text = "Unit Addr"
        Me.lblUniAddressDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRegisterAddressDesc
        '
        Me.lblRegisterAddressDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblRegisterAddressDesc.ForeColor = System.Drawing.Color.White
        Me.lblRegisterAddressDesc.Location = New System.Drawing.Point(170, 0)
        Me.lblRegisterAddressDesc.Name = "lblRegisterAddressDesc"
        Me.lblRegisterAddressDesc.Size = New System.Drawing.Size(70, 16)
        Me.lblRegisterAddressDesc.TabIndex = 0
        Me.lblRegisterAddressDesc.Text = "Register"
        Me.lblRegisterAddressDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScalingDesc
        '
        Me.lblScalingDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblScalingDesc.ForeColor = System.Drawing.Color.White
        Me.lblScalingDesc.Location = New System.Drawing.Point(246, 0)
        Me.lblScalingDesc.Name = "lblScalingDesc"
        Me.lblScalingDesc.Size = New System.Drawing.Size(70, 16)
        Me.lblScalingDesc.TabIndex = 0
        Me.lblScalingDesc.Text = "Scaling"
        Me.lblScalingDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReadingDesc
        '
        Me.lblReadingDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblReadingDesc.ForeColor = System.Drawing.Color.White
        Me.lblReadingDesc.Location = New System.Drawing.Point(322, 0)
        Me.lblReadingDesc.Name = "lblReadingDesc"
        Me.lblReadingDesc.Size = New System.Drawing.Size(70, 16)
        Me.lblReadingDesc.TabIndex = 0
        Me.lblReadingDesc.Text = "Raw Read"
        Me.lblReadingDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPacketContentsDesc
        '
        Me.lblPacketContentsDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblPacketContentsDesc.ForeColor = System.Drawing.Color.White
        Me.lblPacketContentsDesc.Location = New System.Drawing.Point(398, 0)
        Me.lblPacketContentsDesc.Name = "lblPacketContentsDesc"
        Me.lblPacketContentsDesc.Size = New System.Drawing.Size(70, 16)
        Me.lblPacketContentsDesc.TabIndex = 0
        Me.lblPacketContentsDesc.Text = "Scaled Read"
        Me.lblPacketContentsDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChannelDesc
        '
        Me.lblChannelDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblChannelDesc.ForeColor = System.Drawing.Color.White
        Me.lblChannelDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblChannelDesc.Name = "lblChannelDesc"
        Me.lblChannelDesc.Size = New System.Drawing.Size(85, 16)
        Me.lblChannelDesc.TabIndex = 1
        Me.lblChannelDesc.Text = "Channel"
        Me.lblChannelDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.Location = New System.Drawing.Point(422, 17)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(86, 17)
        Me.chkAutoUpdate.TabIndex = 9
        Me.chkAutoUpdate.Text = "Auto Update"
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'btnReadNow
        '
        Me.btnReadNow.Location = New System.Drawing.Point(328, 12)
        Me.btnReadNow.Name = "btnReadNow"
        Me.btnReadNow.Size = New System.Drawing.Size(75, 23)
        Me.btnReadNow.TabIndex = 10
        Me.btnReadNow.Text = "Read Now"
        Me.btnReadNow.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.lblDebounce)
        Me.GroupBox1.Controls.Add(Me.lblDebounceInput)
        Me.GroupBox1.Controls.Add(Me.lblAlarmInput)
        Me.GroupBox1.Controls.Add(Me.lnkChangeInputSettingsgs)
        Me.GroupBox1.Controls.Add(Me.lblAlarmInputDesc)
        Me.GroupBox1.Controls.Add(Me.chkAutoUpdate)
        Me.GroupBox1.Controls.Add(Me.btnReadNow)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.pnlRegisters)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(517, 104)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channels"
        '
        'lnkChangeInputSettingsgs
        '
        Me.lnkChangeInputSettingsgs.Location = New System.Drawing.Point(213, 15)
        Me.lnkChangeInputSettingsgs.Name = "lnkChangeInputSettingsgs"
        Me.lnkChangeInputSettingsgs.Size = New System.Drawing.Size(85, 16)
        Me.lnkChangeInputSettingsgs.TabIndex = 11
        Me.lnkChangeInputSettingsgs.TabStop = True
        Me.lnkChangeInputSettingsgs.Text = "Settings>>"
        Me.lnkChangeInputSettingsgs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrAutoUpdate
        '
        Me.tmrAutoUpdate.Interval = 300000
        '
        'lblDebounceInput
        '
        Me.lblDebounceInput.BackColor = System.Drawing.Color.Black
        Me.lblDebounceInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebounceInput.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDebounceInput.ForeColor = System.Drawing.Color.Lime
        Me.lblDebounceInput.Location = New System.Drawing.Point(133, 38)
        Me.lblDebounceInput.Name = "lblDebounceInput"
        Me.lblDebounceInput.Size = New System.Drawing.Size(70, 18)
        Me.lblDebounceInput.TabIndex = 12
        Me.lblDebounceInput.Text = "[*]"
        Me.lblDebounceInput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDebounce
        '
        Me.lblDebounce.Location = New System.Drawing.Point(8, 36)
        Me.lblDebounce.Name = "lblDebounce"
        Me.lblDebounce.Size = New System.Drawing.Size(116, 18)
        Me.lblDebounce.TabIndex = 13
        Me.lblDebounce.Text = "Debounce Setting"
        Me.lblDebounce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlChannelsSDT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ctlChannelsSDT"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(530, 120)
        Me.pnlRegisters.ResumeLayout(False)
        Me.pnlRegisters.PerformLayout()
        Me.pnlChannels.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAlarmInputDesc As System.Windows.Forms.Label
    Friend WithEvents lblAlarmInput As System.Windows.Forms.Label
    Friend WithEvents pnlRegisters As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUniAddressDesc As System.Windows.Forms.Label
    Friend WithEvents lblRegisterAddressDesc As System.Windows.Forms.Label
    Friend WithEvents lblScalingDesc As System.Windows.Forms.Label
    Friend WithEvents lblReadingDesc As System.Windows.Forms.Label
    Friend WithEvents lblPacketContentsDesc As System.Windows.Forms.Label
    Friend WithEvents lblChannelDesc As System.Windows.Forms.Label
    Friend WithEvents pnlChannels As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents btnReadNow As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tmrAutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents lnkChangeInputSettingsgs As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDebounce As System.Windows.Forms.Label
    Friend WithEvents lblDebounceInput As System.Windows.Forms.Label

End Class
