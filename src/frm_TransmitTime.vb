' Lets the user edit a device's report time, report interval and, on units that have one, a
' capture time, then writes them to the unit over configTool.bhPort. Load pauses the main timer
' and the RSSI panel's auto-update and sets configTool.bIsBusy. FormClosing clears the busy flag,
' and FormClosed resumes the RSSI auto-update. Saving sends the report command with retries, then
' a capture-time command if one applies, and re-reads matching device.CommandList entries through
' GetData. It then asks device.apm to save the settings file. Option Compare Text makes the string
' comparisons between combo items and interval texts ignore case.
Option Compare Text

Public Class frm_TransmitTime

    Private Sub frm_TransmitTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    Private Sub frm_TransmitTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both timers stay off while the form is open; only the RSSI auto-update is turned back
        ' on, in FormClosed.
        configTool.tmrMain.Enabled = False
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False
        configTool.bIsBusy = "frm_TransmitTime::frm_TransmitTime_Load"

        Me.BackColor = Color.White

        cmdSave.Enabled = True
        cmdSave.Visible = True
        cmdSave.Text = "Save"
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"

        dtReportTime.Enabled = True
        dtCaptureTime.Enabled = True

        chkUseDelay.Enabled = True
        chkUseDelay.Checked = False

        lblText.Text = ""

        Try
            If Not device.hasCaptureTime Then
                dtCaptureTime.Visible = False
                lblCaptureTimeDesc.Visible = False
            Else
                dtCaptureTime.Visible = True
                lblCaptureTimeDesc.Visible = True
                Dim result As DateTime
                ' If CaptureTime does not parse, TryParse leaves result at DateTime.MinValue,
                ' which lies below the picker's MinDate, so the assignment throws; the Catch shows
                ' that only in debug mode.
                Date.TryParse(device.CaptureTime, result:=result)
                dtCaptureTime.Value = result
            End If
        Catch ex As Exception
            If bDebugMode Then MsgBox("CaptureTime = " & device.CaptureTime & vbCrLf & ex.Message)
        End Try

        Try
            Dim result As DateTime
            Date.TryParse(device.reportTime, result:=result)
            dtReportTime.Value = result
        Catch ex As Exception
            If bDebugMode Then MsgBox("ReportTime = " & device.reportTime & vbCrLf & ex.Message)
        End Try

        ' Each entry is the display text that device.transmitIntervals holds for that key; the
        ' keys run from 0 to 43200.
        cmbReportInterval.Items.Clear()

        With Me.cmbReportInterval.Items
            .Add(device.transmitIntervals.Item(0))
            .Add(device.transmitIntervals.Item(60))
            .Add(device.transmitIntervals.Item(120))
            .Add(device.transmitIntervals.Item(240))
            .Add(device.transmitIntervals.Item(360))
            .Add(device.transmitIntervals.Item(480))
            .Add(device.transmitIntervals.Item(720))
            .Add(device.transmitIntervals.Item(1440))
            .Add(device.transmitIntervals.Item(2880))
            .Add(device.transmitIntervals.Item(10080))
            .Add(device.transmitIntervals.Item(20160))
            .Add(device.transmitIntervals.Item(40320))
            .Add(device.transmitIntervals.Item(43200))
        End With

        Dim i As Integer = 0
        ' An unparsable reportInterval leaves i at 0, so the item for key 0 gets selected; this
        ' selection raises SelectedIndexChanged.
        Integer.TryParse(device.reportInterval, i)
        cmbReportInterval.SelectedItem = device.transmitIntervals.Item(i)

        If device.hasCaptureTime And Val(device.reportInterval) = 1440 Then
            dtCaptureTime.Enabled = True
        Else
            dtCaptureTime.Enabled = False
        End If

        ' Setting the pickers and the combo above raises their change handlers, which enable
        ' cmdSave; disabling it last means Save, and the discard prompt in cmdDone_Click, only
        ' become active after a user edit.
        cmdSave.Enabled = False

    End Sub


    ''' <summary>
    ''' Waits about delay_msec milliseconds by polling GetTickCount, pumping window messages with
    ''' DoEvents so the form keeps repainting.
    ''' </summary>
    Private Sub temp_delay(ByVal delay_msec As Integer)

        Dim timerMark As Long
        timerMark = GetTickCount() + delay_msec

        While GetTickCount() < timerMark
            Application.DoEvents()
        End While

    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim saveSuccess As Boolean = True
        Dim returnedString As String
        Dim command As String

        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdDone.Visible = False
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Saving report time and interval ..."
        Me.Refresh()

        Dim i, j As Integer

        ' The time is sent in 24-hour form; for example, 14:05:30 with the item for key 60 gives
        ' the command "rt 14 05 30 60".
        Dim rT As String = Format(dtReportTime.Value, "HH mm ss")
        Dim rI As String = "0"
        ' Reverse lookup from the selected display text to its key; if several values match, the
        ' last one enumerated wins, and rI stays "0" when none match.
        For Each entry As DictionaryEntry In device.transmitIntervals
            Dim tIP As DictionaryEntry = entry
            If tIP.Value.ToString = cmbReportInterval.SelectedItem Then rI = tIP.Key
        Next

        command = "rt " & rT & " " & rI


        ' Up to six attempts; any reply containing "OK" counts as success, so saveSuccess holds
        ' the outcome of the last attempt made.
        For j = 0 To 5
            returnedString = device.doTxRx(configTool.bhPort, command)
            If returnedString.IndexOf("OK") >= 0 Then
                saveSuccess = True
                Exit For
            Else
                saveSuccess = False
            End If
        Next

        If Not saveSuccess Then
            ' The longer message, which blames battery or signal, is shown when BatteryVolts is
            ' below 10 or the RSSI colour is anything but Lime.
            If Val(device.BatteryVolts) < 10 Or device.radio.RSSIcolor(Val(device.radio.RSSI)) <> Color.Lime Then
                showSaveFailure("Could not save Report time information due to errors possibly from low battery or low signal strength.  ")
            Else
                showSaveFailure("Could not save Report time information.  ")
            End If
        Else
            ' Each CommandList entry whose code contains "rt" is re-run through GetData after a
            ' successful send.
            For i = 0 To device.CommandList.Count - 1
                If device.CommandList.Item(i).code.Contains("rt") Then device.GetData(configTool.bhPort, device.CommandList.Item(i), Nothing, 4)
            Next
        End If

        Dim index As Byte = 0
        ' The capture time is skipped when the unit has none or the report save already failed.
        If Not device.hasCaptureTime OrElse Not saveSuccess Then
            index = 4
        Else

            Dim cT As String = Format(dtCaptureTime.Value, "HH mm ss")
            command = "ct " & cT
            For i = 0 To device.CommandList.Count - 1
                ' The command code of a CommandList entry containing "ct" replaces the default
                ' "ct"; the last such entry wins.
                If device.CommandList.Item(i).code.Contains("ct") Then command = device.CommandList.Item(i).code & " " & cT
            Next
            index = 0
            ' Up to five attempts; a reply succeeds only if it is non-empty, contains "OK" and
            ' contains no "ERR" in any letter case.
            While index <= 4
                returnedString = device.doTxRx(configTool.bhPort, command)
                If returnedString = "" Or returnedString.IndexOf("OK") < 0 Or returnedString.ToUpper.IndexOf("ERR") >= 0 Then
                    index = index + 1
                    saveSuccess = False
                Else
                    saveSuccess = True
                    Exit While
                End If
            End While

            If Not saveSuccess Then
                showSaveFailure("Could not save capture time information.  ")
            Else
                For i = 0 To device.CommandList.Count - 1
                    If device.CommandList.Item(i).code.Contains("ct") Then device.GetData(configTool.bhPort, device.CommandList.Item(i), Nothing, 4)
                Next
            End If
        End If

        ' The settings file is written only when every attempted save succeeded, and AndAlso keeps
        ' saveSettingsFileOnUnit from being called otherwise; 1 and 0 convert to True and False.
        If (saveSuccess) Then
            If saveSuccess AndAlso device.apm.saveSettingsFileOnUnit Then
                saveSuccess = 1
                Me.Close()
            Else
                saveSuccess = 0
                showSaveFailure("Could not save settings file on the unit.  ")
            End If
        End If
        configTool.bIsBusy = ""

    End Sub

    ''' <summary>A failed save turns the form red and offers only Close.</summary>
    Private Sub showSaveFailure(ByVal message As String)
        ' Hiding Save after it was disabled means cmdDone_Click closes the form at once, with no
        ' discard prompt.
        cmdSave.Visible = False
        cmdDone.Visible = True
        cmdDone.Text = "Close"
        lblText.ForeColor = Color.Black
        Me.BackColor = Color.Red
        lblText.Font = New Font(Me.Font, FontStyle.Bold)
        lblText.Text = message
        Me.Refresh()
    End Sub

    Private Sub dtReportTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtReportTime.ValueChanged
        ' Only a time of exactly midnight, compared to the second, is rejected: it shows an error
        ' icon and disables Save.
        If dtReportTime.Value.ToString("HH:mm:ss").Equals("00:00:00") Then
            errProvider.SetError(dtReportTime, "Time cannot be 00:00:00")
            errProvider.SetIconAlignment(dtReportTime, ErrorIconAlignment.MiddleLeft)
            cmdSave.Enabled = False
        Else
            errProvider.SetError(dtReportTime, "")
            cmdSave.Enabled = True
        End If
    End Sub

    Private Sub dtCaptureTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtCaptureTime.ValueChanged
        ' Any capture-time change enables Save; no value is rejected here.
        cmdSave.Enabled = True
    End Sub

    Private Sub chkUseDelay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDelay.CheckedChanged
        ' Each check adds a random 0 to under 900 seconds to the current report time; for example,
        ' 02:00:00 with Rnd 0.5 becomes 02:07:30. Unchecking leaves the time as it is, and the
        ' change re-runs the midnight check.
        If chkUseDelay.Checked Then
            Dim temp As Date = dtReportTime.Value
            Dim newval As Double
            Randomize()
            newval = 900 * Rnd()
            dtReportTime.Value = temp.AddSeconds(newval)
        End If
    End Sub


    Private Sub cmbReportInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportInterval.SelectedIndexChanged
        ' Capture time is shown and editable only for the item with key 1440 on units that have a
        ' capture time; Save follows the same midnight rule as dtReportTime_ValueChanged.
        Dim tFB As Boolean = (cmbReportInterval.SelectedItem = device.transmitIntervals.Item(1440))
        Dim tVis As Boolean = device.hasCaptureTime And (tFB = True)
        dtCaptureTime.Visible = tVis
        dtCaptureTime.Enabled = tVis
        lblCaptureTimeDesc.Visible = tVis
        If dtReportTime.Value.ToString("HH:mm:ss").Equals("00:00:00") Then cmdSave.Enabled = False Else cmdSave.Enabled = True
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim result As MsgBoxResult = MsgBoxResult.No
        ' An enabled Save means an unsent edit, so the user must confirm the discard; answering No
        ' keeps the form open.
        If cmdSave.Enabled = True Then
            result = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If result = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub frm_TransmitTime_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path, including Cancel and a successful save.
        configTool.bIsBusy = ""
    End Sub

    Private Sub frm_TransmitTime_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Restores the RSSI auto-update that Load paused.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True

    End Sub
End Class
