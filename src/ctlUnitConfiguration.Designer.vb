<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlUnitConfiguration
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
        Me.components = New System.ComponentModel.Container
        Me.grpDescription = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblClockDesc = New System.Windows.Forms.Label
        Me.lblClock = New System.Windows.Forms.Label
        Me.lnkChangeClock = New System.Windows.Forms.LinkLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTransmitTimeDesc = New System.Windows.Forms.Label
        Me.lblTransmitTime = New System.Windows.Forms.Label
        Me.lblRepeatIntervalDesc = New System.Windows.Forms.Label
        Me.lblRepeatInterval = New System.Windows.Forms.Label
        Me.lnkChangeTransmit = New System.Windows.Forms.LinkLabel
        Me.pnlConfiguration = New System.Windows.Forms.Panel
        Me.tmrAutoUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.grpDescription.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDescription
        '
        Me.grpDescription.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDescription.Controls.Add(Me.TableLayoutPanel1)
        Me.grpDescription.Controls.Add(Me.lnkChangeClock)
        Me.grpDescription.Location = New System.Drawing.Point(6, 6)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(204, 43)
        Me.grpDescription.TabIndex = 7
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Controller Clock"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.lblClockDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblClock, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(9, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(192, 20)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'lblClockDesc
        '
        Me.lblClockDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblClockDesc.Name = "lblClockDesc"
        Me.lblClockDesc.Size = New System.Drawing.Size(79, 18)
        Me.lblClockDesc.TabIndex = 5
        Me.lblClockDesc.Text = "Unit Time:"
        Me.lblClockDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblClock
        '
        Me.lblClock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClock.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblClock.Location = New System.Drawing.Point(88, 0)
        Me.lblClock.Name = "lblClock"
        Me.lblClock.Size = New System.Drawing.Size(101, 18)
        Me.lblClock.TabIndex = 0
        Me.lblClock.Text = "[*]"
        Me.lblClock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkChangeClock
        '
        Me.lnkChangeClock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeClock.AutoSize = True
        Me.lnkChangeClock.Location = New System.Drawing.Point(142, 0)
        Me.lnkChangeClock.Name = "lnkChangeClock"
        Me.lnkChangeClock.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeClock.TabIndex = 7
        Me.lnkChangeClock.TabStop = True
        Me.lnkChangeClock.Text = "Change >>"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.lnkChangeTransmit)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 51)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 73)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Transmission Schedule"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTransmitTimeDesc, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTransmitTime, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRepeatIntervalDesc, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRepeatInterval, 1, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(195, 45)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'lblTransmitTimeDesc
        '
        Me.lblTransmitTimeDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblTransmitTimeDesc.Name = "lblTransmitTimeDesc"
        Me.lblTransmitTimeDesc.Size = New System.Drawing.Size(82, 18)
        Me.lblTransmitTimeDesc.TabIndex = 5
        Me.lblTransmitTimeDesc.Text = "Transmit:"
        Me.lblTransmitTimeDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTransmitTime
        '
        Me.lblTransmitTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTransmitTime.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTransmitTime.Location = New System.Drawing.Point(91, 0)
        Me.lblTransmitTime.Name = "lblTransmitTime"
        Me.lblTransmitTime.Size = New System.Drawing.Size(101, 18)
        Me.lblTransmitTime.TabIndex = 0
        Me.lblTransmitTime.Text = "[*]"
        Me.lblTransmitTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRepeatIntervalDesc
        '
        Me.lblRepeatIntervalDesc.Location = New System.Drawing.Point(3, 25)
        Me.lblRepeatIntervalDesc.Name = "lblRepeatIntervalDesc"
        Me.lblRepeatIntervalDesc.Size = New System.Drawing.Size(82, 18)
        Me.lblRepeatIntervalDesc.TabIndex = 7
        Me.lblRepeatIntervalDesc.Text = "Repeat Interval:"
        Me.lblRepeatIntervalDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRepeatInterval
        '
        Me.lblRepeatInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRepeatInterval.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRepeatInterval.Location = New System.Drawing.Point(91, 25)
        Me.lblRepeatInterval.Name = "lblRepeatInterval"
        Me.lblRepeatInterval.Size = New System.Drawing.Size(101, 18)
        Me.lblRepeatInterval.TabIndex = 6
        Me.lblRepeatInterval.Text = "[*]"
        Me.lblRepeatInterval.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkChangeTransmit
        '
        Me.lnkChangeTransmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeTransmit.AutoSize = True
        Me.lnkChangeTransmit.Location = New System.Drawing.Point(142, 0)
        Me.lnkChangeTransmit.Name = "lnkChangeTransmit"
        Me.lnkChangeTransmit.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeTransmit.TabIndex = 7
        Me.lnkChangeTransmit.TabStop = True
        Me.lnkChangeTransmit.Text = "Change >>"
        '
        'pnlConfiguration
        '
        Me.pnlConfiguration.AutoSize = True
        Me.pnlConfiguration.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlConfiguration.Location = New System.Drawing.Point(523, 3)
        Me.pnlConfiguration.Name = "pnlConfiguration"
        Me.pnlConfiguration.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlConfiguration.Size = New System.Drawing.Size(4, 124)
        Me.pnlConfiguration.TabIndex = 8
        '
        'tmrAutoUpdate
        '
        Me.tmrAutoUpdate.Interval = 30000
        '
        'ctlUnitConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.pnlConfiguration)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpDescription)
        Me.Name = "ctlUnitConfiguration"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(530, 130)
        Me.grpDescription.ResumeLayout(False)
        Me.grpDescription.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lnkChangeClock As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTransmitTimeDesc As System.Windows.Forms.Label
    Friend WithEvents lblTransmitTime As System.Windows.Forms.Label
    Friend WithEvents lnkChangeTransmit As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRepeatIntervalDesc As System.Windows.Forms.Label
    Friend WithEvents lblRepeatInterval As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblClockDesc As System.Windows.Forms.Label
    Friend WithEvents lblClock As System.Windows.Forms.Label
    Friend WithEvents pnlConfiguration As System.Windows.Forms.Panel
    Friend WithEvents tmrAutoUpdate As System.Windows.Forms.Timer

End Class
