Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SimDestination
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
        Me.btnSaveSim = New System.Windows.Forms.Button()
        Me.btnCancelSim = New System.Windows.Forms.Button()
        Me.cboSims = New System.Windows.Forms.ComboBox()
        Me.lblSim = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSaveSim
        '
        Me.btnSaveSim.Location = New System.Drawing.Point(15, 64)
        Me.btnSaveSim.Name = "btnSaveSim"
        Me.btnSaveSim.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveSim.TabIndex = 0
        Me.btnSaveSim.Text = "Save"
        Me.btnSaveSim.UseVisualStyleBackColor = True
        '
        'btnCancelSim
        '
        Me.btnCancelSim.Location = New System.Drawing.Point(248, 64)
        Me.btnCancelSim.Name = "btnCancelSim"
        Me.btnCancelSim.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelSim.TabIndex = 1
        Me.btnCancelSim.Text = "Cancel"
        Me.btnCancelSim.UseVisualStyleBackColor = True
        '
        'cboSims
        '
        Me.cboSims.FormattingEnabled = True
        Me.cboSims.Location = New System.Drawing.Point(105, 12)
        Me.cboSims.Name = "cboSims"
        Me.cboSims.Size = New System.Drawing.Size(218, 21)
        Me.cboSims.TabIndex = 2
        '
        'lblSim
        '
        Me.lblSim.AutoSize = True
        Me.lblSim.Location = New System.Drawing.Point(12, 16)
        Me.lblSim.Name = "lblSim"
        Me.lblSim.Size = New System.Drawing.Size(90, 13)
        Me.lblSim.TabIndex = 3
        Me.lblSim.Text = "SIM Destinations:"
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Location = New System.Drawing.Point(12, 95)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(0, 13)
        Me.lblText.TabIndex = 4
        '
        'frm_SimDestination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(335, 117)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblSim)
        Me.Controls.Add(Me.cboSims)
        Me.Controls.Add(Me.btnCancelSim)
        Me.Controls.Add(Me.btnSaveSim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_SimDestination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SIM Destination"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents btnSaveSim As System.Windows.Forms.Button
    Friend WithEvents btnCancelSim As System.Windows.Forms.Button
    Friend WithEvents cboSims As System.Windows.Forms.ComboBox
    Friend WithEvents lblSim As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
End Class
