' Holds one unit's Modbus serial settings and a per-channel register table, and fills them by
' exchanging text commands with the device through device.doTxRx. setupCommands builds the command
' lists from the model string and ChannelCount. GetData sends one command, retries up to four
' times, checks the reply against the lookup tables filled in New, and stores the parsed values in
' this object's fields and in Registers. readModbusChannels runs the read list, and the two save
' functions write a value and then read it back. ChannelCount must be set before setupCommands,
' and the "ms" mapping read must come before the "mg" reading read, because "mg" relies on the
' mapped and isDouble flags that "ms" sets.
Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Modbus class
''' </summary>
Public Class modbusUnit
    ''' <summary>
    ''' Allowed baud rates. The "mb" and "mx" replies are rejected unless their first field is one
    ''' of these.
    ''' </summary>
    Public modbusBaudrates As New List(Of Integer)
    ''' <summary>
    ''' The values -1 and "unknown" on these fields stay in place until the matching GetData case
    ''' accepts a reply from the unit.
    ''' </summary>
    Public AlarmDelay As Integer = -1
    Public AlarmInput As Integer = -1
    ''' <summary>
    ''' Holds one of the single-letter keys of ModbusAlarmInputConditions once "mc" succeeds, for
    ''' example "H".
    ''' </summary>
    Public AlarmInputCondition As String = "unknown"
    ''' <summary>
    ''' Holds the whole "mb" reply, or the first four fields of an accepted "mx" reply, such as
    ''' "9600 N 8 1".
    ''' </summary>
    Public BaudRate As String = "unknown"
    ''' <summary>
    ''' Holds the full six-field "mx" reply. The mb* string fields below are split out of it.
    ''' </summary>
    Public BaudRateRevised As String = "unknown"
    Public InterRegisterDelay As Integer = -1
    ''' <summary>
    ''' One entry per channel. It is rebuilt empty whenever ChannelCount is assigned, and GetData
    ''' indexes it by channel number minus one.
    ''' </summary>
    Public Registers As New List(Of modbusRegister)
    Public RawRegister As New modbusRegister
    ''' <summary>
    ''' Backing field for setProtocol. "U" matches no key in modbusProtocols, so the captions start
    ''' at their default values.
    ''' </summary>
    Private _SetProtocol As String = "U"
    ''' <summary>
    ''' A Byte, so any reply value above 255 cannot be stored here. The conversion then throws, and
    ''' GetData's Catch handles it.
    ''' </summary>
    Public UnitID As Byte = 0
    Private _ChannelCount As Byte
    ''' <summary>
    ''' Every command that setupCommands builds, in send order. The save functions scan this list
    ''' for the command to read back.
    ''' </summary>
    Public modbusCommandList As New List(Of bhCommand)
    ''' <summary>
    ''' Stays Nothing until setupCommands runs. readModbusChannels walks it, so setupCommands has to
    ''' be called first.
    ''' </summary>
    Public modbusReadCommandList As List(Of bhCommand)
    Public IsStd8Mod As Boolean
    Public modbusParity As New List(Of String)
    Public modbusDataBits As New List(Of Byte)
    Public modbusStopBits As New List(Of Byte)

    ''' <summary>
    ''' Keyed by the one-letter protocol code the unit reports. "mp" accepts a reply only when its
    ''' trimmed text is one of these keys.
    ''' </summary>
    Public modbusProtocols As New Hashtable
    ''' <summary>
    ''' Keys N, L, H, B. The "mc" reply is trimmed and upper-cased before it is looked up here.
    ''' </summary>
    Public ModbusAlarmInputConditions As New Hashtable
    Public modbusInterfaceTypes As New Hashtable
    ''' <summary>
    ''' Keyed by the numeric data-type code that the unit reports in an "ms" reply. GetDataTypeDesc
    ''' and DataTypeNumBytes cover codes 0 to 11.
    ''' </summary>
    Public modbusDataTypes As New Hashtable
    Public modbusMercuryTypes As New Hashtable
    Public modbusScales As New List(Of Integer)
    Structure modBusProtocol
        Dim code As String
        Dim Description As String
    End Structure

    ''' <summary>
    ''' Column captions that the setProtocol setter rewrites, so the labels match the meaning of the
    ''' register fields under each protocol.
    ''' </summary>
    Public CaptionRegister As String = "Register"
    Public CaptionUnitAddress As String = "Unit Address"

    ''' <summary>
    ''' Six string fields filled only by the "mx" case, each taken from one space-separated field of
    ''' BaudRateRevised.
    ''' </summary>
    Public mbBaudrate As String = ""
    Public mbParity As String = ""
    Public mbDataBits As String = ""
    Public mbStopBits As String = ""
    Public mbDelay As String = ""
    Public mbInterfaceType As String = ""
    ''' <summary>
    ''' Set by the "db" case to the reply value integer-divided by 16.
    ''' </summary>
    Public Debounce As Integer = 0

    ''' <summary>
    ''' Fills the lookup lists and tables that GetData uses to validate replies. Hashtable.Add
    ''' throws on a duplicate key, so each code may appear only once.
    ''' </summary>
    Sub New()
        With modbusBaudrates
            .Add(300)
            .Add(600)
            .Add(1200)
            .Add(2400)
            .Add(4800)
            .Add(9600)
        End With
        With modbusParity
            .Add("N")
            .Add("E")
            .Add("O")
        End With
        ' The protocol keys are the letters the unit returns for "mp", and setProtocol groups them
        ' into caption sets.
        With modbusProtocols
            .Add("R", "RTU")
            .Add("A", "ASCII")
            .Add("M", "Mercury")
            .Add("D", "Dresser I")
            .Add("S", "Dresser II")
            .Add("Y", "Reynolds 16-bit")
            .Add("E", "Reynolds 32-bit")
        End With
        With ModbusAlarmInputConditions
            .Add("N", "None")
            .Add("L", "Low")
            .Add("H", "High")
            .Add("B", "Both")
        End With
        With modbusDataBits
            .Add(7)
            .Add(8)
        End With
        With modbusStopBits
            .Add(1)
            .Add(2)
        End With
        With modbusInterfaceTypes
            .Add("1", "RS232")
        End With
        With modbusMercuryTypes
            .Add(0, "Mercor Mini")
            .Add(1, "Mercor ECAT")
            .Add(2, "Mercor Electronic Recorder")
            .Add(3, "Mercor Mini-AT")
            .Add(4, "Mercor Mini-Max")
            .Add(5, "Protocol Translator Board")
            .Add(6, "Turbine interface board")
            .Add(7, "Not Selected")
        End With
        ' These codes are what getDresserDataTypes and getDresser2DataTypes return. For example, 7
        ' is the 8-bit type and 2 is the 32-bit type.
        With modbusDataTypes
            .Add(7, "8 Bit Integer")
            .Add(1, "16 Bit Integer")
            .Add(8, "16 Bit Signed Integer")
            .Add(9, "32 Bit Signed Integer")
            .Add(2, "32 Bit Integer")
            .Add(5, "32 Bit Integer in 2 Registers")
            .Add(11, "PIC Format Floating Point")
            .Add(10, "TI Format Floating Point")
            .Add(0, "Undefined")
            .Add(3, "IEEE Floating Point")
            .Add(6, "IEEE Float in 2 Registers")
            .Add(4, "Reversed Byte IEEE Floating Point")
            .Add(12, "Mercury String Date/Time format")
        End With
    End Sub
    ''' <summary>
    ''' Setting the protocol also relabels the register and unit-address columns, so the captions
    ''' always follow the latest value assigned.
    ''' </summary>
    Public Property setProtocol() As String
        Get
            Return _SetProtocol
        End Get
        Set(ByVal Value As String)
            ' The value is upper-cased so that "m" and "M" select the same captions. Later "M"
            ' tests compare against this stored value.
            _SetProtocol = Value.ToUpper
            ' Unknown codes, including "U" assigned after a bad "mp" reply, fall to Case Else and
            ' restore the default captions.
            Select Case _SetProtocol
                Case "R", "A", "E", "Y"
                    'rewrite captions
                    CaptionRegister = "Register Address"
                    CaptionUnitAddress = "Unit Address"
                ' Under protocol "M", the register column shows an item number and the address
                ' column shows an instrument type.
                Case "M"
                    CaptionRegister = "Item No."
                    CaptionUnitAddress = "Instr Type"
                ' Under protocols "D" and "S", the unit-address column holds a byte count instead
                ' of an address.
                Case "D", "S"
                    CaptionRegister = "Register"
                    CaptionUnitAddress = "Number Bytes"
                Case Else
                    CaptionRegister = "Register"
                    CaptionUnitAddress = "Unit Address"
            End Select
        End Set
    End Property
    'Standard 8 or 16 Modbus, inlude number of channels
    Public Property ChannelCount() As Byte
        Get
            Return _ChannelCount
        End Get
        Set(ByVal Value As Byte)
            ' Assigning a count discards every existing register, including its mapping and
            ' readings, and creates that many fresh ones. A value of 0 leaves Registers empty.
            Dim i As Integer
            _ChannelCount = Value
            Registers = New List(Of modbusRegister)
            For i = 1 To Value
                Registers.Add(New modbusRegister)
            Next
        End Set
    End Property
    'sets up modbuscommand for reads and writes
    Public Sub setupCommands(ByVal sdt8Mode As Boolean, ByVal model As String)
        ' Both lists are replaced on each call, so calling it twice does not duplicate commands.
        ' "mb" and "mp" are always first, so the protocol is known before later replies are
        ' parsed.
        With Me
            .IsStd8Mod = sdt8Mode
            .modbusCommandList = New List(Of bhCommand)
            .modbusReadCommandList = New List(Of bhCommand)
            .modbusCommandList.Add(New bhCommand("mb", "", ""))
            .modbusCommandList.Add(New bhCommand("mp", "", ""))
            ' The first model branch reads alarm input, unit id and alarm condition, and it puts
            ' "mi" on the read list. The second branch sends a smaller set.
            If model.Equals("SDT16") Or model.Contains("RM30") Then
                .modbusCommandList.Add(New bhCommand("ma", "", ""))
                .modbusCommandList.Add(New bhCommand("md", "", ""))
                .modbusCommandList.Add(New bhCommand("mi", "", ""))
                .modbusReadCommandList.Add(New bhCommand("mi", "", ""))
                .modbusCommandList.Add(New bhCommand("mu", "", ""))
                .modbusCommandList.Add(New bhCommand("mx", "", ""))
                .modbusCommandList.Add(New bhCommand("mc", "", ""))
                ' Debounce is queried only for this radio type. The "db" case of GetData checks
                ' the same condition again before it sends anything.
                If globals.device.radio.radioType = "SAT" Then
                    .modbusCommandList.Add(New bhCommand("db", "", ""))
                End If
            ElseIf model.Equals("SDT8") Then
                .modbusCommandList.Add(New bhCommand("ma", "", ""))
                .modbusCommandList.Add(New bhCommand("md", "", ""))
                .modbusCommandList.Add(New bhCommand("mi", "", ""))
                .modbusCommandList.Add(New bhCommand("mx", "", ""))
            ElseIf model.Equals("SDT8MOD") Then
            End If
            ' ChannelCount has to be assigned before this call. Each channel n adds "ms n" to the
            ' main list and "mg n" to the read list, so with 3 channels the read list ends "mg 1",
            ' "mg 2", "mg 3".
            If .ChannelCount > 0 Then
                For i As Integer = 1 To .ChannelCount
                    .modbusCommandList.Add(New bhCommand("ms " & i.ToString, "", ""))
                    .modbusReadCommandList.Add(New bhCommand("mg " & i.ToString, "", ""))
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Shows str in the progress display only when fm is the configTool form itself. Any other
    ''' form, or Nothing, makes the call do nothing.
    ''' </summary>
    Public Sub updateStatus(ByRef str As String, Optional ByRef fm As Form = Nothing)

        If fm Is configTool Then
            With configTool
                .showProgress(True, str, "")
                .progress = 1
            End With
        End If
    End Sub
    ''' <summary>
    ''' Walks the read list of device.modbus, not of this instance. Each command goes to GetData in
    ''' list order and is then stored back in its slot.
    ''' </summary>
    Public Sub readModbusChannels(ByRef unitPort As bhCom, Optional ByRef fm As Form = Nothing)
        Dim modbusCommand As bhCommand
        For n As Integer = 0 To device.modbus.modbusReadCommandList.Count - 1
            modbusCommand = device.modbus.modbusReadCommandList.Item(n)
            device.modbus.GetData(unitPort, modbusCommand, fm)
            ' The command passed ByRef to GetData is written back into the same position of the
            ' list.
            device.modbus.modbusReadCommandList.Item(n) = modbusCommand
        Next
    End Sub

    ''' <summary>
    ''' Sends "ma &lt;delay&gt;" through configTool.bhPort up to four times. After the first
    ''' accepted reply it reads the delay back with GetData on unitPort, so AlarmDelay holds the
    ''' unit's value and not the argument.
    ''' </summary>
    Public Function saveAlarmDelay(ByRef unitPort As bhCom, ByVal alarmdelay As Integer) As Boolean
        Dim s As String
        Dim tries As Byte = 0
        Dim command As String
        Dim i As Integer
        command = "ma " & alarmdelay
        ' tries is only increased on a rejected reply, so the loop sends at most four times before
        ' it returns False.
        Do Until tries >= 4
            s = device.doTxRx(configTool.bhPort, command)
            ' A reply counts as accepted when it is non-empty, contains "OK" (the case must match)
            ' and contains no "ERR" in any case.
            If s Is Nothing Or s = "" Or Not s.IndexOf("OK") >= 0 Or s.ToUpper.IndexOf("ERR") >= 0 Then
                tries += 1
            Else
                ' Contains matches any code that includes "ma", so every such command in the list
                ' is read back.
                For i = 0 To Me.modbusCommandList.Count - 1
                    If Me.modbusCommandList(i).code.Contains("ma") Then
                        Call Me.GetData(unitPort, Me.modbusCommandList(i))
                    End If
                Next
                Return True
            End If
        Loop
        Return False

    End Function
    ''' <summary>
    ''' Works like saveAlarmDelay but with "db". The read-back goes through the "db" case of
    ''' GetData, which updates Debounce only when the model and radio conditions hold.
    ''' </summary>
    Public Function saveTriggerDebounce(ByRef unitPort As bhCom, ByVal debounce As Integer) As Boolean
        Dim s As String
        Dim tries As Byte = 0
        Dim command As String
        Dim i As Integer
        ' For example, a debounce of 20 sends "db 20".
        command = "db " & debounce
        Do Until tries >= 4
            s = device.doTxRx(configTool.bhPort, command)
            If s Is Nothing Or s = "" Or Not s.IndexOf("OK") >= 0 Or s.ToUpper.IndexOf("ERR") >= 0 Then
                tries += 1
            Else
                For i = 0 To Me.modbusCommandList.Count - 1
                    If Me.modbusCommandList(i).code.Contains("db") Then
                        Call Me.GetData(unitPort, Me.modbusCommandList(i))
                    End If
                Next
                Return True
            End If
        Loop
        Return False
    End Function

    'wait for the appropriate time for command specific to protocol
    Public Sub waitForAProperResponse(ByRef unitPort As bhCom, cmd As String)
        Dim LngReceiveTmr As Long
        ' The wait only applies under protocol "M". For every other protocol the call returns at
        ' once.
        If setProtocol = "M" Then
            ' The deadline is the current tick count plus the receive wait that the port gives for
            ' this command. The empty loop then busy-waits until the deadline passes.
            LngReceiveTmr = CLng(GetTickCount() + unitPort.getReceiveWait(cmd))
            Do
            Loop Until GetTickCount() >= LngReceiveTmr
        End If
    End Sub
    ''' <summary>
    ''' Sends cmd, validates the reply and stores the parsed values in this object. The return value
    ''' is -1 unless an exception makes it False. Each case allows four attempts and then leaves the
    ''' fields unchanged, and cmd.response and cmd.setting are set only from a reply that was
    ''' accepted.
    ''' </summary>
    Function GetData(ByRef unitPort As bhCom, ByRef cmd As bhCommand, Optional ByRef fm As Form = Nothing)
        Dim resp As String = ""
        Dim tries As Integer = 0
        GetData = -1
        Try
            ' When bAbort is set, nothing is sent and the result stays -1.
            If Not bAbort Then
                ' The first two characters of the code choose the parser, so "ms 3" and "mg 3"
                ' reach their cases with the channel number still in cmd.code.
                Select Case cmd.code.Substring(0, 2)
                    Case "db"
                        'debounce
                        If (device.unitType = "SDT16" Or device.unitType.Contains("RM30")) And device.radio.radioType = "SAT" Then
                            Call updateStatus("Getting debounce information", fm)
                            Do Until tries >= 4
                                resp = device.doTxRx(unitPort, cmd.code)
                                ' A reply holding "OK" or "ERR", or anything not numeric, is an
                                ' acknowledgement or a failure and not a value, so the loop
                                ' retries.
                                If resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Or Not IsNumeric(resp) Then
                                    tries += 1
                                Else
                                    cmd.response = resp
                                    cmd.setting = resp
                                    ' The reply is divided by 16 with integer division. For
                                    ' example, "160" gives Debounce 10, and "40" gives 2.
                                    Me.Debounce = Val(resp.Trim).ToString \ 16
                                    Exit Do
                                End If
                            Loop
                        End If
                    Case "ma"
                        Call updateStatus("Getting modbus alarm delay", fm)
                        ' One pass reads the delay. If the value is out of range, the nested loop
                        ' writes the clamped value back to the unit.
                        Do Until tries >= 4
                            Dim goodValue As Boolean = True
                            resp = device.doTxRx(unitPort, cmd.code)
                            ' resp Is Nothing is tested alongside resp.Length with a
                            ' non-short-circuit Or. Any "OK" or "ERR" text counts as a failed
                            ' read.
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            ElseIf Not IsNumeric(resp) Then
                                tries += 1
                            Else
                                ' AlarmDelay receives the numeric value, and cmd records the raw
                                ' reply before the range check.
                                Me.AlarmDelay = Val(resp).ToString
                                cmd.response = resp
                                cmd.setting = resp

                                ' The delay is clamped to 0 through 86400. For example, a reply of
                                ' "90000" stores 86400 and marks the value as bad so that it gets
                                ' written back.
                                If Val(Me.AlarmDelay) > 86400 Then
                                    Me.AlarmDelay = 86400
                                    goodValue = False
                                End If
                                If Val(Me.AlarmDelay) < 0 Then
                                    Me.AlarmDelay = 0
                                    goodValue = False
                                End If
                                ' An in-range value ends the read here. Otherwise tries is reset
                                ' so the write-back gets its own four attempts.
                                If goodValue Then Exit Do
                                tries = 0
                                Call updateStatus("Updating Alarm Delay information", fm)
                                ' The nested loop sends "ma 86400" (or "ma 0"). Whether it
                                ' succeeds or fails, it leaves tries at 4, so the outer loop ends
                                ' as well.
                                Do Until tries >= 4
                                    resp = device.doTxRx(unitPort, "ma " & Me.AlarmDelay)
                                    ' A write-back is accepted only when the reply contains "OK"
                                    ' and does not contain "ERR".
                                    If resp = "" Or resp.ToUpper.Contains("OK") = False Or resp.ToUpper.Contains("ERR") Then
                                        tries += 1
                                    Else
                                        tries = 4
                                        Exit Do
                                    End If
                                Loop
                            End If
                        Loop
                    ' Expects exactly four space-separated fields: baud, parity, data bits, stop
                    ' bits. For example, "9600 N 8 1" passes, while "9600 N 8" or "19200 N 8 1" is
                    ' retried.
                    Case "mb"
                        Call updateStatus("Getting ModBus baudrate", fm)
                        Do Until tries >= 4
                            Dim baudrateIsGood As Boolean = True
                            Dim sValues As Object
                            resp = device.doTxRx(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                ' Split with no delimiter splits on spaces, so doubled spaces
                                ' produce empty fields and change the count.
                                sValues = Split(resp)
                                If UBound(sValues) = 3 Then
                                    If baudrateIsGood Then baudrateIsGood = IsNumeric(sValues(0).ToString.Trim)
                                    If baudrateIsGood Then baudrateIsGood = IsNumeric(sValues(2).ToString.Trim)
                                    If baudrateIsGood Then baudrateIsGood = IsNumeric(sValues(3).ToString.Trim)
                                    ' Each field must be one of the values listed in New. Parity
                                    ' is trimmed and upper-cased, so "n" is accepted as "N".
                                    If baudrateIsGood Then baudrateIsGood = modbusBaudrates.Contains(Val(sValues(0))) And modbusParity.Contains(sValues(1).trim.toupper) And modbusDataBits.Contains(Val(sValues(2))) And modbusStopBits.Contains(Val(sValues(3)))
                                    If baudrateIsGood Then
                                        BaudRate = resp
                                        cmd.response = resp
                                        cmd.setting = resp
                                        Exit Do
                                    Else
                                        tries += 1
                                    End If
                                Else
                                    tries += 1
                                End If
                            End If
                        Loop
                    ' Accepts only a reply whose trimmed, upper-cased text is a key of
                    ' ModbusAlarmInputConditions, for example "h" becomes "H".
                    Case "mc"
                        Call updateStatus("Getting alarm input condition", fm)
                        Do Until tries >= 4
                            Dim goodValue As Boolean = True
                            resp = device.doTxRx(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                If Me.ModbusAlarmInputConditions.Contains(resp.Trim.ToUpper) Then
                                    Me.AlarmInputCondition = resp.Trim.ToUpper
                                    cmd.response = resp
                                    cmd.setting = resp
                                    Exit Do
                                Else
                                    tries += 1
                                End If
                            End If
                        Loop
                    ' Any numeric reply is accepted as the inter-register delay. No range check is
                    ' made here.
                    Case "md"
                        Call updateStatus("Getting modbus delay", fm)
                        Do Until tries >= 4
                            Dim goodValues As Boolean = True
                            resp = device.doTxRx(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                If IsNumeric(resp) Then
                                    cmd.response = resp
                                    cmd.setting = resp
                                    ' The numeric reply text is converted implicitly into the
                                    ' Integer field.
                                    Me.InterRegisterDelay = resp
                                    Exit Do
                                Else
                                    tries += 1
                                End If
                            End If
                        Loop
                    ' The wait runs after doTxRx has already returned, and it is chosen by the
                    ' protocol set before this reply is parsed.
                    Case "mp"
                        Call updateStatus("Getting ModBus protocol", fm)
                        Do Until tries >= 4
                            Dim goodValue As Boolean = True
                            resp = device.doTxRx(unitPort, cmd.code)
                            waitForAProperResponse(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                ' Hashtable keys keep their case regardless of Option Compare, so
                                ' a lowercase reply misses the key. The reply also has to be
                                ' exactly one of the listed letters once trimmed.
                                If Me.modbusProtocols.Contains(resp.Trim) Then
                                    setProtocol = resp.Trim
                                    cmd.response = resp
                                    cmd.setting = resp
                                    Exit Do
                                Else
                                    tries += 1
                                    ' A reply that is not a known key resets the protocol to "U",
                                    ' which also sets the captions back to their defaults.
                                    setProtocol = "U"
                                End If
                            End If
                        Loop
                    ' Reads one channel's live value. It depends on the mapped and isDouble flags
                    ' that an earlier "ms" read set on this register and on the one before it.
                    Case "mg"
                        Call updateStatus("Reading indexed registers", fm)
                        ' Option Compare Text makes this Like test case-insensitive. A code
                        ' without the space and number skips the whole case.
                        If cmd.code Like "mg *" Then
                            ' "mg 3" gives index 2. The channel must already exist in Registers,
                            ' or the indexing throws and ends in the Catch.
                            Dim index As Integer = Val(cmd.code.Substring(3).Trim) - 1
                            Call updateStatus("Reading indexed registers for Channel " & index + 1, fm)
                            ' An unmapped register is labelled without sending anything, because
                            ' setting tries to 4 skips the loop.
                            If Not Me.Registers(index).mapped Then
                                Me.Registers(index).RegReading = "Not Mapped"
                                Me.Registers(index).RegContents = "Not Mapped"
                                tries = 4
                            End If

                            Do Until tries >= 4
                                Dim goodValues As Boolean = True
                                resp = device.doTxRx(unitPort, cmd.code)
                                'wait for mercury to give device some time
                                If setProtocol = "M" Then
                                    ' After each "mg" exchange under protocol "M", the code
                                    ' busy-waits a further 500 ticks before it inspects the reply.
                                    Dim LngReceiveTmr As Long = GetTickCount() + 500
                                    Do Until GetTickCount() >= LngReceiveTmr

                                    Loop
                                End If

                                ' The order of these tests matters. "ERROR" is checked before
                                ' "ERR" because it contains "ERR", and the echo test comes before
                                ' the empty test.
                                If resp Is Nothing Then
                                    tries += 1
                                ElseIf resp.ToUpper.Contains("ERROR") Then
                                    Me.Registers(index).RegReading = "Device Error"
                                    Me.Registers(index).RegContents = " - - "
                                    Exit Do
                                ElseIf resp.ToUpper.Contains("ERR") And tries > 1 Then
                                    Me.Registers(index).RegReading = "Error"
                                    Me.Registers(index).RegContents = " - - "
                                    Exit Do
                                ElseIf resp.StartsWith("OK " & cmd.code) Then
                                    If Me.Registers(index).mapped And tries > 1 Then
                                        Me.Registers(index).RegReading = " Read Error"
                                        Me.Registers(index).RegContents = "- -"
                                        tries = 4
                                    ElseIf Not Me.Registers(index).mapped Then
                                        Me.Registers(index).RegReading = "Not Mapped"
                                        Me.Registers(index).RegContents = "Not Mapped"
                                        tries = 4
                                    ElseIf index > 0 Then
                                        If Me.Registers(index - 1).isDouble Then
                                            Me.Registers(index).RegReading = "Prt 2 of Dbl"
                                            Me.Registers(index).RegContents = "Prt 2 of Dbl"
                                            tries = 4
                                        Else
                                            tries += 1
                                        End If
                                    Else
                                        tries += 1
                                    End If
                                ElseIf resp.Length = 0 Or resp = "" Then
                                    tries += 1
                                Else
                                    cmd.response = resp
                                    cmd.setting = ""
                                    ' The field layout depends on the unit code. Every layout
                                    ' carries the channel number, which must equal index plus one,
                                    ' or the reply is retried.
                                    Dim sValues As Object = Split(resp)
                                    ' A unit code that matches no case leaves goodValues True, so
                                    ' the loop ends with cmd.response set and the register fields
                                    ' unchanged.
                                    Select Case device.BHUnitCode
                                        Case 6          'SDT8MOD

                                            ' Unit code 6 layout: channel, address, unit address,
                                            ' reading, contents. For example, "3 40001 1 123 456"
                                            ' for index 2 stores address "40001", reading 123 and
                                            ' contents 456.
                                            If index = Val(sValues(0)) - 1 And UBound(sValues) > 0 Then
                                                If (device.unitType.Equals("SDT8MOD") Or device.unitType.Equals("SDT8")) And UBound(sValues) >= 4 Then
                                                    ' Format pads the address to five digits, so 1
                                                    ' becomes "00001".
                                                    Me.Registers(index).RegAddress = Format(Val(sValues(1)), "00000")
                                                    Me.Registers(index).unitAddress = Val(sValues(2))
                                                    Me.Registers(index).RegReading = Val(sValues(3))
                                                    Me.Registers(index).RegContents = Val(sValues(4))
                                                Else
                                                    goodValues = False
                                                End If
                                            Else
                                                goodValues = False
                                            End If
                                        Case 12, 17     'sdt16
                                            ' Unit codes 12 and 17 have no unit-address field:
                                            ' channel, address, reading, contents.
                                            If index = Val(sValues(0)) - 1 And UBound(sValues) > 0 Then
                                                If (device.unitType.Equals("SDT16") Or device.unitType.Contains("RM30")) And UBound(sValues) >= 3 Then
                                                    Me.Registers(index).RegAddress = Format(Val(sValues(1)), "00000")
                                                    Me.Registers(index).RegReading = Val(sValues(2))
                                                    Me.Registers(index).RegContents = Val(sValues(3))
                                                Else
                                                    goodValues = False
                                                End If
                                            Else
                                                goodValues = False
                                            End If
                                        Case 20     'mercury
                                            ' Here field 0 is skipped and the channel is in field
                                            ' 1, so at least five fields are required.
                                            If index = Val(sValues(1)) - 1 And UBound(sValues) > 0 Then
                                                If (device.unitType.Equals("SDT16") Or device.unitType.Contains("RM30")) And UBound(sValues) >= 4 Then
                                                    Me.Registers(index).RegAddress = Format(Val(sValues(2)), "00000")
                                                    Me.Registers(index).RegReading = Val(sValues(3))
                                                    Me.Registers(index).RegContents = Val(sValues(4))
                                                Else
                                                    goodValues = False
                                                End If
                                            Else
                                                goodValues = False
                                            End If
                                        ' These unit codes use the same five-field layout as code
                                        ' 20.
                                        Case 25, 47, 48, 49, 50, 36, 57
                                            If index = Val(sValues(1)) - 1 And UBound(sValues) > 0 Then
                                                If (device.unitType.Equals("SDT16") Or device.unitType.Contains("RM30")) And UBound(sValues) >= 4 Then
                                                    Me.Registers(index).RegAddress = Format(Val(sValues(2)), "00000")
                                                    Me.Registers(index).RegReading = Val(sValues(3))
                                                    Me.Registers(index).RegContents = Val(sValues(4))
                                                Else
                                                    goodValues = False
                                                End If
                                            Else
                                                goodValues = False
                                            End If
                                    End Select
                                    ' A layout mismatch costs one attempt. A matching reply ends
                                    ' the loop.
                                    If goodValues Then Exit Do
                                    tries += 1
                                End If
                            Loop
                        End If
                    ' Reads one channel's register mapping. It decides whether the channel is
                    ' mapped and whether it is the first half of a double register, which the "mg"
                    ' case relies on.
                    Case "ms"
                        Call updateStatus("Getting register mappings", fm)
                        If cmd.code Like "ms *" Then
                            ' "ms 12" gives index 11. The channel must already exist in Registers.
                            Dim index As Integer = Val(cmd.code.Substring(3).Trim) - 1
                            Call updateStatus("Getting register mapping for Channel " & index + 1, fm)
                            Do Until tries >= 4
                                Dim goodValues As Boolean = True
                                resp = device.doTxRx(unitPort, cmd.code)
                                If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                    tries += 1
                                Else
                                    'validate data
                                    Dim sValues As Object = Split(resp)
                                    ' The first field must echo the channel number, and there must
                                    ' be at least one more field.
                                    If index = Val(sValues(0)) - 1 And UBound(sValues) > 0 Then
                                        cmd.response = resp
                                        ' The setting drops the first two characters of the reply,
                                        ' which removes a single-digit channel number and its
                                        ' space.
                                        cmd.setting = resp.Substring(2)

                                        ' regNumber is stored zero-based, so channel 1 gets 0.
                                        Me.Registers(index).regNumber = index
                                        ' Four fields for the 8-channel models: address, unit
                                        ' address, scale. The unit address here also becomes the
                                        ' object's UnitID.
                                        If (device.unitType.Equals("SDT8MOD") Or device.unitType.Equals("SDT8")) And UBound(sValues) = 3 Then

                                            Me.Registers(index).RegAddress = Format(Val(sValues(1)), "00000")
                                            Me.Registers(index).unitAddress = Val(sValues(2))
                                            Me.UnitID = Val(sValues(2))
                                            Me.Registers(index).Scale = Val(sValues(3))
                                        ElseIf (device.unitType.Equals("SDT16") Or device.unitType.Contains("RM30")) And UBound(sValues) = 4 Then
                                            Me.Registers(index).RegAddress = Format(Val(sValues(1)), "00000")
                                            Me.Registers(index).TxFlags = Val(sValues(2)).ToString
                                            Me.Registers(index).Scale = Val(sValues(3))
                                            Me.Registers(index).DataType = Val(sValues(4))
                                            Me.Registers(index).unitAddress = Me.UnitID
                                            Dim transMitflag As Byte = Convert.ToByte(Me.Registers(index).TxFlags)
                                            ' For these unit codes, bit 0 of the transmit flags
                                            ' marks a double register. For all others it is bit 2.
                                            ' For example, flags 4 set isDouble only for the
                                            ' others, while flags 5 set it for both.
                                            If device.BHUnitCode = 20 Or device.BHUnitCode = 25 Or device.BHUnitCode = 47 Or device.BHUnitCode = 50 Or device.BHUnitCode = 57 Or device.BHUnitCode = 48 Or device.BHUnitCode = 49 Or device.BHUnitCode = 36 Then
                                                If (transMitflag And 1) = 1 Then
                                                    Me.Registers(index).isDouble = True
                                                Else
                                                    Me.Registers(index).isDouble = False
                                                End If
                                            Else
                                                If (transMitflag And 4) = 4 Then
                                                    Me.Registers(index).isDouble = True
                                                Else
                                                    Me.Registers(index).isDouble = False
                                                End If
                                            End If
                                        Else
                                            'sdt16 may not have enough info 10 pound test Note TxFlags have different meanings.
                                            goodValues = False
                                        End If
                                        'determines if data in register
                                        If Not setProtocol = "M" And Val(Me.Registers(index).RegAddress) > 0 Then
                                            ' Outside protocol "M", a nonzero address marks the
                                            ' register mapped, and an address of 0 leaves mapped
                                            ' as it was. This runs even when the field count was
                                            ' rejected above.
                                            Me.Registers(index).mapped = True
                                        ElseIf setProtocol = "M" Then
                                            ' Under protocol "M", a register also counts as mapped
                                            ' when it is flagged double or has a nonzero data
                                            ' type, even with address 0.
                                            If Val(Me.Registers(index).RegAddress) > 0 Or Me.Registers(index).isDouble Or Me.Registers(index).DataType > 0 Then
                                                Me.Registers(index).mapped = True
                                            Else
                                                Me.Registers(index).mapped = False
                                            End If
                                        End If
                                    Else
                                        goodValues = False
                                    End If
                                    ' Only a reply with the right channel and field count ends the
                                    ' loop. Any other reply uses up one attempt.
                                    If goodValues Then Exit Do
                                    tries += 1
                                End If
                            Loop
                        End If
                    ' Any non-empty reply without "OK" or "ERR" is accepted, and Val turns
                    ' non-numeric text into 0.
                    Case "mi"
                        Call updateStatus("Getting modbus alarminput", fm)
                        Do Until tries >= 4
                            Dim goodValues As Boolean = True
                            resp = device.doTxRx(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                ' This command keeps an empty setting, unlike the writable
                                ' commands that copy the reply into it.
                                Me.AlarmInput = Val(resp)
                                cmd.response = resp
                                cmd.setting = ""
                                Exit Do
                            End If
                        Loop
                    ' Reads the unit id. On the 16-channel-style models it is pushed into every
                    ' register, because their "ms" replies carry no unit address.
                    Case "mu"
                        Call updateStatus("Getting modbus unit id", fm)
                        Do Until tries >= 4
                            Dim goodValues As Boolean = True
                            resp = device.doTxRx(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                ' The Byte field cannot hold values above 255, so such a reply
                                ' throws and is handled by the Catch.
                                Me.UnitID = Val(resp).ToString
                                cmd.response = resp
                                cmd.setting = resp
                                If device.unitType.Equals("SDT16") Or device.unitType.Contains("RM30") Then
                                    For Each register As modbusRegister In Me.Registers
                                        register.unitAddress = Me.UnitID
                                    Next
                                End If
                                Exit Do
                            End If
                        Loop
                    ' The revised baud reply has six fields: baud, parity, data bits, stop bits,
                    ' interface type, delay. For example, "9600 N 8 1 1 50".
                    Case "mx"
                        Call updateStatus("Getting Modbus revised baudrate", fm)
                        Do Until tries >= 4
                            Dim baudrateIsGood As Boolean = True
                            Dim sValues As Object
                            resp = device.doTxRx(unitPort, cmd.code)
                            If resp Is Nothing Or resp.Length = 0 Or resp = "" Or resp.ToUpper.Contains("OK") Or resp.ToUpper.Contains("ERR") Then
                                tries += 1
                            Else
                                ' Split is limited to six pieces, so any text after the fifth
                                ' space stays in the last field.
                                sValues = Split(resp, , 6)
                                If UBound(sValues) = 5 Then
                                    ' The last two fields only need to be numeric. The first four
                                    ' are checked against the lists from New, as in "mb".
                                    baudrateIsGood = modbusBaudrates.Contains(Val(sValues(0))) And modbusParity.Contains(sValues(1).trim.toupper) And modbusDataBits.Contains(Val(sValues(2))) And modbusStopBits.Contains(Val(sValues(3))) And IsNumeric(sValues(4)) And IsNumeric(sValues(5))
                                    If baudrateIsGood Then
                                        Me.BaudRateRevised = resp
                                        cmd.response = resp
                                        cmd.setting = resp
                                        ' BaudRate is rebuilt from the first four fields, so it
                                        ' matches the "mb" format.
                                        Me.BaudRate = sValues(0) & " " & sValues(1) & " " & sValues(2) & " " & sValues(3)
                                        With Me
                                            ' Each mb* field is split again from the trimmed reply
                                            ' on single spaces, so the six stored strings follow
                                            ' the same field order.
                                            .mbBaudrate = .BaudRateRevised.Trim.Split(" "c).GetValue(0).ToString
                                            .mbParity = .BaudRateRevised.Trim.Split(" "c).GetValue(1).ToString
                                            .mbDataBits = .BaudRateRevised.Trim.Split(" "c).GetValue(2).ToString
                                            .mbStopBits = .BaudRateRevised.Trim.Split(" "c).GetValue(3).ToString
                                            .mbInterfaceType = .BaudRateRevised.Trim.Split(" "c).GetValue(4).ToString
                                            .mbDelay = .BaudRateRevised.Trim.Split(" "c).GetValue(5).ToString
                                        End With
                                        Exit Do
                                    Else
                                        tries += 1
                                    End If
                                Else
                                    tries += 1
                                End If
                            End If
                        Loop
                    Case Else
                        ' A code with no parser is reported to the user and not sent.
                        MsgBox("Command " & Chr(34) & cmd.code & Chr(34) & " is not parsed. [Ref modbusunit]")
                End Select
            End If
        Catch ex As Exception
            ' Any exception, such as a bad index or a failed conversion, is shown with the last
            ' reply, and GetData then returns False.
            MsgBox("Command: " & cmd.code & " returned " & resp & vbCrLf & ex.Message, MsgBoxStyle.Information, "Parameters")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Maps a register number to a data-type code from modbusDataTypes: 2 is 32-bit integer, 3 is
    ''' IEEE float, 7 is 8-bit integer. Unlisted numbers, and text Val reads as 0, give 0.
    ''' </summary>
    Function getDresser2DataTypes(ByVal register As String) As Byte
        Select Case Val(register)
            Case 1, 2, 6, 17, 18
                Return 2
            Case 3, 4, 5, 7, 8, 9, 10, 11, 12
                Return 3
            Case 13, 14, 15, 16
                Return 7
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Maps a register number to data-type code 1, 2 or 7 from a fixed table, and 0 for any other
    ''' number. For example, "4001" gives 1 and "5010" gives 2.
    ''' </summary>
    Function getDresserDataTypes(ByVal register As String) As Byte
        Select Case Val(register)
            Case 4000
                Return 7
            Case 4001
                Return 1
            Case 4002, 4003, 4004, 4005, 4006, 4010, 4099
                Return 7
            Case 5010, 5011, 5012
                Return 2
            Case 5013
                Return 7
            Case 5014, 5020, 5029
                Return 2
            Case 5030
                Return 7
            Case 5031
                Return 2
            Case 5032, 5033
                Return 7
            Case 5037, 5038
                Return 2
            Case 5040, 5041
                Return 1
            Case 5042, 5043
                Return 2
            Case 5045, 5046, 5050, 5051
                Return 7
            Case 5060, 7006, 7007
                Return 1
            Case 7008, 7009
                Return 7
            Case 7016, 7018, 7019, 7020
                Return 2
            Case 8006
                Return 1
            Case 8007, 8008, 8009
                Return 2
            Case 8010, 8011, 8012
                Return 1
            Case 8013
                Return 7
            Case 8014, 8015
                Return 1
            Case 8019, 8020, 8023, 8025, 8029, 8030
                Return 7
            Case 8032
                Return 2
            Case 8034, 8035, 8036
                Return 7
            Case 8037, 8038, 8039
                Return 1
            Case 8041, 8042, 8043, 8044
                Return 2
            Case 8045
                Return 1
            Case 8046
                Return 2
            Case 8048
                Return 7
            Case 8049
                Return 1
            Case 8050, 8060, 8062, 8063, 8064, 8065, 8066, 8100
                Return 7
            Case 8149
                Return 1
            Case 9001
                Return 7
            Case 9011, 9020, 9021, 9022, 9023, 9024, 9025, 9026, 9027
                Return 2
            Case 9028, 9029, 9030, 9031, 9032, 9033, 9032, 9033, 9034, 9035, 9999
                Return 7
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Turns a description back into its code. The match is exact apart from case, and any
    ''' description not listed falls out of the Select and returns the Integer default 0.
    ''' </summary>
    Public Function GetDataType(ByVal strDataTypeDesc As String) As Integer
        Select Case strDataTypeDesc
            Case "Undefined"
                Return 0
            Case "16 Bit Integer"
                Return 1
            Case "32 Bit Integer"
                Return 2
            Case "IEEE Floating Point"
                Return 3
            Case "Reversed Byte IEEE Floating Point"
                Return 4
            Case "32 Bit Integer in 2 Registers"
                Return 5
            Case "IEEE Float in 2 Registers"
                Return 6
            Case "8 Bit Integer"
                Return 7
            Case "16 Bit Signed Integer"
                Return 8
            Case "32 Bit Signed Integer"
                Return 9
            Case "TI Format Floating Point"
                Return 10
            Case "PIC Format Floating Point"
                Return 11
        End Select
    End Function
    ''' <summary>
    ''' Byte width of a data-type code. Codes outside 0 to 11 fall out of the Select and return 0,
    ''' the same as Undefined.
    ''' </summary>
    Public Function DataTypeNumBytes(ByVal nDataType As Integer) As Integer
        Select Case nDataType
            Case 0 'Undefined
                Return 0
            Case 1 '16 Bit Integer
                Return 2
            Case 2 '32 Bit Integer
                Return 4
            Case 3 'IEEE Floating Point
                Return 4
            Case 4 'Reversed Byte IEEE Floating Point
                Return 4
            Case 5 '32 Bit Integer in 2 Registers
                Return 4
            Case 6 'IEEE Float in 2 Registers
                Return 4
            Case 7 '8 Bit Integer
                Return 1
            Case 8 '16 Bit Signed Integer
                Return 2
            Case 9 '32 Bit Signed Integer
                Return 4
            Case 10 'TI Format Floating Point
                Return 4
            Case 11 'PIC Format Floating Point
                Return 4
        End Select
    End Function
    ''' <summary>
    ''' The reverse of GetDataType for codes 0 to 11. Every other code, including 12, gives "Not
    ''' assigned".
    ''' </summary>
    Public Function GetDataTypeDesc(ByVal nDataType As Integer) As String
        Select Case nDataType
            Case 0
                GetDataTypeDesc = "Undefined"
            Case 1
                GetDataTypeDesc = "16 Bit Integer"
            Case 2
                GetDataTypeDesc = "32 Bit Integer"
            Case 3
                GetDataTypeDesc = "IEEE Floating Point"
            Case 4
                GetDataTypeDesc = "Reversed Byte IEEE Floating Point"
            Case 5
                GetDataTypeDesc = "32 Bit Integer in 2 Registers"
            Case 6
                GetDataTypeDesc = "IEEE Float in 2 Registers"
            Case 7
                GetDataTypeDesc = "8 Bit Integer"
            Case 8
                GetDataTypeDesc = "16 Bit Signed Integer"
            Case 9
                GetDataTypeDesc = "32 Bit Signed Integer"
            Case 10
                GetDataTypeDesc = "TI Format Floating Point"
            Case 11
                GetDataTypeDesc = "PIC Format Floating Point"
            Case Else
                GetDataTypeDesc = "Not assigned"
        End Select
    End Function
    ''' <summary>
    ''' 2 ^ nBitNum gives the bit's value, which is then masked against iMyVal. For example, bit 2
    ''' of 5 is 5 And 4 = 4, so the result is True.
    ''' </summary>
    Public Function BitCheck(ByVal nBitNum As Integer, ByVal iMyVal As Integer) As Boolean
        If (iMyVal And 2 ^ nBitNum) <> 0 Then
            BitCheck = True
        Else
            BitCheck = False
        End If

    End Function
    ''' <summary>
    ''' Bits 0, 1 and 2 of the flags each add a phrase. Higher bits are ignored.
    ''' </summary>
    Public Function GetTransmitFlags(ByVal nTransmitFlags As Integer) As String
        GetTransmitFlags = ""
        If BitCheck(0, nTransmitFlags) Then
            GetTransmitFlags = "Normal packet, "
        End If
        If BitCheck(1, nTransmitFlags) Then
            GetTransmitFlags = GetTransmitFlags & "Alarm packet, "
        End If
        If BitCheck(2, nTransmitFlags) Then
            GetTransmitFlags = GetTransmitFlags & "Double register, "
        End If
        ' The trailing ", " is replaced with a period. For example, flags 5 give "Normal packet,
        ' Double register.", and flags 0 give "None selected."
        If Len(GetTransmitFlags) > 0 Then
            GetTransmitFlags = Left(GetTransmitFlags, Len(GetTransmitFlags) - 2) & "."
        Else
            GetTransmitFlags = "None selected."
        End If
    End Function

End Class
