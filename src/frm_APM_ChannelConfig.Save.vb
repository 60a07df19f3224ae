' Loads a channel's scaling and alarm settings into the form, checks the edited fields and writes
' the channel back to the unit. A save runs CheckFieldsValid, which walks the layout's text boxes
' through validateAllFields. It then runs saveAPMChannel, which picks the accumulator, digital or
' analog save path from the bIsAccumulator, bIsDigital and bIsAnalog flags and finally saves the
' settings file on the unit. Flags is shared state: its low bits drive the alarm check boxes and
' high gain, while bits 64 and 128 hold the type chosen by the radio buttons. The Enabled state of
' lblHasChanged and lblAccHasChanged marks unsaved changes, and closing and saving both read it.
Option Compare Text


Partial Public Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

    ' set it to the right value in the frm_APM_ChannelConfig

    Private Sub enterAnalogValues()

        Dim lblCtl As Label

        With Me
            ' Bit 32 of Flags marks high gain; rbSettings_CheckedChanged keeps this bit when it
            ' rewrites the type bits.
            If (.Flags And 32) = 32 Then
                bIsHighGain = True
            Else
                bIsHighGain = False
            End If

            ' On CP and RM40 units the scaling factor depends on the channel: channel 1 uses 20 in
            ' low gain and 1 in high gain, while other channels use 10 in high gain and 1 in low
            ' gain. Other units use 10 in high gain and 1 otherwise.
            If (globals.device.unitType.Contains("CP")) Or (globals.device.unitType.Contains("RM40")) Then
                If bIsHighGain = True Then
                    If ch = 1 Then
                        highGainFactorConfig = 1.0#
                        highGainFactorScaling = 1.0#
                    Else
                        highGainFactorConfig = 100.0#
                        highGainFactorScaling = 10.0#
                    End If
                Else
                    If ch = 1 Then
                        highGainFactorConfig = 0.05
                        highGainFactorScaling = 20.0#
                    Else
                        highGainFactorConfig = 1.0#
                        highGainFactorScaling = 1.0#
                    End If
                End If
            Else
                If bIsHighGain = True Then
                    highGainFactorConfig = 1.0#
                    highGainFactorScaling = 10.0#
                Else
                    highGainFactorConfig = 1.0#
                    highGainFactorScaling = 1.0#
                End If
            End If

            ' Gain is the engineering span per volt times the scaling factor, and the offset makes
            ' the high volts point map to dEngUnitsHi once the gain is divided back by that
            ' factor. Example: eng 0 to 100, volts 0 to 5 and factor 10 give gain 20*10 = 200 and
            ' offset 100 - 200*5/10 = 0.
            .dChannelGain = ((.dEngUnitsHi - .dEngUnitsLo) / (.dVoltsHi - .dVoltsLo)) * highGainFactorScaling
            .dChannelOffset = .dEngUnitsHi - .dChannelGain * .dVoltsHi / highGainFactorScaling

            .lblRawUnitsHi.Text = .strRawUnits
            .lblRawUnitsLo.Text = .strRawUnits

            ' Every label in lblEngUnitsColl shows the same engineering units text.
            For Each lblCtl In lblEngUnitsColl
                lblCtl.Text = strEngUnits
            Next

            .txtEngineeringUnits.Text = .strEngUnits
            .txtEngUnitsMin.Text = .strEngMin
            .txtEngUnitsMax.Text = .strEngMax
            .txtRawLo.Text = .strVoltsMin
            .txtRawHi.Text = .strVoltsMax

            .txtFilter.Text = .strResponseFilter
            .txtAlarmRepeat.Text = .strAlarmRepeat
            .txtAlarmLo.Text = .strLoAlarm
            .txtAlarmHi.Text = .strHiAlarm
            .txtDeadbandLo.Text = .strLoDeadband
            .txtDeadBandHi.Text = .strHiDeadband
            .txtPersistence.Text = .strPersistence

            ' The alarm handler is detached while the boxes are set from Flags, so loading values
            ' does not run chkTransmitAlarm_CheckedChanged as if the user had clicked. It is
            ' attached again once the boxes are set.
            Try
                RemoveHandler chkTransmitLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
                RemoveHandler chkRptLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
                RemoveHandler chkTransmitHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
                RemoveHandler chkRptHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            Catch ex As Exception
                ' if the handler was not there to begin with
            End Try

            ' Flag bits: 1 transmit high alarm, 2 repeat high alarm, 4 transmit low alarm, 8
            ' repeat low alarm. Example: Flags 37 (32+4+1) checks transmit high and transmit low
            ' and means high gain.
            If (Flags And &H1) > 0 Then
                .chkTransmitHiAlarm.Checked = True
            Else
                .chkTransmitHiAlarm.Checked = False
            End If

            If (Flags And &H2) > 0 Then
                .chkRptHiAlarm.Checked = True
            Else
                .chkRptHiAlarm.Checked = False
            End If

            If (Flags And &H4) > 0 Then
                .chkTransmitLoAlarm.Checked = True
            Else
                .chkTransmitLoAlarm.Checked = False
            End If

            If (Flags And &H8) > 0 Then
                .chkRptLoAlarm.Checked = True
            Else
                .chkRptLoAlarm.Checked = False
            End If

            Try
                AddHandler chkTransmitLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
                AddHandler chkRptLoAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
                AddHandler chkTransmitHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
                AddHandler chkRptHiAlarm.CheckedChanged, AddressOf chkTransmitAlarm_CheckedChanged
            Catch ex As Exception
                ' if it is already there ... do nothing
            End Try

        End With

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Cursor.Current = Cursors.WaitCursor

        If CheckFieldsValid() = True Then
            lnkCheckEntries.Visible = False
            cmdSave.Text = "Wait ..."
            cmdSave.Enabled = False
            cmdDone.Visible = False

            lblText.ForeColor = Color.Black
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
            lblText.Text = "Saving channel settings and configuration..."
            ' Refresh paints the status text now, because the save below runs on the UI thread and
            ' the form does not repaint until it returns.
            Me.Refresh()
            If saveAPMChannel() Then
                Me.Close()
            Else
                ' On failure Save stays disabled, Done offers Close Anyway and lnkCheckEntries is
                ' shown again.
                cmdSave.Enabled = False
                cmdSave.Text = "Save"
                cmdDone.Visible = True
                cmdDone.Text = "Close Anyway"
                lblText.ForeColor = Color.Black
                lblText.BackColor = Color.Red
                lblText.Font = New Font(Me.Font, FontStyle.Bold)
                lblText.Text = "Could not save channel information."
                Me.Refresh()
                lnkCheckEntries.Visible = True

            End If
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click

        'Check if changes are made
        Dim response As MsgBoxResult = MsgBoxResult.No

        ' Only when either label is Enabled, marking unsaved changes, is the user asked; answering
        ' No leaves the form open.
        If (lblHasChanged.Enabled = True) Or
        (lblAccHasChanged.Enabled = True) Then

            response = MsgBox("Discard changes?", vbYesNo, "Discard changes?")
            If response = MsgBoxResult.Yes Then
                Me.Close()
            End If

        Else
            'No changes. Just close
            Me.Close()
        End If

    End Sub

    Private Function CheckFieldsValid() As Boolean

        Dim bValidFields As Boolean = True

        lblText.ForeColor = Color.Black
        lblText.BackColor = Color.Transparent
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Validating all fields ..."

        ' validateAllFields(True) may also repopulate the form and set lblAccHasChanged, so this
        ' check changes state as well as reading it.
        bValidFields = validateAllFields(True)

        If bValidFields Then
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Transparent
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
            lblText.Text = ""

        Else
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            ' strErrorText is shown as it stands; this method does not fill it.
            lblText.Text = strErrorText
            cmdSave.Enabled = False
        End If

        CheckFieldsValid = bValidFields
    End Function

    Private Function saveAPMChannel() As Boolean

        ' Stays False when none of the three type flags is set, so a channel with no type returns
        ' False.
        saveAPMChannel = False

        ' Accumulator is tested first, so a channel with both bIsAccumulator and bIsDigital set
        ' takes the accumulator path.
        If bIsAccumulator Then
            ' Or and And do not short-circuit, so every save call in this expression runs whatever
            ' the earlier results are. A digital channel counts as saved when the channel setup
            ' succeeds and, if the accumulator setup changed, that save succeeds too.
            saveAPMChannel = (saveDigitalAccumulatorChannelSetup() And ((Not lblAccHasChanged.Enabled) Or saveAccSetup))
        ElseIf bIsDigital = True Then
            saveAPMChannel = (saveDigitalChannelSetup() And ((Not lblAccHasChanged.Enabled) Or saveAccSetup))
        ElseIf bIsAnalog Then
            ' And, not AndAlso, so the channel setup is sent even when saving the scaling fails,
            ' and the result is False if either fails.
            saveAPMChannel = (saveChannelScaling() And saveAnalogChannelSetup())
        End If

        lblText.ForeColor = Color.Black
        If saveAPMChannel Then
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
            lblText.Text = "Saving unit configuration file... This could take a minute"
            ' Reached only after the channel save succeeded; the result of saving the settings
            ' file becomes the method's result.
            saveAPMChannel = saveAPMChannel AndAlso globals.device.apm.saveSettingsFileOnUnit
        End If

    End Function

    Private Sub chkEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged
        Dim sbValue As Boolean = True

        ' Xor makes this act only when the box differs from the known channel state, so setting
        ' the box to match that state sends nothing to the unit. On failure bChannelIsOn keeps its
        ' old value.
        If (chkEnable.Checked Xor bChannelIsOn) Then
            lblText.BackColor = Color.Yellow
            lblText.ForeColor = Color.Black
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
            lblText.Text = "Attempting channel change ..."
            If chkEnable.Checked Then
                If setChannelOn(True) Then
                    bChannelIsOn = True
                Else
                    sbValue = False
                End If
            Else
                If setChannelOn(False) Then
                    bChannelIsOn = False
                Else
                    sbValue = False
                End If
            End If
            If sbValue Then
                ' After a successful switch the form is repopulated and the change marker cleared,
                ' since the unit already holds the new state.
                populate()
                lblHasChanged.Enabled = False
                cmdSave.Enabled = False
                cmdSave.Text = "Save"
                cmdDone.Visible = True
                cmdDone.Text = "Close"
            Else
                cmdSave.Enabled = False
                cmdSave.Text = "Save"
                cmdDone.Visible = True
                cmdDone.Text = "Close Anyway"
                lblText.ForeColor = Color.Black
                lblText.BackColor = Color.Red
                lblText.Font = New Font(Me.Font, FontStyle.Bold)
                lblText.Text = "Could not change channel enabled status."
                Me.Refresh()
            End If
        End If
    End Sub

    Private Sub rbSettings_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rb As RadioButton
        With Me
            rb = CType(sender, RadioButton)

            ' CheckedChanged fires for the button losing the check and the one gaining it; only
            ' the newly checked one acts.
            If rb.Checked Then
                lblText.BackColor = Color.Yellow
                lblText.ForeColor = Color.Black
                lblText.Font = New Font(Me.Font, FontStyle.Regular)
                lblText.Text = "Changing Channel type"

                If .rbDryContact.Checked Then
                    ' Dry contact is accepted only from channel 4 up, where units 23, 24 and 46
                    ' become digital only and others become both analog and digital. Below channel
                    ' 4 the choice is refused, the selection moves back to active digital and
                    ' Flags is left as it was.
                    If ch >= 4 Then
                        If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                            .bIsDigital = True
                            .bIsAnalog = False
                        Else
                            .bIsAnalog = True
                            .bIsDigital = True
                        End If
                    Else
                        If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                            MsgBox("Dry contact is not allowed as a new selection")
                            .rbActiveDigital.Checked = True
                        Else
                            MsgBox("Dry contact is not allowed as a new selection")
                            .rbActiveDigital.Checked = True
                        End If

                        Exit Sub
                    End If
                ElseIf .rbActiveDigital.Checked Then
                    ' On units 23, 24 and 46 active digital is refused from channel 4 up and the
                    ' selection moves back to dry contact; every other case becomes digital only.
                    If ch >= 4 Then
                        If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                            MsgBox("Active digital is not allowed as a new selection")
                            .rbDryContact.Checked = True
                            Exit Sub
                        Else
                            .bIsDigital = True
                            .bIsAnalog = False
                        End If
                    Else
                        If globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46 Then
                            .bIsDigital = True
                            .bIsAnalog = False
                        Else
                            .bIsDigital = True
                            .bIsAnalog = False
                        End If
                    End If
                ElseIf .rbAnalog.Checked Then
                    .bIsAnalog = True
                    .bIsDigital = False
                End If

                ' And 63 clears the type bits 64 and 128 but keeps the alarm bits and the
                ' high-gain bit 32. Units 23, 24 and 46 mark digital by leaving both clear and
                ' analog with 64. Other units set 128 for digital and 64 for analog, so a dry
                ' contact there gets both. Example: Flags 229 becomes 37, then 101 for analog.
                .Flags = .Flags And 63
                If (globals.device.BHUnitCode = 23 Or globals.device.BHUnitCode = 24 Or globals.device.BHUnitCode = 46) Then
                    If .bIsDigital Then
                        .Flags = .Flags Or 0
                    ElseIf .bIsAnalog Then
                        .Flags = .Flags Or 64
                    End If
                Else
                    If .bIsDigital Then
                        .Flags = .Flags Or 128
                    End If
                    If .bIsAnalog Then
                        .Flags = .Flags Or 64
                    End If
                End If
                ' The layout stays hidden while populate refills it for the new type and is shown
                ' again afterwards.
                tblMainLayout.Visible = False
                populate()
                tblMainLayout.Visible = True
                ' The type change is only recorded as unsaved; nothing is written to the unit
                ' until Save.
                lblHasChanged.Enabled = True
                lblText.BackColor = Color.White
                lblText.ForeColor = Color.Black
                lblText.Font = New Font(Me.Font, FontStyle.Regular)
                lblText.Text = ""
            End If
        End With

    End Sub

    ''' <summary>
    ''' Checks the visible, enabled text boxes in group boxes directly inside tblMainLayout, and
    ''' those in table layouts one level inside such groups; other text boxes are skipped. AndAlso
    ''' stops calling validateTextBox after the first invalid box, so later boxes are neither
    ''' checked nor coloured. With no such boxes the result is True.
    ''' </summary>
    Private Function validateAllFields(Optional bPopulateAlso As Boolean = True, Optional bWithColor As Boolean = True) As Boolean

        Dim sError As String = ""
        Dim bValid As Boolean = True

        For Each ctl As Control In Me.tblMainLayout.Controls
            If TypeOf ctl Is GroupBox Then
                For Each ctrl As Control In ctl.Controls
                    If TypeOf ctrl Is TextBox Then
                        If ctrl.Visible = True Then
                            If ctrl.Enabled = True Then
                                bValid = bValid AndAlso validateTextBox(ctrl, bWithColor)
                            End If
                        End If
                    End If

                    'Another Table Layout. (ie Digital Input)
                    If TypeOf ctrl Is TableLayoutPanel Then
                        For Each ctl2 As Control In ctrl.Controls
                            If TypeOf ctl2 Is TextBox Then
                                If ctl2.Visible = True Then
                                    If ctl2.Enabled = True Then
                                        bValid = bValid AndAlso validateTextBox(ctl2, bWithColor)
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next

            End If

        Next

        ' After a valid check the form is repopulated if anything changed, and lblAccHasChanged is
        ' then set in any case. As a result, a following saveAPMChannel on an accumulator or
        ' digital channel also runs saveAccSetup.
        If bPopulateAlso Then
            If bValid Then
                If ((lblHasChanged.Enabled = True) Or (lblAccHasChanged.Enabled = True)) Then
                    populate()
                End If
                lblAccHasChanged.Enabled = True
            End If
        End If

        validateAllFields = bValid

    End Function

    ''' <summary>
    ''' Marks the form as having unsaved edits; cmdDone_Click and validateAllFields read this
    ''' marker.
    ''' </summary>
    Private Sub textBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        lblHasChanged.Enabled = True
    End Sub

End Class
