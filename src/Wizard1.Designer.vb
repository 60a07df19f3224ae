<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard1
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
        Me.lblPage1 = New System.Windows.Forms.Label()
        Me.lblLat = New System.Windows.Forms.Label()
        Me.lblLong = New System.Windows.Forms.Label()
        Me.txtLat = New System.Windows.Forms.TextBox()
        Me.txtLong = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblPage1
        '
        Me.lblPage1.AutoSize = True
        Me.lblPage1.Location = New System.Drawing.Point(30, 22)
        Me.lblPage1.Name = "lblPage1"
        Me.lblPage1.Size = New System.Drawing.Size(392, 26)
        Me.lblPage1.TabIndex = 5
        Me.lblPage1.Text = "If your approximate location (lat/long) is correct click the next tab, otherwise " & _
            "enter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the latitude/longitude of this unit and click the" & _
            " next tab. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblLat
        '
        Me.lblLat.AutoSize = True
        Me.lblLat.Location = New System.Drawing.Point(30, 76)
        Me.lblLat.Name = "lblLat"
        Me.lblLat.Size = New System.Drawing.Size(45, 13)
        Me.lblLat.TabIndex = 6
        Me.lblLat.Text = "Latitude"
        '
        'lblLong
        '
        Me.lblLong.AutoSize = True
        Me.lblLong.Location = New System.Drawing.Point(30, 105)
        Me.lblLong.Name = "lblLong"
        Me.lblLong.Size = New System.Drawing.Size(54, 13)
        Me.lblLong.TabIndex = 7
        Me.lblLong.Text = "Longitude"
        '
        'txtLat
        '
        Me.txtLat.Location = New System.Drawing.Point(102, 73)
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Size = New System.Drawing.Size(30, 20)
        Me.txtLat.TabIndex = 8
        '
        'txtLong
        '
        Me.txtLong.Location = New System.Drawing.Point(102, 103)
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Size = New System.Drawing.Size(30, 20)
        Me.txtLong.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(168, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "(Round to nearest integer)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(166, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "(Round to nearest integer)"
        '
        'lblHint
        '
        Me.lblHint.AutoSize = True
        Me.lblHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.615385!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHint.Location = New System.Drawing.Point(102, 148)
        Me.lblHint.MaximumSize = New System.Drawing.Size(300, 0)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(284, 26)
        Me.lblHint.TabIndex = 12
        Me.lblHint.Text = "Hint: South lattitudes and west longitudes are displayed as negative numbers."
        '
        'Wizard1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLong)
        Me.Controls.Add(Me.txtLat)
        Me.Controls.Add(Me.lblLong)
        Me.Controls.Add(Me.lblLat)
        Me.Controls.Add(Me.lblPage1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "Wizard1"
        Me.Size = New System.Drawing.Size(442, 226)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPage1 As System.Windows.Forms.Label
    Friend WithEvents lblLat As System.Windows.Forms.Label
    Friend WithEvents lblLong As System.Windows.Forms.Label
    Friend WithEvents txtLat As System.Windows.Forms.TextBox
    Friend WithEvents txtLong As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHint As System.Windows.Forms.Label

End Class
