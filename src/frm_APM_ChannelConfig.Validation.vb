' Validates the channel-configuration text boxes, copies accepted entries into the form's fields,
' and turns form edits into the flag bytes and device calls that store the configuration.
' validateTextBox checks one box against its neighbours and converts engineering alarm and
' deadband values to raw units using a gain and offset it recomputes from the range boxes. The
' checkbox and radio handlers rewrite bits of Flags or accFlags, or load range defaults, and then
' call populate(). The save functions send the validated fields to device.apm, so validation must
' run before saving. Toggling lblHasChanged.Enabled is the change signal that turns on cmdSave.
' Option Compare Text makes "=" and Select Case string tests case-insensitive; String.Contains
' stays case-sensitive.
Option Compare Text

Partial Public Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the box's text is acceptable and False otherwise, storing parsed values in
    ''' the matching fields as it goes. With bDoColors False, failing boxes are reset to white
    ''' instead of red, except where a branch sets red unconditionally. strErrorText holds the
    ''' message of the last failed check.
    ''' </summary>
    Private Function validateTextBox(ByRef sender As Object, Optional bDoColors As Boolean = True) As Boolean
        Dim p As TextBox, bValid As Boolean = True, bIsDirty = False
        ' A sender that is not a TextBox skips everything, and the function returns its default
        ' value, False.
        If TypeOf sender Is TextBox Then
            p = sender
            'are we editing?
            lblHasChanged.Enabled = True

            ' Any other box with non-numeric text drops to the final Else and is rejected as "Must
            ' be numeric". The units and filter boxes are excluded here and are handled in their
            ' own branches below.
            If IsNumeric(p.Text) AndAlso Not p Is txtEngineeringUnits AndAlso Not p Is txtFilter Then
                strErrorText = ""
                p.BackColor = Color.White
                'validate based on min/max
                If p Is txtEngUnitsMax Or p Is txtEngUnitsMin Then
                    ' These -1 defaults do not survive parsing: Double.TryParse sets its output to
                    ' 0 when the text cannot be parsed.
                    Dim Max As Double = -1, _
                    Min As Double = -1, _
                    AlarmH As Double = -1, _
                    AlarmL As Double = -1, _
                    DBL As Double = -1, _
                    DBH As Double = -1

                    Double.TryParse(txtEngUnitsMin.Text, Min)
                    Double.TryParse(txtEngUnitsMax.Text, Max)
                    ' With transmission off, the alarm is forced to 1% of the span inside the
                    ' range and its deadband to zero. Example: Min 0, Max 100 gives a low alarm of
                    ' 1 and a high alarm of 99.
                    If chkTransmitLoAlarm.Checked = False Then
                        strLoAlarm = Min + (Max - Min) * 0.01
                        txtAlarmLo.Text = strLoAlarm
                        strLoDeadband = 0
                    End If
                    If chkTransmitHiAlarm.Checked = False Then
                        strHiAlarm = Max - (Max - Min) * 0.01
                        strHiDeadband = 0
                        txtAlarmHi.Text = strHiAlarm
                    End If

                    Double.TryParse(txtDeadbandLo.Text, DBL)
                    Double.TryParse(txtDeadBandHi.Text, DBH)
                    Double.TryParse(txtAlarmLo.Text, AlarmL)
                    Double.TryParse(txtAlarmHi.Text, AlarmH)

                    ' Only the edited side is checked. Example: Min 0, AlarmL 1, DBL 2 fails
                    ' because 0 > 1 - 2. The Max > Min rule is reached only when the side check
                    ' passes.
                    If p Is txtEngUnitsMin AndAlso Min > AlarmL - DBL Then
                        strErrorText = "Engineering units cannot be exceeded by Deadband and Alarm magnitude"
                        If bDoColors Then txtEngUnitsMin.BackColor = Color.Red
                        bValid = False
                    ElseIf p Is txtEngUnitsMax AndAlso Max < AlarmH + DBH Then
                        strErrorText = "Engineering units cannot be exceeded by Deadband and Alarm magnitude"
                        If bDoColors Then txtEngUnitsMax.BackColor = Color.Red
                        bValid = False
                    ElseIf Max <= Min Then
                        strErrorText = "Maxmimum must be more than Minimum"
                        If bDoColors Then txtEngUnitsMin.BackColor = Color.Red
                        If bDoColors Then txtEngUnitsMax.BackColor = Color.Red
                        bValid = False
                    Else
                        If bDoColors Then txtEngUnitsMin.BackColor = Color.Lime
                        If bDoColors Then txtEngUnitsMax.BackColor = Color.Lime
                    End If
                    'reset he dependent variables
                    If p Is txtEngUnitsMax Then
                        dEngUnitsHi = Max
                        strEngMax = Max
                        bIsDirty = True
                    End If
                    If p Is txtEngUnitsMin Then
                        dEngUnitsLo = Min
                        strEngMin = Min
                        bIsDirty = True
                    End If
                ElseIf p Is txtRawHi Or p Is txtRawLo Then
                    Dim RLo As Double = -1, RHi As Double = -1
                    Double.TryParse(txtRawLo.Text, RLo)
                    Double.TryParse(txtRawHi.Text, RHi)

                    ' Checks run in order: raw low below raw high, then low at or above
                    ' RawLowLimit, then high at or below RawHiLimit. Only the first failure is
                    ' reported, with the other box shown in Wheat.
                    If RLo >= RHi Then
                        strErrorText = "Minimum must be less than Maxmimum"
                        If bDoColors Then txtRawHi.BackColor = Color.Red
                        If bDoColors Then txtRawLo.BackColor = Color.Red
                        bValid = False
                    ElseIf RLo < RawLowLimit Then
                        strErrorText = "Value must be " & RawLowLimit & " or higher"
                        If bDoColors Then txtRawLo.BackColor = Color.Red
                        If bDoColors Then txtRawHi.BackColor = Color.Wheat
                        bValid = False
                    ElseIf RHi > RawHiLimit Then
                        strErrorText = "Value must be " & RawHiLimit & " or lower"
                        If bDoColors Then txtRawLo.BackColor = Color.Wheat
                        If bDoColors Then txtRawHi.BackColor = Color.Red
                        bValid = False
                    Else
                        If bDoColors Then txtRawHi.BackColor = Color.Lime
                        If bDoColors Then txtRawLo.BackColor = Color.Lime
                    End If

                    If p Is txtRawHi Then
                        strVoltsMax = RHi
                        dVoltsHi = RHi
                        bIsDirty = True
                    End If
                    If p Is txtRawLo Then
                        strVoltsMin = RLo
                        dVoltsLo = RLo
                        bIsDirty = True
                    End If
                ElseIf p Is txtFilter Then
                    Dim dFilterGain As Double = -1
                    dFilterGain = device.apm.getFilter(p.Text).filterGain
                    ' The gain returned for the filter name must lie between 0 and 1. The stored
                    ' description is then looked up again by that gain rather than by the typed
                    ' text.
                    If dFilterGain >= 0 AndAlso dFilterGain <= 1 Then
                        If bDoColors Then p.BackColor = Color.Lime
                        Me.dFilterGain = dFilterGain
                        strResponseFilter = device.apm.getFilter(dFilterGain).description
                    Else
                        bValid = False
                        If bDoColors Then p.BackColor = Color.Red
                    End If
                ElseIf p Is txtAlarmHi Or p Is txtAlarmLo Or p Is txtDeadBandHi Or p Is txtDeadbandLo Then
                    Dim Min As Double = -1, Max As Double = -1, DBL As Double = -1, DBH As Double = -1, AlarmH As Double = -1, AlarmL As Double = -1, _
                    RMin As Double = -1, RMax As Double = -1
                    Double.TryParse(txtEngUnitsMin.Text, Min)
                    Double.TryParse(txtEngUnitsMax.Text, Max)
                    Double.TryParse(txtDeadbandLo.Text, DBL)
                    Double.TryParse(txtDeadBandHi.Text, DBH)
                    Double.TryParse(txtAlarmLo.Text, AlarmL)
                    Double.TryParse(txtAlarmHi.Text, AlarmH)

                    Double.TryParse(txtRawLo.Text, RMin)
                    Double.TryParse(txtRawHi.Text, RMax)
                    With Me
                        ' Gain and offset are recomputed from the current boxes on every alarm or
                        ' deadband edit. Example: eng 0..100, raw 0..5, highGainFactorScaling 1
                        ' gives gain 20 and offset 100 - 20*5 = 0. A zero raw span would make the
                        ' division produce infinity or NaN.
                        .dChannelGain = (Max - Min) / (RMax - RMin) * highGainFactorScaling
                        .dChannelOffset = Max - (.dChannelGain * RMax / highGainFactorScaling)
                    End With
                    ' The high alarm must exceed the low alarm by more than the larger of the two
                    ' deadbands. Example: AlarmL 10, DBL 2, DBH 5 means AlarmH must be above 15.
                    If (p Is txtAlarmLo Or p Is txtDeadbandLo Or p Is txtAlarmHi Or p Is txtDeadBandHi) AndAlso _
                        (AlarmH <= AlarmL + DBL Or AlarmH <= AlarmL + DBH) Then
                        strErrorText = "Hi and low alarm should be more than a dead band apart"
                        If bDoColors Then txtAlarmLo.BackColor = Color.Red
                        If bDoColors Then txtAlarmHi.BackColor = Color.Red
                        bValid = False
                    ElseIf (p Is txtAlarmLo Or p Is txtAlarmHi) AndAlso AlarmH <= AlarmL Then
                        strErrorText = "Maxmimum must be more than minimum"
                        If bDoColors Then txtAlarmLo.BackColor = Color.Red
                        If bDoColors Then txtAlarmHi.BackColor = Color.Red
                        bValid = False
                    ElseIf p Is txtAlarmLo Or p Is txtAlarmHi Then
                        If bDoColors Then txtAlarmHi.BackColor = Color.Lime
                    ElseIf (p Is txtDeadbandLo Or p Is txtDeadBandHi) AndAlso (DBH < 0 Or DBL < 0) Then
                        strErrorText = "Must be zero or higher"
                        If bDoColors Then p.BackColor = Color.Red
                        bValid = False
                        'do we not need to have this validation built in?
                    ElseIf p Is txtDeadbandLo AndAlso (device.unitType.Contains("CP") Or device.unitType.Contains("RM40")) AndAlso Not bIsHighGain AndAlso (DBL * 2) / dChannelGain / highGainFactorConfig > 10 Then
                        strErrorText = "Dead band cannot be more than 2.5%FS"
                        If bDoColors Then p.BackColor = Color.Red
                        bValid = False
                    ElseIf p Is txtDeadBandHi AndAlso (device.unitType.Contains("CP") Or device.unitType.Contains("RM40")) AndAlso Not bIsHighGain AndAlso (DBH * 2) / dChannelGain / highGainFactorConfig > 10 Then
                        strErrorText = "Dead band cannot be more than 2.5%FS"
                        If bDoColors Then p.BackColor = Color.Red
                        bValid = False
                    ElseIf p Is txtDeadbandLo Or p Is txtDeadBandHi Then
                        If bDoColors Then p.BackColor = Color.Lime

                    End If
                    ' The deadband is stored doubled and in raw units. Example: DBH 1 with gain 20
                    ' gives dDBHi 0.1.
                    If p Is txtDeadBandHi Then
                        dDBHi = (DBH * 2) / dChannelGain
                        strHiDeadband = DBH
                        bIsDirty = True
                    ElseIf p Is txtDeadbandLo Then
                        dDBLo = (DBL * 2) / dChannelGain
                        strLoDeadband = DBL
                        bIsDirty = True
                    ElseIf p Is txtAlarmHi Then
                        ' Converts the engineering alarm to a raw value by inverting offset +
                        ' gain*raw. Example: AlarmH 50, offset 0, gain 20 gives 2.5.
                        dAlarmHi = (AlarmH - dChannelOffset) / dChannelGain
                        strHiAlarm = AlarmH
                        bIsDirty = True
                    ElseIf p Is txtAlarmLo Then
                        dAlarmLo = (AlarmL - dChannelOffset) / dChannelGain
                        strLoAlarm = AlarmL
                        bIsDirty = True
                    End If
                ElseIf p Is txtAlarmRepeat Then
                    Dim AlarmRepeat As Int32 = -1
                    ' Int32.TryParse rejects decimal text such as "60.5" and leaves 0, which then
                    ' fails the 60..65535 range.
                    Int32.TryParse(p.Text, AlarmRepeat)
                    If AlarmRepeat >= 60 AndAlso AlarmRepeat <= UShort.MaxValue Then
                        If bDoColors Then p.BackColor = Color.Lime
                    Else
                        strErrorText = "Valid values are 60-65535"
                        If bDoColors Then p.BackColor = Color.Red
                        bValid = False
                    End If
                    ' The repeat value is stored even when out of range.
                    strAlarmRepeat = AlarmRepeat
                    bIsDirty = True
                ElseIf p Is txtPersistence Or p Is txtAccAlmRepeat Then
                    Dim persist As Int32 = -1
                    Int32.TryParse(p.Text, persist)
                    ' The persistence box and the accumulator alarm repeat box share the 1..65535
                    ' rule. The parsed value goes to whichever field matches the box.
                    If persist > 0 AndAlso persist <= UShort.MaxValue Then
                        If bDoColors Then p.BackColor = Color.Lime
                    Else
                        strErrorText = "Valid values are integers 1-65535"
                        p.BackColor = Color.Red
                        bValid = False
                    End If
                    If p Is txtPersistence Then
                        strPersistence = persist
                        bIsDirty = True
                    End If
                    If p Is txtAccAlmRepeat Then
                        strAccAlarmRepeat = persist
                        bIsDirty = True
                    End If

                ElseIf p Is txtAccValue Or p Is txtAccAlarmValue Or p Is txtAccResetValue Then
                    Dim v As Int32 = -1
                    Int32.TryParse(p.Text, v)
                    ' Accumulator values must lie in 0..999999. Only an accepted value raises the
                    ' accumulator change flag, which in turn enables saving.
                    If v >= 0 AndAlso v <= 999999 Then
                        If bDoColors Then p.BackColor = Color.Lime
                        lblAccHasChanged.Enabled = True
                    Else
                        strErrorText = "Valid values are integers 0-999999"
                        If bDoColors Then p.BackColor = Color.Red
                        bValid = False
                    End If
                    If p Is txtAccValue Then
                        strAccValue = v
                        bIsDirty = True
                    End If
                    If p Is txtAccAlarmValue Then
                        strAccAlarmValue = v
                        bIsDirty = True
                    End If
                    If p Is txtAccResetValue Then
                        strAccResetValue = v
                        bIsDirty = True
                    End If

                ElseIf p Is txtDebounce Then
                    'devices which do not allow 0.25 times
                    Dim strdebounce As String = "", debounce As Int32
                    ' Without fractional entry the text is an integer, defaulting to 1 when blank,
                    ' though unparsable text leaves 0. It is scaled by nDebounce_Multiplier into
                    ' nDebounceTime.
                    If Not bDebounce_Allow_FLP_entry Then
                        debounce = 1
                        Int32.TryParse(p.Text, debounce)
                        nDebounceTime = debounce * nDebounce_Multiplier
                        strdebounce = debounce.ToString
                    Else
                        Dim d As Double = 1
                        Double.TryParse(p.Text, d)
                        ' Rounds to the nearest quarter. Example: 1.3 gives CInt(5.2) = 5, then
                        ' 1.25. CInt rounds halves to even, so 0.125 becomes 0.
                        d = CInt(d * 4.0) * 1.0 / 4
                        nDebounceTime = CInt(d * nDebounce_Multiplier)
                        strdebounce = d.ToString
                    End If
                    ' After scaling, the debounce time must fit in 0..65535 whatever the channel
                    ' number.
                    If (ch > 3) AndAlso nDebounceTime >= 0 AndAlso (nDebounceTime <= UInt16.MaxValue) Then
                        If bDoColors Then p.BackColor = Color.Lime
                    ElseIf nDebounceTime >= 0 AndAlso nDebounceTime <= UInt16.MaxValue Then
                        If bDoColors Then p.BackColor = Color.Lime
                    Else
                        If bDoColors Then p.BackColor = Color.Red
                        bValid = False
                        If bDebounce_Allow_FLP_entry Then
                            ' Reports the largest fractional entry that still fits in 16 bits.
                            ' Example: multiplier 4 gives 65536/4 - 0.25 = 16383.75.
                            Dim max As Double = (UInt16.MaxValue + 1) * 1.0 / (nDebounce_Multiplier) - 1.0 / 4.0
                            strErrorText = "Valid values are 0.0 to " & max.ToString
                        ElseIf nDebounce_Multiplier > 1 Then
                            ' Integer division gives the largest whole entry. Example: multiplier
                            ' 4 gives 65535 \ 4 = 16383.
                            Dim max As Int32 = UInt16.MaxValue \ nDebounce_Multiplier
                            strErrorText = "Valid values are integers >0-" & max.ToString
                        ElseIf nDebounce_Multiplier = 1 Then
                            strErrorText = "Valid values are integers >0-65535"
                        End If

                    End If
                    ' Unlike the other branches, the debounce string is kept only when the entry
                    ' is valid.
                    If bValid Then
                        strDebounceFilter = strdebounce
                        bIsDirty = True
                    End If
                End If
                If bIsDirty Then
                    lblHasChanged.Enabled = False
                    lblHasChanged.Enabled = True
                End If

            ElseIf p Is txtFilter Then
                ' The filter box is never coloured red here. Its gain is simply looked up from the
                ' current text.
                dFilterGain = device.apm.getFilter(txtFilter.Text).filterGain

            ElseIf p Is txtEngineeringUnits Then
                ' The units box accepts any non-blank text.
                If p.Text.Trim.Length = 0 Then
                    bValid = False
                End If
            Else
                p.BackColor = Color.Red
                strErrorText = "Must be numeric"
                bValid = False
            End If
            ' This closing block sets the edited box's colour last, overriding any colour chosen
            ' in the branches above.
            If Not bValid Then
                'add a red color
                If bDoColors Then
                    p.BackColor = Color.Red
                Else
                    p.BackColor = Color.White
                End If
                Return False
            ElseIf bDoColors Then
                p.BackColor = Color.Lime
            Else
                p.BackColor = Color.White
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Revalidates every field first, then shows the repeat options only for alarms being
    ''' transmitted. It then updates the Flags bits for the clicked checkbox and repopulates the
    ''' controls.
    ''' </summary>
    Private Sub chkTransmitAlarm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        validateAllFields(False, False)
        With Me
            .chkRptLoAlarm.Visible = chkTransmitLoAlarm.Checked
            .chkRptHiAlarm.Visible = chkTransmitHiAlarm.Checked
            ' The repeat value box is shown when either repeat checkbox is checked, even if that
            ' checkbox is itself hidden.
            .lblAlarmRepeat.Visible = chkRptHiAlarm.Checked Or chkRptLoAlarm.Checked
            .txtAlarmRepeat.Visible = chkRptHiAlarm.Checked Or chkRptLoAlarm.Checked
            Dim c As CheckBox = sender
            Select Case c.Name
                Case chkTransmitLoAlarm.Name
                    ' &HF3 clears bits 0x04 and 0x08, so turning off low transmission also clears
                    ' the low repeat bit. Example: Flags &H0F with the box unchecked becomes &H03.
                    Me.Flags = Flags And &HF3
                    If c.Checked Then Flags = Flags Or &H4
                Case chkTransmitHiAlarm.Name
                    ' &HFC clears bits 0x01 and 0x02, so turning off high transmission also clears
                    ' the high repeat bit.
                    Flags = Flags And &HFC
                    If c.Checked Then Flags = Flags Or &H1
                Case chkRptLoAlarm.Name
                    Flags = Flags And &HF7
                    If c.Checked Then Flags = Flags Or &H8
                Case chkRptHiAlarm.Name
                    Flags = Flags And &HFD
                    If c.Checked Then Flags = Flags Or &H2
            End Select
            populate()
            lblHasChanged.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Makes the two reset checkboxes mutually exclusive and encodes them in the low two bits of
    ''' accFlags: high gives 3, low gives 2, neither gives 0.
    ''' </summary>
    Private Sub chkAccResetCh6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccResetLowCh6.CheckedChanged, chkAccResetHiCh6.CheckedChanged
        Dim chk As CheckBox = sender
        If chk.Checked Then
            If chk Is chkAccResetHiCh6 Then
                ' Unchecking the other box raises this handler again for it. That call only
                ' recomputes accFlags, because it is now unchecked.
                chkAccResetLowCh6.Checked = False
            End If
            If chk Is chkAccResetLowCh6 Then
                chkAccResetHiCh6.Checked = False
            End If
        End If
        accFlags = accFlags And &HFC
        If chkAccResetHiCh6.Checked Then
            accFlags = accFlags Or &H3
        End If
        If chkAccResetLowCh6.Checked Then
            accFlags = accFlags Or &H2
        End If
        lblHasChanged.Enabled = True
        lblAccHasChanged.Enabled = True
    End Sub

    ''' <summary>
    ''' Both radio buttons raise this event. Only the newly checked one acts, and only when its
    ''' choice differs from bIsHighGain. The matching defaults for range, raw limits, alarms and
    ''' deadbands are then loaded, with bit 0x20 of Flags cleared for low gain and set for high
    ''' gain.
    ''' </summary>
    Private Sub rbLoHIVolts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLoGain.CheckedChanged, rbHighGain.CheckedChanged
        Dim r As RadioButton = sender, bIsChanged As Boolean = False
        If r.Checked Then
            With Me
                Select Case ch
                    Case 0, 2, 3  'analog baro high gain is -5 to 5
                        If r Is rbLoGain And .bIsHighGain Then
                            'change min/max and voltage / mv variable
                            strRawUnits = "V"
                            If Not strEngUnits Is Nothing Then
                                ' Units are renamed only when they already mention volts or mV,
                                ' compared in upper case, so custom engineering units are kept.
                                If strEngUnits.ToUpper.Contains("VOLT") OrElse strEngUnits.ToUpper.Contains("MV") Then strEngUnits = "Volts"
                            End If
                            strEngMin = -5
                            strEngMax = 5
                            RawHiLimit = 5
                            RawLowLimit = -5
                            strVoltsMin = -5
                            strVoltsMax = 5
                            strLoAlarm = -4.9
                            strHiAlarm = 4.9
                            strLoDeadband = 0
                            strHiDeadband = 0
                            Flags = Flags And &HDF
                            bIsChanged = True
                        End If
                        If r Is rbHighGain And Not .bIsHighGain Then
                            'change min/max and voltage / mv variable
                            .strRawUnits = "mV"
                            If Not strEngUnits Is Nothing Then
                                If strEngUnits.ToUpper.Contains("VOLT") OrElse strEngUnits.ToUpper.Contains("MV") Then strEngUnits = "mV"
                            End If
                            strEngMin = -50
                            strEngMax = 50
                            strVoltsMin = -50
                            strVoltsMax = 50
                            RawHiLimit = 50
                            RawLowLimit = -50
                            strLoAlarm = -49
                            strHiAlarm = 49
                            strLoDeadband = 0
                            strHiDeadband = 0
                            Flags = (Flags And &HDF) Or &H20
                            bIsChanged = True
                        End If
                    Case 1
                        If r Is rbLoGain And .bIsHighGain Then
                            ' On channel 1 of "CP" or "RM40" units, low gain means ±100 V. The
                            ' radio captions are relabelled only on this path.
                            If device.unitType.Contains("CP") Or device.unitType.Contains("RM40") Then
                                rbHighGain.Text = "+/- 5 Volts"
                                rbLoGain.Text = "+/- 100 Volts"
                                strRawUnits = "V"
                                If Not strEngUnits Is Nothing Then
                                    If strEngUnits.ToUpper.Contains("VOLT") OrElse strEngUnits.ToUpper.Contains("MV") Then strEngUnits = "Volts"
                                End If
                                strEngMin = -100
                                strEngMax = 100
                                strVoltsMin = -100
                                strVoltsMax = 100
                                RawHiLimit = 100
                                RawLowLimit = -100
                                strLoAlarm = -99
                                strHiAlarm = 99
                                strLoDeadband = 0
                                strHiDeadband = 0
                                Flags = Flags And &HDF
                            Else               'change min/max and voltage / mv variable
                                strRawUnits = "V"
                                If Not strEngUnits Is Nothing Then
                                    If strEngUnits.ToUpper.Contains("VOLT") OrElse strEngUnits.ToUpper.Contains("MV") Then strEngUnits = "Volts"
                                End If
                                strEngMin = -5
                                strEngMax = 5
                                strVoltsMin = -5
                                strVoltsMax = 5
                                RawHiLimit = 5
                                RawLowLimit = -5
                                strLoAlarm = -4.9
                                strHiAlarm = 4.9
                                strLoDeadband = 0
                                strHiDeadband = 0
                                Flags = Flags And &HDF
                            End If
                            bIsChanged = True
                        End If
                        If r Is rbHighGain And Not .bIsHighGain Then
                            ' And binds tighter than Or, so this clears bit 0x20 and then sets it.
                            Flags = Flags And &HDF Or &H20
                            If device.unitType.Contains("CP") Or device.unitType.Contains("RM40") Then
                                strRawUnits = "V"
                                If Not strEngUnits Is Nothing Then
                                    If strEngUnits.ToUpper.Contains("VOLT") OrElse strEngUnits.ToUpper.Contains("MV") Then strEngUnits = "Volts"
                                End If
                                strEngMin = -5
                                strEngMax = 5
                                strVoltsMin = -5
                                strVoltsMax = 5
                                RawHiLimit = 5
                                RawLowLimit = -5
                                strLoAlarm = -4.9
                                strHiAlarm = 4.9
                                strLoDeadband = 0
                                strHiDeadband = 0
                            Else
                                'change min/max and voltage / mv variable
                                .strRawUnits = "mV"
                                If Not strEngUnits Is Nothing Then
                                    If strEngUnits.ToUpper.Contains("VOLT") OrElse strEngUnits.ToUpper.Contains("MV") Then strEngUnits = "mV"
                                End If
                                strEngMin = -50
                                strEngMax = 50
                                strVoltsMin = -50
                                strVoltsMax = 50
                                RawHiLimit = 50
                                RawLowLimit = -50
                                strLoAlarm = -49
                                strHiAlarm = 49
                                strLoDeadband = 0
                                strHiDeadband = 0
                            End If
                            bIsChanged = True
                        End If
                    ' Channels other than 0 to 3 ignore the gain selection.
                    Case Else
                        bIsChanged = False
                End Select
                If bIsChanged Then
                    .populate()
                    lblHasChanged.Enabled = True
                End If
            End With
        End If
    End Sub

    Private Sub ChangeAlarmValuesToDefault()

    End Sub
    ''' <summary>
    ''' For unit codes 23, 24 and 46, channels 0 to 5 toggle bit 0x10 in Flags and send the whole
    ''' byte. Higher channels report success without a device call. Other units send the boolean
    ''' directly. The channel is passed as ch + 1, as in every device call here.
    ''' </summary>
    Private Function setChannelOn(ByVal shouldbeOn As Boolean) As Boolean
        If device.BHUnitCode = 23 Or device.BHUnitCode = 24 Or device.BHUnitCode = 46 Then
            'aix case
            If ch <= 5 Then
                If shouldbeOn Then
                    Flags = Flags Or &H10
                    setChannelOn = device.apm.enableAPMchannel(ch + 1, Flags)
                Else
                    Flags = Flags And &HEF
                    setChannelOn = device.apm.enableAPMchannel(ch + 1, Flags)
                End If
            Else
                setChannelOn = True
            End If
        Else
            setChannelOn = device.apm.enableAPMchannel(ch + 1, shouldbeOn)
        End If
    End Function

    ''' <summary>
    ''' nDebounceTime is the already-scaled value computed during debounce validation.
    ''' </summary>
    Private Function saveDigitalChannelSetup() As Boolean
        lblText.Text = "Saving Digital Channel Configuration"
        'set values on the GCT
        saveDigitalChannelSetup = device.apm.saveChannelConfigDigital(ch + 1, CInt(Flags), nDebounceTime, strAlarmRepeat)
    End Function
    ''' <summary>
    ''' Sends the same arguments as saveDigitalChannelSetup; only the status text differs.
    ''' </summary>
    Private Function saveDigitalAccumulatorChannelSetup() As Boolean
        lblText.Text = "Saving Digital channel Accumulator Setup"
        'set values on the GCT
        saveDigitalAccumulatorChannelSetup = device.apm.saveChannelConfigDigital(ch + 1, CInt(Flags), nDebounceTime, strAlarmRepeat)
    End Function

    ''' <summary>
    ''' The alarm and deadband fields are raw values from validation that already include
    ''' highGainFactorScaling. Dividing by highGainFactorConfig gives the values sent. Example:
    ''' dAlarmHi 2.5 with a factor of 10 sends 0.25.
    ''' </summary>
    Private Function saveAnalogChannelSetup() As Boolean
        lblText.Text = "Saving Analog Channel Configuration ..."
        With Me
            Dim dDBHiTemp As Double, _
            dDBLoTemp As Double, _
            dAlarmHiTemp As Double, _
            dAlarmLoTemp As Double
            dDBHiTemp = .dDBHi / highGainFactorConfig
            dDBLoTemp = .dDBLo / highGainFactorConfig
            dAlarmHiTemp = .dAlarmHi / highGainFactorConfig
            dAlarmLoTemp = .dAlarmLo / highGainFactorConfig

            saveAnalogChannelSetup = device.apm.saveChannelConfigAnalog(ch + 1, .Flags, dAlarmLoTemp, dDBLoTemp, dAlarmHiTemp, dDBHiTemp, .strAlarmRepeat, .strPersistence, .dFilterGain)
        End With

    End Function

    Private Function saveAccSetup() As Boolean
        lblText.Text = "Saving Accumulator Setup ..."

        ' Types 1 and 3 send the full accumulator setup; type 2 sends only the value box's text.
        ' Any other type returns False without a device call.
        If nAcctype = 1 Then
            saveAccSetup = device.apm.saveAcc1Config(ch + 1, _
                                                    accFlags, _
                                                    strAccValue, _
                                                    strAccAlarmValue, _
                                                    strAccResetValue, _
                                                    strAccAlarmRepeat)
        ElseIf nAcctype = 2 Then
            ' CInt throws on non-numeric text, so this relies on the box having passed validation.
            saveAccSetup = device.apm.saveAcc2Config(CInt(txtAccValue.Text))
        ElseIf nAcctype = 3 Then
            saveAccSetup = device.apm.saveAcc1Config(ch + 1, _
                                                accFlags, _
                                                strAccValue, _
                                                strAccAlarmValue, _
                                                strAccResetValue, _
                                                strAccAlarmRepeat)


        End If

    End Function

    Private Function saveChannelScaling() As Boolean
        lblText.Text = "Saving Channel Scaling ..."
        With Me
            Dim hvi As Double, lvi As Double
            ' Raw limits are divided by highGainFactorScaling before sending; the engineering
            ' limits and units are sent as stored.
            hvi = .dVoltsHi / highGainFactorScaling
            lvi = .dVoltsLo / highGainFactorScaling
            saveChannelScaling = device.apm.saveChannelScaling(ch + 1, hvi, lvi, .dEngUnitsHi, .dEngUnitsLo, .strEngUnits)
        End With

    End Function
    ''' <summary>
    ''' Steps to the filter after the current one by name. It then takes that filter's gain, stores
    ''' the new description and shows it in the box.
    ''' </summary>
    Private Sub cmdChangeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeFilter.Click
        Dim filterName As String, nextFilter As String
        filterName = txtFilter.Text
        nextFilter = device.apm.getNextFilter(filterName).description
        dFilterGain = device.apm.getFilter(nextFilter).filterGain
        strResponseFilter = nextFilter
        txtFilter.Text = nextFilter
        lblHasChanged.Enabled = True
    End Sub

    Private Sub lblHasChanged_EnabledChanged(sender As Object, e As EventArgs) Handles lblHasChanged.EnabledChanged, lblAccHasChanged.EnabledChanged
        ' Combined with its own value, so this handler can enable cmdSave but never disables it.
        cmdSave.Enabled = cmdSave.Enabled Or lblHasChanged.Enabled Or lblAccHasChanged.Enabled
    End Sub

End Class
