''' <summary>
''' On load, sets the background to CONTROL_COLOR and fills four labels once from device.radio:
''' current and home SID, preferred carrier and current carrier; nothing here refreshes them
''' afterwards.
''' </summary>
Public Class ctlCommsAerisSettings


    Private Sub ctlCommsAerisSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Private Sub populate()
        lblCurrentSID.Text = device.radio.AerChannel
        lblHomeSID.Text = device.radio.AerSIDHome
        lblSysPref.Text = device.radio.aerCarrierPreferred
        lblSystem.Text = device.radio.aerCarrier
    End Sub

    Private Sub ctlCommsAerisSettings_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

    End Sub


End Class
