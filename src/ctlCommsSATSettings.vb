' Shows the unit's satellite gateway name: on load it sets the colour and calls populate, which
' reads device.radio.satGateway and looks it up in device.radio.SATgateways.
Option Compare Text

Public Class ctlCommsSATSettings

    Private Sub ctlCommsSATSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Sub populate()
        Dim icp As String
        icp = ""
        Dim gw As Integer
        ' For other units gw keeps its default of 0 and no tooltip is set, so the lookup searches
        ' for key 0.
        If device.BHUnitCode = Tracker.UnitCodes.ORB_or_SKY Or device.unitType.Contains("RM3010") Or device.unitType.Contains("RM401") Then
            gw = device.radio.satGateway
            thisToolTip.SetToolTip(Me.lblGateway, "GW " & gw)
        End If

        Dim gatewayDescription As String = "Unknown"
        Try
            For Each de As DictionaryEntry In device.radio.SATgateways
                If gw = Convert.ToInt32(de.Key) Then
                    gatewayDescription = CStr(de.Value)
                End If

            Next
        Catch ex As Exception
        End Try
        lblGateway.Text = gatewayDescription & icp
    End Sub

End Class
