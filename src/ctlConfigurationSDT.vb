''' <summary>
''' SDT / RM30xx unit configuration: the Modbus settings the unit reported.
''' </summary>
Public Class ctlConfigurationSDT

    Private Sub ctl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Public Sub populate()
        With device.modbus
            ' -1 and "unknown" mean the value has not been read
            lblProtocol.Text = IIf(.modbusProtocols.ContainsKey(.setProtocol), .modbusProtocols(.setProtocol), "unknown")
            lblBaudRate.Text = .BaudRate
            lblUnitID.Text = .UnitID.ToString
            lblAlarmDelay.Text = IIf(.AlarmDelay < 0, "unknown", .AlarmDelay)
            lblRegisterDelay.Text = IIf(.InterRegisterDelay < 0, "unknown", .InterRegisterDelay)
            lblAlarmCondition.Text = IIf(.ModbusAlarmInputConditions.ContainsKey(.AlarmInputCondition), .ModbusAlarmInputConditions(.AlarmInputCondition), "unknown")
        End With
    End Sub
End Class
