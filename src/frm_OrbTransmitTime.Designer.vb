<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_OrbTransmitTime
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_OrbTransmitTime))
        Me.cmdApply = New System.Windows.Forms.Button
        Me.lblText = New System.Windows.Forms.Label
        Me.lblCaptureTimeDesc = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nmMeasureHour = New System.Windows.Forms.NumericUpDown
        Me.chkDaysEnable = New System.Windows.Forms.CheckBox
        Me.chkTimezone = New System.Windows.Forms.CheckBox
        Me.TextDay4 = New System.Windows.Forms.TextBox
        Me.TextDay3 = New System.Windows.Forms.TextBox
        Me.TextDay2 = New System.Windows.Forms.TextBox
        Me.TextDay1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblUTCTransmitTime = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DDL_TimeInterv = New System.Windows.Forms.ComboBox
        Me.chkInterval = New System.Windows.Forms.CheckBox
        Me.txtTransmitInterval = New System.Windows.Forms.TextBox
        Me.btnMOD = New System.Windows.Forms.Button
        Me.cmdDone = New System.Windows.Forms.Button
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnHOD = New System.Windows.Forms.Button
        Me.thisToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.suggester = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nmMeasureHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdApply
        '
        Me.cmdApply.Enabled = False
        Me.suggester.SetError(Me.cmdApply, "Settings not applied yet")
        Me.cmdApply.Location = New System.Drawing.Point(9, 334)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(75, 23)
        Me.cmdApply.TabIndex = 4
        Me.cmdApply.Text = "Apply"
        Me.thisToolTip.SetToolTip(Me.cmdApply, "Apply settings")
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 302)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(239, 20)
        Me.lblText.TabIndex = 3
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCaptureTimeDesc
        '
        Me.lblCaptureTimeDesc.AutoSize = True
        Me.lblCaptureTimeDesc.Location = New System.Drawing.Point(12, 82)
        Me.lblCaptureTimeDesc.Name = "lblCaptureTimeDesc"
        Me.lblCaptureTimeDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblCaptureTimeDesc.TabIndex = 6
        Me.lblCaptureTimeDesc.Text = "at this time:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nmMeasureHour)
        Me.GroupBox1.Controls.Add(Me.chkDaysEnable)
        Me.GroupBox1.Controls.Add(Me.chkTimezone)
        Me.GroupBox1.Controls.Add(Me.TextDay4)
        Me.GroupBox1.Controls.Add(Me.TextDay3)
        Me.GroupBox1.Controls.Add(Me.TextDay2)
        Me.GroupBox1.Controls.Add(Me.TextDay1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblUTCTransmitTime)
        Me.GroupBox1.Controls.Add(Me.lblCaptureTimeDesc)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 139)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report on Specific Days"
        '
        'nmMeasureHour
        '
        Me.nmMeasureHour.Location = New System.Drawing.Point(78, 80)
        Me.nmMeasureHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nmMeasureHour.Name = "nmMeasureHour"
        Me.nmMeasureHour.Size = New System.Drawing.Size(34, 20)
        Me.nmMeasureHour.TabIndex = 7
        '
        'chkDaysEnable
        '
        Me.chkDaysEnable.AutoSize = True
        Me.chkDaysEnable.Location = New System.Drawing.Point(6, 19)
        Me.chkDaysEnable.Name = "chkDaysEnable"
        Me.chkDaysEnable.Size = New System.Drawing.Size(160, 17)
        Me.chkDaysEnable.TabIndex = 0
        Me.chkDaysEnable.Text = "Send report on specific days"
        Me.thisToolTip.SetToolTip(Me.chkDaysEnable, "Select to enable reports sent on specific days")
        Me.chkDaysEnable.UseVisualStyleBackColor = True
        '
        'chkTimezone
        '
        Me.chkTimezone.AutoSize = True
        Me.chkTimezone.Location = New System.Drawing.Point(33, 106)
        Me.chkTimezone.Name = "chkTimezone"
        Me.chkTimezone.Size = New System.Drawing.Size(110, 17)
        Me.chkTimezone.TabIndex = 10
        Me.chkTimezone.Text = "Use PC time zone"
        Me.thisToolTip.SetToolTip(Me.chkTimezone, "Select this to use your local time as reference. Time is always saved as UTC time" & _
                " in the device.")
        Me.chkTimezone.UseVisualStyleBackColor = True
        '
        'TextDay4
        '
        Me.TextDay4.Location = New System.Drawing.Point(209, 43)
        Me.TextDay4.Name = "TextDay4"
        Me.TextDay4.Size = New System.Drawing.Size(27, 20)
        Me.TextDay4.TabIndex = 5
        Me.thisToolTip.SetToolTip(Me.TextDay4, "Select any day 1-31, 0 to disable.")
        '
        'TextDay3
        '
        Me.TextDay3.Location = New System.Drawing.Point(178, 43)
        Me.TextDay3.Name = "TextDay3"
        Me.TextDay3.Size = New System.Drawing.Size(27, 20)
        Me.TextDay3.TabIndex = 4
        Me.thisToolTip.SetToolTip(Me.TextDay3, "Select any day 1-31, 0 to disable.")
        '
        'TextDay2
        '
        Me.TextDay2.Location = New System.Drawing.Point(147, 43)
        Me.TextDay2.Name = "TextDay2"
        Me.TextDay2.Size = New System.Drawing.Size(27, 20)
        Me.TextDay2.TabIndex = 3
        Me.thisToolTip.SetToolTip(Me.TextDay2, "Select any day 1-31, 0 to disable.")
        '
        'TextDay1
        '
        Me.TextDay1.Location = New System.Drawing.Point(116, 43)
        Me.TextDay1.Name = "TextDay1"
        Me.TextDay1.Size = New System.Drawing.Size(27, 20)
        Me.TextDay1.TabIndex = 2
        Me.thisToolTip.SetToolTip(Me.TextDay1, "Select any day 1-31, 0 to disable.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Send on these days:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(113, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = ":00"
        '
        'lblUTCTransmitTime
        '
        Me.lblUTCTransmitTime.AutoSize = True
        Me.lblUTCTransmitTime.Location = New System.Drawing.Point(145, 82)
        Me.lblUTCTransmitTime.Name = "lblUTCTransmitTime"
        Me.lblUTCTransmitTime.Size = New System.Drawing.Size(57, 13)
        Me.lblUTCTransmitTime.TabIndex = 9
        Me.lblUTCTransmitTime.Text = "(UTC time)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DDL_TimeInterv)
        Me.GroupBox2.Controls.Add(Me.chkInterval)
        Me.GroupBox2.Controls.Add(Me.txtTransmitInterval)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(242, 55)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Report at Regular Intervals"
        '
        'DDL_TimeInterv
        '
        Me.DDL_TimeInterv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DDL_TimeInterv.FormattingEnabled = True
        Me.DDL_TimeInterv.Items.AddRange(New Object() {"Min", "Hours", "Days"})
        Me.DDL_TimeInterv.Location = New System.Drawing.Point(180, 22)
        Me.DDL_TimeInterv.Name = "DDL_TimeInterv"
        Me.DDL_TimeInterv.Size = New System.Drawing.Size(56, 21)
        Me.DDL_TimeInterv.TabIndex = 4
        '
        'chkInterval
        '
        Me.chkInterval.AutoSize = True
        Me.chkInterval.Location = New System.Drawing.Point(9, 24)
        Me.chkInterval.Name = "chkInterval"
        Me.chkInterval.Size = New System.Drawing.Size(119, 17)
        Me.chkInterval.TabIndex = 0
        Me.chkInterval.Text = "Send a report every"
        Me.thisToolTip.SetToolTip(Me.chkInterval, "Select to enable reports sent at regular intervals")
        Me.chkInterval.UseVisualStyleBackColor = True
        '
        'txtTransmitInterval
        '
        Me.txtTransmitInterval.Location = New System.Drawing.Point(131, 22)
        Me.txtTransmitInterval.Name = "txtTransmitInterval"
        Me.txtTransmitInterval.Size = New System.Drawing.Size(43, 20)
        Me.txtTransmitInterval.TabIndex = 2
        Me.thisToolTip.SetToolTip(Me.txtTransmitInterval, "Max number of minutes is 999999.  Hours is 16666.  Days is 694")
        '
        'btnMOD
        '
        Me.btnMOD.Location = New System.Drawing.Point(15, 19)
        Me.btnMOD.Name = "btnMOD"
        Me.btnMOD.Size = New System.Drawing.Size(115, 23)
        Me.btnMOD.TabIndex = 0
        Me.btnMOD.Text = "Measurement"
        Me.thisToolTip.SetToolTip(Me.btnMOD, "Request a measurement from the unit to be sent")
        Me.btnMOD.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(176, 334)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 5
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnHOD)
        Me.GroupBox3.Controls.Add(Me.btnMOD)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(242, 78)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Request packets"
        '
        'btnHOD
        '
        Me.btnHOD.Location = New System.Drawing.Point(15, 48)
        Me.btnHOD.Name = "btnHOD"
        Me.btnHOD.Size = New System.Drawing.Size(115, 23)
        Me.btnHOD.TabIndex = 1
        Me.btnHOD.Text = "IntelliHeatlh Status"
        Me.thisToolTip.SetToolTip(Me.btnHOD, "Request a health status update from the unit to be sent")
        Me.btnHOD.UseVisualStyleBackColor = True
        '
        'suggester
        '
        Me.suggester.BlinkRate = 2000
        Me.suggester.ContainerControl = Me
        Me.suggester.Icon = CType(resources.GetObject("suggester.Icon"), System.Drawing.Icon)
        '
        'frm_OrbTransmitTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(263, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_OrbTransmitTime"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reports"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nmMeasureHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblCaptureTimeDesc As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnMOD As System.Windows.Forms.Button
    Friend WithEvents chkInterval As System.Windows.Forms.CheckBox
    Friend WithEvents txtTransmitInterval As System.Windows.Forms.TextBox
    Friend WithEvents chkDaysEnable As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimezone As System.Windows.Forms.CheckBox
    Friend WithEvents TextDay4 As System.Windows.Forms.TextBox
    Friend WithEvents TextDay3 As System.Windows.Forms.TextBox
    Friend WithEvents TextDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TextDay1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nmMeasureHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUTCTransmitTime As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHOD As System.Windows.Forms.Button
    Friend WithEvents thisToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents suggester As System.Windows.Forms.ErrorProvider
    Friend WithEvents DDL_TimeInterv As System.Windows.Forms.ComboBox
End Class
