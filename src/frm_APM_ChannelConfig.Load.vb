Imports System.Math

Partial Public Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    ''' <summary>
    ''' Load pauses the main window's timers, groups the unit labels, fills every control through
    ''' PopulateInitial, then sets the final button and status label state.
    ''' </summary>
    Private Sub frm_APM_ChannelConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me

            ' The main window's polling timer and the RSSI auto-update timer are both switched off
            ' before PopulateInitial runs, and nothing in this handler turns them back on.
            My.Forms.configTool.tmrMain.Enabled = False 'disable the main timer
            My.Forms.configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False 'disable the rssi timer

            'add eu labels to collection so they get updated together
            With lblEngUnitsColl
                ' The six labels that show engineering unit text beside the scaling, alarm and
                ' deadband fields are grouped so one update reaches all of them. They are added on
                ' every Load, so loading the same instance again adds them again.
                .Add(lblEngUnitsHi)
                .Add(lblEngUnitsLo)
                .Add(lblAlmHiEngUnits)
                .Add(lblAlmLoEngUnits)
                .Add(lblDeadbandHiEngUnits)
                .Add(lblDeadbandLoEngUnits)
            End With


            'hide these, used for holding values
            lblHasChanged.Visible = False
            ' These two labels are never shown; they only carry values for the form, and the user
            ' never sees them.
            lblAccHasChanged.Visible = False

            'sets all controls on the channel to initial values
            .PopulateInitial()

            'now finish loading the form

            .BackColor = Color.White
            ' The button states are set after PopulateInitial, so they override anything it left
            ' on Save and Cancel; the form always opens with both buttons shown and enabled.
            .cmdSave.Enabled = True
            .cmdSave.Visible = True
            .cmdSave.Text = "Save"

            .cmdDone.Visible = True
            .cmdDone.Enabled = True
            ' The closing button reads Cancel when the form opens.
            .cmdDone.Text = "Cancel"

            .lblText.ForeColor = Color.Black
            .lblText.BackColor = Color.Transparent
            ' The status label takes the form's own font with a regular style, so any bold or
            ' colour left from an earlier message is dropped and the line starts blank.
            .lblText.Font = New Font(.Font, FontStyle.Regular)
            .lblText.Text = ""

            ' Runs after PopulateInitial, so whatever Enabled state that call left on the two
            ' hidden holder labels is cleared here before the user sees the form.
            lblHasChanged.Enabled = False
            lblAccHasChanged.Enabled = False

        End With 'me
    End Sub
#End Region

End Class
