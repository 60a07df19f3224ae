<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlRSSIpanel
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
        Me.plcRSSI = New System.Windows.Forms.Panel()
        Me.barRSSI = New System.Windows.Forms.Label()
        Me.lblRSSI = New System.Windows.Forms.Label()
        Me.lblRSSIDesc = New System.Windows.Forms.Label()
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.pnlCommsSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTestPacketDesc = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_TestPacket = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnTransmit = New System.Windows.Forms.Button()
        Me.txtTestPacketStatus = New System.Windows.Forms.RichTextBox()
        Me.lblTransmitRetriesDesc = New System.Windows.Forms.Label()
        Me.lblTransmitRetries = New System.Windows.Forms.Label()
        Me.grpDescription = New System.Windows.Forms.GroupBox()
        Me.lblTXS = New System.Windows.Forms.Label()
        Me.lblRSSIChannel = New System.Windows.Forms.Label()
        Me.lnkChangeCommsSettings = New System.Windows.Forms.LinkLabel()
        Me.tmrTestPacket = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ttSatSignal = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblChannelState = New System.Windows.Forms.Label()
        Me.plcRSSI.SuspendLayout()
        Me.TableLayoutPanel_TestPacket.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.grpDescription.SuspendLayout()
        Me.SuspendLayout()
        '
        'plcRSSI
        '
        Me.plcRSSI.BackColor = System.Drawing.SystemColors.ControlDark
        Me.plcRSSI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.plcRSSI.Controls.Add(Me.barRSSI)
        Me.plcRSSI.Location = New System.Drawing.Point(86, 172)
        Me.plcRSSI.Name = "plcRSSI"
        Me.plcRSSI.Padding = New System.Windows.Forms.Padding(3)
        Me.plcRSSI.Size = New System.Drawing.Size(142, 20)
        Me.plcRSSI.TabIndex = 1
        '
        'barRSSI
        '
        Me.barRSSI.BackColor = System.Drawing.Color.White
        Me.barRSSI.Dock = System.Windows.Forms.DockStyle.Left
        Me.barRSSI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.barRSSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barRSSI.Location = New System.Drawing.Point(3, 3)
        Me.barRSSI.Margin = New System.Windows.Forms.Padding(3)
        Me.barRSSI.Name = "barRSSI"
        Me.barRSSI.Padding = New System.Windows.Forms.Padding(3)
        Me.barRSSI.Size = New System.Drawing.Size(50, 10)
        Me.barRSSI.TabIndex = 0
        '
        'lblRSSI
        '
        Me.lblRSSI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRSSI.AutoSize = True
        Me.lblRSSI.Location = New System.Drawing.Point(49, 174)
        Me.lblRSSI.Name = "lblRSSI"
        Me.lblRSSI.Size = New System.Drawing.Size(27, 13)
        Me.lblRSSI.TabIndex = 2
        Me.lblRSSI.Text = "* dB"
        Me.lblRSSI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRSSIDesc
        '
        Me.lblRSSIDesc.AutoSize = True
        Me.lblRSSIDesc.Location = New System.Drawing.Point(6, 174)
        Me.lblRSSIDesc.Name = "lblRSSIDesc"
        Me.lblRSSIDesc.Size = New System.Drawing.Size(35, 13)
        Me.lblRSSIDesc.TabIndex = 2
        Me.lblRSSIDesc.Text = "RSSI:"
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.Location = New System.Drawing.Point(130, 135)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(86, 17)
        Me.chkAutoUpdate.TabIndex = 3
        Me.chkAutoUpdate.Text = "Auto Update"
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'pnlCommsSettings
        '
        Me.pnlCommsSettings.ColumnCount = 1
        Me.pnlCommsSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlCommsSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlCommsSettings.Location = New System.Drawing.Point(6, 17)
        Me.pnlCommsSettings.Name = "pnlCommsSettings"
        Me.pnlCommsSettings.RowCount = 1
        Me.pnlCommsSettings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.pnlCommsSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.pnlCommsSettings.Size = New System.Drawing.Size(226, 60)
        Me.pnlCommsSettings.TabIndex = 4
        '
        'lblTestPacketDesc
        '
        Me.lblTestPacketDesc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTestPacketDesc.AutoSize = True
        Me.lblTestPacketDesc.Location = New System.Drawing.Point(5, 0)
        Me.lblTestPacketDesc.Name = "lblTestPacketDesc"
        Me.lblTestPacketDesc.Size = New System.Drawing.Size(65, 13)
        Me.lblTestPacketDesc.TabIndex = 5
        Me.lblTestPacketDesc.Text = "Test Packet"
        '
        'TableLayoutPanel_TestPacket
        '
        Me.TableLayoutPanel_TestPacket.AutoSize = True
        Me.TableLayoutPanel_TestPacket.ColumnCount = 2
        Me.TableLayoutPanel_TestPacket.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_TestPacket.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_TestPacket.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel_TestPacket.Controls.Add(Me.txtTestPacketStatus, 1, 0)
        Me.TableLayoutPanel_TestPacket.Location = New System.Drawing.Point(6, 81)
        Me.TableLayoutPanel_TestPacket.Name = "TableLayoutPanel_TestPacket"
        Me.TableLayoutPanel_TestPacket.RowCount = 1
        Me.TableLayoutPanel_TestPacket.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_TestPacket.Size = New System.Drawing.Size(226, 51)
        Me.TableLayoutPanel_TestPacket.TabIndex = 6
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.lblTestPacketDesc)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnTransmit)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(75, 45)
        Me.FlowLayoutPanel1.TabIndex = 8
        '
        'btnTransmit
        '
        Me.btnTransmit.Location = New System.Drawing.Point(3, 16)
        Me.btnTransmit.Name = "btnTransmit"
        Me.btnTransmit.Size = New System.Drawing.Size(69, 23)
        Me.btnTransmit.TabIndex = 6
        Me.btnTransmit.Text = "Transmit"
        Me.btnTransmit.UseVisualStyleBackColor = True
        '
        'txtTestPacketStatus
        '
        Me.txtTestPacketStatus.BackColor = System.Drawing.Color.Lavender
        Me.txtTestPacketStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTestPacketStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtTestPacketStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTestPacketStatus.Location = New System.Drawing.Point(84, 3)
        Me.txtTestPacketStatus.Name = "txtTestPacketStatus"
        Me.txtTestPacketStatus.ReadOnly = True
        Me.txtTestPacketStatus.Size = New System.Drawing.Size(139, 45)
        Me.txtTestPacketStatus.TabIndex = 9
        Me.txtTestPacketStatus.Text = "*"
        '
        'lblTransmitRetriesDesc
        '
        Me.lblTransmitRetriesDesc.AutoSize = True
        Me.lblTransmitRetriesDesc.Location = New System.Drawing.Point(4, 135)
        Me.lblTransmitRetriesDesc.Name = "lblTransmitRetriesDesc"
        Me.lblTransmitRetriesDesc.Size = New System.Drawing.Size(86, 13)
        Me.lblTransmitRetriesDesc.TabIndex = 2
        Me.lblTransmitRetriesDesc.Text = "Transmit Retries:"
        Me.lblTransmitRetriesDesc.Visible = False
        '
        'lblTransmitRetries
        '
        Me.lblTransmitRetries.AutoSize = True
        Me.lblTransmitRetries.Location = New System.Drawing.Point(96, 133)
        Me.lblTransmitRetries.Name = "lblTransmitRetries"
        Me.lblTransmitRetries.Size = New System.Drawing.Size(17, 13)
        Me.lblTransmitRetries.TabIndex = 2
        Me.lblTransmitRetries.Text = "[*]"
        Me.lblTransmitRetries.Visible = False
        '
        'grpDescription
        '
        Me.grpDescription.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDescription.Controls.Add(Me.lblChannelState)
        Me.grpDescription.Controls.Add(Me.lblRSSIChannel)
        Me.grpDescription.Controls.Add(Me.lnkChangeCommsSettings)
        Me.grpDescription.Controls.Add(Me.TableLayoutPanel_TestPacket)
        Me.grpDescription.Controls.Add(Me.pnlCommsSettings)
        Me.grpDescription.Controls.Add(Me.chkAutoUpdate)
        Me.grpDescription.Controls.Add(Me.lblTransmitRetries)
        Me.grpDescription.Controls.Add(Me.lblTransmitRetriesDesc)
        Me.grpDescription.Controls.Add(Me.lblRSSIDesc)
        Me.grpDescription.Controls.Add(Me.lblRSSI)
        Me.grpDescription.Controls.Add(Me.plcRSSI)
        Me.grpDescription.Controls.Add(Me.lblTXS)
        Me.grpDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDescription.Location = New System.Drawing.Point(3, 3)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(238, 196)
        Me.grpDescription.TabIndex = 7
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Communications Settings"
        '
        'lblTXS
        '
        Me.lblTXS.AutoSize = True
        Me.lblTXS.Location = New System.Drawing.Point(171, 154)
        Me.lblTXS.Name = "lblTXS"
        Me.lblTXS.Size = New System.Drawing.Size(34, 13)
        Me.lblTXS.TabIndex = 9
        Me.lblTXS.Text = "TXS: "
        '
        'lblRSSIChannel
        '
        Me.lblRSSIChannel.Location = New System.Drawing.Point(6, 153)
        Me.lblRSSIChannel.Name = "lblRSSIChannel"
        Me.lblRSSIChannel.Size = New System.Drawing.Size(77, 13)
        Me.lblRSSIChannel.TabIndex = 8
        Me.lblRSSIChannel.Text = "Channel State: "
        Me.ttSatSignal.SetToolTip(Me.lblRSSIChannel, "Wait for green color before sending packets.")
        '
        'lnkChangeCommsSettings
        '
        Me.lnkChangeCommsSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeCommsSettings.AutoSize = True
        Me.lnkChangeCommsSettings.Location = New System.Drawing.Point(176, 0)
        Me.lnkChangeCommsSettings.Name = "lnkChangeCommsSettings"
        Me.lnkChangeCommsSettings.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeCommsSettings.TabIndex = 7
        Me.lnkChangeCommsSettings.TabStop = True
        Me.lnkChangeCommsSettings.Text = "Change >>"
        '
        'tmrTestPacket
        '
        Me.tmrTestPacket.Interval = 4900
        '
        'tmrAutoUpdate
        '
        Me.tmrAutoUpdate.Interval = 5100
        '
        'ttSatSignal
        '
        Me.ttSatSignal.ToolTipTitle = "Weak Satellite Signal"
        '
        'lblChannelState
        '
        Me.lblChannelState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblChannelState.Location = New System.Drawing.Point(88, 153)
        Me.lblChannelState.Name = "lblChannelState"
        Me.lblChannelState.Size = New System.Drawing.Size(84, 15)
        Me.lblChannelState.TabIndex = 10
        Me.lblChannelState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ttSatSignal.SetToolTip(Me.lblChannelState, "Wait for green color before sending packets.")
        '
        'ctlRSSIpanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.grpDescription)
        Me.Name = "ctlRSSIpanel"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(244, 202)
        Me.plcRSSI.ResumeLayout(False)
        Me.TableLayoutPanel_TestPacket.ResumeLayout(False)
        Me.TableLayoutPanel_TestPacket.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.grpDescription.ResumeLayout(False)
        Me.grpDescription.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents plcRSSI As System.Windows.Forms.Panel
    Friend WithEvents barRSSI As System.Windows.Forms.Label
    Friend WithEvents lblRSSI As System.Windows.Forms.Label
    Friend WithEvents lblRSSIDesc As System.Windows.Forms.Label
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCommsSettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel_TestPacket As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTransmitRetriesDesc As System.Windows.Forms.Label
    Friend WithEvents lblTransmitRetries As System.Windows.Forms.Label
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lnkChangeCommsSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnTransmit As System.Windows.Forms.Button
    Friend WithEvents tmrTestPacket As System.Windows.Forms.Timer
    Friend WithEvents tmrAutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents txtTestPacketStatus As System.Windows.Forms.RichTextBox
    Friend WithEvents lblTestPacketDesc As System.Windows.Forms.Label
    Friend WithEvents lblRSSIChannel As System.Windows.Forms.Label
    Friend WithEvents lblTXS As System.Windows.Forms.Label
    Friend WithEvents ttSatSignal As System.Windows.Forms.ToolTip
    Friend WithEvents lblChannelState As System.Windows.Forms.Label

End Class
