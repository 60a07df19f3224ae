<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ICP_FlagsEnable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ICP_FlagsEnable))
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.thisToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.suggester = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkListEnabledFlags = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdApply
        '
        Me.cmdApply.Enabled = False
        Me.suggester.SetError(Me.cmdApply, "Settings not applied yet")
        Me.cmdApply.Location = New System.Drawing.Point(12, 345)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(75, 23)
        Me.cmdApply.TabIndex = 2
        Me.cmdApply.Text = "Apply"
        Me.thisToolTip.SetToolTip(Me.cmdApply, "Apply settings")
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(12, 322)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(389, 20)
        Me.lblText.TabIndex = 1
        Me.lblText.Text = "txt"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(326, 345)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 3
        Me.cmdDone.Text = "Close"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'suggester
        '
        Me.suggester.BlinkRate = 2000
        Me.suggester.ContainerControl = Me
        Me.suggester.Icon = CType(resources.GetObject("suggester.Icon"), System.Drawing.Icon)
        '
        'chkListEnabledFlags
        '
        Me.chkListEnabledFlags.FormattingEnabled = True
        Me.chkListEnabledFlags.HorizontalScrollbar = True
        Me.chkListEnabledFlags.Location = New System.Drawing.Point(6, 19)
        Me.chkListEnabledFlags.Name = "chkListEnabledFlags"
        Me.chkListEnabledFlags.ScrollAlwaysVisible = True
        Me.chkListEnabledFlags.Size = New System.Drawing.Size(377, 274)
        Me.chkListEnabledFlags.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkListEnabledFlags)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(389, 307)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alarm flags enabled for Alarm Messages"
        '
        'frm_ICP_FlagsEnable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(413, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.cmdApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_ICP_FlagsEnable"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alarm flags"
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.suggester, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents thisToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents suggester As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkListEnabledFlags As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
