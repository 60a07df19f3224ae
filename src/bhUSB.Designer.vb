Public Class bhUSB
    Inherits System.ComponentModel.Component

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not components Is Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtSnd As System.Windows.Forms.Label
    Friend WithEvents txtRcv As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtSnd = New System.Windows.Forms.Label
        Me.txtRcv = New System.Windows.Forms.Label
        '
        'txtSnd
        '
        Me.txtSnd.AutoSize = True
        Me.txtSnd.Location = New System.Drawing.Point(0, 0)
        Me.txtSnd.Name = "txtSnd"
        Me.txtSnd.Size = New System.Drawing.Size(100, 23)
        Me.txtSnd.TabIndex = 0
        '
        'txtRcv
        '
        Me.txtRcv.AutoSize = True
        Me.txtRcv.Location = New System.Drawing.Point(0, 0)
        Me.txtRcv.Name = "txtRcv"
        Me.txtRcv.Size = New System.Drawing.Size(100, 23)
        Me.txtRcv.TabIndex = 0
    End Sub

End Class
