Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlChannelsAMR
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.lnkChangeAMRSettings = New System.Windows.Forms.LinkLabel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblReadingDesc = New System.Windows.Forms.Label
        Me.lblMeaningDesc = New System.Windows.Forms.Label
        Me.lblMeaning = New System.Windows.Forms.Label
        Me.lblReading = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblOpenState = New System.Windows.Forms.Label
        Me.lblCloseState = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblUnitsPerPulseDesc = New System.Windows.Forms.Label
        Me.lblMeterFactorDesc = New System.Windows.Forms.Label
        Me.lblFirstDialPosDesc = New System.Windows.Forms.Label
        Me.lblUnitsPerPulse = New System.Windows.Forms.Label
        Me.lblFirstDialPosition = New System.Windows.Forms.Label
        Me.lblMeterFactor = New System.Windows.Forms.Label
        Me.tmrAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrShowLive = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.Location = New System.Drawing.Point(424, 72)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(86, 17)
        Me.chkAutoUpdate.TabIndex = 9
        Me.chkAutoUpdate.Text = "Auto Update"
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'btnReadNow
        '
        Me.btnReadNow.Location = New System.Drawing.Point(424, 43)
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
        Me.GroupBox1.Controls.Add(Me.lnkChangeAMRSettings)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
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
        Me.GroupBox1.Text = "Input"
        '
        'lnkChangeAMRSettings
        '
        Me.lnkChangeAMRSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeAMRSettings.AutoSize = True
        Me.lnkChangeAMRSettings.Location = New System.Drawing.Point(421, 0)
        Me.lnkChangeAMRSettings.Name = "lnkChangeAMRSettings"
        Me.lnkChangeAMRSettings.Size = New System.Drawing.Size(100, 13)
        Me.lnkChangeAMRSettings.TabIndex = 14
        Me.lnkChangeAMRSettings.TabStop = True
        Me.lnkChangeAMRSettings.Text = "Change Settings >>"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.lblReadingDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMeaningDesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMeaning, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblReading, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(23, 157)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(302, 80)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'lblReadingDesc
        '
        Me.lblReadingDesc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReadingDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblReadingDesc.ForeColor = System.Drawing.Color.White
        Me.lblReadingDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblReadingDesc.Name = "lblReadingDesc"
        Me.lblReadingDesc.Size = New System.Drawing.Size(110, 45)
        Me.lblReadingDesc.TabIndex = 0
        Me.lblReadingDesc.Text = "Current Read"
        Me.lblReadingDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeaningDesc
        '
        Me.lblMeaningDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblMeaningDesc, 2)
        Me.lblMeaningDesc.ForeColor = System.Drawing.Color.White
        Me.lblMeaningDesc.Location = New System.Drawing.Point(3, 50)
        Me.lblMeaningDesc.Name = "lblMeaningDesc"
        Me.lblMeaningDesc.Size = New System.Drawing.Size(156, 30)
        Me.lblMeaningDesc.TabIndex = 0
        Me.lblMeaningDesc.Text = "Sensor Equivalent"
        Me.lblMeaningDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeaning
        '
        Me.lblMeaning.BackColor = System.Drawing.Color.Black
        Me.lblMeaning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMeaning.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeaning.ForeColor = System.Drawing.Color.White
        Me.lblMeaning.Location = New System.Drawing.Point(165, 50)
        Me.lblMeaning.Name = "lblMeaning"
        Me.lblMeaning.Size = New System.Drawing.Size(134, 30)
        Me.lblMeaning.TabIndex = 0
        Me.lblMeaning.Text = "01234500"
        Me.lblMeaning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReading
        '
        Me.lblReading.BackColor = System.Drawing.Color.Black
        Me.lblReading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblReading, 2)
        Me.lblReading.Font = New System.Drawing.Font("Courier New", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReading.ForeColor = System.Drawing.Color.Lime
        Me.lblReading.Location = New System.Drawing.Point(119, 0)
        Me.lblReading.Name = "lblReading"
        Me.lblReading.Size = New System.Drawing.Size(180, 45)
        Me.lblReading.TabIndex = 0
        Me.lblReading.Text = "012345"
        Me.lblReading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOpenState, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCloseState, 4, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(23, 36)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(316, 39)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Input State"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOpenState
        '
        Me.lblOpenState.BackColor = System.Drawing.Color.White
        Me.lblOpenState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOpenState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenState.ForeColor = System.Drawing.Color.Lavender
        Me.lblOpenState.Location = New System.Drawing.Point(139, 0)
        Me.lblOpenState.Name = "lblOpenState"
        Me.lblOpenState.Size = New System.Drawing.Size(74, 34)
        Me.lblOpenState.TabIndex = 0
        Me.lblOpenState.Text = "OPEN"
        Me.lblOpenState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCloseState
        '
        Me.lblCloseState.BackColor = System.Drawing.Color.White
        Me.lblCloseState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCloseState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloseState.ForeColor = System.Drawing.Color.Lavender
        Me.lblCloseState.Location = New System.Drawing.Point(239, 0)
        Me.lblCloseState.Name = "lblCloseState"
        Me.lblCloseState.Size = New System.Drawing.Size(74, 34)
        Me.lblCloseState.TabIndex = 0
        Me.lblCloseState.Text = "CLOSE"
        Me.lblCloseState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.Controls.Add(Me.lblUnitsPerPulseDesc, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblMeterFactorDesc, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFirstDialPosDesc, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblUnitsPerPulse, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblFirstDialPosition, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblMeterFactor, 2, 4)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(23, 262)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(227, 70)
        Me.TableLayoutPanel3.TabIndex = 12
        '
        'lblUnitsPerPulseDesc
        '
        Me.lblUnitsPerPulseDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblUnitsPerPulseDesc.ForeColor = System.Drawing.Color.White
        Me.lblUnitsPerPulseDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblUnitsPerPulseDesc.Name = "lblUnitsPerPulseDesc"
        Me.lblUnitsPerPulseDesc.Size = New System.Drawing.Size(110, 20)
        Me.lblUnitsPerPulseDesc.TabIndex = 0
        Me.lblUnitsPerPulseDesc.Text = "Units per pulse"
        Me.lblUnitsPerPulseDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeterFactorDesc
        '
        Me.lblMeterFactorDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblMeterFactorDesc.ForeColor = System.Drawing.Color.White
        Me.lblMeterFactorDesc.Location = New System.Drawing.Point(3, 50)
        Me.lblMeterFactorDesc.Name = "lblMeterFactorDesc"
        Me.lblMeterFactorDesc.Size = New System.Drawing.Size(110, 20)
        Me.lblMeterFactorDesc.TabIndex = 0
        Me.lblMeterFactorDesc.Text = "Meter Factor"
        Me.lblMeterFactorDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFirstDialPosDesc
        '
        Me.lblFirstDialPosDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lblFirstDialPosDesc.ForeColor = System.Drawing.Color.White
        Me.lblFirstDialPosDesc.Location = New System.Drawing.Point(3, 25)
        Me.lblFirstDialPosDesc.Name = "lblFirstDialPosDesc"
        Me.lblFirstDialPosDesc.Size = New System.Drawing.Size(110, 20)
        Me.lblFirstDialPosDesc.TabIndex = 0
        Me.lblFirstDialPosDesc.Text = "First Dial Position"
        Me.lblFirstDialPosDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnitsPerPulse
        '
        Me.lblUnitsPerPulse.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitsPerPulse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUnitsPerPulse.ForeColor = System.Drawing.Color.Black
        Me.lblUnitsPerPulse.Location = New System.Drawing.Point(124, 0)
        Me.lblUnitsPerPulse.Name = "lblUnitsPerPulse"
        Me.lblUnitsPerPulse.Size = New System.Drawing.Size(100, 20)
        Me.lblUnitsPerPulse.TabIndex = 0
        Me.lblUnitsPerPulse.Text = "*"
        Me.lblUnitsPerPulse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFirstDialPosition
        '
        Me.lblFirstDialPosition.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstDialPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFirstDialPosition.ForeColor = System.Drawing.Color.Black
        Me.lblFirstDialPosition.Location = New System.Drawing.Point(124, 25)
        Me.lblFirstDialPosition.Name = "lblFirstDialPosition"
        Me.lblFirstDialPosition.Size = New System.Drawing.Size(100, 20)
        Me.lblFirstDialPosition.TabIndex = 0
        Me.lblFirstDialPosition.Text = "*"
        Me.lblFirstDialPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeterFactor
        '
        Me.lblMeterFactor.BackColor = System.Drawing.Color.Transparent
        Me.lblMeterFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeterFactor.ForeColor = System.Drawing.Color.Black
        Me.lblMeterFactor.Location = New System.Drawing.Point(124, 50)
        Me.lblMeterFactor.Name = "lblMeterFactor"
        Me.lblMeterFactor.Size = New System.Drawing.Size(100, 20)
        Me.lblMeterFactor.TabIndex = 0
        Me.lblMeterFactor.Text = "*"
        Me.lblMeterFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrAutoUpdate
        '
        Me.tmrAutoUpdate.Interval = 2002
        '
        'tmrShowLive
        '
        Me.tmrShowLive.Interval = 1000
        '
        'ctlChannelsAMR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ctlChannelsAMR"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(530, 357)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents btnReadNow As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tmrAutoUpdate As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnitsPerPulseDesc As System.Windows.Forms.Label
    Friend WithEvents lblMeterFactorDesc As System.Windows.Forms.Label
    Friend WithEvents lblFirstDialPosDesc As System.Windows.Forms.Label
    Friend WithEvents lblReadingDesc As System.Windows.Forms.Label
    Friend WithEvents lblUnitsPerPulse As System.Windows.Forms.Label
    Friend WithEvents lblFirstDialPosition As System.Windows.Forms.Label
    Friend WithEvents lblMeterFactor As System.Windows.Forms.Label
    Friend WithEvents lblReading As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMeaningDesc As System.Windows.Forms.Label
    Friend WithEvents lblMeaning As System.Windows.Forms.Label
    Friend WithEvents lnkChangeAMRSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblOpenState As System.Windows.Forms.Label
    Friend WithEvents lblCloseState As System.Windows.Forms.Label
    Friend WithEvents tmrShowLive As System.Windows.Forms.Timer

End Class
