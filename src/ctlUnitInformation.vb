' Fills the unit information labels when the control loads: the load handler sets the background
' colour, then calls populate. For unit code 26, populate reads each value and caption through the
' icp command lookups by opcode and offset; otherwise it uses the device firmware and radio
' fields. Text comparison makes the radio type cases match regardless of letter case.
Option Compare Text

Public Class ctlUnitInformation
    Private Sub populate()
        If device.BHUnitCode = 26 Then
            ' The serial number is stored on the device rather than shown here; the shared
            ' assignment after the If displays it.
            device.serialNumber = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 196)
            lblControllerRevDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(200, 0)
            lblControllerRev.Text = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 0)
            lblRadioVersion.Text = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(100, 0)
            lblRadioVersionDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(100, 0)
            lblESNDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(0, 49)
            lblESN.Text = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(0, 49)
            lblMINDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(200, 195)
            lblMIN.Text = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 195)
        Else
            lblControllerRev.Text = device.firmwareVersion

            ' Only these four radio types set the ESN and MIN labels and captions; any other value
            ' leaves them unchanged, while version and serial still update.
            Select Case device.radio.radioType
                Case "AER"
                    lblESN.Text = device.radio.radioESN
                    lblESNDesc.Text = "ESN:"
                    lblMIN.Text = device.radio.radioMIN
                    lblMINDesc.Text = "MIN:"
                Case "SAT"
                    lblESN.Text = device.radio.radioISN
                    lblESNDesc.Text = "Radio ISN:"
                    lblMIN.Text = device.radio.UnitISN
                    lblMINDesc.Text = "Unit ISN:"
                Case "GSM"
                    lblESN.Text = device.radio.radioESN
                    lblESNDesc.Text = "IMEI:"
                    lblMIN.Text = device.radio.radioSIM
                    lblMINDesc.Text = "SIM:"
                Case "ORB"
                    lblESN.Text = device.radio.radioISN
                    lblESNDesc.Text = "Radio SN:"
                    lblMIN.Text = device.radio.UnitISN
                    lblMINDesc.Text = "Unit ISN:"
            End Select
            lblRadioVersion.Text = device.radio.radioVersion
            lblSerialNo.Text = device.serialNumber
        End If
        ' Runs on both paths, so for non-26 units it repeats the Else branch's serial assignment.
        lblSerialNo.Text = device.serialNumber

    End Sub


    Private Sub ctlUnitInformation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub
End Class
