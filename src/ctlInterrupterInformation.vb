' Reads parameters under opcode 200 from the device command layer and shows them in labels: the AH
' mode, the interruption status code with its description, four analog input readings scaled by
' card type, and the program value. populate runs on load and again after the settings dialog
' closes, while clearValues blanks most of the value labels. Every read goes through the shared
' field rv, and each call overwrites it, so each value has to be used before the next read. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Public Class ctlInterrupterInformation
    ''' <summary>
    ''' rv has no declared type, so it is Object, and comparisons such as rv &gt; 0 or Select Case
    ''' rv are resolved at run time against whatever the read call returns.
    ''' </summary>
    Private rv
    Private ioxHour As Byte
    Private ioxDays As Byte
    Private ioxDelay As Byte
    Private ioxAnaChannels As Byte

    Private Sub ctl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        populate()
    End Sub

    Public Sub populate()

        Dim firstValue As Integer = 0
        Dim convertedValue As Double = 0
        Dim element As DictionaryEntry


        'main screen info here
        With Me

            ' A numeric value above zero at offset 40 shows Daily Mode, and anything else
            ' (non-numeric, zero or negative) shows Continuous. AndAlso skips rv > 0 when the
            ' value is not numeric.
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 40)
            If IsNumeric(rv) AndAlso rv > 0 Then
                .lblAHModeDesc.Text = "Daily Mode"
            Else
                .lblAHModeDesc.Text = "Continuous"
            End If


            'Battery Inputs
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 102)
            ' Offset 5 holds the interruption status code, which is shown raw and then used as the
            ' lookup key below.
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 5)
            .lblInterruptionStatus.Text = rv

            For Each element In Device.icp.icpInterruptionStates
                ' Val on both sides lets a string key and a numeric value match, e.g. "3" and 3.
                ' The first match wins, and if no key matches, lblIntMMstatusDesc keeps its
                ' previous text.
                If Val(element.Key) = Val(rv) Then
                    .lblIntMMstatusDesc.Text = element.Value
                    Exit For
                End If
            Next element


            'physical values based on offset of 48,49,50,51, 
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 48)
            ' A raw reading is scaled only when it lies strictly between 0 and 1023, so 0, 1023
            ' and non-numeric text (which Val turns into 0) all show dashes.
            If Val(rv) < 1023 AndAlso Val(rv) > 0 Then
                ' The raw reading is saved because rv is reused for the card type at the paired
                ' offset (190 to 193 for channels 1 to 4).
                firstValue = rv
                rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 190)
                ' Each card type maps the 0 to 1023 range linearly onto its span as low + span *
                ' (raw / 1023). For example, raw 512 with type 2 gives -10 + 20 * 0.5005 = 0.01V,
                ' and raw 1022 with type 4 gives 249.51V.
                Select Case rv
                    Case 3
                        ' Types 3 and 1 share the ±100 span and differ only in the unit shown.
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX1.Text = convertedValue.ToString("0.00") + "mV"
                    Case 1
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX1.Text = convertedValue.ToString("0.00") + "V"
                    Case 2
                        convertedValue = -10 + (20 * (firstValue / 1023))
                        .lblIOX1.Text = convertedValue.ToString("0.00") + "V"
                    Case 4
                        convertedValue = -250 + (500 * (firstValue / 1023))
                        .lblIOX1.Text = convertedValue.ToString("0.00") + "V"
                    Case 5
                        convertedValue = -25 + (50 * (firstValue / 1023))
                        .lblIOX1.Text = convertedValue.ToString("0.00") + "mV"
                    Case Else
                        ' An unrecognised card type leaves the reading unscaled and flags the
                        ' card.
                        .lblIOX1.Text = "Card?"
                End Select
            Else
                .lblIOX1.Text = " - - -"
            End If

            ' Same scaling as channel 1, using raw offset 49 and card-type offset 191.
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 49)
            If Val(rv) < 1023 AndAlso Val(rv) > 0 Then
                firstValue = rv
                rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 191)
                Select Case rv
                    Case 3
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX2.Text = convertedValue.ToString("0.00") + "mV"
                    Case 1
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX2.Text = convertedValue.ToString("0.00") + "V"
                    Case 2
                        convertedValue = -10 + (20 * (firstValue / 1023))
                        .lblIOX2.Text = convertedValue.ToString("0.00") + "V"
                    Case 4
                        convertedValue = -250 + (500 * (firstValue / 1023))
                        .lblIOX2.Text = convertedValue.ToString("0.00") + "V"
                    Case 5
                        convertedValue = -25 + (50 * (firstValue / 1023))
                        .lblIOX2.Text = convertedValue.ToString("0.00") + "mV"
                    Case Else
                        .lblIOX2.Text = "Card?"
                End Select
            Else
                .lblIOX2.Text = " - - -"
            End If

            ' Same scaling as channel 1, using raw offset 50 and card-type offset 192.
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 50)
            If Val(rv) < 1023 AndAlso Val(rv) > 0 Then
                firstValue = rv
                rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 192)
                Select Case rv
                    Case 3
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX3.Text = convertedValue.ToString("0.00") + "mV"
                    Case 1
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX3.Text = convertedValue.ToString("0.00") + "V"
                    Case 2
                        convertedValue = -10 + (20 * (firstValue / 1023))
                        .lblIOX3.Text = convertedValue.ToString("0.00") + "V"
                    Case 4
                        convertedValue = -250 + (500 * (firstValue / 1023))
                        .lblIOX3.Text = convertedValue.ToString("0.00") + "V"
                    Case 5
                        convertedValue = -25 + (50 * (firstValue / 1023))
                        .lblIOX3.Text = convertedValue.ToString("0.00") + "mV"
                    Case Else
                        .lblIOX3.Text = "Card?"
                End Select
            Else
                .lblIOX3.Text = " - - -"
            End If

            ' Same scaling as channel 1, using raw offset 51 and card-type offset 193.
            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 51)
            If Val(rv) < 1023 AndAlso Val(rv) > 0 Then
                firstValue = rv
                rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 193)
                Select Case rv
                    Case 3
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX4.Text = convertedValue.ToString("0.00") + "mV"
                    Case 1
                        convertedValue = -100 + (200 * (firstValue / 1023))
                        .lblIOX4.Text = convertedValue.ToString("0.00") + "V"
                    Case 2
                        convertedValue = -10 + (20 * (firstValue / 1023))
                        .lblIOX4.Text = convertedValue.ToString("0.00") + "V"
                    Case 4
                        convertedValue = -250 + (500 * (firstValue / 1023))
                        .lblIOX4.Text = convertedValue.ToString("0.00") + "V"
                    Case 5
                        convertedValue = -25 + (50 * (firstValue / 1023))
                        .lblIOX4.Text = convertedValue.ToString("0.00") + "mV"
                    Case Else
                        .lblIOX4.Text = "Card?"
                End Select
            Else
                .lblIOX4.Text = " - - -"
            End If


            rv = Device.icp.icpCommands.returnParmeterValueByOpcodeOffset(200, 4)
            .lblProgram.Text = rv

        End With

    End Sub

    ''' <summary>
    ''' Blanks the status, the four channel readings and the program, but leaves lblAHModeDesc and
    ''' lblIntMMstatusDesc as they are.
    ''' </summary>
    Public Sub clearValues()

        With Me
            .lblInterruptionStatus.Text = ""
            .lblIOX1.Text = ""
            .lblIOX2.Text = ""
            .lblIOX3.Text = ""

            .lblIOX4.Text = ""
            .lblProgram.Text = ""
        End With

    End Sub

    Private Sub lnkChangeBatterySettings_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkChangeBatterySettings.LinkClicked
        ' The main timer is stopped before the settings dialog opens.
        configTool.tmrMain.Enabled = False
        frm_InterrupterSettings.ShowDialog()
        ' ShowDialog blocks until the dialog closes, so this reread shows any values the dialog
        ' changed.
        populate()
    End Sub


End Class
