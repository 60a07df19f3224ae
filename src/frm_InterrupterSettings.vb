' Edits the interrupter and instant-off settings kept under opcode 200 on the connected device.
' populate copies device values into the controls, change handlers colour edited controls yellow
' and raise bChanged, and btnApply_Click converts the controls back and sends them with
' parameterConvertAndSend. A timer polls through requestInterruptionParameters and populate until
' an edit sets bChanged, which stops the timer so polled values cannot overwrite the edit;
' populate restarts it at its end. bLoading is raised around populate so that events fired by its
' own assignments are not taken for user edits. Hours are converted between UTC on the device and
' local time on screen, and several values are scaled between stored and shown form.
Option Compare Text
Public Class frm_InterrupterSettings
    Public chNum As Integer = -1
    ''' <summary>
    ''' True while populate writes controls; every change handler tests it, so programmatic updates
    ''' neither colour controls nor raise bChanged.
    ''' </summary>
    Dim bLoading As Boolean = True
    ''' <summary>
    ''' Untyped holder shared by populate, the request methods and btnApply_Click; its content only
    ''' matters right after each assignment.
    ''' </summary>
    Dim rv
    Dim ioxHour As Byte
    Dim ioxDays As Byte
    Dim ioxDelay As Byte
    ''' <summary>
    ''' Bit set of the instant-off analog channels: loaded from offset 22 in populate, rebuilt from
    ''' the four checkboxes on each change, and sent back whole on apply.
    ''' </summary>
    Dim ioxAnaChannels As Byte
    ''' <summary>
    ''' Whether the device was last seen interrupting (offset 5 above zero); btnIntStartStop_Click
    ''' uses it to pick the command and flips it at once, before the device reports back.
    ''' </summary>
    Dim bIsInterrupting As Boolean = True

    ''' <summary>
    ''' Backing field for bChanged; it starts True, but frm_Load clears it after the first populate.
    ''' </summary>
    Dim bHasChanged As Boolean = True
    Public Property bChanged() As Boolean
        Get
            Return bHasChanged
        End Get
        Set(ByVal value As Boolean)
            bHasChanged = value

            ' Setting True disables tmrUpdateValues so the polling tick cannot run populate over
            ' unsaved edits; populate re-enables the timer at its end, which is how polling
            ' resumes after apply.
            If value = True Then
                btnApply.Enabled = True
                suggester.SetError(btnApply, "Changes need to be applied before they will take effect.")
                lblText.ForeColor = Color.Black
                lblText.Font = New Font(Me.Font, FontStyle.Regular)
                lblText.Text = "Changes still need to be applied."
                Me.Refresh()
                tmrUpdateValues.Enabled = False

                configTool.bHasMadeICPChanges = True

            Else
                ' Clearing only removes the hint: Apply stays enabled and the timer state is left
                ' to populate.
                suggester.SetError(btnApply, "")
            End If
        End Set
    End Property

    Private Sub frm_InterrupterSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Restores the RSSI panel's auto-update that frm_Load paused, so the two timers do not
        ' poll together while this form is open.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub

    Private Sub frm_InterrupterSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stopped at closing so no tick can call populate while the form is being torn down.
        tmrUpdateValues.Enabled = False
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False

        ' Order matters: fill the controls with bLoading set, then clear bChanged so the Apply
        ' hint is removed, then start polling.
        bLoading = True
        populate()
        bLoading = False
        bChanged = False
        tmrUpdateValues.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads each value with returnParmeterValueByOpcodeoffset(200, offset) and writes it into its
    ''' control, resetting the back colour to white so the yellow edit markers are cleared; it sets
    ''' and clears bLoading itself.
    ''' </summary>
    Public Sub populate()
        Dim tmpVal As Integer = 0
        Dim dTmpVal As Double = 0
        Dim curTZ As TimeZone
        bLoading = True
        ' The schedule list is rebuilt from the values of device.icp.ioxSchedule on each call; the
        ' matching entry is selected further down by its key.
        cmbIOXSchedule.Items.Clear()
        For Each anEnt As DictionaryEntry In device.icp.ioxSchedule
            cmbIOXSchedule.Items.Add(anEnt.Value)
        Next

        With Me
            curTZ = TimeZone.CurrentTimeZone
            ' Offset 5 is matched against the keys of icpInterruptionStates for the description,
            ' and any numeric value above zero counts as interrupting.
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 5)
            For Each entry As DictionaryEntry In device.icp.icpInterruptionStates
                If Val(entry.Key) = Val(rv) Then
                    .lblInterrupterStatusDescription.Text = entry.Value
                    Exit For
                End If
            Next
            If IsNumeric(rv) AndAlso Val(rv) > 0 Then
                .btnIntStartStop.BackgroundImage = My.Resources.BulletLightBlue
                bIsInterrupting = True
                thisToolTip.SetToolTip(btnIntStartStop, "Stop Interruption")
            Else
                .btnIntStartStop.BackgroundImage = My.Resources.bulletgray1
                bIsInterrupting = False
                thisToolTip.SetToolTip(btnIntStartStop, "Start Interruption")
            End If
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 40)
            .chkAHmode.Checked = IsNumeric(rv) AndAlso rv > 0
            .chkAHmode.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 19)
            ' The device hour is treated as UTC and shown as local: TimeZone.ToLocalTime takes an
            ' unspecified-kind Date as UTC, so at UTC+2 a stored 6 appears as 8. Only the hour is
            ' kept.
            .nmIntAHStart.Value = curTZ.ToLocalTime(New Date(Now.Year, Now.Month, Now.Day, rv, 0, 0)).Hour
            .nmIntAHStart.BackColor = Color.White

            ' The zone label follows whether daylight saving is in effect right now.
            .lblTimeZoneDescription.Text = "(" & If(curTZ.IsDaylightSavingTime(Now), curTZ.DaylightName, curTZ.StandardName) & ")"
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 20)
            .nmIntAHStop.Value = curTZ.ToLocalTime(New Date(Now.Year, Now.Month, Now.Day, rv, 0, 0)).Hour
            .nmIntAHStop.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 4)
            .nmInterrupterProgram.Value = rv
            .nmInterrupterProgram.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 25)
            ' Stored zero-based, shown one-based; btnApply_Click subtracts 1 again, so a stored 0
            ' shows as channel 1.
            .nmIntVerifyChannel.Value = rv + 1
            .nmIntVerifyChannel.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 36)
            .chkNormallyOpenRelay.Checked = IsNumeric(rv) AndAlso rv > 0
            .chkNormallyOpenRelay.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 18)
            .txtIntCheckTime.Text = rv
            .txtIntCheckTime.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 100)
            ' 0 means off and 1 powered; any other value, including a non-numeric one, shows power
            ' as unknown.
            Select Case rv
                Case 0
                    .picMMPower.Image = My.Resources.bulletgray1
                    .lblPower.Text = "Interrupter is off"
                Case 1
                    .picMMPower.Image = My.Resources.bulletgreen1
                    .lblPower.Text = "Interrupter powered"
                Case Else
                    .picMMPower.Image = My.Resources.bulletwhite
                    .lblPower.Text = "Power unknown"
            End Select
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 21)
            ' Offset 21 packs the instant-off schedule into one integer. If parsing fails,
            ' TryParse sets IOXTime to 0 and the schedule controls keep their previous values,
            ' while btnApply_Click still builds on that IOXTime.
            If Integer.TryParse(rv, IOXTime) Then

                cmbIOXSchedule.BackColor = Color.White
                nmIOXDay.BackColor = Color.White
                nmIOXHour.BackColor = Color.White
                nmIOXMinute.BackColor = Color.White
                ' Byte 1 (mask 0xFF00) holds a day or schedule code; byte 2 (mask 0xFF0000) holds
                ' hour times ten plus tenths of an hour.
                Dim tmpVal2 As Byte = (IOXTime And 65280) >> &H8
                Dim tmpVal3 As Byte = (IOXTime And 16711680) >> &H10

                ' Example: byte 2 = 145 gives UTC hour 145 \ 10 = 14, converted to local, and
                ' minute (145 Mod 10) * 6 = 30.
                .nmIOXHour.Value = curTZ.ToLocalTime(New Date(Now.Year, Now.Month, Now.Day, tmpVal3 \ 10, 0, 0)).Hour
                .nmIOXMinute.Value = (tmpVal3 Mod 10) * 6

                .lblIOXHour.Text = "Start instant off at " & vbCrLf & "(" & curTZ.DaylightName & ")"

                ' A byte-1 value from 1 to 30 is a day number, so the day box is enabled and the
                ' entry keyed 1 is selected; any other value is itself a schedule key, looked up
                ' directly with the day box disabled.
                If (tmpVal2 > 0) AndAlso (tmpVal2 < 31) Then
                    nmIOXDay.Enabled = True
                    .nmIOXDay.Value = tmpVal2
                    For Each entry As DictionaryEntry In device.icp.ioxSchedule
                        If Val(entry.Key) = &H1 Then
                            .cmbIOXSchedule.SelectedItem = entry.Value
                            Exit For
                        End If
                    Next
                Else
                    nmIOXDay.Enabled = False
                    For Each entry As DictionaryEntry In device.icp.ioxSchedule
                        If Val(entry.Key) = tmpVal2 Then
                            .cmbIOXSchedule.SelectedItem = entry.Value
                            Exit For
                        End If
                    Next
                End If

            End If
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 24)
            .nmIOXIntProgram.Value = rv
            .nmIOXIntProgram.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 22)
            ' Kept in the field so the checkbox handler can change single bits and apply can send
            ' the whole byte.
            Me.ioxAnaChannels = rv
            ' Each box shows the bit position passed to isbit.
            .chkIOXAna1.Checked = isbit(1, rv, False)
            .chkIOXAna2.Checked = isbit(2, rv, False)
            .chkIOXAna3.Checked = isbit(3, rv, False)
            .chkIOXAna4.Checked = isbit(4, rv, False)
            .chkIOXAna1.BackColor = Color.White
            .chkIOXAna2.BackColor = Color.White
            .chkIOXAna3.BackColor = Color.White
            .chkIOXAna4.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 48)
            .lblIOX1Desc.Text = "Inst. Off Ch1"
            ' A raw A/D reading is shown only when strictly between 0 and 1023; 0, 1023 and
            ' non-numeric values show "- - -" and skip the card lookup.
            If (Val(rv) < 1023) AndAlso (Val(rv) > 0) Then
                tmpVal = rv
                .lblIOX1Desc.Text += " (" & tmpVal & " [A/D])"
                rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 190)
                ' Offset 190 selects the range of channel 1's card, and the reading is mapped
                ' linearly from 0..1023 onto that range: with case 2, 512 becomes -10 + 20 * 512 /
                ' 1023 ≈ 0.0098 V. Unknown codes show "Card?".
                Select Case rv
                    Case 3
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff1.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case 1
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff1.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 2
                        dTmpVal = -10 + (10 - (-10)) * (tmpVal / 1023)
                        .lblInstantOff1.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 4
                        dTmpVal = -250 + (250 - (-250)) * (tmpVal / 1023)
                        .lblInstantOff1.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 5
                        dTmpVal = -25 + (25 - (-25)) * (tmpVal / 1023)
                        .lblInstantOff1.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case Else
                        .lblInstantOff1.Text = "Card?"
                End Select
            Else
                .lblInstantOff1.Text = "- - -"
            End If

            ' Channels 2 to 4 repeat channel 1 with offsets 49 to 51 for the reading and 191 to
            ' 193 for the card range.
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 49)
            .lblIOX2Desc.Text = "Inst. Off Ch2"
            If (Val(rv) < 1023) AndAlso (Val(rv) > 0) Then
                tmpVal = rv
                .lblIOX2Desc.Text += " (" & tmpVal & " [A/D])"
                rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 191)
                Select Case rv
                    Case 3
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff2.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case 1
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff2.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 2
                        dTmpVal = -10 + (10 - (-10)) * (tmpVal / 1023)
                        .lblInstantOff2.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 4
                        dTmpVal = -250 + (250 - (-250)) * (tmpVal / 1023)
                        .lblInstantOff2.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 5
                        dTmpVal = -25 + (25 - (-25)) * (tmpVal / 1023)
                        .lblInstantOff2.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case Else
                        .lblInstantOff2.Text = "Card?"
                End Select
            Else
                .lblInstantOff2.Text = "- - -"
            End If

            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 50)
            .lblIOX3Desc.Text = "Inst. Off Ch3"
            If (Val(rv) < 1023) AndAlso (Val(rv) > 0) Then
                tmpVal = rv
                .lblIOX3Desc.Text += " (" & tmpVal & " [A/D])"
                rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 192)
                Select Case rv
                    Case 3
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff3.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case 1
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff3.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 2
                        dTmpVal = -10 + (10 - (-10)) * (tmpVal / 1023)
                        .lblInstantOff3.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 4
                        dTmpVal = -250 + (250 - (-250)) * (tmpVal / 1023)
                        .lblInstantOff3.Text = dTmpVal.ToString("0.0000") & "V"
                    Case 5
                        dTmpVal = -25 + (25 - (-25)) * (tmpVal / 1023)
                        .lblInstantOff3.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case Else
                        .lblInstantOff3.Text = "Card?"
                End Select
            Else
                .lblInstantOff3.Text = "- - -"
            End If
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 51)
            .lblIOX4Desc.Text = "Inst. Off Ch4"
            If (Val(rv) < 1023) AndAlso (Val(rv) > 0) Then
                tmpVal = rv
                .lblIOX4Desc.Text += " (" & tmpVal & " [A/D])"
                rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 193)
                ' Channel 4 formats most ranges with two or three decimals instead of four.
                Select Case rv
                    Case 3
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff4.Text = dTmpVal.ToString("0.00") & "mV"
                    Case 1
                        dTmpVal = -100 + (100 - (-100)) * (tmpVal / 1023)
                        .lblInstantOff4.Text = dTmpVal.ToString("0.000") & "V"
                    Case 2
                        dTmpVal = -10 + (10 - (-10)) * (tmpVal / 1023)
                        .lblInstantOff4.Text = dTmpVal.ToString("0.000") & "V"
                    Case 4
                        dTmpVal = -250 + (250 - (-250)) * (tmpVal / 1023)
                        .lblInstantOff4.Text = dTmpVal.ToString("0.000") & "V"
                    Case 5
                        dTmpVal = -25 + (25 - (-25)) * (tmpVal / 1023)
                        .lblInstantOff4.Text = dTmpVal.ToString("0.0000") & "mV"
                    Case Else
                        .lblInstantOff4.Text = "Card?"
                End Select
            Else
                .lblInstantOff4.Text = "- - -"
            End If
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 30)
            ' Stored in tens; btnApply_Click divides with \ 10, so a shown 25 is sent as 2 and
            ' reads back as 20.
            .nmIOXDelay.Value = rv * 10
            .nmIOXDelay.BackColor = Color.White
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 102)
        End With
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = ""
        Me.Refresh()
        bLoading = False

        ' Restarts polling, which a user edit had stopped through the bChanged setter.
        tmrUpdateValues.Enabled = True
    End Sub
    ''' <summary>
    ''' Offset 5 (the state) is always requested; the editable interruption settings only when no
    ''' edits are pending, so values being edited are not refreshed underneath the user.
    ''' </summary>
    Sub requestInterruptionParameters()
        rv = device.icp.ConfigurationStellar(200, 5, 1, 1.0F)
        If Not bChanged Then
            rv = device.icp.ConfigurationStellar(200, 100, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 4, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 40, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 19, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 20, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 18, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 25, 1, 1.0F)
            rv = device.icp.ConfigurationStellar(200, 36, 1, 1.0F)
        End If
    End Sub
    ''' <summary>
    ''' Requests the offsets populate reads for the instant-off panel: packed time 21, program 24,
    ''' channels 22, delay 30 and readings 48 to 51.
    ''' </summary>
    Sub requestInstantOffParameters()
        rv = device.icp.ConfigurationStellar(200, 21, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 24, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 22, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 30, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 48, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 49, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 50, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 51, 1, 1.0F)
    End Sub
    Private Sub bntIntverifyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntverifyNow.Click
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 200, CByte(150), 1, True)
    End Sub

    ''' <summary>
    ''' Each change handler follows one pattern: ignored while bLoading, otherwise colour the
    ''' control yellow and raise bChanged, which pauses polling until apply.
    ''' </summary>
    Private Sub chkAHmode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAHmode.CheckedChanged
        If Not bLoading Then
            chkAHmode.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub

    Private Sub nmIntAHStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmIntAHStart.ValueChanged
        If Not bLoading Then
            nmIntAHStart.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub

    Private Sub nmIntAHStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmIntAHStop.ValueChanged
        If Not bLoading Then
            nmIntAHStop.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub

    Private Sub nmIntVerifyChannel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmIntVerifyChannel.ValueChanged
        If Not bLoading Then
            nmIntVerifyChannel.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub

    Private Sub nmIOXIntProgram_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmIOXIntProgram.ValueChanged
        If Not bLoading Then
            nmIOXIntProgram.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four boxes; it rebuilds every bit from the current checks, so the
    ''' order in which boxes change makes no difference, and it marks all four yellow.
    ''' </summary>
    Private Sub chkIOXAna1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIOXAna1.CheckedChanged, chkIOXAna2.CheckedChanged, chkIOXAna3.CheckedChanged, chkIOXAna4.CheckedChanged
        If Not bLoading Then
            Me.ioxAnaChannels = setBit(1, chkIOXAna1.Checked, Me.ioxAnaChannels, False)
            Me.ioxAnaChannels = setBit(2, chkIOXAna2.Checked, Me.ioxAnaChannels, False)
            Me.ioxAnaChannels = setBit(3, chkIOXAna3.Checked, Me.ioxAnaChannels, False)
            Me.ioxAnaChannels = setBit(4, chkIOXAna4.Checked, Me.ioxAnaChannels, False)

            chkIOXAna1.BackColor = Color.Yellow
            chkIOXAna2.BackColor = Color.Yellow
            chkIOXAna3.BackColor = Color.Yellow
            chkIOXAna4.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub

    Private Sub nmIOXDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmIOXDelay.ValueChanged
        If Not bLoading Then
            nmIOXDelay.BackColor = Color.Yellow

            bChanged = True
        Else
        End If
    End Sub
    ''' <summary>
    ''' Last packed instant-off value read from offset 21; btnApply_Click keeps its lowest and
    ''' highest bytes and replaces the middle two.
    ''' </summary>
    Dim IOXTime As Integer
    Private Sub btnStartIOX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartIOX.Click
        ' Sends offset 152 under opcode 200 as a one-shot command; unapplied edits are not sent
        ' with it.
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 152, 1, 0, True)
    End Sub
    Private Sub btnIOXNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 153, 1, 0, True)
    End Sub

    ''' <summary>
    ''' Accepts numeric text from 1 to 65535. Only valid text turns yellow and raises bChanged, and
    ''' btnApply_Click sends offset 18 only while the box is yellow, so red text is not sent.
    ''' </summary>
    Private Sub txtIntCheckTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIntCheckTime.TextChanged
        Dim bValid As Boolean = True
        If Not bLoading Then
            If IsNumeric(txtIntCheckTime.Text) Then
                If Val(txtIntCheckTime.Text) > 0 Then
                    If Val(txtIntCheckTime.Text) <= 65535 Then

                        bValid = True
                    Else
                        bValid = False
                    End If
                Else
                    bValid = False
                End If
            Else
                bValid = False
            End If

            If bValid = True Then
                bChanged = True
                txtIntCheckTime.BackColor = Color.Yellow
                errProvider.SetError(txtIntCheckTime, "")
            Else
                txtIntCheckTime.BackColor = Color.Red
                errProvider.SetError(txtIntCheckTime, "Invalid value")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Program 1 to 4 picks the command base 110, 120, 130 or 140; the base is sent while
    ''' bIsInterrupting is set (tooltip "Stop Interruption"), base + 1 otherwise. Any other program
    ''' sends nothing but still flips the flag.
    ''' </summary>
    Private Sub btnIntStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntStartStop.Click
        If bIsInterrupting Then
            Select Case nmInterrupterProgram.Value
                Case 1

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 110, 1, 0, True)

                Case 2

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 120, 1, 0, True)
                Case 3

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 130, 1, 0, True)
                Case 4

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 140, 1, 0, True)
                Case Else

            End Select
            bIsInterrupting = False

        Else
            Select Case nmInterrupterProgram.Value
                Case 1

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 111, 1, 0, True)

                Case 2

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 121, 1, 0, True)
                Case 3

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 131, 1, 0, True)
                Case 4

                    device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 141, 1, 0, True)
                Case Else

            End Select
            bIsInterrupting = True

        End If
        ' The yellow bullet marks the request as pending until the next populate redraws the state
        ' from offset 5.
        btnIntStartStop.BackgroundImage = My.Resources.bulletyellow1
        thisToolTip.SetToolTip(btnIntStartStop, "Pending change")

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim dgRpy As MsgBoxResult = MsgBoxResult.No
        ' Confirmation is asked only when edits are pending; answering No keeps the form open with
        ' its edits.
        If bChanged Then
            dgRpy = (MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?"))
            If dgRpy = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()

        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click


        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Applying changes ..."
        Me.Refresh()
        Dim ioxDays As Byte
        Dim ioxHour As Byte
        Dim tmpVal
        Dim curTZ As TimeZone
        curTZ = TimeZone.CurrentTimeZone


        ' Yellow back colour is the edit marker here: AH mode and check time are sent only when
        ' edited, the other values on every apply.
        If chkAHmode.BackColor = Color.Yellow Then
            If chkAHmode.Checked Then
                tmpVal = CByte(1)
            Else
                tmpVal = CByte(0)
            End If

            device.icp.icpCommands.parameterConvertAndSend(200, 40, tmpVal)

        End If
        tmpVal = nmIntAHStart.Value
        ' Inverse of populate's conversion: ToUniversalTime takes an unspecified-kind Date as
        ' local, so at UTC+2 a shown 8 is sent as 6.
        tmpVal = curTZ.ToUniversalTime(New Date(Now.Year, Now.Month, Now.Day, tmpVal, 0, 0)).Hour
        device.icp.icpCommands.parameterConvertAndSend(200, 19, tmpVal)
        tmpVal = nmIntAHStop.Value
        tmpVal = curTZ.ToUniversalTime(New Date(Now.Year, Now.Month, Now.Day, tmpVal, 0, 0)).Hour
        device.icp.icpCommands.parameterConvertAndSend(200, 20, tmpVal)
        If txtIntCheckTime.BackColor = Color.Yellow Then
            tmpVal = txtIntCheckTime.Text
            device.icp.icpCommands.parameterConvertAndSend(200, 18, tmpVal)
        End If
        ' Back to the zero-based channel the device stores.
        tmpVal = nmIntVerifyChannel.Value - 1
        device.icp.icpCommands.parameterConvertAndSend(200, 25, tmpVal)
        ioxDays = 0
        ' Finds the key of the selected schedule text; Option Compare Text makes this comparison
        ' case-insensitive. With no match ioxDays stays 0.
        For Each entry As DictionaryEntry In device.icp.ioxSchedule
            If cmbIOXSchedule.SelectedItem = entry.Value Then
                ioxDays = entry.Key
                Exit For
            End If
        Next
        ' Key 1 stands for a chosen day of the month, so the day box value replaces it; populate
        ' reads days 1 to 30 back into that mode.
        If ioxDays = 1 Then
            ioxDays = nmIOXDay.Value
        End If
        ioxHour = 0

        ioxHour = curTZ.ToUniversalTime(New Date(Now.Year, Now.Month, Now.Day, nmIOXHour.Value, 0, 0)).Hour
        ' Example: UTC hour 14 and minute 30 give 14 * 10 + (30 / 60) * 10 = 145, since "/" is
        ' real division; minute 0 adds nothing. Hour 23 with minute 30 gives 235, which still fits
        ' the Byte.
        ioxHour = (ioxHour * 10) + ((nmIOXMinute.Value / 60) * 10)
        ' Rebuilds the integer: bits 0-7 and 24-31 are kept from the last read, ioxHour goes to
        ' bits 16-23 and ioxDays to bits 8-15; with the example above and day 15 that adds 145 *
        ' 65536 + 15 * 256.
        IOXTime = (IOXTime And 255) + (IOXTime And &HFF000000) + (ioxHour * 2 ^ 16) + (ioxDays * 2 ^ 8)
        rv = IOXTime
        device.icp.icpCommands.parameterConvertAndSend(200, 21, rv)
        tmpVal = nmIOXIntProgram.Value
        device.icp.icpCommands.parameterConvertAndSend(200, 24, tmpVal)
        rv = ioxAnaChannels
        device.icp.icpCommands.parameterConvertAndSend(200, 22, rv)
        ' Integer division, so the sent value drops any units digit of the shown delay.
        rv = nmIOXDelay.Value \ 10
        device.icp.icpCommands.parameterConvertAndSend(200, 30, rv)

        ' This re-reads only the interruption parameters. The flag is cleared first so all of them
        ' are requested, and populate then redraws with bLoading set so the markers it resets stay white.
        bChanged = False
        requestInterruptionParameters()
        Me.populate()
    End Sub

    ''' <summary>
    ''' Each tick requests fresh values and redraws; the timer stays off while bChanged is True, so
    ''' ticks never replace edited controls.
    ''' </summary>
    Private Sub tmrUpdateValues_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateValues.Tick
        requestInterruptionParameters()
        Me.populate()
    End Sub

    ''' <summary>
    ''' Enables the day box only when the selected text equals the entry keyed 1; the loop stops at
    ''' the first key-1 entry whether it matches or not.
    ''' </summary>
    Private Sub cmbIOXSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIOXSchedule.SelectedIndexChanged
        If Not bLoading Then


            cmbIOXSchedule.BackColor = Color.Yellow

            bChanged = True

            nmIOXDay.Enabled = False
            For Each entry As DictionaryEntry In device.icp.ioxSchedule
                If Val(entry.Key) = &H1 Then
                    If cmbIOXSchedule.SelectedItem = entry.Value Then
                        nmIOXDay.Enabled = True
                        Exit For
                    Else
                        Exit For
                    End If
                End If
            Next

        End If
    End Sub

    Private Sub nmIOXDay_ValueChanged(sender As Object, e As EventArgs) Handles nmIOXDay.ValueChanged
        Dim bValid As Boolean = False
        If Not Me.bLoading Then

            ' Days 1 to 28 are accepted. An out-of-range value turns orange and ORs bChanged with
            ' False, which leaves the flag as it was while still running its setter.
            If (nmIOXDay.Value >= 1 AndAlso nmIOXDay.Value <= 28) Then
                Me.nmIOXDay.BackColor = Color.Yellow
                Me.errProvider.SetError(Me.nmIOXDay, "")
                Me.bChanged = True
            Else
                Me.nmIOXDay.BackColor = Color.Orange
                Me.errProvider.SetError(Me.nmIOXDay, "Must be 1 to 28")
                Me.bChanged = Me.bChanged Or bValid
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other settings, this one is sent at once with offset 36 instead of waiting for
    ''' Apply; the box turns yellow and back to white within the same call, and bChanged is not
    ''' raised.
    ''' </summary>
    Private Sub chkNormallyOpenRelay_CheckedChanged(sender As Object, e As EventArgs) Handles chkNormallyOpenRelay.CheckedChanged
        Dim tmpVal
        If Not Me.bLoading Then
            Me.chkNormallyOpenRelay.BackColor = Color.Yellow
            If (Me.chkNormallyOpenRelay.BackColor = Color.Yellow) Then
                If Me.chkNormallyOpenRelay.Checked Then
                    tmpVal = CByte(1)
                Else
                    tmpVal = CByte(0)
                End If

                device.icp.icpCommands.parameterConvertAndSend(200, 36, tmpVal)
                Me.chkNormallyOpenRelay.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and bntIntverifyNow_Click both handle btnIntverifyNow.Click, so one click sends
    ''' command 200 and also re-reads the values, redrawing them only when no edits are pending.
    ''' </summary>
    Private Sub btnIntverifyNow_Click(sender As Object, e As EventArgs) Handles btnIntverifyNow.Click
        requestInterruptionParameters()
        If Not bChanged Then
            Me.populate()
        End If
    End Sub

    ''' <summary>
    ''' The hour is entered in local time; btnApply_Click converts it to UTC before packing it.
    ''' </summary>
    Private Sub nmIOXHour_ValueChanged(sender As Object, e As EventArgs) Handles nmIOXHour.ValueChanged
        If Not Me.bLoading Then
            Me.nmIOXHour.BackColor = Color.Yellow
            Me.bChanged = True
        End If
    End Sub

    Private Sub nmIOXMinute_ValueChanged(sender As Object, e As EventArgs) Handles nmIOXMinute.ValueChanged
        Dim bValid As Boolean = False
        If Not Me.bLoading Then

            ' Only 0 and 30 are accepted, which pack as 0 or 5 tenths of an hour in
            ' btnApply_Click; other minutes turn orange and leave bChanged as it was.
            If (nmIOXMinute.Value = 0 Or nmIOXMinute.Value = 30) Then
                Me.nmIOXMinute.BackColor = Color.Yellow
                Me.errProvider.SetError(Me.nmIOXMinute, "")
                Me.bChanged = True
            Else
                Me.nmIOXMinute.BackColor = Color.Orange
                Me.errProvider.SetError(Me.nmIOXMinute, "Must be 0 or 30")
                Me.bChanged = Me.bChanged Or bValid
            End If

        End If
    End Sub
End Class
