' Shows the GSM report origin and the name of the report destination, found by matching the
' radio's destination code against the keys of device.simDestinations; the lookup runs on load and
' again after the SIM destination dialog closes.
Option Compare Text

Public Class ctlCommsGSMSettings


    Private Sub ctlCommsGSMSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Private Sub populate()
        lblReportDestination.Text = ""
        For Each item As KeyValuePair(Of String, String) In device.simDestinations
            ' Option Compare Text makes this key match ignore case; if several keys match, the
            ' last one's value wins, and with no match the label stays empty.
            If item.Key = device.radio.gsmReportDestination Then lblReportDestination.Text = item.Value
        Next
        lblReportOrigin.Text = device.radio.gsmReportOrigin
    End Sub

    Private Sub lnkSim_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSim.LinkClicked
        ' ShowDialog blocks until the dialog closes, so the lookup below sees any change made in
        ' it.
        frm_SimDestination.ShowDialog()
        For Each item As KeyValuePair(Of String, String) In device.simDestinations
            If item.Key = device.radio.gsmReportDestination Then lblReportDestination.Text = item.Value
        Next
    End Sub
End Class
