''' <summary>
''' Opens the channel configuration dialog for the channel number shown in the label, passing that
''' number to the dialog as a zero-based index.
''' </summary>
Public Class ctlChannelSingleSDT

    Private Sub lnkChannelSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkChannelSettings.LinkClicked

        Dim tempInteger As Byte

        ' Text without a leading number gives 0, which takes the message branch.
        tempInteger = Val(lblChannel.Text)

        If tempInteger > 0 Then

            ' The label is one-based, so "3" is passed as "2".
            frm_SDT_ChannelConfig.selectedChannelNumber = (tempInteger - 1).ToString

            frm_SDT_ChannelConfig.ShowDialog()
        Else
            MsgBox("During the configuration the channel value could not be determined")
        End If

    End Sub
End Class
