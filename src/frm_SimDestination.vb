' Lets the user pick which SIM destination the radio reports to, and writes that choice to the
' device. Loading fills the combo with the display texts of device.simDestinations and selects the
' one whose key matches the radio's current GSMReportDestination. Each change of selection enables
' saving only when it points to a different key. Saving maps the text back to its key, sends it
' over configTool.bhPort with retries, rereads the setting and closes. Text comparison makes every
' = test on keys and texts ignore case.
Option Compare Text

Public Class frm_SimDestination

    Private Sub btnSaveSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSim.Click

        Dim bTrouble As Boolean = False
        Dim sResult As String

        btnSaveSim.Enabled = False

        ' The main timer stays off and bIsBusy holds this handler's name until the end of the
        ' handler, where both are reset whether the save worked or not.
        configTool.tmrMain.Enabled = False
        configTool.bIsBusy = "frm_simDestination::btnSaveSim_Click"

        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Saving SIM Destination..."

        ' Repaints the status text now, before the port exchange below runs on this thread.
        Me.Refresh()

        Dim sDestination As String = selectedDestinationKey()

        If Not String.IsNullOrEmpty(sDestination) Then

            Dim sCommand As String = "rd " & sDestination

            Dim intTries As Integer = 0

            ' Up to four attempts are made. A reply is accepted only if it is non-empty, contains
            ' OK and has no ERR in any case. Four rejections leave intTries at 4, which marks
            ' failure.
            Do While intTries < 4
                sResult = device.doTxRx(configTool.bhPort, sCommand)
                Select Case sResult = "" Or (sResult.IndexOf("OK") < 0) Or (sResult.ToUpper.IndexOf("ERR") >= 0)
                    Case True
                        intTries += 1
                    Case Else
                        Exit Do
                End Select
            Loop

            If intTries = 4 Then
                bTrouble = True
            Else
                ' After a confirmed write, the rd setting is requested from the radio again and
                ' the form closes.
                device.radio.GetData(configTool.bhPort, New bhCommand("rd", "", ""), Nothing)
                lblText.Text = ""
                Me.Close()
            End If
        Else
            ' When no key matches the selected text, nothing is sent and the failure display is
            ' shown.
            bTrouble = True
        End If

        If bTrouble = True Then
            btnSaveSim.Enabled = True
            btnSaveSim.Visible = True
            lblText.ForeColor = Color.Black
            Me.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            If bTrouble = True Then
                lblText.Text = "Could not save SIM Destination."
            End If

            Me.Refresh()

        End If

        bTrouble = False

        configTool.tmrMain.Enabled = True
        configTool.bIsBusy = ""

    End Sub

    Private Sub btnCancelSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSim.Click

        Dim result As MsgBoxResult = MsgBoxResult.No

        ' A disabled Cancel closes at once; otherwise closing needs a Yes to the discard prompt.
        If btnCancelSim.Enabled = True Then
            result = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")

            If result = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub frm_SimDestination_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblText.Text = ""
        btnSaveSim.Enabled = False
        cboSims.Items.Clear()

        For Each simDest As KeyValuePair(Of String, String) In device.simDestinations
            cboSims.Items.Add(simDest.Value)
        Next

        Dim simValue As String = ""

        For Each simDest As KeyValuePair(Of String, String) In device.simDestinations
            If simDest.Key = device.radio.GSMReportDestination Then
                simValue = simDest.Value
            End If
        Next

        ' FindString gives the first item beginning with simValue, or -1 when none does, and -1
        ' leaves nothing selected.
        Dim index As Integer = cboSims.FindString(simValue)

        cboSims.SelectedIndex = index

    End Sub

    Private Sub cboSims_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSims.SelectedIndexChanged

        ' Reselecting the current destination disables saving again. A text with no key gives "",
        ' which differs from any non-empty current key.
        btnSaveSim.Enabled = (selectedDestinationKey() <> device.radio.GSMReportDestination)

    End Sub

    ''' <summary>
    ''' Reverse lookup from the selected display text to its key; with duplicate texts the last key
    ''' wins, and no match gives "".
    ''' </summary>
    Private Function selectedDestinationKey() As String
        Dim sDestination As String = ""
        For Each simDest As KeyValuePair(Of String, String) In device.simDestinations
            If simDest.Value = cboSims.SelectedItem Then
                sDestination = simDest.Key
            End If
        Next
        Return sDestination
    End Function

End Class
