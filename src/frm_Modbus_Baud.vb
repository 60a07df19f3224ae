' Dialog that edits a device's Modbus serial settings (protocol, baud rate, parity, data bits,
' stop bits, interface type, delay, and unit address or instrument type) and writes them to the
' device as text commands. Load pauses the main and RSSI timers, fills the combo boxes from the
' collections in globals.device.modbus, and preselects the values split from the stored six-token
' settings string; FormClosed restarts those timers. Change handlers compare each control with the
' loaded values and enable Save, and Cancel uses that enabled state to decide whether to ask
' before discarding. Save sends the protocol, serial settings and unit id in that order, trying
' each command up to four times. It then re-reads the matching cached commands and refreshes two
' configuration panels when no step failed. Option Compare Text makes string "=" and Select Case
' comparisons in this file case-insensitive, though not calls to Equals.
Option Compare Text

Imports System.Drawing.Font
Imports UniversalConfigTool.configTool

Public Class frm_Modbus_Baud

    ''' <summary>
    ''' Values split from BaudRateRevised during Load. They stay Nothing when that string does not
    ''' have exactly six tokens. They are declared without a type, so they are Object, and
    ''' comparisons against them in the change handlers are late-bound.
    ''' </summary>
    Dim mbBaudrate = Nothing
    Dim mbParity = Nothing
    Dim mbDataBits = Nothing
    Dim mbStopBits = Nothing
    Dim mbInterfaceType = Nothing
    Dim mbDelay = Nothing
    ''' <summary>
    ''' Set only inside the six-token branch of Load, together with the serial fields. It is read
    ''' again when the instrument combo selection changes.
    ''' </summary>
    Dim mbUnitId = Nothing
    ''' <summary>
    ''' Protocol key ("R", "A", "M", "D", "S", "Y", "E") for the current combo selection. Only
    ''' cmbProtocol_SelectedIndexChanged assigns it, and both Load and the Save error message read
    ''' it.
    ''' </summary>
    Dim mbProtocol = Nothing

    '------------------------------------------------------------
    'Dclosed
    'Handle Form close
    '
    'Enabled rssi timer
    '------------------------------------------------------------

    Private Sub frm_Modbus_Baud_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Restarts the two timers that Load disabled. Any way the form closes, whether through
        ' Save, Cancel or the window box, resumes background polling.
        UniversalConfigTool.configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
        UniversalConfigTool.configTool.tmrMain.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dload
    '
    'Populate Modbus protocols combo box
    'Populate Baud rate combo box
    'Populate Parity combo box
    'Populate Data combo box
    'Populate Stop combo box
    'Populate Interface Type combo box
    'Populate select modbus type
    'Populate Delay
    '------------------------------------------------------------

    Private Sub frm_Modbus_Baud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load pauses polling while the dialog is open, so the timers' traffic and this form's
        ' commands do not share bhPort at the same time. FormClosed turns the timers back on.
        UniversalConfigTool.configTool.tmrMain.Enabled = False
        UniversalConfigTool.configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False

        cmbProtocol.Enabled = True
        cmbProtocol.Items.Clear()
        With cmbProtocol.Items
            ' Display captions are looked up by protocol key. The combo holds caption strings, so
            ' the handlers later turn a selected caption back into its key by searching the
            ' dictionary values.
            .Add(globals.device.modbus.modbusProtocols("R"))
            .Add(globals.device.modbus.modbusProtocols("A"))
            .Add(globals.device.modbus.modbusProtocols("M"))
            .Add(globals.device.modbus.modbusProtocols("D"))
            .Add(globals.device.modbus.modbusProtocols("S"))
            .Add(globals.device.modbus.modbusProtocols("Y"))
            .Add(globals.device.modbus.modbusProtocols("E"))
        End With

        cmbProtocol.SelectedItem = globals.device.modbus.modbusProtocols(globals.device.modbus.setProtocol)

        'Retrieve the stored Baud, Parity, Data, Stop, Interface Type and Delay bits from the class and 
        '   split the values to display
        If globals.device.modbus.BaudRateRevised.Trim.Split(" ").Length = 6 Then
            mbBaudrate = globals.device.modbus.BaudRateRevised.Trim.Split(" ").GetValue(0).ToString
            mbParity = globals.device.modbus.BaudRateRevised.Trim.Split(" ").GetValue(1).ToString
            mbDataBits = globals.device.modbus.BaudRateRevised.Trim.Split(" ").GetValue(2).ToString
            mbStopBits = globals.device.modbus.BaudRateRevised.Trim.Split(" ").GetValue(3).ToString
            mbInterfaceType = globals.device.modbus.BaudRateRevised.Trim.Split(" ").GetValue(4).ToString
            mbDelay = globals.device.modbus.BaudRateRevised.Trim.Split(" ").GetValue(5).ToString
            mbUnitId = globals.device.modbus.UnitID
        End If

        ' The caption of the unit id control depends on the protocol. "M" shows the
        ' instrument-type combo. "R"/"A" and the default case show the numeric text box. "D"/"S"
        ' hide both, because no unit field applies.
        If globals.device.modbus.modbusProtocols.ContainsKey(globals.device.modbus.setProtocol) Then

            Select Case mbProtocol

                Case "M"

                    lblMerc_Instrument.Visible = True
                    lblMerc_Instrument.Text = globals.device.modbus.CaptionUnitAddress
                    txtUnitId.Visible = False
                    cmbMerc_Instrument.Visible = True

                Case "R", "A"

                    lblMerc_Instrument.Text = globals.device.modbus.CaptionUnitAddress
                    lblMerc_Instrument.Visible = True
                    txtUnitId.Visible = True
                    cmbMerc_Instrument.Visible = False

                Case "D", "S"

                    lblMerc_Instrument.Text = globals.device.modbus.CaptionUnitAddress
                    lblMerc_Instrument.Visible = False
                    txtUnitId.Visible = False
                    cmbMerc_Instrument.Visible = False

                Case Else

                    lblMerc_Instrument.Text = globals.device.modbus.CaptionUnitAddress
                    lblMerc_Instrument.Visible = True
                    txtUnitId.Visible = True
                    cmbMerc_Instrument.Visible = False

            End Select

        End If

        Dim objNum As Integer
        cmbBaudRate.Enabled = True
        cmbBaudRate.Items.Clear()
        For Each objNum In globals.device.modbus.modbusBaudrates
            cmbBaudRate.Items.Add(objNum)
        Next
        If Not mbBaudrate Is Nothing Then cmbBaudRate.SelectedItem = CInt(mbBaudrate) Else cmdSave.Enabled = True

        Dim idx As Integer = 0
        Dim objStr As String
        cmbParity.Enabled = True
        cmbParity.Items.Clear()
        ' Parity items stay Strings, so the stored token can be assigned directly. With Byte
        ' items, data and stop bits need CByte on the token.
        For Each objStr In globals.device.modbus.modbusParity
            cmbParity.Items.Add(objStr)
        Next
        If Not mbParity Is Nothing Then cmbParity.SelectedItem = mbParity Else cmdSave.Enabled = True

        Dim objByte As Byte
        cmbDataBits.Enabled = True
        cmbDataBits.Items.Clear()
        For Each objByte In globals.device.modbus.modbusDataBits
            cmbDataBits.Items.Add(objByte)
        Next
        ' If CByte is given a token that is not numeric, it throws and Load stops at this point.
        If Not mbDataBits Is Nothing Then cmbDataBits.SelectedItem = CByte(mbDataBits) Else cmdSave.Enabled = True

        cmbStopBits.Enabled = True
        cmbStopBits.Items.Clear()
        For Each objByte In globals.device.modbus.modbusStopBits
            cmbStopBits.Items.Add(objByte)
        Next
        If Not mbStopBits Is Nothing Then cmbStopBits.SelectedItem = CByte(mbStopBits) Else cmdSave.Enabled = True

        cmbInterfaceType.Enabled = True
        cmbInterfaceType.Items.Clear()
        Dim objInterfaceType As DictionaryEntry
        For Each objInterfaceType In globals.device.modbus.modbusInterfaceTypes
            ' Each item reads "key : value". saveBaud and the interface change handler take back
            ' only the first character of the key from that text.
            cmbInterfaceType.Items.Add(objInterfaceType.Key.ToString & " : " & objInterfaceType.Value.ToString)
        Next
        ' Index 0 is the default when the stored interface type matches no key. The loop below
        ' then moves the selection to the matching entry.
        cmbInterfaceType.SelectedIndex = 0

        idx = 0
        Dim objItem As DictionaryEntry
        ' Walks the same collection in the same order as the fill loop, so idx lines up with the
        ' combo index. Equals is not affected by Option Compare Text, so the key must match the
        ' stored token exactly, including case and type.
        For Each objItem In globals.device.modbus.modbusInterfaceTypes
            If objItem.Key.Equals(mbInterfaceType) Then cmbInterfaceType.SelectedIndex = idx
            idx += 1
        Next
        If Not mbDelay Is Nothing Then nmDelay.Value = CDec(mbDelay) Else cmdSave.Enabled = True

        cmbMerc_Instrument.Enabled = True
        cmbMerc_Instrument.Items.Clear()
        Dim objMercTypes As DictionaryEntry
        For Each objMercTypes In globals.device.modbus.modbusMercuryTypes
            ' Inserting at index 0 lists the instrument types in reverse enumeration order.
            cmbMerc_Instrument.Items.Insert(0, objMercTypes.Value)
        Next
        ' Convert.ToInt32 of Nothing gives 0. When the settings string was not parsed, the lookup
        ' uses key 0.
        cmbMerc_Instrument.SelectedItem = globals.device.modbus.modbusMercuryTypes(Convert.ToInt32(mbUnitId))
        txtUnitId.Text = mbUnitId

        Me.BackColor = Color.White

        ' Every programmatic selection above can raise a change handler that enables Save.
        ' Disabling it last means only edits made after Load count as changes, whatever the
        ' branches above set.
        cmdSave.Enabled = False
        cmdSave.Visible = True
        cmdSave.Text = "Save"
        cmdDone.Visible = True
        cmdDone.Enabled = True
        cmdDone.Text = "Cancel"
        lblText.Text = ""
        lblText.BackColor = Color.White

    End Sub

    '------------------------------------------------------------
    'Dclick
    'Check if save button has been enabled
    '
    'IF Save enabled
    '       Display popup that alows user to
    '           Yes-discard changes, close without saving
    '           No-return to form
    'ELSE
    '       Close form
    'END
    '------------------------------------------------------------

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click

        ' When Save is enabled, the form treats the dialog as having unsaved edits. A "No" answer
        ' leaves the form open with the edits intact.
        Dim iResponse As MsgBoxResult = MsgBoxResult.No
        If cmdSave.Enabled Then
            iResponse = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If iResponse = MsgBoxResult.Yes Then Me.Close()
        Else
            Me.Close()
        End If

    End Sub

    '------------------------------------------------------------
    'Dclick
    'Disable Save button and update text to "Wait .."
    '
    'Save new Protocol, Modbus parameters, and Unit Id if available
    ' Display appropriate response based on the save status of the parameters
    '
    'IF everything saved without error
    '       Close form
    '       Update config screen with new parameters
    '   ELSE
    '       Change background color of response to red
    '       Show Save button again
    '------------------------------------------------------------

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' The button shows a busy state, and Cancel is hidden so the form cannot close in the
        ' middle of the sequence. Me.Refresh repaints these changes before the blocking device
        ' calls start.
        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdDone.Visible = False
        lblText.BackColor = Color.White
        lblText.ForeColor = Color.Black
        lblText.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Regular)
        lblText.Text = "Saving Modbus Communication settings ..."
        Me.Refresh()

        If Not saveProtocol() Then
            cmdSave.Visible = False
            cmdDone.Visible = True
            cmdDone.Text = "Close"
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Red
            lblText.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
            ' Uses "=" to start the status message, while the later steps append with "&=". That
            ' way each step's outcome is shown in the order it ran.
            lblText.Text = "Could not save Protocol.  "
            Me.Refresh()
        Else
            lblText.Text = "Protocol saved.  "
        End If

        ' saveBaud returns False without a message box when any combo has no selection, so the
        ' only sign is this status text.
        If Not saveBaud() Then
            cmdSave.Visible = False
            cmdDone.Visible = True
            cmdDone.Text = "Close"
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Red
            lblText.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
            lblText.Text &= "Could not save communication parameters.  "
            Me.Refresh()
        Else
            lblText.Text &= "Communication parameters saved.  "
        End If

        ' saveUnitId decides between the instrument and the numeric path from
        ' globals.device.modbus.setProtocol, read after saveProtocol has run. The error wording
        ' below uses the form's mbProtocol instead.
        If Not saveUnitId() Then
            cmdSave.Visible = False
            cmdDone.Visible = True
            cmdDone.Text = "Close"
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Red
            lblText.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
            Select Case mbProtocol
                Case "M"
                    lblText.Text &= "Could not save Instrument Type"
                Case "R", "A", "D", "S"
                    lblText.Text &= "Could not save Unit Address"
                Case Else
                    lblText.Text &= "Could not save Unit Id"
            End Select
            Me.Refresh()
        Else
            lblText.Text &= "Mercury instrument type saved.  "
        End If

        ' No step turned the label red, so the dialog closes. The two configuration panels then
        ' repopulate from the values the save functions re-read.
        If lblText.BackColor <> Color.Red Then
            Me.Close()
            UniversalConfigTool.configTool.myctlConfigurationSDT.populate()
            UniversalConfigTool.configTool.myctlChannelInformationSDT.populate()
        Else
            ' On failure, Save comes back disabled and Cancel becomes Close. To try again, the
            ' user has to change a value, which re-enables Save.
            cmdSave.Text = "Save"
            cmdSave.Enabled = False
            cmdSave.Visible = True
        End If

    End Sub

    '------------------------------------------------------------
    'Dchange
    'Give User selected protocol the bit value defined in the class
    '
    'IF new value recieved
    '       IF new value differs from old value, enable save
    '       Store new value
    'END
    '------------------------------------------------------------

    Private Sub cmbProtocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProtocol.SelectedIndexChanged

        Dim mbCurProtocol = Nothing
        Dim mbProtocols As DictionaryEntry

        ' Reverse lookup from the displayed caption to its protocol key. If two keys shared a
        ' caption, the last one enumerated would win.
        For Each mbProtocols In globals.device.modbus.modbusProtocols
            If mbProtocols.Value.Equals(cmbProtocol.SelectedItem) Then mbCurProtocol = mbProtocols.Key
        Next

        If Not mbCurProtocol Is Nothing Then
            ' Save is enabled only when the key differs from the device's current protocol. The
            ' unit-id defaults written below also enable it through txtUnitId_TextChanged.
            If Not globals.device.modbus.setProtocol.Equals(mbCurProtocol) Then cmdSave.Enabled = True

            mbProtocol = mbCurProtocol

            ' Each case sets default values for the new protocol. "M" forces 9600 baud and shows
            ' the instrument combo. The other cases reset the unit id to "1" and change the
            ' caption, with "D"/"S" hiding the field entirely.
            Select Case mbCurProtocol
                Case "M"
                    cmbBaudRate.SelectedItem = 9600
                    lblMerc_Instrument.Visible = True
                    lblMerc_Instrument.Text = "Instrument Type"
                    txtUnitId.Visible = False
                    cmbMerc_Instrument.Visible = True

                Case "R", "A"
                    lblMerc_Instrument.Text = "Unit Address"
                    lblMerc_Instrument.Visible = True
                    txtUnitId.Visible = True
                    txtUnitId.Text = "1"
                    cmbMerc_Instrument.Visible = False

                Case "D", "S"
                    lblMerc_Instrument.Text = "Unit Address"
                    lblMerc_Instrument.Visible = False
                    txtUnitId.Text = "1"
                    txtUnitId.Visible = False
                    cmbMerc_Instrument.Visible = False

                Case Else
                    lblMerc_Instrument.Text = "Unit Id"
                    lblMerc_Instrument.Visible = True
                    txtUnitId.Visible = True
                    txtUnitId.Text = "1"
                    cmbMerc_Instrument.Visible = False

            End Select

            ' Protocol "R" also forces the serial frame to N, 8, 1. CByte is needed so the Byte
            ' items in the data-bit and stop-bit combos match by type.
            If mbCurProtocol = "R" Then
                cmbParity.SelectedItem = "N"
                cmbDataBits.SelectedItem = CByte(8)
                cmbStopBits.SelectedItem = CByte(1)
            End If

        End If
    End Sub

    '------------------------------------------------------------
    'Private Function: saveProtocol()
    '
    'Access bhUnit class and load new protocol bit value
    '               into variable
    ' Create mp command to save bit to device
    ' FOR 4 attempts
    '       Send command
    '       IF no error
    '           Exit loop
    ' IF attempts = 4, return FALSE
    ' FOR each command code sent to bhUnit
    '       IF command contains the mp command
    '           Retrieve the return value that bhUnit stores
    ' Return TRUE
    '------------------------------------------------------------

    Private Function saveProtocol() As Boolean

        Dim protocol = Nothing
        Dim mbProtocols As DictionaryEntry
        ' Same caption-to-key lookup as the protocol change handler. The command is built from the
        ' selected key, not the caption.
        For Each mbProtocols In globals.device.modbus.modbusProtocols
            If mbProtocols.Value.Equals(cmbProtocol.SelectedItem) Then protocol = mbProtocols.Key
        Next

        If protocol Is Nothing Then
            MsgBox("Please select a valid protocol")
            Return False
        End If

        ' For example, a selection whose key is "R" sends "mp R".
        Dim strMsg As String = "mp " & protocol
        Dim ii As Byte = 0
        ' Up to four attempts, stopping at the first reply that is not empty, contains "OK" and
        ' has no "ERR" in any case. The "OK" search is case-sensitive. If all four attempts fail,
        ' ii ends at 4 and the function reports failure.
        Do While ii < 4
            Dim strTmp As String = globals.device.doTxRx(UniversalConfigTool.configTool.bhPort, strMsg)
            If Not (strTmp = "" OrElse strTmp.IndexOf("OK") < 0 Or strTmp.ToUpper.IndexOf("ERR") >= 0) Then Exit Do
            ii += 1
        Loop
        If ii = 4 Then
            Return False
        End If

        Dim i As Integer
        ' After a successful write, each cached command whose code contains "mp" is re-read
        ' through GetData. This keeps globals.device.modbus in line with the device before the
        ' panels repopulate.
        For i = 0 To globals.device.modbus.modbusCommandList.Count - 1
            If globals.device.modbus.modbusCommandList(i).code.Contains("mp") Then globals.device.modbus.GetData(UniversalConfigTool.configTool.bhPort, globals.device.modbus.modbusCommandList(i), Nothing)
        Next
        Return True
    End Function

    '------------------------------------------------------------
    'Private Function: saveUnitId()
    '
    'Get new value for Mercury Instruments if the protocol it "M"
    'ELSE
    '       IF value is in range, store value in varible
    'END
    ' Create mu command to save value to device
    '  FOR 4 Attempts
    '       Send Command
    '  IF any errors, return FALSE
    ' FOR each command code sent to bhUnit
    '       IF command contains the mu command
    '           Retrieve the value returned by bhUnit
    ' Return TRUE
    '------------------------------------------------------------

    Private Function saveUnitId() As Boolean

        Dim unitId = Nothing
        Dim mbMercType As DictionaryEntry

        ' For protocol "M", the value sent is the dictionary key whose caption matches the
        ' selected instrument, not the displayed text.
        If globals.device.modbus.setProtocol = "M" Then
            For Each mbMercType In globals.device.modbus.modbusMercuryTypes
                If mbMercType.Value.Equals(cmbMerc_Instrument.SelectedItem) Then
                    unitId = mbMercType.Key
                End If
            Next
            If unitId Is Nothing Then
                MsgBox("Mercury Instrument type is invalid")
                Return False
            End If
        ElseIf Val(txtUnitId.Text) < 1 Or Val(txtUnitId.Text) > 255 Then
            MsgBox("Unit Id should be 1-255")
            Return False
        Else
            unitId = txtUnitId.Text
        End If

        ' The text box's content is sent as entered. For example, "17" produces "mu 17".
        Dim strMsg As String = "mu " & unitId
        Dim ii As Byte = 0
        Do While ii < 4
            Dim strTmp As String = globals.device.doTxRx(UniversalConfigTool.configTool.bhPort, strMsg)
            ' This loop tests for a Nothing reply separately, before the string checks, so a
            ' Nothing reply counts as a failed attempt. The acceptance rule is otherwise the same
            ' as in saveProtocol.
            If strTmp Is Nothing Then
                ii += 1
            ElseIf (strTmp = "" Or strTmp.IndexOf("OK") < 0 Or strTmp.ToUpper.IndexOf("ERR") >= 0) Then
                ii += 1
            Else
                Exit Do
            End If
        Loop

        If ii = 4 Then
            Return False
        End If

        Dim i As Integer
        ' Re-reads each cached command whose code contains "mu", so UnitID reflects what the
        ' device now holds.
        For i = 0 To globals.device.modbus.modbusCommandList.Count - 1
            If globals.device.modbus.modbusCommandList(i).code.Contains("mu") Then globals.device.modbus.GetData(UniversalConfigTool.configTool.bhPort, globals.device.modbus.modbusCommandList(i), Nothing)
        Next
        Return True
    End Function

    '------------------------------------------------------------
    'Private Function: saveBaud()
    '
    'take first word for baud rate only
    'take first character for all other values
    ' Construct command message
    ' FOR 4 Attempts
    '       Send Command Message
    ' IF Errors during command, return FALSE
    ' FOR each command code sent to bhUnit
    '    IF command contains the mx command
    '        Retrieve the value returned by bhUnit
    ' Return TRUE
    '------------------------------------------------------------

    Private Function saveBaud() As Boolean

        Dim strMsg As String
        Dim ii As Byte
        Dim baud As String = ""

        ' Every combo needs a selection before the message can be built. Otherwise the function
        ' fails quietly, and cmdSave_Click reports it.
        If cmbBaudRate.SelectedItem Is Nothing OrElse cmbParity.SelectedItem Is Nothing OrElse cmbDataBits.SelectedItem Is Nothing OrElse cmbStopBits.SelectedItem Is Nothing OrElse cmbInterfaceType.SelectedItem Is Nothing Then
            Return False
        End If
        ' Only the first word of the baud item is kept, and it is not cut to a character. The
        ' parity, data-bit, stop-bit and interface fields below each keep only their first
        ' character.
        baud &= cmbBaudRate.SelectedItem.ToString.Trim.Split(" ").GetValue(0).ToString
        baud &= " " & cmbParity.SelectedItem.ToString.Trim.Split(" ").GetValue(0).ToString.Substring(0, 1)
        baud &= " " & cmbDataBits.SelectedItem.ToString.Trim.Split(" ").GetValue(0).ToString.Substring(0, 1)
        baud &= " " & cmbStopBits.SelectedItem.ToString.Trim.Split(" ").GetValue(0).ToString.Substring(0, 1)
        ' For an interface item shown as "key : value", only the first character of the key is
        ' sent.
        baud &= " " & cmbInterfaceType.SelectedItem.ToString.Trim.Split(" ").GetValue(0).ToString.Substring(0, 1)
        ' For example, 9600 baud, parity "N", 8 data bits, 1 stop bit, interface key k and a delay
        ' of 5 give "mx 9600 N 8 1 k 5". The six tokens follow the same order Load splits from
        ' BaudRateRevised.
        baud &= " " & nmDelay.Value.ToString

        strMsg = "mx " & baud
        ii = 0
        ' Uses the same four-attempt rule as saveProtocol.
        Do While ii < 4
            Dim strTmp As String = globals.device.doTxRx(UniversalConfigTool.configTool.bhPort, strMsg)
            If Not (strTmp = "" OrElse strTmp.IndexOf("OK") < 0 Or strTmp.ToUpper.IndexOf("ERR") >= 0) Then Exit Do
            ii += 1
        Loop
        If ii = 4 Then
            Return False
        End If
        Dim i As Integer
        ' Re-reads the cached entries whose code contains "mx", so BaudRateRevised reflects the
        ' new frame the next time the dialog loads.
        For i = 0 To globals.device.modbus.modbusCommandList.Count - 1
            If globals.device.modbus.modbusCommandList(i).code.Contains("mx") Then globals.device.modbus.GetData(UniversalConfigTool.configTool.bhPort, globals.device.modbus.modbusCommandList(i), Nothing)
        Next
        Return True

    End Function

    '------------------------------------------------------------
    'Dchange
    'IF new baud bate != old baud rate
    '   enable save button
    '------------------------------------------------------------

    Private Sub cmbBaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBaudRate.SelectedIndexChanged

        ' A late-bound comparison between the Integer item and the stored value, which is a String
        ' token. Any difference enables Save, and going back to the original value does not
        ' disable it again.
        If cmbBaudRate.SelectedItem <> mbBaudrate Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dchange
    'IF new parity != old parity
    '   enable save button
    '------------------------------------------------------------

    Private Sub cmbParity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParity.SelectedIndexChanged

        ' Option Compare Text makes this comparison ignore case.
        If cmbParity.SelectedItem <> mbParity Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dchange
    'IF new DataBit != old DataBits
    '   enable save button
    '------------------------------------------------------------

    Private Sub cmbDataBits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataBits.SelectedIndexChanged

        If cmbDataBits.SelectedItem <> mbDataBits Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dchange
    'IF new StopBit != old StopBit
    '   enable save button
    '------------------------------------------------------------

    Private Sub cmbStopBits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStopBits.SelectedIndexChanged

        If cmbStopBits.SelectedItem <> mbStopBits Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dchange
    'IF new InterfaceType != old InterfaceType
    '   enable save button
    '------------------------------------------------------------

    Private Sub cmbInterfaceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInterfaceType.SelectedIndexChanged

        ' Reduces the "key : value" item to the first character of its key, the same form saveBaud
        ' sends. That form is compared with the token loaded from the settings string.
        Dim curInterfaceType As String = cmbInterfaceType.SelectedItem.trim.split(" ").GetValue(0).ToString.Substring(0, 1)
        ' Save is also enabled when no interface type was loaded, because then there is nothing to
        ' compare against.
        If mbInterfaceType Is Nothing OrElse Not mbInterfaceType.Equals(curInterfaceType) Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dkeypress
    'IF new Delay != old Delay
    '   enable save button
    '------------------------------------------------------------

    Private Sub nmDelay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nmDelay.KeyPress

        ' This KeyPress check and the ValueChanged check below use the same comparison. Both read
        ' the current Value against the loaded token, converted with Val.
        If Not (nmDelay.Value = Val(mbDelay)) Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dselect
    'IF new Delay != old Delay
    '   enable save button
    '------------------------------------------------------------

    Private Sub nmDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmDelay.ValueChanged

        If Not (nmDelay.Value = Val(mbDelay)) Then cmdSave.Enabled = True

    End Sub

    '------------------------------------------------------------
    'Dchange
    'IF new Mercury instrument != old mercury instrument
    '   enable save button
    '------------------------------------------------------------

    Private Sub cmbMerc_Instrument_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMerc_Instrument.SelectedIndexChanged

        ' Compares the selection with the caption of the instrument type for the loaded unit id.
        ' Convert.ToInt32 of Nothing gives 0, so an unparsed settings string compares against key
        ' 0.
        If cmbMerc_Instrument.SelectedItem <> globals.device.modbus.modbusMercuryTypes(Convert.ToInt32(mbUnitId)) Then cmdSave.Enabled = True

    End Sub

    Private Sub lblText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblText.Click

    End Sub

    '------------------------------------------------------------
    'Dtextchange
    'enable save button
    '------------------------------------------------------------

    Private Sub txtUnitId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnitId.TextChanged

        ' Any text change enables Save without comparing against the loaded id. This includes the
        ' "1" that the protocol change handler writes.
        cmdSave.Enabled = True

    End Sub
End Class
