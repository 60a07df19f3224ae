Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AMR6_ChannelConfig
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
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.txtIndexRead = New System.Windows.Forms.TextBox()
        Me.txtEngUnitsPerPulse = New System.Windows.Forms.TextBox()
        Me.txtMeterFactor = New System.Windows.Forms.TextBox()
        Me.lblEngUnitsPerPulseDesc = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nmReadIndex = New System.Windows.Forms.NumericUpDown()
        Me.lblIndexRead = New System.Windows.Forms.Label()
        Me.lblMeterFactor = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nmRead_5 = New System.Windows.Forms.NumericUpDown()
        Me.lblSensorValueDesc = New System.Windows.Forms.Label()
        Me.nmRead_4 = New System.Windows.Forms.NumericUpDown()
        Me.lblEqRead = New System.Windows.Forms.Label()
        Me.nmRead_0 = New System.Windows.Forms.NumericUpDown()
        Me.nmRead_3 = New System.Windows.Forms.NumericUpDown()
        Me.nmRead_1 = New System.Windows.Forms.NumericUpDown()
        Me.nmRead_2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nmReadIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nmRead_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmRead_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmRead_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmRead_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmRead_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmRead_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(12, 307)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblText.Location = New System.Drawing.Point(12, 273)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(329, 31)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDone.AutoSize = True
        Me.cmdDone.Location = New System.Drawing.Point(266, 307)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 4
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'txtIndexRead
        '
        Me.txtIndexRead.Location = New System.Drawing.Point(178, 51)
        Me.txtIndexRead.Name = "txtIndexRead"
        Me.txtIndexRead.ReadOnly = True
        Me.txtIndexRead.Size = New System.Drawing.Size(99, 20)
        Me.txtIndexRead.TabIndex = 3
        Me.txtIndexRead.Text = "First index to read"
        '
        'txtEngUnitsPerPulse
        '
        Me.txtEngUnitsPerPulse.Location = New System.Drawing.Point(178, 13)
        Me.txtEngUnitsPerPulse.Name = "txtEngUnitsPerPulse"
        Me.txtEngUnitsPerPulse.Size = New System.Drawing.Size(124, 20)
        Me.txtEngUnitsPerPulse.TabIndex = 1
        Me.txtEngUnitsPerPulse.Text = "Eng Units Per Pulse"
        '
        'txtMeterFactor
        '
        Me.txtMeterFactor.Location = New System.Drawing.Point(178, 89)
        Me.txtMeterFactor.Name = "txtMeterFactor"
        Me.txtMeterFactor.ReadOnly = True
        Me.txtMeterFactor.Size = New System.Drawing.Size(124, 20)
        Me.txtMeterFactor.TabIndex = 6
        Me.txtMeterFactor.Text = "Meter Factor"
        '
        'lblEngUnitsPerPulseDesc
        '
        Me.lblEngUnitsPerPulseDesc.Location = New System.Drawing.Point(20, 16)
        Me.lblEngUnitsPerPulseDesc.Name = "lblEngUnitsPerPulseDesc"
        Me.lblEngUnitsPerPulseDesc.Size = New System.Drawing.Size(158, 33)
        Me.lblEngUnitsPerPulseDesc.TabIndex = 0
        Me.lblEngUnitsPerPulseDesc.Text = "Engineering units per pulse  (Pulse weight)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.nmReadIndex)
        Me.GroupBox1.Controls.Add(Me.lblIndexRead)
        Me.GroupBox1.Controls.Add(Me.lblMeterFactor)
        Me.GroupBox1.Controls.Add(Me.lblEngUnitsPerPulseDesc)
        Me.GroupBox1.Controls.Add(Me.txtIndexRead)
        Me.GroupBox1.Controls.Add(Me.txtEngUnitsPerPulse)
        Me.GroupBox1.Controls.Add(Me.txtMeterFactor)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 116)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Meter Setup and Scaling"
        '
        'nmReadIndex
        '
        Me.nmReadIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmReadIndex.Location = New System.Drawing.Point(283, 46)
        Me.nmReadIndex.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nmReadIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmReadIndex.Name = "nmReadIndex"
        Me.nmReadIndex.ReadOnly = True
        Me.nmReadIndex.Size = New System.Drawing.Size(19, 29)
        Me.nmReadIndex.TabIndex = 4
        Me.nmReadIndex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblIndexRead
        '
        Me.lblIndexRead.AutoSize = True
        Me.lblIndexRead.Location = New System.Drawing.Point(20, 54)
        Me.lblIndexRead.Name = "lblIndexRead"
        Me.lblIndexRead.Size = New System.Drawing.Size(137, 13)
        Me.lblIndexRead.TabIndex = 2
        Me.lblIndexRead.Text = "First sensor index to register"
        '
        'lblMeterFactor
        '
        Me.lblMeterFactor.AutoSize = True
        Me.lblMeterFactor.Location = New System.Drawing.Point(90, 92)
        Me.lblMeterFactor.Name = "lblMeterFactor"
        Me.lblMeterFactor.Size = New System.Drawing.Size(67, 13)
        Me.lblMeterFactor.TabIndex = 5
        Me.lblMeterFactor.Text = "Meter Factor"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.nmRead_5)
        Me.GroupBox2.Controls.Add(Me.lblSensorValueDesc)
        Me.GroupBox2.Controls.Add(Me.nmRead_4)
        Me.GroupBox2.Controls.Add(Me.lblEqRead)
        Me.GroupBox2.Controls.Add(Me.nmRead_0)
        Me.GroupBox2.Controls.Add(Me.nmRead_3)
        Me.GroupBox2.Controls.Add(Me.nmRead_1)
        Me.GroupBox2.Controls.Add(Me.nmRead_2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 128)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Accumulator Value"
        '
        'nmRead_5
        '
        Me.nmRead_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmRead_5.Location = New System.Drawing.Point(58, 19)
        Me.nmRead_5.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmRead_5.Name = "nmRead_5"
        Me.nmRead_5.ReadOnly = True
        Me.nmRead_5.Size = New System.Drawing.Size(40, 29)
        Me.nmRead_5.TabIndex = 0
        Me.nmRead_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSensorValueDesc
        '
        Me.lblSensorValueDesc.AutoSize = True
        Me.lblSensorValueDesc.Location = New System.Drawing.Point(60, 60)
        Me.lblSensorValueDesc.Name = "lblSensorValueDesc"
        Me.lblSensorValueDesc.Size = New System.Drawing.Size(231, 13)
        Me.lblSensorValueDesc.TabIndex = 6
        Me.lblSensorValueDesc.Text = "Equivalent engineering units read on the sensor"
        Me.lblSensorValueDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nmRead_4
        '
        Me.nmRead_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmRead_4.Location = New System.Drawing.Point(98, 19)
        Me.nmRead_4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmRead_4.Name = "nmRead_4"
        Me.nmRead_4.ReadOnly = True
        Me.nmRead_4.Size = New System.Drawing.Size(40, 29)
        Me.nmRead_4.TabIndex = 1
        Me.nmRead_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEqRead
        '
        Me.lblEqRead.BackColor = System.Drawing.Color.Black
        Me.lblEqRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEqRead.ForeColor = System.Drawing.Color.Lime
        Me.lblEqRead.Location = New System.Drawing.Point(95, 83)
        Me.lblEqRead.Name = "lblEqRead"
        Me.lblEqRead.Size = New System.Drawing.Size(160, 26)
        Me.lblEqRead.TabIndex = 7
        Me.lblEqRead.Text = "0000"
        Me.lblEqRead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nmRead_0
        '
        Me.nmRead_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmRead_0.Location = New System.Drawing.Point(258, 19)
        Me.nmRead_0.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmRead_0.Name = "nmRead_0"
        Me.nmRead_0.ReadOnly = True
        Me.nmRead_0.Size = New System.Drawing.Size(40, 29)
        Me.nmRead_0.TabIndex = 5
        Me.nmRead_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nmRead_3
        '
        Me.nmRead_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmRead_3.Location = New System.Drawing.Point(138, 19)
        Me.nmRead_3.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmRead_3.Name = "nmRead_3"
        Me.nmRead_3.ReadOnly = True
        Me.nmRead_3.Size = New System.Drawing.Size(40, 29)
        Me.nmRead_3.TabIndex = 2
        Me.nmRead_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nmRead_1
        '
        Me.nmRead_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmRead_1.Location = New System.Drawing.Point(218, 19)
        Me.nmRead_1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmRead_1.Name = "nmRead_1"
        Me.nmRead_1.ReadOnly = True
        Me.nmRead_1.Size = New System.Drawing.Size(40, 29)
        Me.nmRead_1.TabIndex = 4
        Me.nmRead_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nmRead_2
        '
        Me.nmRead_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmRead_2.Location = New System.Drawing.Point(178, 19)
        Me.nmRead_2.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmRead_2.Name = "nmRead_2"
        Me.nmRead_2.ReadOnly = True
        Me.nmRead_2.Size = New System.Drawing.Size(40, 29)
        Me.nmRead_2.TabIndex = 3
        Me.nmRead_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frm_AMR6_ChannelConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(353, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_AMR6_ChannelConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Channel setup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nmReadIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nmRead_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmRead_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmRead_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmRead_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmRead_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmRead_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents txtIndexRead As System.Windows.Forms.TextBox
    Friend WithEvents txtEngUnitsPerPulse As System.Windows.Forms.TextBox
    Friend WithEvents txtMeterFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblEngUnitsPerPulseDesc As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIndexRead As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nmRead_5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSensorValueDesc As System.Windows.Forms.Label
    Friend WithEvents nmRead_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEqRead As System.Windows.Forms.Label
    Friend WithEvents nmRead_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmRead_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmRead_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmRead_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMeterFactor As System.Windows.Forms.Label
    Friend WithEvents nmReadIndex As System.Windows.Forms.NumericUpDown

End Class
