<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlChannels4AM
    Inherits UserControl

    'ctlChannels4AM overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox
        Me.btnReadNow = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanelChannels = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanelHeaders = New System.Windows.Forms.TableLayoutPanel
        Me.lblA2DorAccDesc = New System.Windows.Forms.Label
        Me.lblFiltersSettingsDesc = New System.Windows.Forms.Label
        Me.lblInputDesc = New System.Windows.Forms.Label
        Me.lblReadingDesc = New System.Windows.Forms.Label
        Me.lblChannelDesc = New System.Windows.Forms.Label
        Me.tmrAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanelChannels.SuspendLayout()
        Me.TableLayoutPanelHeaders.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.Location = New System.Drawing.Point(432, 14)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(86, 17)
        Me.chkAutoUpdate.TabIndex = 9
        Me.chkAutoUpdate.Text = "Auto Update"
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'btnReadNow
        '
        Me.btnReadNow.Location = New System.Drawing.Point(351, 10)
        Me.btnReadNow.Name = "btnReadNow"
        Me.btnReadNow.Size = New System.Drawing.Size(75, 23)
        Me.btnReadNow.TabIndex = 10
        Me.btnReadNow.Text = "Update"
        Me.btnReadNow.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanelChannels)
        Me.GroupBox1.Controls.Add(Me.chkAutoUpdate)
        Me.GroupBox1.Controls.Add(Me.btnReadNow)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(524, 357)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channels"
        '
        'TableLayoutPanelChannels
        '
        Me.TableLayoutPanelChannels.AutoSize = True
        Me.TableLayoutPanelChannels.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelChannels.BackColor = System.Drawing.Color.RoyalBlue
        Me.TableLayoutPanelChannels.ColumnCount = 1
        Me.TableLayoutPanelChannels.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelChannels.Controls.Add(Me.TableLayoutPanelHeaders, 0, 0)
        Me.TableLayoutPanelChannels.Location = New System.Drawing.Point(7, 42)
        Me.TableLayoutPanelChannels.Name = "TableLayoutPanelChannels"
        Me.TableLayoutPanelChannels.RowCount = 1
        Me.TableLayoutPanelChannels.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelChannels.Size = New System.Drawing.Size(510, 25)
        Me.TableLayoutPanelChannels.TabIndex = 16
        '
        'TableLayoutPanelHeaders
        '
        Me.TableLayoutPanelHeaders.AutoSize = True
        Me.TableLayoutPanelHeaders.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHeaders.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.TableLayoutPanelHeaders.ColumnCount = 5
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelHeaders.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblA2DorAccDesc, 4, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblFiltersSettingsDesc, 1, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblInputDesc, 2, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblReadingDesc, 3, 0)
        Me.TableLayoutPanelHeaders.Controls.Add(Me.lblChannelDesc, 0, 0)
        Me.TableLayoutPanelHeaders.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelHeaders.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelHeaders.Name = "TableLayoutPanelHeaders"
        Me.TableLayoutPanelHeaders.RowCount = 1
        Me.TableLayoutPanelHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelHeaders.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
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
        Me.lblA2DorAccDesc.Text = "Accumulator"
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
        Me.lblFiltersSettingsDesc.Text = "Alarms && Filters"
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
        Me.lblInputDesc.Text = "Input"
        Me.lblInputDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReadingDesc
        '
        Me.lblReadingDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblReadingDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReadingDesc.ForeColor = System.Drawing.Color.White
        Me.lblReadingDesc.Location = New System.Drawing.Point(280, 0)
        Me.lblReadingDesc.Name = "lblReadingDesc"
        Me.lblReadingDesc.Size = New System.Drawing.Size(120, 25)
        Me.lblReadingDesc.TabIndex = 0
        Me.lblReadingDesc.Text = "Current Read"
        Me.lblReadingDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'tmrAutoUpdate
        '
        Me.tmrAutoUpdate.Interval = 4102
        '
        'ctlChannels4AM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ctlChannels4AM"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(530, 363)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanelChannels.ResumeLayout(False)
        Me.TableLayoutPanelChannels.PerformLayout()
        Me.TableLayoutPanelHeaders.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents btnReadNow As Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tmrAutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanelHeaders As TableLayoutPanel
  Friend WithEvents lblFiltersSettingsDesc As Label
  Friend WithEvents lblInputDesc As Label
    Friend WithEvents lblReadingDesc As System.Windows.Forms.Label
  Friend WithEvents lblChannelDesc As System.Windows.Forms.Label
  Friend WithEvents lblA2DorAccDesc As System.Windows.Forms.Label
  Friend WithEvents TableLayoutPanelChannels As System.Windows.Forms.TableLayoutPanel

End Class
