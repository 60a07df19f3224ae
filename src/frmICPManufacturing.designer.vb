Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmICPManufacturing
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmICPManufacturing))
        Me.grpNumbers = New System.Windows.Forms.GroupBox()
        Me.GoPic = New System.Windows.Forms.PictureBox()
        Me.txtMIN = New System.Windows.Forms.TextBox()
        Me.chkNumbers = New System.Windows.Forms.CheckBox()
        Me.txtESN = New System.Windows.Forms.TextBox()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.lblSerial = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblMIN = New System.Windows.Forms.Label()
        Me.lblESN = New System.Windows.Forms.Label()
        Me.grpChannels = New System.Windows.Forms.GroupBox()
        Me.txtDigVal1 = New System.Windows.Forms.Label()
        Me.txtDigVal2 = New System.Windows.Forms.Label()
        Me.txtDigVal3 = New System.Windows.Forms.Label()
        Me.txtDigVal4 = New System.Windows.Forms.Label()
        Me.txtDigVal5 = New System.Windows.Forms.Label()
        Me.cmbVoltageCard4 = New System.Windows.Forms.ComboBox()
        Me.cmbVoltageCard3 = New System.Windows.Forms.ComboBox()
        Me.cmbVoltageCard2 = New System.Windows.Forms.ComboBox()
        Me.cmbVoltageCard1 = New System.Windows.Forms.ComboBox()
        Me.chkInterruption = New System.Windows.Forms.CheckBox()
        Me.chkChannels = New System.Windows.Forms.CheckBox()
        Me.lblCh4Read = New System.Windows.Forms.Label()
        Me.lblCh3Read = New System.Windows.Forms.Label()
        Me.lblCh2Read = New System.Windows.Forms.Label()
        Me.lblCh1Read = New System.Windows.Forms.Label()
        Me.lblAux = New System.Windows.Forms.Label()
        Me.lblMM = New System.Windows.Forms.Label()
        Me.lblCh4 = New System.Windows.Forms.Label()
        Me.lblCh3 = New System.Windows.Forms.Label()
        Me.lblCh2 = New System.Windows.Forms.Label()
        Me.lblCh1 = New System.Windows.Forms.Label()
        Me.lblBattery = New System.Windows.Forms.Label()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.grpLastSteps = New System.Windows.Forms.GroupBox()
        Me.cmdPrintLabel = New System.Windows.Forms.Button()
        Me.cmbPrinter = New System.Windows.Forms.ComboBox()
        Me.chkLabel = New System.Windows.Forms.CheckBox()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.grpStatus = New System.Windows.Forms.GroupBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.rbProdSQL = New System.Windows.Forms.RadioButton()
        Me.rbDevSql = New System.Windows.Forms.RadioButton()
        Me.BhOrb1 = New UniversalConfigTool.bhOrb(Me.components)
        Me.grpNumbers.SuspendLayout()
        CType(Me.GoPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpChannels.SuspendLayout()
        Me.grpLastSteps.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpNumbers
        '
        Me.grpNumbers.Controls.Add(Me.GoPic)
        Me.grpNumbers.Controls.Add(Me.txtMIN)
        Me.grpNumbers.Controls.Add(Me.chkNumbers)
        Me.grpNumbers.Controls.Add(Me.txtESN)
        Me.grpNumbers.Controls.Add(Me.txtSerial)
        Me.grpNumbers.Controls.Add(Me.lblSerial)
        Me.grpNumbers.Controls.Add(Me.lblVersion)
        Me.grpNumbers.Controls.Add(Me.lblMIN)
        Me.grpNumbers.Controls.Add(Me.lblESN)
        Me.grpNumbers.Location = New System.Drawing.Point(12, 66)
        Me.grpNumbers.Name = "grpNumbers"
        Me.grpNumbers.Size = New System.Drawing.Size(456, 111)
        Me.grpNumbers.TabIndex = 3
        Me.grpNumbers.TabStop = False
        Me.grpNumbers.Text = "Numbers"
        '
        'GoPic
        '
        Me.GoPic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GoPic.Image = CType(resources.GetObject("GoPic.Image"), System.Drawing.Image)
        Me.GoPic.Location = New System.Drawing.Point(164, 23)
        Me.GoPic.Name = "GoPic"
        Me.GoPic.Size = New System.Drawing.Size(20, 20)
        Me.GoPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.GoPic.TabIndex = 213
        Me.GoPic.TabStop = False
        '
        'txtMIN
        '
        Me.txtMIN.Location = New System.Drawing.Point(55, 77)
        Me.txtMIN.Name = "txtMIN"
        Me.txtMIN.Size = New System.Drawing.Size(100, 20)
        Me.txtMIN.TabIndex = 6
        '
        'chkNumbers
        '
        Me.chkNumbers.AutoSize = True
        Me.chkNumbers.Checked = True
        Me.chkNumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumbers.Location = New System.Drawing.Point(72, 0)
        Me.chkNumbers.Name = "chkNumbers"
        Me.chkNumbers.Size = New System.Drawing.Size(112, 17)
        Me.chkNumbers.TabIndex = 0
        Me.chkNumbers.Text = "Do Database stuff"
        Me.chkNumbers.UseVisualStyleBackColor = True
        '
        'txtESN
        '
        Me.txtESN.Location = New System.Drawing.Point(55, 48)
        Me.txtESN.Name = "txtESN"
        Me.txtESN.Size = New System.Drawing.Size(100, 20)
        Me.txtESN.TabIndex = 4
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(55, 22)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(100, 20)
        Me.txtSerial.TabIndex = 2
        '
        'lblSerial
        '
        Me.lblSerial.AutoSize = True
        Me.lblSerial.Location = New System.Drawing.Point(6, 24)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(33, 13)
        Me.lblSerial.TabIndex = 1
        Me.lblSerial.Text = "Serial"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(251, 25)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(42, 13)
        Me.lblVersion.TabIndex = 7
        Me.lblVersion.Text = "Version"
        '
        'lblMIN
        '
        Me.lblMIN.AutoSize = True
        Me.lblMIN.Location = New System.Drawing.Point(16, 84)
        Me.lblMIN.Name = "lblMIN"
        Me.lblMIN.Size = New System.Drawing.Size(27, 13)
        Me.lblMIN.TabIndex = 5
        Me.lblMIN.Text = "MIN"
        '
        'lblESN
        '
        Me.lblESN.AutoSize = True
        Me.lblESN.Location = New System.Drawing.Point(14, 55)
        Me.lblESN.Name = "lblESN"
        Me.lblESN.Size = New System.Drawing.Size(29, 13)
        Me.lblESN.TabIndex = 3
        Me.lblESN.Text = "ESN"
        '
        'grpChannels
        '
        Me.grpChannels.Controls.Add(Me.txtDigVal1)
        Me.grpChannels.Controls.Add(Me.txtDigVal2)
        Me.grpChannels.Controls.Add(Me.txtDigVal3)
        Me.grpChannels.Controls.Add(Me.txtDigVal4)
        Me.grpChannels.Controls.Add(Me.txtDigVal5)
        Me.grpChannels.Controls.Add(Me.cmbVoltageCard4)
        Me.grpChannels.Controls.Add(Me.cmbVoltageCard3)
        Me.grpChannels.Controls.Add(Me.cmbVoltageCard2)
        Me.grpChannels.Controls.Add(Me.cmbVoltageCard1)
        Me.grpChannels.Controls.Add(Me.chkInterruption)
        Me.grpChannels.Controls.Add(Me.chkChannels)
        Me.grpChannels.Controls.Add(Me.lblCh4Read)
        Me.grpChannels.Controls.Add(Me.lblCh3Read)
        Me.grpChannels.Controls.Add(Me.lblCh2Read)
        Me.grpChannels.Controls.Add(Me.lblCh1Read)
        Me.grpChannels.Controls.Add(Me.lblAux)
        Me.grpChannels.Controls.Add(Me.lblMM)
        Me.grpChannels.Controls.Add(Me.lblCh4)
        Me.grpChannels.Controls.Add(Me.lblCh3)
        Me.grpChannels.Controls.Add(Me.lblCh2)
        Me.grpChannels.Controls.Add(Me.lblCh1)
        Me.grpChannels.Controls.Add(Me.lblBattery)
        Me.grpChannels.Controls.Add(Me.lblPower)
        Me.grpChannels.Location = New System.Drawing.Point(12, 194)
        Me.grpChannels.Name = "grpChannels"
        Me.grpChannels.Size = New System.Drawing.Size(456, 170)
        Me.grpChannels.TabIndex = 4
        Me.grpChannels.TabStop = False
        Me.grpChannels.Text = "Channels"
        '
        'txtDigVal1
        '
        Me.txtDigVal1.AutoSize = True
        Me.txtDigVal1.Location = New System.Drawing.Point(18, 118)
        Me.txtDigVal1.Name = "txtDigVal1"
        Me.txtDigVal1.Size = New System.Drawing.Size(25, 13)
        Me.txtDigVal1.TabIndex = 15
        Me.txtDigVal1.Text = "*HL"
        Me.txtDigVal1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal2
        '
        Me.txtDigVal2.AutoSize = True
        Me.txtDigVal2.Location = New System.Drawing.Point(49, 118)
        Me.txtDigVal2.Name = "txtDigVal2"
        Me.txtDigVal2.Size = New System.Drawing.Size(25, 13)
        Me.txtDigVal2.TabIndex = 16
        Me.txtDigVal2.Text = "*HL"
        Me.txtDigVal2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal3
        '
        Me.txtDigVal3.AutoSize = True
        Me.txtDigVal3.Location = New System.Drawing.Point(85, 118)
        Me.txtDigVal3.Name = "txtDigVal3"
        Me.txtDigVal3.Size = New System.Drawing.Size(25, 13)
        Me.txtDigVal3.TabIndex = 17
        Me.txtDigVal3.Text = "*HL"
        Me.txtDigVal3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal4
        '
        Me.txtDigVal4.AutoSize = True
        Me.txtDigVal4.Location = New System.Drawing.Point(116, 118)
        Me.txtDigVal4.Name = "txtDigVal4"
        Me.txtDigVal4.Size = New System.Drawing.Size(25, 13)
        Me.txtDigVal4.TabIndex = 18
        Me.txtDigVal4.Text = "*HL"
        Me.txtDigVal4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDigVal5
        '
        Me.txtDigVal5.AutoSize = True
        Me.txtDigVal5.Location = New System.Drawing.Point(152, 118)
        Me.txtDigVal5.Name = "txtDigVal5"
        Me.txtDigVal5.Size = New System.Drawing.Size(25, 13)
        Me.txtDigVal5.TabIndex = 19
        Me.txtDigVal5.Text = "*HL"
        Me.txtDigVal5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbVoltageCard4
        '
        Me.cmbVoltageCard4.FormattingEnabled = True
        Me.cmbVoltageCard4.Location = New System.Drawing.Point(228, 91)
        Me.cmbVoltageCard4.Name = "cmbVoltageCard4"
        Me.cmbVoltageCard4.Size = New System.Drawing.Size(109, 21)
        Me.cmbVoltageCard4.TabIndex = 10
        '
        'cmbVoltageCard3
        '
        Me.cmbVoltageCard3.FormattingEnabled = True
        Me.cmbVoltageCard3.Location = New System.Drawing.Point(228, 68)
        Me.cmbVoltageCard3.Name = "cmbVoltageCard3"
        Me.cmbVoltageCard3.Size = New System.Drawing.Size(109, 21)
        Me.cmbVoltageCard3.TabIndex = 9
        '
        'cmbVoltageCard2
        '
        Me.cmbVoltageCard2.FormattingEnabled = True
        Me.cmbVoltageCard2.Location = New System.Drawing.Point(228, 45)
        Me.cmbVoltageCard2.Name = "cmbVoltageCard2"
        Me.cmbVoltageCard2.Size = New System.Drawing.Size(109, 21)
        Me.cmbVoltageCard2.TabIndex = 8
        '
        'cmbVoltageCard1
        '
        Me.cmbVoltageCard1.FormattingEnabled = True
        Me.cmbVoltageCard1.Location = New System.Drawing.Point(228, 22)
        Me.cmbVoltageCard1.Name = "cmbVoltageCard1"
        Me.cmbVoltageCard1.Size = New System.Drawing.Size(109, 21)
        Me.cmbVoltageCard1.TabIndex = 7
        '
        'chkInterruption
        '
        Me.chkInterruption.AutoSize = True
        Me.chkInterruption.Location = New System.Drawing.Point(251, 142)
        Me.chkInterruption.Name = "chkInterruption"
        Me.chkInterruption.Size = New System.Drawing.Size(86, 17)
        Me.chkInterruption.TabIndex = 22
        Me.chkInterruption.Text = "Do channels"
        Me.chkInterruption.UseVisualStyleBackColor = True
        '
        'chkChannels
        '
        Me.chkChannels.AutoSize = True
        Me.chkChannels.Location = New System.Drawing.Point(72, 0)
        Me.chkChannels.Name = "chkChannels"
        Me.chkChannels.Size = New System.Drawing.Size(86, 17)
        Me.chkChannels.TabIndex = 0
        Me.chkChannels.Text = "Do channels"
        Me.chkChannels.UseVisualStyleBackColor = True
        '
        'lblCh4Read
        '
        Me.lblCh4Read.AutoSize = True
        Me.lblCh4Read.Location = New System.Drawing.Point(343, 94)
        Me.lblCh4Read.Name = "lblCh4Read"
        Me.lblCh4Read.Size = New System.Drawing.Size(72, 13)
        Me.lblCh4Read.TabIndex = 14
        Me.lblCh4Read.Text = "Voltage cards"
        '
        'lblCh3Read
        '
        Me.lblCh3Read.AutoSize = True
        Me.lblCh3Read.Location = New System.Drawing.Point(343, 71)
        Me.lblCh3Read.Name = "lblCh3Read"
        Me.lblCh3Read.Size = New System.Drawing.Size(72, 13)
        Me.lblCh3Read.TabIndex = 13
        Me.lblCh3Read.Text = "Voltage cards"
        '
        'lblCh2Read
        '
        Me.lblCh2Read.AutoSize = True
        Me.lblCh2Read.Location = New System.Drawing.Point(343, 48)
        Me.lblCh2Read.Name = "lblCh2Read"
        Me.lblCh2Read.Size = New System.Drawing.Size(72, 13)
        Me.lblCh2Read.TabIndex = 12
        Me.lblCh2Read.Text = "Voltage cards"
        '
        'lblCh1Read
        '
        Me.lblCh1Read.AutoSize = True
        Me.lblCh1Read.Location = New System.Drawing.Point(343, 25)
        Me.lblCh1Read.Name = "lblCh1Read"
        Me.lblCh1Read.Size = New System.Drawing.Size(72, 13)
        Me.lblCh1Read.TabIndex = 11
        Me.lblCh1Read.Text = "Voltage cards"
        '
        'lblAux
        '
        Me.lblAux.AutoSize = True
        Me.lblAux.Location = New System.Drawing.Point(16, 143)
        Me.lblAux.Name = "lblAux"
        Me.lblAux.Size = New System.Drawing.Size(39, 13)
        Me.lblAux.TabIndex = 20
        Me.lblAux.Text = "Aux IO"
        '
        'lblMM
        '
        Me.lblMM.AutoSize = True
        Me.lblMM.Location = New System.Drawing.Point(176, 143)
        Me.lblMM.Name = "lblMM"
        Me.lblMM.Size = New System.Drawing.Size(53, 13)
        Me.lblMM.TabIndex = 21
        Me.lblMM.Text = "MicroMax"
        '
        'lblCh4
        '
        Me.lblCh4.AutoSize = True
        Me.lblCh4.Location = New System.Drawing.Point(55, 94)
        Me.lblCh4.Name = "lblCh4"
        Me.lblCh4.Size = New System.Drawing.Size(55, 13)
        Me.lblCh4.TabIndex = 6
        Me.lblCh4.Text = "Channel 4"
        '
        'lblCh3
        '
        Me.lblCh3.AutoSize = True
        Me.lblCh3.Location = New System.Drawing.Point(55, 71)
        Me.lblCh3.Name = "lblCh3"
        Me.lblCh3.Size = New System.Drawing.Size(55, 13)
        Me.lblCh3.TabIndex = 5
        Me.lblCh3.Text = "Channel 3"
        '
        'lblCh2
        '
        Me.lblCh2.AutoSize = True
        Me.lblCh2.Location = New System.Drawing.Point(55, 48)
        Me.lblCh2.Name = "lblCh2"
        Me.lblCh2.Size = New System.Drawing.Size(55, 13)
        Me.lblCh2.TabIndex = 4
        Me.lblCh2.Text = "Channel 2"
        '
        'lblCh1
        '
        Me.lblCh1.AutoSize = True
        Me.lblCh1.Location = New System.Drawing.Point(55, 25)
        Me.lblCh1.Name = "lblCh1"
        Me.lblCh1.Size = New System.Drawing.Size(55, 13)
        Me.lblCh1.TabIndex = 3
        Me.lblCh1.Text = "Channel 1"
        '
        'lblBattery
        '
        Me.lblBattery.AutoSize = True
        Me.lblBattery.Location = New System.Drawing.Point(9, 51)
        Me.lblBattery.Name = "lblBattery"
        Me.lblBattery.Size = New System.Drawing.Size(40, 13)
        Me.lblBattery.TabIndex = 2
        Me.lblBattery.Text = "Battery"
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.Location = New System.Drawing.Point(8, 25)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(37, 13)
        Me.lblPower.TabIndex = 1
        Me.lblPower.Text = "Power"
        '
        'grpLastSteps
        '
        Me.grpLastSteps.Controls.Add(Me.cmdPrintLabel)
        Me.grpLastSteps.Controls.Add(Me.cmbPrinter)
        Me.grpLastSteps.Controls.Add(Me.chkLabel)
        Me.grpLastSteps.Controls.Add(Me.lblPrinter)
        Me.grpLastSteps.Location = New System.Drawing.Point(12, 370)
        Me.grpLastSteps.Name = "grpLastSteps"
        Me.grpLastSteps.Size = New System.Drawing.Size(456, 100)
        Me.grpLastSteps.TabIndex = 5
        Me.grpLastSteps.TabStop = False
        Me.grpLastSteps.Text = "Last steps"
        '
        'cmdPrintLabel
        '
        Me.cmdPrintLabel.Location = New System.Drawing.Point(306, 19)
        Me.cmdPrintLabel.Name = "cmdPrintLabel"
        Me.cmdPrintLabel.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrintLabel.TabIndex = 3
        Me.cmdPrintLabel.Text = "print label"
        Me.cmdPrintLabel.UseVisualStyleBackColor = True
        '
        'cmbPrinter
        '
        Me.cmbPrinter.FormattingEnabled = True
        Me.cmbPrinter.Location = New System.Drawing.Point(55, 23)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Size = New System.Drawing.Size(223, 21)
        Me.cmbPrinter.TabIndex = 2
        Me.cmbPrinter.Text = "Select Printer"
        '
        'chkLabel
        '
        Me.chkLabel.AutoSize = True
        Me.chkLabel.Checked = True
        Me.chkLabel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLabel.Location = New System.Drawing.Point(72, 0)
        Me.chkLabel.Name = "chkLabel"
        Me.chkLabel.Size = New System.Drawing.Size(65, 17)
        Me.chkLabel.TabIndex = 0
        Me.chkLabel.Text = "Do label"
        Me.chkLabel.UseVisualStyleBackColor = True
        '
        'lblPrinter
        '
        Me.lblPrinter.AutoSize = True
        Me.lblPrinter.Location = New System.Drawing.Point(6, 26)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(37, 13)
        Me.lblPrinter.TabIndex = 1
        Me.lblPrinter.Text = "Printer"
        '
        'grpStatus
        '
        Me.grpStatus.Controls.Add(Me.lblStatus)
        Me.grpStatus.Location = New System.Drawing.Point(12, 477)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(456, 100)
        Me.grpStatus.TabIndex = 0
        Me.grpStatus.TabStop = False
        Me.grpStatus.Text = "Status"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(9, 20)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Label1"
        '
        'rbProdSQL
        '
        Me.rbProdSQL.AutoSize = True
        Me.rbProdSQL.Location = New System.Drawing.Point(119, 12)
        Me.rbProdSQL.Name = "rbProdSQL"
        Me.rbProdSQL.Size = New System.Drawing.Size(138, 17)
        Me.rbProdSQL.TabIndex = 1
        Me.rbProdSQL.Text = "Use sql.devicemaker.example"
        Me.rbProdSQL.UseVisualStyleBackColor = True
        '
        'rbDevSql
        '
        Me.rbDevSql.AutoSize = True
        Me.rbDevSql.Checked = True
        Me.rbDevSql.Location = New System.Drawing.Point(12, 12)
        Me.rbDevSql.Name = "rbDevSql"
        Me.rbDevSql.Size = New System.Drawing.Size(101, 17)
        Me.rbDevSql.TabIndex = 0
        Me.rbDevSql.TabStop = True
        Me.rbDevSql.Text = "Use SQL2 (dev)"
        Me.rbDevSql.UseVisualStyleBackColor = True
        '
        'BhOrb1
        '
        Me.BhOrb1.Awake = False
        Me.BhOrb1.baudRate = 4800
        Me.BhOrb1.CommPort = "COM1"
        Me.BhOrb1.headerStyle = UniversalConfigTool.bhOrb.HeaderStyles.auto
        Me.BhOrb1.portOpen = False
        '
        'frmICPManufacturing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 592)
        Me.Controls.Add(Me.rbProdSQL)
        Me.Controls.Add(Me.grpStatus)
        Me.Controls.Add(Me.rbDevSql)
        Me.Controls.Add(Me.grpLastSteps)
        Me.Controls.Add(Me.grpChannels)
        Me.Controls.Add(Me.grpNumbers)
        Me.Name = "frmICPManufacturing"
        Me.Text = "frmICPManufacturing"
        Me.grpNumbers.ResumeLayout(False)
        Me.grpNumbers.PerformLayout()
        CType(Me.GoPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpChannels.ResumeLayout(False)
        Me.grpChannels.PerformLayout()
        Me.grpLastSteps.ResumeLayout(False)
        Me.grpLastSteps.PerformLayout()
        Me.grpStatus.ResumeLayout(False)
        Me.grpStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BhOrb1 As UniversalConfigTool.bhOrb
    Friend WithEvents grpNumbers As System.Windows.Forms.GroupBox
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents lblESN As System.Windows.Forms.Label
    Friend WithEvents grpChannels As System.Windows.Forms.GroupBox
    Friend WithEvents grpLastSteps As System.Windows.Forms.GroupBox
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents lblMIN As System.Windows.Forms.Label
    Friend WithEvents lblCh1Read As System.Windows.Forms.Label
    Friend WithEvents lblAux As System.Windows.Forms.Label
    Friend WithEvents lblCh4 As System.Windows.Forms.Label
    Friend WithEvents lblCh3 As System.Windows.Forms.Label
    Friend WithEvents lblCh2 As System.Windows.Forms.Label
    Friend WithEvents lblCh1 As System.Windows.Forms.Label
    Friend WithEvents lblBattery As System.Windows.Forms.Label
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents txtMIN As System.Windows.Forms.TextBox
    Friend WithEvents txtESN As System.Windows.Forms.TextBox
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents chkChannels As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumbers As System.Windows.Forms.CheckBox
    Friend WithEvents chkLabel As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblCh3Read As System.Windows.Forms.Label
    Friend WithEvents lblCh2Read As System.Windows.Forms.Label
    Friend WithEvents lblCh4Read As System.Windows.Forms.Label
    Friend WithEvents cmbVoltageCard4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVoltageCard3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVoltageCard2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVoltageCard1 As System.Windows.Forms.ComboBox
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GoPic As System.Windows.Forms.PictureBox
    Friend WithEvents rbProdSQL As System.Windows.Forms.RadioButton
    Friend WithEvents rbDevSql As System.Windows.Forms.RadioButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents chkInterruption As System.Windows.Forms.CheckBox
    Friend WithEvents lblMM As System.Windows.Forms.Label
    Friend WithEvents cmdPrintLabel As System.Windows.Forms.Button
    Friend WithEvents txtDigVal1 As System.Windows.Forms.Label
    Friend WithEvents txtDigVal2 As System.Windows.Forms.Label
    Friend WithEvents txtDigVal3 As System.Windows.Forms.Label
    Friend WithEvents txtDigVal4 As System.Windows.Forms.Label
    Friend WithEvents txtDigVal5 As System.Windows.Forms.Label
End Class
