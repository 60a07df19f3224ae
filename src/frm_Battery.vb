' Dialog that edits a device's battery type and install date and, on RM401 units that have
' battery/solar/DC support, four AC power fail and restore timings. Load pauses the RSSI panel's
' auto-update timer and the main timer, fills the controls from the device object and lays out the
' form for the unit type. It ends with Save disabled, so only later user edits turn it on. Save
' sends an "AF" command when the AC spinners changed, then a "bi" command, and reads each back
' with GetData. It closes on success, or turns the form red and shows an error. Closing the form
' turns the RSSI auto-update timer back on.
Option Compare Text
Option Explicit On
Option Strict On

Public Class frm_Battery
    ''' <summary>
    ''' Set by any of the four AC spinner handlers. Save sends the AF command only while this is
    ''' True.
    ''' </summary>
    Private ACChanged As Boolean

    ''' <summary>
    ''' Shared by both send loops in Save; reaching 4 means every attempt failed.
    ''' </summary>
    Private retries As Byte

    Dim cmd As String


    ''' <summary>
    ''' Clamps into the spinner's range because NumericUpDown.Value throws on out-of-range values,
    ''' e.g. Minimum 0, Maximum 60 and a device value of 90 gives 60.
    ''' </summary>
    Private Sub set_spinner_value(ByRef spinner As NumericUpDown, ByVal value As Decimal)
        spinner.Value = Math.Max(spinner.Minimum, Math.Min(spinner.Maximum, value))
    End Sub

    Private Sub frm_Battery_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub

    Private Sub frm_Battery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Stays off for as long as the dialog is open; FormClosed re-enables it.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False

        If device.unitType.Contains("RM401") Then
            cmbType.Visible = False
            cmbType.Enabled = False

            lblBatType.Visible = True
            lblBatType.Enabled = True


            Me.Size = New System.Drawing.Size(269, 428)

            Dim APMOn As Boolean = True
            ' The AC outage group is only shown, and so only editable, when the device reports
            ' battery/solar/DC support.
            If Not device.has_BatSolarDcv() Then
                APMOn = False
            End If
            grpACPower.Visible = APMOn
            grpACPower.Enabled = APMOn

            lblText.Location = New Point(12, 328)
            cmdSave.Location = New Point(12, 371)
            cmdDone.Location = New Point(176, 371)

            ' Setting these values raises the ValueChanged handlers, which set ACChanged and
            ' enable Save; the resets further down in Load undo that.
            Me.set_spinner_value(spinnerFail, CDec(device.APMFailTime))
            Me.set_spinner_value(spinnerRestore, CDec(device.APMRestoreTime))
            Me.set_spinner_value(spinnerFailInterruptor, CDec(device.APMFailInterrupterTime))
            Me.set_spinner_value(spinnerRestoreInterruptor, CDec(device.APMRestoreInterrupterTime))
            If device.APMInterrupterEnabled Then
                spinnerFailInterruptor.Enabled = True
                spinnerRestoreInterruptor.Enabled = True
            Else
                spinnerFailInterruptor.Enabled = False
                spinnerRestoreInterruptor.Enabled = False
            End If
            ' batteryType is used as an index into batteryTypes, on both the RM401 and combo
            ' paths.
            lblBatType.Text = CStr(device.batteryTypes(Convert.ToInt32(device.batteryType)))
        Else
            cmbType.Visible = True
            cmbType.Enabled = True

            lblBatType.Visible = False
            lblBatType.Enabled = False

            Me.Size = New System.Drawing.Size(269, 240)

            lblText.Location = New Point(12, 146)
            cmdSave.Location = New Point(12, 188)
            cmdDone.Location = New Point(176, 188)
            grpACPower.Visible = False
            grpACPower.Enabled = False

            ' Items follow the order of batteryTypes, and Save sends SelectedIndex as the type
            ' number, so list position must match the device's numbering.
            cmbType.Items.Clear()
            For i As Integer = 0 To device.batteryTypes.Count - 1
                cmbType.Items.Add(device.batteryTypes(i).ToString)
            Next
            cmbType.SelectedItem = device.batteryTypes(Convert.ToInt32(device.batteryType))
        End If

        'SPECIAL CASE for the RM3012 --- BATTERY TYPE IS LOCKED IN CUZ WE DON'T WANT ANY CONFUSION
        If device.unitType.Contains("RM3012") Then
            ' On an RM3012 whose type is 1, the combo is forced to that type and disabled; other
            ' types stay selectable.
            If device.batteryType = 1 Then
                'lock down the combobox
                cmbType.SelectedItem = device.batteryTypes(Convert.ToInt32(device.batteryType))
                cmbType.Enabled = False
            End If
        End If


        configTool.tmrMain.Enabled = False

        ' Cleared after the spinners were filled so that loading alone never counts as an AC
        ' change.
        ACChanged = False

        Me.BackColor = Color.White
        cmdSave.Enabled = True
        cmdSave.Visible = True
        cmdSave.Text = "Save"

        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"

        dtInstallDate.Enabled = True
        chkToday.Enabled = True
        chkToday.Checked = False

        lblText.Text = ""

        lblVolts.Text = String.Format("{0:D}", device.BatteryVolts) & " V"
        ' DateTime.MinValue marks a device with no stored install date.
        If device.BatteryInstallDate <> DateTime.MinValue Then
            dtInstallDate.Value = Convert.ToDateTime(device.BatteryInstallDate)
        Else
            ' With no stored date, defaults to today; taking the date part drops the time
            ' of day.
            dtInstallDate.Value = Now.Date
        End If
        ' Disabled last because the control changes above fire handlers that enable Save.
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim acError As Boolean = False
        Dim batError As Boolean = False

        configTool.tmrMain.Enabled = False

        ' Holds the name of the running operation until it is cleared at the end of this method.
        configTool.bIsBusy = "frm_Battery::cmdSave_Click"
#Region "AC Outage settings  'AC Power fail restore options, interrupt"

        If ACChanged Then
            lblText.ForeColor = Color.Black
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
            lblText.Text = "Saving AC Power Outages Parameters..."
            Me.Refresh()

            ' Sends the four spinner values in order: fail, restore, fail interrupter, restore
            ' interrupter, e.g. "AF 30 10 5 5".
            cmd = "AF " & spinnerFail.Value.ToString & " " & spinnerRestore.Value.ToString & " " & spinnerFailInterruptor.Value.ToString & " " & spinnerRestoreInterruptor.Value.ToString

            retries = 0
            Do While retries < 4
                Dim temp As String = device.doTxRx(configTool.bhPort, cmd)

                ' A reply only counts as success when it is non-empty, contains "OK" and has no
                ' "ERR" in any letter case; anything else uses up one of the four attempts.
                If temp = "" Or temp.IndexOf("OK") < 0 Or temp.ToUpper.IndexOf("ERR") >= 0 Then
                    retries += CByte(1)
                Else
                    Exit Do
                End If
            Loop

            If retries = 4 Then
                acError = True
            Else
                ' Reads the AF settings back from the device after a successful write.
                Call device.GetData(configTool.bhPort, New bhCommand("AF", "", ""), Nothing, 4)
            End If
        End If
#End Region

        Dim stringDate As String
        Dim stringType As String
        stringDate = Format(dtInstallDate.Value, "MM/dd/yyyy")
        ' RM401 units always send type "1", because their type is only shown in a label; other
        ' units send the combo index.
        If device.unitType.Contains("RM401") Then
            stringType = "1"
        Else
            stringType = cmbType.SelectedIndex.ToString
        End If

        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdDone.Visible = False
        dtInstallDate.Enabled = False
        chkToday.Enabled = False
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Saving battery type and install date ..."
        Me.Refresh()

        ' Command is "bi", then the type number, then the date as MM/dd/yyyy.
        cmd = "bi " & stringType & " " & stringDate

        retries = 0
        Do While retries < 4
            Dim temp As String = device.doTxRx(configTool.bhPort, cmd)

            If temp = "" Or temp.IndexOf("OK") < 0 Or temp.ToUpper.IndexOf("ERR") >= 0 Then
                retries += CByte(1)
            Else
                Exit Do
            End If
        Loop

        If retries = 4 Then
            batError = True
        Else
            ' Get data
            Call device.GetData(configTool.bhPort, New bhCommand("bi", "", ""), Nothing, 4)
            device.apm.saveSettingsFileOnUnit()
            ' Closes only when both commands succeeded; if AF failed the form stays open to show
            ' the error.
            If Not acError Then Me.Close()
        End If

        If acError Or batError Then
            cmdSave.Enabled = True
            cmdSave.Visible = True
            cmdSave.Text = "Save"

            cmdDone.Visible = True
            cmdDone.Enabled = True
            cmdDone.Text = "Cancel"

            dtInstallDate.Enabled = True
            chkToday.Enabled = True

            lblText.ForeColor = Color.Black
            Me.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            ' When both commands failed, only the AC message is shown.
            If acError Then
                lblText.Text = "Could not save AC Power fail Restore Options."
            ElseIf batError Then
                lblText.Text = "Could not save battery information. Please verify battery type."
            End If
            Me.Refresh()
        End If
        ' Cleared only when AF was not rejected, so a failed AF is resent on the next Save.
        If Not acError Then ACChanged = False
        acError = False
        batError = False

        ' The main timer is resumed after every save attempt, whether it succeeded or failed.
        configTool.tmrMain.Enabled = True
        configTool.bIsBusy = ""
    End Sub

    Private Sub dtInstallDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtInstallDate.ValueChanged
        ' Compares only the formatted date part, so a time-of-day difference does not enable Save;
        ' choosing the stored date again does not disable it.
        If Not Format(dtInstallDate.Value, "MM/dd/yyyy").Equals(Format(device.BatteryInstallDate, "MM/dd/yyyy")) Then
            cmdSave.Enabled = True
        End If
    End Sub

    Private Sub chkToday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToday.CheckedChanged
        If chkToday.Checked Then
            ' Setting the value raises dtInstallDate_ValueChanged, which decides whether Save is
            ' enabled; unchecking leaves the date as it is.
            dtInstallDate.Value = Now.Date
        End If
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim response As MsgBoxResult = MsgBoxResult.No

        ' An enabled Save button is treated as unsaved changes, including after a failed save, so
        ' the user is asked before closing.
        If cmdSave.Enabled = True Then
            response = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If response = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This and the next three handlers are identical. Any AC spinner edit marks the AF command for
    ''' sending and enables Save.
    ''' </summary>
    Private Sub spinnerFailOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spinnerFail.ValueChanged
        ACChanged = True
        cmdSave.Enabled = True
    End Sub

    Private Sub spinnerRestoreOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spinnerRestore.ValueChanged
        ACChanged = True
        cmdSave.Enabled = True
    End Sub

    Private Sub spinnerFailOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spinnerFailInterruptor.ValueChanged
        ACChanged = True
        cmdSave.Enabled = True
    End Sub

    Private Sub spinnerRestoreOff_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spinnerRestoreInterruptor.ValueChanged
        ACChanged = True
        cmdSave.Enabled = True
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' Save is enabled only when the chosen index differs from the device's stored type;
        ' choosing the stored type again leaves Save as it was.
        If device.batteryType = cmbType.SelectedIndex Then
        Else
            cmdSave.Enabled = True
        End If
    End Sub
End Class
