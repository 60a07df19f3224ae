' Handles entry events on the channel configuration form: a link that validates every field and
' reports the result in lblText, live checking of the engineering-units text, and a rule that the
' debounce value must be positive while alarm transmission is on. Errors are kept in strErrorText
' and shown in lblText on red; an accepted change clears lblText and enables lblHasChanged. The
' debounce check runs from both alarm checkboxes and from the debounce box itself.
Option Compare Text

Partial Public Class frm_APM_ChannelConfig
    Inherits System.Windows.Forms.Form

    Private Sub lnkCheckEntries_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCheckEntries.LinkClicked

        Dim Valid As Boolean

        lblText.ForeColor = Color.Black
        lblText.BackColor = Color.Transparent
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Validating all fields ..."

        Valid = validateAllFields(True, True)

        If Valid Then
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Transparent
            lblText.Font = New Font(Me.Font, FontStyle.Regular)
            lblText.Text = ""
            lblHasChanged.Enabled = True
        Else
            ' On failure, the message left in strErrorText by the validation is shown in bold on
            ' red.
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            lblText.Text = strErrorText
        End If

    End Sub

    Private Sub txtEngineeringUnits_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEngineeringUnits.TextChanged

        With txtEngineeringUnits

            ' Binary comparison is case-sensitive despite Option Compare Text, so "mv" to "mV"
            ' still counts as a change, while text equal to strEngUnits is ignored.
            If StrComp(.Text, strEngUnits, CompareMethod.Binary) <> 0 Then
                ' Over 7 characters, strEngUnits is not updated, so the labels keep the last
                ' accepted units.
                If .Text.Length > 7 Then
                    .BackColor = Color.Red
                    strErrorText = "7 characters or less allowed"
                    lblText.ForeColor = Color.Black
                    lblText.BackColor = Color.Red
                    lblText.Font = New Font(Me.Font, FontStyle.Bold)
                    lblText.Text = strErrorText
                Else
                    If .Text.Contains(" ") Then
                        Dim caretPos As Integer = .SelectionStart
                        ' Assigning Text raises TextChanged again; that second pass finds no
                        ' spaces and accepts the text, so "deg C" becomes "deg_C". The length is
                        ' unchanged, so the saved caret position stays valid.
                        .Text = .Text.Replace(" ", "_")
                        .SelectionStart = caretPos
                    Else
                        lblText.ForeColor = Color.Black
                        lblText.BackColor = Color.Transparent
                        lblText.Font = New Font(Me.Font, FontStyle.Regular)
                        lblText.Text = ""

                        .BackColor = Color.Lime
                        strEngUnits = .Text

                        ' Every label in lblEngUnitsColl mirrors the accepted units.
                        For Each lbl As Label In lblEngUnitsColl
                            lbl.Text = strEngUnits
                        Next

                        lblHasChanged.Enabled = True
                    End If
                End If
            End If

        End With

    End Sub

    Private Sub chkTransmitLoAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTransmitLoAlarm.CheckedChanged
        VerifyDebounceValue()
    End Sub

    Private Sub chkTransmitHiAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTransmitHiAlarm.CheckedChanged
        VerifyDebounceValue()
    End Sub

    Private Sub VerifyDebounceValue()
        ' Only when ch is 4 or 5 is the rule enforced; for any other channel this returns at once.
        If ch <> 4 And ch <> 5 Then Return

        Dim strDebounce As String
        Dim decDebounce As Decimal

        strDebounce = txtDebounce.Text.Trim
        decDebounce = 0

        ' Empty, negative or lone "." input counts as 0, so with an alarm checked it leads to the
        ' reset below rather than the not-a-number warning.
        If String.IsNullOrEmpty(strDebounce) Or strDebounce.StartsWith("-") Or strDebounce = "." Then
            decDebounce = 0
        Else
            ' Non-numeric text only warns and leaves the box unchanged.
            If Not Decimal.TryParse(strDebounce, decDebounce) Then
                MessageBox.Show("The Debounce Filter value must be a number.", "Invalid Debounce Filter Value", MessageBoxButtons.OK)
                Return
            Else
                decDebounce = Decimal.Parse(strDebounce)
            End If
        End If

        If (chkTransmitLoAlarm.Checked Or chkTransmitHiAlarm.Checked) And decDebounce <= 0 Then
            ' The handler is detached so that writing txtDebounce.Text below does not re-enter
            ' this method through txtDebounce_TextChanged.
            RemoveHandler txtDebounce.TextChanged, AddressOf txtDebounce_TextChanged

            ' The stored strDebounceFilter value is restored; if it is also 0 or less, the box is
            ' set to 1 instead.
            decDebounce = Decimal.Parse(strDebounceFilter)

            If decDebounce <= 0 Then
                txtDebounce.Text = "1"
                MessageBox.Show("If Transmit Lo Alarm or Transmit High Alarm is checked the Debounce Filter value must be greater than 0. It has been set to 1.", "Invalid Debounce Filter Setting", MessageBoxButtons.OK)
            Else
                txtDebounce.Text = strDebounceFilter
                MessageBox.Show("If Transmit Lo Alarm or Transmit High Alarm is checked the Debounce Filter value must be greater than 0. It has been reset to the previous value.", "Invalid Debounce Filter Setting", MessageBoxButtons.OK)
            End If


            ' Reattached so that later typing is checked again.
            AddHandler txtDebounce.TextChanged, AddressOf txtDebounce_TextChanged
        End If

    End Sub

    Private Sub txtDebounce_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDebounce.TextChanged
        VerifyDebounceValue()
    End Sub

End Class
