' Reads the device's battery and external-power settings through the ICP interface, shows them,
' and sends edits back. On load and on Sync, it first requests the parameters and then populates
' the controls from the values stored under each opcode and offset. Controls are filled only when
' the unit code is 26. The bIsloading flag stops the change handlers from sending values back
' while the form fills its own controls. The alarm level is sent as soon as it changes. The
' persistence value is sent when its edited box loses focus.
Option Compare Text

Public Class frm_ICP_Battery
    Dim bChanged As Boolean = False
    Dim ExtPwrPresent As Integer = 0
    ''' <summary>
    ''' Starts True so that change events raised while the controls are being set up do nothing
    ''' until loading finishes.
    ''' </summary>
    Dim bIsloading As Boolean = True
    Dim rv

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bIsloading = True
        configTool.tmrMain.Enabled = False
        ' This must run before populate, which only reads values that have already been returned.
        requestICPBatteryPowerParameters()
        ' ***** CONTROL COLOURS *****
        Me.BackColor = Color.White    'sets the background colour of the form

        ' ***** CONTROL VISIBILITY *****
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Close"
        lblText.Text = ""

        ' ***** POPULATE *****
        populate()

        bChanged = False
        bIsloading = False
    End Sub

    Sub requestICPBatteryPowerParameters()
        ' BATTERY
        '---------

        rv = globals.device.icp.ConfigurationStellar(&H65, &H6E, 1, 1) 'ext_pwr.pres

        rv = globals.device.icp.ConfigurationStellar(&H65, 0, 1, 1) ' Battery Voltage
        rv = globals.device.icp.ConfigurationStellar(&HC8, &H25, 1, 1) ' Power Alarm thresh

    End Sub
    Sub populate()

        If globals.device.BHUnitCode = 26 Then

            ' A non-numeric reply shows grey ("Unknown"). Any value above zero shows green, and
            ' zero or a negative value shows red.
            If Integer.TryParse(globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(&H65, &H6E), ExtPwrPresent) Then
                If ExtPwrPresent > 0 Then
                    Me.picACPresent.Image = My.Resources.green
                    Me.ToolTip1.SetToolTip(Me.picACPresent, "Present")
                Else
                    Me.picACPresent.Image = My.Resources.red
                    Me.ToolTip1.SetToolTip(Me.picACPresent, "Not Present")
                End If
            Else
                Me.picACPresent.Image = My.Resources.grey
                Me.ToolTip1.SetToolTip(Me.picACPresent, "Unknown")
            End If


            Dim rv As Object
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(&H65, 0)
            Me.lblVolts.Text = String.Format("{0}", rv) + " V"

            'Try store woth facotr
            rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(&HC8, &H25)
            '(((($param1 /1023) * 10) + 6) * 10) / 10
            rv = (((((rv / 1023) * 10) + 6) * 10) \ 1) / 10
            ' Reverse scaling truncated to one decimal: raw 512 gives 11.0048, shown as 11.0. Raw
            ' values outside about 307–624 fall outside the 9–12 limits and are shown at the nearest limit.
            Me.nmBatteryAlmLevel.Value = Math.Min(Me.nmBatteryAlmLevel.Maximum, Math.Max(Me.nmBatteryAlmLevel.Minimum, CDec(rv)))
            Me.nmBatteryAlmLevel.BackColor = Color.White

            Me.rv = globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(&HC8, &H11)
            Me.txtPwrPersistence.Text = CStr(Me.rv)

        End If
    End Sub

    Private Sub cmdSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        lblText.Text = "Refreshing information ..."
        bIsloading = True

        Call requestICPBatteryPowerParameters()
        Call populate()


        bChanged = False
        bIsloading = False
        ' The label is cleared to a single space rather than an empty string.
        lblText.Text = " "
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim msgboxresult As MsgBoxResult = MsgBoxResult.No
        'are there any changes
        If bChanged Then
            ' The form closes only if the user answers Yes; answering No keeps it open with the
            ' edits.
            msgboxresult = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If msgboxresult = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on ValueChanged. It sets bIsloading itself so the save cannot
    ''' re-enter.
    ''' </summary>
    Private Sub nmBatteryAlmLevel_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmBatteryAlmLevel.ValueChanged
        If Not bIsloading Then
            bIsloading = True

            Me.lblText.ForeColor = Color.Black
            Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
            Me.lblText.Text = "Saving battery low information"
            Me.Refresh()

            ' This is the inverse of the scaling in populate. For example, 11.0 V gives ((11 - 6)
            ' / 10) * 1023 = 511.5, which Convert.ToUInt16 rounds to the even value 512.
            Dim value As Object = Convert.ToUInt16((((Me.nmBatteryAlmLevel.Value - 6) / 10) * 1023))
            globals.device.icp.icpCommands.parameterConvertAndSend(&HC8, &H25, value)
            Me.nmBatteryAlmLevel.BackColor = Color.White

            Me.lblText.ForeColor = Color.Black
            Me.lblText.Font = New Font(Me.Font, FontStyle.Regular)
            Me.lblText.Text = ""

            ' Records for configTool that ICP settings were sent from this form.
            configTool.bHasMadeICPChanges = True
            Me.Refresh()

            bIsloading = False
        End If
    End Sub

    Private Sub txtPwrPersistence_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwrPersistence.LostFocus
        If Not bIsloading Then
            ' Only a yellow box, meaning it was edited since the last load or sync, is checked and
            ' sent.
            If Me.txtPwrPersistence.BackColor = Color.Yellow Then
                ' Accepts numbers from 1 to 65535. Zero, negatives and text fail and go to the
                ' error branch.
                If IsNumeric(Me.txtPwrPersistence.Text) AndAlso Val(txtPwrPersistence.Text) > 0 AndAlso Val(txtPwrPersistence.Text) <= 65535 Then
                    Dim value As Object = CInt(Me.txtPwrPersistence.Text)
                    globals.device.icp.icpCommands.parameterConvertAndSend(&HC8, &H11, value)
                    Me.errProvider.SetError(Me.txtPwrPersistence, "")
                    Me.txtPwrPersistence.BackColor = Color.White
                Else
                    Me.errProvider.SetError(Me.txtPwrPersistence, "Valid values are 1 - " & UShort.MaxValue)
                    ' Setting Text raises TextChanged, which turns the box yellow; the next line
                    ' then overrides that with red. A red box is not sent on later focus loss
                    ' until it is edited again.
                    Me.txtPwrPersistence.Text = 20
                    Me.txtPwrPersistence.BackColor = Color.Red
                End If
            End If
        End If
    End Sub

    Private Sub txtPwrPersistence_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPwrPersistence.TextChanged
        If Not bIsloading Then
            ' Yellow marks a pending edit for the LostFocus handler to validate and send.
            Me.txtPwrPersistence.BackColor = Color.Yellow
        End If
    End Sub
End Class
