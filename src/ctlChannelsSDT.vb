Option Compare Text

Public Class ctlChannelsSDT

    Private Sub ctlChannelsSDT_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = CONTROL_COLOR

        ' show/hide trigger settings
        Dim fVer As Decimal = device.version_number
        ' some RM3012 revisions handle the debounce settings like the SAT
        Dim isSAT As Boolean = device.unitType.Contains("RM3012")

        ' VB And evaluates both sides. Debounce rows show for a SAT radio at firmware 2.08 or
        ' later, or for any RM3012 unit. Contains is case-sensitive, while Option Compare Text
        ' makes the "SAT" test ignore case.
        If (device.radio.radioType = "SAT" And fVer >= 2.08D) Or isSAT Then
            Me.lblDebounce.Visible = True
            Me.lblDebounceInput.Visible = True
        Else
            Me.lblDebounce.Visible = False
            Me.lblDebounceInput.Visible = False
        End If

        Call populate()


        ' auto update
        Me.chkAutoUpdate.Checked = False
        ' Auto update always starts off when the control loads.
        Me.tmrAutoUpdate.Enabled = False


    End Sub

    Public Sub EndUpdates()
        ' auto update
        Me.chkAutoUpdate.Checked = False
        Me.tmrAutoUpdate.Enabled = False

    End Sub

    ''' <summary>
    ''' This only redraws values held in device.modbus. Only readNow talks to the unit.
    ''' </summary>
    Public Sub populate()
        ' display each variable in the channels list

        If device.BHUnitCode = 36 Or device.BHUnitCode = 47 Or device.BHUnitCode = 50 Or device.BHUnitCode = 57 Then
            Me.lnkChangeInputSettingsgs.Enabled = True
        Else
            Me.lnkChangeInputSettingsgs.Enabled = False
        End If

        Me.lblRegisterAddressDesc.Text = device.modbus.CaptionRegister

        'display the unit address column title for custom protocol.
        Select Case device.modbus.setProtocol
            ' Option Compare Text lets lowercase "d" and "s" match these cases too.
            Case "D", "S"
                Me.lblUniAddressDesc.Text = "Num Bytes"
            Case Else
                Me.lblUniAddressDesc.Text = device.modbus.CaptionUnitAddress
        End Select

        Dim i As Int32 = 0 ' index into register info array

        Me.lblAlarmInput.Text = "Reading"
        Select Case device.modbus.AlarmInput

            Case 0 ' closed
                Me.lblAlarmInput.Text = "Closed"
            Case 1 ' open
                Me.lblAlarmInput.Text = "Open"
            Case -1
                Me.lblAlarmInput.Text = "Err" ' error

            Case Else
                Me.lblAlarmInput.Text = "Unknown"
        End Select

        ' the debounce insput
        If device.radio.radioType = "SAT" Then
            ' Only a SAT radio refreshes this text here, so an RM3012 on another radio keeps "[*]"
            ' until the settings dialog closes.
            Me.lblDebounceInput.Text = device.modbus.Debounce.ToString
        End If

        Dim regAddress As Int32 = 0

        For Each ctlChan As ctlChannelSingleSDT In configTool.myctlChannelsSDT
            With ctlChan

                ' index should always follow the list.. but we could change that
                i = Val(.lblChannel.Text) - 1
                ' A channel labelled "3" reads Registers(2), so label numbers must stay 1-based
                ' and in step with the register array.
                .lblScaling.Text = device.modbus.Registers(i).Scale
                If device.modbus.Registers(i).mapped = True Then
                    .lblPacketContents.Text = device.modbus.Registers(i).RegContents
                    .lblReading.Text = device.modbus.Registers(i).RegReading
                    .lblRegisterAddress.Text = device.modbus.Registers(i).RegAddress
                Else
                    .lblRegisterAddress.Text = "Not mapped"
                    .lblPacketContents.Text = "Unmapped"
                    .lblReading.Text = "Unmapped"
                End If

                ''added for support of custon table registers 
                'display the unit address column for custom protocol.
                regAddress = 0
                Select Case device.modbus.setProtocol
                    Case "D"
                        ' An unmapped row holds "Not mapped", which fails to parse and leaves
                        ' regAddress at 0 for the data type lookup.
                        Int32.TryParse(.lblRegisterAddress.Text, regAddress)
                        .lblUnitAddress.Text = device.modbus.DataTypeNumBytes(device.modbus.getDresserDataTypes(regAddress))
                    Case "S"
                        Int32.TryParse(.lblRegisterAddress.Text, regAddress)
                        .lblUnitAddress.Text = device.modbus.DataTypeNumBytes(device.modbus.getDresser2DataTypes(regAddress))
                    Case Else
                        .lblUnitAddress.Text = device.modbus.Registers(i).unitAddress

                End Select
                ''complelte custom support

                'now disable the channel settings link label for next register of double registers
                .lnkChannelSettings.Enabled = True
                ' A row after a double register is its second half, so its own settings are
                ' disabled. The i > 0 test keeps Registers(-1) from being read.
                If i > 0 Then
                    If device.modbus.Registers(i - 1).isDouble = True Then
                        .lnkChannelSettings.Enabled = False
                    End If
                End If

            End With
        Next
    End Sub

    Private Sub btnReadNow_Click(sender As System.Object, e As System.EventArgs) Handles btnReadNow.Click
        readNow()
        Call populate()
    End Sub

    Private Sub chkAutoUpdate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoUpdate.CheckedChanged
        If Me.chkAutoUpdate.Checked Then
            Me.tmrAutoUpdate.Enabled = True
        Else
            Me.tmrAutoUpdate.Enabled = False
        End If
    End Sub

    Private Sub tmrAutoUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles tmrAutoUpdate.Tick
        ' While another operation holds bIsBusy, the timer stays on and retries on the next tick,
        ' 300000 ms apart.
        If configTool.bIsBusy.Length > 0 Then
            Exit Sub ' just wait for next tick
        End If

        ' The timer is stopped so ticks cannot stack during a slow read, and the next interval
        ' counts from the end of the read.
        Me.tmrAutoUpdate.Enabled = False

        readNow()
        Call populate()

        Me.tmrAutoUpdate.Enabled = True
    End Sub

    Private Sub readNow()
        With configTool

            ' disable "read now" menu item while busy
            .mnuReadUnitSettings.Enabled = False

            ' When busy, nothing is read, and callers then repopulate from the values already
            ' held.
            If configTool.bIsBusy.Length <= 0 Then

                ' gray the button
                btnReadNow.Text = "Reading ..."
                btnReadNow.Enabled = False

                ' busy
                configTool.bIsBusy = "ctlChannelsSDT::readNow"


                ' timer off
                .tmrMain.Enabled = False

                ' cursor to hourglass
                .Cursor = Cursors.WaitCursor

                .showProgress(True, "", "")
                device.modbus.readModbusChannels(.bhPort, configTool)
                .showProgress(False, "", "")

                ' cursor back
                .Cursor = Cursors.Default

                ' start timer
                .tmrMain.Enabled = True

                ' no longer busy
                configTool.bIsBusy = ""

                ' ungray the readnow button
                btnReadNow.Text = "Read Now"
                btnReadNow.Enabled = True

            End If

            ' enable "Readnow" menu item
            .mnuReadUnitSettings.Enabled = True

        End With

    End Sub

    Private Sub lnkChangeInputSettingsgs_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChangeInputSettingsgs.LinkClicked
        'enable the link for trigger setting forms 
        '<*****START XC2 EFFICIENT SETTINGS HERE*****>
        frm_SDT_TriggerSettings.ShowDialog()
        ' ShowDialog blocks, so this picks up any debounce change made in the dialog.
        lblDebounceInput.Text = device.modbus.Debounce.ToString
        '<*****END XC2 EFFICIENT SETTINGS HERE*****>
    End Sub
End Class
