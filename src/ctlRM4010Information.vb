''' <summary>
''' Shows the interrupter settings held by the shared `device` object in read-only text boxes. On
''' load, the control is filled only when the interrupter is enabled; otherwise the whole control
''' and its link are disabled. `populate` turns mode codes and flags into display text and chooses
''' how the start and stop fields look for each mode. The link stops `configTool.tmrMain`, opens the
''' settings dialog modally and then fills the control again.
''' </summary>
Public Class ctlRM4010Information

    Private rv As Object
    Private Sub ctl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        ' When disabled, `populate` is skipped, so the text boxes keep whatever they already held.
        If device.APMInterrupterEnabled Then
            lnkChangeInterruptSettings.Enabled = True
            Me.Enabled = True
            populate()
        Else
            lnkChangeInterruptSettings.Enabled = False
            Me.Enabled = False
        End If
    End Sub

    Sub populate()
        Dim i, j, k As Integer

        With Me
            .txtEnabled.Text = IIf(device.APMInterrupterEnabled, "Yes", "No ")
            ' Codes 0, 1 and 2 have their own names; any other value, such as 3, shows as
            ' "Continuous".
            .txtMode.Text = IIf(device.APMInterrupterMode = 0, "Off", IIf(device.APMInterrupterMode = 1, "Daily", IIf(device.APMInterrupterMode = 2, "Start/Stop", "Continuous")))
            ' The invariant culture always gives a period as decimal mark, and the format gives
            ' one decimal, e.g. 12 becomes "12.0".
            .txtOffTime.Text = device.APMInterrupterOffTime.ToString("###0.0", System.Globalization.CultureInfo.InvariantCulture)
            .txtOnTime.Text = device.APMInterrupterOnTime.ToString("###0.0", System.Globalization.CultureInfo.InvariantCulture)

            ' i is the first space in the start date. If i < 1 (no space, or a leading space), the
            ' whole date string is used; otherwise only the text before it.
            i = device.APMInterrupterStartDate.IndexOf(" ")
            ' j is the start time's first colon and k the stop time's. Substring(0, j + 3) keeps
            ' the text through two characters after it, e.g. "14:30:00" gives j = 2 and "14:30".
            j = device.APMInterrupterStartTime.IndexOf(":")
            k = device.APMInterrupterStopTime.IndexOf(":")
            If device.APMInterrupterMode = 2 Then   'Start/Stop
                If i < 1 Then
                    .txtStartDate.Text = device.APMInterrupterStartDate & " " & device.APMInterrupterStartTime.Substring(0, j + 3)
                Else
                    .txtStartDate.Text = device.APMInterrupterStartDate.Substring(0, i) & " " & device.APMInterrupterStartTime.Substring(0, j + 3)
                End If

                ' i is reused for the stop date and follows the same rule.
                i = device.APMInterrupterStopDate.IndexOf(" ")
                If i < 1 Then
                    .txtStopDate.Text = device.APMInterrupterStopDate & " " & device.APMInterrupterStopTime.Substring(0, k + 3)
                Else
                    .txtStopDate.Text = device.APMInterrupterStopDate.Substring(0, i) & " " & device.APMInterrupterStopTime.Substring(0, k + 3)
                End If

                .lblStartDate.Text = "Start Date/Time"
                .lblStopDate.Text = "Stop Date/Time"
                .lblStopDate.Enabled = True
                .lblStartDate.Enabled = True

            ElseIf device.APMInterrupterMode = 1 Then     'Daily
                ' Daily mode shows times only, with no date.
                .txtStartDate.Text = device.APMInterrupterStartTime.Substring(0, j + 3)
                .txtStopDate.Text = device.APMInterrupterStopTime.Substring(0, k + 3)

                .lblStartDate.Text = "Start Time"
                .lblStopDate.Text = "Stop Time"
                .lblStopDate.Enabled = True
                .lblStartDate.Enabled = True
            Else        'Continuous or Off
                ' Off and any other mode blank both fields and grey out their labels.
                .lblStartDate.Text = "N/A"
                .lblStopDate.Text = "N/A"
                .lblStopDate.Enabled = False
                .lblStartDate.Enabled = False

                .txtStopDate.Text = ""
                .txtStartDate.Text = ""
            End If

            .txtUnitNum.Text = device.APMInterrupterUnitNum
            .txtNumUnits.Text = device.APMInterrupterNumUnits
            .txtDelay.Text = device.APMInterrupterDelay
            .txtOutput.Text = IIf(device.APMInterrupterOutput, "Normally Open", "Normally Closed")
            .txtSyncMode.Text = IIf(device.APMInterrupterSync, "Off/On", "On/Off")

        End With
    End Sub

    Public Sub clearValues()

        With Me
        End With

    End Sub

    Private Sub lnkChangeInterruptSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeInterruptSettings.LinkClicked
        ' The main timer is turned off before the dialog opens and is not turned back on here.
        configTool.tmrMain.Enabled = False

        If device.APMInterrupterEnabled = True Then
            frm_RM4010InterrupterSettings.ShowDialog()
            ' Runs after the modal dialog closes, so any changed settings in `device` are shown.
            populate()
        End If

    End Sub
End Class
