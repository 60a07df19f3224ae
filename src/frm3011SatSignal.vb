' Shows a rounded-corner notice at given screen coordinates that warns of weak signal strength and
' closes itself after six seconds. The satellite wizard link shows only when
' device.radio.radioType is SAT, compared ignoring case under Option Compare Text. Timer events
' arrive off the UI thread, so every close goes through CloseForm.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Timers
Public Class frm3011SatSignal
    <DllImport("Gdi32.dll", EntryPoint:="CreateRoundRectRgn", SetLastError:=True)> _
    Private Shared Function CreateRoundRectRgn(ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer, ByVal nWidthEllipse As Integer, ByVal nHeightEllipse As Integer) As IntPtr
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="DeleteObject")> _
    Private Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

    Private timer As New System.Timers.Timer
    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        'Here is the code needed to make the form appear with rounded corners. 
        ' When making the form borderless you'll need this to stay professional.

        ' This call is required by the designer.
        InitializeComponent()
        ' The 15-pixel corner ellipses use the form size after InitializeComponent.
        ' Region.FromHrgn does not take ownership of the handle, so it is deleted right after.
        Dim hRgn As IntPtr = CreateRoundRectRgn(0, 0, Me.Width, Me.Height, 15, 15)
        Me.Region = Region.FromHrgn(hRgn)
        DeleteObject(hRgn)
        Me.Location = New Point(x, y)

        ' Add any initialization after the InitializeComponent() call.

        AddHandler timer.Elapsed, AddressOf OnTimedEvent
        ' The interval is in milliseconds, so the notice closes 6 seconds after it is built.
        timer.Interval = 6000
        timer.Enabled = True
        If device.radio.radioType <> "SAT" Then
            LinkLabel1.Visible = False
            lblMessage.Text = "A weak signal strength has been detected." & vbCrLf
        Else
            lblMessage.Text = "A weak signal strength has been detected." & vbCrLf & "If you continue getting this message click" & vbCrLf & "the link below to open the satellite alignment" & vbCrLf & "wizard for assistance"
        End If
        timer.Start()


    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        timer.Stop()
        timer.Enabled = False
        ' ShowDialog blocks until the wizard closes, and the timer is stopped first so it cannot
        ' close this form meanwhile.
        SatWizard.ShowDialog(configTool.bhPort)
        ' The wizard disposed its pages when it closed, so the next notice opens a new one.
        SatWizard.Dispose()
        timer.Enabled = True
        timer.Start()
        ' Once the wizard is done the notice closes at once, and the FormClosed handler then
        ' disposes the restarted timer.
        CloseForm()
    End Sub

    Private Sub chkNot_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNot.CheckedChanged
        Dim chk As CheckBox = sender

        ' A checked box sets configTool.NoSatelliteSignalMessage to True, and unchecking sets it
        ' back to False.
        If chk.Checked Then
            configTool.NoSatelliteSignalMessage = True
        Else
            configTool.NoSatelliteSignalMessage = False
        End If
    End Sub

    Private Sub OnTimedEvent(source As Object, e As ElapsedEventArgs)
        Dim tmr As Timers.Timer = source
        ' Stopping the timer that fired keeps it from firing again before the close completes.
        tmr.Stop()
        tmr.Enabled = False
        CloseForm()
    End Sub

    Private Sub frm3011SatSignal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        timer.Stop()
        timer.Dispose()
    End Sub

    Private Delegate Sub CloseFormCallback()
    Private Sub CloseForm()
        ' Invoke reruns this method on the UI thread and waits for it, because the form must be
        ' closed on the thread that owns it.
        If Me.InvokeRequired Then
            Dim d As New CloseFormCallback(AddressOf CloseForm)
            Me.Invoke(d, New Object() {})
        Else
            Me.Close()
        End If
    End Sub

End Class
