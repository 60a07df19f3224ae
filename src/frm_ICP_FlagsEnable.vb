' Lets the user choose which alarm flags are enabled for the ICP, shown as a checked list built
' from errFlags. Load fills the list from parameter 200/189, where item n matches bit n+1 of the
' icpEnabledFlags mask. Each edit sets bChanged and shows a prompt to apply. Apply rebuilds the
' mask from every item and sends it back to the same parameter, and Cancel asks before discarding
' edits that were not applied.
#Region "Imports"
Imports System.Math
#End Region

Public Class frm_ICP_FlagsEnable
    'this form handles flags (Alarm flags) enabled/disabled on ICP level.



#Region "Variables"
    Dim rv As Object
    Dim bLoading As Boolean = True
    Dim bChanged As Boolean = False
    ''' <summary>
    ''' The bit mask is read in populate and kept until Apply, so any bits that no list item maps to
    ''' are sent back unchanged.
    ''' </summary>
    Dim icpEnabledFlags As UInteger = 0
#End Region

#Region "Methods"

    Private Sub frm_ICP_FlagsEnable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        configTool.tmrMain.Enabled = False
        bLoading = True
        Me.BackColor = System.Drawing.Color.White
        cmdApply.Enabled = True
        cmdApply.Visible = True
        cmdApply.Text = "Apply"
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"
        lblText.Text = ""
        populate()
        ' ItemCheck sets bChanged even while loading, so it has to be cleared after populate.
        ' Without this, every newly opened form would look edited.
        bChanged = False
        bLoading = False
        suggestApply = False
    End Sub

    Private WriteOnly Property suggestApply() As Boolean
        Set(ByVal value As Boolean)
            If value = True Then
                suggester.SetError(cmdApply, "You have to apply settings before" & vbCrLf & "they will take effect.")
                lblText.Text = "You have made changes."
                ' Turning the prompt on also sets configTool.bHasMadeICPChanges; turning it off
                ' leaves that flag as it is.
                configTool.bHasMadeICPChanges = True
            Else
                suggester.SetError(cmdApply, "")
                lblText.Text = ""
            End If
        End Set

    End Property

    Sub populate()
        bLoading = True

        ' Only unit code 26 loads flags; for any other code the list is left untouched.
        Select Case device.BHUnitCode
            Case 26
                rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 189)
                icpEnabledFlags = CUInt(rv)
                chkListEnabledFlags.Items.Clear()
                Dim counter As Integer = 0
                For counter = 0 To (errFlags.Length - 1) Step 1
                    chkListEnabledFlags.Items.Insert(counter, errFlags(counter))
                    ' Item counter maps to bit counter + 1: item 0 reads bit 1, and item 4 reads
                    ' bit 5.
                    If isbit(counter + 1, icpEnabledFlags, False) = True Then
                        chkListEnabledFlags.SetItemChecked(counter, True)
                    Else
                        chkListEnabledFlags.SetItemChecked(counter, False)
                    End If
                Next counter

        End Select
        bLoading = False
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        Dim bStatus As Boolean = True
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Applying changes ..."
        Me.Refresh()
        ' With no changes nothing is sent, yet the label still ends on "Changes applied".
        If bChanged Then
            Dim counter As Integer = 0
            For counter = 0 To (errFlags.Length - 1) Step 1
                If chkListEnabledFlags.GetItemChecked(counter) Then
                    ' Starting from the mask as it was read, each item's state sets or clears bit
                    ' counter + 1; for example, a checked item 2 sets bit 3.
                    icpEnabledFlags = setBit((counter + 1), True, icpEnabledFlags, False)
                Else
                    icpEnabledFlags = setBit((counter + 1), False, icpEnabledFlags, False)
                End If
            Next counter
            device.icp.icpCommands.parameterConvertAndSend(200, 189, icpEnabledFlags)
        End If
        suggestApply = False
        bChanged = False
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Changes applied"
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim msgAns As MsgBoxResult = MsgBoxResult.No
        If bChanged Then
            msgAns = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If msgAns = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    Private Sub chkListEnabledFlags_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkListEnabledFlags.ItemCheck
        ' ItemCheck fires before the new check state is stored. That timing does not matter here,
        ' because Apply reads the item states later.
        bChanged = True
        If Not bLoading Then suggestApply = True
    End Sub
#End Region
End Class
