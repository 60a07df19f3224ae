' Loads and edits the analog-input settings of one of four channels on the connected device,
' reading parameters under opcode 200 through device.icp.icpCommands and writing edits back with
' parameterConvertAndSend. populateAnalog fills the analog controls for a channel while bLoading
' is set, and caches the four digital-output bitmasks in the chkAna* fields.
' nmAnaChan_ValueChanged stores chNum before loading, so the edit handlers later address the same
' channel. Each LostFocus or Validated handler acts only when its control is yellow, converts the
' shown value back to the device's raw form, sends it, and turns the control white, or red with an
' error on bad input. Alarm thresholds are 10-bit counts (0 to 1023) scaled by the card type
' selected in cmbVoltageCard.
Option Compare Text

Imports System.Math
Partial Public Class frm_ICP_ChannelConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every analog setting for channel ch (1 to 4) and shows it in engineering units.
    ''' Per-channel values sit at consecutive offsets: raw reading at 44 + (ch - 1), low alarm at 6
    ''' + 2(ch - 1), high alarm at 7 + 2(ch - 1), card type at 190 + (ch - 1) and filter at 32 + (ch
    ''' - 1). Any other ch matches no Case, so rv keeps whatever it last held.
    ''' </summary>
    Private Sub populateAnalog(ByVal ch As Byte)
        ' Setting Text and Checked below raises the LostFocus and Validated handlers' events;
        ' while bLoading is True they return without sending anything back to the device.
        bLoading = True

        Dim vl As Double
        Dim vh As Double
        Dim vRead As Double

        Select Case ch
            Case 1
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 44)
            Case 2
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 45)
            Case 3
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 46)
            Case 4
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 47)
        End Select

        Vref = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(101, 5)
        Vref = 3.3

        ' Converts the 10-bit count to volts against a 3.3 V reference. For example, a count of
        ' 512 gives 3.3 * 512 / 1023, about 1.652 V.
        vRead = Vref * (rv / 1023)
        Me.txtRawRead.Text = vRead.ToString("0.000") & "V"

        Select Case ch
            Case 1
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 6)
            Case 2
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 8)
            Case 3
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 10)
            Case 4
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 12)
        End Select
        ' The low and high thresholds are kept as raw counts in vl and vh and are scaled only
        ' after the card type is known.
        vl = rv


        Select Case ch
            Case 1
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 7)
            Case 2
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 9)
            Case 3
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 11)
            Case 4
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 13)
        End Select
        vh = rv


        ' The card type read here selects both the combo entry and the scaling formula below, so
        ' the combo index and the device's card code share one numbering.
        Select Case ch
            Case 1
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 190)
            Case 2
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 191)
            Case 3
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 192)
            Case 4
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 193)
        End Select


        ' Selects the entry only when rv is a valid index. An out-of-range code leaves the
        ' previous selection in place, and the Select below still uses the device's code.
        If cmbVoltageCard.Items.Count > rv AndAlso cmbVoltageCard.Items.Count > 0 Then
            cmbVoltageCard.SelectedIndex = rv
        End If

        ' Each card maps the 0 to 3.3 V input linearly onto a symmetric range: codes 1 and 3 give
        ' -100 to +100, code 2 gives -10 to +10, code 4 gives -250 to +250 and code 5 gives -25 to
        ' +25. For example, with code 2 and vRead = 1.65 V the result is -10 + 20 * 0.5 = 0. A
        ' high-alarm count of 1023 shows as the top of the range.
        Select Case rv

            ' rv is reused to hold the scaled reading. Select Case has already evaluated the card
            ' code, so reassigning rv here does not change which branch runs.
            Case 3
                rv = (-100) + (200) * vRead / 3.3
                txtScaledRead.Text = Val(rv).ToString("##0.0000") + " mV"
                txtAnaHiAlarm.Text = Val((-100) + (200) * (vh / 1023)).ToString("0.00")
                txtAnaLoAlarm.Text = Val((-100) + (200) * (vl / 1023)).ToString("0.00")
            Case 1
                rv = (-100) + (200) * vRead / 3.3
                txtScaledRead.Text = Val(rv).ToString("####.000") + " V"
                txtAnaHiAlarm.Text = Val((-100) + (200) * (vh / 1023)).ToString("0.00")
                txtAnaLoAlarm.Text = Val((-100) + (200) * (vl / 1023)).ToString("0.00")
            Case 2
                rv = (-10) + (20) * vRead / 3.3
                txtScaledRead.Text = Val(rv).ToString("####.000") + " V"
                txtAnaHiAlarm.Text = ((-10) + (20) * (vh / 1023)).ToString("0.00")
                txtAnaLoAlarm.Text = ((-10) + (20) * (vl / 1023)).ToString("0.00")
            Case 4
                rv = (-250) + (500) * vRead / 3.3
                txtScaledRead.Text = Val(rv).ToString("####.000") + " V"
                txtAnaHiAlarm.Text = ((-250) + (500) * (vh / 1023)).ToString("0.00")
                txtAnaLoAlarm.Text = ((-250) + (500) * (vl / 1023)).ToString("0.00")
            Case 5
                rv = (-25) + (50) * vRead / 3.3
                txtScaledRead.Text = Val(rv).ToString("####.000") + " mV"
                txtAnaHiAlarm.Text = ((-25) + (50) * (vh / 1023)).ToString("0.00")
                txtAnaLoAlarm.Text = ((-25) + (50) * (vl / 1023)).ToString("0.00")
            ' Code 0 has no scaling, so all three boxes show "Card?". Codes above 5 match no Case
            ' and leave the boxes unchanged.
            Case 0
                txtScaledRead.Text = "Card?"
                txtAnaHiAlarm.Text = "Card?"
                txtAnaLoAlarm.Text = "Card?"
        End Select

        Select Case ch
            Case 1
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 32)
            Case 2
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 33)
            Case 3
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 34)
            Case 4
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 35)
        End Select
        ' The filter is stored as a byte and shown as a fraction of 255. For example, a stored 128
        ' displays as 0.502.
        txtAnaFilter.Text = CDbl(rv / 255).ToString("0.000")


        ' Persistence is read from offset 15 whatever the channel, unlike the per-channel values
        ' above.
        rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 15)
        txtAnaPersistence.Text = rv

        rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 26)
        ' Each of the four masks is cached so that the Validated handlers can change one channel's
        ' bits with setBit and resend the whole mask without reading it again.
        chkAnaHiDigHi = CUShort(rv)

        ' Each channel owns a group of four bit positions, and outputs 1 and 2 use bit numbers 1 +
        ' 4(ch - 1) and 2 + 4(ch - 1). For example, channel 3 uses bits 9 and 10. Offset 26 holds
        ' the high-alarm-drives-output-high mask, 27 high-alarm-drives-output-low, 28
        ' low-alarm-drives-output-high and 29 low-alarm-drives-output-low.
        rbAnaHiD1Hi.Checked = isbit(CByte(1 + 4 * (ch - 1)), rv, False)
        rbAnaHiD2Hi.Checked = isbit(CByte(2 + 4 * (ch - 1)), rv, False)


        rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 27)
        chkAnaHiDigLo = CUShort(rv)

        rbAnaHiD1Lo.Checked = isbit(CByte(1 + 4 * (ch - 1)), rv, False)
        rbAnaHiD2Lo.Checked = isbit(CByte(2 + 4 * (ch - 1)), rv, False)

        rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 28)
        chkAnaLoDigHi = CUShort(rv)

        rbAnaLoD1Hi.Checked = isbit(CByte(1 + 4 * (ch - 1)), rv, False)
        rbAnaLoD2Hi.Checked = isbit(CByte(2 + 4 * (ch - 1)), rv, False)


        rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 29)
        chkAnaLoDigLo = CUShort(rv)

        rbAnaLoD1Lo.Checked = isbit(CByte(1 + 4 * (ch - 1)), rv, False)
        rbAnaLoD2Lo.Checked = isbit(CByte(2 + 4 * (ch - 1)), rv, False)

        ' When an output is driven neither high nor low by this alarm, the None option is checked
        ' so that the group still shows a choice.
        If rbAnaHiD1Hi.Checked = True Or rbAnaHiD1Lo.Checked = True Then

        Else
            rbAnaHiD1None.Checked = True
        End If

        If rbAnaLoD1Hi.Checked = True Or rbAnaLoD1Lo.Checked Then

        Else
            rbAnaLoD1None.Checked = True
        End If

        If rbAnaHiD2Hi.Checked = True Or rbAnaHiD2Lo.Checked = True Then

        Else
            rbAnaHiD2None.Checked = True
        End If

        If rbAnaLoD2Hi.Checked = True Or rbAnaLoD2Lo.Checked = True Then

        Else
            rbAnaLoD2None.Checked = True
        End If
        ' Cleared only after every control is filled, so no handler can send a half-loaded value.
        bLoading = False
    End Sub

    Private Function validateAnalogChannelValues() As Boolean
        If bLoading = True Then

        End If


    End Function
    Private Function validateSubmitDigitalValues() As Boolean

    End Function

    ' Analog Signals
    Private Sub nmAnaChan_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmAnaChan.ValueChanged
        ' chNum must be set before populateAnalog runs because every edit handler picks its device
        ' offset from chNum. The change to the up-down value itself raises no send.
        bLoading = True
        chNum = Convert.ToInt32(nmAnaChan.Value)
        populateAnalog(chNum)
        bLoading = False
    End Sub


    '---------------------------------------------------------------------------------------------------
    Private Sub txtAnaPersistence_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaPersistence.LostFocus
        ' Acts only on an edited (yellow) box. On success the box turns white, so losing focus
        ' again without a new edit sends nothing.
        If bLoading = False Then
            If txtAnaPersistence.BackColor = Color.Yellow Then
                If IsNumeric(txtAnaPersistence.Text) = True Then
                    ' Accepts 1 to 65535. Zero or a negative value fails here, and text such as
                    ' "70000" passes IsNumeric but fails the UShort parse, so both are rejected.
                    If Val(txtAnaPersistence.Text) > 0 Then
                        Dim str_Un As String = txtAnaPersistence.Text.Trim
                        Dim parmVal As Object
                        ' The parse writes into the shared field parameter, and only its success
                        ' or failure is used here. The value actually sent is CInt of the text.
                        If UShort.TryParse(str_Un, parameter) Then

                            parmVal = CInt(txtAnaPersistence.Text)

                            device.icp.icpCommands.parameterConvertAndSend(200, 15, parmVal)

                            errProvider.SetError(txtAnaPersistence, "")
                            txtAnaPersistence.BackColor = Color.White
                            ' Marks the configuration as changed. The alarm and filter handlers
                            ' below do not set this flag.
                            configTool.bHasMadeICPChanges = True
                        Else
                            errProvider.SetError(txtAnaPersistence, "Valid values are 1 - " & UShort.MaxValue)
                            txtAnaPersistence.BackColor = Color.Red
                            ' After a rejected entry the box is reset to 60 and left red, not
                            ' yellow, so this handler sends nothing until the box is yellow again.
                            txtAnaPersistence.Text = 60
                        End If
                    Else
                        errProvider.SetError(txtAnaPersistence, "Valid values are 1 - " & UShort.MaxValue)
                        txtAnaPersistence.BackColor = Color.Red
                        txtAnaPersistence.Text = 60
                    End If
                Else
                    errProvider.SetError(txtAnaPersistence, "Valid values are 1 - " & UShort.MaxValue)
                    txtAnaPersistence.BackColor = Color.Red
                    txtAnaPersistence.Text = 60
                End If
            End If
        End If
    End Sub
    '---------------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------------
    Private Sub txtAnaLoAlarm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaLoAlarm.LostFocus
        ' Converts the low-alarm value from display units back to a raw count by inverting the
        ' populateAnalog scaling: count = (value - min) / span * 1023.
        If bLoading = False Then
            Dim parmVal As Object

            If txtAnaLoAlarm.BackColor = Color.Yellow Then
                If IsNumeric(txtAnaLoAlarm.Text) Then
                    Dim chkVal As Double = txtAnaLoAlarm.Text
                    ' The formula is chosen from the combo's current index, not from the card code
                    ' stored on the device, so changing the combo changes how the next entry is
                    ' converted.
                    rv = cmbVoltageCard.SelectedIndex
                    Select Case rv
                        Case 3
                            parmVal = ((Val(txtAnaLoAlarm.Text) - (-100)) / (200)) * 1023
                        Case 1
                            parmVal = ((Val(txtAnaLoAlarm.Text) - (-100)) / (200)) * 1023
                        Case 2
                            ' For example, with card 2 an entry of 5 gives (5 + 10) / 20 * 1023 =
                            ' 767.25, which CInt below rounds to 767.
                            parmVal = ((Val(txtAnaLoAlarm.Text) - (-10)) / (20)) * 1023
                        Case 4
                            parmVal = ((Val(txtAnaLoAlarm.Text) - (-250)) / (500)) * 1023
                        Case 5
                            parmVal = ((Val(txtAnaLoAlarm.Text) - (-25)) / (50)) * 1023
                        ' With no card selected (index 0 or -1) the low alarm falls back to a
                        ' count of 0, the bottom of the range.
                        Case Else
                            parmVal = 0
                    End Select

                    ' Clamping keeps the count within 10 bits, so an entry beyond the card's range
                    ' is sent as the nearest end instead.
                    If parmVal > 1023 Then
                        parmVal = 1023
                    End If

                    If parmVal < 0 Then
                        parmVal = 0
                    End If

                    ' CInt rounds to the nearest integer, and exact halves go to the even
                    ' neighbour.
                    parmVal = CInt(parmVal)

                    ' Sends to the low-alarm offset of the channel chosen when populateAnalog last
                    ' ran: 6, 8, 10 or 12.
                    Select Case chNum
                        Case 1
                            device.icp.icpCommands.parameterConvertAndSend(200, 6, parmVal)
                        Case 2
                            device.icp.icpCommands.parameterConvertAndSend(200, 8, parmVal)
                        Case 3
                            device.icp.icpCommands.parameterConvertAndSend(200, 10, parmVal)
                        Case 4
                            device.icp.icpCommands.parameterConvertAndSend(200, 12, parmVal)
                    End Select

                    errProvider.SetError(txtAnaLoAlarm, "")
                    txtAnaLoAlarm.BackColor = Color.White
                Else
                    ' A non-numeric entry is replaced by 0 and flagged red, and nothing is sent to
                    ' the device.
                    txtAnaLoAlarm.Text = 0
                    errProvider.SetError(txtAnaLoAlarm, "Must be numeric")
                    txtAnaLoAlarm.BackColor = Color.Red
                End If
            End If
        End If
    End Sub

    '---------------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------------
    Private Sub txtAnaHi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaHiAlarm.LostFocus
        ' Mirrors the low-alarm handler but writes the high-alarm offsets 7, 9, 11 and 13.
        If bLoading = False Then
            Dim parmVal As Object

            If txtAnaHiAlarm.BackColor = Color.Yellow Then
                If IsNumeric(txtAnaHiAlarm.Text) Then
                    Dim chkVal As Double = txtAnaHiAlarm.Text
                    rv = cmbVoltageCard.SelectedIndex
                    Select Case rv
                        Case 3
                            parmVal = ((Val(txtAnaHiAlarm.Text) - (-100)) / (200)) * 1023
                        Case 1
                            parmVal = ((Val(txtAnaHiAlarm.Text) - (-100)) / (200)) * 1023
                        Case 2
                            parmVal = ((Val(txtAnaHiAlarm.Text) - (-10)) / (20)) * 1023
                        Case 4
                            parmVal = ((Val(txtAnaHiAlarm.Text) - (-250)) / (500)) * 1023
                        Case 5
                            parmVal = ((Val(txtAnaHiAlarm.Text) - (-25)) / (50)) * 1023
                        ' With no card selected the high alarm falls back to 1023, the top of the
                        ' range, the opposite end from the low-alarm fallback.
                        Case Else
                            parmVal = 1023
                    End Select

                    If parmVal > 1023 Then
                        parmVal = 1023
                    End If

                    If parmVal < 0 Then
                        parmVal = 0
                    End If

                    ' The clamped count is rounded here exactly as for the low alarm.
                    parmVal = CInt(parmVal)

                    Select Case chNum
                        Case 1
                            device.icp.icpCommands.parameterConvertAndSend(200, 7, parmVal)
                        Case 2
                            device.icp.icpCommands.parameterConvertAndSend(200, 9, parmVal)
                        Case 3
                            device.icp.icpCommands.parameterConvertAndSend(200, 11, parmVal)
                        Case 4
                            device.icp.icpCommands.parameterConvertAndSend(200, 13, parmVal)
                    End Select

                    errProvider.SetError(txtAnaHiAlarm, "")
                    txtAnaHiAlarm.BackColor = Color.White
                Else
                    txtAnaHiAlarm.Text = 0
                    errProvider.SetError(txtAnaHiAlarm, "Must be numeric")
                    txtAnaHiAlarm.BackColor = Color.Red
                End If
            End If
        End If


    End Sub
    '---------------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------------


    Private Function generateAnaDigParmater(ByRef chk As CheckBox, ByVal parameter As Object) As Object
        ' Treats parameter as four 4-bit groups, one per channel, with channel 1 in the lowest
        ' group. Only channel chNum's group is changed, and the groups are then packed back
        ' together.
        Dim byteArray(3) As Byte

        Dim i As Integer
        For i = 0 To byteArray.Length - 1
            ' Extracts group i. For example, &H4321 splits into 1, 2, 3 and 4 for i = 0 to 3.
            byteArray(i) = (parameter >> (i * 4)) And 15
        Next
        ' In this overload the bit number passed to setBit is the channel number itself, and the
        ' state comes from the check box.
        byteArray(chNum - 1) = setBit(CByte(chNum), chk.Checked, byteArray(chNum - 1), False)

        parameter = 0
        For i = 0 To byteArray.Length - 1
            ' Masking with &HF keeps each group to 4 bits, so a value returned by setBit cannot
            ' spill into the next channel's group when shifted back into place.
            parameter = parameter + (CInt(byteArray(i) And &HF) << (4 * i))
        Next

        Return parameter

    End Function

    ''' <summary>
    ''' Same nibble split and repack as the overload above, but the caller passes the bit number and
    ''' the state directly instead of a check box.
    ''' </summary>
    Private Function generateAnaDigParmater(ByVal digNumber As Byte, ByVal state As Boolean, ByVal parameter As Object) As Object

        Dim byteArray(3) As Byte

        Dim i As Integer
        For i = 0 To byteArray.Length - 1
            byteArray(i) = (CInt(parameter) >> (i * 4)) And 15
        Next
        byteArray(chNum - 1) = setBit(digNumber, state, byteArray(chNum - 1), False)

        parameter = 0
        For i = 0 To byteArray.Length - 1
            parameter = parameter + (CInt(byteArray(i) And &HF) << (4 * i))
        Next

        Return parameter


    End Function


    ''' <summary>
    ''' Writes the output-1 choice for the low alarm into both low-alarm masks at once. Hi sets the
    ''' bit in mask 28 and clears it in 29, Lo does the reverse, and None clears both, because each
    ''' mask gets the Checked state of its own radio button.
    ''' </summary>
    Private Sub AnaLowDig1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAnaLoD1Hi.Validated, rbAnaLoD1Lo.Validated, rbAnaLoD1None.Validated
        If bLoading = False Then
            ' The table panel, not the radio button, carries the edited marker, so one validation
            ' covers all three options in the group.
            If tblLoDO1.BackColor = Color.Yellow Then
                ' Updates the cached mask in place, so the bits of other channels and outputs
                ' loaded by populateAnalog are kept when the whole mask is sent.
                chkAnaLoDigHi = setBit(CByte(1 + 4 * (chNum - 1)), rbAnaLoD1Hi.Checked, chkAnaLoDigHi, False)
                parameter = chkAnaLoDigHi
                ' Both masks are sent in turn so that the device never holds a bit that this form
                ' shows as cleared.
                device.icp.icpCommands.parameterConvertAndSend(200, 28, parameter)

                chkAnaLoDigLo = setBit(CByte(1 + 4 * (chNum - 1)), rbAnaLoD1Lo.Checked, chkAnaLoDigLo, False)
                parameter = chkAnaLoDigLo
                device.icp.icpCommands.parameterConvertAndSend(200, 29, parameter)

                ' Whitening the panel stops the other two radio buttons' Validated events from
                ' sending the same masks again.
                tblLoDO1.BackColor = Color.White

            End If
        End If

    End Sub
    ''' <summary>
    ''' Same as the output-1 handler but uses bit 2 + 4(chNum - 1) for output 2 in masks 28 and 29.
    ''' </summary>
    Private Sub AnaLowDig2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAnaLoD2Hi.Validated, rbAnaLoD2Lo.Validated, rbAnaLoD2None.Validated
        If bLoading = False Then
            If tblLoDO2.BackColor = Color.Yellow Then
                chkAnaLoDigHi = setBit(CByte(2 + 4 * (chNum - 1)), rbAnaLoD2Hi.Checked, chkAnaLoDigHi, False)
                parameter = chkAnaLoDigHi
                device.icp.icpCommands.parameterConvertAndSend(200, 28, parameter)

                chkAnaLoDigLo = setBit(CByte(2 + 4 * (chNum - 1)), rbAnaLoD2Lo.Checked, chkAnaLoDigLo, False)
                parameter = chkAnaLoDigLo
                device.icp.icpCommands.parameterConvertAndSend(200, 29, parameter)

                tblLoDO2.BackColor = Color.White

            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the output-1 choice for the high alarm into masks 26 (drive high) and 27 (drive low),
    ''' using bit 1 + 4(chNum - 1).
    ''' </summary>
    Private Sub AnaHiDig1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAnaHiD1Hi.Validated, rbAnaHiD1Lo.Validated, rbAnaHiD1None.Validated
        If bLoading = False Then
            If tblHiDO1.BackColor = Color.Yellow Then
                chkAnaHiDigHi = setBit(CByte(1 + 4 * (chNum - 1)), rbAnaHiD1Hi.Checked, chkAnaHiDigHi, False)
                parameter = chkAnaHiDigHi
                device.icp.icpCommands.parameterConvertAndSend(200, 26, parameter)

                chkAnaHiDigLo = setBit(CByte(1 + 4 * (chNum - 1)), rbAnaHiD1Lo.Checked, chkAnaHiDigLo, False)
                parameter = chkAnaHiDigLo
                device.icp.icpCommands.parameterConvertAndSend(200, 27, parameter)

                tblHiDO1.BackColor = Color.White

            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the output-2 choice for the high alarm into masks 26 and 27, using bit 2 + 4(chNum -
    ''' 1).
    ''' </summary>
    Private Sub AnaHiDig2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAnaHiD2Hi.Validated, rbAnaHiD2Lo.Validated, rbAnaHiD2None.Validated
        If bLoading = False Then
            If tblHiDO2.BackColor = Color.Yellow Then

                chkAnaHiDigHi = setBit(CByte(2 + 4 * (chNum - 1)), rbAnaHiD2Hi.Checked, chkAnaHiDigHi, False)
                parameter = chkAnaHiDigHi
                device.icp.icpCommands.parameterConvertAndSend(200, 26, parameter)

                chkAnaHiDigLo = setBit(CByte(2 + 4 * (chNum - 1)), rbAnaHiD2Lo.Checked, chkAnaHiDigLo, False)
                parameter = chkAnaHiDigLo
                device.icp.icpCommands.parameterConvertAndSend(200, 27, parameter)

                tblHiDO2.BackColor = Color.White

            End If
        End If
    End Sub

    '---------------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------------
    Private Sub txtAnaFilter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaFilter.LostFocus
        ' Converts the 0 to 1 filter fraction back to the byte form that populateAnalog divides by
        ' 255.
        If bLoading = False Then
            If txtAnaFilter.BackColor = Color.Yellow Then
                If IsNumeric(txtAnaFilter.Text) Then
                    ' Both range checks must pass before the value is scaled, so the product stays
                    ' between 0 and 255 and CByte cannot overflow.
                    If Val(txtAnaFilter.Text) <= 1 Then
                        If Val(txtAnaFilter.Text) >= 0 Then
                            ' CByte rounds to the nearest integer, with halves going to the even
                            ' neighbour. For example, 0.5 * 255 = 127.5 is sent as 128, which
                            ' reads back as 0.502.
                            Dim parmVal As Object = CByte(Val(txtAnaFilter.Text) * 255)
                            ' The per-channel filter offsets are 32 to 35, the same ones
                            ' populateAnalog reads.
                            Select Case chNum
                                Case 1
                                    device.icp.icpCommands.parameterConvertAndSend(200, 32, parmVal)
                                Case 2
                                    device.icp.icpCommands.parameterConvertAndSend(200, 33, parmVal)
                                Case 3
                                    device.icp.icpCommands.parameterConvertAndSend(200, 34, parmVal)
                                Case 4
                                    device.icp.icpCommands.parameterConvertAndSend(200, 35, parmVal)
                            End Select
                            errProvider.SetError(txtAnaFilter, "")
                            txtAnaFilter.BackColor = Color.White
                        Else
                            ' Unlike the persistence and alarm boxes, a rejected filter entry
                            ' keeps its text and is only marked red with an error.
                            txtAnaFilter.BackColor = Color.Red
                            errProvider.SetError(txtAnaFilter, "Must be a value 0 to 1")
                        End If
                    Else
                        txtAnaFilter.BackColor = Color.Red
                        errProvider.SetError(txtAnaFilter, "Must be a value 0 to 1")
                    End If
                Else
                    txtAnaFilter.BackColor = Color.Red
                    errProvider.SetError(txtAnaFilter, "Must be a value 0 to 1")
                End If
            End If
        End If

    End Sub
    '---------------------------------------------------------------------------------------------------

End Class
