' Handles the check and text events of the channel configuration form's radio buttons and alarm
' boxes. The three digital-level handlers push a change straight to the device: each updates one
' bit of the shared digLevel mask, sends the mask as parameter 200/41, then reads that parameter
' back into digLevel. The analog-output and alarm handlers send nothing; they only colour their
' table or text box yellow to mark a pending edit. Every handler does nothing while bLoading is
' set, so values filled in by code are neither sent nor flagged.
Partial Public Class frm_ICP_ChannelConfig
    Inherits System.Windows.Forms.Form


    '##############################################################################
    Private Sub rbDig3Hi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDig3Hi.CheckedChanged
        ' The bLoading guard stops changes made by code while the form is being filled from being
        ' written back to the device.
        If bLoading = False Then
            ' Both buttons of the pair turn yellow while the write and read-back run, and go back
            ' to white once they finish.
            rbDig3Hi.BackColor = Color.Yellow
            rbDig3Lo.BackColor = Color.Yellow
            If rbDig3Hi.BackColor = Color.Yellow And rbDig3Lo.BackColor = Color.Yellow Then
                ' Only the Hi button has a handler, so the bit value comes from rbDig3Hi.Checked:
                ' checked passes True for bit 3, and unchecked passes False. The result replaces
                ' digLevel, which all three digital handlers share.
                digLevel = setBit(3, rbDig3Hi.Checked, digLevel, False)
                device.icp.icpCommands.parameterConvertAndSend(200, 41, digLevel)
                ' Reading parameter 200/41 back into digLevel keeps the shared mask equal to what
                ' the parameter store reports. The next digital handler then starts from that
                ' value and not from the local one.
                parameter = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 41)
                digLevel = CUShort(parameter)
                rbDig3Hi.BackColor = Color.White
                rbDig3Lo.BackColor = Color.White
            End If
        End If
    End Sub
    '##############################################################################
    Private Sub rbDig4Hi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDig4Hi.CheckedChanged
        If bLoading = False Then
            rbDig4Hi.BackColor = Color.Yellow
            rbDig4Lo.BackColor = Color.Yellow
            If rbDig4Hi.BackColor = Color.Yellow And rbDig4Lo.BackColor = Color.Yellow Then
                ' Same sequence as the bit 3 handler, applied to bit 4 of the shared digLevel
                ' mask.
                digLevel = setBit(4, rbDig4Hi.Checked, digLevel, False)
                device.icp.icpCommands.parameterConvertAndSend(200, 41, digLevel)
                parameter = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 41)
                digLevel = CUShort(parameter)
                rbDig4Hi.BackColor = Color.White
                rbDig4Lo.BackColor = Color.White
            End If
        End If
    End Sub
    '##############################################################################
    Private Sub rbDig5Hi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDig5Hi.CheckedChanged
        If bLoading = False Then
            rbDig5Hi.BackColor = Color.Yellow
            rbDig5Lo.BackColor = Color.Yellow
            If rbDig5Hi.BackColor = Color.Yellow And rbDig5Lo.BackColor = Color.Yellow Then
                ' Same sequence again for bit 5; all three handlers write and re-read the same
                ' parameter 200/41.
                digLevel = setBit(5, rbDig5Hi.Checked, digLevel, False)
                device.icp.icpCommands.parameterConvertAndSend(200, 41, digLevel)
                parameter = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 41)
                digLevel = CUShort(parameter)
                rbDig5Hi.BackColor = Color.White
                rbDig5Lo.BackColor = Color.White
            End If
        End If
    End Sub
    '##############################################################################
    Private Sub txtAlarmACC1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmACC1.TextChanged
        If bLoading = False Then
            ' Text edits are only marked yellow here; this handler sends nothing to the device.
            txtAlarmACC1.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub txtAlarmACC2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmACC2.TextChanged
        If bLoading = False Then
            ' Each alarm box has its own handler with the same yellow marking as the first.
            txtAlarmACC2.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub txtAlarmACC3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmACC3.TextChanged
        If bLoading = False Then
            txtAlarmACC3.BackColor = Color.Yellow
        End If
    End Sub
    '##############################################################################
    Private Sub rbAnaLoD1Hi_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaLoD1Hi.CheckedChanged
        If bLoading = False Then
            ' The table is coloured only when Checked is True, so a button losing its check does
            ' nothing here. The colour is the only effect, and nothing is sent to the device.
            If rbAnaLoD1Hi.Checked = True Then
                tblLoDO1.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaLoD1Lo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaLoD1Lo.CheckedChanged
        If bLoading = False Then
            If rbAnaLoD1Lo.Checked = True Then
                tblLoDO1.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaLoD1None_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaLoD1None.CheckedChanged
        If bLoading = False Then
            If rbAnaLoD1None.Checked = True Then
                tblLoDO1.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaLoD2Hi_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaLoD2Hi.CheckedChanged
        If bLoading = False Then
            If rbAnaLoD2Hi.Checked = True Then
                ' Same pattern for the second low output table, tblLoDO2.
                tblLoDO2.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaLoD2Lo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaLoD2Lo.CheckedChanged
        If bLoading = False Then
            If rbAnaLoD2Lo.Checked = True Then
                tblLoDO2.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaLoD2None_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaLoD2None.CheckedChanged
        If bLoading = False Then
            If rbAnaLoD2None.Checked = True Then
                ' None marks the table too, so choosing no output still counts as an edit.
                tblLoDO2.BackColor = Color.Yellow
            End If
        End If
    End Sub
    '##############################################################################
    Private Sub rbAnaHiD1Hi_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaHiD1Hi.CheckedChanged
        If bLoading = False Then
            If rbAnaHiD1Hi.Checked = True Then
                ' The high output tables follow the same rule: Hi, Lo or None becoming checked
                ' marks tblHiDO1 as edited.
                tblHiDO1.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaHiD1Lo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaHiD1Lo.CheckedChanged
        If bLoading = False Then
            If rbAnaHiD1Lo.Checked = True Then
                tblHiDO1.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaHiD1None_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaHiD1None.CheckedChanged
        If bLoading = False Then
            If rbAnaHiD1None.Checked = True Then
                tblHiDO1.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaHiD2Hi_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaHiD2Hi.CheckedChanged
        If bLoading = False Then
            If rbAnaHiD2Hi.Checked = True Then
                ' Same pattern for tblHiDO2.
                tblHiDO2.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaHiD2Lo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaHiD2Lo.CheckedChanged
        If bLoading = False Then
            If rbAnaHiD2Lo.Checked = True Then
                tblHiDO2.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub rbAnaHiD2None_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbAnaHiD2None.CheckedChanged
        If bLoading = False Then
            If rbAnaHiD2None.Checked = True Then
                tblHiDO2.BackColor = Color.Yellow
            End If
        End If
    End Sub
    '##############################################################################
End Class
