' Shows the unit's clock beside the PC clock and writes a new time, plus a UTC offset where the
' unit has one, through device calls on configTool.bhPort. Load pauses the main and RSSI polling
' timers, reads the unit time and starts tmrClockUpdate, which refreshes both clocks each tick
' until the user edits the picker. Save sends "st", then "uo", then for some unit codes "rt", each
' with up to four tries, and turns the form red at the first failure. _clockChanged is shared by
' the tick, the picker handler and the buttons so that the timer never overwrites an edit.
Option Compare Text
Public Class frm_Clock
    Dim currentOffset As TimeSpan
    ''' <summary>
    ''' Undoes Load's timer changes. The main and RSSI polling timers stay off for as long as this
    ''' form is open.
    ''' </summary>
    Private Sub frm_Clock_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tmrClockUpdate.Enabled = False
        configTool.tmrMain.Enabled = True
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub
    Private Sub frm_Clock_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        configTool.tmrMain.Enabled = False
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False
        device.ReadTime(configTool.bhPort)
        If device.SetTime > Nothing Then
            dtControllerClock.Value = device.SetTime
        End If
        lblPCClock.Text = Now.ToString("HH:mm:ss")
        lblText.Text = ""
        cmdSave.Visible = True
        cmdSave.Enabled = False
        cmdSave.Text = "Save"
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"
        Me.BackColor = Color.White
        chkSetToPCTime.Checked = False

        Dim z = TimeZone.CurrentTimeZone
        Dim localTime = DateTime.Now
        Dim year = localTime.Year
        Dim guessedUtcTime = z.ToUniversalTime(localTime)
        ' Stored for the tick, which copies the PC offset into nmTimeZone when "set to PC time" is
        ' checked.
        currentOffset = z.GetUtcOffset(localTime)
        If device.hasUTCOffset = True Then
            nmTimeZone.Visible = True
            lblUTCOffset.Visible = True
            ' An offset outside -13 to 13 is shown as 0 instead of being loaded into the spinner.
            If device.UTCoffset <= 13 AndAlso device.UTCoffset >= -13 Then
                nmTimeZone.Value = device.UTCoffset
            Else
                nmTimeZone.Value = 0
            End If
        Else
            nmTimeZone.Visible = False
            lblUTCOffset.Visible = False
            nmTimeZone.Value = 0
        End If
        tmrClockUpdate.Enabled = True
        _clockChanged = False
    End Sub

    ''' <summary>
    ''' Runs before FormClosed. The clock timer is stopped first so that no tick reads the unit
    ''' while the "st" command is passed to GetData.
    ''' </summary>
    Private Sub frm_Clock_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        tmrClockUpdate.Enabled = False
        device.GetData(configTool.bhPort, New bhCommand("st", "", ""), Nothing, 4)
    End Sub

    Private Sub cmdDone_Click(sender As System.Object, e As System.EventArgs) Handles cmdDone.Click
        Dim response As MsgBoxResult = MsgBoxResult.No
        ' An enabled Save button means the picker was edited and not yet sent, so only then is the
        ' user asked before the form closes.
        If cmdSave.Enabled = True Then
            response = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If response = MsgBoxResult.Yes Then
                _clockChanged = False
                Me.Close()
            End If
        Else
            _clockChanged = False
            Me.Close()
        End If
    End Sub

    Private Sub cmdAccept_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        _clockChanged = False
        Dim allTestPassed As Boolean = True
        tmrClockUpdate.Enabled = False
        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdDone.Visible = False
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Updating unit clock ..."
        Me.Refresh()
        Dim response As String
        Dim count As Byte = 0
        ' The command is "st" followed by hours, minutes and seconds separated by spaces, e.g.
        ' 14:05:09 becomes "st 14 05 09".
        Dim comStr As String = "st "
        If chkSetToPCTime.Checked = True Then
            comStr &= Now.ToString("HH mm ss")
        Else
            comStr &= dtControllerClock.Value.ToString("HH mm ss")
        End If
        ' Up to four tries. A reply counts as good only if it is non-empty, contains "OK" and has
        ' no "ERR" in any letter case. The first good reply ends the loop with allTestPassed True.
        While count < 4
            response = device.doTxRx(configTool.bhPort, comStr)
            If response = "" Or response.IndexOf("OK") < 0 Or response.ToUpper.IndexOf("ERR") >= 0 Then
                count += 1
                allTestPassed = False
            Else
                allTestPassed = True
                Exit While
            End If
        End While
        ' The offset is only sent after the time was accepted, e.g. a spinner value of -5 gives
        ' "uo -5".
        If allTestPassed AndAlso device.hasUTCOffset = True Then
            count = 0
            lblText.Text = "Updating unit UTC offset ..."
            Me.Refresh()
            comStr = "uo " & nmTimeZone.Value
            While count < 4
                response = device.doTxRx(configTool.bhPort, comStr)
                If response = "" Or response.IndexOf("OK") < 0 Or response.ToUpper.IndexOf("ERR") >= 0 Then
                    count += 1
                    allTestPassed = False
                Else
                    allTestPassed = True
                    Exit While
                End If
            End While
        End If
        If allTestPassed = False Then
            cmdSave.Visible = False
            cmdDone.Visible = True
            cmdDone.Text = "Close"
            lblText.ForeColor = Color.Black
            Me.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            lblText.Text = "Unable to set unit clock."
            Me.Refresh()
        Else
            count = 0
            ' For these unit codes, the stored report time and interval are sent again as "rt HH
            ' mm ss interval" after a successful clock update.
            If device.BHUnitCode = 19 Or device.BHUnitCode = 41 Or device.BHUnitCode = 51 Or device.BHUnitCode = 52 Or device.BHUnitCode = 53 Then
                lblText.Text = "Resending report time ..."
                comStr = "rt " & device.reportTime.ToString("HH mm ss") & " " & device.reportInterval
                While count < 4
                    response = device.doTxRx(configTool.bhPort, comStr)
                    If response = "" Or response.IndexOf("OK") < 0 Or response.ToUpper.IndexOf("ERR") >= 0 Then
                        count += 1
                        allTestPassed = False
                    Else
                        allTestPassed = True
                        Exit While
                    End If
                End While
            End If
            If allTestPassed = False Then
                cmdSave.Visible = False
                cmdDone.Visible = True
                cmdDone.Text = "Close"
                lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                lblText.Font = New Font(Me.Font, FontStyle.Bold)
                lblText.Text = "Unable to re-save report time."
                Me.Refresh()
            Else
                ' Both settings go through GetData again before the form closes, each call passing
                ' 4 as its last argument.
                device.GetData(configTool.bhPort, New bhCommand("st", "", ""), Nothing, 4)
                device.GetData(configTool.bhPort, New bhCommand("uo", "", ""), Nothing, 4)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub chkSetToPCTime_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSetToPCTime.CheckedChanged
    End Sub

    Private Sub tmrClockUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles tmrClockUpdate.Tick
        ' The tick is skipped while configTool.bIsBusy is non-empty, so no port traffic is sent
        ' alongside another operation.
        If configTool.bIsBusy.Length > 0 Then Exit Sub
        ' The timer is stopped during the tick so that a slow ReadTime cannot let another tick
        ' start before this one ends.
        tmrClockUpdate.Enabled = False
        lblPCClock.Text = Now.ToString("HH:mm:ss")
        If _clockChanged = False Then
            If chkSetToPCTime.Checked = True Then
                dtControllerClock.Value = Now

                ' Only whole hours are used, so an offset of +5:30 gives 5. Hours must be above
                ' -13 and at most 13.
                If device.hasUTCOffset AndAlso currentOffset.Hours <= 13 AndAlso currentOffset.Hours > -13 Then
                    nmTimeZone.Value = currentOffset.Hours
                End If
            Else
                device.ReadTime(configTool.bhPort)
                If device.SetTime <> Nothing Then
                    dtControllerClock.Value = device.SetTime
                End If
            End If
            ' Assigning the picker above raised ValueChanged, which set the flag. It is cleared
            ' here so that the timer keeps updating the picker.
            _clockChanged = False
        End If
        tmrClockUpdate.Enabled = True
    End Sub

    Private _clockChanged As Boolean
    ''' <summary>
    ''' Fires for user edits and for every value the code assigns. Once the flag is set, the tick
    ''' stops refreshing the picker.
    ''' </summary>
    Private Sub dtControllerClock_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtControllerClock.ValueChanged
        cmdSave.Enabled = True
        _clockChanged = True
    End Sub
End Class
