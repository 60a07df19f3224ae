' Provides a dialog for choosing which input states trigger a read and packet, and an optional
' debounce time in seconds. Load fills the controls from the values cached in device.modbus, and
' disables the RSSI panel's auto-update timer until FormClosed turns it back on. Edits enable the
' Save button, so its Enabled state also marks unsaved changes for cmdDone_Click. Saving sends an
' "mc" trigger command with retries and then writes the debounce value. On success it re-reads the
' "mc" and "db" commands so the cache matches the unit, then closes; on failure the form turns red
' and stays open.
Option Compare Text

Public Class frm_SDT_TriggerSettings

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' Starts at No so that the form stays open unless the user confirms discarding the unsaved
        ' changes that an enabled Save button signals.
        Dim confirmClose As MsgBoxResult = MsgBoxResult.No
        If cmdSave.Enabled = True Then
            confirmClose = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If confirmClose = MsgBoxResult.Yes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim inputTriggerSetOKflag As Boolean = False
        Dim cmd As String
        Dim inputTriggerCharacterCode As String
        Dim debounceSetOKFlag As Boolean = False
        Dim debounceOutOfRange As Boolean = False

        ' Disables Save and hides Done while the port traffic runs, so the command cannot be sent
        ' twice or the form closed partway through.
        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        Me.cmdDone.Visible = False
        Me.lblText.ForeColor = Color.Black
        Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
        Me.lblText.Text = "Changing trigger"

        ' Maps the selected radio button to the trigger letter b, l, h or n. Load maps the same
        ' letters back, in upper case, from device.modbus.AlarmInputCondition.
        If Me.rbBoth.Checked = True Then
            inputTriggerCharacterCode = "b"
        ElseIf Me.rbLow.Checked = True Then
            inputTriggerCharacterCode = "l"
        ElseIf Me.rbHigh.Checked = True Then
            inputTriggerCharacterCode = "h"
        Else
            inputTriggerCharacterCode = "n"
        End If

        Me.Refresh()
        cmd = "mc " & inputTriggerCharacterCode

        'Send command
        Dim tries As Byte = 0
        Dim response As String
        ' Makes up to four attempts. An attempt succeeds only if the reply is non-empty, contains
        ' "OK" and has no "ERR" in any case. If all four fail, tries ends at 4.
        While tries < 4
            response = device.doTxRx(configTool.bhPort, cmd)
            If response = "" Or response.IndexOf("OK") < 0 Or (response.ToUpper.IndexOf("ERR") >= 0) Then
                tries += 1
            Else
                inputTriggerSetOKflag = True
                Exit While
            End If
        End While
        If tries = 4 Then
            inputTriggerSetOKflag = False
        End If

        ' Modified is set by user edits, so an untouched debounce box is not written to the unit.
        If txtDebounce.Modified Then
            ' The value is in seconds and is sent in sixteenths of a second, so the scaled value
            ' must fit 0 to 65535. For example, 4095 gives 65520 and passes, while 4096 gives
            ' 65536 and is out of range.
            If (Val(txtDebounce.Text) < 0) Or ((Val(txtDebounce.Text) * 16) > 65535) Or (txtDebounce.Text = String.Empty) Or (Microsoft.VisualBasic.IsNumeric(txtDebounce.Text) = False) Then 'max value of input is 4095
                debounceSetOKFlag = False

                debounceOutOfRange = True
            Else
                ' Rounds to the nearest sixteenth. For example, 2.5 seconds is sent as 40, and 0.1
                ' seconds (1.6) is sent as 2.
                Dim debounceValueToSend As Integer = CInt(Math.Round(Val(txtDebounce.Text) * 16))
                debounceSetOKFlag = device.modbus.saveTriggerDebounce(configTool.bhPort, debounceValueToSend)
            End If
        Else
            debounceSetOKFlag = True ' To avoid displaying an error message because the debounce setting wasn't changed
        End If

        ' Cleared whatever the outcome, so a later save does not resend this debounce value unless
        ' the user edits it again.
        txtDebounce.Modified = False

        If (inputTriggerSetOKflag = False) Or (debounceSetOKFlag = False) Then
            ' A trigger failure takes priority over a debounce error in the message. Both error
            ' paths hide Save and leave only Close, so the user must reopen the form to retry.
            If inputTriggerSetOKflag = False Then
                Me.cmdSave.Visible = False
                Me.cmdDone.Visible = True
                Me.cmdDone.Text = "Close"
                Me.lblText.ForeColor = Color.Black
                Me.BackColor = Color.Red
                Me.lblText.Font = New Font(Me.Font, FontStyle.Bold)
                Me.lblText.Text = "Could not set Input Trigger Condition"
            Else 'this means that the debouncing was not set --> display error message
                If (debounceOutOfRange) Then
                    Me.lblDebounce.Text = "Debounce Value Out of Range. (Range is 0 - 4095)"
                Else
                    Me.lblDebounce.Text = "Could not set Debounce Setting"
                End If
                Me.cmdSave.Visible = False
                Me.cmdDone.Visible = True
                Me.cmdDone.Text = "Close"
                Me.lblDebounce.ForeColor = Color.Black
                Me.BackColor = Color.Red
                Me.lblDebounce.Font = New Font(Me.Font, FontStyle.Bold)
                debounceOutOfRange = False
            End If
            Me.Refresh()
        Else

            ' Re-reads only the trigger and debounce commands, so that the values cached in
            ' device.modbus match what the unit now holds the next time this form loads.
            For Each bhCMD As bhCommand In device.modbus.modbusCommandList
                If (bhCMD.code.Contains("mc")) Then
                    device.modbus.GetData(configTool.bhPort, bhCMD, Nothing)
                End If
                If (bhCMD.code.Contains("db")) Then
                    device.modbus.GetData(configTool.bhPort, bhCMD, Nothing)
                End If
            Next

            ' Puts the controls back to their Load state before closing.
            Me.cmdSave.Visible = True
            Me.cmdDone.Visible = True
            Me.cmdSave.Text = "Save"
            Me.cmdDone.Text = "Close"
            Me.lblText.ForeColor = Color.Black
            Me.BackColor = Color.White
            Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
            Me.lblText.Text = "Select which input states you want to use to trigger a read and packet"
            Me.lblDebounce.ForeColor = Color.Black
            Me.lblDebounce.Font = New Font(Me.Font, FontStyle.Regular)
            Me.lblDebounce.Text = "Debounce Settings ( in seconds )"
            Me.Refresh()
            Me.Close()
        End If
    End Sub

    Private Sub frm_SDT_TriggerSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Turns back on the timer that Load turned off, so the RSSI panel resumes auto-updating
        ' only after this dialog has gone.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub

    Private Sub frm_SDT_TriggerSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False

        Me.cmdSave.Visible = True
        Me.cmdDone.Visible = True
        Me.cmdSave.Text = "Save"
        Me.cmdDone.Text = "Close"
        Me.lblText.ForeColor = Color.Black
        Me.BackColor = Color.White
        Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
        Me.lblText.Text = "Select which input states you want to use to trigger a read and packet"
        Me.lblDebounce.ForeColor = Color.Black
        Me.lblDebounce.Font = New Font(Me.Font, FontStyle.Regular)
        Me.lblDebounce.Text = "Debounce Settings ( in seconds )"
        Me.Refresh()

        Me.rbBoth.Enabled = True
        Me.rbLow.Enabled = True
        Me.rbHigh.Enabled = True
        Me.rbNone.Enabled = True
        Me.rbBoth.Checked = False
        Me.rbLow.Checked = False
        Me.rbHigh.Checked = False
        Me.rbNone.Checked = False
        Me.txtDebounce.Enabled = True

        Dim firmware_version As Decimal = device.version_number()
        Dim RM3012 As Boolean = device.unitType.Contains("RM3012")
        ' The debounce field is shown only for a SAT radio with firmware 2.08 or later, or when
        ' the unit type contains RM3012. Otherwise the hidden box is never Modified, and saving
        ' treats the debounce setting as unchanged.
        If (device.radio.radioType = "SAT" And firmware_version >= 2.08D) Or RM3012 Then
            Me.lblDebounce.Visible = True
            Me.txtDebounce.Visible = True
            Me.txtDebounce.Text = device.modbus.Debounce.ToString
        Else
            Me.lblDebounce.Visible = False
            Me.txtDebounce.Visible = False
        End If

        ' The stored condition selects a radio button only when it appears in
        ' ModbusAlarmInputConditions. Otherwise every button is left unchecked.
        If device.modbus.ModbusAlarmInputConditions.Contains(device.modbus.AlarmInputCondition) Then
            Select Case device.modbus.AlarmInputCondition.ToUpper
                Case "B"
                    Me.rbBoth.Checked = True
                Case "L"
                    Me.rbLow.Checked = True
                Case "N"
                    Me.rbNone.Checked = True
                Case "H"
                    Me.rbHigh.Checked = True
            End Select
        Else
            Me.rbNone.Enabled = True
        End If

        ' Save is disabled before the change handlers are attached, so the Checked and Text values
        ' set above do not count as user changes.
        cmdSave.Enabled = False

        AddHandler rbBoth.CheckedChanged, AddressOf rb_Clicked
        AddHandler rbNone.CheckedChanged, AddressOf rb_Clicked
        AddHandler rbLow.CheckedChanged, AddressOf rb_Clicked
        AddHandler rbHigh.CheckedChanged, AddressOf rb_Clicked
        AddHandler txtDebounce.TextChanged, AddressOf tx_Changed

    End Sub

    Private Sub rb_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHigh.Click, rbLow.Click, rbNone.Click, rbNone.Click
        Dim rb As RadioButton
        rb = CType(sender, RadioButton)
        ' CheckedChanged fires both for the button being cleared and for the one being set, so
        ' only the newly checked button enables Save.
        If rb.Checked Then
            cmdSave.Enabled = True
        End If
    End Sub

    Private Sub tx_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDebounce.TextChanged
        Dim tb As TextBox
        tb = CType(sender, TextBox)
        Dim RM3012 As Boolean = device.unitType.Contains("RM3012")
        ' Most units enable Save on any user edit and leave range checking to cmdAccept_Click.
        ' Units with RM3012 in the type are validated on every keystroke instead: a non-numeric
        ' value or one outside 0 to 4095 turns the box red and disables Save.
        If (Not RM3012) Then
            If tb.Modified Then
                cmdSave.Enabled = True
            End If
        Else
            Dim maxDebounceValue As Integer = 4095
            If Not (IsNumeric(tb.Text) And (Val(tb.Text) >= 0) And (Val(tb.Text) <= maxDebounceValue)) Then
                tb.BackColor = Color.Red
                cmdSave.Enabled = False
            Else
                tb.BackColor = Color.White
                cmdSave.Enabled = True
            End If
        End If
    End Sub

End Class
