<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlBatteryInformation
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
        Me.grpDescription = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblBatteryVoltsDesc = New System.Windows.Forms.Label
        Me.lblBatteryVolts = New System.Windows.Forms.Label
        Me.lblBatteryDateDesc = New System.Windows.Forms.Label
        Me.lblBatteryDate = New System.Windows.Forms.Label
        Me.lblBatteryTypeDesc = New System.Windows.Forms.Label
        Me.lblBatteryType = New System.Windows.Forms.Label
        Me.lnkChangeBatterySettings = New System.Windows.Forms.LinkLabel
        Me.grpDescription.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDescription
        '
        Me.grpDescription.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDescription.Controls.Add(Me.TableLayoutPanel1)
        Me.grpDescription.Controls.Add(Me.lnkChangeBatterySettings)
        Me.grpDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDescription.Location = New System.Drawing.Point(3, 3)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(238, 90)
        Me.grpDescription.TabIndex = 7
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Power Information"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBatteryVoltsDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBatteryVolts, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBatteryDateDesc, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBatteryDate, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBatteryTypeDesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBatteryType, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(104, 49)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'lblBatteryVoltsDesc
        '
        Me.lblBatteryVoltsDesc.AutoSize = True
        Me.lblBatteryVoltsDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblBatteryVoltsDesc.Name = "lblBatteryVoltsDesc"
        Me.lblBatteryVoltsDesc.Size = New System.Drawing.Size(69, 13)
        Me.lblBatteryVoltsDesc.TabIndex = 5
        Me.lblBatteryVoltsDesc.Text = "Battery Volts:"
        '
        'lblBatteryVolts
        '
        Me.lblBatteryVolts.AutoSize = True
        Me.lblBatteryVolts.Location = New System.Drawing.Point(84, 0)
        Me.lblBatteryVolts.Name = "lblBatteryVolts"
        Me.lblBatteryVolts.Size = New System.Drawing.Size(17, 13)
        Me.lblBatteryVolts.TabIndex = 0
        Me.lblBatteryVolts.Text = "[*]"
        '
        'lblBatteryDateDesc
        '
        Me.lblBatteryDateDesc.AutoSize = True
        Me.lblBatteryDateDesc.Location = New System.Drawing.Point(3, 36)
        Me.lblBatteryDateDesc.Name = "lblBatteryDateDesc"
        Me.lblBatteryDateDesc.Size = New System.Drawing.Size(75, 13)
        Me.lblBatteryDateDesc.TabIndex = 5
        Me.lblBatteryDateDesc.Text = "Date Installed:"
        '
        'lblBatteryDate
        '
        Me.lblBatteryDate.AutoSize = True
        Me.lblBatteryDate.Location = New System.Drawing.Point(84, 36)
        Me.lblBatteryDate.Name = "lblBatteryDate"
        Me.lblBatteryDate.Size = New System.Drawing.Size(17, 13)
        Me.lblBatteryDate.TabIndex = 0
        Me.lblBatteryDate.Text = "[*]"
        '
        'lblBatteryTypeDesc
        '
        Me.lblBatteryTypeDesc.AutoSize = True
        Me.lblBatteryTypeDesc.Location = New System.Drawing.Point(3, 18)
        Me.lblBatteryTypeDesc.Name = "lblBatteryTypeDesc"
        Me.lblBatteryTypeDesc.Size = New System.Drawing.Size(70, 13)
        Me.lblBatteryTypeDesc.TabIndex = 5
        Me.lblBatteryTypeDesc.Text = "Battery Type:"
        '
        'lblBatteryType
        '
        Me.lblBatteryType.AutoSize = True
        Me.lblBatteryType.Location = New System.Drawing.Point(84, 18)
        Me.lblBatteryType.Name = "lblBatteryType"
        Me.lblBatteryType.Size = New System.Drawing.Size(17, 13)
        Me.lblBatteryType.TabIndex = 0
        Me.lblBatteryType.Text = "[*]"
        '
        'lnkChangeBatterySettings
        '
        Me.lnkChangeBatterySettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeBatterySettings.AutoSize = True
        Me.lnkChangeBatterySettings.Location = New System.Drawing.Point(176, 0)
        Me.lnkChangeBatterySettings.Name = "lnkChangeBatterySettings"
        Me.lnkChangeBatterySettings.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeBatterySettings.TabIndex = 7
        Me.lnkChangeBatterySettings.TabStop = True
        Me.lnkChangeBatterySettings.Text = "Change >>"
        '
        'ctlBatteryInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.grpDescription)
        Me.Name = "ctlBatteryInformation"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(244, 96)
        Me.grpDescription.ResumeLayout(False)
        Me.grpDescription.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lnkChangeBatterySettings As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBatteryVoltsDesc As System.Windows.Forms.Label
    Friend WithEvents lblBatteryVolts As System.Windows.Forms.Label
    Friend WithEvents lblBatteryDateDesc As System.Windows.Forms.Label
    Friend WithEvents lblBatteryDate As System.Windows.Forms.Label
    Friend WithEvents lblBatteryTypeDesc As System.Windows.Forms.Label
    Friend WithEvents lblBatteryType As System.Windows.Forms.Label

End Class
