' Shows a unit's clock, transmit time and repeat schedule, with labels and enabled links chosen by
' device.BHUnitCode. Load sets the colour and calls populate, which reads everything from the
' shared device object. Each link opens a modal dialog and then calls populate again to refresh
' the labels. For Orbcomm units a timer sends a command to the device on each tick and then
' repopulates.
Imports UniversalConfigTool.globals
Imports UniversalConfigTool.configTool

Public Class ctlUnitConfiguration

    ''' <summary>
    ''' Untyped holder for the last value read from or returned by the device. It is shared by
    ''' populate and the timer tick, and each call overwrites it.
    ''' </summary>
    Private rv
    Private evenodd As Boolean = True

    Private Sub ctlUnitConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = globals.CONTROL_COLOR
        populate()
    End Sub

    Public Sub populate()
        Dim buffer() As Byte
        Dim repeatTransmission As Integer
        Dim repeatTransmission_as_byte As Byte
        Dim i As Integer


        Select Case device.BHUnitCode
            Case common_global_variables.BUOY_TYPE.OrbcommOrb
                ReDim buffer(3)
                Dim unix_Time As Date = DateAdd(DateInterval.Second, device.icp.icpOrbStatus.time_bytes, DateAdd(DateInterval.Day, device.icp.icpOrbStatus.week_bytes * 7, #1/6/1980#))

                ' For Orbcomm units the clock shows the PC's local time and daylight-saving name,
                ' not a time read from the unit.
                lblClockDesc.Text = "DST:" & TimeZone.CurrentTimeZone.DaylightName
                lblClock.Text = Now.ToShortTimeString.ToString

                ' Offset 1 of opcode &HC8 packs two values: the low byte is an hour, and the
                ' remaining bits are the interval in minutes. For example, 7685 (&H1E05) gives
                ' hour 5 and "Every 30 min". A zero or negative remainder shows "No Interval".
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(&HC8, 1)
                If Integer.TryParse(rv, repeatTransmission) Then
                    repeatTransmission_as_byte = CType(repeatTransmission And &HFF, Byte)
                    repeatTransmission = (repeatTransmission And &HFFFFFF00) >> 8
                    If repeatTransmission > 0 Then
                        lblTransmitTimeDesc.Text = "Transmit:"
                        lblTransmitTime.Text = "Every " & repeatTransmission & " min"
                    Else
                        lblTransmitTimeDesc.Text = "Transmit:"
                        lblTransmitTime.Text = "No Interval"
                    End If
                Else
                    lblTransmitTimeDesc.Text = "Transmission:"
                    lblTransmitTime.Text = "Unknown"
                End If

                ' Offset 2 holds up to four day numbers, one per byte, read from the least
                ' significant byte first. Zero bytes are skipped, so 3841 (&H0F01) shows " 1 15".
                ' The hour prefix comes from offset 1 and stays 0 if that value failed to parse.
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(&HC8, 2)
                If Integer.TryParse(rv, repeatTransmission) Then
                    lblRepeatIntervalDesc.Text = repeatTransmission_as_byte & ":00 UTC on"
                    lblRepeatInterval.Text = ""
                    For i = 0 To buffer.Length - 1
                        buffer(i) = CType(repeatTransmission >> (i * 8) And &HFF, Byte)
                        If buffer(i) > 0 Then
                            lblRepeatInterval.Text &= " " & buffer(i)
                        End If
                    Next
                Else
                    lblRepeatIntervalDesc.Text = "Days:"
                    lblRepeatInterval.Text = "Unknown"
                End If

                tmrAutoUpdate.Enabled = True
                lnkChangeClock.Enabled = False
            Case Else
                lblTransmitTimeDesc.Text = "Transmit:"
                lblRepeatIntervalDesc.Text = "Repeat:"

                lnkChangeClock.Enabled = True
                tmrAutoUpdate.Enabled = False

                lblClockDesc.Text = "Unit Time:"
                lblClock.Text = (device.SetTime.ToString("HH:mm"))
                lblTransmitTime.Text = device.reportTime.ToString("HH:mm:ss")
                ' Val followed by Convert.ToInt32 turns reportInterval into the dictionary key. A
                ' value with no entry shows "Not set".
                If device.transmitIntervals.ContainsKey(Convert.ToInt32(Val(device.reportInterval))) Then
                    lblRepeatInterval.Text = device.transmitIntervals.Item(Convert.ToInt32(Val(device.reportInterval)))
                Else
                    lblRepeatInterval.Text = "Not set"
                End If
        End Select

        ' Runs after the first Select, so it overrides the Case Else branch, which had enabled the
        ' clock link for SeaHorse units.
        Select Case device.BHUnitCode
            Case common_global_variables.BUOY_TYPE.SeaHorse
                lnkChangeClock.Enabled = False
        End Select

    End Sub

    Private Sub lnkChangeClock_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeClock.LinkClicked
        ' Orbcomm and SeaHorse units have no clock dialog. Only other unit types open frm_Clock
        ' and refresh.
        Select Case device.BHUnitCode
            Case common_global_variables.BUOY_TYPE.OrbcommOrb
            Case common_global_variables.BUOY_TYPE.SeaHorse
            Case Else
                frm_Clock.ShowDialog()
                populate()
        End Select
    End Sub

    Private Sub lnkChangeTransmit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeTransmit.LinkClicked
        Select Case device.BHUnitCode
            Case common_global_variables.BUOY_TYPE.OrbcommOrb
                frm_OrbTransmitTime.ShowDialog()
            Case Else
                frm_TransmitTime.ShowDialog()
        End Select

        populate()
    End Sub

    Private Sub tmrAutoUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoUpdate.Tick
        ' A tick does nothing while bIsBusy is non-empty, so polling waits until that clears.
        If configTool.bIsBusy.Length > 0 Then Exit Sub
        Select Case device.BHUnitCode
            Case common_global_variables.BUOY_TYPE.OrbcommOrb
                evenodd = Not evenodd

                ' Sends the Orbcomm command and keeps its result in rv. populate then re-reads the
                ' parameters and refreshes the clock label.
                rv = device.icp.CommunicationsCommandOrbcomm(&H10, 0, 0, 1, 1)
                populate()
        End Select

    End Sub

End Class
