<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlChannelsICP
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
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.btnReadNow = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCheckInputs = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelHeaders = New System.Windows.Forms.TableLayoutPanel()
        Me.lblA2DorAccDesc = New System.Windows.Forms.Label()
        Me.lblFiltersSettingsDesc = New System.Windows.Forms.Label()
        Me.lblInputDesc = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblChannelDesc = New System.Windows.Forms.Label()
        Me.TableLayoutPanelChannels = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkChangeSettings = New System.Windows.Forms.LinkLabel()
        Me.tmrAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrShowLive = New System.Windows.Forms.Timer(Me.components)
        Me.thisToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanelHeaders.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.Location = New System.Drawing.Point(171, 46)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(86, 17)
        Me.chkAutoUpdate.TabIndex = 9
        Me.chkAutoUpdate.Text = "Auto Update"
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        Me.chkAutoUpdate.Visible = False
        '
        'btnReadNow
        '
        Me.btnReadNow.Location = New System.Drawing.Point(11, 42)
        Me.btnReadNow.Name = "btnReadNow"
        Me.btnReadNow.Size = New System.Drawing.Size(154, 23)
        Me.btnReadNow.TabIndex = 10
        Me.btnReadNow.Text = "Get last measured values"
        Me.btnReadNow.UseVisualStyleBackColor = True
        Me.btnReadNow.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.btnCheckInputs)
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanelHeaders)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanelChannels)
        Me.GroupBox1.Controls.Add(Me.lnkChangeSettings)
        Me.GroupBox1.Controls.Add(Me.chkAutoUpdate)
        Me.GroupBox1.Controls.Add(Me.btnReadNow)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(524, 351)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "I/O"
        '
        'btnCheckInputs
        '
        Me.btnCheckInputs.Location = New System.Drawing.Point(375, 42)
        Me.btnCheckInputs.Name = "btnCheckInputs"
        Me.btnCheckInputs.Size = New System.Drawing.Size(143, 23)
        Me.btnCheckInputs.TabIndex = 19
        Me.btnCheckInputs.Text = "Request new reads"
        Me.btnCheckInputs.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 23)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(515, 14)
        Me.FlowLayoutPanel1.TabIndex = 18
        '
        'TableLayoutPanelHeaders
        '
        Me.TableLayoutPanelHeaders.AutoSize = True
        Me.TableLayoutPanelHeaders.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHeaders.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.TableLayoutPanelHeaders.ColumnCount = 5
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblA2DorAccDesc, 4, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblFiltersSettingsDesc, 1, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblInputDesc, 2, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblChannelDesc, 0, 0)
        Me.TableLayoutPanelHeaders.Location = New System.Drawing.Point(11, 68)
        Me.TableLayoutPanelHeaders.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelHeaders.Name = "TableLayoutPanelHeaders"
        Me.TableLayoutPanelHeaders.RowCount = 1
        Me.TableLayoutPanelHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelHeaders.Size = New System.Drawing.Size(510, 25)
        Me.TableLayoutPanelHeaders.TabIndex = 8
        '
        'lblA2DorAccDesc
        '
        Me.lblA2DorAccDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblA2DorAccDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblA2DorAccDesc.ForeColor = System.Drawing.Color.White
        Me.lblA2DorAccDesc.Location = New System.Drawing.Point(406, 0)
        Me.lblA2DorAccDesc.Name = "lblA2DorAccDesc"
        Me.lblA2DorAccDesc.Size = New System.Drawing.Size(101, 25)
        Me.lblA2DorAccDesc.TabIndex = 3
        Me.lblA2DorAccDesc.Text = "Acc or A/D"
        Me.lblA2DorAccDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFiltersSettingsDesc
        '
        Me.lblFiltersSettingsDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblFiltersSettingsDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFiltersSettingsDesc.ForeColor = System.Drawing.Color.White
        Me.lblFiltersSettingsDesc.Location = New System.Drawing.Point(84, 0)
        Me.lblFiltersSettingsDesc.Name = "lblFiltersSettingsDesc"
        Me.lblFiltersSettingsDesc.Size = New System.Drawing.Size(84, 25)
        Me.lblFiltersSettingsDesc.TabIndex = 0
        Me.lblFiltersSettingsDesc.Text = "Type && I/O"
        Me.lblFiltersSettingsDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInputDesc
        '
        Me.lblInputDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblInputDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInputDesc.ForeColor = System.Drawing.Color.White
        Me.lblInputDesc.Location = New System.Drawing.Point(174, 0)
        Me.lblInputDesc.Name = "lblInputDesc"
        Me.lblInputDesc.Size = New System.Drawing.Size(100, 25)
        Me.lblInputDesc.TabIndex = 0
        Me.lblInputDesc.Text = "BF out"
        Me.lblInputDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(280, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Scaled Read"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChannelDesc
        '
        Me.lblChannelDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblChannelDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblChannelDesc.ForeColor = System.Drawing.Color.White
        Me.lblChannelDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblChannelDesc.Name = "lblChannelDesc"
        Me.lblChannelDesc.Size = New System.Drawing.Size(75, 25)
        Me.lblChannelDesc.TabIndex = 1
        Me.lblChannelDesc.Text = "Channel"
        Me.lblChannelDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelChannels
        '
        Me.TableLayoutPanelChannels.AutoSize = True
        Me.TableLayoutPanelChannels.BackColor = System.Drawing.Color.RoyalBlue
        Me.TableLayoutPanelChannels.ColumnCount = 1
        Me.TableLayoutPanelChannels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelChannels.Location = New System.Drawing.Point(12, 95)
        Me.TableLayoutPanelChannels.Name = "TableLayoutPanelChannels"
        Me.TableLayoutPanelChannels.RowCount = 1
        Me.TableLayoutPanelChannels.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelChannels.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanelChannels.TabIndex = 17
        '
        'lnkChangeSettings
        '
        Me.lnkChangeSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeSettings.AutoSize = True
        Me.lnkChangeSettings.Location = New System.Drawing.Point(421, 0)
        Me.lnkChangeSettings.Name = "lnkChangeSettings"
        Me.lnkChangeSettings.Size = New System.Drawing.Size(100, 13)
        Me.lnkChangeSettings.TabIndex = 14
        Me.lnkChangeSettings.TabStop = True
        Me.lnkChangeSettings.Text = "Change Settings >>"
        '
        'tmrAutoUpdate
        '
        Me.tmrAutoUpdate.Interval = 60000
        '
        'tmrShowLive
        '
        Me.tmrShowLive.Interval = 1000
        '
        'ctlChannelsICP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ctlChannelsICP"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(530, 357)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanelHeaders.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents btnReadNow As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tmrAutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents lnkChangeSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrShowLive As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanelChannels As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelHeaders As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblA2DorAccDesc As System.Windows.Forms.Label
    Friend WithEvents lblFiltersSettingsDesc As System.Windows.Forms.Label
    Friend WithEvents lblInputDesc As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblChannelDesc As System.Windows.Forms.Label
    Friend WithEvents thisToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCheckInputs As System.Windows.Forms.Button
End Class
