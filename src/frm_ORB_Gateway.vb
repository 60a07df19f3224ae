' Lets the user view and change a radio gateway. On load it reads the current gateway code from
' the device and fills the combo with display names from the radio's gateway dictionary
' (dictionary keys are the codes). It then preselects the name whose key matches the current code.
' Changing the selection enables Accept, which maps the chosen name back to its key and sends it,
' either as ICP parameters or through the radio's saveGateway. Closing the form, whether by cancel
' or after a save, repopulates the SAT or ORB settings control. Option Compare Text makes all
' string comparisons here case-insensitive, including the radioType checks and the name matches.
Option Compare Text
Option Infer On
Option Explicit On
''' <summary>
''' Show and change ORB gateway
''' </summary>
Public Class frm_ORB_Gateway

    ''' <summary>
    ''' Holds the key of the chosen gateway; Accept resets it to 0 and it stays 0 if no dictionary
    ''' value matches the selection.
    ''' </summary>
    Private gwVal As Integer
    ''' <summary>
    ''' Holds the display name of the gateway current at load, or Nothing if no key matched; Accept
    ''' compares against it to detect an unchanged choice.
    ''' </summary>
    Private gwText As String
    ''' <summary>
    ''' Reload displayed information when gateway is changed
    ''' </summary>
    Private Sub frm_ORB_Gateway_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close, including cancel and failure, so the settings control is
        ' always redrawn from the device values.
        If device.radio.radioType = "SAT" Then
            configTool.myctlCommsSATSettings.populate()
        Else
            configTool.myctlCommsOrbSettings.populate()
        End If
    End Sub

    ''' <summary>
    ''' Show current gateway on load
    ''' </summary>
    Private Sub frm_ORB_Gateway_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim icd As DictionaryEntry
        Dim SAtIcd As DictionaryEntry
        Dim gw As Integer
        ' The code source depends on the unit: unit code 26 reads ICP parameter 200 offset 3, code
        ' 36 or an RM301 unit uses satGateway, and all others use orbGateway.
        If device.BHUnitCode = 26 Then
            gw = CInt(device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 3))
        ElseIf device.BHUnitCode = 36 Or device.unitType.Contains("RM301") Then
            'comms radio
            gw = device.radio.satGateway
        Else
            gw = device.radio.orbGateway
        End If

        cmbOrbGateway.Items.Clear()
        gwText = Nothing
        ' ORB and DS300 radios share the orbGateways list. Val reads the leading number of the
        ' key, so a key "3" matches a gw of 3.
        If device.radio.radioType = "ORB" Or device.radio.radioType = "DS300" Then
            'Finds icd code of ORB gateways
            For Each icd In device.radio.orbGateways
                cmbOrbGateway.Items.Add(icd.Value)
                If gw = Val(icd.Key) Then gwText = CStr(icd.Value)
            Next
            lblText.Text = "International Gateway should only be changed after consultation with Support Department. This setting will affect communications"
        ElseIf device.radio.radioType = "SAT" Then
            'Finds icd code of sat gateways
            device.radio.powerRadio(configTool.bhPort, True)
            For Each SAtIcd In device.radio.SATgateways
                cmbOrbGateway.Items.Add(SAtIcd.Value)
                If gw = Val(SAtIcd.Key) Then gwText = CStr(SAtIcd.Value)
            Next
            lblText.Text = "International Gateway should only be changed after consultation with Support Department. This setting will affect communications" & vbCrLf & _
            "Atlantic West (Most of North and South America)" & vbCrLf & _
            "Atlantic East (Western Europe and Western Africa)" & vbCrLf & _
            "Indian Region (Eastern Africa, Eastern Europe and Central Asia)" & vbCrLf & _
            "Pacific Region (Australia, East Asia, Oceania, USA West coast)" & vbCrLf & _
            "Pacific Central (West and MidWest USA, Oceania, East Asia, New Zealand)"
        End If
        ' Setting SelectedItem raises SelectedIndexChanged, which enables Accept. That is why
        ' Accept is disabled again afterward, not before.
        If gwText IsNot Nothing Then cmbOrbGateway.SelectedItem = gwText
        cmdSave.Visible = True
        cmdSave.Enabled = False
        cmdSave.Text = "Accept"
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"

        Me.BackColor = Color.White
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Cancel window or discard any changes
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim answer As MsgBoxResult = MsgBoxResult.No
        ' An enabled Accept button serves as the "selection changed" flag, so the user is asked to
        ' confirm only when there is something to discard.
        If cmdSave.Enabled Then
            answer = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If answer = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Change ORb gateway and save it
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim gwText2 As Object
        Dim icd As DictionaryEntry
        Dim SAtIcd As DictionaryEntry
        Dim bhCmd As bhCommand
        ' If the choice equals the gateway shown at load, nothing is sent and the form simply
        ' closes.
        If gwText = cmbOrbGateway.SelectedItem Then
            Me.Close()
        Else
            cmdSave.Text = "Wait ..."
            cmdSave.Enabled = False
            cmdDone.Visible = False
            lblText.ForeColor = Color.Black
            lblText.Font = New Font(Me.Font, FontStyle.Regular)

            lblText.Text = "Changing gateway to " & cmbOrbGateway.SelectedItem
            gwVal = 0
            'send selected gateway by looking up ICD code
            If device.radio.radioType = "ORB" Or device.radio.radioType = "DS300" Then
                For Each icd In device.radio.orbGateways
                    ' If more than one entry has the selected name, the key of the last one wins.
                    If icd.Value = cmbOrbGateway.SelectedItem Then
                        Integer.TryParse(CStr(icd.Key), gwVal)
                    End If
                Next
            ElseIf device.radio.radioType = "SAT" Then
                For Each SAtIcd In device.radio.SATgateways
                    If SAtIcd.Value = cmbOrbGateway.SelectedItem Then
                        Integer.TryParse(CStr(SAtIcd.Key), gwVal)
                    End If
                Next

            End If

            ' Repaints the form so the "Changing gateway" text is visible before the device calls
            ' below block the UI.
            Me.Refresh()
            If device.BHUnitCode = 26 Then
                ' The same code is written to two ICP parameters. Parameter 200 offset 3 is the
                ' one read back on load.
                device.icp.icpCommands.parameterConvertAndSend(0, 1, gwVal)
                device.icp.icpCommands.parameterConvertAndSend(200, 3, gwVal)
                ' The next two calls use the same parameter addresses as the sends above.
                configTool.bHasMadeICPChanges = True
                'Set the config file to the same setting as the ICP
                gwText2 = device.icp.ConfigurationStellar(0, 1, 1, 5)
                gwText2 = device.icp.ConfigurationStellar(200, 3, 1, 5)
                Me.Close()
            Else
                ' On failure the form stays open with a red background and a Close button; Accept
                ' is hidden, so no retry is possible from this session.
                If Not device.radio.saveGateway(configTool.bhPort, gwVal) Then
                    cmdSave.Visible = False
                    cmdDone.Visible = True
                    cmdDone.Text = "Close"
                    lblText.ForeColor = Color.Black
                    Me.BackColor = Color.Red
                    lblText.Font = New Font(Me.Font, FontStyle.Bold)
                    lblText.Text = "Could not set gateway to " & cmbOrbGateway.SelectedItem
                    Me.Refresh()
                Else
                    ' On success, every radio command whose code contains "gw" is re-run. This
                    ' refreshes the radio's gateway values before FormClosed repopulates the
                    ' settings control.
                    For Each bhCmd In device.radio.RadioCommandList
                        If bhCmd.code.Contains("gw") Then
                            device.radio.GetData(configTool.bhPort, bhCmd, Nothing)
                        End If
                    Next
                    Me.Close()
                End If
                'close screen
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enable save
    ''' </summary>
    Private Sub cmbOrbGateway_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrbGateway.SelectedIndexChanged
        ' Any selection change enables Accept, including the preselection made during load, which
        ' the load handler then undoes.
        cmdSave.Enabled = True
        cmdSave.Visible = True
        cmdSave.Text = "Accept"
    End Sub

End Class
