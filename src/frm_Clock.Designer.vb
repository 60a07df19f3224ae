<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Clock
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
        Me.lblText = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.dtControllerClock = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPCClock = New System.Windows.Forms.Label()
        Me.chkSetToPCTime = New System.Windows.Forms.CheckBox()
        Me.tmrClockUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.nmTimeZone = New System.Windows.Forms.NumericUpDown()
        Me.lblUTCOffset = New System.Windows.Forms.Label()
        CType(Me.nmTimeZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 75)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(192, 33)
        Me.lblText.TabIndex = 5
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(210, 56)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'dtControllerClock
        '
        Me.dtControllerClock.CustomFormat = "HH:mm:ss"
        Me.dtControllerClock.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtControllerClock.Location = New System.Drawing.Point(94, 5)
        Me.dtControllerClock.Name = "dtControllerClock"
        Me.dtControllerClock.ShowUpDown = True
        Me.dtControllerClock.Size = New System.Drawing.Size(88, 20)
        Me.dtControllerClock.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Controller time:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "PC Time:"
        '
        'lblPCClock
        '
        Me.lblPCClock.AutoSize = True
        Me.lblPCClock.Location = New System.Drawing.Point(91, 56)
        Me.lblPCClock.Name = "lblPCClock"
        Me.lblPCClock.Size = New System.Drawing.Size(61, 13)
        Me.lblPCClock.TabIndex = 4
        Me.lblPCClock.Text = "HH:MM:SS"
        '
        'chkSetToPCTime
        '
        Me.chkSetToPCTime.AutoSize = True
        Me.chkSetToPCTime.Location = New System.Drawing.Point(55, 25)
        Me.chkSetToPCTime.Name = "chkSetToPCTime"
        Me.chkSetToPCTime.Size = New System.Drawing.Size(97, 17)
        Me.chkSetToPCTime.TabIndex = 2
        Me.chkSetToPCTime.Text = "Set to PC Time"
        Me.chkSetToPCTime.UseVisualStyleBackColor = True
        '
        'tmrClockUpdate
        '
        Me.tmrClockUpdate.Interval = 5000
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(210, 85)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 7
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'nmTimeZone
        '
        Me.nmTimeZone.Location = New System.Drawing.Point(226, 22)
        Me.nmTimeZone.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nmTimeZone.Minimum = New Decimal(New Integer() {13, 0, 0, -2147483648})
        Me.nmTimeZone.Name = "nmTimeZone"
        Me.nmTimeZone.Size = New System.Drawing.Size(44, 20)
        Me.nmTimeZone.TabIndex = 8
        '
        'lblUTCOffset
        '
        Me.lblUTCOffset.AutoSize = True
        Me.lblUTCOffset.Location = New System.Drawing.Point(210, 5)
        Me.lblUTCOffset.Name = "lblUTCOffset"
        Me.lblUTCOffset.Size = New System.Drawing.Size(78, 13)
        Me.lblUTCOffset.TabIndex = 3
        Me.lblUTCOffset.Text = "UTC Offset (hr)"
        '
        'frm_Clock
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(292, 117)
        Me.ControlBox = False
        Me.Controls.Add(Me.nmTimeZone)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.chkSetToPCTime)
        Me.Controls.Add(Me.lblPCClock)
        Me.Controls.Add(Me.lblUTCOffset)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtControllerClock)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_Clock"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Controller Clock"
        CType(Me.nmTimeZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents dtControllerClock As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPCClock As System.Windows.Forms.Label
    Friend WithEvents chkSetToPCTime As System.Windows.Forms.CheckBox
    Friend WithEvents tmrClockUpdate As System.Windows.Forms.Timer
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents nmTimeZone As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUTCOffset As System.Windows.Forms.Label
End Class
