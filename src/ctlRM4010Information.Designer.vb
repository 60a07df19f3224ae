<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlRM4010Information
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
        Me.txtSyncMode = New System.Windows.Forms.TextBox()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.lblSyncMode = New System.Windows.Forms.Label()
        Me.lblOutputMode = New System.Windows.Forms.Label()
        Me.txtDelay = New System.Windows.Forms.TextBox()
        Me.lblDelay = New System.Windows.Forms.Label()
        Me.txtUnitNum = New System.Windows.Forms.TextBox()
        Me.lblUnitNum = New System.Windows.Forms.Label()
        Me.txtNumUnits = New System.Windows.Forms.TextBox()
        Me.lblNumUnits = New System.Windows.Forms.Label()
        Me.txtOffTime = New System.Windows.Forms.TextBox()
        Me.lblOffTime = New System.Windows.Forms.Label()
        Me.txtOnTime = New System.Windows.Forms.TextBox()
        Me.lblOnTime = New System.Windows.Forms.Label()
        Me.txtStopDate = New System.Windows.Forms.TextBox()
        Me.lblStopDate = New System.Windows.Forms.Label()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.txtMode = New System.Windows.Forms.TextBox()
        Me.lblInterrupterMode = New System.Windows.Forms.Label()
        Me.txtEnabled = New System.Windows.Forms.TextBox()
        Me.lblInterrupterStatusDesc = New System.Windows.Forms.Label()
        Me.lnkChangeInterruptSettings = New System.Windows.Forms.LinkLabel()
        Me.grpDescription.SuspendLayout
        Me.SuspendLayout
        '
        'grpDescription
        '
        Me.grpDescription.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDescription.Controls.Add(Me.txtSyncMode)
        Me.grpDescription.Controls.Add(Me.txtOutput)
        Me.grpDescription.Controls.Add(Me.lblSyncMode)
        Me.grpDescription.Controls.Add(Me.lblOutputMode)
        Me.grpDescription.Controls.Add(Me.txtDelay)
        Me.grpDescription.Controls.Add(Me.lblDelay)
        Me.grpDescription.Controls.Add(Me.txtUnitNum)
        Me.grpDescription.Controls.Add(Me.lblUnitNum)
        Me.grpDescription.Controls.Add(Me.txtNumUnits)
        Me.grpDescription.Controls.Add(Me.lblNumUnits)
        Me.grpDescription.Controls.Add(Me.txtOffTime)
        Me.grpDescription.Controls.Add(Me.lblOffTime)
        Me.grpDescription.Controls.Add(Me.txtOnTime)
        Me.grpDescription.Controls.Add(Me.lblOnTime)
        Me.grpDescription.Controls.Add(Me.txtStopDate)
        Me.grpDescription.Controls.Add(Me.lblStopDate)
        Me.grpDescription.Controls.Add(Me.txtStartDate)
        Me.grpDescription.Controls.Add(Me.lblStartDate)
        Me.grpDescription.Controls.Add(Me.txtMode)
        Me.grpDescription.Controls.Add(Me.lblInterrupterMode)
        Me.grpDescription.Controls.Add(Me.txtEnabled)
        Me.grpDescription.Controls.Add(Me.lblInterrupterStatusDesc)
        Me.grpDescription.Controls.Add(Me.lnkChangeInterruptSettings)
        Me.grpDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDescription.Location = New System.Drawing.Point(3, 3)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(288, 142)
        Me.grpDescription.TabIndex = 7
        Me.grpDescription.TabStop = false
        Me.grpDescription.Text = "Interrupter Information"
        '
        'txtSyncMode
        '
        Me.txtSyncMode.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtSyncMode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSyncMode.ForeColor = System.Drawing.Color.Black
        Me.txtSyncMode.Location = New System.Drawing.Point(225, 37)
        Me.txtSyncMode.Name = "txtSyncMode"
        Me.txtSyncMode.ReadOnly = true
        Me.txtSyncMode.Size = New System.Drawing.Size(58, 13)
        Me.txtSyncMode.TabIndex = 30
        '
        'txtOutput
        '
        Me.txtOutput.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtOutput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOutput.ForeColor = System.Drawing.Color.Black
        Me.txtOutput.Location = New System.Drawing.Point(73, 37)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = true
        Me.txtOutput.Size = New System.Drawing.Size(84, 13)
        Me.txtOutput.TabIndex = 29
        '
        'lblSyncMode
        '
        Me.lblSyncMode.AutoSize = true
        Me.lblSyncMode.Location = New System.Drawing.Point(160, 37)
        Me.lblSyncMode.Name = "lblSyncMode"
        Me.lblSyncMode.Size = New System.Drawing.Size(64, 13)
        Me.lblSyncMode.TabIndex = 28
        Me.lblSyncMode.Text = "Sync Mode:"
        '
        'lblOutputMode
        '
        Me.lblOutputMode.AutoSize = true
        Me.lblOutputMode.Location = New System.Drawing.Point(3, 37)
        Me.lblOutputMode.Name = "lblOutputMode"
        Me.lblOutputMode.Size = New System.Drawing.Size(69, 13)
        Me.lblOutputMode.TabIndex = 27
        Me.lblOutputMode.Text = "OutputMode:"
        '
        'txtDelay
        '
        Me.txtDelay.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtDelay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDelay.ForeColor = System.Drawing.Color.Black
        Me.txtDelay.Location = New System.Drawing.Point(230, 100)
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.ReadOnly = true
        Me.txtDelay.Size = New System.Drawing.Size(44, 13)
        Me.txtDelay.TabIndex = 26
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = true
        Me.lblDelay.Location = New System.Drawing.Point(192, 100)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(37, 13)
        Me.lblDelay.TabIndex = 25
        Me.lblDelay.Text = "Delay:"
        '
        'txtUnitNum
        '
        Me.txtUnitNum.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtUnitNum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUnitNum.ForeColor = System.Drawing.Color.Black
        Me.txtUnitNum.Location = New System.Drawing.Point(143, 100)
        Me.txtUnitNum.Name = "txtUnitNum"
        Me.txtUnitNum.ReadOnly = true
        Me.txtUnitNum.Size = New System.Drawing.Size(32, 13)
        Me.txtUnitNum.TabIndex = 24
        '
        'lblUnitNum
        '
        Me.lblUnitNum.AutoSize = true
        Me.lblUnitNum.Location = New System.Drawing.Point(104, 100)
        Me.lblUnitNum.Name = "lblUnitNum"
        Me.lblUnitNum.Size = New System.Drawing.Size(39, 13)
        Me.lblUnitNum.TabIndex = 23
        Me.lblUnitNum.Text = "Unit #:"
        '
        'txtNumUnits
        '
        Me.txtNumUnits.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtNumUnits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumUnits.ForeColor = System.Drawing.Color.Black
        Me.txtNumUnits.Location = New System.Drawing.Point(48, 100)
        Me.txtNumUnits.Name = "txtNumUnits"
        Me.txtNumUnits.ReadOnly = true
        Me.txtNumUnits.Size = New System.Drawing.Size(33, 13)
        Me.txtNumUnits.TabIndex = 22
        '
        'lblNumUnits
        '
        Me.lblNumUnits.AutoSize = true
        Me.lblNumUnits.Location = New System.Drawing.Point(4, 100)
        Me.lblNumUnits.Name = "lblNumUnits"
        Me.lblNumUnits.Size = New System.Drawing.Size(44, 13)
        Me.lblNumUnits.TabIndex = 21
        Me.lblNumUnits.Text = "# Units:"
        '
        'txtOffTime
        '
        Me.txtOffTime.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtOffTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOffTime.ForeColor = System.Drawing.Color.Black
        Me.txtOffTime.Location = New System.Drawing.Point(241, 76)
        Me.txtOffTime.Name = "txtOffTime"
        Me.txtOffTime.ReadOnly = true
        Me.txtOffTime.Size = New System.Drawing.Size(44, 13)
        Me.txtOffTime.TabIndex = 19
        '
        'lblOffTime
        '
        Me.lblOffTime.AutoSize = true
        Me.lblOffTime.Location = New System.Drawing.Point(191, 76)
        Me.lblOffTime.Name = "lblOffTime"
        Me.lblOffTime.Size = New System.Drawing.Size(50, 13)
        Me.lblOffTime.TabIndex = 18
        Me.lblOffTime.Text = "Off Time:"
        '
        'txtOnTime
        '
        Me.txtOnTime.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtOnTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOnTime.ForeColor = System.Drawing.Color.Black
        Me.txtOnTime.Location = New System.Drawing.Point(241, 58)
        Me.txtOnTime.Name = "txtOnTime"
        Me.txtOnTime.ReadOnly = true
        Me.txtOnTime.Size = New System.Drawing.Size(44, 13)
        Me.txtOnTime.TabIndex = 17
        '
        'lblOnTime
        '
        Me.lblOnTime.AutoSize = true
        Me.lblOnTime.Location = New System.Drawing.Point(191, 58)
        Me.lblOnTime.Name = "lblOnTime"
        Me.lblOnTime.Size = New System.Drawing.Size(50, 13)
        Me.lblOnTime.TabIndex = 16
        Me.lblOnTime.Text = "On Time:"
        '
        'txtStopDate
        '
        Me.txtStopDate.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtStopDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStopDate.ForeColor = System.Drawing.Color.Black
        Me.txtStopDate.Location = New System.Drawing.Point(90, 76)
        Me.txtStopDate.Name = "txtStopDate"
        Me.txtStopDate.ReadOnly = true
        Me.txtStopDate.Size = New System.Drawing.Size(97, 13)
        Me.txtStopDate.TabIndex = 15
        '
        'lblStopDate
        '
        Me.lblStopDate.AutoSize = true
        Me.lblStopDate.Location = New System.Drawing.Point(4, 76)
        Me.lblStopDate.Name = "lblStopDate"
        Me.lblStopDate.Size = New System.Drawing.Size(86, 13)
        Me.lblStopDate.TabIndex = 14
        Me.lblStopDate.Text = "Stop Date/Time:"
        '
        'txtStartDate
        '
        Me.txtStartDate.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtStartDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStartDate.ForeColor = System.Drawing.Color.Black
        Me.txtStartDate.Location = New System.Drawing.Point(90, 58)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.ReadOnly = true
        Me.txtStartDate.Size = New System.Drawing.Size(97, 13)
        Me.txtStartDate.TabIndex = 13
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = true
        Me.lblStartDate.Location = New System.Drawing.Point(3, 58)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(86, 13)
        Me.lblStartDate.TabIndex = 12
        Me.lblStartDate.Text = "Start Date/Time:"
        '
        'txtMode
        '
        Me.txtMode.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtMode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMode.ForeColor = System.Drawing.Color.Black
        Me.txtMode.Location = New System.Drawing.Point(220, 16)
        Me.txtMode.Name = "txtMode"
        Me.txtMode.ReadOnly = true
        Me.txtMode.Size = New System.Drawing.Size(64, 13)
        Me.txtMode.TabIndex = 11
        '
        'lblInterrupterMode
        '
        Me.lblInterrupterMode.AutoSize = true
        Me.lblInterrupterMode.Location = New System.Drawing.Point(132, 16)
        Me.lblInterrupterMode.Name = "lblInterrupterMode"
        Me.lblInterrupterMode.Size = New System.Drawing.Size(88, 13)
        Me.lblInterrupterMode.TabIndex = 10
        Me.lblInterrupterMode.Text = "Interrupter Mode:"
        '
        'txtEnabled
        '
        Me.txtEnabled.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtEnabled.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEnabled.ForeColor = System.Drawing.Color.Black
        Me.txtEnabled.Location = New System.Drawing.Point(104, 16)
        Me.txtEnabled.Name = "txtEnabled"
        Me.txtEnabled.ReadOnly = true
        Me.txtEnabled.Size = New System.Drawing.Size(25, 13)
        Me.txtEnabled.TabIndex = 9
        '
        'lblInterrupterStatusDesc
        '
        Me.lblInterrupterStatusDesc.AutoSize = true
        Me.lblInterrupterStatusDesc.Location = New System.Drawing.Point(4, 16)
        Me.lblInterrupterStatusDesc.Name = "lblInterrupterStatusDesc"
        Me.lblInterrupterStatusDesc.Size = New System.Drawing.Size(100, 13)
        Me.lblInterrupterStatusDesc.TabIndex = 8
        Me.lblInterrupterStatusDesc.Text = "Interrupter Enabled:"
        '
        'lnkChangeInterruptSettings
        '
        Me.lnkChangeInterruptSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lnkChangeInterruptSettings.AutoSize = true
        Me.lnkChangeInterruptSettings.Location = New System.Drawing.Point(226, -2)
        Me.lnkChangeInterruptSettings.Name = "lnkChangeInterruptSettings"
        Me.lnkChangeInterruptSettings.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeInterruptSettings.TabIndex = 7
        Me.lnkChangeInterruptSettings.TabStop = true
        Me.lnkChangeInterruptSettings.Text = "Change >>"
        '
        'ctlRM4010Information
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.Controls.Add(Me.grpDescription)
        Me.Name = "ctlRM4010Information"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(294, 148)
        Me.grpDescription.ResumeLayout(false)
        Me.grpDescription.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lnkChangeInterruptSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents txtMode As System.Windows.Forms.TextBox
    Friend WithEvents lblInterrupterMode As System.Windows.Forms.Label
    Friend WithEvents txtEnabled As System.Windows.Forms.TextBox
    Friend WithEvents lblInterrupterStatusDesc As System.Windows.Forms.Label
    Friend WithEvents txtStopDate As System.Windows.Forms.TextBox
    Friend WithEvents lblStopDate As System.Windows.Forms.Label
    Friend WithEvents txtOffTime As System.Windows.Forms.TextBox
    Friend WithEvents lblOffTime As System.Windows.Forms.Label
    Friend WithEvents txtOnTime As System.Windows.Forms.TextBox
    Friend WithEvents lblOnTime As System.Windows.Forms.Label
    Friend WithEvents lblNumUnits As System.Windows.Forms.Label
    Friend WithEvents txtDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents txtUnitNum As System.Windows.Forms.TextBox
    Friend WithEvents lblUnitNum As System.Windows.Forms.Label
    Friend WithEvents txtNumUnits As System.Windows.Forms.TextBox
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents lblSyncMode As System.Windows.Forms.Label
    Friend WithEvents lblOutputMode As System.Windows.Forms.Label
    Friend WithEvents txtSyncMode As System.Windows.Forms.TextBox

End Class
