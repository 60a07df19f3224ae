' Edits two device parameters at opcode 200: offset 1 packs a transmit hour in UTC in its low byte
' and a repeat interval in minutes in the bits above, and offset 2 packs four day values, one per
' byte. Load calls populate, which reads the stored parameter values and fills the controls while
' bLoading is set, so change handlers ignore those writes. User edits highlight fields, set
' bChanged and show the apply hint through suggestApply. Apply packs the fields back, sends both
' offsets, asks for fresh reports and repopulates. Option Compare Text makes string comparisons in
' this file, such as intervalType = "Min", ignore case.
Option Compare Text

Public Class frm_OrbTransmitTime

    Private rv As Object
    ''' <summary>
    ''' True while controls are being filled by code; every change and focus handler checks it so
    ''' that only user edits count. It starts True so events raised before populate finishes are
    ''' ignored.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' Set by the hour, interval and day text handlers and cleared after load and apply; cmdDone
    ''' only asks about discarding when it is set.
    ''' </summary>
    Private bChanged As Boolean = False

    ''' <summary>
    ''' Indexes 0 to 3 map to bytes 0 to 3 of the offset 2 value, lowest byte first.
    ''' </summary>
    Private daysBoxes(3) As System.Windows.Forms.TextBox

    Private Shared Function GetLocalZone() As System.TimeZone
        Dim tz As System.TimeZone
        tz = System.TimeZone.CurrentTimeZone
        Return tz
    End Function

    Private Sub frm_OrbTransmitTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        configTool.tmrMain.Enabled = False

        ' The array must be filled before populate, which writes each day byte into daysBoxes(i).
        daysBoxes(0) = Me.TextDay1
        daysBoxes(1) = Me.TextDay2
        daysBoxes(2) = Me.TextDay3
        daysBoxes(3) = Me.TextDay4

        Me.BackColor = Color.White

        Me.cmdApply.Enabled = True
        Me.cmdApply.Visible = True
        Me.cmdApply.Text = "Apply"

        Me.cmdDone.Visible = True
        Me.cmdDone.Enabled = True
        Me.cmdDone.Text = "Cancel"

        Me.lblText.Text = ""

        ' The flags are reset after populate so that the form opens with no pending change and no
        ' apply hint.
        Me.populate()
        bChanged = False
        Me.suggestApply = False

    End Sub

    ''' <summary>
    ''' True shows an error-provider hint on Apply, a label message and sets the global
    ''' configTool.bHasMadeICPChanges. False clears the hint and label but leaves the global flag as
    ''' it was.
    ''' </summary>
    Private WriteOnly Property suggestApply() As Boolean
        Set(ByVal value As Boolean)
            If value = True Then
                Me.suggester.SetError(Me.cmdApply, "You have to apply settings before" & vbCrLf & "they will take effect.")
                Me.lblText.Text = "You have made changes."

                configTool.bHasMadeICPChanges = True
            Else
                Me.suggester.SetError(Me.cmdApply, "")
                Me.lblText.Text = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Requests report parameters
    ''' </summary>
    Public Sub requestReportParameters()
        ' Sends requests for the same opcode and offset pairs that populate reads and Apply
        ' writes, plus a communications command with argument 16. Each result overwrites rv and
        ' none is used.
        rv = device.icp.ConfigurationStellar(200, 1)
        rv = device.icp.ConfigurationStellar(200, 2)
        rv = device.icp.CommunicationsCommandOrbcomm(16)
    End Sub

    ''' <summary>
    ''' Populates the daily and interval transmit times
    ''' </summary>
    Public Sub populate()
        Dim localTimeZone As System.TimeZone
        Dim tempDayValue() As Byte
        Dim tempHourValue As Byte
        Dim tempCalc As Integer
        Dim i As Integer

        bLoading = True

        ' Only unit code 26 is handled; for any other code the controls keep their current
        ' contents.
        Select Case device.BHUnitCode
            Case 26
                ReDim tempDayValue(3)

                localTimeZone = GetLocalZone()
                chkTimezone.Text = "Set time in " & localTimeZone.DaylightName
                DDL_TimeInterv.SelectedItem = "Min"

                ' Offset 1 layout: for example 2574 (0x0A0E) gives hour 14 from the low byte and
                ' an interval of 10 minutes from the bits above it.
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 1)

                ' If the stored text is not an integer, the interval shows "Unknown" and the hour
                ' falls back to 12.
                If Integer.TryParse(rv, tempCalc) Then
                    tempHourValue = tempCalc And &HFF
                    ' Clamping keeps the hour valid for the DateTime constructor below, which
                    ' would throw on 24 or more.
                    If tempHourValue > 23 Then tempHourValue = 23

                    If chkTimezone.Checked Then
                        ' The stored hour is treated as UTC and converted with today's date, so
                        ' the daylight offset in effect today decides the displayed hour.
                        nmMeasureHour.Value = localTimeZone.ToLocalTime(New DateTime(Now.Year, Now.Month, Now.Day, tempHourValue, 0, 0)).Hour
                    Else
                        nmMeasureHour.Value = tempHourValue
                    End If

                    ' The label always shows the stored UTC hour, whichever way the hour box is
                    ' shown.
                    lblUTCTransmitTime.Text = "(" & tempHourValue & ":00 UTC)"

                    ' A negative packed value stays negative after the arithmetic shift and lands
                    ' in the disabled branch below.
                    tempCalc = (tempCalc And &HFFFFFF00) >> 8

                    If tempCalc > 0 Then
                        txtTransmitInterval.Text = tempCalc
                        chkInterval.Checked = True
                    Else
                        txtTransmitInterval.Text = 0
                        chkInterval.Checked = False
                    End If
                Else
                    txtTransmitInterval.Text = "Unknown"
                    chkInterval.Checked = False
                    nmMeasureHour.Value = 12
                End If

                ' Offset 2 layout: for example 3841 (0x00000F01) fills the day boxes with 1, 15,
                ' 0, 0.
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 2)

                If Integer.TryParse(rv, tempCalc) Then
                    ' Days start as disabled and are re-enabled if any byte is non-zero. Setting
                    ' the checkbox raises its handler, which enables or disables the day boxes,
                    ' while bLoading keeps the apply hint off.
                    chkDaysEnable.Checked = False
                    chkTimezone.Enabled = False
                    nmMeasureHour.Enabled = False

                    For i = 0 To tempDayValue.Length - 1
                        tempDayValue(i) = (tempCalc >> (i * 8)) And &HFF

                        If tempDayValue(i) > 0 Then
                            chkDaysEnable.Checked = True
                            chkTimezone.Enabled = True
                            nmMeasureHour.Enabled = True
                        End If

                        daysBoxes(i).Text = tempDayValue(i)
                    Next
                Else
                    ' On a parse failure the boxes read 0, but the enable checkbox and hour box
                    ' keep their earlier state.
                    Me.TextDay1.Text = 0
                    Me.TextDay2.Text = 0
                    Me.TextDay3.Text = 0
                    Me.TextDay4.Text = 0
                End If
        End Select

        bLoading = False
    End Sub

    ''' <summary>
    ''' Sends offset 2 first and then offset 1, then refreshes from the device so the form shows
    ''' what was stored.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        Dim retry As Boolean = True
        Dim transmitValue As Object = 0
        Dim intervalType As Object
        Dim localTimeZone As System.TimeZone

        Me.lblText.ForeColor = Color.Black
        Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
        Me.lblText.Text = "Applying changes ..."

        ' Repainting now lets the "Applying" text appear before the sends run.
        Me.Refresh()

        localTimeZone = GetLocalZone()

        If bLoading = False Then
            If chkDaysEnable.Checked Then
                ' Packs the boxes lowest byte first: 1, 15, 0, 0 gives 1 + 15*256 = 3841, the
                ' reverse of the unpacking in populate. With each box held to 0 to 31 by its
                ' LostFocus handler, the sum stays inside Integer range.
                transmitValue = CInt(((CInt(TextDay1.Text)) * 1.0) + ((CInt(TextDay2.Text)) * 256.0) + (CInt(TextDay3.Text) * 65536.0) + (CInt(TextDay4.Text) * 16777216.0))
            Else
                transmitValue = 0
            End If

            For Each ctrl As Control In daysBoxes
                ctrl.BackColor = Color.White
            Next

            device.icp.icpCommands.parameterConvertAndSend(200, 2, transmitValue)
        End If


        If bLoading = False Then
            If chkInterval.Checked Then
                ' The interval is converted to minutes and moved above the hour byte by
                ' multiplying by 256. For example, 2 Hours gives 120*256 = 30720.
                intervalType = DDL_TimeInterv.SelectedItem

                If intervalType = "Min" Then
                    transmitValue = CInt(txtTransmitInterval.Text) * 256
                ElseIf intervalType = "Hours" Then
                    transmitValue = CInt(txtTransmitInterval.Text) * 60 * 256
                ElseIf intervalType = "Days" Then
                    transmitValue = CInt(txtTransmitInterval.Text) * 60 * 24 * 256
                End If
            Else
                transmitValue = 0
            End If

            txtTransmitInterval.BackColor = Color.White

            ' The hour fills the low byte, converted from local time to UTC when the time-zone box
            ' is checked. Adding hour 14 to 30720 gives 30734, which populate decodes back to 14
            ' and 120.
            If chkTimezone.Checked Then
                transmitValue = transmitValue + localTimeZone.ToUniversalTime(New DateTime(Now.Year, Now.Month, Now.Day, Convert.ToInt32(nmMeasureHour.Value), 0, 0)).Hour
            Else
                transmitValue = transmitValue + nmMeasureHour.Value
            End If

            nmMeasureHour.BackColor = Color.White

            device.icp.icpCommands.parameterConvertAndSend(200, 1, transmitValue)
        End If

        ' Repopulating after the report requests redraws the controls from the parameter values
        ' rather than from what was typed.
        configTool.bHasMadeICPChanges = True
        Me.suggestApply = False
        Me.requestReportParameters()
        Me.populate()
        bChanged = False
        Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
        Me.lblText.Text = "Changes applied"
    End Sub

    ''' <summary>
    ''' Closes at once unless a text or hour edit is pending, and then closes only on a Yes.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim rv As MsgBoxResult = MsgBoxResult.No

        If bChanged Then
            rv = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If rv = MsgBoxResult.Yes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnMOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMOD.Click
        ' Both buttons send a single over-the-air command at opcode 200 and differ only in the
        ' second argument (&H97 here, &H9C below). Neither changes any form state.
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, &H97, 1, 0, True)
    End Sub

    Private Sub btnHOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHOD.Click
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, &H9C, 1, 0, True)
    End Sub

    ''' <summary>
    ''' Enabling follows the checkbox even during loading; only the apply hint waits for bLoading to
    ''' clear.
    ''' </summary>
    Private Sub chkInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInterval.CheckedChanged
        If chkInterval.Checked = True Then
            Me.txtTransmitInterval.Enabled = True
        Else
            Me.txtTransmitInterval.Enabled = False
        End If

        If bLoading = False Then
            Me.suggestApply = True
        End If
    End Sub

    ''' <summary>
    ''' Day boxes, the time-zone box and the hour box are enabled together. Populate relies on this
    ''' handler to set their state when it sets the checkbox.
    ''' </summary>
    Private Sub chkDaysEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDaysEnable.CheckedChanged
        If Me.chkDaysEnable.Checked Then
            For Each ctrl As Control In daysBoxes
                ctrl.Enabled = True
            Next

            Me.chkTimezone.Enabled = True
            Me.nmMeasureHour.Enabled = True
        Else
            For Each ctrl As Control In daysBoxes
                ctrl.Enabled = False
            Next

            Me.chkTimezone.Enabled = False
            Me.nmMeasureHour.Enabled = False
        End If

        If bLoading = False Then
            Me.suggestApply = True
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the stored hour rather than converting the displayed one, so toggling only changes
    ''' how the stored hour is shown. Setting Value raises measureHour_ValueChanged, which
    ''' highlights the hour and sets bChanged.
    ''' </summary>
    Private Sub chkTimezone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTimezone.CheckedChanged
        Dim tempHourValue As Byte
        Dim tempCalc As Integer

        If bLoading = False Then
            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 1)

            If Integer.TryParse(rv, tempCalc) Then
                tempHourValue = tempCalc And &HFF
                If tempHourValue > 23 Then tempHourValue = 23

                If chkTimezone.Checked Then
                    nmMeasureHour.Value = System.TimeZone.CurrentTimeZone.ToLocalTime(New DateTime(Now.Year, Now.Month, Now.Day, tempHourValue, 0, 0)).Hour
                Else
                    nmMeasureHour.Value = tempHourValue
                End If
            Else
                nmMeasureHour.Value = 12
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the UTC label in step with the hour box, applying the same local-to-UTC conversion
    ''' that Apply uses.
    ''' </summary>
    Private Sub measureHour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmMeasureHour.ValueChanged
        Dim myVal As String = "***"
        Dim localTimeZone As System.TimeZone

        If bLoading = False Then
            nmMeasureHour.BackColor = Color.Yellow

            If Me.chkTimezone.Checked Then
                localTimeZone = GetLocalZone()
                myVal = localTimeZone.ToUniversalTime(New DateTime(Now.Year, Now.Month, Now.Day, Convert.ToInt32(nmMeasureHour.Value), 0, 0)).Hour
            Else
                myVal = nmMeasureHour.Value
            End If

            Me.lblUTCTransmitTime.Text = "(" & myVal & ":00 UTC)"

            Me.suggestApply = True

            bChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the interval box and the unit list. The interval is converted to minutes only to
    ''' check it: 700 Days gives 1,008,000, which is above 999999, so the text is reset to 0. Any
    ''' reset raises TextChanged and marks the form changed.
    ''' </summary>
    Private Sub txtTransmitInterval_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransmitInterval.LostFocus, DDL_TimeInterv.LostFocus
        If bLoading = False Then
            Dim transmitInterval As Long = 0
            Dim intervalType As Object

            If IsNumeric(txtTransmitInterval.Text) Then
                intervalType = DDL_TimeInterv.SelectedItem
                If intervalType = "Min" Then
                    transmitInterval = Val(txtTransmitInterval.Text)
                ElseIf intervalType = "Hours" Then
                    transmitInterval = Val(txtTransmitInterval.Text) * 60
                ElseIf intervalType = "Days" Then
                    transmitInterval = Val(txtTransmitInterval.Text) * 60 * 24
                End If

                If transmitInterval > (999999) Or transmitInterval < 0 Then
                    txtTransmitInterval.Text = 0
                End If
            Else
                txtTransmitInterval.Text = 0
            End If
        End If
    End Sub

    Private Sub txtTransmitInterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransmitInterval.TextChanged
        If bLoading = False Then
            txtTransmitInterval.BackColor = Color.Yellow

            Me.suggestApply = True

            bChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Each day box accepts 0 to 31. Text outside that range or not numeric becomes 0, and that
    ''' reset raises the box's TextChanged handler.
    ''' </summary>
    Private Sub TextDay1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay1.LostFocus
        If bLoading = False Then

            If IsNumeric(Me.TextDay1.Text) Then
                If Val(Me.TextDay1.Text) > 31 Or Val(Me.TextDay1.Text) < 0 Then
                    Me.TextDay1.Text = 0
                End If
            Else
                Me.TextDay1.Text = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' The four day TextChanged handlers mark their own box yellow, and Apply turns it back to
    ''' white.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay1.TextChanged
        If bLoading = False Then
            Me.TextDay1.BackColor = Color.Yellow

            Me.suggestApply = True

            bChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 31 check for the second day byte.
    ''' </summary>
    Private Sub TextDay2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay2.LostFocus
        If bLoading = False Then

            If IsNumeric(Me.TextDay2.Text) Then
                If Val(Me.TextDay2.Text) > 31 Or Val(Me.TextDay2.Text) < 0 Then
                    Me.TextDay2.Text = 0
                End If
            Else
                Me.TextDay2.Text = 0
            End If
        End If
    End Sub


    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay2.TextChanged
        If bLoading = False Then
            Me.TextDay2.BackColor = Color.Yellow

            Me.suggestApply = True

            bChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 31 check for the third day byte.
    ''' </summary>
    Private Sub TextDay3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay3.LostFocus
        If bLoading = False Then

            If IsNumeric(Me.TextDay3.Text) Then
                If Val(Me.TextDay3.Text) > 31 Or Val(Me.TextDay3.Text) < 0 Then
                    Me.TextDay3.Text = 0
                End If
            Else
                Me.TextDay3.Text = 0
            End If
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay3.TextChanged
        If bLoading = False Then
            Me.TextDay3.BackColor = Color.Yellow

            Me.suggestApply = True

            bChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 31 check for the fourth and highest day byte; with it capped at 31, the packed
    ''' value in Apply stays positive.
    ''' </summary>
    Private Sub TextDay4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay4.LostFocus
        If bLoading = False Then

            If IsNumeric(Me.TextDay4.Text) Then
                If Val(Me.TextDay4.Text) > 31 Or Val(Me.TextDay4.Text) < 0 Then
                    Me.TextDay4.Text = 0
                End If
            Else
                Me.TextDay4.Text = 0
            End If
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDay4.TextChanged
        If bLoading = False Then
            Me.TextDay4.BackColor = Color.Yellow

            Me.suggestApply = True

            bChanged = True
        End If
    End Sub
End Class
