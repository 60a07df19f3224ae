' Edits one channel's register mapping on the connected device and writes it back as text commands
' over configTool.bhPort. Load fills the data-type list and calls setupForChannel, which reloads
' every control from device.modbus.Registers at the index held in thisChannel. Change handlers
' enable cmdSave, and CheckForUnmap sets bUnmap when the entries mean the register should be
' cleared. SaveAll runs saveMapping and then saveUnitId, and its callers treat a red lblText as
' the failure signal when deciding whether to close or move on. Option Compare Text makes the
' protocol-letter comparisons and Select Case branches case-insensitive.
Option Compare Text
Public Class frm_SDT_ChannelConfig

    ''' <summary>
    ''' Zero-based register index, set by the calling form before the form is shown. Load copies it
    ''' into thisChannel and shows it plus one in nmChannel.
    ''' </summary>
    Public selectedChannelNumber As Byte 'Passed from form that calls this form.
    Private mbBaudrate As Object = Nothing
    ''' <summary>
    ''' Working copy of the scale exponent. The arrow buttons keep it between -9 and 9, and
    ''' saveMapping sends it in the ms command. It is compared with the stored Scale to decide
    ''' whether Save is enabled.
    ''' </summary>
    Private mbScaling As Integer = 0 'Stores scale for current channel.
    ''' <summary>
    ''' Zero-based index into device.modbus.Registers. Every device command addresses it as
    ''' thisChannel + 1.
    ''' </summary>
    Private thisChannel As Byte 'This is which register is shown.  Usually the same as the channel number but does not have to be.
    ''' <summary>
    ''' When True, saveMapping sends an all-zero mapping instead of the form's values. CheckForUnmap
    ''' and cmdUnmap set it, and setupForChannel resets it for each channel shown.
    ''' </summary>
    Private bUnmap As Boolean = False



    ''' <summary>
    ''' Turns Save off and repopulates the configuration and channel panels, so they show the
    ''' registers that saveMapping re-read from the device. It also restarts the RSSI timer that
    ''' Load stopped.
    ''' </summary>
    Private Sub frm_SDT_ChannelConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        cmdSave.Enabled = False

        configTool.myctlConfigurationSDT.populate()
        configTool.myctlChannelInformationSDT.populate()

        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True

    End Sub


    Private Sub frm_SDT_ChannelConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The RSSI panel timer stays off for as long as this form is open and is turned back on in
        ' FormClosed.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False


        ' With DialogResult None, clicking cmdClose does not end the dialog by itself.
        ' cmdClose_Click decides whether to close after the discard prompt.
        cmdClose.DialogResult = DialogResult.None

        ToolTip1.SetToolTip(txtRegisterAddress, "Valid entries are 1-65535.  Select 0 for Not Set")
        ToolTip1.SetToolTip(txtUnitAddress, "Valid entries are 1-255.  Select 0 for Not Set")


        'Populate the form
        cmbDataType.Items.Clear()

        cmbMercuryUnitAddress.Items.Clear()

        cmbDataType.Items.Clear()
        With cmbDataType.Items

            'Populate the combobox with all of the data types
            .Add(device.modbus.modbusDataTypes(7))
            .Add(device.modbus.modbusDataTypes(1))
            .Add(device.modbus.modbusDataTypes(8))
            .Add(device.modbus.modbusDataTypes(9))
            .Add(device.modbus.modbusDataTypes(2))
            .Add(device.modbus.modbusDataTypes(5))
            .Add(device.modbus.modbusDataTypes(11))
            .Add(device.modbus.modbusDataTypes(10))
            .Add(device.modbus.modbusDataTypes(0))
            .Add(device.modbus.modbusDataTypes(3))
            .Add(device.modbus.modbusDataTypes(6))
            .Add(device.modbus.modbusDataTypes(4))
            ' This unit-code list appears again in setupForChannel and saveMapping. For these
            ' codes TxFlags holds only the double-register bit, so all three lists must stay
            ' identical or display and save will disagree. Key 12 is offered only for these codes
            ' under protocol "M".
            If device.BHUnitCode = 20 Or device.BHUnitCode = 25 Or device.BHUnitCode = 47 Or device.BHUnitCode = 50 Or device.BHUnitCode = 57 Or device.BHUnitCode = 48 Or device.BHUnitCode = 49 Or device.BHUnitCode = 36 Then
                If device.modbus.setProtocol = "M" Then
                    .Add(device.modbus.modbusDataTypes(12))
                End If

            End If

        End With

        ' The nmChannel ValueChanged handler is attached only at the end of setupForChannel, so
        ' setting Value here does not trigger a channel switch.
        thisChannel = selectedChannelNumber


        ' nmChannel is one-based: index 0 shows as 1.
        nmChannel.Value = thisChannel + 1

        setupForChannel(thisChannel)

    End Sub

    ''' <summary>
    ''' Clears the controls and reloads them from Registers(register), adjusting labels, ranges and
    ''' the register-type group for the current protocol. It ends by attaching
    ''' nmChannel_ValueChanged, so each call must follow a RemoveHandler (or be the first call) or
    ''' the handler will run more than once per change.
    ''' </summary>
    Sub setupForChannel(ByVal register As Byte)
        Dim i As Integer = 0

        thisChannel = register
        bUnmap = False
        ' An out-of-range index falls back to the first register. For example, with 8 registers a
        ' request for index 8 shows index 0.
        If thisChannel >= device.modbus.Registers.Count Then thisChannel = 0

        lblMapped.BackColor = Color.White
        If device.modbus.Registers(thisChannel).mapped Then
            lblMapped.Text = "Mapped"
            cmdUnmap.Visible = True
        Else
            lblMapped.Text = "Not Mapped"
            cmdUnmap.Visible = False
        End If

        ' These resets, and the Text assignments below, fire change handlers that enable Save and
        ' write to lblText. That is why Save and lblText are reset near the end of this method.
        chkDoubleRegister.Checked = False
        chkAlarmPacket.Checked = False
        chkNormalPacket.Checked = False

        rbCoilStatus.Checked = False
        rbHoldingRegister.Checked = False
        rbInputRegister.Checked = False
        rbInputStatus.Checked = False


        'Check if it is a GSM radio which has no choice for the unit to be in a normal or alarm packet
        If device.radio.radioType = "GSM" Then
            'This hides the check boxes and automatically sets it.
            'It's for only the GSM radios
            chkAlarmPacket.Checked = True
            chkAlarmPacket.Enabled = False
            ToolTip1.SetToolTip(chkAlarmPacket, "All channels are included for an alarm")

            chkNormalPacket.Checked = True
            chkNormalPacket.Enabled = False
            ToolTip1.SetToolTip(chkNormalPacket, "All channels are included in a normal packet")
        End If


        lblRegisterAddressDesc.Text = device.modbus.CaptionRegister
        lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress

        ' setProtocol is a key into modbusProtocols. A display name containing "MERCURY", in any
        ' case, switches the unit address from the text box to the instrument-type combobox. If
        ' the key is missing, close is requested and the protocol dialog opens modally; the rest
        ' of this method still runs once that dialog returns.
        If device.modbus.modbusProtocols.ContainsKey(device.modbus.setProtocol) Then

            If device.modbus.modbusProtocols(device.modbus.setProtocol).ToString.ToUpper.Contains("MERCURY") Then
                cmbMercuryUnitAddress.Visible = True
                txtUnitAddress.Visible = False
            Else
                cmbMercuryUnitAddress.Visible = False
                txtUnitAddress.Visible = True
            End If

        Else
            MsgBox("Please set up the modbus protocol and communications settings.", MsgBoxStyle.OkOnly)
            Me.Close()
            frm_Modbus_Baud.ShowDialog(configTool)
        End If

        cmbMercuryUnitAddress.Items.Clear()

        i = 0
        For Each mercuryType As DictionaryEntry In device.modbus.modbusMercuryTypes
            ' Insert(0) lists the dictionary entries in reverse order. Selection and saving match
            ' entries by value, so only the display order changes.
            cmbMercuryUnitAddress.Items.Insert(0, mercuryType.Value)
            i += 1
        Next

        cmbMercuryUnitAddress.Enabled = True
        cmbDataType.Enabled = True
        txtUnitAddress.Enabled = True
        txtUnitAddress.ReadOnly = False

        ' Val turns RegAddress into a number padded to at least five digits. For example "123"
        ' becomes "00123", and a non-numeric value becomes "00000".
        Dim addresstmp As String = CStr(Val(device.modbus.Registers(thisChannel).RegAddress).ToString("00000"))

        Select Case device.modbus.setProtocol
            Case "R", "A"
                'This is a Modicon type Modbus
                lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress & ": 1-255"
                lblRegisterAddressDesc.Text = device.modbus.CaptionRegister & ": 1 - 9999"
                ToolTip1.SetToolTip(txtRegisterAddress, "Valid entries are 0-9999.  Select 0 for Not Set")
                ToolTip1.SetToolTip(txtUnitAddress, "Valid entries are 1-255.  Select 0 for Not Set")


                grpRegisterType.Enabled = True

                ' The first digit picks the register type and the next four digits give the
                ' offset. For example 40001 checks Holding Register and shows "0001"; 00123 checks
                ' Coil Status and shows "0123".
                If addresstmp.Length > 4 Then
                    Select Case addresstmp.Substring(0, 1)
                        Case "0" : rbCoilStatus.Checked = True
                        Case "1" : rbInputStatus.Checked = True
                        Case "3" : rbInputRegister.Checked = True
                        Case "4" : rbHoldingRegister.Checked = True
                    End Select
                    txtRegisterAddress.Text = addresstmp.Substring(1, 4)

                    txtUnitAddress.Text = CStr(device.modbus.UnitID)
                Else
                    txtRegisterAddress.Text = addresstmp
                    txtUnitAddress.Text = CStr(device.modbus.UnitID)
                End If


            Case "E", "Y" 'eBus
                lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress & ": 1-255"
                lblRegisterAddressDesc.Text = device.modbus.CaptionRegister & ": 0 - 65535"
                ToolTip1.SetToolTip(txtRegisterAddress, "Valid entries are 0-65535.  Select 0 for Not Set")
                ToolTip1.SetToolTip(txtUnitAddress, "Valid entries are 1-255.  Select 0 for Not Set")
                txtRegisterAddress.Text = addresstmp
                txtUnitAddress.Text = CStr(device.modbus.UnitID)

                grpRegisterType.Enabled = False
            ' The Mercury branch does not fill txtUnitAddress; the unit address is shown through
            ' cmbMercuryUnitAddress instead.
            Case "M" 'Mercury
                lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress
                lblRegisterAddressDesc.Text = device.modbus.CaptionRegister & ": 0 - 999"
                ToolTip1.SetToolTip(txtRegisterAddress, "Valid entries are 0-999.  Select 0 for Not Set")
                ToolTip1.SetToolTip(cmbMercuryUnitAddress, "Select Mercury instrument type")
                grpRegisterType.Enabled = False
                ' Instrument type 5 stores its register 919 higher than the number shown. For
                ' example, a stored 920 displays as 1, and saveMapping adds 919 back when type 5
                ' is selected.
                If device.modbus.UnitID = 5 Then
                    txtRegisterAddress.Text = (CDbl(addresstmp) - 919).ToString 'Second register of the double register
                Else
                    txtRegisterAddress.Text = addresstmp
                End If
            ' For "D", the data type and unit address are locked. txtRegisterAddress_TextChanged
            ' derives both from the register number through getDresserDataTypes.
            Case "D"
                cmbDataType.Enabled = False
                txtUnitAddress.ReadOnly = True
                lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress
                lblRegisterAddressDesc.Text = device.modbus.CaptionRegister
                ToolTip1.SetToolTip(txtRegisterAddress, "Valid entries are 4000-9999.  Select 0 for Not Set")
                ToolTip1.SetToolTip(txtUnitAddress, "")

                grpRegisterType.Enabled = False
                txtRegisterAddress.Text = addresstmp
            ' Same as "D", but the lookup uses getDresser2DataTypes and the valid registers are 1
            ' to 18.
            Case "S"
                cmbDataType.Enabled = False
                txtUnitAddress.ReadOnly = True
                lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress
                lblRegisterAddressDesc.Text = device.modbus.CaptionRegister
                ToolTip1.SetToolTip(txtRegisterAddress, "Valid entries are 1-18.  Select 0 for Not Set")
                ToolTip1.SetToolTip(txtUnitAddress, "")

                grpRegisterType.Enabled = False

                txtRegisterAddress.Text = addresstmp
            Case Else
                lblUnitAddressDesc.Text = device.modbus.CaptionUnitAddress
                lblRegisterAddressDesc.Text = device.modbus.CaptionRegister

                grpRegisterType.Enabled = False
                txtRegisterAddress.Text = addresstmp


                txtUnitAddress.Text = CStr(device.modbus.UnitID)
        End Select


        ' For the listed unit codes only bit 0 is read, meaning double register. Otherwise bit 0
        ' is normal packet, bit 1 is alarm packet and bit 2 is double register; for example
        ' TxFlags 5 checks Normal and Double. Convert.ToByte throws if TxFlags is not a number
        ' from 0 to 255.
        If device.BHUnitCode = 20 Or device.BHUnitCode = 25 Or device.BHUnitCode = 47 Or device.BHUnitCode = 50 Or device.BHUnitCode = 57 Or device.BHUnitCode = 48 Or device.BHUnitCode = 49 Or device.BHUnitCode = 36 Then
            Select Case (Convert.ToByte(device.modbus.Registers(thisChannel).TxFlags) And 1)
                Case 0
                    chkDoubleRegister.Checked = False
                Case 1
                    chkDoubleRegister.Checked = True
            End Select
        Else
            If (Convert.ToByte(device.modbus.Registers(thisChannel).TxFlags) And &H1) = &H1 Then
                chkNormalPacket.Checked = True
            Else
                chkNormalPacket.Checked = False
            End If
            If (Convert.ToByte(device.modbus.Registers(thisChannel).TxFlags) And &H2) = &H2 Then
                chkAlarmPacket.Checked = True
            Else
                chkAlarmPacket.Checked = False
            End If
            If (Convert.ToByte(device.modbus.Registers(thisChannel).TxFlags) And &H4) = &H4 Then
                chkDoubleRegister.Checked = True
            Else
                chkDoubleRegister.Checked = False
            End If
        End If


        ' A double register takes the next register as well, so it is allowed only at even
        ' zero-based indexes (displayed channels 1, 3, 5, ...). Odd indexes have the box cleared
        ' and disabled.
        If (thisChannel Mod 2 = 0) Then
            chkDoubleRegister.Enabled = True
        Else
            chkDoubleRegister.Checked = False
            chkDoubleRegister.Enabled = False
        End If

        Me.BackColor = Color.White
        lblText.BackColor = Color.White

        ' This must come after the control assignments above, because their handlers enable Save.
        ' The SelectedItem assignments that follow match the stored values, so their handlers
        ' leave Save disabled.
        cmdSave.Enabled = False
        cmdSave.Visible = True
        cmdSave.Text = "Save"

        cmdClose.Visible = True
        cmdClose.Enabled = True
        cmdClose.Text = "Cancel"

        lblText.Text = ""
        lblText.Font = New Font(Me.Font, FontStyle.Regular)

        ' The stored DataType is used as a key into modbusDataTypes, and the combobox item with
        ' the same value is selected.
        cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(device.modbus.Registers(thisChannel).DataType))


        If cmbMercuryUnitAddress.Visible Or device.modbus.setProtocol = "M" Then
            ' For Mercury, UnitID holds the instrument-type key, so it selects the matching
            ' instrument name.
            cmbMercuryUnitAddress.SelectedItem = device.modbus.modbusMercuryTypes(Convert.ToInt32(device.modbus.UnitID))
        End If

        ' The effective scale is 99999 / 10^Scale and the step is 10^-Scale. For example, Scale 2
        ' gives 999.99 and 0.01.
        lblEffectiveScale.Text = (99999 / (10 ^ device.modbus.Registers(thisChannel).Scale)).ToString("XXX0.#############XXX")
        lblScale.Text = (10 ^ -(device.modbus.Registers(thisChannel).Scale)).ToString("0.#############")

        ' The arrow buttons start from the stored exponent.
        mbScaling = Integer.Parse(device.modbus.Registers(thisChannel).Scale.ToString)
        lblScaleDesc.Text = "Scale: " & mbScaling

        AddHandler nmChannel.ValueChanged, AddressOf nmChannel_ValueChanged

    End Sub

    ''' <summary>
    ''' An enabled Save button means there are unsaved edits, so the user is asked before closing.
    ''' Answering No leaves the form open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim rslt As MsgBoxResult = MsgBoxResult.No
        If cmdSave.Enabled Then
            rslt = MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes?")
            If rslt = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Runs saveMapping and then saveUnitId. saveUnitId still runs after a mapping failure. Either
    ''' failure paints lblText red, hides Save and relabels Cancel as Close; lblText accumulates the
    ''' progress messages.
    ''' </summary>
    Private Sub SaveAll()
        'Called when the save button is pushed.

        cmdSave.Text = "Wait ..."
        cmdSave.Enabled = False
        cmdSaveNext.Enabled = False
        cmdClose.Visible = False

        lblText.BackColor = Color.White
        lblText.ForeColor = Color.Black
        lblText.Font = New Font(Me.Font, FontStyle.Regular)
        lblText.Text = "Saving Register Mapping ...   "
        ' Repaints before the blocking port exchanges so the "Saving" text is visible while they
        ' run.
        Me.Refresh()

        If saveMapping() = False Then
            cmdSave.Visible = False
            cmdClose.Visible = True
            cmdClose.Text = "Close"
            lblText.ForeColor = Color.Black
            lblText.BackColor = Color.Red
            lblText.Font = New Font(Me.Font, FontStyle.Bold)
            lblText.Text &= "Could not Map Register.  "
            Me.Refresh()
        Else
            lblText.Text &= "Protocol saved.  "
        End If

        Select Case device.modbus.setProtocol
            'Also save the unit id.  In this case the unit id is really the instrument type.  On the other devices
            'the unitId is part of the regsiter mapping command so it has been saved already.  For Mercury, the
            'command does not contain a unit id and this is done separately.
            Case "D", "S" 'Do not do anything here.
            Case Else

                If saveUnitId() = False Then
                    cmdSave.Visible = False
                    cmdClose.Visible = True
                    cmdClose.Text = "Close"
                    lblText.ForeColor = Color.Black
                    lblText.BackColor = Color.Red
                    lblText.Font = New Font(Me.Font, FontStyle.Bold)
                    lblText.Text &= "Could not save unitId.  "
                    Me.Refresh()
                    Exit Sub
                Else

                    lblText.Text &= "Unit Id saved.  "
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Sends "mu &lt;value&gt;" and returns whether the device accepted it. For Mercury, the value
    ''' is the dictionary key whose entry matches the selected instrument name; otherwise it is the
    ''' unit-address text as typed. On success it re-reads "mu" so device.modbus holds the device's
    ''' own value.
    ''' </summary>
    Private Function saveUnitId() As Boolean

        Dim cmd As String
        Dim bResp As Byte = 0
        Dim response As String
        Dim saveThis As Object = Nothing
        If cmbMercuryUnitAddress.Visible Then
            For Each mercuryType As DictionaryEntry In device.modbus.modbusMercuryTypes
                If mercuryType.Value.Equals(cmbMercuryUnitAddress.SelectedItem) Then
                    saveThis = mercuryType.Key
                End If
            Next
            If saveThis Is Nothing Then
                MsgBox("Mercury Instrument type is invalid")
                Return False
            End If
        Else
            saveThis = txtUnitAddress.Text
        End If

        cmd = "mu " & saveThis


        ' Up to four attempts. A reply counts as success when it is non-empty, contains "OK" as
        ' written, and has no "ERR" in any case. bResp reaching 4 means every attempt failed.
        While bResp < 4
            With configTool
                response = device.doTxRx(.bhPort, cmd)
            End With
            If response <> "" And response.IndexOf("OK") >= 0 And response.ToUpper.IndexOf("ERR") < 0 Then
                Exit While
            End If
            bResp += 1
        End While
        If bResp = 4 Then
            Return False
        End If
        With configTool
            device.modbus.GetData(.bhPort, New bhCommand("mu", "", ""), Nothing)
        End With

        Return True

    End Function

    ''' <summary>
    ''' Builds "ms &lt;channel&gt; &lt;address&gt; &lt;txflags&gt; &lt;scale&gt; &lt;datatype&gt;"
    ''' with channel = thisChannel + 1, sends it with four attempts, then re-reads that channel. For
    ''' example, index 0 under "R" with holding register 1, normal packet only, scale 2 and type key
    ''' 3 sends "ms 1 40001 1 2 3" (for unit codes outside the list).
    ''' </summary>
    Private Function saveMapping() As Boolean
        Dim IdNum As Integer = 0
        Dim sX2 As String = ""

        Dim sResponse As String
        Dim scmnd As String

        Dim bResp As Byte
        Dim strAddress As String = ""
        Dim tmpTxFlags As String = ""

        Dim tmp2 As Byte

        IdNum = 0

        sX2 = sX2 & (thisChannel + 1).ToString & " " 'This puts where you want the register map numbers to go in


        ' Unmapping sends zeros for every field and re-reads the channel so Registers reflects the
        ' cleared state.
        If bUnmap Then 'delete everything.
            scmnd = "ms " & sX2 & "0 0 0 0"

            bResp = 0
            While bResp < 4
                With configTool
                    sResponse = device.doTxRx(.bhPort, scmnd)
                End With
                If sResponse <> "" And sResponse.IndexOf("OK") >= 0 And sResponse.ToUpper.IndexOf("ERR") < 0 Then
                    Exit While
                End If
                bResp += 1
            End While
            If bResp = 4 Then
                Return False
            End If

            'Now get the register map
            scmnd = "ms " & (thisChannel + 1).ToString
            With configTool
                device.modbus.GetData(.bhPort, New bhCommand(scmnd, "", ""), Nothing)
            End With
            Return True

        Else
            Select Case device.modbus.setProtocol
                ' The offset typed by the user gets the register-type prefix added. For example,
                ' Input Register 5 becomes 30005, while a Coil Status "0123" is sent as 123
                ' because Val drops leading zeros.
                Case "R", "A"
                    strAddress = txtRegisterAddress.Text


                    If rbCoilStatus.Checked Then
                        'strAddress stays the same
                    End If

                    If rbInputStatus.Checked Then
                        strAddress = (Val(strAddress) + 10000).ToString("00000")
                    End If

                    If rbInputRegister.Checked Then
                        strAddress = (Val(strAddress) + 30000).ToString("00000")
                    End If

                    If rbHoldingRegister.Checked Then
                        strAddress = (Val(strAddress) + 40000).ToString("00000")
                    End If

                    sX2 = sX2 & Val(strAddress) & " "

                ' This reverses the 919 subtraction made in setupForChannel. For example, a shown
                ' 1 is sent as 920 when type 5 is selected.
                Case "M"
                    If cmbMercuryUnitAddress.SelectedItem <> device.modbus.modbusMercuryTypes(5) Then

                        sX2 = sX2 & CStr(Val(txtRegisterAddress.Text)) & " "
                    Else
                        sX2 = sX2 & (Val(txtRegisterAddress.Text) + 919).ToString & " "
                    End If

                Case Else

                    sX2 = sX2 & CStr(Val(txtRegisterAddress.Text)) & " "
            End Select


            ' The flag layout mirrors the one read in setupForChannel. For example, Normal plus
            ' Alarm gives 3 for unit codes outside the list.
            If device.BHUnitCode = 20 Or device.BHUnitCode = 25 Or device.BHUnitCode = 47 Or device.BHUnitCode = 50 Or device.BHUnitCode = 57 Or device.BHUnitCode = 48 Or device.BHUnitCode = 49 Or device.BHUnitCode = 36 Then
                If chkDoubleRegister.Checked Then
                    tmpTxFlags = CStr(1)
                Else
                    tmpTxFlags = CStr(0)
                End If
            Else
                tmp2 = 0
                If chkNormalPacket.Checked = True Then tmp2 = tmp2 + 1
                If chkAlarmPacket.Checked = True Then tmp2 = tmp2 + 2
                If chkDoubleRegister.Checked = True Then tmp2 = tmp2 + 4
                tmpTxFlags = tmp2.ToString
            End If
            sX2 = sX2 & tmpTxFlags & " "


            sX2 = sX2 & mbScaling.ToString & " "


            ' The data-type id is the key whose value matches the selection. A key of 0, or no
            ' match, marks the combobox red and returns False before any command is sent.
            For Each dataType As DictionaryEntry In device.modbus.modbusDataTypes
                If dataType.Value.Equals(cmbDataType.SelectedItem) Then
                    IdNum = Integer.Parse(dataType.Key.ToString)
                End If
            Next

            If IdNum = 0 Then
                cmbDataType.BackColor = Color.Red
                Return False
            Else
                sX2 = sX2 & IdNum.ToString
            End If

            ' The register after this one, displayed as thisChannel + 2, is cleared and re-read
            ' before this one is mapped. If clearing fails, this register is not mapped either.
            If chkDoubleRegister.Checked Then 'Need to unmap the second register at the same time.
                scmnd = "ms " & (thisChannel + 2).ToString & " 0 0 0 0"

                bResp = 0
                While bResp < 4
                    With configTool
                        sResponse = device.doTxRx(.bhPort, scmnd)
                    End With
                    If sResponse <> "" And sResponse.IndexOf("OK") >= 0 And sResponse.ToUpper.IndexOf("ERR") < 0 Then
                        Exit While
                    End If
                    bResp += 1
                End While
                If bResp = 4 Then
                    Return False
                End If
                'Now get the register map
                scmnd = "ms " & (thisChannel + 2).ToString
                With configTool
                    device.modbus.GetData(.bhPort, New bhCommand(scmnd, "", ""), Nothing)
                End With

            End If

            'mapping the register
            scmnd = "ms " & sX2
            bResp = 0
            While bResp < 4
                With configTool
                    sResponse = device.doTxRx(.bhPort, scmnd)
                End With
                If sResponse <> "" And sResponse.IndexOf("OK") >= 0 And sResponse.ToUpper.IndexOf("ERR") < 0 Then
                    Exit While
                End If
                bResp += 1
            End While
            If bResp = 4 Then
                Return False
            End If
            'Now get the register map
            scmnd = "ms " & (thisChannel + 1).ToString
            With configTool
                device.modbus.GetData(.bhPort, New bhCommand(scmnd, "", ""), Nothing)
            End With

            Return True

        End If


    End Function

    Private Sub txtScale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Enables Save once the working scale differs from the stored one.
        If mbScaling <> device.modbus.Registers(thisChannel).Scale Then cmdSave.Enabled = True
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        configTool.showHelpFile()
    End Sub
    Private Sub nmChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmChannel.Click
    End Sub
    ''' <summary>
    ''' The handler detaches itself first, so the Value changes made below and in setupForChannel do
    ''' not re-enter it; setupForChannel reattaches it. If the pending save failed (lblText red),
    ''' the spinner reverts to the old channel and the handler is reattached here instead.
    ''' </summary>
    Private Sub nmChannel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RemoveHandler nmChannel.ValueChanged, AddressOf nmChannel_ValueChanged

        If cmdSave.Enabled Then
            Dim resp As MsgBoxResult = MsgBox("Save current Changes?", MsgBoxStyle.YesNo, "Save changes?")
            ' Answering No drops the pending edits when the new channel loads.
            If resp = MsgBoxResult.Yes Then SaveAll()
        End If


        If lblText.BackColor <> Color.Red Then
            ' The spinner is one-based and thisChannel is zero-based.
            thisChannel = CByte(nmChannel.Value - 1)
            setupForChannel(thisChannel)


            ' If the previous register is a double, this one is its second half. The message's
            ' number equals the previous register's one-based channel; for example, index 3 names
            ' channel 3, which is index 2.
            If CInt(thisChannel) > 0 Then

                If device.modbus.Registers(thisChannel - 1).isDouble Then
                    lblText.Text = "This channel cannot be changed since channel " & CStr(thisChannel) & " is set as a double register."
                    lblText.BackColor = Color.Coral
                    lblMapped.Text = "Part of Double Register"
                    lblMapped.BackColor = Color.Orange
                    If thisChannel >= device.modbus.ChannelCount Then thisChannel = 0
                Else
                    lblText.Text = ""
                    lblText.BackColor = Color.White
                End If
            End If

        Else
            nmChannel.Value = thisChannel + 1
            AddHandler nmChannel.ValueChanged, AddressOf nmChannel_ValueChanged
        End If
    End Sub
    ''' <summary>
    ''' A number outside 1 to 255 is replaced with "0", meaning Not Set, and Save is enabled. For
    ''' example, typing 300 leaves "0", and CheckForUnmap may then mark the register for unmapping.
    ''' Non-numeric text is painted red and selected without being changed.
    ''' </summary>
    Private Sub txtUnitAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnitAddress.TextChanged
        txtUnitAddress.BackColor = Color.White

        If IsNumeric(txtUnitAddress.Text) Then
            If Val(txtUnitAddress.Text) <= 255 And Val(txtUnitAddress.Text) >= 1 Then

            Else
                txtUnitAddress.Text = "0"
                cmdSave.Enabled = True
            End If
            CheckForUnmap()
        Else
            txtUnitAddress.BackColor = Color.Red
            txtUnitAddress.SelectAll()
            txtUnitAddress.Focus()
        End If
        ' Save is also enabled whenever the text differs from the register's stored unitAddress
        ' string.
        If device.modbus.Registers(thisChannel).unitAddress.Equals(txtUnitAddress.Text) = False Then
            cmdSave.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Checks the typed register against the current protocol's range. For "D" and "S" it also
    ''' looks up the register's data type, selects it, and fills the unit address with that type's
    ''' byte count.
    ''' </summary>
    Private Sub txtRegisterAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegisterAddress.TextChanged

        If IsNumeric(txtRegisterAddress.Text) Then
            Dim bMaxAddress As Integer = 0
            Dim bMinAddress As Integer = 0
            Dim tempRegister As Integer = 0

            ' TryParse leaves 0 when it fails. For example, "12.5" passes IsNumeric but is treated
            ' as register 0.
            Integer.TryParse(txtRegisterAddress.Text, tempRegister)

            txtRegisterAddress.BackColor = Color.White
            lblText.BackColor = Color.White
            lblText.Text = ""
            Me.cmdSave.Enabled = True

            Select Case device.modbus.setProtocol
                Case "A", "R"
                    bMaxAddress = 9999
                    bMinAddress = 1
                Case "D"
                    bMaxAddress = 0
                    bMinAddress = 0
                    ' A lookup result of 0 means an unknown register. Register 0 stays allowed as
                    ' Not Set, and the 4000 to 9999 range is applied to the rest. A known register
                    ' keeps min = max = 0, which skips the range check.
                    Dim tmpDataType As Byte = device.modbus.getDresserDataTypes(CStr(tempRegister))
                    If tmpDataType = 0 Then
                        If tempRegister <> 0 Then
                            lblText.BackColor = Color.Red
                            lblText.Text = "The register is not a valid Dresser Register."
                            txtRegisterAddress.BackColor = Color.Red
                            cmdSave.Enabled = False
                        End If
                        txtUnitAddress.Text = "0"

                        cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(0))

                        bMaxAddress = 9999
                        bMinAddress = 4000

                    Else
                        txtUnitAddress.Text = CStr(device.modbus.DataTypeNumBytes(device.modbus.getDresserDataTypes(CStr(tempRegister))))

                    End If
                    If bMaxAddress = bMinAddress Then
                        cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(device.modbus.getDresserDataTypes(CStr(tempRegister))))
                    End If
                Case "S"
                    bMaxAddress = 0
                    bMinAddress = 0
                    Dim tmpDataType As Byte = device.modbus.getDresser2DataTypes(CStr(tempRegister))
                    If tmpDataType = 0 Then
                        If tempRegister <> 0 Then
                            lblText.BackColor = Color.Red
                            lblText.Text = "The register is not a valid Dresser II Register."
                            txtRegisterAddress.BackColor = Color.Red
                            cmdSave.Enabled = False
                        End If

                        txtUnitAddress.Text = "0"
                        cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(0))
                        bMaxAddress = 18
                        bMinAddress = 1
                    Else
                        txtUnitAddress.Text = CStr(device.modbus.DataTypeNumBytes(device.modbus.getDresser2DataTypes(CStr(tempRegister))))
                    End If
                    If bMaxAddress = bMinAddress Then
                        cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(device.modbus.getDresser2DataTypes(CStr(tempRegister))))
                    End If
                Case "M"
                    bMinAddress = 0
                    bMaxAddress = 999
                Case "Y", "E"
                    bMaxAddress = 65535
                    bMinAddress = 1
                Case Else
                    bMaxAddress = 65535
                    bMinAddress = 1
            End Select


            ' 0 is always accepted as Not Set, and known "D"/"S" registers (min = max) skip the
            ' range check. For example, 12000 under "R" shows "from 1 to 9999" and disables Save.
            If tempRegister = 0 And device.modbus.setProtocol = "M" Then
                'Disconnect.  This is checked below too.
            ElseIf Not tempRegister = 0 And Not bMinAddress = bMaxAddress And (tempRegister < bMinAddress Or tempRegister > bMaxAddress) Then
                lblText.BackColor = Color.Red

                lblText.Text = "The protocol requires valid register entries from " & bMinAddress & " to " & bMaxAddress & "."

                txtRegisterAddress.BackColor = Color.Red

                cmdSave.Enabled = False
            Else
                CheckForUnmap()
            End If
        Else
            txtRegisterAddress.BackColor = Color.Red
        End If

    End Sub



    ''' <summary>
    ''' Decides whether saving will unmap this register and updates the mapped label. Under "M",
    ''' register 0 with the key-0 data type means unmap, while register 0 with another type means
    ''' map; cmbDataType must have a selection here because Equals is called on it. Under "D"/"S"
    ''' register 0 means unmap; under other protocols unit 0 or register 0 does. Save is enabled
    ''' only when the state will actually change.
    ''' </summary>
    Private Sub CheckForUnmap()
        Select Case device.modbus.setProtocol
            Case "M"
                If txtRegisterAddress.BackColor <> Color.Red Then
                    If Val(txtRegisterAddress.Text) = 0 Then
                        If cmbDataType.SelectedItem.Equals(device.modbus.modbusDataTypes(Convert.ToInt32(0))) Then
                            If device.modbus.Registers(thisChannel).mapped Then
                                bUnmap = True
                                mbScaling = 0
                                lblText.BackColor = Color.Yellow
                                lblMapped.Text = "Will be UNmapped"
                                lblMapped.BackColor = Color.Yellow
                                lblText.Text = "Click on Save to unmap this register."
                                cmdSave.Enabled = True
                            Else
                                bUnmap = True
                                lblMapped.Text = "Not Mapped"
                                lblMapped.BackColor = Color.White
                            End If
                        Else
                            If device.modbus.Registers(thisChannel).mapped = False Then
                                bUnmap = False
                                lblText.BackColor = Color.White
                                lblText.Text = ""
                                lblMapped.Text = "Will be Mapped"
                                lblMapped.BackColor = Color.White
                                cmdSave.Enabled = True
                            Else
                                bUnmap = False
                                lblMapped.Text = "Mapped"
                                lblMapped.BackColor = Color.White
                            End If
                        End If
                    End If
                End If
            Case "D", "S"
                If txtRegisterAddress.BackColor <> Color.Red Then
                    If Val(txtRegisterAddress.Text) = 0 Then
                        If device.modbus.Registers(thisChannel).mapped Then
                            bUnmap = True
                            cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(0))
                            mbScaling = 0
                            lblText.BackColor = Color.Yellow
                            lblMapped.Text = "Will be UNmapped"
                            lblMapped.BackColor = Color.Yellow
                            lblText.Text = "Click on Save to unmap this register."
                            cmdSave.Enabled = True
                        Else
                            bUnmap = True
                            lblMapped.Text = "Not Mapped"
                            lblMapped.BackColor = Color.White
                        End If

                    Else
                        If device.modbus.Registers(thisChannel).mapped = False Then

                            bUnmap = False
                            lblText.BackColor = Color.White
                            lblText.Text = ""
                            lblMapped.Text = "Will be Mapped"
                            lblMapped.BackColor = Color.White
                            cmdSave.Enabled = True
                        Else
                            bUnmap = False
                            lblMapped.Text = "Mapped"
                            lblMapped.BackColor = Color.White
                        End If
                    End If
                End If
            Case Else
                If Val(txtUnitAddress.Text) = 0 Or Val(txtRegisterAddress.Text) = 0 Then
                    If device.modbus.Registers(thisChannel).mapped Then
                        bUnmap = True
                        cmbDataType.SelectedItem = device.modbus.modbusDataTypes(Convert.ToInt32(0))
                        mbScaling = 0
                        lblText.BackColor = Color.Yellow
                        lblMapped.Text = "Will be UNmapped"
                        lblMapped.BackColor = Color.Yellow
                        lblText.Text = "Click on Save to unmap this register."
                        cmdSave.Enabled = True
                    Else
                        bUnmap = True
                        lblMapped.Text = "Not Mapped"
                        lblMapped.BackColor = Color.White
                    End If
                Else
                    bUnmap = False
                    lblText.BackColor = Color.White
                    lblText.Text = ""
                    lblMapped.Text = "Will be Mapped"
                    lblMapped.BackColor = Color.White
                    cmdSave.Enabled = True
                End If

        End Select

        ' When the previous register is a double, bUnmap is forced so saving clears this register.
        ' The number in the message is the previous register's one-based channel.
        If (thisChannel > 0) Then
            If (device.modbus.Registers(thisChannel - 1).isDouble) Then
                bUnmap = True
                lblText.BackColor = Color.Orange
                lblText.Text = "This channel cannot be used because register " & CStr(thisChannel) & " is a double register."
                lblMapped.Text = "Part of Double Register"
                lblMapped.BackColor = Color.Orange
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises the exponent, up to 9. For example, going from 2 to 3 shows an effective scale of
    ''' 99.999 and a step of 0.001.
    ''' </summary>
    Private Sub cmdScaleRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScaleRight.Click
        If mbScaling < 9 Then mbScaling = mbScaling + 1
        lblScaleDesc.Text = "Scale: " & mbScaling

        lblEffectiveScale.Text = (99999 / (10 ^ mbScaling)).ToString("XXX0.#############XXX")
        lblScale.Text = (10 ^ -mbScaling).ToString("0.#############")

        If device.modbus.Registers(thisChannel).Scale <> mbScaling Then
            cmdSave.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Lowers the exponent, down to -9. For example, -1 shows an effective scale of 999990 and a
    ''' step of 10.
    ''' </summary>
    Private Sub cmdScaleLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScaleLeft.Click
        If mbScaling > -9 Then mbScaling = mbScaling - 1
        lblScaleDesc.Text = "Scale: " & mbScaling

        lblEffectiveScale.Text = (99999 / (10 ^ mbScaling)).ToString("XXX0.#############XXX")
        lblScale.Text = (10 ^ -mbScaling).ToString("0.#############")
        If device.modbus.Registers(thisChannel).Scale <> mbScaling Then cmdSave.Enabled = True
    End Sub

    ''' <summary>
    ''' On success the form closes, and FormClosed refreshes the panels. On failure Save is shown
    ''' again but stays disabled until another edit enables it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call SaveAll()

        If lblText.BackColor <> Color.Red Then
            Me.Close()
        Else
            cmdSave.Text = "Save"
            cmdSave.Enabled = False
            cmdSaveNext.Enabled = False
            cmdSave.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Saves only when there are pending edits, then advances with wrap-around. Setting
    ''' nmChannel.Value fires nmChannel_ValueChanged, which loads the next register. With a single
    ''' channel the value does not change, so nothing reloads.
    ''' </summary>
    Private Sub cmdSaveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveNext.Click

        If cmdSave.Enabled Then SaveAll()

        If lblText.BackColor <> Color.Red Then


            If thisChannel < device.modbus.ChannelCount - 1 Then
                thisChannel += 1
            Else
                thisChannel = 0
            End If

            nmChannel.Value = thisChannel + 1

        Else
            cmdSave.Text = "Save"
            cmdSave.Enabled = False
            cmdSaveNext.Enabled = False
            cmdSave.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps cmdSaveNext's label in step with Save. Disabling Save changes only the label, not
    ''' whether cmdSaveNext is enabled.
    ''' </summary>
    Private Sub cmdSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.EnabledChanged
        If cmdSave.Enabled Then
            Me.cmdSaveNext.Enabled = True
            Me.cmdSaveNext.Text = "Save + Next Register"
        Else
            Me.cmdSaveNext.Text = "Next Register"
        End If

    End Sub


    Private Sub cmbDataType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataType.SelectedIndexChanged
        cmbDataType.BackColor = Color.White
        ' Choosing a type different from the stored one enables Save. The white background clears
        ' the red left by a failed data-type lookup in saveMapping.
        If cmbDataType.SelectedItem <> device.modbus.modbusDataTypes(Convert.ToInt32(device.modbus.Registers(thisChannel).DataType)) Then cmdSave.Enabled = True

    End Sub

    Private Sub cmbMercuryUnitAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMercuryUnitAddress.SelectedIndexChanged
        ' Enables Save when the chosen instrument differs from the one stored in UnitID.
        If cmbMercuryUnitAddress.SelectedItem <> device.modbus.modbusMercuryTypes(Convert.ToInt32(device.modbus.UnitID)) Then cmdSave.Enabled = True

    End Sub


    Private Sub chkDoubleRegister_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoubleRegister.CheckedChanged
        ' Warns that saving a double register will clear the next register. Save is enabled on any
        ' toggle, even one back to the stored state.
        If chkDoubleRegister.Checked <> device.modbus.Registers(thisChannel).isDouble Then
            If chkDoubleRegister.Checked Then
                lblText.BackColor = Color.Yellow
                lblText.Text = "When you select double register and save this register, the next register, register " & CStr(thisChannel + 2) & ", will be unmapped at the same time."
            End If
        Else
            lblText.BackColor = Color.White
            lblText.Text = ""
        End If

        cmdSave.Enabled = True


    End Sub

    Private Sub rbStatus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCoilStatus.CheckedChanged, rbHoldingRegister.CheckedChanged, rbInputRegister.CheckedChanged, rbInputStatus.CheckedChanged

        ' Fires for the radio button being cleared as well as the one being checked; either
        ' enables Save.
        cmdSave.Enabled = True
    End Sub

    Private Sub chkPacket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarmPacket.CheckedChanged, chkNormalPacket.CheckedChanged

        ' A red lblText here also blocks nmChannel_ValueChanged from switching channels until a
        ' packet box is checked again.
        If Not chkAlarmPacket.Checked And Not chkNormalPacket.Checked Then
            lblText.BackColor = Color.Red
            lblText.Text = "This channel must be part of at least one type of packet"

        Else
            lblText.BackColor = Color.White
            lblText.Text = ""
            cmdSave.Enabled = True
        End If
    End Sub

    Private Sub txtRegisterAddress_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegisterAddress.TextChanged
        ' A second handler on the same TextChanged event that also resets the background to white.
        txtRegisterAddress.BackColor = Color.White
    End Sub


    Private Sub cmdUnmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnmap.Click


        ' Forces the all-zero mapping in saveMapping. SaveAll still sends the unit id for
        ' protocols other than "D" and "S".
        bUnmap = True
        Call SaveAll()


        If lblText.BackColor <> Color.Red Then
            nmChannel.Value = thisChannel + 1
            Me.Close()
        Else
            cmdSave.Text = "Save"
            cmdSave.Enabled = False
            cmdSaveNext.Enabled = False
            cmdSave.Visible = True
        End If

    End Sub


End Class
