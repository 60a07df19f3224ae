<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ICP_Battery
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
        Me.lblVolts = New System.Windows.Forms.Label
        Me.lblText = New System.Windows.Forms.Label
        Me.cmdDone = New System.Windows.Forms.Button
        Me.nmBatteryAlmLevel = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSync = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.txtPwrPersistence = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.picACPresent = New System.Windows.Forms.PictureBox
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.nmBatteryAlmLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picACPresent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVolts
        '
        Me.lblVolts.BackColor = System.Drawing.Color.Black
        Me.lblVolts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVolts.Font = New System.Drawing.Font("Lucida Console", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolts.ForeColor = System.Drawing.Color.Lime
        Me.lblVolts.Location = New System.Drawing.Point(55, 19)
        Me.lblVolts.Name = "lblVolts"
        Me.lblVolts.Padding = New System.Windows.Forms.Padding(5)
        Me.lblVolts.Size = New System.Drawing.Size(139, 36)
        Me.lblVolts.TabIndex = 0
        Me.lblVolts.Text = "--.- V"
        Me.lblVolts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(15, 221)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(158, 23)
        Me.lblText.TabIndex = 1
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(176, 254)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 2
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'nmBatteryAlmLevel
        '
        Me.nmBatteryAlmLevel.DecimalPlaces = 1
        Me.nmBatteryAlmLevel.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nmBatteryAlmLevel.Location = New System.Drawing.Point(65, 60)
        Me.nmBatteryAlmLevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nmBatteryAlmLevel.Minimum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nmBatteryAlmLevel.Name = "nmBatteryAlmLevel"
        Me.nmBatteryAlmLevel.Size = New System.Drawing.Size(49, 20)
        Me.nmBatteryAlmLevel.TabIndex = 2
        Me.nmBatteryAlmLevel.Tag = ""
        Me.nmBatteryAlmLevel.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblVolts)
        Me.GroupBox1.Controls.Add(Me.nmBatteryAlmLevel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(210, 96)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Battery Voltage"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.battery
        Me.PictureBox2.Location = New System.Drawing.Point(16, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(33, 36)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(119, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "V"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Alarm At"
        '
        'btnSync
        '
        Me.btnSync.BackColor = System.Drawing.Color.Transparent
        Me.btnSync.BackgroundImage = My.Resources.Resources.sync
        Me.btnSync.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSync.Location = New System.Drawing.Point(228, 12)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(23, 23)
        Me.btnSync.TabIndex = 2
        Me.btnSync.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.txtPwrPersistence)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.picACPresent)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 108)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "External Power Present"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.acpower
        Me.PictureBox4.Location = New System.Drawing.Point(39, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(33, 30)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'txtPwrPersistence
        '
        Me.txtPwrPersistence.Location = New System.Drawing.Point(55, 82)
        Me.txtPwrPersistence.Name = "txtPwrPersistence"
        Me.txtPwrPersistence.Size = New System.Drawing.Size(106, 20)
        Me.txtPwrPersistence.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(52, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Persistence (minutes)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picACPresent
        '
        Me.picACPresent.Image = My.Resources.Resources.grey
        Me.picACPresent.Location = New System.Drawing.Point(136, 19)
        Me.picACPresent.Name = "picACPresent"
        Me.picACPresent.Size = New System.Drawing.Size(25, 30)
        Me.picACPresent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picACPresent.TabIndex = 15
        Me.picACPresent.TabStop = False
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'frm_ICP_Battery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(259, 284)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnSync)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_ICP_Battery"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Power / Battery"
        CType(Me.nmBatteryAlmLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picACPresent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVolts As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents nmBatteryAlmLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picACPresent As System.Windows.Forms.PictureBox
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtPwrPersistence As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
