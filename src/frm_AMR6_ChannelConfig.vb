' Lets the user edit the accumulator settings of the device's first AMR channel: a six-digit
' current read, engineering units per pulse, a read index and a meter factor derived from them.
' Load copies the channel values into the form's fields, pauses configTool's timers and fills the
' controls through Populate while the digit spinners' handler is detached. Changing the index or
' the units recomputes meterFactor as X1 / 10 / EngUnitsPerPulse and writes it to txtMeterFactor,
' whose handler range-checks it. CheckFieldsValid rebuilds the read from the digits and decides
' whether Save is enabled. Save sends the values to device.saveAMRAccumulator, and closing the
' form restarts the timers.
Option Compare Text
Public Class frm_AMR6_ChannelConfig
    ''' <summary>
    ''' Working copies of the channel settings, shared by all handlers; each edit handler updates
    ''' one of them and recomputes the dependent ones before validation reads them.
    ''' </summary>
    Dim currentRead As Integer = 0
    Dim strAccRead As String = "0"
    Dim EngUnitsPerPulse As Double = 0
    Dim meterFactor As Double = 1
    Dim readIndex As Integer = 1
    ''' <summary>
    ''' Holds 10^(readIndex-1) once txtIndexRead_TextChanged runs; for example, readIndex 3 gives X1
    ''' = 100.
    ''' </summary>
    Dim X1 As Integer = 1
    Private Sub frm_AMR6_ChannelConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The timers stay paused while the form is open, and FormClosed turns them back on.
        configTool.tmrMain.Enabled = False
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False


        currentRead = device.AMRChannels(0).CurrentRead
        ' Zero-padding to six characters lets Populate take one character per spinner; for
        ' example, 4213 becomes "004213".
        strAccRead = currentRead.ToString("000000")
        EngUnitsPerPulse = device.AMRChannels(0).EngUnitsPerPulse
        readIndex = device.AMRChannels(0).FirstIndexToRead
        meterFactor = device.AMRChannels(0).MeterFactor
        X1 = device.AMRChannels(0).X1
        'Temporarily disable events on the Numeric uppers
        Try
            ' Detached so that setting the digits in Populate does not run CheckFieldsValid; any
            ' error from removal is swallowed.
            RemoveHandler nmRead_0.ValueChanged, AddressOf nmRead_ValueChanged
            RemoveHandler nmRead_1.ValueChanged, AddressOf nmRead_ValueChanged
            RemoveHandler nmRead_2.ValueChanged, AddressOf nmRead_ValueChanged
            RemoveHandler nmRead_3.ValueChanged, AddressOf nmRead_ValueChanged
            RemoveHandler nmRead_4.ValueChanged, AddressOf nmRead_ValueChanged
            RemoveHandler nmRead_5.ValueChanged, AddressOf nmRead_ValueChanged
        Catch ex As Exception
        End Try

        ' Setting txtEngUnitsPerPulse.Text and nmReadIndex.Value inside Populate can still raise
        ' their own change handlers, which recompute meterFactor and may enable Save.
        Populate()


        Me.BackColor = Color.White

        With cmdSave
            .Enabled = True
            .Visible = True
            .Text = "Save"
        End With
        With cmdDone
            .Visible = True
            .Enabled = True
            .Text = "Cancel"
        End With

        'Reset the label
        With lblText
            .ForeColor = Color.Black
            .BackColor = Color.Transparent
            .Font = New Font(Me.Font, FontStyle.Regular)
            .Text = ""
        End With

        ' Forces Save off after loading, whatever the handlers fired during Populate did, so that
        ' cmdDone does not treat the freshly loaded values as unsaved changes.
        cmdSave.Enabled = False
        ' Reactivate the events on the Numeric ups
        AddHandler nmRead_0.ValueChanged, AddressOf nmRead_ValueChanged
        AddHandler nmRead_1.ValueChanged, AddressOf nmRead_ValueChanged
        AddHandler nmRead_2.ValueChanged, AddressOf nmRead_ValueChanged
        AddHandler nmRead_3.ValueChanged, AddressOf nmRead_ValueChanged
        AddHandler nmRead_4.ValueChanged, AddressOf nmRead_ValueChanged
        AddHandler nmRead_5.ValueChanged, AddressOf nmRead_ValueChanged

    End Sub

    Private Sub frm_AMR6_ChannelConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        configTool.tmrMain.Enabled = True
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub
    Private Sub Populate()

        ' Digits run most significant first: "004213" puts 0 in nmRead_5 and 3 in nmRead_0; each
        ' one-character string is converted implicitly to the spinner's Decimal.
        nmRead_5.Value = strAccRead.Substring(0, 1)
        nmRead_4.Value = strAccRead.Substring(1, 1)
        nmRead_3.Value = strAccRead.Substring(2, 1)
        nmRead_2.Value = strAccRead.Substring(3, 1)
        nmRead_1.Value = strAccRead.Substring(4, 1)
        nmRead_0.Value = strAccRead.Substring(5, 1)

        txtEngUnitsPerPulse.Text = EngUnitsPerPulse
        ' Clamps only below, because assigning a Value under the spinner's Minimum would throw.
        If readIndex < nmReadIndex.Minimum Then
            nmReadIndex.Value = nmReadIndex.Minimum
        Else
            nmReadIndex.Value = readIndex
        End If
        txtMeterFactor.Text = meterFactor
        ' The equivalent read is read × meter factor × units per pulse; for example, 4213 × 1 ×
        ' 0.1 gives 421.3.
        lblEqRead.Text = currentRead * meterFactor * EngUnitsPerPulse

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdDone.Visible = False
        With lblText
            .ForeColor = Color.Black
            .Font = New Font(Me.Font, FontStyle.Regular)
            .Text = "Saving accumulator settings ..."
        End With
        ' Repaints the "Wait" state before the save call, which blocks the UI thread.
        Me.Refresh()
        ' The read and index come from the fields, but the meter factor is parsed from the text
        ' box by Val, which gives 0 for non-numeric text. On failure, Save stays disabled and
        ' Cancel becomes "Close Anyway".
        If device.saveAMRAccumulator(configTool.bhPort, currentRead, Val(txtMeterFactor.Text), readIndex) Then
            Me.Close()
        Else
            cmdSave.Enabled = False
            cmdSave.Text = "Save"
            cmdDone.Visible = True
            cmdDone.Text = "Close Anyway"
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Could not save accumulator information."
            End With
            Me.Refresh()

        End If
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Dim myResult As MsgBoxResult = MsgBoxResult.No

        ' An enabled Save button is what marks pending, valid changes; after a failed save it is
        ' disabled, so closing asks nothing.
        If cmdSave.Enabled Then   'Prompt to save

            myResult = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If myResult = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else

            Me.Close()
        End If
    End Sub

    Private Function CheckFieldsValid() As Boolean

        ' Joins the digits from 5 down to 0; 0,0,4,2,1,3 gives "004213", which parses to 4213.
        strAccRead = nmRead_5.Value & nmRead_4.Value & nmRead_3.Value & nmRead_2.Value & _
                   nmRead_1.Value & nmRead_0.Value
        ' When parsing fails, TryParse leaves currentRead at 0.
        If Not Integer.TryParse(strAccRead, currentRead) Then

            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Current read is invalid"
            End With
            cmdSave.Enabled = False
        End If
        ' Tests the meterFactor field, not the text box contents.
        If meterFactor < 1 Then
            txtMeterFactor.BackColor = Color.Red
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Meter factor invalid. Increase First Index or decrease Engineering Units"
            End With
            cmdSave.Enabled = False

        End If
        'Check that these fields contain valid values.
        If txtIndexRead.BackColor <> Color.Red And _
            txtEngUnitsPerPulse.BackColor <> Color.Red And _
            Not (txtMeterFactor.BackColor = Color.Red Or txtMeterFactor.BackColor = Color.Yellow) Then
            lblEqRead.Text = currentRead * meterFactor * EngUnitsPerPulse
            txtEngUnitsPerPulse.BackColor = Color.White
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Transparent
                .Font = New Font(Me.Font, FontStyle.Regular)
                .Text = ""
            End With
            cmdSave.Enabled = True
            Return True
        End If
        Return False

    End Function

    Private Sub txtEngUnitsPerPulse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEngUnitsPerPulse.TextChanged
        ' Check if engineering per pulse field has been entered 
        If Double.TryParse(txtEngUnitsPerPulse.Text, EngUnitsPerPulse) Then
            txtEngUnitsPerPulse.BackColor = Color.White
            ' For example, with X1 = 100 and 0.1 units per pulse, the factor is 100 / 10 / 0.1 =
            ' 100. Zero units gives Infinity, which the meter factor handler rejects as too large.
            meterFactor = X1 / 10 / EngUnitsPerPulse
            txtMeterFactor.BackColor = Color.LightGray
            ' Writing 0 first guarantees that TextChanged fires even when the new factor's text
            ' equals the old one; the interim 0 is briefly flagged red, then re-checked.
            txtMeterFactor.Text = 0
            txtMeterFactor.Text = meterFactor
            CheckFieldsValid()
        Else
            txtEngUnitsPerPulse.BackColor = Color.Red
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Engineering units per pulse is invalid. "
            End With
            cmdSave.Enabled = False
        End If
    End Sub

    Private Sub txtIndexRead_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIndexRead.TextChanged
        ' Reads the spinner's value, not this box's text; the box is only filled by nmReadIndex's
        ' handler.
        If Integer.TryParse(nmReadIndex.Value, readIndex) Then
            txtIndexRead.BackColor = Color.White

            ' Math.Pow returns a Double that is converted implicitly to Integer; readIndex 1 gives
            ' X1 = 1, so the factor becomes 0.1 / units.
            X1 = Math.Pow(10, readIndex - 1)
            meterFactor = X1 / 10 / EngUnitsPerPulse

            txtMeterFactor.BackColor = Color.LightGray
            txtMeterFactor.Text = 0
            txtMeterFactor.Text = meterFactor
            CheckFieldsValid()
        Else
            txtIndexRead.BackColor = Color.Red
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Read Index is invalid."
            End With
            cmdSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the six digit spinners, attached in Load after Populate.
    ''' </summary>
    Private Sub nmRead_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckFieldsValid()

    End Sub

    Private Sub nmRead_5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmRead_5.ValueChanged

    End Sub

    Private Sub nmRead_4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmRead_4.ValueChanged

    End Sub

    Private Sub nmRead_3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmRead_3.ValueChanged

    End Sub

    Private Sub nmRead_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmRead_2.ValueChanged

    End Sub

    Private Sub nmRead_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmRead_1.ValueChanged

    End Sub

    Private Sub nmRead_0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmRead_0.ValueChanged

    End Sub

    Private Sub txtMeterFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMeterFactor.TextChanged
        Dim tempMeterFactor As Double = 0
        Dim decValue As Double = 0
        ' Unparsable text counts as 0 and so falls into the "too small" branch.
        If Not Double.TryParse(txtMeterFactor.Text, tempMeterFactor) Then
            tempMeterFactor = 0
        End If
        If tempMeterFactor < 1 Then
            txtMeterFactor.BackColor = Color.Red
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Meter factor invalid. Adjust First Index or Engineering Units."
            End With
            cmdSave.Enabled = False
        ElseIf tempMeterFactor > 65535 Then
            txtMeterFactor.BackColor = Color.Red
            With lblText
                .ForeColor = Color.Black
                .BackColor = Color.Red
                .Font = New Font(Me.Font, FontStyle.Bold)
                .Text = "Meter factor too large. Adjust First Index or Engineering Units."
            End With
            cmdSave.Enabled = False
        Else
            txtMeterFactor.BackColor = Color.LightGray
            ' The integer test uses the meterFactor field, not the parsed text; Mod 1 gives the
            ' fractional part, so 12.5 yields 0.5 and turns the box yellow.
            decValue = meterFactor Mod 1
            If decValue > 0 Then
                txtMeterFactor.BackColor = Color.Yellow
                With lblText
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Font = New Font(Me.Font, FontStyle.Bold)
                    .Text = "The meter factor is not an integer, This setting will not be saved."
                End With
                cmdSave.Enabled = False
            Else
                cmdSave.Enabled = True
            End If

        End If
    End Sub

    Private Sub lblEngUnitsPerPulseDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEngUnitsPerPulseDesc.Click, lblMeterFactor.Click

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmReadIndex.ValueChanged
        ' The spinner's Decimal value is converted implicitly to Integer.
        readIndex = nmReadIndex.Value
        ' Writing 10^(readIndex-1) here, for example 1000 for index 4, raises
        ' txtIndexRead_TextChanged, which recomputes X1 and the meter factor.
        txtIndexRead.Text = Math.Pow(10, readIndex - 1)

    End Sub
End Class
