' A user control that shows one channel of a device as short text labels and opens a channel
' configuration dialog from its button. A caller passes a device and a zero-based channel index to
' setupValues. That method stores the index, titles the button, blanks the alarm and filter table,
' and then fills the labels. The label text comes from the channel's Flags bits, its
' bIsAnalog/bIsDigital pair, its tuning values and its current value. cmdChannel_Click relies on
' the index stored by setupValues, so setupValues must run before the button is used.
Option Compare Text
Public Class ctlChannelSingle4AM

    ''' <summary>
    ''' Zero-based channel index written by setupValues and passed to the configuration dialog on
    ''' click.
    ''' </summary>
    Public thisChannel As Integer

   
    Private Sub ctlChannelSingle4AM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Sub EndUpdates()


    End Sub

    Sub populate()
        With Me

        End With


    End Sub

    Sub setupValues(ByRef device As bhUnit, ByVal ch As Integer)
        thisChannel = ch
        ' + binds tighter than &, so the number is one-based: ch 0 gives "Ch 1", then " (Dig)" or
        ' " (Ana)" is appended.
        cmdChannel.Text = "Ch " & ch + 1
        With device.APMChannels(ch)
            If .bIsDigital Then
                cmdChannel.Text &= " (Dig)"
            Else
                cmdChannel.Text &= " (Ana)"
            End If
        End With

        '''''''''''''''''turn everything off 

        For Each c As Control In tblAlarmsFilters.Controls
            ' Blanks every control in the table so text from a previously shown channel or state
            ' cannot linger.
            c.Text = ""
        Next


        ' An off channel spells "CH OFF" across lbl_11 and lbl_12 and shows dashes instead of
        ' readings.
        If Not device.APMChannels(ch).channelIsOn Then
            'turn all fields for this channel off
            With Me
                .lbl_11.Text = "CH"
                .lbl_12.Text = "OFF"
                .lbl_21.Text = ""
                .lbl_22.Text = ""
                .lblInput.Text = "- - -"
                .lblReading.Text = "- - -"
                .lblA2DorAcc.Text = "- - -"

            End With
        Else
            '''''''''''''''''''''''''''''''''' Channel is on Fill in fields   
            With device.APMChannels(ch)
                ''''''''''''alarm enables
                If (.Flags And 1) = 1 Then
                    ' Flags bit 0 (value 1) enables the high alarm. Analog-only or digital-only
                    ' channels show "HI", channels flagged as both show "Open", and channels
                    ' flagged as neither show "Err".
                    If .bIsAnalog And Not .bIsDigital Then
                        lbl_11.Text = "HI"
                    ElseIf Not .bIsAnalog And .bIsDigital Then
                        lbl_11.Text = "HI"
                    ElseIf .bIsAnalog And .bIsDigital Then
                        lbl_11.Text = "Open"
                    Else
                        lbl_11.Text = "Err"
                    End If

                Else

                    lbl_11.Text = ""
                End If

                ' Bit 1 (value 2) appends to lbl_11. For example, Flags = 3 on an analog channel
                ' gives "HI Rpt", while Flags = 2 gives " Rpt" with a leading space.
                If ((.Flags And 2) >> 1) = 1 Then
                    If Not .bIsAnalog And Not .bIsDigital Then

                        lbl_11.Text &= " Err"
                    Else

                        lbl_11.Text &= " Rpt"
                    End If
                Else

                    lbl_11.Text &= ""
                End If

                ' Bit 2 (value 4) is the low-alarm counterpart written to lbl_21, with "Close" for
                ' channels that are both analog and digital.
                If ((.Flags And 4) >> 2) = 1 Then
                    If .bIsAnalog And Not .bIsDigital Then
                        lbl_21.Text = "LO"
                    ElseIf Not .bIsAnalog And .bIsDigital Then
                        lbl_21.Text = "LO"
                    ElseIf .bIsAnalog And .bIsDigital Then
                        lbl_21.Text = "Close"
                    Else
                        lbl_21.Text = "Err"
                    End If
                Else
                    lbl_21.Text = ""
                End If
                ' Bit 3 (value 8) appends " Rpt" or " Err" to lbl_21, following the same pattern
                ' as bit 1.
                If ((.Flags And 8) >> 3) = 1 Then
                    If Not .bIsAnalog And Not .bIsDigital Then

                        lbl_21.Text &= " Err"
                    Else

                        lbl_21.Text &= " Rpt"
                    End If
                Else
                    lbl_21.Text &= ""

                End If


                ' Digital channels only report debounce. Analog channels report persistence and
                ' hysteresis in lbl_12 and filtering in lbl_22.
                If .bIsDigital Then

                    If .DebounceTime > 0 Then
                        lbl_12.Text = "Debou"
                    Else
                        lbl_12.Text = ""
                    End If

                Else
                    If .Persistence > 0 Then
                        lbl_12.Text = "Pers"
                    Else
                        lbl_12.Text = ""
                    End If
                    ' If Persistence is 0 but a hysteresis value is positive, the text becomes "
                    ' Hyst" with a leading space.
                    If .LowHysteresis > 0 Or .HighHysteresis > 0 Then
                        lbl_12.Text = lbl_12.Text & " Hyst"
                    End If

                    ' Only values strictly between 0 and 1 count as a filter, so 0 and 1 both show
                    ' "No Fltr".
                    If .FilterValue < 1 AndAlso .FilterValue > 0 Then
                        lbl_22.Text = "Filter"
                    Else
                        lbl_22.Text = "No Fltr"
                    End If


                End If
            End With
            ''''''''''''''''''''''''''''''''input value and reading value
            With device.APMChannels(ch)
                If .bIsDigital Then

                    ' A channel reads high if processedState contains "HI" in any case. It also
                    ' reads high if the state contains "NONE" on channels 0 to 3 and A2DValue is
                    ' 999 on CP/RM units or 1 on other units. Finally, channels 4 and up read high
                    ' whenever A2DValue is 1.
                    If .processedState.ToUpper.IndexOf("HI") >= 0 OrElse (.processedState.ToUpper.IndexOf("NONE") >= 0 AndAlso ch < 4 AndAlso (((device.unitType.Contains("CP") Or device.unitType.Contains("RM")) AndAlso .A2DValue = 999) Or ((Not device.unitType.Contains("CP") And Not device.unitType.Contains("RM")) AndAlso .A2DValue = 1))) OrElse (ch >= 4 AndAlso .A2DValue = 1) Then
                        ' 192 is 64 + 128, so both bits 6 and 7 must be set to show contact
                        ' wording; either bit alone falls through to HI.
                        If (.Flags And 192) = 192 Then
                            lblInput.Text = "Open"
                            lblReading.Text = "Open"
                        Else
                            ' Unit codes 23, 24 and 46 show both wordings together.
                            If device.BHUnitCode = 23 Or device.BHUnitCode = 24 Or device.BHUnitCode = 46 Then
                                lblInput.Text = "HI / Open"
                                lblReading.Text = "HI / Open"
                            Else
                                lblInput.Text = "HI"
                                lblReading.Text = "HI"
                            End If
                        End If
                    ' This is tested only after the high test, so the high test takes precedence.
                    ' CP/RM units treat A2DValue 1 as low on channels 0 to 3, other units treat 0
                    ' as low, and channels 4 and up treat 0 as low.
                    ElseIf .processedState.ToUpper.IndexOf("LO") >= 0 OrElse (.processedState.ToUpper.IndexOf("NONE") >= 0 AndAlso ch < 4 AndAlso (((device.unitType.Contains("CP") Or device.unitType.Contains("RM")) AndAlso .A2DValue = 1) Or ((Not device.unitType.Contains("CP") And Not device.unitType.Contains("RM")) AndAlso .A2DValue = 0))) OrElse (ch >= 4 AndAlso .A2DValue = 0) Then
                        If (.Flags And 192) = 192 Then
                            lblInput.Text = "Closed"
                            lblReading.Text = "Closed"
                        Else

                            If device.BHUnitCode = 23 Or device.BHUnitCode = 24 Or device.BHUnitCode = 46 Then
                                lblInput.Text = "LO / Closed"
                                lblReading.Text = "LO / Closed"
                            Else
                                lblInput.Text = "LO"
                                lblReading.Text = "LO"
                            End If
                        End If
                    Else
                        ' Placeholder shown when the state matches neither test.
                        lblInput.Text = "-_-_-_-"
                        lblReading.Text = "-_-_-_-"
                    End If
                    lblA2DorAcc.Text = "- - -"
                    If ch >= 4 Then
                        ' Channels 4 and up map to accumulator ch - 4, so ch 5 reads
                        ' APMaccumulators(1). A negative value keeps the dashes, and channel 5 on
                        ' RM401 units never shows a count.
                        If device.APMaccumulators(ch - 4).Value >= 0 Then
                            If ch = 5 And device.unitType.Contains("RM401") Then

                            Else
                                lblA2DorAcc.Text = "ACC: " & device.APMaccumulators(ch - 4).Value
                            End If
                        End If
                    End If

                Else
                    lblA2DorAcc.Text = "- - -"
                    ' For analog channels, Flags bit 5 (value 32) selects the millivolt-style
                    ' display.
                    If (.Flags And 32) = 32 Then
                        If ch = 1 AndAlso (device.unitType.Contains("CP") Or device.unitType.Contains("RM4")) Then
                            ' With Value 0.0125, gain 2 and offset 1, the input reads "0.0125V"
                            ' and the reading reads "1.025".
                            lblInput.Text = .Value.ToString("0.0000") & "V"

                            lblReading.Text = ((.Value * .channelGain) + .channelOffset).ToString("0.000") & " " & .ScalingUnits

                        Else
                            If device.BHUnitCode = 23 Or device.BHUnitCode = 24 Or device.BHUnitCode = 46 Then
                                lblInput.Text = (.Value * 10.0#).ToString("0.000") & " mV"
                                lblReading.Text = ((.Value * 1 * .channelGain) + .channelOffset).ToString("0.00") & " " & .ScalingUnits
                            ElseIf device.unitType.Contains("CP") Or device.unitType.Contains("RM4") Then
                               
                                ' The input is scaled by 1000 but the reading by 100. For example,
                                ' Value 0.002 shows "2.000 mV" and, with gain 1 and offset 0, a
                                ' reading of "0.20".
                                lblInput.Text = (.Value * 1000#).ToString("0.000") & " mV"
                                lblReading.Text = ((.Value * 100.0 * .channelGain) + .channelOffset).ToString("0.00") & " " & .ScalingUnits

                            Else
                                lblInput.Text = (.Value * 10.0#).ToString("0.000") & " mV"
                                lblReading.Text = ((.Value * 1 * .channelGain) + .channelOffset).ToString("0.00") & " " & .ScalingUnits
                            End If

                        End If

                    Else
                        If ch = 1 AndAlso (device.unitType.Contains("CP") Or device.unitType.Contains("RM4")) Then
                            lblInput.Text = .Value.ToString("0.000") & "V"
                            ' Gain is divided by 20 here. Value 5, gain 2 and offset 0 gives a
                            ' reading of "0.50".
                            lblReading.Text = ((.Value * .channelGain / 20) + .channelOffset).ToString("0.00") & " " & .ScalingUnits
                        Else
                            lblInput.Text = .Value.ToString("0.0000") & "V"
                            lblReading.Text = ((.Value * .channelGain) + .channelOffset).ToString("0.000") & " " & .ScalingUnits
                        End If
                    End If

                End If
            End With

        End If

    End Sub

    Private Sub cmdChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChannel.Click
        ' The panel's auto-update checkbox is switched off while the modal dialog is open. Its
        ' earlier state is restored once ShowDialog returns.
        Dim enAutoUpdate As Boolean
        Dim c As New frm_APM_ChannelConfig
        enAutoUpdate = configTool.myctlChannelInformationAPM.chkAutoUpdate.Checked
        configTool.myctlChannelInformationAPM.chkAutoUpdate.Checked = False
        c.ch = thisChannel
        c.ShowDialog(configTool)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        c.Dispose()

        configTool.myctlChannelInformationAPM.chkAutoUpdate.Checked = enAutoUpdate
    End Sub
End Class
