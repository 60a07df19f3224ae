''' <summary>
''' Shows battery details for the connected device in labels, taking them from one of two sources
''' chosen by device.BHUnitCode. For code 26, captions and values come from icpCommands at opcode
''' 101, offsets 110, 2 and 0. Any other code uses fixed captions and device properties. populate
''' runs when the control loads and again after the settings dialog closes, so the labels show
''' whatever that dialog changed.
''' </summary>
Public Class ctlBatteryInformation
    Dim parameter As Object
    ''' <summary>
    ''' Holds the integer parsed from offset 110; a failed TryParse resets it to 0.
    ''' </summary>
    Dim ExtPwrPresent As Integer = 0

    Private Sub ctlBatteryInformation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Public Sub populate()
        If device.BHUnitCode = 26 Then
            lnkChangeBatterySettings.Enabled = True
            lblBatteryDateDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(101, 110)
            lblBatteryTypeDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(101, 2)
            lblBatteryVoltsDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(101, 0)
            ' The offset 110 value is shown in the date label as external power. A positive
            ' integer gives "Present", zero or below gives "Not Present", and non-integer text
            ' gives "Unknown".
            If Integer.TryParse(device.icp.icpCommands.returnParmeterValueByOpcodeoffset(101, 110), ExtPwrPresent) Then
                If ExtPwrPresent > 0 Then
                    lblBatteryDate.Text = "Present"
                Else
                    lblBatteryDate.Text = "Not Present"
                End If
            Else
                lblBatteryDate.Text = "Unknown"
            End If

            Dim temp As Double = 0.0
            Dim tempFar As Double = 0.0
            parameter = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(101, 2)
            ' The offset 2 value is treated as Celsius, so 25 shows as "25.00°C(77.00°F)"; if it
            ' doesn't parse, the label keeps its previous text.
            If Double.TryParse(parameter, temp) Then
                tempFar = (1.8 * temp) + 32.0
                lblBatteryType.Text = temp.ToString("#.00") & "°C(" & tempFar.ToString("#.00") & "°F)"
            End If
            lblBatteryVolts.Text = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(101, 0)
        Else
            lnkChangeBatterySettings.Enabled = True
            lblBatteryDateDesc.Text = "Date Installed"
            lblBatteryTypeDesc.Text = "Battery Type"
            ' RM3012 units show DC in, battery and internal 12V readings, each to two decimals,
            ' separated by spaces, with one trailing "V".
            If Not device.unitType.Contains("RM3012") Then
                lblBatteryVoltsDesc.Text = "Battery Voltage"
                lblBatteryVolts.Text = device.BatteryVolts & " V"
            Else
                lblBatteryVoltsDesc.Text = "DC In/Bat/12V"
                lblBatteryVolts.Text = device.APMDCVolts.ToString("F2").Trim & " " & device.APMBatteryVolts.ToString("F2").Trim & " " & device.APMInternal12Volts.ToString("F2").Trim & "V"
            End If
            lblBatteryDate.Text = device.BatteryInstallDate
            ' batteryType is converted to an integer and used as an index into batteryTypes.
            lblBatteryType.Text = device.batteryTypes(Convert.ToInt32(device.batteryType))
        End If


    End Sub


    Private Sub ctlBatteryInformation_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub lnkChangeBatterySettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeBatterySettings.LinkClicked
        ' The main timer is stopped before the modal dialog opens.
        configTool.tmrMain.Enabled = False
        If device.BHUnitCode = 26 Then
            frm_ICP_Battery.ShowDialog()
        Else
            frm_Battery.ShowDialog()
        End If
        ' Refreshes the labels after the dialog closes.
        populate()
    End Sub

    Private Sub grpDescription_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpDescription.Enter

    End Sub

   
End Class
