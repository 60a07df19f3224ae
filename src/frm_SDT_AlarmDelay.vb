''' <summary>
''' Dialog for viewing and changing the device's alarm delay, validating the entry and writing it
''' over Modbus. Load pauses the RSSI panel's auto-update timer, and FormClosed turns it back on, so
''' it stays paused while the dialog is open. Load picks the allowed range and unit from the unit
''' code and shows the stored delay. TextChanged colours the field and enables Save. Save checks the
''' value again, closes without writing if it is unchanged, and otherwise writes it, then closes or
''' shows a failure state.
''' </summary>
Public Class frm_SDT_AlarmDelay

    ''' <summary>
    ''' Both fields are replaced in Load before any validation uses them.
    ''' </summary>
    Dim maxval As Integer = 1440
    Dim delayUnit As String = "seconds"
    Private Sub frm_SDT_AlarmDelay_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every way the dialog closes, including after a failed write, so the timer
        ' disabled in Load is always turned back on.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub

    Private Sub frm_SDT_AlarmDelay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False

        ' Listed codes allow up to 86400 seconds and all others up to 1440 minutes; both limits
        ' equal 24 hours.
        Select Case globals.device.BHUnitCode
            Case 20, 25, 36, 47, 48, 49, 50, 57
                maxval = 86400
                delayUnit = "seconds"
            Case Else
                maxval = 1440
                delayUnit = "minutes"
        End Select

        'Check for a delay time that has already been written to the configuration
        txtAlarmDelay.Text = globals.device.modbus.AlarmDelay.ToString

        'Populate or update Text components
        txtAlarmDelay.Enabled = True
        txtAlarmDelay.Focus()

        'Set text colors, fonts, visibility, and button text
        lblText.Text = "Enter the alarm delay in " & delayUnit & ". Values between 0 and " & CStr(maxval) & " are acceptable."
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        cmdSave.Visible = True
        ' Setting the textbox text above fires TextChanged, which enables Save, so it is disabled
        ' again here to stay off until the user edits.
        cmdSave.Enabled = False
        cmdSave.Text = "Save"
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"
        Me.BackColor = Color.White
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim result As MsgBoxResult

        ' An enabled Save button acts as the "edited" flag, so any edit prompts, even one typed
        ' back to the original value.
        If cmdSave.Enabled = True Then
            result = MsgBoxResult.No
            result = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If result = MsgBoxResult.Yes Then
                Me.Close()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Validate user input
        Dim delay As Integer
        ' TryParse accepts only whole numbers. In minutes mode "1440" passes, while "1441", "90.5"
        ' and an empty box fail.
        If Integer.TryParse(txtAlarmDelay.Text, delay) = True AndAlso delay >= 0 AndAlso delay <= maxval Then
            'Set text colors and fonts
            lblText.ForeColor = Color.Black
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
        Else
            'Check if input is out of the minimum/maximum range
            With lblText
                .Text = "Whole number between 0 and " & CStr(maxval) & " required. Enter the alarm delay in " & CStr(delayUnit) & "."
                .ForeColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
            End With
            Exit Sub
        End If

        ' An unchanged value closes the dialog without sending a write.
        If delay = globals.device.modbus.AlarmDelay Then
            Me.Close()
            Exit Sub
        End If

        'Set font style and update formats
        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdDone.Visible = False
        txtAlarmDelay.Enabled = False
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)

        ' Attempt to write the Alarm Delay
        lblText.Text = "Writing Alarm Delay of " & txtAlarmDelay.Text & _
            " to the " & globals.device.unitType & " unit."
        ' The form is repainted before the blocking write so the "Writing" message appears.
        Me.Refresh()
        If globals.device.modbus.saveAlarmDelay(configTool.bhPort, delay) = False Then
            'Write failed, set fonts and formats and exit sub
            cmdSave.Visible = False
            cmdDone.Visible = True
            cmdDone.Text = "Close"
            txtAlarmDelay.Enabled = False
            lblText.ForeColor = Color.Black
            ' On failure the input stays disabled and Save is hidden, so the only choice is Close.
            Me.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            lblText.Text = "Could not write Alarm Delay of " & txtAlarmDelay.Text & _
                " to the " & globals.device.unitType & " unit."
            Me.Refresh()
        Else
            'Write was successful, close form
            Me.Close()
        End If
    End Sub

    Private Sub txtAlarmDelay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlarmDelay.TextChanged
        'Validate user input
        If IsNumeric(txtAlarmDelay.Text) = True And Val(txtAlarmDelay.Text) >= 0 And Val(txtAlarmDelay.Text) <= maxval Then
            txtAlarmDelay.BackColor = Color.White
        Else
            txtAlarmDelay.BackColor = Color.Red
        End If

        'Enable the save button
        cmdSave.Enabled = True
    End Sub
End Class
