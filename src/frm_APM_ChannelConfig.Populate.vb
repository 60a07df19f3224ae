' A WinForms dialog for viewing and editing one device channel (index ch, 0 to 5) of the shared
' globals.device. PopulateInitial first detaches the radio, checkbox and text-change handlers,
' then calls loadChannelValues, then populate, then reattaches the handlers. loadChannelValues
' copies the channel's raw values into form fields, scaling them by gain factors that depend on
' unit type, gain bit and channel. populate then reads those fields to decide which group boxes
' and labels are shown, and enterDigitalValues moves the digital and accumulator strings into
' their text boxes. When the form closes, the main tool's timers are switched back on and its
' channel panel is refreshed.
Partial Public Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

    'variables from device

    'Gain and Offset

    Private Sub loadChannelValues()
        ' An out-of-range index is forced to 0 rather than rejected, so every later
        ' APMChannels(ch) lookup and the ch - 4 accumulator index stay within 0 to 5. For example,
        ' ch = 7 shows and loads Channel 1.
        If ch < 0 Or ch > 5 Then
            'Trap
            ch = 0
        End If

        ' Everything up to the End With reads from this channel record, so the form fields are a
        ' snapshot taken at load time.
        With globals.device.APMChannels(ch)
            'Populate variables
            Me.Text = "Settings for Channel " & ch + 1
            lblChannelName.Text = "Channel " & ch + 1
            Me.Flags = .Flags

            ' Only a True value is copied here; bChannelIsOn is never set False in this method, so
            ' it keeps whatever value it already had.
            If .channelIsOn = True Then bChannelIsOn = True
            ' Bit value 32 of the channel flags decides high gain, and that choice drives both the
            ' gain radio buttons and the scaling factors further down.
            If (.Flags And 32) = 32 Then
                bIsHighGain = True
            Else : bIsHighGain = False
            End If

            bIsDigital = .bIsDigital
            bIsAnalog = .bIsAnalog
            bIsAccumulator = .bIsAccumulator

            ' Inside this block the leading dot refers to the form, not to the channel record, so
            ' .bIsDigital and .bIsAnalog are the form fields just copied.
            With Me
                ' Channels 0 to 3 can be analog or active digital, and dry contact is never
                ' offered for them. Channels 4 and 5 never offer analog.
                If ch <= 3 Then
                    .rbAnalog.Enabled = True
                    .rbActiveDigital.Enabled = True
                    .rbDryContact.Enabled = False

                Else
                    .rbAnalog.Enabled = False
                    ' For unit codes 23, 24 and 46, channels 4 and 5 have a single digital mode,
                    ' so the active-digital button is hidden and the dry-contact button is
                    ' relabelled "Digital".
                    If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                        .rbActiveDigital.Enabled = False
                        .rbActiveDigital.Visible = False
                        .rbDryContact.Text = "Digital"
                        .rbDryContact.Enabled = True
                    Else
                        .rbDryContact.Text = "Digital Dry Contact"
                        .rbActiveDigital.Enabled = True
                        .rbActiveDigital.Visible = True
                        .rbDryContact.Enabled = True
                    End If
                End If


                ' Mode selection from the two flags: digital and analog both set selects dry
                ' contact, digital alone selects active digital, and neither selects analog. On
                ' unit codes 23, 24 and 46, channels 4 and 5 only select dry contact, and only
                ' when digital is set.
                If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                    If ch >= 4 Then
                        If .bIsDigital Then .rbDryContact.Checked = True
                    Else
                        If .bIsDigital Then
                            If .bIsAnalog Then
                                .rbDryContact.Checked = True
                            Else
                                .rbActiveDigital.Checked = True
                            End If

                        Else
                            .rbAnalog.Checked = True
                        End If
                    End If
                Else
                    If .bIsDigital Then
                        If .bIsAnalog Then
                            .rbDryContact.Checked = True
                        Else
                            .rbActiveDigital.Checked = True
                        End If
                    Else
                        .rbAnalog.Checked = True
                    End If

                End If

                ' Gain buttons are only set for analog channels. A digital channel leaves both
                ' gain buttons as they were.
                If .bIsAnalog Then
                    If bIsHighGain = False Then
                        .rbLoGain.Checked = True
                    Else : .rbHighGain.Checked = True
                    End If
                End If
            End With

            ' Picks the multipliers used below. Config applies to thresholds and hysteresis, and
            ' scaling applies to the volts range. The raw limits differ by unit, gain and channel.
            ' On CP or RM40 units, channel 1 has its own table: high gain gives ±5 with factors 1,
            ' and low gain gives ±100 with config 0.05 and scaling 20.
            If globals.device.unitType.Contains("CP") Or globals.device.unitType.Contains("RM40") Then
                If Me.bIsHighGain = True Then
                    'the value set will be different then the value displayed.....
                    If ch = 1 Then
                        Me.highGainFactorConfig = 1
                        Me.highGainFactorScaling = 1
                        Me.RawHiLimit = 5
                        Me.RawLowLimit = -5
                    Else
                        Me.RawHiLimit = 50
                        Me.RawLowLimit = -50
                        Me.highGainFactorConfig = 100
                        Me.highGainFactorScaling = 10
                    End If
                Else
                    If ch = 1 Then
                        Me.RawHiLimit = 100
                        Me.RawLowLimit = -100
                        Me.highGainFactorConfig = 0.05
                        Me.highGainFactorScaling = 20
                    Else
                        Me.RawHiLimit = 5
                        Me.RawLowLimit = -5
                        Me.highGainFactorConfig = 1
                        Me.highGainFactorScaling = 1
                    End If
                End If
            Else
                ' Other unit types use the same factors on every channel: high gain gives ±50 with
                ' scaling 10, and low gain gives ±5 with no scaling.
                If Me.bIsHighGain = True Then
                    'the value set will be different then the value displayed.....
                    Me.highGainFactorConfig = 1
                    Me.highGainFactorScaling = 10
                    Me.RawHiLimit = 50
                    Me.RawLowLimit = -50
                Else
                    Me.highGainFactorConfig = 1
                    Me.highGainFactorScaling = 1
                    Me.RawHiLimit = 5
                    Me.RawLowLimit = -5
                End If
            End If

            ' Worked example (CP unit, channel 0, high gain): ScalingVoltsLo 0.2 gives dVoltsLo 2,
            ' and LowThreshold 0.3 gives dAlarmLo 30.
            Me.dVoltsLo = .ScalingVoltsLo * Me.highGainFactorScaling
            Me.dVoltsHi = .ScalingVoltsHi * Me.highGainFactorScaling
            Me.dAlarmLo = .LowThreshold * Me.highGainFactorConfig
            Me.dAlarmHi = .HighThreshold * Me.highGainFactorConfig
            Me.dDBLo = .LowHysteresis * Me.highGainFactorConfig
            Me.dDBHi = .HighHysteresis * Me.highGainFactorConfig

            Me.strEngUnits = .ScalingUnits
            Me.dEngUnitsLo = .ScalingUserLo
            Me.dEngUnitsHi = .ScalingUserHi

            Me.dChannelGain = .channelGain
            Me.dChannelOffset = .channelOffset

            Me.strEngMin = .ScalingUserLo
            Me.strEngMax = .ScalingUserHi

            Me.strVoltsMin = Me.dVoltsLo
            Me.strVoltsMax = Me.dVoltsHi

            ' Displayed alarms are converted to user units with gain and offset. Continuing the
            ' example with channelGain 2 and channelOffset 1, dAlarmLo 30 is shown as 61.
            Me.strLoAlarm = Me.dAlarmLo * .channelGain + .channelOffset
            Me.strHiAlarm = Me.dAlarmHi * .channelGain + .channelOffset

            ' A deadband is a width, not a level, so it is halved and multiplied by the gain with
            ' no offset. dDBLo 4 with gain 2 is shown as 4.
            Me.strLoDeadband = (Me.dDBLo / 2) * .channelGain
            Me.strHiDeadband = (Me.dDBHi / 2) * .channelGain

            Me.dFilterGain = .FilterValue
            ' The filter description comes from the filter lookup keyed by the stored FilterValue.
            Me.strResponseFilter = globals.device.apm.getFilter(dFilterGain).description
            ' A negative stored debounce means no value is set. Channels 4 and 5 then default to
            ' 300, and channels 0 to 3 default to 18.
            If .DebounceTime >= 0 Then
                nDebounceTime = .DebounceTime
            ElseIf ch > 3 Then
                nDebounceTime = 300
            Else
                nDebounceTime = 18
            End If
            strDebounceFilter = nDebounceTime
            ' The lines after this call read nDebounce_Multiplier and bDebounce_Allow_FLP_entry to
            ' convert the stored count for display. With multiplier 4, 300 becomes 75 either way.
            ' 10 becomes 2.5 when fractional entry is allowed, or 2 under integer division when it
            ' is not.
            globals.device.get_debounce_resolution(ch, nDebounce_Multiplier, bDebounce_Allow_FLP_entry)
            If bDebounce_Allow_FLP_entry Then
                strDebounceFilter = nDebounceTime / (1.0# * nDebounce_Multiplier)
            ElseIf nDebounce_Multiplier <> 1 Then
                strDebounceFilter = nDebounceTime \ nDebounce_Multiplier
            End If

            ' A repeat delay or persistence of zero or less falls back to the defaults 60 and 18.
            If .RepeatDelay > 0 Then
                Me.strAlarmRepeat = .RepeatDelay
            Else
                Me.strAlarmRepeat = 60
            End If

            If .Persistence > 0 Then
                Me.strPersistence = .Persistence
            Else
                Me.strPersistence = 18
            End If

            ' Chooses the raw-unit label. On channels 0, 2 and 3, high gain reads in mV and low
            ' gain in V. Channels 4 and 5 are digital inputs.
            Select Case ch
                Case 0
                    If bIsHighGain Then
                        strRawUnits = "mV"
                    Else
                        strRawUnits = "V"
                    End If
                Case 1
                    If globals.device.unitType.Contains("CP") Or globals.device.unitType.Contains("RM40") Then
                        rbLoGain.Text = "Volts"
                        rbHighGain.Text = "mV"
                    Else
                        rbLoGain.Text = "Volts"
                        rbHighGain.Text = "mV"
                    End If

                    ' On CP or RM40 units, channel 1 reads in volts at both gains, which matches
                    ' its ±5 high-gain limits above. Other units show mV at high gain.
                    If bIsHighGain Then
                        If globals.device.unitType.Contains("CP") Or globals.device.unitType.Contains("RM40") Then
                            strRawUnits = "V"
                        Else
                            strRawUnits = "mV"
                        End If
                    Else
                        strRawUnits = "V"
                    End If
                Case 2, 3
                    If bIsHighGain Then
                        strRawUnits = "mV"
                    Else
                        strRawUnits = "V"
                    End If
                Case 4, 5
                    strRawUnits = "Dig"
                    ' Channels 4 and 5 map to accumulator entries 0 and 1.
                    With globals.device.APMaccumulators(ch - 4)
                        accFlags = .Flags
                        'rollover
                        If .Value >= 0 Then
                            ' nAcctype is only assigned when the accumulator value is not
                            ' negative. Otherwise it keeps its previous value. It is 2 for a value
                            ' alone, 1 once an alarm is also set, and 3 instead of 1 on unit codes
                            ' 23, 24 and 46.
                            nAcctype = 2


                            'accumulator value
                            strAccValue = globals.device.APMaccumulators(ch - 4).Value
                            If .Alarm >= 0 Then
                                strAccAlarmValue = .Alarm
                                nAcctype = 1

                                If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then nAcctype = 3
                            End If
                            ' A negative reset or alarm leaves the matching string field
                            ' unchanged. The accumulator repeat delay falls back to 300.
                            If .Reset >= 0 Then
                                strAccResetValue = .Reset
                            End If
                            If .RepeatDelay > 0 Then
                                strAccAlarmRepeat = .RepeatDelay
                            Else
                                strAccAlarmRepeat = 300
                            End If
                        End If


                    End With
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Closing the dialog switches the main tool's timers back on and refreshes its channel panel,
    ''' so edits show up without another action.
    ''' </summary>
    Private Sub frm_APM_ChannelConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        configTool.tmrMain.Enabled = True
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
        configTool.myctlChannelInformationAPM.populate()
    End Sub
    ''' <summary>
    ''' Builds the visible layout from the fields set by loadChannelValues, so it must run after
    ''' that method. It decides between the digital, analog and channel-off layouts.
    ''' </summary>
    Private Sub populate()

        With Me
            ' The label shows a yellow "Refreshing values" while the layout is rebuilt and is
            ' cleared to white once the layout is finished.
            .lblText.BackColor = Color.Yellow
            .lblText.ForeColor = Color.Black
            .lblText.Font = New System.Drawing.Font(Me.Font, FontStyle.Regular)
            .lblText.Text = "Refreshing values"


            .chkEnable.Checked = bChannelIsOn

            ' When the channel is on, the mode buttons get the same enabling rules that
            ' loadChannelValues applied. When it is off, the Else branch hides all other settings.
            If .bChannelIsOn Then

                If ch <= 3 Then
                    .rbAnalog.Enabled = True
                    .rbActiveDigital.Enabled = True
                    .rbDryContact.Enabled = False
                Else
                    .rbAnalog.Enabled = False
                    If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                        .rbActiveDigital.Enabled = False
                        .rbActiveDigital.Visible = False
                        .rbDryContact.Text = "Digital"
                        .rbDryContact.Enabled = True
                    Else
                        .rbActiveDigital.Enabled = True
                        .rbActiveDigital.Visible = True
                        .rbDryContact.Text = "Digital Dry Contact"
                        .rbDryContact.Enabled = True
                    End If
                End If

                ' The digital path is tested first, so a channel flagged both digital and analog
                ' (dry contact) gets the digital layout.
                If bIsDigital Then
                    If ch < 4 Then
                        .rbAnalog.Enabled = True
                    Else
                        .rbAnalog.Enabled = False
                    End If

                    .grpSettingsDigital.Visible = True
                    .grpSettingsDigital.Enabled = True
                    .grpAlarm.Visible = True
                    .grpAlarm.Enabled = True




                    ' For accumulator types 1 and 3, every control in the accumulator table is
                    ' shown. For type 2, the loop hides them all, and the lines after it turn the
                    ' value box and its label back on. A type of 0 or less hides the whole
                    ' accumulator group.
                    If nAcctype > 0 Then
                        Dim k As Control
                        For Each k In Me.tblAccLayout.Controls
                            k.Enabled = (nAcctype = 1 Or nAcctype = 3)
                            k.Visible = (nAcctype = 1 Or nAcctype = 3)
                        Next
                        .txtAccValue.Visible = True
                        .txtAccValue.Enabled = True
                        .lblAccValue.Visible = True
                        .lblAccValue.Enabled = True

                        .grpAccumulator.Visible = True
                        .grpAccumulator.Enabled = True

                    Else : .grpAccumulator.Visible = False
                        .grpAccumulator.Enabled = False
                    End If
                    .grpSettingsAnalog.Visible = False
                    .grpSettingsAnalog.Enabled = False

                    'The digital labeling of the reporting method will be changed to be slightly more descriptive than just "Low Alarm" and "High Alarm" the analog 100%, settings and digital alarm mode sections will retain the generic "High/Low Alarm" designation
                    If Me.bIsAnalog Then
                        ' For dry contact (digital and analog both set), the alarm checkboxes read
                        ' Open/Closed. Pure active digital keeps High/Low.
                        .chkRptHiAlarm.Text = "Repeat Open Alarm"
                        .chkRptLoAlarm.Text = "Repeat Closed Alarm"
                        .chkTransmitHiAlarm.Text = "Transmit Open Alarm"
                        .chkTransmitLoAlarm.Text = "Transmit Closed Alarm"

                    Else
                        .chkRptHiAlarm.Text = "Repeat High Alarm"
                        .chkRptLoAlarm.Text = "Repeat Low Alarm"
                        .chkTransmitHiAlarm.Text = "Transmit High Alarm"
                        .chkTransmitLoAlarm.Text = "Transmit Low Alarm"
                    End If

                    ' The debounce hint follows the same flag that decided whether the loaded
                    ' debounce was divided as a fraction.
                    If Me.bDebounce_Allow_FLP_entry Then
                        .lblDebounceDesc.Text = "(Number of seconds with 0.25 second increments (eg 2.75))"
                    Else
                        .lblDebounceDesc.Text = "(Number of Seconds)"
                    End If


                    ' This fills the transmit and repeat checkboxes from Flags, and the visibility
                    ' rules below read those checkboxes, so it has to run first.
                    enterDigitalValues()
                ElseIf bIsAnalog Then

                    ' Analog channels always use the High/Low alarm wording and hide the digital
                    ' and accumulator groups.
                    .grpSettingsAnalog.Visible = True
                    .grpSettingsAnalog.Enabled = True
                    .grpAlarm.Enabled = True
                    .grpAlarm.Visible = True

                    .grpSettingsDigital.Visible = False
                    .grpSettingsDigital.Enabled = False
                    .grpAccumulator.Visible = False
                    .grpAccumulator.Enabled = False

                    .chkRptHiAlarm.Text = "Repeat High Alarm"
                    .chkRptLoAlarm.Text = "Repeat Low Alarm"
                    .chkTransmitHiAlarm.Text = "Transmit High Alarm"
                    .chkTransmitLoAlarm.Text = "Transmit Low Alarm"

                    enterAnalogValues()
                End If

                ''only for high alarms with dead bands
                .lblAlarmHi.Visible = bIsAnalog And bIsDigital = False And chkTransmitHiAlarm.Checked
                ' Alarm-level, deadband and persistence fields are only shown for a purely analog
                ' channel whose matching transmit box is ticked. Persistence shows when either
                ' transmit box is ticked.
                .txtAlarmHi.Visible = bIsAnalog And bIsDigital = False And chkTransmitHiAlarm.Checked
                .lblAlmHiEngUnits.Visible = bIsAnalog And bIsDigital = False And chkTransmitHiAlarm.Checked
                .lblDeadBandHi.Visible = bIsAnalog And bIsDigital = False And chkTransmitHiAlarm.Checked
                .txtDeadBandHi.Visible = bIsAnalog And bIsDigital = False And chkTransmitHiAlarm.Checked
                .lblDeadbandHiEngUnits.Visible = bIsAnalog And bIsDigital = False And chkTransmitHiAlarm.Checked

                .lblAlarmLo.Visible = bIsAnalog And bIsDigital = False And chkTransmitLoAlarm.Checked
                .txtAlarmLo.Visible = bIsAnalog And bIsDigital = False And chkTransmitLoAlarm.Checked
                .lblAlmLoEngUnits.Visible = bIsAnalog And bIsDigital = False And chkTransmitLoAlarm.Checked

                .lblDeadbandLo.Visible = bIsAnalog And bIsDigital = False And chkTransmitLoAlarm.Checked
                .txtDeadbandLo.Visible = bIsAnalog And bIsDigital = False And chkTransmitLoAlarm.Checked
                .lblDeadbandLoEngUnits.Visible = bIsAnalog And bIsDigital = False And chkTransmitLoAlarm.Checked

                .lblPersistence.Visible = bIsAnalog And bIsDigital = False And (chkTransmitLoAlarm.Checked Or chkTransmitHiAlarm.Checked)
                .txtPersistence.Visible = bIsAnalog And bIsDigital = False And (chkTransmitLoAlarm.Checked Or chkTransmitHiAlarm.Checked)

                ' A repeat box is hidden, and then cleared, whenever its transmit box is off. So a
                ' repeat flag left set in Flags is not shown as active without its transmit flag.
                .chkRptLoAlarm.Visible = chkTransmitLoAlarm.Checked
                .chkRptHiAlarm.Visible = chkTransmitHiAlarm.Checked

                .chkRptHiAlarm.Checked = .chkRptHiAlarm.Checked And chkTransmitHiAlarm.Checked
                .chkRptLoAlarm.Checked = .chkRptLoAlarm.Checked And chkTransmitLoAlarm.Checked

                ' The repeat-delay field appears only when at least one repeat box remains ticked
                ' after that clearing.
                .lblAlarmRepeat.Visible = chkRptHiAlarm.Checked Or chkRptLoAlarm.Checked
                .txtAlarmRepeat.Visible = chkRptHiAlarm.Checked Or chkRptLoAlarm.Checked
                .lblAlarmRepeat.Visible = chkRptHiAlarm.Checked Or chkRptLoAlarm.Checked
                .txtAlarmRepeat.Visible = chkRptHiAlarm.Checked Or chkRptLoAlarm.Checked
                ' On RM401 or 4AMCP units, channel 5 never shows its accumulator group, whatever
                ' nAcctype is.
                If ch = 5 And (globals.device.unitType.Contains("RM401") Or globals.device.unitType.Contains("4AMCP")) Then
                    Me.grpAccumulator.Enabled = False
                    Me.grpAccumulator.Visible = False
                End If


            Else
                ' When the channel is off, only the channel-setting group stays visible, and its
                ' radio buttons are disabled. The enable checkbox is the one control left for
                ' turning the channel back on.
                Dim o As Control
                For Each o In .tblMainLayout.Controls
                    If TypeOf o Is GroupBox Then
                        If o Is Me.grpChannelSetting Then
                            o.Visible = True
                            o.Enabled = True
                        Else
                            o.Visible = False
                            o.Enabled = False
                        End If

                    End If
                Next

                ' Only RadioButton children are disabled, so chkEnable in the same group stays
                ' usable.
                Dim p As Control
                For Each p In .grpChannelSetting.Controls
                    If TypeOf p Is RadioButton Then
                        p.Enabled = False
                    End If
                Next
            End If
            .lblText.BackColor = Color.White
            .lblText.ForeColor = Color.Black
            .lblText.Font = New System.Drawing.Font(Me.Font, FontStyle.Regular)
            .lblText.Text = ""
            ' On CP or RM40 units, channel 1 gain buttons show ranges instead of Volts/mV: high
            ' gain is ±5 V and low gain is ±100 V, matching the raw limits loaded for that
            ' channel.
            If ch = 1 And (globals.device.unitType.Contains("CP") Or globals.device.unitType.Contains("RM40")) Then
                .rbHighGain.Text = "+/- 5 Volts"
                .rbLoGain.Text = "+/- 100 Volts"


            End If
        End With


    End Sub


    ''' <summary>
    ''' Detaches the change handlers before loading so that setting Checked and Text in code does
    ''' not fire them, then reattaches them. Removing before adding also keeps one subscription per
    ''' control when this runs more than once.
    ''' </summary>
    Private Sub PopulateInitial()

        ' Removing a handler that is not attached does nothing, and the empty Catch blocks ignore
        ' any error raised here.
        Try
            RemoveHandler rbAnalog.CheckedChanged, AddressOf Me.rbSettings_CheckedChanged
            RemoveHandler rbActiveDigital.CheckedChanged, AddressOf Me.rbSettings_CheckedChanged
            RemoveHandler rbDryContact.CheckedChanged, AddressOf Me.rbSettings_CheckedChanged
        Catch ex As Exception
        End Try

        Try
            RemoveHandler Me.chkTransmitLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            RemoveHandler Me.chkRptLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            RemoveHandler Me.chkTransmitHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            RemoveHandler Me.chkRptHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged

        Catch ex As Exception
        End Try
        With Me
            Dim c As Control
            ' Only text boxes that sit directly in a group box of tblMainLayout, or one level down
            ' inside a TableLayoutPanel in such a group box, are covered. The AddHandler loop
            ' further down walks exactly the same set.
            For Each c In .tblMainLayout.Controls
                If TypeOf c Is GroupBox Then
                    Dim k As Control
                    For Each k In c.Controls
                        If TypeOf k Is TextBox Then
                            Try
                                RemoveHandler k.TextChanged, AddressOf textBox_TextChanged

                            Catch ex As Exception
                            End Try
                        End If
                        If TypeOf k Is TableLayoutPanel Then
                            Dim j As Control
                            For Each j In k.Controls
                                If TypeOf j Is TextBox Then
                                    Try
                                        RemoveHandler j.TextChanged, AddressOf textBox_TextChanged
                                    Catch ex As Exception

                                    End Try
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' The order matters: populate reads bChannelIsOn, nAcctype, the mode flags and the
            ' debounce settings that loadChannelValues sets.
            .loadChannelValues()
            .populate()
        End With

        ' The handlers are reattached only after every control already holds its loaded value, so
        ' they react only to later user edits.
        AddHandler rbAnalog.CheckedChanged, AddressOf Me.rbSettings_CheckedChanged
        AddHandler rbActiveDigital.CheckedChanged, AddressOf Me.rbSettings_CheckedChanged
        AddHandler rbDryContact.CheckedChanged, AddressOf Me.rbSettings_CheckedChanged

        Try
            AddHandler Me.chkTransmitLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            AddHandler Me.chkRptLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            AddHandler Me.chkTransmitHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            AddHandler Me.chkRptHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
        Catch ex As Exception

        End Try

        ' This mirrors the removal loop above, so each covered text box ends up with exactly one
        ' textBox_TextChanged handler.
        Dim g As Control
        For Each g In tblMainLayout.Controls
            If TypeOf g Is GroupBox Then
                Dim k As Control
                For Each k In g.Controls
                    If TypeOf k Is TextBox Then
                        AddHandler k.TextChanged, AddressOf textBox_TextChanged
                    End If
                    If TypeOf k Is TableLayoutPanel Then
                        Dim j As Control
                        For Each j In k.Controls
                            If TypeOf j Is TextBox Then
                                AddHandler j.TextChanged, AddressOf textBox_TextChanged
                            End If
                        Next
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the digital, debounce and accumulator strings into their text boxes and sets the
    ''' reset and alarm checkboxes from the flag bits. It runs while the handlers are detached, so
    ''' none of these changes fire events.
    ''' </summary>
    Private Sub enterDigitalValues()

        With Me
            .txtAlarmRepeat.Text = .strAlarmRepeat
            .txtDebounce.Text = .strDebounceFilter
            .txtAccValue.Text = .strAccValue
            .txtAccAlarmValue.Text = .strAccAlarmValue
            .txtAccResetValue.Text = .strAccResetValue
            .txtAccAlmRepeat.Text = .strAccAlarmRepeat

            ' Bit values 1 and 2 both set tick the high reset box, and 2 alone ticks the low one.
            ' With neither combination, both boxes are left unchanged.
            If ((.accFlags And 3) = 3) Then
                .chkAccResetHiCh6.Checked = True
            ElseIf (((.accFlags And 2) = 2)) Then
                .chkAccResetLowCh6.Checked = True
            End If

            ' Flags bit values 1, 2, 4 and 8 map to transmit-high, repeat-high, transmit-low and
            ' repeat-low. Each box is set both ways, so an earlier state never carries over.
            If (Flags And 1) > 0 Then
                .chkTransmitHiAlarm.Checked = True
            Else
                .chkTransmitHiAlarm.Checked = False
            End If

            If (Flags And 2) > 0 Then
                .chkRptHiAlarm.Checked = True
            Else
                .chkRptHiAlarm.Checked = False
            End If

            If (Flags And 4) > 0 Then
                .chkTransmitLoAlarm.Checked = True
            Else
                .chkTransmitLoAlarm.Checked = False
            End If

            If (Flags And 8) > 0 Then
                .chkRptLoAlarm.Checked = True
            Else
                .chkRptLoAlarm.Checked = False
            End If
        End With
    End Sub

End Class
