<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlChannelSingle4AM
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
        Me.tblSingleAPMChannel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblReading = New System.Windows.Forms.Label()
        Me.cmdChannel = New System.Windows.Forms.Button()
        Me.lblA2DorAcc = New System.Windows.Forms.Label()
        Me.lblInput = New System.Windows.Forms.Label()
        Me.tblAlarmsFilters = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_11 = New System.Windows.Forms.Label()
        Me.lbl_12 = New System.Windows.Forms.Label()
        Me.lbl_21 = New System.Windows.Forms.Label()
        Me.lbl_22 = New System.Windows.Forms.Label()
        Me.tblSingleAPMChannel.SuspendLayout()
        Me.tblAlarmsFilters.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblSingleAPMChannel
        '
        Me.tblSingleAPMChannel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblSingleAPMChannel.ColumnCount = 5
        Me.tblSingleAPMChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblSingleAPMChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblSingleAPMChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblSingleAPMChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblSingleAPMChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblSingleAPMChannel.Controls.Add(Me.lblReading, 3, 0)
        Me.tblSingleAPMChannel.Controls.Add(Me.cmdChannel, 0, 0)
        Me.tblSingleAPMChannel.Controls.Add(Me.lblA2DorAcc, 4, 0)
        Me.tblSingleAPMChannel.Controls.Add(Me.lblInput, 2, 0)
        Me.tblSingleAPMChannel.Controls.Add(Me.tblAlarmsFilters, 1, 0)
        Me.tblSingleAPMChannel.Location = New System.Drawing.Point(0, 0)
        Me.tblSingleAPMChannel.Margin = New System.Windows.Forms.Padding(0)
        Me.tblSingleAPMChannel.Name = "tblSingleAPMChannel"
        Me.tblSingleAPMChannel.RowCount = 1
        Me.tblSingleAPMChannel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tblSingleAPMChannel.Size = New System.Drawing.Size(510, 40)
        Me.tblSingleAPMChannel.TabIndex = 8
        '
        'lblReading
        '
        Me.lblReading.BackColor = System.Drawing.Color.Black
        Me.lblReading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReading.ForeColor = System.Drawing.Color.Lime
        Me.lblReading.Location = New System.Drawing.Point(280, 0)
        Me.lblReading.Name = "lblReading"
        Me.lblReading.Size = New System.Drawing.Size(120, 40)
        Me.lblReading.TabIndex = 0
        Me.lblReading.Text = "0.000 mV"
        Me.lblReading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdChannel
        '
        Me.cmdChannel.Location = New System.Drawing.Point(3, 3)
        Me.cmdChannel.Name = "cmdChannel"
        Me.cmdChannel.Size = New System.Drawing.Size(75, 23)
        Me.cmdChannel.TabIndex = 2
        Me.cmdChannel.Text = "Channel 1"
        Me.cmdChannel.UseVisualStyleBackColor = True
        '
        'lblA2DorAcc
        '
        Me.lblA2DorAcc.BackColor = System.Drawing.Color.Black
        Me.lblA2DorAcc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblA2DorAcc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblA2DorAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA2DorAcc.ForeColor = System.Drawing.Color.Lime
        Me.lblA2DorAcc.Location = New System.Drawing.Point(406, 0)
        Me.lblA2DorAcc.Name = "lblA2DorAcc"
        Me.lblA2DorAcc.Size = New System.Drawing.Size(101, 40)
        Me.lblA2DorAcc.TabIndex = 0
        Me.lblA2DorAcc.Text = "000000"
        Me.lblA2DorAcc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInput
        '
        Me.lblInput.BackColor = System.Drawing.Color.Black
        Me.lblInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInput.ForeColor = System.Drawing.Color.White
        Me.lblInput.Location = New System.Drawing.Point(174, 0)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.Size = New System.Drawing.Size(100, 40)
        Me.lblInput.TabIndex = 0
        Me.lblInput.Text = "0.000 mV"
        Me.lblInput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tblAlarmsFilters
        '
        Me.tblAlarmsFilters.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tblAlarmsFilters.ColumnCount = 2
        Me.tblAlarmsFilters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlarmsFilters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlarmsFilters.Controls.Add(Me.lbl_11, 0, 0)
        Me.tblAlarmsFilters.Controls.Add(Me.lbl_12, 1, 0)
        Me.tblAlarmsFilters.Controls.Add(Me.lbl_21, 0, 1)
        Me.tblAlarmsFilters.Controls.Add(Me.lbl_22, 1, 1)
        Me.tblAlarmsFilters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAlarmsFilters.Location = New System.Drawing.Point(81, 0)
        Me.tblAlarmsFilters.Margin = New System.Windows.Forms.Padding(0)
        Me.tblAlarmsFilters.Name = "tblAlarmsFilters"
        Me.tblAlarmsFilters.RowCount = 2
        Me.tblAlarmsFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlarmsFilters.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlarmsFilters.Size = New System.Drawing.Size(90, 40)
        Me.tblAlarmsFilters.TabIndex = 4
        '
        'lbl_11
        '
        Me.lbl_11.BackColor = System.Drawing.Color.Black
        Me.lbl_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_11.ForeColor = System.Drawing.Color.White
        Me.lbl_11.Location = New System.Drawing.Point(0, 0)
        Me.lbl_11.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_11.Name = "lbl_11"
        Me.lbl_11.Size = New System.Drawing.Size(45, 20)
        Me.lbl_11.TabIndex = 0
        Me.lbl_11.Text = "HI RPT"
        Me.lbl_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_12
        '
        Me.lbl_12.BackColor = System.Drawing.Color.Black
        Me.lbl_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_12.ForeColor = System.Drawing.Color.White
        Me.lbl_12.Location = New System.Drawing.Point(45, 0)
        Me.lbl_12.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_12.Name = "lbl_12"
        Me.lbl_12.Size = New System.Drawing.Size(45, 20)
        Me.lbl_12.TabIndex = 0
        Me.lbl_12.Text = "Persist"
        Me.lbl_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_21
        '
        Me.lbl_21.BackColor = System.Drawing.Color.Black
        Me.lbl_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_21.ForeColor = System.Drawing.Color.White
        Me.lbl_21.Location = New System.Drawing.Point(0, 20)
        Me.lbl_21.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_21.Name = "lbl_21"
        Me.lbl_21.Size = New System.Drawing.Size(45, 20)
        Me.lbl_21.TabIndex = 0
        Me.lbl_21.Text = "LO RPT"
        Me.lbl_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_22
        '
        Me.lbl_22.BackColor = System.Drawing.Color.Black
        Me.lbl_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_22.ForeColor = System.Drawing.Color.White
        Me.lbl_22.Location = New System.Drawing.Point(45, 20)
        Me.lbl_22.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_22.Name = "lbl_22"
        Me.lbl_22.Size = New System.Drawing.Size(45, 20)
        Me.lbl_22.TabIndex = 0
        Me.lbl_22.Text = "FIL 3s"
        Me.lbl_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlChannelSingle4AM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Beige
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.tblSingleAPMChannel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ctlChannelSingle4AM"
        Me.Size = New System.Drawing.Size(510, 40)
        Me.tblSingleAPMChannel.ResumeLayout(False)
        Me.tblAlarmsFilters.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblReading As System.Windows.Forms.Label
    Friend WithEvents tblSingleAPMChannel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdChannel As System.Windows.Forms.Button
    Friend WithEvents lblA2DorAcc As System.Windows.Forms.Label
    Friend WithEvents lblInput As System.Windows.Forms.Label
    Friend WithEvents tblAlarmsFilters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_11 As System.Windows.Forms.Label
    Friend WithEvents lbl_12 As System.Windows.Forms.Label
    Friend WithEvents lbl_21 As System.Windows.Forms.Label
    Friend WithEvents lbl_22 As System.Windows.Forms.Label

End Class
