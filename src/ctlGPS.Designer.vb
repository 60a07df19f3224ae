<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlGPS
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
        Me.grpGPS = New System.Windows.Forms.GroupBox()
        Me.lblAntenna = New System.Windows.Forms.Label()
        Me.lblSatellites = New System.Windows.Forms.Label()
        Me.lblLat = New System.Windows.Forms.Label()
        Me.lblLong = New System.Windows.Forms.Label()
        Me.lblElev = New System.Windows.Forms.Label()
        Me.grpGPS.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGPS
        '
        Me.grpGPS.Controls.Add(Me.lblAntenna)
        Me.grpGPS.Controls.Add(Me.lblSatellites)
        Me.grpGPS.Controls.Add(Me.lblLat)
        Me.grpGPS.Controls.Add(Me.lblLong)
        Me.grpGPS.Controls.Add(Me.lblElev)
        Me.grpGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpGPS.Location = New System.Drawing.Point(0, 0)
        Me.grpGPS.Name = "grpGPS"
        Me.grpGPS.Size = New System.Drawing.Size(523, 84)
        Me.grpGPS.TabIndex = 0
        Me.grpGPS.TabStop = False
        Me.grpGPS.Text = "GPS"
        '
        'lblAntenna
        '
        Me.lblAntenna.AutoSize = True
        Me.lblAntenna.Location = New System.Drawing.Point(8, 20)
        Me.lblAntenna.Name = "lblAntenna"
        Me.lblAntenna.Size = New System.Drawing.Size(200, 13)
        Me.lblAntenna.TabIndex = 0
        Me.lblAntenna.Text = "Antenna Status:"
        '
        'lblSatellites
        '
        Me.lblSatellites.AutoSize = True
        Me.lblSatellites.Location = New System.Drawing.Point(8, 40)
        Me.lblSatellites.Name = "lblSatellites"
        Me.lblSatellites.Size = New System.Drawing.Size(200, 13)
        Me.lblSatellites.TabIndex = 1
        Me.lblSatellites.Text = "Number of Satellites Tracked:"
        '
        'lblLat
        '
        Me.lblLat.AutoSize = True
        Me.lblLat.Location = New System.Drawing.Point(270, 20)
        Me.lblLat.Name = "lblLat"
        Me.lblLat.Size = New System.Drawing.Size(200, 13)
        Me.lblLat.TabIndex = 2
        Me.lblLat.Text = "Latitude:"
        '
        'lblLong
        '
        Me.lblLong.AutoSize = True
        Me.lblLong.Location = New System.Drawing.Point(270, 40)
        Me.lblLong.Name = "lblLong"
        Me.lblLong.Size = New System.Drawing.Size(200, 13)
        Me.lblLong.TabIndex = 3
        Me.lblLong.Text = "Longitude:"
        '
        'lblElev
        '
        Me.lblElev.AutoSize = True
        Me.lblElev.Location = New System.Drawing.Point(270, 60)
        Me.lblElev.Name = "lblElev"
        Me.lblElev.Size = New System.Drawing.Size(200, 13)
        Me.lblElev.TabIndex = 4
        Me.lblElev.Text = "Elevation (feet):"
        '
        'ctlGPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.grpGPS)
        Me.Name = "ctlGPS"
        Me.Size = New System.Drawing.Size(523, 84)
        Me.grpGPS.ResumeLayout(False)
        Me.grpGPS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGPS As System.Windows.Forms.GroupBox
    Friend WithEvents lblAntenna As System.Windows.Forms.Label
    Friend WithEvents lblSatellites As System.Windows.Forms.Label
    Friend WithEvents lblLat As System.Windows.Forms.Label
    Friend WithEvents lblLong As System.Windows.Forms.Label
    Friend WithEvents lblElev As System.Windows.Forms.Label

End Class
