<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlUnitInformation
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
        Me.grpDescription = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSerialNoDesc = New System.Windows.Forms.Label()
        Me.lblSerialNo = New System.Windows.Forms.Label()
        Me.lblESNDesc = New System.Windows.Forms.Label()
        Me.lblESN = New System.Windows.Forms.Label()
        Me.lblControllerRevDesc = New System.Windows.Forms.Label()
        Me.lblControllerRev = New System.Windows.Forms.Label()
        Me.lblRadioVersionDesc = New System.Windows.Forms.Label()
        Me.lblRadioVersion = New System.Windows.Forms.Label()
        Me.lblMINDesc = New System.Windows.Forms.Label()
        Me.lblMIN = New System.Windows.Forms.Label()
        Me.lnkChangeUnitInformationSettings = New System.Windows.Forms.LinkLabel()
        Me.grpDescription.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDescription
        '
        Me.grpDescription.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpDescription.Controls.Add(Me.TableLayoutPanel1)
        Me.grpDescription.Controls.Add(Me.lnkChangeUnitInformationSettings)
        Me.grpDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDescription.Location = New System.Drawing.Point(3, 3)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(238, 154)
        Me.grpDescription.TabIndex = 7
        Me.grpDescription.TabStop = False
        Me.grpDescription.Text = "Unit Information"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblSerialNoDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSerialNo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblESNDesc, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblESN, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblControllerRevDesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblControllerRev, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRadioVersionDesc, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRadioVersion, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMINDesc, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMIN, 1, 8)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 32)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(106, 93)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'lblSerialNoDesc
        '
        Me.lblSerialNoDesc.AutoSize = True
        Me.lblSerialNoDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblSerialNoDesc.Name = "lblSerialNoDesc"
        Me.lblSerialNoDesc.Size = New System.Drawing.Size(56, 13)
        Me.lblSerialNoDesc.TabIndex = 5
        Me.lblSerialNoDesc.Text = "Serial No.:"
        '
        'lblSerialNo
        '
        Me.lblSerialNo.AutoSize = True
        Me.lblSerialNo.Location = New System.Drawing.Point(86, 0)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(17, 13)
        Me.lblSerialNo.TabIndex = 0
        Me.lblSerialNo.Text = "[*]"
        '
        'lblESNDesc
        '
        Me.lblESNDesc.AutoSize = True
        Me.lblESNDesc.Location = New System.Drawing.Point(3, 60)
        Me.lblESNDesc.Name = "lblESNDesc"
        Me.lblESNDesc.Size = New System.Drawing.Size(32, 13)
        Me.lblESNDesc.TabIndex = 5
        Me.lblESNDesc.Text = "ESN:"
        '
        'lblESN
        '
        Me.lblESN.AutoSize = True
        Me.lblESN.Location = New System.Drawing.Point(86, 60)
        Me.lblESN.Name = "lblESN"
        Me.lblESN.Size = New System.Drawing.Size(17, 13)
        Me.lblESN.TabIndex = 0
        Me.lblESN.Text = "[*]"
        '
        'lblControllerRevDesc
        '
        Me.lblControllerRevDesc.AutoSize = True
        Me.lblControllerRevDesc.Location = New System.Drawing.Point(3, 20)
        Me.lblControllerRevDesc.Name = "lblControllerRevDesc"
        Me.lblControllerRevDesc.Size = New System.Drawing.Size(77, 13)
        Me.lblControllerRevDesc.TabIndex = 5
        Me.lblControllerRevDesc.Text = "Controller Rev:"
        '
        'lblControllerRev
        '
        Me.lblControllerRev.AutoSize = True
        Me.lblControllerRev.Location = New System.Drawing.Point(86, 20)
        Me.lblControllerRev.Name = "lblControllerRev"
        Me.lblControllerRev.Size = New System.Drawing.Size(17, 13)
        Me.lblControllerRev.TabIndex = 0
        Me.lblControllerRev.Text = "[*]"
        '
        'lblRadioVersionDesc
        '
        Me.lblRadioVersionDesc.AutoSize = True
        Me.lblRadioVersionDesc.Location = New System.Drawing.Point(3, 40)
        Me.lblRadioVersionDesc.Name = "lblRadioVersionDesc"
        Me.lblRadioVersionDesc.Size = New System.Drawing.Size(76, 13)
        Me.lblRadioVersionDesc.TabIndex = 5
        Me.lblRadioVersionDesc.Text = "Radio Version:"
        '
        'lblRadioVersion
        '
        Me.lblRadioVersion.AutoSize = True
        Me.lblRadioVersion.Location = New System.Drawing.Point(86, 40)
        Me.lblRadioVersion.Name = "lblRadioVersion"
        Me.lblRadioVersion.Size = New System.Drawing.Size(17, 13)
        Me.lblRadioVersion.TabIndex = 0
        Me.lblRadioVersion.Text = "[*]"
        '
        'lblMINDesc
        '
        Me.lblMINDesc.AutoSize = True
        Me.lblMINDesc.Location = New System.Drawing.Point(3, 80)
        Me.lblMINDesc.Name = "lblMINDesc"
        Me.lblMINDesc.Size = New System.Drawing.Size(30, 13)
        Me.lblMINDesc.TabIndex = 5
        Me.lblMINDesc.Text = "MIN:"
        '
        'lblMIN
        '
        Me.lblMIN.AutoSize = True
        Me.lblMIN.Location = New System.Drawing.Point(86, 80)
        Me.lblMIN.Name = "lblMIN"
        Me.lblMIN.Size = New System.Drawing.Size(17, 13)
        Me.lblMIN.TabIndex = 0
        Me.lblMIN.Text = "[*]"
        '
        'lnkChangeUnitInformationSettings
        '
        Me.lnkChangeUnitInformationSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkChangeUnitInformationSettings.AutoSize = True
        Me.lnkChangeUnitInformationSettings.Location = New System.Drawing.Point(176, 0)
        Me.lnkChangeUnitInformationSettings.Name = "lnkChangeUnitInformationSettings"
        Me.lnkChangeUnitInformationSettings.Size = New System.Drawing.Size(59, 13)
        Me.lnkChangeUnitInformationSettings.TabIndex = 7
        Me.lnkChangeUnitInformationSettings.TabStop = True
        Me.lnkChangeUnitInformationSettings.Text = "Change >>"
        Me.lnkChangeUnitInformationSettings.Visible = False
        '
        'ctlUnitInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Lavender
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.grpDescription)
        Me.Name = "ctlUnitInformation"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(244, 160)
        Me.grpDescription.ResumeLayout(False)
        Me.grpDescription.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpDescription As System.Windows.Forms.GroupBox
    Friend WithEvents lnkChangeUnitInformationSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSerialNoDesc As System.Windows.Forms.Label
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents lblESNDesc As System.Windows.Forms.Label
    Friend WithEvents lblESN As System.Windows.Forms.Label
    Friend WithEvents lblRadioVersionDesc As System.Windows.Forms.Label
    Friend WithEvents lblRadioVersion As System.Windows.Forms.Label
    Friend WithEvents lblMINDesc As System.Windows.Forms.Label
    Friend WithEvents lblMIN As System.Windows.Forms.Label
    Friend WithEvents lblControllerRevDesc As System.Windows.Forms.Label
    Friend WithEvents lblControllerRev As System.Windows.Forms.Label
End Class
