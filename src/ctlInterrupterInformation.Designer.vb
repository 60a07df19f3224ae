<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlInterrupterInformation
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
        Me.grpDescription = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblProgramDesc = New System.Windows.Forms.Label()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.lblInterruptionStatusDesc = New System.Windows.Forms.Label()
        Me.lblInterruptionStatus = New System.Windows.Forms.Label()
        Me.lblIOX1Desc = New System.Windows.Forms.Label()
        Me.lblIOX1 = New System.Windows.Forms.Label()
        Me.lblIOX2Desc = New System.Windows.Forms.Label()
        Me.lblIOX3Desc = New System.Windows.Forms.Label()
        Me.lblIOX4Desc = New System.Windows.Forms.Label()
        Me.lblIOX2 = New System.Windows.Forms.Label()
        Me.lblIOX3 = New System.Windows.Forms.Label()
        Me.lblIOX4 = New System.Windows.Forms.Label()
        Me.lblIntMMstatusDesc = New System.Windows.Forms.Label()
        Me.lblAHModeDesc = New System.Windows.Forms.Label()
        Me.lnkChangeBatterySettings = New System.Windows.Forms.LinkLabel()
        Me.grpDescription.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDescription
        '
        Me.grpDescription.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDescription.Controls.Add(Me.TableLayoutPanel1)
        Me.grpDescription.Controls.Add(Me.lnkChangeBatterySettings)
        Me.grpDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDescription.Location = New System.Drawing.Point(3, 3)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(238, 100)
        Me.grpDescription.TabIndex = 7
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Interrupter Information"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgramDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgram, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInterruptionStatusDesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInterruptionStatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX1Desc, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX2Desc, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX3Desc, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX4Desc, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX3, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIOX4, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIntMMstatusDesc, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAHModeDesc, 0, 6)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(163, 67)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'lblProgramDesc
        '
        Me.lblProgramDesc.AutoSize = True
        Me.lblProgramDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblProgramDesc.Name = "lblProgramDesc"
        Me.lblProgramDesc.Size = New System.Drawing.Size(46, 13)
        Me.lblProgramDesc.TabIndex = 5
        Me.lblProgramDesc.Text = "Program"
        '
        'lblProgram
        '
        Me.lblProgram.AutoSize = True
        Me.lblProgram.Location = New System.Drawing.Point(64, 0)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(17, 13)
        Me.lblProgram.TabIndex = 0
        Me.lblProgram.Text = "[*]"
        '
        'lblInterruptionStatusDesc
        '
        Me.lblInterruptionStatusDesc.AutoSize = True
        Me.lblInterruptionStatusDesc.Location = New System.Drawing.Point(3, 18)
        Me.lblInterruptionStatusDesc.Name = "lblInterruptionStatusDesc"
        Me.lblInterruptionStatusDesc.Size = New System.Drawing.Size(55, 13)
        Me.lblInterruptionStatusDesc.TabIndex = 5
        Me.lblInterruptionStatusDesc.Text = "Int. Status"
        '
        'lblInterruptionStatus
        '
        Me.lblInterruptionStatus.AutoSize = True
        Me.lblInterruptionStatus.Location = New System.Drawing.Point(64, 18)
        Me.lblInterruptionStatus.Name = "lblInterruptionStatus"
        Me.lblInterruptionStatus.Size = New System.Drawing.Size(17, 13)
        Me.lblInterruptionStatus.TabIndex = 0
        Me.lblInterruptionStatus.Text = "[*]"
        '
        'lblIOX1Desc
        '
        Me.lblIOX1Desc.AutoSize = True
        Me.lblIOX1Desc.Location = New System.Drawing.Point(87, 0)
        Me.lblIOX1Desc.Name = "lblIOX1Desc"
        Me.lblIOX1Desc.Size = New System.Drawing.Size(50, 13)
        Me.lblIOX1Desc.TabIndex = 5
        Me.lblIOX1Desc.Text = "Inst Off 1"
        '
        'lblIOX1
        '
        Me.lblIOX1.AutoSize = True
        Me.lblIOX1.Location = New System.Drawing.Point(143, 0)
        Me.lblIOX1.Name = "lblIOX1"
        Me.lblIOX1.Size = New System.Drawing.Size(17, 13)
        Me.lblIOX1.TabIndex = 0
        Me.lblIOX1.Text = "[*]"
        '
        'lblIOX2Desc
        '
        Me.lblIOX2Desc.AutoSize = True
        Me.lblIOX2Desc.Location = New System.Drawing.Point(87, 18)
        Me.lblIOX2Desc.Name = "lblIOX2Desc"
        Me.lblIOX2Desc.Size = New System.Drawing.Size(50, 13)
        Me.lblIOX2Desc.TabIndex = 5
        Me.lblIOX2Desc.Text = "Inst Off 2"
        '
        'lblIOX3Desc
        '
        Me.lblIOX3Desc.AutoSize = True
        Me.lblIOX3Desc.Location = New System.Drawing.Point(87, 36)
        Me.lblIOX3Desc.Name = "lblIOX3Desc"
        Me.lblIOX3Desc.Size = New System.Drawing.Size(50, 13)
        Me.lblIOX3Desc.TabIndex = 5
        Me.lblIOX3Desc.Text = "Inst Off 3"
        '
        'lblIOX4Desc
        '
        Me.lblIOX4Desc.AutoSize = True
        Me.lblIOX4Desc.Location = New System.Drawing.Point(87, 54)
        Me.lblIOX4Desc.Name = "lblIOX4Desc"
        Me.lblIOX4Desc.Size = New System.Drawing.Size(50, 13)
        Me.lblIOX4Desc.TabIndex = 5
        Me.lblIOX4Desc.Text = "Inst Off 4"
        '
        'lblIOX2
        '
        Me.lblIOX2.AutoSize = True
        Me.lblIOX2.Location = New System.Drawing.Point(143, 18)
        Me.lblIOX2.Name = "lblIOX2"
        Me.lblIOX2.Size = New System.Drawing.Size(17, 13)
        Me.lblIOX2.TabIndex = 0
        Me.lblIOX2.Text = "[*]"
        '
        'lblIOX3
        '
        Me.lblIOX3.AutoSize = True
        Me.lblIOX3.Location = New System.Drawing.Point(143, 36)
        Me.lblIOX3.Name = "lblIOX3"
        Me.lblIOX3.Size = New System.Drawing.Size(17, 13)
        Me.lblIOX3.TabIndex = 0
        Me.lblIOX3.Text = "[*]"
        '
        'lblIOX4
        '
        Me.lblIOX4.AutoSize = True
        Me.lblIOX4.Location = New System.Drawing.Point(143, 54)
        Me.lblIOX4.Name = "lblIOX4"
        Me.lblIOX4.Size = New System.Drawing.Size(17, 13)
        Me.lblIOX4.TabIndex = 0
        Me.lblIOX4.Text = "[*]"
        '
        'lblIntMMstatusDesc
        '
        Me.lblIntMMstatusDesc.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblIntMMstatusDesc, 2)
        Me.lblIntMMstatusDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIntMMstatusDesc.Location = New System.Drawing.Point(3, 36)
        Me.lblIntMMstatusDesc.Name = "lblIntMMstatusDesc"
        Me.lblIntMMstatusDesc.Size = New System.Drawing.Size(78, 13)
        Me.lblIntMMstatusDesc.TabIndex = 5
        Me.lblIntMMstatusDesc.Text = "Status"
        '
        'lblAHModeDesc
        '
        Me.lblAHModeDesc.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblAHModeDesc, 2)
        Me.lblAHModeDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAHModeDesc.Location = New System.Drawing.Point(3, 54)
        Me.lblAHModeDesc.Name = "lblAHModeDesc"
        Me.lblAHModeDesc.Size = New System.Drawing.Size(78, 13)
        Me.lblAHModeDesc.TabIndex = 5
        Me.lblAHModeDesc.Text = "Daily Mode:"
        '
        'lnkChangeBatterySettings
        '
        Me.lnkChangeBatterySettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeBatterySettings.AutoSize = True
        Me.lnkChangeBatterySettings.Location = New System.Drawing.Point(176, 0)
        Me.lnkChangeBatterySettings.Name = "lnkChangeBatterySettings"
        Me.lnkChangeBatterySettings.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeBatterySettings.TabIndex = 7
        Me.lnkChangeBatterySettings.TabStop = True
        Me.lnkChangeBatterySettings.Text = "Change >>"
        '
        'ctlInterrupterInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.Controls.Add(Me.grpDescription)
        Me.Name = "ctlInterrupterInformation"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(244, 106)
        Me.grpDescription.ResumeLayout(False)
        Me.grpDescription.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lnkChangeBatterySettings As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblProgramDesc As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents lblAHModeDesc As System.Windows.Forms.Label
    Friend WithEvents lblInterruptionStatusDesc As System.Windows.Forms.Label
    Friend WithEvents lblInterruptionStatus As System.Windows.Forms.Label
    Friend WithEvents lblIOX1Desc As System.Windows.Forms.Label
    Friend WithEvents lblIOX1 As System.Windows.Forms.Label
    Friend WithEvents lblIOX2Desc As System.Windows.Forms.Label
    Friend WithEvents lblIOX3Desc As System.Windows.Forms.Label
    Friend WithEvents lblIOX4Desc As System.Windows.Forms.Label
    Friend WithEvents lblIOX2 As System.Windows.Forms.Label
    Friend WithEvents lblIOX3 As System.Windows.Forms.Label
    Friend WithEvents lblIOX4 As System.Windows.Forms.Label
    Friend WithEvents lblIntMMstatusDesc As System.Windows.Forms.Label

End Class
