' Handles the input and counter controls of the ICP channel configuration form. Each edit first
' marks its control yellow. A later focus loss or click checks the value and sends it to the
' device through device.icp.icpCommands. The control then turns white on success, or red with an
' error-provider message on failure. While bLoading is set, the edit handlers do nothing, so
' filling fields from code does not look like a user change. A timer asks
' device.icp.ConfigurationStellar to re-read the parameter pairs the handlers write, and Option
' Compare Text makes string tests here case-insensitive.
Option Compare Text
Imports System.Windows.Forms

Partial Public Class frm_ICP_ChannelConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the selected voltage-card index for the current channel. The SelectedIndexChanged
    ''' handler below sets the yellow colour, so a focus loss with no selection change sends
    ''' nothing.
    ''' </summary>
    Private Sub cmbVoltageCard_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVoltageCard.LostFocus
        If Not bLoading Then
            If cmbVoltageCard.BackColor = Drawing.Color.Yellow Then
                Dim op As Object = cmbVoltageCard.SelectedIndex
                ' Channels 1 to 4 map to second arguments 190 to 193, the same pairs the timer
                ' re-reads. Any other chNum sends nothing, but the combo is still reset to white
                ' and repopulated.
                Select Case chNum
                    Case 1
                        device.icp.icpCommands.parameterConvertAndSend(200, 190, op)
                    Case 2
                        device.icp.icpCommands.parameterConvertAndSend(200, 191, op)
                    Case 3
                        device.icp.icpCommands.parameterConvertAndSend(200, 192, op)
                    Case 4
                        device.icp.icpCommands.parameterConvertAndSend(200, 193, op)
                End Select
                cmbVoltageCard.BackColor = Drawing.Color.White
                ' Repopulates the analog section for this channel after the send, so the form
                ' shows values that follow the new card setting.
                populateAnalog(chNum)
            End If

        End If
    End Sub

    'analog stuff

    Private Sub txtAnaCheckTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaCheckTime.LostFocus
        ' Accepts a whole number from 1 up to UInt32.MaxValue and sends it as parameter 200/14.
        ' Any rejected entry is replaced by 30 and shown in red.
        If Not bLoading Then
            If txtAnaCheckTime.BackColor = Drawing.Color.Yellow Then
                bvalid = True
                ' The three checks work as layers. IsNumeric rejects text such as "abc". Val > 0
                ' rejects "0" and negatives. UInt32.TryParse then rejects "2.5" or anything above
                ' UInt32.MaxValue that the first two let through.
                If IsNumeric(txtAnaCheckTime.Text.Trim) Then
                    If Val(txtAnaCheckTime.Text.Trim) > 0 Then
                        Dim checkTime As UInt32
                        If UInt32.TryParse(txtAnaCheckTime.Text.Trim, checkTime) Then
                            parameter = checkTime
                            device.icp.icpCommands.parameterConvertAndSend(200, 14, parameter)
                            txtAnaCheckTime.BackColor = Drawing.Color.White
                            ' Records on the shared config tool that ICP settings were changed
                            ' from this form.
                            configTool.bHasMadeICPChanges = True
                            errProvider.SetError(txtAnaCheckTime, "")
                        Else
                            bvalid = False
                        End If
                    Else
                        bvalid = False
                    End If
                Else
                    bvalid = False
                End If
                If Not bvalid Then
                    ' The text is reset before the colour is set. Setting Text raises TextChanged,
                    ' which turns the box yellow, and the red set afterwards must win.
                    txtAnaCheckTime.Text = 30
                    txtAnaCheckTime.BackColor = Drawing.Color.Red
                    errProvider.SetError(txtAnaCheckTime, "Valid values are 1 - " & UInt32.MaxValue)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts a value from -10 to 10 and scales it linearly onto the integer range 0 to 999 before
    ''' sending it as 200/105.
    ''' </summary>
    Private Sub txtAnaOut_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaOut.LostFocus
        If Not bLoading Then
            If txtAnaOut.BackColor = Drawing.Color.Yellow Then
                If IsNumeric(txtAnaOut.Text) AndAlso Val(txtAnaOut.Text) >= -10 AndAlso Val(txtAnaOut.Text) <= 10 Then
                    ' Worked values: -10 gives 0, 10 gives 999, and 5 gives 999*15/20 = 749.25,
                    ' which becomes 749. At 0 the result is 499.5, and Math.Round's default
                    ' round-half-to-even gives 500.
                    Dim v As Integer = Math.Round(999 * (Val(txtAnaOut.Text) + 10) / 20)
                    device.icp.icpCommands.parameterConvertAndSend(200, 105, v)
                    txtAnaOut.BackColor = Drawing.Color.White
                    errProvider.SetError(txtAnaOut, "")
                Else
                    txtAnaOut.BackColor = Drawing.Color.Red
                    errProvider.SetError(txtAnaOut, "Enter a valid value between -10 and 10")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts a whole number from 1 to UInt16.MaxValue and sends it as 200/16. Only the success
    ''' path leaves early through Exit Sub, so every rejection falls through to the reset below.
    ''' </summary>
    Private Sub txtDigPersistence_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDigPersistence.LostFocus
        If Not bLoading Then
            If txtDigPersistence.BackColor = Drawing.Color.Yellow Then
                If IsNumeric(txtDigPersistence.Text) AndAlso Val(txtDigPersistence.Text) > 0 Then
                    Dim persistence As UInt16
                    ' TryParse catches entries that pass the IsNumeric and > 0 test but do not fit
                    ' a UInt16. For example, "70000" or "1.5" is rejected here.
                    If UInt16.TryParse(txtDigPersistence.Text.Trim, persistence) Then
                        parameter = persistence
                        device.icp.icpCommands.parameterConvertAndSend(200, 16, parameter)
                        txtDigPersistence.BackColor = Drawing.Color.White
                        errProvider.SetError(txtDigPersistence, "")
                        configTool.bHasMadeICPChanges = True
                        Exit Sub
                    End If
                End If
                ' As with the check-time box, the default is written before the colour is turned
                ' red, so the yellow set by TextChanged is overwritten.
                txtDigPersistence.Text = 60
                txtDigPersistence.BackColor = Drawing.Color.Red
                errProvider.SetError(txtDigPersistence, "Valid values are 1 - " & UInt16.MaxValue)
            End If
        End If
    End Sub

    Private Sub chkDigAlarm1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDigAlarm1.LostFocus
        If Not bLoading Then
        End If
    End Sub
    Private Sub chkDigAlarm2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDigAlarm2.LostFocus
        If Not bLoading Then
        End If
    End Sub
    Private Sub chkDigAlarm3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDigAlarm3.LostFocus
        If Not bLoading Then
        End If
    End Sub
    Private Sub chkDigAlarm4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDigAlarm4.LostFocus
        If Not bLoading Then
        End If
    End Sub
    Private Sub chkDigAlarm5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDigAlarm5.LostFocus
        If Not bLoading Then
        End If
    End Sub

    ''' <summary>
    ''' Prompts for a counter value and returns it as an Integer. Cancel or an empty reply (InputBox
    ''' returns "") gives -1. Numeric text from 0 to 999999 is returned converted. Any other reply,
    ''' including non-numeric or out-of-range text, gives 0.
    ''' </summary>
    Function getNewCounterValue() As Integer
        Dim msg As String = "Enter desired counter value." + vbNewLine + "Updated value will be available at next read"
        Dim resp As Object = InputBox(msg, "Counter", "")
        If resp = "" Then
            resp = -1
            Return resp
        ElseIf IsNumeric(resp) AndAlso resp <= 999999 AndAlso resp >= 0 Then
            Return resp
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Writes a user-entered value to counter 1 as 200/92. It then re-reads 200/81 and repopulates
    ''' the digital section, so the form reflects the device after the write. A return of -1 from
    ''' the prompt means the user cancelled, and nothing is sent.
    ''' </summary>
    Private Sub lnkCounter1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCounter1.LinkClicked
        If Not bLoading Then
            Dim resp As Object = getNewCounterValue()
            If resp <> -1 Then
                If resp >= 0 AndAlso resp <= 999999 Then
                    device.icp.icpCommands.parameterConvertAndSend(200, 92, resp)
                    rv = device.icp.ConfigurationStellar(200, 81, 1, 1.0F)
                    PopulateDigital()
                    lnkCounter1.BackColor = Drawing.Color.White
                Else
                    lnkCounter1.BackColor = Drawing.Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first counter link, but writes to 200/93.
    ''' </summary>
    Private Sub lnkCounter2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCounter2.LinkClicked
        If Not bLoading Then
            Dim resp As Object = getNewCounterValue()
            If resp <> -1 Then
                If resp >= 0 AndAlso resp <= 999999 Then
                    device.icp.icpCommands.parameterConvertAndSend(200, 93, resp)
                    rv = device.icp.ConfigurationStellar(200, 81, 1, 1.0F)
                    PopulateDigital()
                    lnkCounter2.BackColor = Drawing.Color.White
                Else
                    lnkCounter2.BackColor = Drawing.Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first counter link, but writes to 200/94.
    ''' </summary>
    Private Sub lnkCounter3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCounter3.LinkClicked
        If Not bLoading Then
            Dim resp As Object = getNewCounterValue()
            If resp <> -1 Then
                If resp >= 0 AndAlso resp <= 999999 Then
                    device.icp.icpCommands.parameterConvertAndSend(200, 94, resp)
                    rv = device.icp.ConfigurationStellar(200, 81, 1, 1.0F)
                    PopulateDigital()
                    lnkCounter3.BackColor = Drawing.Color.White
                Else
                    lnkCounter3.BackColor = Drawing.Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends a single command for 200/151 with the fixed arguments 1, 0 and True. It does not check
    ''' bLoading or any field state.
    ''' </summary>
    Private Sub btnMOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMOD.Click
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 151, 1, 0, True)
    End Sub

    ''' <summary>
    ''' Sends a single command for 200/157 with the same fixed arguments as the button above.
    ''' </summary>
    Private Sub btnCheckInputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckInputs.Click
        device.icp.icpCommands.sendOTACommandByOpcodeoffset(200, 157, 1, 0, True)
    End Sub

    ''' <summary>
    ''' Polls the device by requesting a fixed list of parameter pairs each tick, which includes the
    ''' pairs written by the handlers in this file. A non-empty configTool.bIsBusy skips the whole
    ''' tick, so polling does not overlap other device work.
    ''' </summary>
    Private Sub tmrUpdateValues_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateValues.Tick
        If configTool.bIsBusy.Length > 0 Then Exit Sub
        ' Each result overwrites rv, so only the last call's return value is kept after the tick.
        ' Every pair uses 200 as its first argument except 101/5.
        rv = device.icp.ConfigurationStellar(200, 14, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 105, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 88, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 89, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 42, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 41, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 92, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 93, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 94, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 95, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 96, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 97, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 16, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 91, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 104, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 44, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 45, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 46, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 47, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(101, 5, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 6, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 8, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 10, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 12, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 7, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 9, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 11, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 13, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 190, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 191, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 192, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 193, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 32, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 33, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 34, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 35, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 15, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 26, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 27, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 28, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 29, 1, 1.0F)
        rv = device.icp.ConfigurationStellar(200, 105, 1, 1.0F)
    End Sub

    ''' <summary>
    ''' Accepts 0 to 999999 for the first alarm value and sends it as 200/95. The range is checked
    ''' on Val, and the value sent is converted with CUInt.
    ''' </summary>
    Private Sub txtAlarmACC1_Lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmACC1.LostFocus
        If Not bLoading Then
            If txtAlarmACC1.BackColor = Drawing.Color.Yellow Then
                If IsNumeric(txtAlarmACC1.Text) Then
                    parameter = Val(txtAlarmACC1.Text)
                    If parameter >= 0 AndAlso parameter <= 999999 Then
                        ' CUInt rounds fractional text instead of rejecting it. For example,
                        ' "12.7" passes the Val range check and is sent as 13.
                        parameter = CUInt(txtAlarmACC1.Text)
                        device.icp.icpCommands.parameterConvertAndSend(200, 95, parameter)
                        txtAlarmACC1.BackColor = Drawing.Color.White
                        bvalid = True
                    Else
                        bvalid = False
                    End If
                Else
                    bvalid = False
                End If
                ' bvalid is a shared form field. Every branch above sets it, so the stale value
                ' from another handler never decides the outcome here.
                If bvalid Then
                    errProvider.SetError(txtAlarmACC1, "")
                Else
                    txtAlarmACC1.BackColor = Drawing.Color.Red
                    errProvider.SetError(txtAlarmACC1, "Valid parameter values are 0 - 999999")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and send as the first alarm box, writing to 200/96.
    ''' </summary>
    Private Sub txtAlarmACC2_Lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmACC2.LostFocus
        If Not bLoading Then
            If txtAlarmACC2.BackColor = Drawing.Color.Yellow Then
                If IsNumeric(txtAlarmACC2.Text) Then
                    parameter = Val(txtAlarmACC2.Text)
                    If parameter >= 0 AndAlso parameter <= 999999 Then
                        parameter = CUInt(txtAlarmACC2.Text)
                        device.icp.icpCommands.parameterConvertAndSend(200, 96, parameter)
                        txtAlarmACC2.BackColor = Drawing.Color.White
                        bvalid = True
                    Else
                        bvalid = False
                    End If
                Else
                    bvalid = False
                End If
                If bvalid Then
                    errProvider.SetError(txtAlarmACC2, "")
                Else
                    txtAlarmACC2.BackColor = Drawing.Color.Red
                    errProvider.SetError(txtAlarmACC2, "Valid parameter values are 0 - 999999 ")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and send as the first alarm box, writing to 200/97.
    ''' </summary>
    Private Sub txtAlarmACC3_Lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmACC3.LostFocus
        If Not bLoading Then
            If txtAlarmACC3.BackColor = Drawing.Color.Yellow Then
                If IsNumeric(txtAlarmACC3.Text) Then
                    parameter = Val(txtAlarmACC3.Text)
                    If parameter >= 0 AndAlso parameter <= 999999 Then
                        parameter = CUInt(txtAlarmACC3.Text)
                        device.icp.icpCommands.parameterConvertAndSend(200, 97, parameter)
                        txtAlarmACC3.BackColor = Drawing.Color.White
                        bvalid = True
                    Else
                        bvalid = False
                    End If
                Else
                    bvalid = False
                End If
                If bvalid Then
                    errProvider.SetError(txtAlarmACC3, "")
                Else
                    txtAlarmACC3.BackColor = Drawing.Color.Red
                    errProvider.SetError(txtAlarmACC3, "Valid parameter values are 0 - 999999")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the box as edited. The yellow colour is what the focus-loss handlers test before
    ''' validating and sending.
    ''' </summary>
    Private Sub txtAnaLoAlarm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaLoAlarm.TextChanged
        If Not bLoading Then
            txtAnaLoAlarm.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    Private Sub txtAnaPersistence_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaPersistence.TextChanged
        If Not bLoading Then
            txtAnaPersistence.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Closes the form directly unless bchanged is set. In that case the user must answer Yes to
    ''' discard, and No leaves the form open.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim resp As MsgBoxResult = MsgBoxResult.No
        If bchanged Then
            resp = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If resp = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    Private Sub txtAnaHiAlarm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaHiAlarm.TextChanged
        If Not bLoading Then
            txtAnaHiAlarm.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    Private Sub txtAnaFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnaFilter.TextChanged
        If Not bLoading Then
            txtAnaFilter.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Only marks the combo yellow. The send happens in its LostFocus handler, using the selected
    ''' index at that moment.
    ''' </summary>
    Private Sub cmbVoltageCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVoltageCard.SelectedIndexChanged
        If Not bLoading Then
            cmbVoltageCard.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    Private Sub txtAnaCheckTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnaCheckTime.TextChanged
        If Not bLoading Then
            txtAnaCheckTime.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    Private Sub txtAnaOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnaOut.TextChanged
        If Not bLoading Then
            txtAnaOut.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    Private Sub txtDigPersistence_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDigPersistence.TextChanged
        If Not bLoading Then
            txtDigPersistence.BackColor = Drawing.Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Applies the checkbox to the shared digEnable value through setBit with position 1 and the
    ''' check state. It then sends the whole digEnable value as 200/42, so the five alarm checkboxes
    ''' all write the same parameter.
    ''' </summary>
    Private Sub chkDigAlarm1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDigAlarm1.CheckedChanged
        If Not bLoading Then
            chkDigAlarm1.BackColor = Drawing.Color.Yellow
            If chkDigAlarm1.BackColor = Drawing.Color.Yellow Then
                digEnable = setBit(1, chkDigAlarm1.Checked, digEnable, False)
                Dim b As Object = digEnable
                device.icp.icpCommands.parameterConvertAndSend(200, 42, b)
                chkDigAlarm1.BackColor = Drawing.Color.White
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same as the first alarm checkbox, with position 2 passed to setBit.
    ''' </summary>
    Private Sub chkDigAlarm2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDigAlarm2.CheckedChanged
        If Not bLoading Then
            chkDigAlarm2.BackColor = Drawing.Color.Yellow
            If chkDigAlarm2.BackColor = Drawing.Color.Yellow Then
                digEnable = setBit(2, chkDigAlarm2.Checked, digEnable, False)
                Dim b As Object = digEnable
                device.icp.icpCommands.parameterConvertAndSend(200, 42, b)
                chkDigAlarm2.BackColor = Drawing.Color.White
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the first alarm checkbox, with position 3 passed to setBit.
    ''' </summary>
    Private Sub chkDigAlarm3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDigAlarm3.CheckedChanged
        If Not bLoading Then
            chkDigAlarm3.BackColor = Drawing.Color.Yellow
            If chkDigAlarm3.BackColor = Drawing.Color.Yellow Then
                digEnable = setBit(3, chkDigAlarm3.Checked, digEnable, False)
                Dim b As Object = digEnable
                device.icp.icpCommands.parameterConvertAndSend(200, 42, b)
                chkDigAlarm3.BackColor = Drawing.Color.White
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the first alarm checkbox, with position 4 passed to setBit.
    ''' </summary>
    Private Sub chkDigAlarm4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDigAlarm4.CheckedChanged
        If Not bLoading Then
            chkDigAlarm4.BackColor = Drawing.Color.Yellow
            If chkDigAlarm4.BackColor = Drawing.Color.Yellow Then
                digEnable = setBit(4, chkDigAlarm4.Checked, digEnable, False)
                Dim b As Object = digEnable
                device.icp.icpCommands.parameterConvertAndSend(200, 42, b)
                chkDigAlarm4.BackColor = Drawing.Color.White
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the first alarm checkbox, with position 5 passed to setBit.
    ''' </summary>
    Private Sub chkDigAlarm5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDigAlarm5.CheckedChanged
        If Not bLoading Then
            chkDigAlarm5.BackColor = Drawing.Color.Yellow
            If chkDigAlarm5.BackColor = Drawing.Color.Yellow Then
                digEnable = setBit(5, chkDigAlarm5.Checked, digEnable, False)
                Dim b As Object = digEnable
                device.icp.icpCommands.parameterConvertAndSend(200, 42, b)
                chkDigAlarm5.BackColor = Drawing.Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the shared digLevel value at position 1 from whether the Hi button is checked, then
    ''' sends it as 200/41. CheckedChanged fires when the Hi button is checked and also when it is
    ''' unchecked, so selecting Lo also updates the value.
    ''' </summary>
    Private Sub rbDig1Hi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDig1Hi.CheckedChanged
        If Not bLoading Then
            rbDig1Hi.BackColor = Drawing.Color.Yellow
            rbDig1Lo.BackColor = Drawing.Color.Yellow
            If rbDig1Hi.BackColor = Drawing.Color.Yellow And rbDig1Lo.BackColor = Drawing.Color.Yellow Then
                digLevel = setBit(1, rbDig1Hi.Checked, digLevel, False)
                device.icp.icpCommands.parameterConvertAndSend(200, 41, digLevel)
                ' Reads 200/41 back from the command layer and stores it in digLevel. The next
                ' Hi/Lo change then starts from the value the command layer holds, not only from
                ' the local copy.
                parameter = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 41)
                digLevel = parameter
                rbDig1Hi.BackColor = Drawing.Color.White
                rbDig1Lo.BackColor = Drawing.Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the first Hi/Lo pair, with position 2 passed to setBit and the result sent as
    ''' 200/41.
    ''' </summary>
    Private Sub rbDig2Hi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDig2Hi.CheckedChanged
        If Not bLoading Then
            rbDig2Hi.BackColor = Drawing.Color.Yellow
            rbDig2Lo.BackColor = Drawing.Color.Yellow
            If rbDig2Hi.BackColor = Drawing.Color.Yellow And rbDig2Lo.BackColor = Drawing.Color.Yellow Then
                digLevel = setBit(2, rbDig2Hi.Checked, digLevel, False)
                device.icp.icpCommands.parameterConvertAndSend(200, 41, digLevel)
                parameter = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 41)
                digLevel = parameter
                rbDig2Hi.BackColor = Drawing.Color.White
                rbDig2Lo.BackColor = Drawing.Color.White
            End If
        End If
    End Sub

End Class
