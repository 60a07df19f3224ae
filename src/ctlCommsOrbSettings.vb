' Shows which gateway the unit's ORB radio uses: on load it sets the colour and calls populate,
' which finds the gateway number and puts its name from device.radio.orbGateways into lblGateway.
Option Compare Text

Public Class ctlCommsOrbSettings


    Private Sub ctlCommsORBSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Sub populate()
        Dim gateway As Integer
        Dim icp As String = ""
        If device.BHUnitCode = Tracker.UnitCodes.ICP Then
            ' ICP units read the gateway from parameter 200, offset 3; other units read
            ' device.radio.orbGateway.
            gateway = CInt(device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 3)) '0x03(3)
            thisToolTip.SetToolTip(Me.lblGateway, "ICP GW ")
        Else
            gateway = device.radio.orbGateway
            thisToolTip.SetToolTip(Me.lblGateway, "GW " & gateway)
        End If

        ' Stays Unknown if no key matches or the loop throws, since the exception is swallowed;
        ' with no Exit For, a later matching key wins.
        Dim gatewayDescription As String = "Unknown"
        Try
            For Each de As DictionaryEntry In device.radio.orbGateways
                If gateway = Convert.ToInt32(de.Key) Then
                    gatewayDescription = CStr(de.Value)
                End If

            Next
        Catch ex As Exception
        End Try
        lblGateway.Text = gatewayDescription & icp
    End Sub

End Class
