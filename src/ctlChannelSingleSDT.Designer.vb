<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlChannelSingleSDT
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUnitAddress = New System.Windows.Forms.Label()
        Me.lnkChannelSettings = New System.Windows.Forms.LinkLabel()
        Me.lblRegisterAddress = New System.Windows.Forms.Label()
        Me.lblScaling = New System.Windows.Forms.Label()
        Me.lblReading = New System.Windows.Forms.Label()
        Me.lblPacketContents = New System.Windows.Forms.Label()
        Me.lblChannel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblUnitAddress, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lnkChannelSettings, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblRegisterAddress, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblScaling, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblReading, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPacketContents, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblChannel, 6, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(485, 17)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'lblUnitAddress
        '
        Me.lblUnitAddress.BackColor = System.Drawing.Color.Black
        Me.lblUnitAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUnitAddress.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUnitAddress.ForeColor = System.Drawing.Color.Lime
        Me.lblUnitAddress.Location = New System.Drawing.Point(94, 0)
        Me.lblUnitAddress.Name = "lblUnitAddress"
        Me.lblUnitAddress.Size = New System.Drawing.Size(70, 16)
        Me.lblUnitAddress.TabIndex = 0
        Me.lblUnitAddress.Text = "[Addr*]"
        Me.lblUnitAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkChannelSettings
        '
        Me.lnkChannelSettings.Location = New System.Drawing.Point(3, 0)
        Me.lnkChannelSettings.Name = "lnkChannelSettings"
        Me.lnkChannelSettings.Size = New System.Drawing.Size(85, 16)
        Me.lnkChannelSettings.TabIndex = 1
        Me.lnkChannelSettings.TabStop = True
        Me.lnkChannelSettings.Text = "Channel x>>"
        Me.lnkChannelSettings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRegisterAddress
        '
        Me.lblRegisterAddress.BackColor = System.Drawing.Color.Black
        Me.lblRegisterAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRegisterAddress.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRegisterAddress.ForeColor = System.Drawing.Color.Lime
        Me.lblRegisterAddress.Location = New System.Drawing.Point(170, 0)
        Me.lblRegisterAddress.Name = "lblRegisterAddress"
        Me.lblRegisterAddress.Size = New System.Drawing.Size(70, 16)
        Me.lblRegisterAddress.TabIndex = 0
        Me.lblRegisterAddress.Text = "[Reg*]"
        Me.lblRegisterAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScaling
        '
        Me.lblScaling.BackColor = System.Drawing.Color.Black
        Me.lblScaling.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScaling.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblScaling.ForeColor = System.Drawing.Color.Lime
        Me.lblScaling.Location = New System.Drawing.Point(246, 0)
        Me.lblScaling.Name = "lblScaling"
        Me.lblScaling.Size = New System.Drawing.Size(70, 16)
        Me.lblScaling.TabIndex = 0
        Me.lblScaling.Text = "[Sca*]"
        Me.lblScaling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReading
        '
        Me.lblReading.BackColor = System.Drawing.Color.Black
        Me.lblReading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReading.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblReading.ForeColor = System.Drawing.Color.Lime
        Me.lblReading.Location = New System.Drawing.Point(322, 0)
        Me.lblReading.Name = "lblReading"
        Me.lblReading.Size = New System.Drawing.Size(70, 16)
        Me.lblReading.TabIndex = 0
        Me.lblReading.Text = "[Rea*]"
        Me.lblReading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPacketContents
        '
        Me.lblPacketContents.BackColor = System.Drawing.Color.Black
        Me.lblPacketContents.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPacketContents.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPacketContents.ForeColor = System.Drawing.Color.Lime
        Me.lblPacketContents.Location = New System.Drawing.Point(398, 0)
        Me.lblPacketContents.Name = "lblPacketContents"
        Me.lblPacketContents.Size = New System.Drawing.Size(70, 16)
        Me.lblPacketContents.TabIndex = 0
        Me.lblPacketContents.Text = "[Pck*]"
        Me.lblPacketContents.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChannel
        '
        Me.lblChannel.AutoSize = True
        Me.lblChannel.Location = New System.Drawing.Point(474, 0)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(14, 20)
        Me.lblChannel.TabIndex = 2
        Me.lblChannel.Text = "[*]"
        Me.lblChannel.Visible = False
        '
        'ctlChannelSingleSDT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ctlChannelSingleSDT"
        Me.Size = New System.Drawing.Size(485, 17)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUnitAddress As System.Windows.Forms.Label
    Friend WithEvents lnkChannelSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegisterAddress As System.Windows.Forms.Label
    Friend WithEvents lblScaling As System.Windows.Forms.Label
    Friend WithEvents lblReading As System.Windows.Forms.Label
    Friend WithEvents lblPacketContents As System.Windows.Forms.Label
    Friend WithEvents lblChannel As System.Windows.Forms.Label

End Class
