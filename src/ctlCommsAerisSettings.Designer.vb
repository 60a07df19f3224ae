<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCommsAerisSettings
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
        Me.lblCurrentSIDDesc = New System.Windows.Forms.Label()
        Me.lblCurrentSID = New System.Windows.Forms.Label()
        Me.lblSystemDesc = New System.Windows.Forms.Label()
        Me.lblSystem = New System.Windows.Forms.Label()
        Me.lblChannel = New System.Windows.Forms.Label()
        Me.lblSysPrefDesc = New System.Windows.Forms.Label()
        Me.lblHomeSIDDesc = New System.Windows.Forms.Label()
        Me.lblHomeSID = New System.Windows.Forms.Label()
        Me.lblChannelDesc = New System.Windows.Forms.Label()
        Me.lblSysPref = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentSIDDesc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentSID, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSystemDesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSystem, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblChannel, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSysPrefDesc, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHomeSIDDesc, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHomeSID, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblChannelDesc, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSysPref, 4, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(202, 49)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblCurrentSIDDesc
        '
        Me.lblCurrentSIDDesc.AutoSize = True
        Me.lblCurrentSIDDesc.Location = New System.Drawing.Point(3, 0)
        Me.lblCurrentSIDDesc.Name = "lblCurrentSIDDesc"
        Me.lblCurrentSIDDesc.Size = New System.Drawing.Size(65, 13)
        Me.lblCurrentSIDDesc.TabIndex = 0
        Me.lblCurrentSIDDesc.Text = "Current SID:"
        Me.lblCurrentSIDDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCurrentSID
        '
        Me.lblCurrentSID.AutoSize = True
        Me.lblCurrentSID.Location = New System.Drawing.Point(74, 0)
        Me.lblCurrentSID.Name = "lblCurrentSID"
        Me.lblCurrentSID.Size = New System.Drawing.Size(17, 13)
        Me.lblCurrentSID.TabIndex = 0
        Me.lblCurrentSID.Text = "[*]"
        '
        'lblSystemDesc
        '
        Me.lblSystemDesc.AutoSize = True
        Me.lblSystemDesc.Location = New System.Drawing.Point(3, 18)
        Me.lblSystemDesc.Name = "lblSystemDesc"
        Me.lblSystemDesc.Size = New System.Drawing.Size(44, 13)
        Me.lblSystemDesc.TabIndex = 0
        Me.lblSystemDesc.Text = "System:"
        Me.lblSystemDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSystem
        '
        Me.lblSystem.AutoSize = True
        Me.lblSystem.Location = New System.Drawing.Point(74, 18)
        Me.lblSystem.Name = "lblSystem"
        Me.lblSystem.Size = New System.Drawing.Size(17, 13)
        Me.lblSystem.TabIndex = 0
        Me.lblSystem.Text = "[*]"
        '
        'lblChannel
        '
        Me.lblChannel.AutoSize = True
        Me.lblChannel.Location = New System.Drawing.Point(182, 36)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(17, 13)
        Me.lblChannel.TabIndex = 0
        Me.lblChannel.Text = "[*]"
        '
        'lblSysPrefDesc
        '
        Me.lblSysPrefDesc.AutoSize = True
        Me.lblSysPrefDesc.Location = New System.Drawing.Point(117, 18)
        Me.lblSysPrefDesc.Name = "lblSysPrefDesc"
        Me.lblSysPrefDesc.Size = New System.Drawing.Size(49, 13)
        Me.lblSysPrefDesc.TabIndex = 0
        Me.lblSysPrefDesc.Text = "Sys Pref:"
        '
        'lblHomeSIDDesc
        '
        Me.lblHomeSIDDesc.AutoSize = True
        Me.lblHomeSIDDesc.Location = New System.Drawing.Point(117, 0)
        Me.lblHomeSIDDesc.Name = "lblHomeSIDDesc"
        Me.lblHomeSIDDesc.Size = New System.Drawing.Size(59, 13)
        Me.lblHomeSIDDesc.TabIndex = 0
        Me.lblHomeSIDDesc.Text = "Home SID:"
        '
        'lblHomeSID
        '
        Me.lblHomeSID.AutoSize = True
        Me.lblHomeSID.Location = New System.Drawing.Point(182, 0)
        Me.lblHomeSID.Name = "lblHomeSID"
        Me.lblHomeSID.Size = New System.Drawing.Size(17, 13)
        Me.lblHomeSID.TabIndex = 0
        Me.lblHomeSID.Text = "[*]"
        '
        'lblChannelDesc
        '
        Me.lblChannelDesc.AutoSize = True
        Me.lblChannelDesc.Location = New System.Drawing.Point(117, 36)
        Me.lblChannelDesc.Name = "lblChannelDesc"
        Me.lblChannelDesc.Size = New System.Drawing.Size(49, 13)
        Me.lblChannelDesc.TabIndex = 0
        Me.lblChannelDesc.Text = "Channel:"
        '
        'lblSysPref
        '
        Me.lblSysPref.AutoSize = True
        Me.lblSysPref.Location = New System.Drawing.Point(182, 18)
        Me.lblSysPref.Name = "lblSysPref"
        Me.lblSysPref.Size = New System.Drawing.Size(17, 13)
        Me.lblSysPref.TabIndex = 0
        Me.lblSysPref.Text = "[*]"
        '
        'ctlCommsAerisSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AerisSettings"
        Me.Size = New System.Drawing.Size(208, 55)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentSIDDesc As System.Windows.Forms.Label
    Friend WithEvents lblCurrentSID As System.Windows.Forms.Label
    Friend WithEvents lblChannel As System.Windows.Forms.Label
    Friend WithEvents lblSystemDesc As System.Windows.Forms.Label
    Friend WithEvents lblSystem As System.Windows.Forms.Label
    Friend WithEvents lblSysPrefDesc As System.Windows.Forms.Label
    Friend WithEvents lblHomeSIDDesc As System.Windows.Forms.Label
    Friend WithEvents lblHomeSID As System.Windows.Forms.Label
    Friend WithEvents lblChannelDesc As System.Windows.Forms.Label
    Friend WithEvents lblSysPref As System.Windows.Forms.Label

End Class
