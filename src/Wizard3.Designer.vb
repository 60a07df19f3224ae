<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard3))
        Me.lblAzimuth = New System.Windows.Forms.Label
        Me.lblElevation = New System.Windows.Forms.Label
        Me.lblAzValue = New System.Windows.Forms.Label
        Me.lblElevValue = New System.Windows.Forms.Label
        Me.lblAzExtra = New System.Windows.Forms.Label
        Me.lblElevExtra = New System.Windows.Forms.Label
        Me.lblDirections = New System.Windows.Forms.Label
        Me.lblPole = New System.Windows.Forms.Label
        Me.lblAngle = New System.Windows.Forms.Label
        Me.lblBearing = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblAzimuth
        '
        Me.lblAzimuth.AutoSize = True
        Me.lblAzimuth.Location = New System.Drawing.Point(36, 9)
        Me.lblAzimuth.Name = "lblAzimuth"
        Me.lblAzimuth.Size = New System.Drawing.Size(122, 13)
        Me.lblAzimuth.TabIndex = 0
        Me.lblAzimuth.Text = "Recommended Azimuth:"
        '
        'lblElevation
        '
        Me.lblElevation.AutoSize = True
        Me.lblElevation.Location = New System.Drawing.Point(36, 28)
        Me.lblElevation.Name = "lblElevation"
        Me.lblElevation.Size = New System.Drawing.Size(129, 13)
        Me.lblElevation.TabIndex = 1
        Me.lblElevation.Text = "Recommended Elevation:"
        '
        'lblAzValue
        '
        Me.lblAzValue.AutoSize = True
        Me.lblAzValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzValue.Location = New System.Drawing.Point(169, 7)
        Me.lblAzValue.Name = "lblAzValue"
        Me.lblAzValue.Size = New System.Drawing.Size(55, 16)
        Me.lblAzValue.TabIndex = 2
        Me.lblAzValue.Text = "Label1"
        '
        'lblElevValue
        '
        Me.lblElevValue.AutoSize = True
        Me.lblElevValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElevValue.Location = New System.Drawing.Point(168, 27)
        Me.lblElevValue.Name = "lblElevValue"
        Me.lblElevValue.Size = New System.Drawing.Size(55, 16)
        Me.lblElevValue.TabIndex = 3
        Me.lblElevValue.Text = "Label2"
        '
        'lblAzExtra
        '
        Me.lblAzExtra.AutoSize = True
        Me.lblAzExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.615385!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzExtra.Location = New System.Drawing.Point(226, 8)
        Me.lblAzExtra.Name = "lblAzExtra"
        Me.lblAzExtra.Size = New System.Drawing.Size(155, 15)
        Me.lblAzExtra.TabIndex = 4
        Me.lblAzExtra.Text = "Degrees from North (N = 0)"
        '
        'lblElevExtra
        '
        Me.lblElevExtra.AutoSize = True
        Me.lblElevExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.615385!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElevExtra.Location = New System.Drawing.Point(224, 28)
        Me.lblElevExtra.Name = "lblElevExtra"
        Me.lblElevExtra.Size = New System.Drawing.Size(125, 15)
        Me.lblElevExtra.TabIndex = 5
        Me.lblElevExtra.Text = "Degrees from Vertical"
        '
        'lblDirections
        '
        Me.lblDirections.AutoSize = True
        Me.lblDirections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirections.Location = New System.Drawing.Point(33, 157)
        Me.lblDirections.Name = "lblDirections"
        Me.lblDirections.Size = New System.Drawing.Size(375, 75)
        Me.lblDirections.TabIndex = 6
        Me.lblDirections.Text = resources.GetString("lblDirections.Text")
        '
        'lblPole
        '
        Me.lblPole.AutoSize = True
        Me.lblPole.Location = New System.Drawing.Point(121, 76)
        Me.lblPole.Name = "lblPole"
        Me.lblPole.Size = New System.Drawing.Size(84, 26)
        Me.lblPole.TabIndex = 7
        Me.lblPole.Text = "Black line is the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mounting pole."
        '
        'lblAngle
        '
        Me.lblAngle.AutoSize = True
        Me.lblAngle.ForeColor = System.Drawing.Color.Red
        Me.lblAngle.Location = New System.Drawing.Point(121, 109)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.Size = New System.Drawing.Size(136, 26)
        Me.lblAngle.TabIndex = 8
        Me.lblAngle.Text = "Red line is mounting " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "angle of antenna from pole."
        '
        'lblBearing
        '
        Me.lblBearing.AutoSize = True
        Me.lblBearing.ForeColor = System.Drawing.Color.Red
        Me.lblBearing.Location = New System.Drawing.Point(378, 64)
        Me.lblBearing.Name = "lblBearing"
        Me.lblBearing.Size = New System.Drawing.Size(57, 78)
        Me.lblBearing.TabIndex = 9
        Me.lblBearing.Text = "Red line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "indicates " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "which way" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to point " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "antenna " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from north"
        '
        'Wizard3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblBearing)
        Me.Controls.Add(Me.lblAngle)
        Me.Controls.Add(Me.lblPole)
        Me.Controls.Add(Me.lblDirections)
        Me.Controls.Add(Me.lblElevExtra)
        Me.Controls.Add(Me.lblAzExtra)
        Me.Controls.Add(Me.lblElevValue)
        Me.Controls.Add(Me.lblAzValue)
        Me.Controls.Add(Me.lblElevation)
        Me.Controls.Add(Me.lblAzimuth)
        Me.Name = "Wizard3"
        Me.Size = New System.Drawing.Size(442, 239)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAzimuth As System.Windows.Forms.Label
    Friend WithEvents lblElevation As System.Windows.Forms.Label
    Friend WithEvents lblAzValue As System.Windows.Forms.Label
    Friend WithEvents lblElevValue As System.Windows.Forms.Label
    Friend WithEvents lblAzExtra As System.Windows.Forms.Label
    Friend WithEvents lblElevExtra As System.Windows.Forms.Label
    Friend WithEvents lblDirections As System.Windows.Forms.Label
    Friend WithEvents lblPole As System.Windows.Forms.Label
    Friend WithEvents lblAngle As System.Windows.Forms.Label
    Friend WithEvents lblBearing As System.Windows.Forms.Label

End Class
