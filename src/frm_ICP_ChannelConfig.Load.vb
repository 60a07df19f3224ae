' Fills an ICP channel configuration form with device parameters, each read with opcode 200 and an
' offset, and records when the user has made changes. On Load, loadFormVariables fills the voltage
' card list, forces chNum into 1 to 4, then calls populateAnalog, PopulateDigital and
' populateGeneral in that order. Each populate routine raises bLoading while it writes controls
' and clears it when done. Closing the form disables tmrUpdateValues.
Option Compare Text

Partial Public Class frm_ICP_ChannelConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting True also sets configTool.bHasMadeICPChanges, but setting False clears only the
    ''' form's own flag, so the tool-wide flag stays raised once any change is made.
    ''' </summary>
    Public Property bchanged() As Boolean
        Get
            Return bHasChanged
        End Get
        Set(ByVal value As Boolean)
            bHasChanged = value
            If (value = True) Then
                configTool.bHasMadeICPChanges = True
            End If
        End Set
    End Property

    Private Sub frm_ICP_ChannelConfig_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '=================================================
        'stop the timer so that it does not keep running
        '=================================================
        tmrUpdateValues.Enabled = False

    End Sub

    Sub loadFormVariables()
        '==============================
        'load the voltage monitor card
        '==============================
        With cmbVoltageCard.Items
            .Clear()
            ' Each entry's index is its list position, so reordering these inserts changes which
            ' index selects which range.
            .Insert(0, "Undefined")
            .Insert(1, "+/- 100V")
            .Insert(2, "+/- 10V")
            .Insert(3, "+/- 100mV")
            .Insert(4, "+/- 250V")
            .Insert(5, "+/- 25mV")
        End With

        bLoading = True

        ' A chNum of zero, a negative one or one above 4 falls back to channel 1 before
        ' populateAnalog uses it.
        If chNum <= 0 Or chNum > 4 Then
            chNum = 1
        End If

        populateAnalog(chNum)
        PopulateDigital()
        populateGeneral()
    End Sub

    Private Sub frm_ICP_ChannelConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '===========
        'load stuff
        '===========
        loadFormVariables()
    End Sub

    Private Sub populateGeneral()
        '=============================
        'populate general information
        '=============================
        bLoading = True
        With Me
            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 14)
            .txtAnaCheckTime.Text = CStr(rv)

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 105)
            ' Maps the raw range 0 to 999 onto -10 to +10. For example, 999 gives -10 + 1998 * 10
            ' / 999 = 10, 0 gives -10, and 499.5 gives 0. A non-numeric value skips scaling, and
            ' Val then turns it into its leading number or 0.
            If IsNumeric(rv) Then rv = -10.0 + (((rv * 2) * 10.0) / 999)
            .txtAnaOut.Text = CDbl(Val(rv)).ToString("0.000")

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 88)
            ' Only 0 and 1 have meanings here, and any other value shows a yellow "PWR ?".
            Select Case rv
                Case 0
                    .lblPower.Text = "NO POWER"
                    .lblPower.BackColor = Color.Red
                Case 1
                    .lblPower.Text = "PWR OK"
                    .lblPower.BackColor = Color.Lime
                Case Else
                    .lblPower.Text = "PWR ?"
                    .lblPower.BackColor = Color.Yellow
            End Select
        End With
        bLoading = False
    End Sub

    Private Sub PopulateDigital()
        '==============================
        'Populate digital information
        '==============================
        bLoading = True

        With Me
            ' The five inputs read their HI or LO state from positions 1 to 5 of this one value,
            ' as tested by isbit.
            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 90)
            'show digital state
            If isbit(1, rv, False) Then
                .txtDigVal1.Text = "HI"
            Else
                .txtDigVal1.Text = "LO"
            End If
            If isbit(2, rv, False) Then
                .txtDigVal2.Text = "HI"
            Else
                .txtDigVal2.Text = "LO"
            End If
            If isbit(3, rv, False) Then
                .txtDigVal3.Text = "HI"
            Else
                .txtDigVal3.Text = "LO"
            End If
            If isbit(4, rv, False) Then
                .txtDigVal4.Text = "HI"
            Else
                .txtDigVal4.Text = "LO"
            End If
            If isbit(5, rv, False) Then
                .txtDigVal5.Text = "HI"
            Else
                .txtDigVal5.Text = "LO"
            End If

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 42)
            ' Besides setting the check boxes, the raw enable and level values are kept in
            ' digEnable and digLevel.
            digEnable = rv
            .chkDigAlarm1.Checked = isbit(1, digEnable, False)
            .chkDigAlarm2.Checked = isbit(2, digEnable, False)
            .chkDigAlarm3.Checked = isbit(3, digEnable, False)
            .chkDigAlarm4.Checked = isbit(4, digEnable, False)
            .chkDigAlarm5.Checked = isbit(5, digEnable, False)

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 41)
            digLevel = rv
            ' Each input's Hi and Lo buttons get opposite values from the same test, so exactly
            ' one of each pair is checked.
            .rbDig1Hi.Checked = isbit(1, digLevel, False)
            .rbDig1Lo.Checked = Not isbit(1, digLevel, False)
            .rbDig2Hi.Checked = isbit(2, digLevel, False)
            .rbDig2Lo.Checked = Not isbit(2, digLevel, False)
            .rbDig3Hi.Checked = isbit(3, digLevel, False)
            .rbDig3Lo.Checked = Not isbit(3, digLevel, False)
            .rbDig4Hi.Checked = isbit(4, digLevel, False)
            .rbDig4Lo.Checked = Not isbit(4, digLevel, False)
            .rbDig5Hi.Checked = isbit(5, digLevel, False)
            .rbDig5Lo.Checked = Not isbit(5, digLevel, False)

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 92)
            ' The counters, alarm accumulators and persistence are shown as the raw returned
            ' values, with no scaling.
            .lnkCounter1.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 93)
            .lnkCounter2.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 94)
            .lnkCounter3.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 95)
            .txtAlarmACC1.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 96)
            .txtAlarmACC2.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 97)
            .txtAlarmACC3.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 16)
            .txtDigPersistence.Text = rv

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 91)

            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 104)
        End With

        bLoading = False

    End Sub

End Class
