<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Battery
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
        Me.lblVolts = New System.Windows.Forms.Label()
        Me.dtInstallDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkToday = New System.Windows.Forms.CheckBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.grpACPower = New System.Windows.Forms.GroupBox()
        Me.lblTimeDesc = New System.Windows.Forms.Label()
        Me.lblRestoreOff = New System.Windows.Forms.Label()
        Me.lblFailOff = New System.Windows.Forms.Label()
        Me.lblRestoreOn = New System.Windows.Forms.Label()
        Me.lblFailOn = New System.Windows.Forms.Label()
        Me.spinnerRestoreInterruptor = New System.Windows.Forms.NumericUpDown()
        Me.spinnerFailInterruptor = New System.Windows.Forms.NumericUpDown()
        Me.spinnerRestore = New System.Windows.Forms.NumericUpDown()
        Me.spinnerFail = New System.Windows.Forms.NumericUpDown()
        Me.lblBatType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.grpACPower.SuspendLayout()
        CType(Me.spinnerRestoreInterruptor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinnerFailInterruptor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinnerRestore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinnerFail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(12, 371)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'lblVolts
        '
        Me.lblVolts.BackColor = System.Drawing.Color.Black
        Me.lblVolts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVolts.Font = New System.Drawing.Font("Lucida Console", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolts.ForeColor = System.Drawing.Color.Lime
        Me.lblVolts.Location = New System.Drawing.Point(58, 19)
        Me.lblVolts.Name = "lblVolts"
        Me.lblVolts.Padding = New System.Windows.Forms.Padding(5)
        Me.lblVolts.Size = New System.Drawing.Size(139, 36)
        Me.lblVolts.TabIndex = 0
        Me.lblVolts.Text = "--.- V"
        Me.lblVolts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtInstallDate
        '
        Me.dtInstallDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dtInstallDate.CustomFormat = """MM/dd/yyyy"""
        Me.dtInstallDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtInstallDate.Location = New System.Drawing.Point(34, 123)
        Me.dtInstallDate.Name = "dtInstallDate"
        Me.dtInstallDate.Size = New System.Drawing.Size(89, 20)
        Me.dtInstallDate.TabIndex = 4
        Me.dtInstallDate.Value = New Date(2006, 3, 29, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Battery Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Installed Date:"
        '
        'chkToday
        '
        Me.chkToday.AutoSize = True
        Me.chkToday.Location = New System.Drawing.Point(129, 126)
        Me.chkToday.Name = "chkToday"
        Me.chkToday.Size = New System.Drawing.Size(98, 17)
        Me.chkToday.TabIndex = 5
        Me.chkToday.Text = "Installed Today"
        Me.chkToday.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 328)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(237, 40)
        Me.lblText.TabIndex = 6
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(176, 371)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 8
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'grpACPower
        '
        Me.grpACPower.Controls.Add(Me.lblTimeDesc)
        Me.grpACPower.Controls.Add(Me.lblRestoreOff)
        Me.grpACPower.Controls.Add(Me.lblFailOff)
        Me.grpACPower.Controls.Add(Me.lblRestoreOn)
        Me.grpACPower.Controls.Add(Me.lblFailOn)
        Me.grpACPower.Controls.Add(Me.spinnerRestoreInterruptor)
        Me.grpACPower.Controls.Add(Me.spinnerFailInterruptor)
        Me.grpACPower.Controls.Add(Me.spinnerRestore)
        Me.grpACPower.Controls.Add(Me.spinnerFail)
        Me.grpACPower.Location = New System.Drawing.Point(19, 158)
        Me.grpACPower.Name = "grpACPower"
        Me.grpACPower.Size = New System.Drawing.Size(223, 164)
        Me.grpACPower.TabIndex = 9
        Me.grpACPower.TabStop = False
        Me.grpACPower.Text = "AC Outage Delay"
        '
        'lblTimeDesc
        '
        Me.lblTimeDesc.AutoSize = True
        Me.lblTimeDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeDesc.Location = New System.Drawing.Point(45, 134)
        Me.lblTimeDesc.Name = "lblTimeDesc"
        Me.lblTimeDesc.Size = New System.Drawing.Size(104, 13)
        Me.lblTimeDesc.TabIndex = 8
        Me.lblTimeDesc.Text = "Times are in Minutes"
        '
        'lblRestoreOff
        '
        Me.lblRestoreOff.AutoSize = True
        Me.lblRestoreOff.Location = New System.Drawing.Point(4, 104)
        Me.lblRestoreOff.Name = "lblRestoreOff"
        Me.lblRestoreOff.Size = New System.Drawing.Size(157, 13)
        Me.lblRestoreOff.TabIndex = 7
        Me.lblRestoreOff.Text = "AC Restored During Interruption"
        '
        'lblFailOff
        '
        Me.lblFailOff.AutoSize = True
        Me.lblFailOff.Location = New System.Drawing.Point(4, 77)
        Me.lblFailOff.Name = "lblFailOff"
        Me.lblFailOff.Size = New System.Drawing.Size(135, 13)
        Me.lblFailOff.TabIndex = 6
        Me.lblFailOff.Text = "AC Fails During Interruption"
        '
        'lblRestoreOn
        '
        Me.lblRestoreOn.AutoSize = True
        Me.lblRestoreOn.Location = New System.Drawing.Point(4, 50)
        Me.lblRestoreOn.Name = "lblRestoreOn"
        Me.lblRestoreOn.Size = New System.Drawing.Size(67, 13)
        Me.lblRestoreOn.TabIndex = 5
        Me.lblRestoreOn.Text = "AC Restored"
        '
        'lblFailOn
        '
        Me.lblFailOn.AutoSize = True
        Me.lblFailOn.Location = New System.Drawing.Point(4, 23)
        Me.lblFailOn.Name = "lblFailOn"
        Me.lblFailOn.Size = New System.Drawing.Size(45, 13)
        Me.lblFailOn.TabIndex = 4
        Me.lblFailOn.Text = "AC Fails"
        '
        'spinnerRestoreInterruptor
        '
        Me.spinnerRestoreInterruptor.Location = New System.Drawing.Point(166, 101)
        Me.spinnerRestoreInterruptor.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.spinnerRestoreInterruptor.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.spinnerRestoreInterruptor.Name = "spinnerRestoreInterruptor"
        Me.spinnerRestoreInterruptor.Size = New System.Drawing.Size(47, 20)
        Me.spinnerRestoreInterruptor.TabIndex = 3
        Me.spinnerRestoreInterruptor.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'spinnerFailInterruptor
        '
        Me.spinnerFailInterruptor.Location = New System.Drawing.Point(166, 74)
        Me.spinnerFailInterruptor.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.spinnerFailInterruptor.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.spinnerFailInterruptor.Name = "spinnerFailInterruptor"
        Me.spinnerFailInterruptor.Size = New System.Drawing.Size(47, 20)
        Me.spinnerFailInterruptor.TabIndex = 2
        Me.spinnerFailInterruptor.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'spinnerRestore
        '
        Me.spinnerRestore.Location = New System.Drawing.Point(166, 47)
        Me.spinnerRestore.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.spinnerRestore.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.spinnerRestore.Name = "spinnerRestore"
        Me.spinnerRestore.Size = New System.Drawing.Size(47, 20)
        Me.spinnerRestore.TabIndex = 1
        Me.spinnerRestore.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'spinnerFail
        '
        Me.spinnerFail.Location = New System.Drawing.Point(166, 20)
        Me.spinnerFail.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.spinnerFail.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.spinnerFail.Name = "spinnerFail"
        Me.spinnerFail.Size = New System.Drawing.Size(47, 20)
        Me.spinnerFail.TabIndex = 0
        Me.spinnerFail.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lblBatType
        '
        Me.lblBatType.AutoSize = True
        Me.lblBatType.Location = New System.Drawing.Point(107, 79)
        Me.lblBatType.Name = "lblBatType"
        Me.lblBatType.Size = New System.Drawing.Size(11, 13)
        Me.lblBatType.TabIndex = 10
        Me.lblBatType.Text = "*"
        '
        'cmbType
        '
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(106, 76)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(136, 21)
        Me.cmbType.TabIndex = 11
        '
        'frm_Battery
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(263, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblBatType)
        Me.Controls.Add(Me.grpACPower)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.chkToday)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtInstallDate)
        Me.Controls.Add(Me.lblVolts)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_Battery"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Power / Battery"
        Me.grpACPower.ResumeLayout(False)
        Me.grpACPower.PerformLayout()
        CType(Me.spinnerRestoreInterruptor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinnerFailInterruptor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinnerRestore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinnerFail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblVolts As System.Windows.Forms.Label
    Friend WithEvents dtInstallDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkToday As System.Windows.Forms.CheckBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents grpACPower As System.Windows.Forms.GroupBox
    Friend WithEvents spinnerRestore As System.Windows.Forms.NumericUpDown
    Friend WithEvents spinnerFail As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTimeDesc As System.Windows.Forms.Label
    Friend WithEvents lblRestoreOff As System.Windows.Forms.Label
    Friend WithEvents lblFailOff As System.Windows.Forms.Label
    Friend WithEvents lblRestoreOn As System.Windows.Forms.Label
    Friend WithEvents lblFailOn As System.Windows.Forms.Label
    Friend WithEvents spinnerRestoreInterruptor As System.Windows.Forms.NumericUpDown
    Friend WithEvents spinnerFailInterruptor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBatType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
End Class
