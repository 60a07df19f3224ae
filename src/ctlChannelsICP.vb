Option Compare Text
Public Class ctlChannelsICP
    Dim healthStatus As New List(Of System.Windows.Forms.PictureBox)
    Dim rv
    ''' <summary>
    ''' Builds one orange bullet per entry of errFlags, so the bullet count always matches the flag
    ''' list, then fills the live values and starts with auto update off.
    ''' </summary>
    Private Sub ctlChannelsICP_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = globals.CONTROL_COLOR
        healthStatus = New List(Of System.Windows.Forms.PictureBox)
        For l = 0 To errFlags.Length - 1
            Dim healthImage As New PictureBox
            healthImage.Name = "hs_" & l
            healthImage.Image = My.Resources.BulletOrange2
            ' This tooltip shows the bit index and flag text, but populate later replaces it with
            ' the flag text alone.
            thisToolTip.SetToolTip(healthImage, "Bit " & l & " " & errFlags(l))
            healthImage.SizeMode = PictureBoxSizeMode.Zoom
            healthImage.Size = New System.Drawing.Size(9, 9)
            FlowLayoutPanel1.Controls.Add(healthImage)

        Next

        ' The bullets must already be in FlowLayoutPanel1 before populate runs, because populate
        ' walks that panel's children in order.
        populate()
        chkAutoUpdate.Checked = False
        tmrAutoUpdate.Enabled = False

    End Sub
    'public Sub to un-tick autoupdate and disable timer
    Public Sub EndUpdates()
        chkAutoUpdate.Checked = False
        tmrAutoUpdate.Enabled = False
    End Sub
    'populates live values on screen
    Sub populate()

        rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 198)
        'this bit of code was used on an iob unit to flash to indicate alarm status. Chnaging code to reflect what status 1ht,2nd,3rd,4th triggers etc

        Dim i As Integer = 0

        'iterati throuh and update bullets on screen, if health flag is 1 then change that bullet to light blue
        For Each pbHealthStatus As PictureBox In FlowLayoutPanel1.Controls
            ' The bullet at position i is tested with index i + 1, so the first bullet (i = 0)
            ' checks index 1. A set bit shows light blue and a clear bit shows white.
            If isbit(i + 1, rv, False) Then
                pbHealthStatus.Image = My.Resources.BulletLightBlue
            Else
                pbHealthStatus.Image = My.Resources.bulletwhite
            End If
            thisToolTip.SetToolTip(pbHealthStatus, errFlags(i))
            i = i + 1
        Next
        ' Every child of TableLayoutPanelChannels must be a ctlChannelSingleICP, or the For Each
        ' cast fails.
        For Each c As ctlChannelSingleICP In TableLayoutPanelChannels.Controls
            If c Is Nothing Then
            Else
                c.setupValues()
            End If

        Next


    End Sub
    'button on screen to say force a read request..odd..
    Private Sub btnReadNow_Click(sender As System.Object, e As System.EventArgs) Handles btnReadNow.Click
        ' The read requests go out first so that populate then shows the newly requested values.
        readNow()
        populate()
    End Sub
    Private Sub chkAutoUpdate_CheckedChanged(sender As System.Object, e As System.EventArgs)
        ' The timer interval is 30000 ms, so each auto update comes 30 seconds after the last.
        tmrAutoUpdate.Interval = 30000
        If chkAutoUpdate.Checked = True Then
            tmrAutoUpdate.Enabled = True
            btnReadNow.Text = "Auto ..."
            btnReadNow.Enabled = False
        Else
            tmrAutoUpdate.Enabled = False
            btnReadNow.Text = "Read Now"
            btnReadNow.Enabled = True
        End If
    End Sub
    Private Sub tmrAutoUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles tmrAutoUpdate.Tick
        ' While a busy marker is set, the tick does nothing and leaves the timer running, so the
        ' read is tried again on the next tick.
        If configTool.bIsBusy.Length > 0 Then Exit Sub
        ' Turning the timer off first makes each request a single delayed read, unless auto
        ' update is ticked, in which case it keeps repeating.
        tmrAutoUpdate.Enabled = chkAutoUpdate.Checked : readNow() : populate()
        ' This restores the button that btnCheckInputs_Click disabled while it waited.
        btnCheckInputs.Text = "Request new reads"
        btnCheckInputs.Enabled = True


    End Sub
    'this reads all the values on the channels from the device and populates it into saved/height Save values...width,scale etc
    Private Sub readNow()


        With configTool
            ' The read-settings menu stays disabled for the whole batch, so no other read can
            ' start part way through.
            .mnuReadUnitSettings.Enabled = False

            rv = device.icp.ConfigurationStellar(200, 14, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 105, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 88, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 89, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 42, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 41, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 92, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 93, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 94, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 95, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 96, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 97, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 16, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 91, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 104, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 44, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 45, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 46, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 47, 1, 1)
            ' This is the only request in the batch that uses group 101 instead of 200.
            rv = device.icp.ConfigurationStellar(101, 5, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 6, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 8, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 10, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 12, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 7, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 9, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 11, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 13, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 190, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 191, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 192, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 193, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 32, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 33, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 34, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 35, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 15, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 26, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 27, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 28, 1, 1)
            rv = device.icp.ConfigurationStellar(200, 29, 1, 1)

            .mnuReadUnitSettings.Enabled = True
        End With

    End Sub

    Private Sub lnkChangeSettings_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeSettings.LinkClicked
        ' Auto update is saved and unticked so the timer does not fire while the modal dialog is
        ' open. It is restored on the last line.
        Dim autoUpdateStatus As Boolean : autoUpdateStatus = chkAutoUpdate.Checked : chkAutoUpdate.Checked = False

        Dim f As New frm_ICP_ChannelConfig
        f.chNum = 1
        f.ShowDialog(configTool)
        ' ShowDialog does not dispose the form when it closes, so the form is disposed here.
        f.Dispose()
        ' Refreshes the display so any changes made in the dialog appear before auto update
        ' resumes.
        Call populate()

        chkAutoUpdate.Checked = autoUpdateStatus

    End Sub

    Private Sub tmrShowLive_Tick(sender As System.Object, e As System.EventArgs) Handles tmrShowLive.Tick
        If configTool.bIsBusy.Length > 0 Then Exit Sub


    End Sub

    'click on hlthstatus
    Private Sub FlowLayoutPanel1_Click(sender As System.Object, e As System.EventArgs) Handles FlowLayoutPanel1.Click
        ' Clicking the bullet panel opens the flag enable dialog modally.
        frm_ICP_FlagsEnable.ShowDialog()
    End Sub




    Private Sub btnCheckInputs_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckInputs.Click


        'op-code 199 issessionstartstop
        'op-code 198,bt_state_channel(8)
        'To force the IPC to obtain new readings from all Channels, issue {IssueBGMCommand} with the following:

        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 157, 1, 0, True)
        ' After the command is sent, the button is locked and the timer is armed for 30 seconds.
        ' The next tick reads and repopulates, re-enables the button, and keeps the timer running
        ' only if auto update is ticked.
        btnCheckInputs.Enabled = False
        btnCheckInputs.Text = "Waiting 30s"
        tmrAutoUpdate.Interval = 30000
        tmrAutoUpdate.Enabled = True

    End Sub
End Class
