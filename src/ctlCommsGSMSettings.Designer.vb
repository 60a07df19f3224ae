<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCommsGSMSettings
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblReportDestinationDesc = New System.Windows.Forms.Label()
        Me.lblReportDestination = New System.Windows.Forms.Label()
        Me.lblReportOriginDesc = New System.Windows.Forms.Label()
        Me.lblReportOrigin = New System.Windows.Forms.Label()
        Me.picGSM = New System.Windows.Forms.PictureBox()
        Me.lnkSim = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picGSM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblReportDestinationDesc, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblReportDestination, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblReportOriginDesc, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblReportOrigin, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.picGSM, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkSim, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 56)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblReportDestinationDesc
        '
        Me.lblReportDestinationDesc.AutoSize = True
        Me.lblReportDestinationDesc.Location = New System.Drawing.Point(3, 20)
        Me.lblReportDestinationDesc.Name = "lblReportDestinationDesc"
        Me.lblReportDestinationDesc.Size = New System.Drawing.Size(98, 13)
        Me.lblReportDestinationDesc.TabIndex = 0
        Me.lblReportDestinationDesc.Text = "Report Destination:"
        Me.lblReportDestinationDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReportDestination
        '
        Me.lblReportDestination.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblReportDestination, 2)
        Me.lblReportDestination.Location = New System.Drawing.Point(107, 20)
        Me.lblReportDestination.Name = "lblReportDestination"
        Me.lblReportDestination.Size = New System.Drawing.Size(17, 13)
        Me.lblReportDestination.TabIndex = 0
        Me.lblReportDestination.Text = "[*]"
        '
        'lblReportOriginDesc
        '
        Me.lblReportOriginDesc.AutoSize = True
        Me.lblReportOriginDesc.Location = New System.Drawing.Point(3, 38)
        Me.lblReportOriginDesc.Name = "lblReportOriginDesc"
        Me.lblReportOriginDesc.Size = New System.Drawing.Size(72, 13)
        Me.lblReportOriginDesc.TabIndex = 0
        Me.lblReportOriginDesc.Text = "Report Origin:"
        Me.lblReportOriginDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblReportOriginDesc.Visible = False
        '
        'lblReportOrigin
        '
        Me.lblReportOrigin.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblReportOrigin, 2)
        Me.lblReportOrigin.Location = New System.Drawing.Point(107, 38)
        Me.lblReportOrigin.Name = "lblReportOrigin"
        Me.lblReportOrigin.Size = New System.Drawing.Size(17, 13)
        Me.lblReportOrigin.TabIndex = 0
        Me.lblReportOrigin.Text = "[*]"
        Me.lblReportOrigin.Visible = False
        '
        'picGSM
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.picGSM, 2)
        Me.picGSM.Image = My.Resources.Resources.gsmlogo
        Me.picGSM.Location = New System.Drawing.Point(3, 3)
        Me.picGSM.Name = "picGSM"
        Me.picGSM.Size = New System.Drawing.Size(124, 14)
        Me.picGSM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picGSM.TabIndex = 1
        Me.picGSM.TabStop = False
        '
        'lnkSim
        '
        Me.lnkSim.AutoSize = True
        Me.lnkSim.Location = New System.Drawing.Point(133, 0)
        Me.lnkSim.Name = "lnkSim"
        Me.lnkSim.Size = New System.Drawing.Size(59, 13)
        Me.lnkSim.TabIndex = 2
        Me.lnkSim.TabStop = True
        Me.lnkSim.Text = "Change >>"
        '
        'ctlCommsGSMSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctlCommsGSMSettings"
        Me.Size = New System.Drawing.Size(201, 62)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.picGSM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblReportDestinationDesc As System.Windows.Forms.Label
    Friend WithEvents lblReportDestination As System.Windows.Forms.Label
    Friend WithEvents lblReportOriginDesc As System.Windows.Forms.Label
    Friend WithEvents lblReportOrigin As System.Windows.Forms.Label
    Friend WithEvents picGSM As System.Windows.Forms.PictureBox
    Friend WithEvents lnkSim As System.Windows.Forms.LinkLabel

End Class
