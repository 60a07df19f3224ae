Imports System.Windows.Forms.LinkLabel

Public Class ctlRM4010Voltage

    ' ##################################################################################################################
    ' # Control's load method
    ' # updates the background color, and populates the fields with data from the RM-4010
    ' #
    ' ##################################################################################################################
    Private Sub ctlRM4010Voltage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub


    ' ##################################################################################################################
    ' # Populate()
    ' # updates the fields with the latest information from the RM-4010
    ' ##################################################################################################################
    Public Sub populate()
        ' reset link label
        lnkRM4010Voltage.Enabled = True

        lblInstallDate.Text = device.BatteryInstallDate
        lblBatType.Text = device.batteryTypes(Convert.ToInt32(device.batteryType))
        lblBatVolts.Text = device.APMBatteryVolts.ToString.Trim
        lblSolar.Text = device.APMSolarVolts.ToString.Trim
        lblDC.Text = device.APMDCVolts.ToString.Trim
        lblFail.Text = device.APMFailTime.ToString.Trim
        lblRestore.Text = device.APMRestoreTime.ToString.Trim
        lblFailInt.Text = device.APMFailInterrupterTime.ToString.Trim
        lblRestoreInt.Text = device.APMRestoreInterrupterTime.ToString.Trim

        ' if the RM-4010 does not have battery monitoring meters, hide
        ' the AC outage delays.
        If device.has_BatSolarDcv() = False Then
            ' A later refresh shows this group again if the meters are present.
            grpACOutages.Visible = False
            grpACOutages.Enabled = False
        Else
            grpACOutages.Visible = True
            grpACOutages.Enabled = True
        End If

        If device.does_Interruption() = False Then
            ' A later refresh shows these labels again if interruption is supported.
            lblFailIntDesc.Visible = False
            lblRestoreIntDesc.Visible = False
            lblFailInt.Visible = False
            lblRestoreInt.Visible = False
            lblFailInt.Enabled = False
            lblRestoreInt.Enabled = False
        Else
            lblFailIntDesc.Visible = True
            lblRestoreIntDesc.Visible = True
            lblFailInt.Visible = True
            lblRestoreInt.Visible = True
        End If

        ' restyle low DC voltage 
        If Convert.ToDecimal(lblDC.Text) < 10.0 Then
            ' The value is parsed back from the label text, so 9.9 is flagged and 10.0 is not;
            ' non-numeric text throws.
            lblDC.BackColor = Color.Red
            lblDC.ForeColor = Color.White
        Else
            ' This reset clears a red flag from an earlier refresh once the voltage recovers.
            lblDC.BackColor = CONTROL_COLOR
            lblDC.ForeColor = Color.Black
        End If

        ' This runs after the interruption check, so it overrides the Enabled values set there.
        If device.APMInterrupterEnabled = True Then
            lblFailInt.Enabled = True
            lblRestoreInt.Enabled = True
        Else
            lblFailInt.Enabled = False
            lblRestoreInt.Enabled = False
        End If


    End Sub

    Private Sub lnkRM4010Voltage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRM4010Voltage.LinkClicked
        ' pause the main timer if it is running
        Dim timerWasRunning As Boolean = configTool.tmrMain.Enabled
        configTool.tmrMain.Enabled = False

        ' The modal call blocks until the dialog closes, so populate shows values as they stand
        ' afterwards.
        frm_Battery.ShowDialog()
        populate()

        ' unpause
        configTool.tmrMain.Enabled = timerWasRunning

    End Sub

End Class
