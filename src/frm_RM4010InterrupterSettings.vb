' Shows the interrupter settings held on the `device` object and sends the ones the user edits
' back to the unit. populate copies device values into the controls and then clears the
' per-setting change flags, since its own assignments fire the change handlers that set them.
' Those handlers raise one flag per setting and mark the form as changed. Apply checks the dates,
' then sends each flagged group as an "i1" to "i5" command over configTool.bhPort, trying each up
' to four times, and sends the mode ("i0") last. Verify runs the unit in mode 3 for a minute and
' reads back a status byte. While the form is open it pauses the RSSI panel's auto-update and,
' around each Apply, the main form's timer.
Option Compare Text

''' <summary>
''' The form reads and writes the shared `device` and `configTool` objects directly, so it must be
''' loaded after the device values have been read.
''' </summary>
Public Class frm_RM4010InterrupterSettings
    Public chNum As Integer = -1
    ''' <summary>
    ''' True while populate or frm_Load writes values into controls. The unit-count handlers skip
    ''' their range check during that time, because the spinners are filled one at a time and can
    ''' briefly disagree.
    ''' </summary>
    Private bLoading As Boolean = True
    Dim rv
    ''' <summary>
    ''' One flag per setting group, raised by the control handlers and cleared only in populate.
    ''' btnApply_Click sends a command group only when its flag is set, so a group stays marked and
    ''' is sent again on each later Apply until the form reloads.
    ''' </summary>
    Private dateStartHasChanged As Boolean
    Private dateStopHasChanged As Boolean
    Private timeStartHasChanged As Boolean
    Private timeStopHasChanged As Boolean
    Private radioSyncHasChanged As Boolean
    Private radioOutputHasChanged As Boolean
    Private spinnerOnTimeHasChanged As Boolean
    Private spinnerOffTimeHasChanged As Boolean
    Private cboxModeHasChanged As Boolean
    Private chkIntModeEnabledHasChanged As Boolean
    Private InterferenceHasChanged As Boolean

    ''' <summary>
    ''' Backing field for bChanged, which starts True. The radio and checkbox handlers set this
    ''' field directly, so they count as pending changes for the close prompt but do not run the
    ''' property setter's UI updates.
    ''' </summary>
    Private bHasChanged As Boolean = True
    Public Property bChanged() As Boolean
        Get
            Return bHasChanged
        End Get
        Set(ByVal value As Boolean)
            bHasChanged = value
            ' True enables Apply, shows the pending-changes hint and stops tmrUpdateValues. False
            ' only clears the hint and leaves the Apply button as it is.
            If value = True Then
                'enable the apply button if TRUE value passed
                btnApply.Enabled = True
                suggester.SetError(btnApply, "Changes need to be applied before they will take effect.")
                lblText.ForeColor = Color.Black
                lblText.Font = New Font(Font, FontStyle.Regular)
                lblText.Text = "Changes still need to be applied."
                Me.Refresh()
                ' The update timer stays off while edits are waiting, so nothing can overwrite
                ' them before they are applied.
                tmrUpdateValues.Enabled = False
            Else
                suggester.SetError(btnApply, "")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Turns the RSSI panel's auto-update back on, since frm_Load paused it for the life of this
    ''' form.
    ''' </summary>
    Private Sub frm_RM4010InterrupterSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True

    End Sub

    ''' <summary>
    ''' Stops this form's timer and restarts the main form's timer, which btnApply_Click pauses
    ''' while it talks to the port.
    ''' </summary>
    Private Sub frm_RM4010InterrupterSettings_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ''disable updating values when form is closing
        tmrUpdateValues.Enabled = False
        ''start the timer again for main form update
        configTool.tmrMain.Enabled = True
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Set before populate so the unit-count checks stay quiet while the spinners are filled.
        bLoading = True

        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False
        Me.BackColor = Color.White
        ' populate writes into the date pickers, and their ValueChanged handlers set bChanged to
        ' True. The reset to False has to come after this call, or the form would open with Apply
        ' enabled and the "Changes still need to be applied" text showing.
        populate()
        bChanged = False

        tmrUpdateValues.Enabled = True

        ' A device whose interrupter is not enabled gets a form that cannot be edited at all.
        ' populate disables the form in that case too, and this branch also re-enables it when the
        ' interrupter is enabled.
        If (device.APMInterrupterEnabled = False) Then
            Me.Enabled = False
        Else
            Me.Enabled = True
        End If

        bLoading = False
    End Sub

    ''' <summary>
    ''' Enables and fills the date and time pickers to suit a mode index. Mode 2 uses all four
    ''' pickers and loads them from the device. Mode 1 uses only the two times. Any other index
    ''' disables all four and sets them to now, with the stop time one minute later. Each value
    ''' assignment fires the picker's ValueChanged handler, which marks the form changed.
    ''' </summary>
    Private Sub set_startstop_datetimes_for_mode(ByVal interrupter_mode As Integer)

        If (interrupter_mode = 2) Then
            dateStartDate.Enabled = True
            dateEndDate.Enabled = True
            dateTimeStartTime.Enabled = True
            dateTimeStopTime.Enabled = True

            ' Date.Parse reads the strings the device object holds. btnApply_Click stores dates as
            ' "MM/dd/yyyy" and times as a TimeOfDay string, and parsing uses the current culture.
            dateStartDate.Value = Date.Parse(device.APMInterrupterStartDate)
            dateTimeStartTime.Value = Date.Parse(device.APMInterrupterStartTime)
            dateEndDate.Value = Date.Parse(device.APMInterrupterStopDate)
            dateTimeStopTime.Value = Date.Parse(device.APMInterrupterStopTime)

        ElseIf (interrupter_mode = 1) Then
            dateStartDate.Enabled = False
            dateEndDate.Enabled = False
            dateTimeStartTime.Enabled = True
            dateTimeStopTime.Enabled = True

            dateTimeStartTime.Value = Date.Parse(device.APMInterrupterStartTime)
            dateTimeStopTime.Value = Date.Parse(device.APMInterrupterStopTime)

        Else
            dateStartDate.Enabled = False
            dateEndDate.Enabled = False
            dateTimeStartTime.Enabled = False
            dateTimeStopTime.Enabled = False

            dateStartDate.Value = Date.Now
            dateEndDate.Value = Date.Now
            dateTimeStartTime.Value = Date.Now
            dateTimeStopTime.Value = Date.Now.AddMinutes(1)

        End If

    End Sub


    ''' <summary>
    ''' Loads every interrupter setting from `device` into the controls, then clears the change
    ''' flags that the assignments themselves raised. It leaves the form disabled when the device's
    ''' interrupter is off, and it turns tmrUpdateValues off at the end, which frm_Load then turns
    ''' back on.
    ''' </summary>
    Public Sub populate()
        Dim thisTimeZone As TimeZone

        bLoading = True

        ''get current time zone for computer
        thisTimeZone = TimeZone.CurrentTimeZone

        ' When the interrupter is disabled, none of the controls are filled and the flags keep
        ' their previous values.
        If (device.APMInterrupterEnabled = True) Then

            ''set interrupter output
            If (device.APMInterrupterOutput = True) Then
                ' Each Checked assignment fires that radio's handler, which sets the other radio
                ' and raises the output or sync flag. That is why both flags are reset once both
                ' pairs are set.
                radioOutputNormal.Checked = True
                radioOutputLow.Checked = False
            Else
                radioOutputLow.Checked = True
                radioOutputNormal.Checked = False
            End If

            ''set interrupter sync mode
            If (device.APMInterrupterSync = False) Then
                radioSyncDuring.Checked = True
                radioSyncStart.Checked = False
            Else
                radioSyncStart.Checked = True
                radioSyncDuring.Checked = False
            End If
            radioSyncHasChanged = False
            radioOutputHasChanged = False

            ''STUFF TO SETUP DATE/TIMES - CONTINUOUS MODE - ONLY NEED TO SET TIMES

            dateStartDate.Value = Date.Parse(device.APMInterrupterStartDate)
            ' The start and stop values are loaded here for every mode.
            ' set_startstop_datetimes_for_mode below then overwrites or disables them to suit the
            ' mode.
            dateTimeStartTime.Value = Date.Parse(device.APMInterrupterStartTime)
            dateStartDate.Refresh()

            dateStartHasChanged = False

            ''STUFF TO SETUP DATE/TIMES - START/STOP MODE - ONLY NEED TO SET AND ENABLE DATES
            dateEndDate.Value = Date.Parse(device.APMInterrupterStopDate)
            dateTimeStopTime.Value = Date.Parse(device.APMInterrupterStopTime)

            dateEndDate.Refresh()
            dateStopHasChanged = False

            ''set interuppter mode
            cboxMode.SelectedIndex = IIf(device.APMInterrupterMode = 0, 0, IIf(device.APMInterrupterMode = 1, 1, IIf(device.APMInterrupterMode = 2, 2, 3)))
            cboxModeHasChanged = False

            ' Setting SelectedIndex fires cboxMode_SelectedIndexChanged only when the index
            ' actually changes. This explicit call configures the pickers even when it does not,
            ' and the date and time flags are cleared after it because its assignments raise them.
            set_startstop_datetimes_for_mode(device.APMInterrupterMode)
            dateStartHasChanged = False
            dateStopHasChanged = False
            timeStartHasChanged = False
            timeStopHasChanged = False

            ' The spinner ValueChanged handlers raise the on and off flags during the load, so
            ' each flag is cleared right after its assignment.
            spinnerOnTime.Value = device.APMInterrupterOnTime
            spinnerOnTimeHasChanged = False
            spinnerOffTime.Value = device.APMInterrupterOffTime
            spinnerOffTimeHasChanged = False

            ' bLoading is True here, so setting NumUnits before UnitNumber cannot trigger the
            ' "Unit Number cannot be greater" warning. For example, a unit number of 3 shown from
            ' an earlier load would otherwise briefly exceed a newly loaded unit count of 1.
            spinnerNumUnits.Value = device.APMInterrupterNumUnits
            spinnerUnitNumber.Value = device.APMInterrupterUnitNum
            spinnerDelay.Value = device.APMInterrupterDelay

            ' The values 1 unit, unit 1 and delay 0 are taken to mean interference mode is off.
            ' They are the same values sent as "1 1 0" when the box is unchecked.
            If ((device.APMInterrupterNumUnits = 1) And (device.APMInterrupterUnitNum = 1) And (device.APMInterrupterDelay = 0)) Then
                chkIntModeEnabled.Checked = False
            Else
                chkIntModeEnabled.Checked = True
            End If
            chkIntModeEnabledHasChanged = False


            ' Checking or unchecking the box above may already have fired its handler, which
            ' applies the same defaults. This block makes sure the spinners also match when the
            ' handler did not fire.
            If Not chkIntModeEnabled.Checked Then
                spinnerNumUnits.Value = 1
                spinnerNumUnits.Enabled = False
                spinnerUnitNumber.Value = 1
                spinnerUnitNumber.Enabled = False
                spinnerDelay.Value = 0
                spinnerDelay.Enabled = False
            Else
                spinnerNumUnits.Value = device.APMInterrupterNumUnits
                spinnerNumUnits.Enabled = True
                spinnerUnitNumber.Value = device.APMInterrupterUnitNum
                spinnerUnitNumber.Enabled = True
                spinnerDelay.Value = device.APMInterrupterDelay
                spinnerDelay.Enabled = True
            End If

            ' The spinner and checkbox handlers raised this flag during the load, so it is cleared
            ' last.
            InterferenceHasChanged = False

        Else

            Me.Enabled = False

        End If

        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Font, FontStyle.Regular)
        lblText.Text = ""
        Me.Refresh()

        bLoading = False
        ' The timer is left off here. frm_Load enables it again after populate returns.
        tmrUpdateValues.Enabled = False
    End Sub

    ''Close the form
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' bChanged returns the bHasChanged field, so edits recorded by the radio and checkbox
        ' handlers also bring up the discard prompt.
        If bChanged Then
            Dim reply As MsgBoxResult = MsgBoxResult.No
            reply = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If (reply = MsgBoxResult.Yes) Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Sends each changed setting group to the unit as one command and retries it up to four times.
    ''' A reply counts as a success only when it is non-empty, contains "OK" and does not contain
    ''' "ERR" in any case. The mode goes last, and then the matching device commands are read back.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim rv As String
        Dim ci, si As Integer
        Dim bAllSuccess As Boolean
        ' This local hides the form field of the same name. Here it records whether any command in
        ' this Apply succeeded, and that decides whether the mode command is sent at the end.
        Dim bHasChanged As Boolean
        Dim command As String
        Dim sConfig As String
        Dim onTime, offTime As Integer
        Dim output, sync As String
        Dim thisTimeZone As TimeZone


        btnVerify.Enabled = False
        btnClose.Enabled = False

        lblText.ForeColor = Color.Black
        Me.BackColor = Color.White
        lblText.Font = New Font(Font, FontStyle.Regular)
        lblText.Text = "Applying changes ..."

        Me.Refresh()
        thisTimeZone = TimeZone.CurrentTimeZone

        ' On failed validation the method returns before the main timer is paused. Apply stays
        ' disabled until a date or time picker changes again, because those handlers set bChanged
        ' and its setter enables the button.
        If validate_datetimes() = False Then
            btnApply.Enabled = False
            btnVerify.Enabled = False
            btnClose.Enabled = True
            Exit Sub
        End If

        bAllSuccess = True
        bHasChanged = False


        ''disable main form from updating
        configTool.tmrMain.Enabled = False

        ''STUFF TO SET ON AND OFF TIMES GO HERE
        If (spinnerOnTimeHasChanged Or spinnerOffTimeHasChanged) Then
            ' The spinner values are scaled by ten and rounded to integers. For example, on 1.5
            ' and off 0.5 produce the command "i1 15 5".
            onTime = Convert.ToInt32(spinnerOnTime.Value * 10)
            sConfig = onTime.ToString + " "
            offTime = Convert.ToInt32(spinnerOffTime.Value * 10)
            sConfig = sConfig + offTime.ToString

            command = "i1 " + sConfig
            ci = 0
            ' Each failed reply adds one to ci, so ci reaches 4 only after four failures. A
            ' success exits the loop with ci below 4 and stores the new values on `device`.
            Do While ci < 4
                rv = device.doTxRx(configTool.bhPort, command)
                If (rv = "") Or (rv.IndexOf("OK") < 0) Or (rv.ToUpper.IndexOf("ERR") >= 0) Then
                    ci = ci + 1
                Else
                    device.APMInterrupterOnTime = spinnerOnTime.Value
                    device.APMInterrupterOffTime = spinnerOffTime.Value

                    bAllSuccess = True
                    bHasChanged = True
                    Exit Do
                End If
            Loop

            If ci = 4 Then
                bAllSuccess = False
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Font, FontStyle.Bold)
                lblText.Text = "Could not set Interrupter On/Off Times"
            End If

        End If
        ''STUFF TO SET START DATE AND TIME GO HERE
        If (((dateStartHasChanged And dateStartDate.Checked) = True) Or ((timeStartHasChanged And dateTimeStartTime.Checked) = True)) Then
            bAllSuccess = False

            If cboxMode.SelectedIndex = 2 Then      ''In Start/Stop Mode the date has to be before the stop date
                ' Combines the date part of one picker with the time of day of the other, so the
                ' start/stop order is compared down to the minute.
                Dim formattedStartDate As DateTime = dateStartDate.Value.Date + dateTimeStartTime.Value.TimeOfDay
                Dim formattedEndDate As Date = dateEndDate.Value.Date + dateTimeStopTime.Value.TimeOfDay

                If formattedStartDate <= formattedEndDate Then
                    bAllSuccess = True
                End If
            Else
                bAllSuccess = True
            End If

            If bAllSuccess Then
                ' Builds "year MM dd HH mm 00" with spaces between the fields. Month 3 becomes
                ' "03", minute 5 becomes "05", and the seconds are always sent as 00.
                Dim arrD(10-1) As String
                arrD(0) = dateStartDate.Value.Year.ToString()
                arrD(1) = " "
                arrD(2) = dateStartDate.Value.Month.ToString().PadLeft(2, "0")
                arrD(3) = " "
                arrD(4) = dateStartDate.Value.Day.ToString().PadLeft(2, "0")
                arrD(5) = " "
                arrD(6) = dateTimeStartTime.Value.Hour.ToString().PadLeft(2, "0")
                arrD(7) = " "
                arrD(8) = dateTimeStartTime.Value.Minute.ToString().PadLeft(2, "0")
                arrD(9) = " " & "00"
                sConfig = String.Concat(arrD)
                command = "i2 " + sConfig
                ci = 0
                Do While ci < 4
                    rv = device.doTxRx(configTool.bhPort, command)
                    If (rv = "") Or (rv.IndexOf("OK") < 0) Or (rv.ToUpper.IndexOf("ERR") >= 0) Then
                        ci = ci + 1
                    Else
                        ' The device copy is stored in the same "MM/dd/yyyy" and TimeOfDay string
                        ' forms that set_startstop_datetimes_for_mode parses back later.
                        device.APMInterrupterStartDate = dateStartDate.Value.ToString("MM/dd/yyyy")
                        device.APMInterrupterStartTime = dateTimeStartTime.Value.TimeOfDay.ToString()
                        bAllSuccess = True
                        bHasChanged = True
                        Exit Do
                    End If
                Loop

                If ci = 4 Then
                    bAllSuccess = False
                    lblText.ForeColor = Color.Black
                    Me.BackColor = Color.Red
                    lblText.Font = New Font(Font, FontStyle.Bold)
                    lblText.Text = "Could not set Interrupter Start Date"
                End If
            Else
                bAllSuccess = False
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Font, FontStyle.Bold)
                lblText.Text = "Start Date cannot be after Stop Date"
            End If
        End If

        ''STUFF TO SET STOP DATE AND TIME GO HERE
        If (((dateStopHasChanged And dateEndDate.Checked) = True) Or ((timeStopHasChanged And dateTimeStopTime.Checked) = True)) Then
            bAllSuccess = False

            If cboxMode.SelectedIndex = 2 Then      ''In Start/Stop Mode the date has to be before the stop date
                Dim formattedStartDate As DateTime = dateStartDate.Value.Date + dateTimeStartTime.Value.TimeOfDay
                Dim formattedEndDate As Date = dateEndDate.Value.Date + dateTimeStopTime.Value.TimeOfDay

                If formattedStartDate <= formattedEndDate Then
                    bAllSuccess = True
                End If
            Else
                bAllSuccess = True
            End If

            If bAllSuccess Then
                Dim arrD(10-1) As String
                arrD(0) = dateEndDate.Value.Year.ToString()
                arrD(1) = " "
                arrD(2) = dateEndDate.Value.Month.ToString().PadLeft(2, "0")
                arrD(3) = " "
                arrD(4) = dateEndDate.Value.Day.ToString().PadLeft(2, "0")
                arrD(5) = " "
                arrD(6) = dateTimeStopTime.Value.Hour.ToString().PadLeft(2, "0")
                arrD(7) = " "
                arrD(8) = dateTimeStopTime.Value.Minute.ToString().PadLeft(2, "0")
                arrD(9) = " " & "00"
                sConfig = String.Concat(arrD)

                command = "i3 " + sConfig
                ci = 0
                Do While ci < 4
                    rv = device.doTxRx(configTool.bhPort, command)
                    If (rv = "") Or (rv.IndexOf("OK") < 0) Or (rv.ToUpper.IndexOf("ERR") >= 0) Then
                        ci = ci + 1
                    Else
                        device.APMInterrupterStopDate = dateEndDate.Value.ToString("MM/dd/yyyy")
                        device.APMInterrupterStopTime = dateTimeStopTime.Value.TimeOfDay.ToString()
                        bAllSuccess = True
                        bHasChanged = True
                        Exit Do
                    End If

                Loop

                If ci = 4 Then
                    bAllSuccess = False
                    lblText.ForeColor = Color.Black
                    Me.BackColor = Color.Red
                    lblText.Font = New Font(Font, FontStyle.Bold)
                    lblText.Text = "Could not set Interrupter Stop Date"
                End If
            Else
                bAllSuccess = False
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Font, FontStyle.Bold)
                lblText.Text = "Stop Date cannot be before or same as Start Date"
            End If
        End If
        ''STUFF TO SET OUTPUT AND SYNC MODE GO HERE
        If (radioOutputHasChanged Or radioSyncHasChanged) Then
            ' Output "1" means Normal and "0" means Low. Sync "1" means Start and "0" means
            ' During. Both default to "0" if neither radio in a pair is checked.
            output = "0"
            sync = "0"
            If radioOutputLow.Checked Then
                output = "0"
            ElseIf radioOutputNormal.Checked Then
                output = "1"
            End If
            If radioSyncStart.Checked Then
                sync = "1"
            ElseIf radioSyncDuring.Checked Then
                sync = "0"
            End If
            sConfig = output + " " + sync
            command = "i4 " + sConfig
            ci = 0
            Do While ci < 4
                rv = device.doTxRx(configTool.bhPort, command)
                If (rv = "") Or (rv.IndexOf("OK") < 0) Or (rv.ToUpper.IndexOf("ERR") >= 0) Then
                    ci = ci + 1
                Else
                    ' The "0" and "1" strings are turned back into booleans for the device copy,
                    ' where "1" gives True.
                    device.APMInterrupterOutput = IIf(CDbl(output) = 0, False, True)
                    device.APMInterrupterSync = IIf(CDbl(sync) = 0, False, True)

                    bAllSuccess = True
                    bHasChanged = True
                    Exit Do
                End If
            Loop

            If ci = 4 Then
                bAllSuccess = False
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Font, FontStyle.Bold)
                lblText.Text = "Could not set Interrupter Output & Sync Modes"
            End If
        End If

        ''ADDING STUFF TO SET INTERFERENCE MODE PARAMETERS

        If chkIntModeEnabled.Checked Then
            ' The delay is scaled by ten like the on and off times. For example, 3 units, unit 2
            ' and a delay of 0.5 produce "i5 3 2 5".
            Dim arrD(5-1) As String
            arrD(0) = spinnerNumUnits.Value.ToString()
            arrD(1) = " "
            arrD(2) = spinnerUnitNumber.Value.ToString()
            arrD(3) = " "
            arrD(4) = Convert.ToInt32(spinnerDelay.Value * 10).ToString()
            sConfig = String.Concat(arrD)
        Else
            ' With interference mode off, the unit is sent one unit, unit number 1 and no delay,
            ' whatever the spinners show.
            sConfig = "1 1 " & "0"
        End If

        If (chkIntModeEnabledHasChanged Or InterferenceHasChanged) Then
            command = "i5 " + sConfig
            ci = 0
            Do While ci < 4

                rv = device.doTxRx(configTool.bhPort, command)
                If (rv = "") Or (rv.IndexOf("OK") < 0) Or (rv.ToUpper.IndexOf("ERR") >= 0) Then
                    ci = ci + 1
                Else
                    device.APMInterrupterNumUnits = Convert.ToInt32(spinnerNumUnits.Value)
                    device.APMInterrupterUnitNum = Convert.ToInt32(spinnerUnitNumber.Value)
                    device.APMInterrupterDelay = spinnerDelay.Value

                    bAllSuccess = True
                    bHasChanged = True
                    Exit Do
                End If

            Loop

            If ci = 4 Then
                bAllSuccess = False
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Font, FontStyle.Bold)
                lblText.Text = "Could not set Interference Parameters"
            End If

        End If

        ''STUFF TO SET MODE GOES HERE
        If cboxModeHasChanged Or bHasChanged Then
            ''convert to int
            sConfig = IIf(cboxMode.SelectedIndex = 0, "0", IIf(cboxMode.SelectedIndex = 1, "1", IIf(cboxMode.SelectedIndex = 2, "2", IIf(cboxMode.SelectedIndex = 3, "3", "0"))))
            command = "i0 " + sConfig
            ci = 0
            Do While ci < 4
                rv = device.doTxRx(configTool.bhPort, command)
                If (rv = "") Or (rv.IndexOf("OK") < 0) Or (rv.ToUpper.IndexOf("ERR") >= 0) Then
                    ci = ci + 1
                Else
                    ' Unlike the other blocks, this one does not set the local bHasChanged flag.
                    device.APMInterrupterMode = cboxMode.SelectedIndex.ToString()
                    bAllSuccess = True
                    Exit Do
                End If
            Loop

            If ci = 4 Then
                bAllSuccess = False
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Font, FontStyle.Bold)
                lblText.Text = "Could not set Interrupter Mode"
            End If
        End If

        ' Each block overwrites bAllSuccess, so it mainly reflects the last group that was
        ' handled. The red background set by any failing block is what keeps Verify and Close
        ' disabled after a mixed result.
        If bAllSuccess AndAlso Me.BackColor <> Color.Red Then
            lblText.Text = ""
            btnClose.Enabled = True
            btnVerify.Enabled = True
        Else
            btnVerify.Enabled = False
            btnClose.Enabled = False
        End If

        'Now update all AP config info
        For si = 0 To device.CommandList.Count - 1
            ' Each device command whose code contains one of these interrupter command names is
            ' passed to device.GetData, with a final argument of 4.
            If ((device.CommandList(si).code.Contains("i1")) Or _
                (device.CommandList(si).code.Contains("i2")) Or _
                (device.CommandList(si).code.Contains("i3")) Or _
                (device.CommandList(si).code.Contains("i4")) Or _
                (device.CommandList(si).code.Contains("i5")) Or _
                (device.CommandList(si).code.Contains("i8")) Or _
                (device.CommandList(si).code.Contains("i9")) Or _
                (device.CommandList(si).code.Contains("i0"))) Then
                device.GetData(configTool.bhPort, device.CommandList(si), Nothing, 4)
            End If
        Next

        bChanged = False
        ' The interference flag on `device` follows the checkbox even when no "i5" command was
        ' sent or it failed.
        device.APMInterferenceEnabled = chkIntModeEnabled.Checked

        ''enable main form to update
        configTool.tmrMain.Enabled = True

    End Sub
    Private Sub tmrUpdateValues_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateValues.Tick

    End Sub

    ''' <summary>
    ''' The two sync radios are kept opposite by hand. Each assignment to the other radio fires that
    ''' radio's handler as well, so the pair settles through a short chain of nested calls.
    ''' </summary>
    Private Sub radioSyncStart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioSyncStart.CheckedChanged
        If radioSyncStart.Checked Then
            radioSyncDuring.Checked = False
        End If
        If radioSyncStart.Checked = False Then
            radioSyncDuring.Checked = True
        End If

        ' With more than one unit, sync is forced back to Start after a warning, whatever the user
        ' picked.
        If ((spinnerNumUnits.Value > 1) And Not radioSyncStart.Checked) Then
            MessageBox.Show("If Interference Mode is active and Number of Units is greater than 1 Synchronize Mode has to be Off/On", "SyncMode Override", MessageBoxButtons.OK)
            radioSyncStart.Checked = True
            radioSyncDuring.Checked = False
        End If

        bHasChanged = True
        radioSyncHasChanged = True
    End Sub

    Private Sub radioSyncDuring_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioSyncDuring.CheckedChanged
        If radioSyncDuring.Checked Then
            radioSyncStart.Checked = False
        End If

        If Not radioSyncDuring.Checked Then
            radioSyncStart.Checked = True
        End If

        ' The same rule seen from the During radio: checking it with more than one unit shows the
        ' warning and reverts the choice to Start.
        If ((spinnerNumUnits.Value > 1) And radioSyncDuring.Checked) Then
            MessageBox.Show("If Interference Mode is active and Number of Units is greater than 1 Synchronize Mode has to be Off/On", "SyncMode Override", MessageBoxButtons.OK)
            radioSyncStart.Checked = True
            radioSyncDuring.Checked = False
        End If

        bHasChanged = True
        radioSyncHasChanged = True
    End Sub

    ''' <summary>
    ''' Keeps the output radios opposite in the same way as the sync pair. It marks the change
    ''' through the field, not through bChanged.
    ''' </summary>
    Private Sub radioOutputLow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioOutputLow.CheckedChanged
        If radioOutputLow.Checked Then
            radioOutputNormal.Checked = False
        End If
        If radioOutputLow.Checked = False Then
            radioOutputNormal.Checked = True
        End If

        bHasChanged = True
        radioOutputHasChanged = True

    End Sub

    Private Sub radioOutputNormal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioOutputNormal.CheckedChanged
        If radioOutputNormal.Checked Then
            radioOutputLow.Checked = False
        End If
        If radioOutputNormal.Checked = False Then
            radioOutputLow.Checked = True
        End If

        bHasChanged = True
        radioOutputHasChanged = True

    End Sub

    Private Sub radioEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        bHasChanged = True
    End Sub

    ''' <summary>
    ''' Checks the date and time pickers for Daily (index 1) and Start/Stop (index 2) modes. When it
    ''' finds a problem, it shows a message, adjusts a picker to a valid value and returns False, so
    ''' the user can look at the correction before applying again. For every other mode it returns
    ''' True at once and leaves the pickers' Checked state alone.
    ''' </summary>
    Private Function validate_datetimes() As Boolean
        Dim isDaily, isStartStop As Boolean
        'ready to be sent, CheckDates = True
        Dim CheckDates As Boolean = True

        'Only check if mode is either Daily (index=1) or Start/Stop (index = 2)
        isDaily = cboxMode.SelectedIndex.Equals(1)
        isStartStop = cboxMode.SelectedIndex.Equals(2)
        'End if it is not Daily Mode or Start/Stop Mode 
        If Not isDaily And Not isStartStop Then
            Return True
        End If

        'Check if entered start and stop date is within range (2010 to 2099)
        If isStartStop Then
            ' The year checks run in order and stop at the first failure. A start year of 2009
            ' resets the start date to today. A bad stop year, or a stop date earlier than the
            ' start date, moves the stop date to the day after the start date.
            If dateStartDate.Value.Year < 2010 Or dateStartDate.Value.Year > 2099 Then
                MessageBox.Show("Start Date year cannot be before 2010 or after 2099. Please reset Start Date.", "Invalid Date", MessageBoxButtons.OK)
                dateStartDate.Value = Date.Now
                CheckDates = False
            ElseIf dateEndDate.Value.Year < 2010 Or dateEndDate.Value.Year > 2099 Then
                MessageBox.Show("End Date year cannot be before 2010 or after 2099. Please reset Stop Date.", "Invalid Date", MessageBoxButtons.OK)
                dateEndDate.Value = dateStartDate.Value.AddDays(1)
                CheckDates = False
            ElseIf dateStartDate.Value.Date > dateEndDate.Value.Date Then
                MessageBox.Show("Start Date cannot be after Stop Date in Start/Stop Mode. Stop Date will be modified to be valid.", "Invalid Date", MessageBoxButtons.OK)
                dateEndDate.Value = dateStartDate.Value.AddDays(1)
                CheckDates = False
            End If
        End If

        'Only check the times if all dates are within range (2010 to 2099)
        If CheckDates = True Then
            ' Daily mode compares only the time of day. For example, start 14:30 and stop 14:30
            ' fail, and stop becomes 14:31.
            If isDaily Then
                'Like: start time = 23:00:00 & stop time = 23:00:00
                'For Daily Mode check if start time is earlier than stop time because only daily time is important
                If (Me.dateTimeStartTime.Value.TimeOfDay >= Me.dateTimeStopTime.Value.TimeOfDay) Then
                    CheckDates = False
                    MessageBox.Show("Start Time must be earlier than Stop Time in Daily Mode. Stop Time will be modified to be valid.", "Invalid Time", MessageBoxButtons.OK)
                    ' depending on the start time, do checks
                    If dateTimeStartTime.Value.Hour >= 23 And dateTimeStartTime.Value.Minute > 58 Then
                        dateTimeStartTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
                        Me.dateTimeStopTime.Value = dateTimeStartTime.Value.AddMinutes(1)
                    ElseIf dateTimeStartTime.Value.Hour = 0 And dateTimeStartTime.Value.Minute < 1 Then
                        dateTimeStartTime.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 0, 0, 0)
                        Me.dateTimeStopTime.Value = dateTimeStartTime.Value.AddMinutes(1)
                    Else
                        Me.dateTimeStopTime.Value = dateTimeStartTime.Value.AddMinutes(1)
                    End If

                End If
            ElseIf isStartStop Then
                ' If the date are the same then check if start time is earlier than stop time
                If (dateStartDate.Value.Date = dateEndDate.Value.Date) And (dateTimeStartTime.Value.TimeOfDay >= dateTimeStopTime.Value.TimeOfDay) Then
                    MessageBox.Show("Start date/time must be earlier than Stop date/time in Start/Stop Mode. Stop time will be modified.", "Invalid date/time", MessageBoxButtons.OK)
                    dateTimeStopTime.Value = dateTimeStartTime.Value.AddMinutes(1)
                    CheckDates = False
                Else
                    If dateStartDate.Value.Date + dateTimeStartTime.Value.TimeOfDay > dateEndDate.Value.Date + dateTimeStopTime.Value.TimeOfDay Then
                        MessageBox.Show("Start date/time must be earlier than Stop date/time in Start/Stop Mode. Stop date will be modified.", "Invalid date/time", MessageBoxButtons.OK)
                        dateEndDate.Value = dateStartDate.Value.AddDays(1)
                        CheckDates = False
                    End If
                End If
            End If
        End If

        ' The Checked state set here is what allows btnApply_Click to send the start and stop
        ' commands. It only changes when the mode is Daily or Start/Stop.
        dateStartDate.Checked = CheckDates
        dateEndDate.Checked = CheckDates
        dateTimeStartTime.Checked = CheckDates
        dateTimeStopTime.Checked = CheckDates
        Return CheckDates
    End Function


    ''' <summary>
    ''' Date and time changes go through the bChanged property, so they enable Apply and show the
    ''' pending-changes hint. They also raise that picker's own flag for btnApply_Click.
    ''' </summary>
    Private Sub dateStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateStartDate.ValueChanged
        ''indicate that GUI has been changed and the settings waiting to be applied
        Me.bChanged = True
        dateStartHasChanged = True
    End Sub
    Private Sub dateEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateEndDate.ValueChanged
        ''indicate that GUI has been changed and the settings waiting to be applied
        Me.bChanged = True
        dateStopHasChanged = True
    End Sub

    Private Sub dateTimeStartTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateTimeStartTime.ValueChanged
        ''indicate that GUI has been changed and the settings waiting to be applied
        Me.bChanged = True
        timeStartHasChanged = True
    End Sub

    Private Sub dateTimeStopTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dateTimeStopTime.ValueChanged
        ''indicate that GUI has been changed and the settings waiting to be applied
        Me.bChanged = True
        timeStopHasChanged = True
    End Sub

    ''' <summary>
    ''' Unchecking the box resets the three interference spinners to the "off" values 1, 1 and 0 and
    ''' greys them out. Checking it enables them again but keeps their current values.
    ''' </summary>
    Private Sub chkIntModeEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIntModeEnabled.CheckedChanged
        If Not chkIntModeEnabled.Checked Then
            spinnerUnitNumber.Value = 1
            spinnerUnitNumber.Enabled = False
            spinnerUnitNumber.BackColor = Color.Gray
            spinnerNumUnits.Value = 1
            spinnerNumUnits.Enabled = False
            spinnerNumUnits.BackColor = Color.Gray
            spinnerDelay.Value = 0
            spinnerDelay.Enabled = False
            spinnerDelay.BackColor = Color.Gray
        Else
            spinnerNumUnits.Enabled = True
            spinnerNumUnits.BackColor = Color.White
            spinnerUnitNumber.Enabled = True
            spinnerUnitNumber.BackColor = Color.White
            spinnerDelay.Enabled = True
            spinnerDelay.BackColor = Color.White
        End If

        bHasChanged = True
        InterferenceHasChanged = True
        chkIntModeEnabledHasChanged = True

    End Sub

    ''' <summary>
    ''' The on and off spinners only raise their own flag. They do not set bChanged or enable Apply.
    ''' </summary>
    Private Sub spinnerOnTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spinnerOnTime.ValueChanged
        spinnerOnTimeHasChanged = True
    End Sub
    Private Sub spinnerOffTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spinnerOffTime.ValueChanged
        spinnerOffTimeHasChanged = True
    End Sub

    ''' <summary>
    ''' Changing the mode reconfigures the date pickers at once, and those assignments mark the form
    ''' as changed through the picker handlers.
    ''' </summary>
    Private Sub cboxMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxMode.SelectedIndexChanged
        cboxModeHasChanged = True
        set_startstop_datetimes_for_mode(cboxMode.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Outside loading, a unit number above the unit count is rejected and reset to the value
    ''' stored on `device`. The flag is still raised, so the reset value is sent on the next Apply.
    ''' </summary>
    Private Sub spinnerUnitNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spinnerUnitNumber.ValueChanged

        If Not bLoading Then
            If spinnerUnitNumber.Value > spinnerNumUnits.Value Then
                MessageBox.Show("Unit Number cannot be greater than the Number of Units. Please reset Unit Number.", "Invalid Unit Number", MessageBoxButtons.OK)
                spinnerUnitNumber.Value = device.APMInterrupterUnitNum
            End If
        End If

        InterferenceHasChanged = True
    End Sub
    Private Sub spinnerDelay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spinnerDelay.ValueChanged
        InterferenceHasChanged = True
    End Sub

    ''' <summary>
    ''' Shrinking the unit count below the current unit number is rejected, and the count is
    ''' restored from `device`.
    ''' </summary>
    Private Sub spinnerNumUnits_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spinnerNumUnits.ValueChanged
        If Not bLoading Then
            If spinnerUnitNumber.Value > spinnerNumUnits.Value Then
                MessageBox.Show("Unit Number cannot be greater than the Number of Units. Please reset Unit Number or Number of Units.", "Invalid Number of Units", MessageBoxButtons.OK)
                spinnerNumUnits.Value = device.APMInterrupterNumUnits
            End If
        End If

        InterferenceHasChanged = True
    End Sub

    ''' <summary>
    ''' Typing in a spinner raises the flag even before the value is committed, so typed edits are
    ''' not missed by Apply.
    ''' </summary>
    Private Sub spinnerNumUnits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles spinnerNumUnits.KeyPress
        InterferenceHasChanged = True
    End Sub

    Private Sub spinnerUnitNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles spinnerUnitNumber.KeyPress
        InterferenceHasChanged = True
    End Sub

    Private Sub spinnerDelay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles spinnerDelay.KeyPress
        InterferenceHasChanged = True
    End Sub

    Private Sub spinnerOnTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles spinnerOnTime.KeyPress
        spinnerOnTimeHasChanged = True
    End Sub

    Private Sub spinnerOffTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles spinnerOffTime.KeyPress
        spinnerOffTimeHasChanged = True
    End Sub

    ''' <summary>
    ''' Once focus leaves the unit-count spinner, a count above one forces sync to Start, the same
    ''' rule the sync radio handlers enforce.
    ''' </summary>
    Private Sub spinnerNumUnits_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles spinnerNumUnits.Validated

        If ((spinnerNumUnits.Value > 1) And Not radioSyncStart.Checked) Then
            radioSyncStart.Checked = True
            radioSyncDuring.Checked = False
            radioSyncHasChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Runs a one-minute check on the UI thread. It needs channel 1 to be active, switches the unit
    ''' to mode 3, waits, asks for a packet and reads the lowest bit of its first data byte. It then
    ''' sends mode 0 and puts back only the combo box selection; no "i0" command with the earlier
    ''' index is sent here.
    ''' </summary>
    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        Dim response As DialogResult
        Dim rdg As Long
        Dim si, sj, itr, bchangedcboxmode As Integer
        Dim strBinary, strPlsd As String
        Dim stat, strVerifyStatus As String

        response = MessageBox.Show("Interruption Verification will take 1 minute to process. During this time the application will be locked." + vbCr + vbCr + "Do you wish to start verification?", "Interruption Verification", MessageBoxButtons.YesNo)

        ' If the DialogResult is yes
        If response = System.Windows.Forms.DialogResult.Yes Then
            ''disable non active controls   
            btnApply.Enabled = False
            btnClose.Enabled = False
            btnVerify.Enabled = False

            Dim remSeconds As Integer
            Dim message As String = "Verifying Interruption..."
            remSeconds = 60
            stat = device.doTxRx(configTool.bhPort, "cc 1")
            System.Threading.Thread.Sleep(100)

            'CHECK FOR DEAD CHANNELS
            si = stat.IndexOf(" ")
            ' Reads the character after the first space in the "cc 1" reply. If the reply has no
            ' space, IndexOf gives -1 and the first character is checked instead.
            If stat.Length > si + 1 AndAlso stat.Substring(si + 1, 1) = "1" Then          ''Check if channel 1 is active
                bchangedcboxmode = cboxMode.SelectedIndex
                stat = device.doTxRx(configTool.bhPort, "i0 3")              ''set to continuous mode
                ' Changing the index fires cboxMode_SelectedIndexChanged, which disables the date
                ' pickers and sets them to now for mode 3.
                cboxMode.SelectedIndex = 3
                cboxMode.Refresh()
                System.Threading.Thread.Sleep(100)
                ' Here the reply must be exactly "OK", unlike Apply, which only looks for "OK"
                ' inside the reply.
                If (stat = "OK") Then
                    itr = 0
                    ' Twelve waits of 5000 ms make up the minute promised in the prompt. The label
                    ' is refreshed by hand because the thread sleeps instead of processing paint
                    ' messages.
                    Do While itr < 12      'Display progress
                        lblText.Text = message
                        lblText.Refresh()
                        System.Threading.Thread.Sleep(5000)
                        itr += 1
                        remSeconds = remSeconds - 5
                        message = "Verifying Interruption... " + remSeconds.ToString + " seconds remaining..."

                    Loop

                    lblText.Text = ""


                    strBinary = ""
                    sj = 0
                    ' Asks for a packet up to four times. The index is moved past the seven
                    ' characters of "Packet:" and one more, then the two hex digits there are read
                    ' as a number from 0 to 255.
                    Do While sj < 4
                        strPlsd = device.doTxRx(configTool.bhPort, "PP")
                        'CHECK FOR PACKET RESPONSE
                        If Not strPlsd.Contains("Packet") Then
                            sj += 1
                        Else
                            si = strPlsd.IndexOf("Packet:") + 8
                            'Convert Hexadecimal to Decimal 
                            rdg = CLng("&H" + strPlsd.Substring(si, 2))
                            'Convert Decimal to Binary MSB to LSB
                            strBinary = DecimalToBinary(rdg, 8)
                            Exit Do
                        End If
                    Loop

                    ' With an 8-bit result, position 7 is the least significant bit. No packet at
                    ' all leaves strBinary empty, which counts as a failure.
                    If (String.IsNullOrEmpty(strBinary) OrElse (strBinary.Substring(7, 1) = "0")) Then
                        strVerifyStatus = "Failed"
                    Else
                        strVerifyStatus = "Passed"
                    End If

                    MessageBox.Show("Interruption Verification " & strVerifyStatus & ".", "Verification Status", MessageBoxButtons.OK)

                    ' The unit is set to mode 0 no matter which mode it was in before
                    ' verification.
                    stat = device.doTxRx(configTool.bhPort, "i0 0")    ''set to off mode
                    lblText.Text = "Interruption Mode turned off..."
                    cboxMode.SelectedIndex = bchangedcboxmode
                    cboxMode.Refresh()
                    System.Threading.Thread.Sleep(300)

                Else
                    cboxMode.SelectedIndex = bchangedcboxmode
                    MessageBox.Show("Interruption cannot be set to continuous mode for verification process.", "Unable to Set Interruption", MessageBoxButtons.OK)
                End If
            Else
                MessageBox.Show("Channel 1 is disabled. Verification cannot continue until channel 1 is enabled.", "Channel 1 disabled", MessageBoxButtons.OK)
            End If

            ''re-enable all controls
            configTool.tmrMain.Enabled = True
            btnApply.Enabled = True
            btnClose.Enabled = True
            btnVerify.Enabled = True
        End If
        lblText.Text = ""
    End Sub

    ''' <summary>
    ''' Turns a non-negative value into a binary string, most significant bit first. The width
    ''' starts at NoOfBits and grows by 8 until the value fits. For example, 5 gives "00000101", and
    ''' 300 needs 16 bits and gives "0000000100101100".
    ''' </summary>
    Public Function DecimalToBinary(ByVal DecimalValue As Long, Optional ByVal NoOfBits As Integer = 8) As String
        ' Function check
        While DecimalValue > (Math.Pow(2, NoOfBits) - 1)
            NoOfBits = NoOfBits + 8
        End While

        ' Function to convert decimal to binary
        Dim DecimalToBinaryRet As String = Nothing
        For i As Integer = 0 To NoOfBits - 1
            ' Masking with 2^i and dividing by 2^i gives 0 or 1 for bit i. Each bit is put in
            ' front of the string, so the lowest bit ends up last.
            DecimalToBinaryRet = CStr((DecimalValue And (Math.Pow(2, i))) / (Math.Pow(2, i))) & DecimalToBinaryRet
        Next

        ' Return binary
        Return DecimalToBinaryRet

    End Function
End Class
