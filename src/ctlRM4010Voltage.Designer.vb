<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlRM4010Voltage
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.grpRm4010Voltage = New System.Windows.Forms.GroupBox()
        Me.grpACOutages = New System.Windows.Forms.GroupBox()
        Me.lblRestoreInt = New System.Windows.Forms.Label()
        Me.lblFailInt = New System.Windows.Forms.Label()
        Me.lblRestore = New System.Windows.Forms.Label()
        Me.lblFail = New System.Windows.Forms.Label()
        Me.lblACFailDesc = New System.Windows.Forms.Label()
        Me.lblRestoreIntDesc = New System.Windows.Forms.Label()
        Me.lblRestoreDesc = New System.Windows.Forms.Label()
        Me.lblFailIntDesc = New System.Windows.Forms.Label()
        Me.lblDC = New System.Windows.Forms.Label()
        Me.lblSolar = New System.Windows.Forms.Label()
        Me.lblBatVolts = New System.Windows.Forms.Label()
        Me.lblBatType = New System.Windows.Forms.Label()
        Me.lblInstallDate = New System.Windows.Forms.Label()
        Me.lblInstallDesc = New System.Windows.Forms.Label()
        Me.lblBatteryTypeDesc = New System.Windows.Forms.Label()
        Me.lblVoltDesc = New System.Windows.Forms.Label()
        Me.lnkRM4010Voltage = New System.Windows.Forms.LinkLabel()
        Me.grpRm4010Voltage.SuspendLayout()
        Me.grpACOutages.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpRm4010Voltage
        '
        Me.grpRm4010Voltage.Controls.Add(Me.grpACOutages)
        Me.grpRm4010Voltage.Controls.Add(Me.lblDC)
        Me.grpRm4010Voltage.Controls.Add(Me.lblSolar)
        Me.grpRm4010Voltage.Controls.Add(Me.lblBatVolts)
        Me.grpRm4010Voltage.Controls.Add(Me.lblBatType)
        Me.grpRm4010Voltage.Controls.Add(Me.lblInstallDate)
        Me.grpRm4010Voltage.Controls.Add(Me.lblInstallDesc)
        Me.grpRm4010Voltage.Controls.Add(Me.lblBatteryTypeDesc)
        Me.grpRm4010Voltage.Controls.Add(Me.lblVoltDesc)
        Me.grpRm4010Voltage.Controls.Add(Me.lnkRM4010Voltage)
        Me.grpRm4010Voltage.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpRm4010Voltage.Location = New System.Drawing.Point(3, 3)
        Me.grpRm4010Voltage.Name = "grpRm4010Voltage"
        Me.grpRm4010Voltage.Size = New System.Drawing.Size(238, 174)
        Me.grpRm4010Voltage.TabIndex = 0
        Me.grpRm4010Voltage.TabStop = False
        Me.grpRm4010Voltage.Text = "Power Information"
        '
        'grpACOutages
        '
        Me.grpACOutages.Controls.Add(Me.lblRestoreInt)
        Me.grpACOutages.Controls.Add(Me.lblFailInt)
        Me.grpACOutages.Controls.Add(Me.lblRestore)
        Me.grpACOutages.Controls.Add(Me.lblFail)
        Me.grpACOutages.Controls.Add(Me.lblACFailDesc)
        Me.grpACOutages.Controls.Add(Me.lblRestoreIntDesc)
        Me.grpACOutages.Controls.Add(Me.lblRestoreDesc)
        Me.grpACOutages.Controls.Add(Me.lblFailIntDesc)
        Me.grpACOutages.Location = New System.Drawing.Point(5, 83)
        Me.grpACOutages.Name = "grpACOutages"
        Me.grpACOutages.Size = New System.Drawing.Size(224, 86)
        Me.grpACOutages.TabIndex = 13
        Me.grpACOutages.TabStop = False
        Me.grpACOutages.Text = "AC Outage Delays (in minutes)"
        '
        'lblRestoreInt
        '
        Me.lblRestoreInt.AutoSize = True
        Me.lblRestoreInt.Location = New System.Drawing.Point(186, 67)
        Me.lblRestoreInt.Name = "lblRestoreInt"
        Me.lblRestoreInt.Size = New System.Drawing.Size(0, 13)
        Me.lblRestoreInt.TabIndex = 16
        '
        'lblFailInt
        '
        Me.lblFailInt.AutoSize = True
        Me.lblFailInt.Location = New System.Drawing.Point(186, 50)
        Me.lblFailInt.Name = "lblFailInt"
        Me.lblFailInt.Size = New System.Drawing.Size(0, 13)
        Me.lblFailInt.TabIndex = 15
        '
        'lblRestore
        '
        Me.lblRestore.AutoSize = True
        Me.lblRestore.Location = New System.Drawing.Point(186, 33)
        Me.lblRestore.Name = "lblRestore"
        Me.lblRestore.Size = New System.Drawing.Size(0, 13)
        Me.lblRestore.TabIndex = 14
        '
        'lblFail
        '
        Me.lblFail.AutoSize = True
        Me.lblFail.Location = New System.Drawing.Point(186, 16)
        Me.lblFail.Name = "lblFail"
        Me.lblFail.Size = New System.Drawing.Size(0, 13)
        Me.lblFail.TabIndex = 13
        '
        'lblACFailDesc
        '
        Me.lblACFailDesc.AutoSize = True
        Me.lblACFailDesc.Location = New System.Drawing.Point(6, 16)
        Me.lblACFailDesc.Name = "lblACFailDesc"
        Me.lblACFailDesc.Size = New System.Drawing.Size(43, 13)
        Me.lblACFailDesc.TabIndex = 9
        Me.lblACFailDesc.Text = "AC Fail:"
        '
        'lblRestoreIntDesc
        '
        Me.lblRestoreIntDesc.AutoSize = True
        Me.lblRestoreIntDesc.Location = New System.Drawing.Point(6, 67)
        Me.lblRestoreIntDesc.Name = "lblRestoreIntDesc"
        Me.lblRestoreIntDesc.Size = New System.Drawing.Size(160, 13)
        Me.lblRestoreIntDesc.TabIndex = 12
        Me.lblRestoreIntDesc.Text = "AC Restored During Interruption:"
        '
        'lblRestoreDesc
        '
        Me.lblRestoreDesc.AutoSize = True
        Me.lblRestoreDesc.Location = New System.Drawing.Point(6, 33)
        Me.lblRestoreDesc.Name = "lblRestoreDesc"
        Me.lblRestoreDesc.Size = New System.Drawing.Size(70, 13)
        Me.lblRestoreDesc.TabIndex = 10
        Me.lblRestoreDesc.Text = "AC Restored:"
        '
        'lblFailIntDesc
        '
        Me.lblFailIntDesc.AutoSize = True
        Me.lblFailIntDesc.Location = New System.Drawing.Point(6, 50)
        Me.lblFailIntDesc.Name = "lblFailIntDesc"
        Me.lblFailIntDesc.Size = New System.Drawing.Size(138, 13)
        Me.lblFailIntDesc.TabIndex = 11
        Me.lblFailIntDesc.Text = "AC Fails During Interruption:"
        '
        'lblDC
        '
        Me.lblDC.AutoSize = True
        Me.lblDC.Location = New System.Drawing.Point(194, 20)
        Me.lblDC.Name = "lblDC"
        Me.lblDC.Size = New System.Drawing.Size(0, 13)
        Me.lblDC.TabIndex = 8
        '
        'lblSolar
        '
        Me.lblSolar.AutoSize = True
        Me.lblSolar.Location = New System.Drawing.Point(162, 20)
        Me.lblSolar.Name = "lblSolar"
        Me.lblSolar.Size = New System.Drawing.Size(0, 13)
        Me.lblSolar.TabIndex = 7
        '
        'lblBatVolts
        '
        Me.lblBatVolts.AutoSize = True
        Me.lblBatVolts.Location = New System.Drawing.Point(120, 20)
        Me.lblBatVolts.Name = "lblBatVolts"
        Me.lblBatVolts.Size = New System.Drawing.Size(0, 13)
        Me.lblBatVolts.TabIndex = 6
        '
        'lblBatType
        '
        Me.lblBatType.AutoSize = True
        Me.lblBatType.Location = New System.Drawing.Point(120, 37)
        Me.lblBatType.Name = "lblBatType"
        Me.lblBatType.Size = New System.Drawing.Size(0, 13)
        Me.lblBatType.TabIndex = 5
        '
        'lblInstallDate
        '
        Me.lblInstallDate.AutoSize = True
        Me.lblInstallDate.Location = New System.Drawing.Point(120, 53)
        Me.lblInstallDate.Name = "lblInstallDate"
        Me.lblInstallDate.Size = New System.Drawing.Size(0, 13)
        Me.lblInstallDate.TabIndex = 4
        '
        'lblInstallDesc
        '
        Me.lblInstallDesc.AutoSize = True
        Me.lblInstallDesc.Location = New System.Drawing.Point(4, 54)
        Me.lblInstallDesc.Name = "lblInstallDesc"
        Me.lblInstallDesc.Size = New System.Drawing.Size(75, 13)
        Me.lblInstallDesc.TabIndex = 3
        Me.lblInstallDesc.Text = "Date Installed:"
        '
        'lblBatteryTypeDesc
        '
        Me.lblBatteryTypeDesc.AutoSize = True
        Me.lblBatteryTypeDesc.Location = New System.Drawing.Point(5, 37)
        Me.lblBatteryTypeDesc.Name = "lblBatteryTypeDesc"
        Me.lblBatteryTypeDesc.Size = New System.Drawing.Size(70, 13)
        Me.lblBatteryTypeDesc.TabIndex = 2
        Me.lblBatteryTypeDesc.Text = "Battery Type:"
        '
        'lblVoltDesc
        '
        Me.lblVoltDesc.AutoSize = True
        Me.lblVoltDesc.Location = New System.Drawing.Point(5, 20)
        Me.lblVoltDesc.Name = "lblVoltDesc"
        Me.lblVoltDesc.Size = New System.Drawing.Size(116, 13)
        Me.lblVoltDesc.TabIndex = 1
        Me.lblVoltDesc.Text = "Bat/Solar/DC Voltages"
        '
        'lnkRM4010Voltage
        '
        Me.lnkRM4010Voltage.AutoSize = True
        Me.lnkRM4010Voltage.Location = New System.Drawing.Point(173, -1)
        Me.lnkRM4010Voltage.Name = "lnkRM4010Voltage"
        Me.lnkRM4010Voltage.Size = New System.Drawing.Size(59, 13)
        Me.lnkRM4010Voltage.TabIndex = 0
        Me.lnkRM4010Voltage.TabStop = True
        Me.lnkRM4010Voltage.Text = "Change >>"
        '
        'ctlRM4010Voltage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.[Fixed3D]
        Me.Controls.Add(Me.grpRm4010Voltage)
        Me.Name = "ctlRM4010Voltage"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(244, 185)
        Me.grpRm4010Voltage.ResumeLayout(False)
        Me.grpRm4010Voltage.PerformLayout()
        Me.grpACOutages.ResumeLayout(False)
        Me.grpACOutages.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpRm4010Voltage As System.Windows.Forms.GroupBox
    Friend WithEvents lnkRM4010Voltage As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVoltDesc As System.Windows.Forms.Label
    Friend WithEvents lblBatType As System.Windows.Forms.Label
    Friend WithEvents lblInstallDate As System.Windows.Forms.Label
    Friend WithEvents lblInstallDesc As System.Windows.Forms.Label
    Friend WithEvents lblBatteryTypeDesc As System.Windows.Forms.Label
    Friend WithEvents lblDC As System.Windows.Forms.Label
    Friend WithEvents lblSolar As System.Windows.Forms.Label
    Friend WithEvents lblBatVolts As System.Windows.Forms.Label
    Friend WithEvents lblRestoreIntDesc As System.Windows.Forms.Label
    Friend WithEvents lblFailIntDesc As System.Windows.Forms.Label
    Friend WithEvents lblRestoreDesc As System.Windows.Forms.Label
    Friend WithEvents lblACFailDesc As System.Windows.Forms.Label
    Friend WithEvents grpACOutages As System.Windows.Forms.GroupBox
    Friend WithEvents lblRestoreInt As System.Windows.Forms.Label
    Friend WithEvents lblFailInt As System.Windows.Forms.Label
    Friend WithEvents lblRestore As System.Windows.Forms.Label
    Friend WithEvents lblFail As System.Windows.Forms.Label
End Class
