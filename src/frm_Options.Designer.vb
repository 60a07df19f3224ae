<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Options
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
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.userPropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdDone.Location = New System.Drawing.Point(356, 277)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(67, 23)
        Me.cmdDone.TabIndex = 0
        Me.cmdDone.Text = "Done"
        '
        'userPropertyGrid
        '
        Me.userPropertyGrid.AccessibleDescription = ""
        Me.userPropertyGrid.Location = New System.Drawing.Point(12, 12)
        Me.userPropertyGrid.Name = "userPropertyGrid"
        Me.userPropertyGrid.Size = New System.Drawing.Size(411, 256)
        Me.userPropertyGrid.TabIndex = 1
        '
        'btnFolder
        '
        Me.btnFolder.Location = New System.Drawing.Point(12, 277)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(149, 23)
        Me.btnFolder.TabIndex = 2
        Me.btnFolder.Text = "Folder for Log files"
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'frm_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 315)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.btnFolder)
        Me.Controls.Add(Me.userPropertyGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents userPropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents btnFolder As System.Windows.Forms.Button
End Class
