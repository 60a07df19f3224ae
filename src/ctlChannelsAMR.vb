' Shows the first AMR channel of the shared device: meter factor, first dial position, units per
' pulse, current reading, a computed sensor equivalent and an open/closed input indicator. Reads
' go through readNow, which claims the shared configTool busy flag around the device call, and
' populate then redraws everything from the device data. Auto-update drives the same pair from a
' timer of about one second, and EndUpdates stops it when the page is left.
Option Compare Text
Imports UniversalConfigTool.globals
Public Class ctlChannelsAMR
    Private Sub ctlChannelsAMR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' control back color
        Me.BackColor = CONTROL_COLOR

        populate()

        chkAutoUpdate.Checked = False
        tmrAutoUpdate.Enabled = False

    End Sub

    Public Sub EndUpdates()
        ' when an updated page is left, call this sub
        chkAutoUpdate.Checked = False
        tmrAutoUpdate.Enabled = False

    End Sub
    Public Sub populate()
        ' get data from channel
        With Me

            .lblMeterFactor.Text = device.AMRChannels(0).MeterFactor.ToString
            ' The dial position is a power of ten, so FirstIndexToRead 3 shows 100 and
            ' FirstIndexToRead 1 shows 1.
            .lblFirstDialPosition.Text = (10 ^ (device.AMRChannels(0).FirstIndexToRead - 1)).ToString
            .lblUnitsPerPulse.Text = device.AMRChannels(0).EngUnitsPerPulse.ToString
            .lblReading.Text = device.AMRChannels(0).CurrentRead.ToString

            With device.AMRChannels(0)
                ' The result is stored back on the channel as well as shown. For example,
                ' CurrentRead 5, MeterFactor 10, EngUnitsPerPulse 0.5 and PulsesToNextIncrement 4
                ' give 25 + (10 - 4) * 0.5 = 28.
                .sensorEquivalent = (.CurrentRead * .MeterFactor * .EngUnitsPerPulse) + ((.MeterFactor - .PulsesToNextIncrement) * .EngUnitsPerPulse)
                lblMeaning.Text = .sensorEquivalent.ToString
            End With

            showOpenClose()
        End With
    End Sub
    Private Sub showOpenClose()
        With Me

            ' Only an input of 0 lights Close; any other value lights Open, and the unlit label is
            ' hidden by making it transparent.
            If device.AMRChannels(0).GetInput = 0 Then

                .lblOpenState.BackColor = Color.Transparent
                .lblOpenState.ForeColor = Color.Transparent
                .lblCloseState.BackColor = Color.Lime
                .lblCloseState.ForeColor = Color.Black
            Else
                .lblCloseState.BackColor = Color.Transparent
                .lblCloseState.ForeColor = Color.Transparent
                .lblOpenState.BackColor = Color.Lime
                .lblOpenState.ForeColor = Color.Black
            End If

        End With

    End Sub


#Region " Real time updates"
    Private Sub btnReadNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadNow.Click
        readNow()
        populate()
    End Sub
    Private Sub chkAutoUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoUpdate.CheckedChanged
        ' turn on auto-updates
        tmrAutoUpdate.Interval = 999

        ' Toggling the box is what starts or stops the timer, so other code can switch updates by
        ' setting Checked alone.
        If chkAutoUpdate.Checked = True Then
            ' turn on timer
            tmrAutoUpdate.Enabled = True
            btnReadNow.Text = "Auto ..."
            btnReadNow.Enabled = False

        Else
            ' turn off timer
            tmrAutoUpdate.Enabled = False
            btnReadNow.Text = "Read Now"
            btnReadNow.Enabled = True

        End If
    End Sub

    Private Sub tmrAutoUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoUpdate.Tick
        ' While another operation holds the busy flag, the tick is skipped but the timer keeps
        ' running, so the next tick retries.
        If configTool.bIsBusy.Length > 0 Then Exit Sub

        ' The timer and checkbox are paused during the read so a slow read can't be re-entered or
        ' toggled halfway, then both are restored.
        chkAutoUpdate.Enabled = False
        tmrAutoUpdate.Enabled = False

        readNow()
        populate()

        tmrAutoUpdate.Enabled = True
        chkAutoUpdate.Enabled = True

    End Sub
    Private Sub readNow()

        With configTool
            .mnuReadUnitSettings.Enabled = False

            ' When the flag is already held, no read happens, and the caller's populate just
            ' redraws the existing data.
            If configTool.bIsBusy.Length <= 0 Then
                configTool.bIsBusy = "ctlChannelsAMR::readNow"
                .tmrMain.Enabled = False

                .Cursor = Cursors.WaitCursor
                .showProgress(True, "", "")

                device.readAMRChannel(.bhPort, configTool)

                .showProgress(False, "", "")
                .Cursor = Cursors.Default
                .tmrMain.Enabled = True
                configTool.bIsBusy = ""
            End If

            .mnuReadUnitSettings.Enabled = True

        End With

    End Sub

    Private Sub lnkChangeAMRSettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeAMRSettings.LinkClicked
        ' show form to change AMR settings
        Dim bTemp As Boolean

        ' Auto-update is switched off while the modal dialog is open and restored to its earlier
        ' state afterwards.
        bTemp = chkAutoUpdate.Checked
        chkAutoUpdate.Checked = False

        frm_AMR6_ChannelConfig.ShowDialog(configTool.myctlChannelAMR)
        populate()

        chkAutoUpdate.Checked = bTemp
    End Sub
#End Region

    Private Sub tmrShowLive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowLive.Tick
        If configTool.bIsBusy.Length > 0 Then Exit Sub

    End Sub
End Class
