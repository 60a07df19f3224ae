''' <summary>
''' Shows the device's APM channel values by calling setupValues on each control in
''' configTool.myctlChannelsAPM, refreshing them after each read from the device. Reads go through
''' readNow, which uses the non-empty configTool.bIsBusy string as a shared lock and pauses the main
''' form's timer while it runs. The auto-update checkbox drives tmrAutoUpdate, whose ticks each do a
''' read followed by populate. EndUpdates lets other code stop auto-updating.
''' </summary>
Public Class ctlChannels4AM

  Private Sub ctlChannels4AM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Me.BackColor = CONTROL_COLOR
    populate()
    chkAutoUpdate.Checked = False
    tmrAutoUpdate.Enabled = False
    ' A zero or negative sampleInterval falls back to 4102 ms; otherwise, for example, 2 gives
    ' 1010 ms.
    If device.sampleInterval <= 0 Then
      tmrAutoUpdate.Interval = 4102
    Else
      tmrAutoUpdate.Interval = device.sampleInterval * 505
    End If

  End Sub

  Public Sub EndUpdates()

    chkAutoUpdate.Checked = False
    tmrAutoUpdate.Enabled = False

  End Sub

  Sub populate()
    With Me
      Dim i As Integer
      For i = 0 To configTool.myctlChannelsAPM.Count - 1
        configTool.myctlChannelsAPM(i).setupValues(device, i)
      Next i
    End With
  End Sub

  Private Sub btnReadNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadNow.Click

    readNow()
    populate()

  End Sub

  Private Sub chkAutoUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoUpdate.CheckedChanged
    ' Each toggle replaces the interval set at load with 999 ms.
    tmrAutoUpdate.Interval = 999
    If chkAutoUpdate.Checked Then
      tmrAutoUpdate.Enabled = True
      btnReadNow.Text = "Auto ..."
      btnReadNow.Enabled = False
    Else
      tmrAutoUpdate.Enabled = False
      btnReadNow.Text = "Read Now"
      btnReadNow.Enabled = True
    End If
  End Sub

  Private Sub tmrAutoUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoUpdate.Tick

    ' Skips this tick rather than waiting while another operation holds the lock.
    If configTool.bIsBusy.Length > 0 Then
      Exit Sub
    End If

    chkAutoUpdate.Enabled = False
    ' Pausing the timer and checkbox stops the next tick or the user from re-entering a slow read.
    tmrAutoUpdate.Enabled = False

    readNow()
    populate()

    tmrAutoUpdate.Enabled = True
    chkAutoUpdate.Enabled = True
  End Sub

  Private Sub readNow()
    With configTool
      .mnuReadUnitSettings.Enabled = False

      ' If the lock is already held, no read is done, but callers still run populate on the
      ' previous values.
      If configTool.bIsBusy.Length <= 0 Then
        configTool.bIsBusy = "ctlChannels4AM::readNow"

        Try
          .tmrMain.Enabled = False

          .Cursor = Cursors.WaitCursor
          .showProgress(True, "", "")
          device.readAPMChannels(.bhPort, configTool)
        Finally
          .showProgress(False, "", "")
          .Cursor = Cursors.Default
          .tmrMain.Enabled = True
          configTool.bIsBusy = ""
        End Try
      End If

      .mnuReadUnitSettings.Enabled = True

    End With
  End Sub

  Private Sub lnkChangeBatterySettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    ' Auto-update is held off during the modal dialog; restoring Checked restarts the timer
    ' through CheckedChanged.
    Dim tempAUC As Boolean = chkAutoUpdate.Checked
    chkAutoUpdate.Checked = False
    frm_AMR6_ChannelConfig.ShowDialog(configTool)
    readNow()
    populate()

    chkAutoUpdate.Checked = tempAUC
    Exit Sub

  End Sub

  Private Sub TableLayoutPanel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanelHeaders.Paint

  End Sub
End Class
