<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblRecommend = New System.Windows.Forms.Label()
        Me.cboSatellite = New System.Windows.Forms.ComboBox()
        Me.lblAdvice = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblRecommend
        '
        Me.lblRecommend.AutoSize = True
        Me.lblRecommend.Location = New System.Drawing.Point(42, 33)
        Me.lblRecommend.Name = "lblRecommend"
        Me.lblRecommend.Size = New System.Drawing.Size(119, 13)
        Me.lblRecommend.TabIndex = 0
        Me.lblRecommend.Text = "Recommended Satellite"
        '
        'cboSatellite
        '
        Me.cboSatellite.FormattingEnabled = True
        Me.cboSatellite.Location = New System.Drawing.Point(45, 63)
        Me.cboSatellite.Name = "cboSatellite"
        Me.cboSatellite.Size = New System.Drawing.Size(305, 21)
        Me.cboSatellite.TabIndex = 1
        '
        'lblAdvice
        '
        Me.lblAdvice.AutoSize = True
        Me.lblAdvice.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.615385!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdvice.Location = New System.Drawing.Point(45, 112)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(312, 13)
        Me.lblAdvice.TabIndex = 2
        Me.lblAdvice.Text = "You may use the recommended satellite or manually choose one."
        '
        'Wizard2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblAdvice)
        Me.Controls.Add(Me.cboSatellite)
        Me.Controls.Add(Me.lblRecommend)
        Me.Name = "Wizard2"
        Me.Size = New System.Drawing.Size(442, 226)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRecommend As System.Windows.Forms.Label
    Friend WithEvents cboSatellite As System.Windows.Forms.ComboBox
    Friend WithEvents lblAdvice As System.Windows.Forms.Label

End Class
