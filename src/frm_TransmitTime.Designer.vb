<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TransmitTime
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.dtCaptureTime = New System.Windows.Forms.DateTimePicker()
        Me.lblActualTransmitTimeDesc = New System.Windows.Forms.Label()
        Me.chkUseDelay = New System.Windows.Forms.CheckBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.dtReportTime = New System.Windows.Forms.DateTimePicker()
        Me.lblCaptureTimeDesc = New System.Windows.Forms.Label()
        Me.lblReportTimeDesc = New System.Windows.Forms.Label()
        Me.lblActualTransmitTime = New System.Windows.Forms.Label()
        Me.cmbReportInterval = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(16, 305)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'dtCaptureTime
        '
        Me.dtCaptureTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dtCaptureTime.CustomFormat = "HH:mm:ss"
        Me.dtCaptureTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtCaptureTime.Location = New System.Drawing.Point(146, 49)
        Me.dtCaptureTime.Name = "dtCaptureTime"
        Me.dtCaptureTime.ShowUpDown = True
        Me.dtCaptureTime.Size = New System.Drawing.Size(90, 20)
        Me.dtCaptureTime.TabIndex = 3
        Me.dtCaptureTime.Value = New Date(2006, 4, 6, 0, 0, 0, 0)
        '
        'lblActualTransmitTimeDesc
        '
        Me.lblActualTransmitTimeDesc.AutoSize = True
        Me.lblActualTransmitTimeDesc.Location = New System.Drawing.Point(21, 84)
        Me.lblActualTransmitTimeDesc.Name = "lblActualTransmitTimeDesc"
        Me.lblActualTransmitTimeDesc.Size = New System.Drawing.Size(109, 13)
        Me.lblActualTransmitTimeDesc.TabIndex = 4
        Me.lblActualTransmitTimeDesc.Text = "Actual Transmit Time:"
        Me.lblActualTransmitTimeDesc.Visible = False
        '
        'chkUseDelay
        '
        Me.chkUseDelay.AutoSize = True
        Me.chkUseDelay.Location = New System.Drawing.Point(24, 100)
        Me.chkUseDelay.Name = "chkUseDelay"
        Me.chkUseDelay.Size = New System.Drawing.Size(75, 17)
        Me.chkUseDelay.TabIndex = 6
        Me.chkUseDelay.Text = "Add Delay"
        Me.chkUseDelay.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 224)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(245, 66)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtReportTime
        '
        Me.dtReportTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dtReportTime.CustomFormat = "HH:mm:ss"
        Me.dtReportTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtReportTime.Location = New System.Drawing.Point(146, 23)
        Me.dtReportTime.Name = "dtReportTime"
        Me.dtReportTime.ShowUpDown = True
        Me.dtReportTime.Size = New System.Drawing.Size(90, 20)
        Me.dtReportTime.TabIndex = 1
        Me.dtReportTime.Value = New Date(2006, 4, 6, 0, 0, 0, 0)
        '
        'lblCaptureTimeDesc
        '
        Me.lblCaptureTimeDesc.AutoSize = True
        Me.lblCaptureTimeDesc.Location = New System.Drawing.Point(6, 53)
        Me.lblCaptureTimeDesc.Name = "lblCaptureTimeDesc"
        Me.lblCaptureTimeDesc.Size = New System.Drawing.Size(134, 13)
        Me.lblCaptureTimeDesc.TabIndex = 2
        Me.lblCaptureTimeDesc.Text = "and use value captured at:"
        '
        'lblReportTimeDesc
        '
        Me.lblReportTimeDesc.AutoSize = True
        Me.lblReportTimeDesc.Location = New System.Drawing.Point(6, 27)
        Me.lblReportTimeDesc.Name = "lblReportTimeDesc"
        Me.lblReportTimeDesc.Size = New System.Drawing.Size(92, 13)
        Me.lblReportTimeDesc.TabIndex = 0
        Me.lblReportTimeDesc.Text = "Transmit report at:"
        '
        'lblActualTransmitTime
        '
        Me.lblActualTransmitTime.AutoSize = True
        Me.lblActualTransmitTime.Location = New System.Drawing.Point(159, 84)
        Me.lblActualTransmitTime.Name = "lblActualTransmitTime"
        Me.lblActualTransmitTime.Size = New System.Drawing.Size(49, 13)
        Me.lblActualTransmitTime.TabIndex = 5
        Me.lblActualTransmitTime.Text = "00:00:00"
        Me.lblActualTransmitTime.Visible = False
        '
        'cmbReportInterval
        '
        Me.cmbReportInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportInterval.FormattingEnabled = True
        Me.cmbReportInterval.Location = New System.Drawing.Point(9, 28)
        Me.cmbReportInterval.MaxDropDownItems = 12
        Me.cmbReportInterval.Name = "cmbReportInterval"
        Me.cmbReportInterval.Size = New System.Drawing.Size(121, 21)
        Me.cmbReportInterval.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkUseDelay)
        Me.GroupBox1.Controls.Add(Me.dtCaptureTime)
        Me.GroupBox1.Controls.Add(Me.lblReportTimeDesc)
        Me.GroupBox1.Controls.Add(Me.dtReportTime)
        Me.GroupBox1.Controls.Add(Me.lblCaptureTimeDesc)
        Me.GroupBox1.Controls.Add(Me.lblActualTransmitTimeDesc)
        Me.GroupBox1.Controls.Add(Me.lblActualTransmitTime)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 139)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Set device to transmit as follows"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbReportInterval)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 157)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(242, 64)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "And repeat every"
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(182, 305)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 4
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'frm_TransmitTime
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(276, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_TransmitTime"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transmission Schedule"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents dtCaptureTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblActualTransmitTimeDesc As System.Windows.Forms.Label
    Friend WithEvents chkUseDelay As System.Windows.Forms.CheckBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents dtReportTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCaptureTimeDesc As System.Windows.Forms.Label
    Friend WithEvents lblReportTimeDesc As System.Windows.Forms.Label
    Friend WithEvents lblActualTransmitTime As System.Windows.Forms.Label
    Friend WithEvents cmbReportInterval As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
End Class
