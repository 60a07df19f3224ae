<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PortandBaudPref
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.grpPort = New System.Windows.Forms.GroupBox
        Me.chkListPorts = New System.Windows.Forms.CheckedListBox
        Me.grpBaud = New System.Windows.Forms.GroupBox
        Me.chk115200 = New System.Windows.Forms.CheckBox
        Me.chk9600 = New System.Windows.Forms.CheckBox
        Me.chkSelect = New System.Windows.Forms.CheckBox
        Me.chk4800 = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.grpPort.SuspendLayout()
        Me.grpBaud.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPort
        '
        Me.grpPort.Controls.Add(Me.chkListPorts)
        Me.grpPort.Location = New System.Drawing.Point(12, 28)
        Me.grpPort.Name = "grpPort"
        Me.grpPort.Size = New System.Drawing.Size(214, 265)
        Me.grpPort.TabIndex = 0
        Me.grpPort.TabStop = False
        Me.grpPort.Text = "Available Ports"
        '
        'chkListPorts
        '
        Me.chkListPorts.FormattingEnabled = True
        Me.chkListPorts.Location = New System.Drawing.Point(6, 19)
        Me.chkListPorts.Name = "chkListPorts"
        Me.chkListPorts.Size = New System.Drawing.Size(197, 229)
        Me.chkListPorts.TabIndex = 0
        '
        'grpBaud
        '
        Me.grpBaud.Controls.Add(Me.chk115200)
        Me.grpBaud.Controls.Add(Me.chk9600)
        Me.grpBaud.Controls.Add(Me.chkSelect)
        Me.grpBaud.Controls.Add(Me.chk4800)
        Me.grpBaud.Location = New System.Drawing.Point(245, 28)
        Me.grpBaud.Name = "grpBaud"
        Me.grpBaud.Size = New System.Drawing.Size(182, 265)
        Me.grpBaud.TabIndex = 1
        Me.grpBaud.TabStop = False
        Me.grpBaud.Text = "Available Baud Rates"
        '
        'chk115200
        '
        Me.chk115200.AutoSize = True
        Me.chk115200.Location = New System.Drawing.Point(18, 124)
        Me.chk115200.Name = "chk115200"
        Me.chk115200.Size = New System.Drawing.Size(104, 17)
        Me.chk115200.TabIndex = 3
        Me.chk115200.Text = "APM4AM-GSM1"
        Me.chk115200.UseVisualStyleBackColor = True
        '
        'chk9600
        '
        Me.chk9600.AutoSize = True
        Me.chk9600.Location = New System.Drawing.Point(18, 90)
        Me.chk9600.Name = "chk9600"
        Me.chk9600.Size = New System.Drawing.Size(140, 17)
        Me.chk9600.TabIndex = 2
        Me.chk9600.Text = "All other Bullhorn RMU's"
        Me.chk9600.UseVisualStyleBackColor = True
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Location = New System.Drawing.Point(18, 19)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(70, 17)
        Me.chkSelect.TabIndex = 1
        Me.chkSelect.Text = "Select All"
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'chk4800
        '
        Me.chk4800.AutoSize = True
        Me.chk4800.Location = New System.Drawing.Point(18, 54)
        Me.chk4800.Name = "chk4800"
        Me.chk4800.Size = New System.Drawing.Size(49, 17)
        Me.chk4800.TabIndex = 0
        Me.chk4800.Text = "ICP+"
        Me.chk4800.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(352, 307)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(252, 307)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "Apply"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(11, 307)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(126, 23)
        Me.btnRemove.TabIndex = 5
        Me.btnRemove.Text = "Delete Preference File"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'PortandBaudPref
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 347)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpBaud)
        Me.Controls.Add(Me.grpPort)
        Me.Name = "PortandBaudPref"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Port and Baud Preferences "
        Me.grpPort.ResumeLayout(False)
        Me.grpBaud.ResumeLayout(False)
        Me.grpBaud.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPort As System.Windows.Forms.GroupBox
    Friend WithEvents grpBaud As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents chk115200 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9600 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelect As System.Windows.Forms.CheckBox
    Friend WithEvents chk4800 As System.Windows.Forms.CheckBox
    Friend WithEvents chkListPorts As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
End Class
