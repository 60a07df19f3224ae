' Shows a device's radio signal strength, satellite channel state and test packet progress, and
' drives the serial exchanges that refresh them. Load picks the refresh interval and the
' weak-signal threshold from the unit code, reveals the satellite widgets for some unit types and
' then calls populate, which writes the labels and, for those units, runs the serial status query.
' tmrAutoUpdate refreshes the radio data, counts weak readings and may open a popup, then calls
' populate. btnTransmit starts tmrTestPacket, which advances the seqer state machine by one step
' per tick. Both timers share configTool.bIsBusy as a busy flag and skip their tick while it is
' non-empty. Option Compare Text makes the string = and Select Case comparisons here
' case-insensitive, but String.Contains is unaffected.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class ctlRSSIpanel

    ' Testing for weak satellite signal
    Dim weakSignalCounter As Integer = 0
    ''' <summary>
    ''' Set in Load to 10 for unit code 26 and 6 otherwise; only the non-26 branch of the
    ''' auto-update tick compares the weak count against it.
    ''' </summary>
    Dim counterThreshold As Integer
    ' Message counter
    Dim seqer As Integer = 0
    ' Time when packets should be acknowledged as sent
    Dim pktSendTime As Date = New Date
    ' Toggles between the ICP parameter requests
    Dim evenodd As Boolean = True

    ' Satellite Signal Status
    Private signalLED As Label
    Private lblSignal As Label
    Private lblSignalStatus As Label
    Private satToolTip As ToolTip = New ToolTip()
    ''' <summary>
    ''' Firmware version; Load maps 0 to 1, so an unknown version still fails the SDT16 check of 2.2
    ''' or higher.
    ''' </summary>
    Dim version As Decimal = 0.0

    Dim colorBad As Color = Color.Red
    Dim colorYield As Color = Color.Yellow
    Dim colorGood As Color = Color.Lime

    ''' <summary>
    ''' Set by CheckSignalStatus_helper when the channel state colour changes; the auto-update tick
    ''' clears it after re-reading the satellite settings.
    ''' </summary>
    Dim bRequerySatSettings As Boolean
    ''' <summary>
    ''' Keyed by the hex state code read in CheckSignalStatus_helper; a code outside 0 to 5 raises
    ''' KeyNotFoundException, which the helper catches and turns into False.
    ''' </summary>
    Dim stateMessages As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String) From {
        {0, "Acquired"},
        {1, "Evaluating"},
        {2, "Sampling BB"},
        {3, "Acquiring BB"},
        {4, "Sampling TC"},
        {5, "Acquiring TC"}}
    ''' <summary>
    ''' Field initializers run in declaration order, so the three colour fields above are already
    ''' set here: 0 is good, 1 is bad, 2 to 5 share the yield colour.
    ''' </summary>
    Dim stateColors As Dictionary(Of Integer, Color) = New Dictionary(Of Integer, Color) From {
        {0, colorGood},
        {1, colorBad},
        {2, colorYield},
        {3, colorYield},
        {4, colorYield},
        {5, colorYield}}

    Private Sub ctlRSSIpanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        version = device.version_number
        ' With 0 treated as 1, an unreported version keeps the SDT16 satellite features off.
        If version = 0 Then version = 1

        If globals.device.BHUnitCode = 26 Then
            ' Refresh about every three seconds if ICP unit
            requestICPCommsParameters()
            ' The ICP unit polls faster (3.1 s) and needs 10 weak ticks; other units poll every
            ' 5.1 s with a threshold of 6.
            tmrAutoUpdate.Interval = 3100 * 1
            counterThreshold = 10
        Else
            tmrAutoUpdate.Interval = 5100 * 1
            counterThreshold = 6
        End If

        BackColor = CONTROL_COLOR

        ' Added 2/18/2015
        lblTXS.Visible = False
        lblRSSIChannel.Visible = False
        lblChannelState.Visible = False
        lblRSSIChannel.Visible = False

        ' Create satellite signal led if RM401, RM3011 or RM3012 unit
        If device.unitType.Contains("RM401") Or device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Or (device.unitType = "SDT16" And device.radio.radioType = "SAT" And version >= 2.2D) Then
            ' Setting Checked raises CheckedChanged, which enables tmrAutoUpdate; the box is then
            ' hidden so updates stay on unless EndUpdates is called.
            chkAutoUpdate.Checked = True
            chkAutoUpdate.Visible = False
            lblTXS.Visible = True
            lblRSSIChannel.Visible = True
            lblChannelState.Visible = True
            ' The LED created next takes the place of the RSSI bar and text for these units.
            lblRSSIDesc.Visible = False
            lblRSSI.Visible = False
            plcRSSI.Visible = False

            ' populate and SetSignalStatus write to signalLED, so it has to exist before populate
            ' runs; for other units it stays Nothing.
            SetSignalLED()
        End If

        populate()
    End Sub

    ''' <summary>
    ''' Unchecking also raises CheckedChanged, which disables the timer and hides the tooltip.
    ''' </summary>
    Public Sub EndUpdates()
        chkAutoUpdate.Checked = False
        tmrAutoUpdate.Enabled = False
    End Sub

    ''' <summary>
    ''' Creates the LED and its caption at fixed positions inside grpDescription; every call adds a
    ''' new pair, and Load calls it once.
    ''' </summary>
    Private Sub SetSignalLED()
        ' Show LED
        signalLED = New Label()
        signalLED.Location = New Point(88, 172)
        signalLED.Size = New Size(50, 16)
        signalLED.BackColor = colorBad
        signalLED.FlatStyle = FlatStyle.Popup
        signalLED.BorderStyle = BorderStyle.Fixed3D
        signalLED.Visible = True
        Me.grpDescription.Controls.Add(signalLED)

        ' Show descriptive label
        lblSignal = New Label()
        lblSignal.Location = New Point(6, 172)
        lblSignal.Size = New Size(85, 15)
        lblSignal.TextAlign = ContentAlignment.MiddleLeft
        lblSignal.Text = "Signal Strength"
        lblSignal.Visible = True
        Me.grpDescription.Controls.Add(lblSignal)
    End Sub

    ''' <summary>
    ''' Writes the labels from values held on the device objects, first by unit family and then by
    ''' radio type, and finally queries the satellite status for the LED units.
    ''' </summary>
    Private Sub populate()
        If device.BHUnitCode = 26 Then
            ' ICP Commands for Comm Settings
            lblTestPacketDesc.Text = "Messages"
            btnTransmit.Visible = False
            lblTransmitRetries.Visible = True
            lblTransmitRetriesDesc.Visible = True
            lblTransmitRetriesDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(0, 15)   ' get opcode 0, offset 15: TotalSatellites
            ' Shows satellites in view followed by the parameter value in parentheses, for example
            ' "5 (12)".
            lblTransmitRetries.Text = CStr(device.icp.icpOrbStatus.sat_in_view & " (" & device.icp.icpCommands.returnParmeterValueByOpcodeoffset(0, 15)) & ")"

            ' Allow for non-numeric strings (such as "2500 Pending")
            lblRSSIDesc.Text = device.icp.icpCommands.returnDescriptionValueByOpcodeoffset(10, 12)       ' get opcode 10d, offset 12: SignalStrength
            ' Double.TryParse stores 0 here when parsing fails, so the bar below is then drawn
            ' from 0.
            Dim signalStrength As Double = -10    'Anything less than 0
            If Double.TryParse(device.icp.icpCommands.returnParmeterValueByOpcodeoffset(10, 12), signalStrength) Then
                ' For example 2500 gives "2500.00" and 3.5 gives "3.50".
                lblRSSI.Text = signalStrength.ToString("###0.00")
            Else
                lblRSSI.Text = "[---]"
            End If

            ' Signal strength
            ' Update barRSSI.Width
            barRSSI.Width = ((Val(signalStrength) - Val(device.radio.RSSImin)) / (Val(device.radio.RSSImax) - Val(device.radio.RSSImin))) * 0.9 * Val(plcRSSI.Width)
            ' The colour comes from the radio's RSSI, not from the ICP value parsed above.
            barRSSI.BackColor = device.radio.RSSIcolor(Val(device.radio.RSSI))

            txtTestPacketStatus.Text = "There are " & device.icp.icpOrbStatus.queued_ob_msgs & " inbound and " & device.icp.icpOrbStatus.queued_ib_msgs & " outbound transmissions queued."
        Else
            ' Classic BH Commands for Comm Settings
            lblTestPacketDesc.Text = "Test Packet"
            btnTransmit.Visible = True

            ' Signal strength
            Select Case device.radio.radioType()
                ' Only these radio types move the bar; for any other type it keeps its last width.
                Case "AER", "SAT", "GSM", "ORB"
                    ' Update barRSSI.Width
                    barRSSI.Width = ((Val(device.radio.RSSI) - Val(device.radio.RSSImin)) / (Val(device.radio.RSSImax) - Val(device.radio.RSSImin))) * 0.9 * Val(plcRSSI.Width)
                    barRSSI.BackColor = device.radio.RSSIcolor(Val(device.radio.RSSI))
            End Select

            ' Radio specific
            ' Default for test packet
            TableLayoutPanel_TestPacket.Visible = True
            lblTransmitRetriesDesc.Text = "Transmit Retries"
            ' Shows the last status kept on the radio object, so a test started earlier is still
            ' reported after this panel reloads.
            txtTestPacketStatus.Text = device.radio.testStatus  ' Display known test packet status not N/A for ORB nor ""
        End If

        ' Runs for both unit families, so the radio type can overwrite the RSSI labels set above.
        Select Case device.radio.radioType()
            Case "AER"
                lblRSSIDesc.Text = "RSSI:"
                lblRSSI.Text = device.radio.RSSI & " dB"

                lblTransmitRetries.Text = device.radio.transmitRetries
                lblTransmitRetries.Visible = True
                lblTransmitRetriesDesc.Visible = True
            Case "SAT"
                lblRSSIDesc.Text = "RSSI:"
                lblRSSI.Text = device.radio.RSSI & " dB"
                lnkChangeCommsSettings.Visible = True

                ' Only these unit types get the LED text here; SDT16 satellite units also have an
                ' LED, but only CheckSignalStatus writes to it.
                If device.unitType.Contains("RM401") Or device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Then
                    signalLED.Text = device.radio.RSSI & " dB"
                    signalLED.BackColor = device.radio.RSSIcolor(Val(device.radio.RSSI))
                Else
                    ' Other satellite units, SDT16 among them, get no settings link.
                    lnkChangeCommsSettings.Visible = False
                End If
            Case "GSM"
                lblRSSIDesc.Text = "RSSI:"
                lblRSSI.Text = device.radio.RSSI & " dB"
                lnkChangeCommsSettings.Visible = False
            Case "ORB"
                lblRSSIDesc.Text = "LinkQ:"
                lblRSSI.Text = device.radio.RSSI
                lnkChangeCommsSettings.Visible = True
            Case "DS300"
                lnkChangeCommsSettings.Visible = True
            ' Shows the raw RSSI value with no caption or unit.
            Case Else ' Did for ICP on 1/26/2016 in order to populate and track their messages; otherwise, blank because not applicable for BH
                lblRSSI.Text = device.radio.RSSI
        End Select

        ' Update Satellite Signal
        If device.unitType.Contains("RM401") Or device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Or (device.unitType = "SDT16" And device.radio.radioType = "SAT" And version >= 2.2D) Then
            ' Runs serial exchanges on every populate, so each refresh of these units costs five
            ' round trips when all succeed.
            CheckSignalStatus()
        End If

    End Sub

    ''' <summary>
    ''' Any step that fails leaves the labels it had not reached yet with their previous values.
    ''' </summary>
    Private Sub CheckSignalStatus()
        Dim Result As Boolean = CheckSignalStatus_helper()
    End Sub

    ''' <summary>
    ''' The LED text is the trimmed reply plus " dB", so " 11.2" becomes "11.2 dB"; the colour still
    ''' comes from the cached radio RSSI.
    ''' </summary>
    Private Sub SetSignalStatus(sResponse As String, decibel As Decimal)
        Dim sTmp As String = sResponse.Trim
        sTmp += " dB"
        signalLED.Text = sTmp

        signalLED.BackColor = device.radio.RSSIcolor(Val(device.radio.RSSI))
    End Sub

    ''' <summary>
    ''' Five queries in a fixed order: channel state, signal reading, then the three TXS registers.
    ''' A malformed reply returns False at once, and parse, substring and lookup errors land in the
    ''' catches below.
    ''' </summary>
    Private Function CheckSignalStatus_helper() As Boolean
        Try
            Dim stateCode As Integer
            Dim stateMsg As String
            Dim sTmp As String = device.doTxRx(configtool.bhPort, "tp 4 35 8")
            If sTmp.Length < 2 OrElse sTmp.Substring(0, 2) <> "0x" Then Return False
            ' The text after "0x" is parsed as hex: "0x03" gives 3, shown as "Acquiring BB" in the
            ' yield colour.
            stateCode = Integer.Parse(sTmp.Substring(2), Globalization.NumberStyles.HexNumber)
            ' Comparing before the label is overwritten detects a change of colour, so moving
            ' between states 2 to 5, which share a colour, does not trigger a settings re-read.
            If (lblChannelState.BackColor <> stateColors(stateCode)) Then bRequerySatSettings = True
            lblChannelState.Text = stateMessages(stateCode)
            lblChannelState.BackColor = stateColors(stateCode)

            Dim decibel As Decimal
            sTmp = device.doTxRx(configtool.bhPort, "gr")
            ' An empty or non-numeric reply stops the query before the TXS label is updated.
            If sTmp = "" OrElse Not Decimal.TryParse(sTmp, decibel) Then Return False
            SetSignalStatus(sTmp, decibel)

            Dim txs110, txs150, txs210 As Integer
            txs110 = 0
            txs150 = 0
            txs210 = 0
            sTmp = device.doTxRx(configtool.bhPort, "tp 4 42 8")
            ' Only the length is checked for these replies; text after the first two characters
            ' that is not hex raises FormatException, which is caught.
            If sTmp.Length < 2 Then Return False
            txs110 = Integer.Parse(sTmp.Substring(2), Globalization.NumberStyles.HexNumber)
            sTmp = device.doTxRx(configtool.bhPort, "tp 4 43 8")
            If sTmp.Length < 2 Then Return False
            txs150 = Integer.Parse(sTmp.Substring(2), Globalization.NumberStyles.HexNumber)
            sTmp = device.doTxRx(configtool.bhPort, "tp 4 44 8")
            If sTmp.Length < 2 Then Return False
            txs210 = Integer.Parse(sTmp.Substring(2), Globalization.NumberStyles.HexNumber)

            ' The longest interval is tested first: 200, 50 and 10 give "2.5s", while 50, 200 and
            ' 10 give "5s". When no value is below 128 but none is above it either, for example
            ' all three equal to 128, the result is also "2.5s".
            If txs110 < 128 And txs150 < 128 And txs210 < 128 Then
                lblTXS.Text = "TXS: None"   'No message received (95% confidence interval)
            ElseIf txs210 > 128 Then
                lblTXS.Text = "TXS: 10s"    ' 95% confidence
            ElseIf txs150 > 128 Then
                lblTXS.Text = "TXS: 5s"
            Else
                lblTXS.Text = "TXS: 2.5s"
            End If

            Return True
        Catch ex As FormatException
        Catch ex As ArgumentOutOfRangeException
        Catch ex As System.Collections.Generic.KeyNotFoundException
        End Try
        ' Reached only from the three catch blocks.
        Return False
    End Function

    Private Sub btnTransmit_Click(sender As Object, e As EventArgs) Handles btnTransmit.Click
        txtTestPacketStatus.Text = "Preparing..."
        ' These unit codes power the radio before the test starts.
        If globals.device.BHUnitCode = 36 Or globals.device.BHUnitCode = 47 Or globals.device.BHUnitCode = 50 Or globals.device.BHUnitCode = 57 Then device.radio.powerRadio(configtool.bhPort, True)
        seqer = 1
        ' The button stays disabled until step 7 re-enables it.
        btnTransmit.Enabled = False
        tmrTestPacket.Enabled = True
    End Sub

    Private Sub chkAutoUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoUpdate.CheckedChanged
        If chkAutoUpdate.Checked Then
            tmrAutoUpdate.Enabled = True
        Else
            tmrAutoUpdate.Enabled = False
            satToolTip.Hide(lblRSSI)
        End If
    End Sub

    Private Sub tmrAutoUpdate_Tick(sender As Object, e As EventArgs) Handles tmrAutoUpdate.Tick
        ' The timer is off during the tick so a slow serial exchange cannot start another tick. It
        ' is turned back on at the end, or when the weak signal popup closes if it was shown.
        tmrAutoUpdate.Enabled = False
        Dim bPopupShown As Boolean = False

        ' Another handler holds the serial port, so this tick is skipped and the next one retries.
        If configTool.bIsBusy.Length > 0 Then
            tmrAutoUpdate.Enabled = True
            Exit Sub
        End If
        ' Holds the handler name until the end of the tick, so tmrTestPacket skips its ticks
        ' meanwhile.
        configTool.bIsBusy = "ctlRSSIpanel::tmrAutoUpdate_Tick"


        If globals.device.BHUnitCode = 26 Then
            evenodd = Not evenodd
            ' ICP Commands for Comm Settings and Status
            requestICPCommsParameters()
        Else
            ' Classic BH4X Commands
            ' Update RSSI variable
            device.radio.updateRSSI(configtool.bhPort)

            ' Update Satellite Signal
            If device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Or (device.unitType = "SDT16" And device.radio.radioType = "SAT" And version >= 2.2D) Then
                Dim decibel As Decimal
                Dim response As String = device.doTxRx(configtool.bhPort, "gr")
                ' An unparsable reply becomes 10.5, which is not below the strict threshold and so
                ' is not counted as weak.
                If Not Decimal.TryParse(response, decibel) Then decibel = 10.5
                SetSignalStatus(response, decibel)
                If (decibel < 10.5) Then weakSignalCounter = weakSignalCounter + 1
                ' While NoSatelliteSignalMessage is set, no popup opens and the counter keeps
                ' climbing past the threshold.
                If (weakSignalCounter >= counterThreshold) And Not configTool.NoSatelliteSignalMessage Then
                    weakSignalCounter = 0
                    ' The popup opens 150 right and 125 down from the main window's screen
                    ' position.
                    Dim point As Point = configTool.Location
                    ' Set popup location relative to configTool's screen location
                    Dim sig As frm3011SatSignal = New frm3011SatSignal(point.X + 150, configTool.Location.Y + 125)
                    tmrAutoUpdate.Stop()
                    bPopupShown = True
                    ' Closing the popup restarts updates only if the checkbox is still ticked.
                    AddHandler sig.FormClosed, Sub(s, ev) tmrAutoUpdate.Enabled = chkAutoUpdate.Checked
                    sig.Show()
                End If
            End If
        End If

        populate()  ' Due to communication, this is why you get garbage characters being saved into notepad file
        ' Check current setttings tab since most likely operator will be clicking on it
        If bRequerySatSettings Then
            bRequerySatSettings = False
            ' Re-reads the satellite settings with "gw" and refreshes the settings tab.
            device.radio.GetData(configTool.bhPort, New bhCommand("gw", "", ""), Nothing)
            configTool.myctlCommsSATSettings.populate()
        End If

        ' The flag is released before the timer is re-enabled, so the next tick does not find it
        ' still held.
        configTool.bIsBusy = ""
        If Not bPopupShown Then tmrAutoUpdate.Enabled = True

    End Sub

    ''' <summary>
    ''' Public so it can be called from outside this panel; when evenodd is True it sends one
    ''' Orbcomm communications command, otherwise two Stellar configuration requests.
    ''' </summary>
    Public Sub requestICPCommsParameters()
        ' Communications Settings
        Dim a
        If evenodd Then
            a = device.icp.CommunicationsCommandOrbcomm(16, 0, 0, 1, System.Single.Parse("1"))
        Else
            a = device.icp.ConfigurationStellar(0, 15, 1, System.Single.Parse("1"))      ' Comms Set 1; Opcode 0; Comm Mode 15 = RTCM - SAT->SV
            a = device.icp.ConfigurationStellar(10, 12, 1, System.Single.Parse("1"))     ' Comms Set 1; Opcode 10
        End If
    End Sub

    ''' <summary>
    ''' Takes the busy flag, runs one step and either re-arms itself or, in step 7, stops for good.
    ''' </summary>
    Private Sub tmrTestPacket_Tick(sender As Object, e As EventArgs) Handles tmrTestPacket.Tick
        Dim seqerStr As String
        Dim seqerPrefix As String
        Dim i_waiting As Boolean

        tmrTestPacket.Enabled = False

        If configTool.bIsBusy.Length > 0 Then
            tmrTestPacket.Enabled = True
            Exit Sub
        End If
        configTool.bIsBusy = "ctlRSSIpanel::tmrTestPacket_Tick"

        ' Step 1 goes straight to 4; steps 2 and 3 also lead to 4.
        Select Case seqer
            Case 1
                seqer = 4
            Case 2
                seqer = 3
            Case 3
                seqer = 4
            Case 4
                txtTestPacketStatus.Text = "Sending test packet..."

                ' update screen
                Me.Refresh()
                seqer = 5
            Case 5
                If device.radio.sendTestpacket(configtool.bhPort) Then
                    txtTestPacketStatus.Text = "Starting test packet transmission ..."

                    '' update testStatus variable
                    device.radio.testStatus = txtTestPacketStatus.Text

                    ' The deadline set below depends on the radio type; any type not listed gets
                    ' 250 s.
                    seqer = 6

                    ' set expected test packet send time based on radioType
                    Select Case device.radio.radioType()
                        Case "ORB"
                            pktSendTime = Now.AddSeconds(2000)     ' allow for up to 33 minutes
                        Case "SAT"
                            pktSendTime = Now.AddSeconds(60 * 11) ' give it 11 minutes
                        Case "GSM"
                            pktSendTime = Now.AddSeconds(60 * 10 + 10) ' give it 10 minutes 10 seconds
                        Case Else
                            pktSendTime = Now.AddSeconds(250)
                    End Select

                Else
                    txtTestPacketStatus.Text = "Could not start test packet transmission."

                    seqer = 7
                End If
            Case 6
                '' update testStatus variable
                device.radio.updateTestStatus(configtool.bhPort)    'Updated 4/12/2016

                seqerStr = device.radio.testStatus.ToUpper()
                seqerPrefix = Strings.Left(seqerStr, 4)
                ' RM3012 units skip the generic finished test below and end only on the two
                ' explicit server messages or the deadline.
                i_waiting = globals.device.unitType.Contains("RM3012")

                ' The in-progress checks come first, so a status with both "WAITING" and "SENT"
                ' keeps polling.
                If seqerStr.Contains("PROGRESS") Or seqerStr.Contains("WAITING") Then
                    ' test packet still in process of sending...
                    seqer = 6
                    txtTestPacketStatus.Text = device.radio.testStatus

                ElseIf seqerStr.Contains("- - -") Or seqerStr.Contains("PENDING") Then
                    ' "PENDING" for 9576 8/23/2016
                    ' test packet still in process of sending...
                    ' changed on 5/16/2016 (Committed: 1.5.7)
                    seqer = 6
                    ' Shows the seconds left before pktSendTime, rounded to a whole number.
                    txtTestPacketStatus.Text = device.radio.testStatus & "  (Waiting: " & (pktSendTime - Now).TotalSeconds \ 1 & ")"

                ElseIf seqerStr.Contains("ACKNOWLEDGEMENT RECEIVED FROM SERVER") Then
                    seqer = 7
                    txtTestPacketStatus.Text = device.radio.testStatus

                ElseIf seqerStr.Contains("TEST PACKET RETURN TRANSMISSION FAILED") Then
                    seqer = 7
                    txtTestPacketStatus.Text = device.radio.testStatus

                ElseIf Not i_waiting And (seqerStr.Contains("RECEIVED") Or seqerStr.Contains("FAILED") Or seqerStr.Contains("SENT") Or seqerStr.Contains("PASS")) Then
                    ' end of test packet cycle
                    seqer = 7
                    txtTestPacketStatus.Text = device.radio.testStatus

                End If

                ' Applies to all
                If Now() > pktSendTime Then
                    txtTestPacketStatus.Text = "Test packet has yet to transmit. Unit will continue to try for up to 3 hours."
                    device.radio.testStatus = txtTestPacketStatus.Text
                    seqer = 7
                End If

            ' Clears the busy flag and returns without re-enabling the timer, ending the cycle.
            Case 7
                ' End test packet transmit loop
                Me.Cursor = Cursors.Default
                tmrTestPacket.Enabled = False
                btnTransmit.Enabled = True
                configTool.bIsBusy = ""
                Exit Sub

        End Select

        ' update screen
        Me.Refresh()

        configTool.bIsBusy = ""
        ' Re-arms the timer only after the step has finished and the flag is clear.
        tmrTestPacket.Enabled = True

    End Sub

    Private Sub lnkChangeCommsSettings_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkChangeCommsSettings.LinkClicked
        Select Case device.radio.radioType()
            Case "ORB", "DS300"
                ' Both the ORB and DS300 radio types, and satellite units other than these three,
                ' open the gateway dialog.
                frm_ORB_Gateway.ShowDialog()
            Case "SAT"
                If device.unitType.Contains("RM401") Then
                    ' RM401, RM3011 and RM3012 units all get the same auto-switch prompt.
                    PromptForAutoQuery()
                ElseIf device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Then
                    PromptForAutoQuery()
                Else
                    frm_ORB_Gateway.ShowDialog()
                End If
        End Select
    End Sub

    Private Sub PromptForAutoQuery()
        Dim response As System.Windows.MessageBoxResult
        response = MessageBox.Show("Set unit to auto-switch?", "Config", MessageBoxButtons.YesNo)
        ' Only Yes sends "GP 15 0"; No sends nothing.
        If response = System.Windows.MessageBoxResult.Yes Then
            ' Turn on auto acquisition based on GP 15 0
            device.doTxRx(configtool.bhPort, "GP 15 0")
        End If
    End Sub

    ''' <summary>
    ''' Slides a window the length of Chars one character at a time, so overlapping matches count:
    ''' "aaa" with "aa" gives 2. An empty OrigString, or a Chars longer than it, returns 0.
    ''' </summary>
    Function CharCount(ByVal OrigString As String, ByVal Chars As String, Optional CaseSensitive As Boolean = False) As Long
        'This procedure counts the number of times 
        'Chars appears in OrigString.

        Dim lngOccurs As Long, lngCnt As Long
        Dim lngStart As Long, bytMode As Byte
        Dim lngLimit As Long, lngIndex As Long
        Dim strTest As String
        Select Case OrigString
            Case ""
            ' Do nothing
            Case Else
                lngStart = Len(OrigString)
                lngCnt = Len(Chars)
                lngLimit = (lngStart - lngCnt) + 1
                ' Case-insensitive by default; CaseSensitive True switches StrComp to a binary
                ' comparison.
                bytMode = IIf(CaseSensitive = True, vbBinaryCompare, vbTextCompare)
                For lngIndex = 1 To lngLimit
                    strTest = Mid$(OrigString, lngIndex, lngCnt)
                    If StrComp(strTest, Chars, bytMode) = 0 Then
                        lngOccurs = lngOccurs + 1
                    End If
                Next lngIndex
                CharCount = lngOccurs
        End Select
    End Function

End Class
