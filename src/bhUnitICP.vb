' Builds the framed binary packets sent to an ICP unit through configTool's orb port and decodes
' the packets it sends back. It also holds the unit's channel controls, status record and
' code-to-text lookup tables. Outgoing packets are byte arrays of header, type, little-endian
' 16-bit total length, a status or sequence byte, payload and two trailing check bytes from
' fletcherEncodeByteArray, turned into a string of Chr codes before sending. Requests return 0 at
' once, and their answers arrive later as strings passed to orbParse, which validates them and
' hands them to a per-type parser such as parseSTATUS or parseCONFIGRESPONSE. The bOrbValid flag
' is shared: orbParse sets or clears it and identifyICPUnit reads it to name the hardware.
Option Compare Text

Public Class bhUnitICP
    ''' <summary>
    ''' Created in the constructor before setupChannels runs; parseCONFIGRESPONSE stores decoded
    ''' values by opcode and offset, but through device.icp rather than through Me.
    ''' </summary>
    Public icpCommands As icpCommandMatrix

    ''' <summary>
    ''' Filled by setupChannels, which gives each control an index within its own group and a
    ''' channel number that keeps counting across all five groups.
    ''' </summary>
    Public ICPAnalogChannels() As ctlChannelSingleICP
    Public ICPAnalogOutChannels() As ctlChannelSingleICP
    Public ICPDigitalInChannels() As ctlChannelSingleICP
    Public ICPDigitalOutChannels() As ctlChannelSingleICP
    Public ICPIOXChannels() As ctlChannelSingleICP


    ' These match the ICP-Channel Variables
    Private Const countAnalogChannels As Byte = 4
    ''' <summary>
    ''' These equal the array sizes built in setupChannels: 4 analog inputs, 5 digital inputs, 2
    ''' digital outputs and 1 analog output; the 4 IOX channels have no constant here.
    ''' </summary>
    Private Const countDigitalInChannels As Byte = 5
    Private Const countDigitalOutChannels As Byte = 2
    Private Const countAnalogOutChannels As Byte = 1

    Public icpSettings As icpSetting
    ''' <summary>
    ''' Created in the constructor and overwritten field by field each time parseSTATUS handles a
    ''' status packet.
    ''' </summary>
    Public icpOrbStatus As bhOrbStatus
    Public interrupterSettings As interrupterSetting

    ''' <summary>
    ''' Seeded in the constructor and advanced by every read of msgSequence, so each packet built
    ''' with a sequence number gets the next value in the range 0 to 254.
    ''' </summary>
    Private sequence As Byte = 0


    ''' <summary>
    ''' Backing field of bIsValidOrbResponse; orbParse clears it on a bad header or type and sets it
    ''' once the type passes, and identifyICPUnit reads it afterwards.
    ''' </summary>
    Private bOrbValid As Boolean = False
    Private bIsParsing As Boolean = False
    ''' <summary>
    ''' With an upper bound of 200 the array has 201 slots, indices 0 through 200.
    ''' </summary>
    Public UserOffsetTable(200) As Object
    ''' <summary>
    ''' Set by identifyICPUnit to "ICP/ICP+" when a valid response or a comms-type port was seen,
    ''' otherwise to an empty string, and then copied to device.
    ''' </summary>
    Public gv As String
    Public bIsDiscovering As Boolean = False

    ''' <summary>
    ''' Keys are boxed Byte values, and a boxed Integer never equals a boxed Byte in a Hashtable, so
    ''' lookups must pass CByte(code) to find the text.
    ''' </summary>
    Public icpInterruptionStates As New System.Collections.Hashtable
    ''' <summary>
    ''' Unlike icpInterruptionStates, these keys are boxed Integer values, so lookups need an
    ''' Integer key rather than a Byte.
    ''' </summary>
    Public ioxSchedule As New System.Collections.Hashtable
    Public Sub New(Optional ByRef myPort As bhOrb = Nothing)

        ' Minute and second are each below 60, so the seed lies between 0 and 118; at 12:30:45 it
        ' is 30 + 45 = 75 and the first msgSequence read returns 76.
        Me.sequence = (Now.Minute Mod 60 + Now.Second Mod 60)
        Dim newOne
        bIsDiscovering = False

        'initialize user offset table
        For Each newOne In UserOffsetTable
            newOne = Nothing
        Next

        ' The command matrix and the channel arrays are built before any packet can be parsed,
        ' because parseCONFIGRESPONSE writes into the matrix.
        icpCommands = New icpCommandMatrix
        Call setupChannels()

        icpOrbStatus = New bhOrbStatus

        ' Each code from 0 to 23 is added exactly once; Hashtable.Add throws on a repeated key, so
        ' a new state needs a code not yet in the table.
        With icpInterruptionStates
            .Add(CByte(1), "Pending Start")
            .Add(CByte(2), "Started")
            .Add(CByte(3), "MicroMax standby")
            .Add(CByte(4), "MicroMax OK")
            .Add(CByte(5), "MicroMax not OK")
            .Add(CByte(6), "Pending Verification")
            .Add(CByte(7), "Verfied fluctuating load")
            .Add(CByte(8), "Not detected")
            .Add(CByte(9), "Pending Standby")
            .Add(CByte(10), "Standby")
            .Add(CByte(11), "Pending AC suspend")
            .Add(CByte(12), "AC suspend")
            .Add(CByte(13), "Pending Stop")
            '
            'new Release Ver 2.1 states
            .Add(CByte(0), "Stopped/Not Running")
            .Add(CByte(14), "Pending Daily Suspend")
            .Add(CByte(15), "Suspended (Daily mode)")
            .Add(CByte(16), "Pending Resume (Daily Mode)")
            '
            'new Release V2.2.7 status addition
            .Add(CByte(17), "Instant off mode")
            .Add(CByte(18), "MM not powered")
            .Add(CByte(19), "GPS 3D Fix")
            .Add(CByte(20), "OPER LED fluctuating")
            .Add(CByte(21), "Pending Analog Verification")
            .Add(CByte(22), "Pending verification (Always Off)")
            .Add(CByte(23), "Not detected (Always Off)")
        End With
        With ioxSchedule
            .Add(0, "Disabled")
            .Add(31, "Every day")
            .Add(32, "Even days")
            .Add(33, "Odd days")
            .Add(34, "1st and 14th")
            .Add(35, "5th, 10th, 15th, 25th, 30th")
            .Add(37, "7th, 14th, 21st, 28th")
            .Add(1, "On specified day")
        End With
    End Sub


    ''' <summary>
    ''' Numbers the channels in fill order, not declaration order: analog in 0 to 3, digital in 4 to
    ''' 8, digital out 9 to 10, analog out 11 and IOX 12 to 15. Calling it again replaces every
    ''' array with fresh controls, discarding any earlier settings.
    ''' </summary>
    Public Sub setupChannels()
        Dim initialChannel As Integer = 0
        Dim initialType As Integer = 0

        Me.ICPAnalogChannels = New ctlChannelSingleICP() {New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP}
        Me.ICPAnalogOutChannels = New ctlChannelSingleICP() {New ctlChannelSingleICP}
        Me.ICPDigitalInChannels = New ctlChannelSingleICP() {New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP}
        Me.ICPDigitalOutChannels = New ctlChannelSingleICP() {New ctlChannelSingleICP, New ctlChannelSingleICP}
        Me.ICPIOXChannels = New ctlChannelSingleICP() {New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP, New ctlChannelSingleICP}

        initialType = 0
        ' thisTypeNumber restarts at 0 for each group while initialChannel carries on from the
        ' previous loop, so the order of these loops fixes every global channel number.
        For Each channel001 As ctlChannelSingleICP In ICPAnalogChannels
            channel001.thisTypeNumber = initialType
            channel001.thisChannel = initialChannel
            channel001.thisChannelType = eChannelType.analogInput
            initialChannel += 1
            initialType += 1
        Next

        initialType = 0
        For Each channel002 As ctlChannelSingleICP In Me.ICPDigitalInChannels
            channel002.thisTypeNumber = initialType
            channel002.thisChannel = initialChannel
            channel002.thisChannelType = eChannelType.digitalInput
            initialChannel += 1
            initialType += 1
        Next

        initialType = 0
        For Each channel003 As ctlChannelSingleICP In Me.ICPDigitalOutChannels
            channel003.thisTypeNumber = initialType
            channel003.thisChannel = initialChannel
            channel003.thisChannelType = eChannelType.digitalOutput
            initialChannel += 1
            initialType += 1
        Next

        initialType = 0
        ' The single analog output is numbered after the digital outputs, so it gets channel 11
        ' even though its array is declared second.
        For Each channel004 As ctlChannelSingleICP In Me.ICPAnalogOutChannels
            channel004.thisTypeNumber = initialType
            channel004.thisChannel = initialChannel
            channel004.thisChannelType = eChannelType.analogOutput
            initialChannel += 1
            initialType += 1
        Next


        initialType = 0
        ' The four IOX controls follow the analog output and receive channels 12 to 15, with type
        ' numbers 0 to 3.
        For Each channel005 As ctlChannelSingleICP In Me.ICPIOXChannels
            channel005.thisTypeNumber = initialType
            channel005.thisChannel = initialChannel
            channel005.thisChannelType = eChannelType.ioExpander
            initialChannel += 1
            initialType += 1
        Next

    End Sub


    ''' <summary>
    ''' Reading this property has a side effect: each Get advances the counter, so even a debugger
    ''' watch consumes a sequence number.
    ''' </summary>
    Public Property msgSequence() As Byte
        Get
            ' The addition is done as Integer, so it cannot overflow the Byte; 254 wraps to (1 +
            ' 254) Mod 255 = 0, and a value of 255 set through Set becomes 1 on the next read.
            sequence = (1 + sequence) Mod 255
            Return sequence
        End Get
        Set(ByVal Value As Byte)
            sequence = Value
        End Set
    End Property

    ''' <summary>
    ''' As the class's default property, unit(header) returns a 7-byte link-level packet as a string
    ''' without sending it; byte 1 is type 1, matching orbParse's ack case, and byte 4 carries the
    ''' status that parseACK reads back.
    ''' </summary>
    Default Public ReadOnly Property LinkLevelPacket(ByVal header As Byte, Optional ByVal pktStatus As Byte = 0) As String
        Get
            Dim b As String = ""
            Dim pktsize As Byte = 7
            Dim pkt(0 To pktsize - 1) As Byte
            pkt(1) = 1
            pkt(2) = 7
            pkt(3) = 0
            pkt(4) = pktStatus
            pkt(5) = 0
            pkt(6) = 0
            ' Header styles 5, 6 and 7 become 133, 134 and 135, which is the style plus 128; any
            ' other style falls back to 134 instead of being refused.
            Select Case header
                Case 5
                    pkt(0) = 133
                Case 6
                    pkt(0) = 134
                Case 7
                    pkt(0) = 135
                Case Else
                    pkt(0) = 134
            End Select
            ' Bytes 5 and 6 are still zero here, which fletcherEncodeByteArray needs before it
            ' overwrites them with the check bytes.
            fletcherEncodeByteArray(pkt)

            For Each chr2Convert As Byte In pkt
                b = b & Chr(chr2Convert)
            Next
            Return b
        End Get
    End Property
    ''' <summary>
    ''' Builds the same 7-byte layout as LinkLevelPacket and sends it at once with one retry and a
    ''' delay of 1; for an unknown header style nothing is sent, and a message box appears only in
    ''' debug mode.
    ''' </summary>
    Public Function sendLinkLevelAck(ByVal headerStyle As Byte, Optional ByVal pktStatus As Byte = 0) As Byte()
        Dim pktsize As Byte = 7
        Dim pkt(0 To pktsize - 1) As Byte
        Dim s As String = ""
        Dim goodHeader As Boolean = False
        For Each tempByte As Byte In pkt
            tempByte = 0
        Next
        Select Case headerStyle
            Case 5
                pkt(0) = 133
                goodHeader = True
            Case 6
                pkt(0) = 134
                goodHeader = True
            Case 7
                pkt(0) = 135
                goodHeader = True
            Case Else
                If bDebugMode Then
                    MsgBox("sendLinkLevelAck - Unexpected header")
                End If

        End Select
        ' Filling and checksumming only after a known header keeps an unknown style from producing
        ' a packet at all.
        If goodHeader Then
            pkt(1) = 1
            pkt(2) = 7
            pkt(3) = 0
            pkt(4) = pktStatus
            pkt(5) = 0
            pkt(6) = 0
            Call fletcherEncodeByteArray(pkt)
            s = ""
            For Each chr2Convert As Byte In pkt
                s = s & Chr(chr2Convert)
            Next
            configTool.sendToOrbPort(s, 1, 1, False)
        End If
        ' The packet goes out through sendToOrbPort, so callers always get Nothing back.
        Return Nothing
    End Function
    Public Sub ConfigurationOrbcomm()

    End Sub
    ''' <summary>
    ''' Get sends a 9-byte read request and Set sends a write request for a configuration item named
    ''' by opcode and offset; neither waits for the reply, which arrives later as a type 34 packet
    ''' for parseCONFIGRESPONSE.
    ''' </summary>
    Public Property ConfigurationStellar(ByVal opcode As Byte, ByVal offset As Byte, Optional ByVal thisRetries As Byte = 1, Optional ByVal thisDelay As Single = 1) As Object
        Get

            Dim packetSize As Byte
            Dim packet() As Byte
            Dim myString As String = ""
            packetSize = 9
            ReDim packet(0 To packetSize - 1)
            ' Opcodes 0 and 10 go out as type 33 and every other opcode as type 65, the same
            ' numbers orbParse dispatches to its two get-configuration handlers.
            If opcode = 0 Or opcode = 10 Then
                packet(0) = &H86
                packet(1) = 33
            Else
                packet(0) = &H86
                packet(1) = 65
            End If
            ' The total length, including the check bytes, goes in bytes 2 and 3 low byte first;
            ' for this 9-byte packet that gives 9 and 0.
            packet(2) = packet.Length And &HFF
            packet(3) = (packet.Length And &HFF00) >> 8
            ' Reading msgSequence here advances the shared counter, so two requests built back to
            ' back carry consecutive numbers.
            packet(4) = msgSequence
            packet(5) = opcode
            packet(6) = offset
            packet(7) = 0
            packet(8) = 0
            Call fletcherEncodeByteArray(packet)
            myString = ""
            For Each chr2Convert As Byte In packet
                myString = myString & Chr(chr2Convert)
            Next

            configTool.sendToOrbPort(myString, thisRetries, thisDelay, True)
            ' The returned 0 is only a placeholder; callers that assign it, as identifyICPUnit
            ' does, receive 0 rather than the configuration value.
            Return CByte(0)
        End Get
        Set(ByVal value As Object)
            Dim packetSize As Byte
            Dim dataSize As Byte
            Dim packet() As Byte
            Dim myString As String = ""
            dataSize = 0
            ' The payload width comes from the unmanaged size of the boxed value, so passing
            ' CByte(0) gives 1 data byte and a 10-byte packet, while a UShort gives 2 and an
            ' 11-byte packet.
            dataSize = System.Runtime.InteropServices.Marshal.SizeOf(value)
            packetSize = dataSize + 9
            ReDim packet(0 To packetSize - 1)
            packet(0) = &H86
            ' Opcodes below 100 are written with header 0x87 and type 32, others with 0x86 and
            ' type 64; identifyICPUnit's opcode 100 therefore takes the second branch.
            If opcode < 100 Then
                packet(0) = &H87
                packet(1) = 32
            Else
                packet(0) = &H86
                packet(1) = 64
            End If
            packet(2) = packet.Length And &HFF
            packet(3) = (packet.Length And &HFF00) >> 8
            packet(4) = msgSequence
            packet(5) = opcode
            packet(6) = offset
            For loopCounter As Integer = 0 To dataSize - 1
                ' The value is written low byte first starting at byte 7; a UShort of &H1234 puts
                ' &H34 in byte 7 and &H12 in byte 8.
                packet((7) + loopCounter) = (value >> (loopCounter * 8)) And &HFF
            Next
            ' The two trailing bytes are zeroed before encoding because fletcherEncodeByteArray
            ' sums every byte of the array, including these two.
            packet(packetSize - 2) = 0
            packet(packetSize - 1) = 0
            Call fletcherEncodeByteArray(packet)
            myString = ""
            For Each chr2Convert As Byte In packet
                myString = myString & Chr(chr2Convert)
            Next

            configTool.sendToOrbPort(myString, thisRetries, thisDelay, True)
        End Set
    End Property
    ''' <summary>
    ''' Sends a 13-byte type 3 packet carrying a type code, a 32-bit value and a gateway id, then
    ''' returns 0 without waiting for any reply.
    ''' </summary>
    Public ReadOnly Property CommunicationsCommandOrbcomm(ByVal type_code As Byte, Optional ByVal genericValue As UInteger = 0, Optional ByVal gwy_id As Byte = 0, Optional ByVal thisRetries As Byte = 1, Optional ByVal thisDelay As Single = 1) As Object
        Get
            Dim packetSize As Byte
            Dim packet() As Byte
            Dim myString As String = ""
            packetSize = 13
            ReDim packet(0 To packetSize - 1)
            packet(0) = &H86
            packet(1) = 3
            packet(2) = packet.Length And &HFF
            packet(3) = (packet.Length And &HFF00) >> 8
            packet(4) = msgSequence
            packet(5) = type_code

            ' genericValue is split low byte first into bytes 6 to 9; &H01020304 becomes 04 03 02
            ' 01.
            For loopCounter As Byte = 0 To 3
                packet(6 + loopCounter) = (genericValue >> loopCounter * 8) And &HFF
            Next
            packet(10) = gwy_id
            packet(11) = 0
            packet(12) = 0
            Call fletcherEncodeByteArray(packet)
            myString = ""
            For Each chr2Convert As Byte In packet
                myString = myString & Chr(chr2Convert)
            Next

            configTool.sendToOrbPort(myString, thisRetries, thisDelay, True)
            Return CByte(0)
        End Get
    End Property


    ''' <summary>
    ''' Wraps bOrbValid so orbParse and identifyICPUnit share one flag.
    ''' </summary>
    Public Property bIsValidOrbResponse() As Boolean
        Get
            Return bOrbValid
        End Get
        Set(ByVal value As Boolean)
            bOrbValid = value
        End Set
    End Property
    ''' <summary>
    ''' Clears the flag, sends one write and two reads, and then names the hardware from the flag;
    ''' any reply that orbParse accepts while these sends run sets the flag too.
    ''' </summary>
    Public Sub identifyICPUnit()
        bIsValidOrbResponse = False
        ' A write with opcode 100 and offset 200 carrying a single zero byte, sent as a 10-byte
        ' type 64 packet.
        ConfigurationStellar(100, 200) = CByte(0)
        ' Both reads use opcode 200, so they go out as type 65 requests; myParam only ever
        ' receives the placeholder 0.
        Dim myParam As Integer = ConfigurationStellar(200, 0)

        myParam = ConfigurationStellar(200, 44)
        ' bIsValidOrbResponse is cleared before the requests, so only a response to them or this
        ' check sets gv to "ICP/ICP+".
        If configTool.bhOrbPort.bIsOrbTypeComms Then
            bIsValidOrbResponse = True
        End If
        If bIsValidOrbResponse Then
            gv = "ICP/ICP+"
        Else
            gv = ""
        End If
        ' The device record is updated even when gv is empty, so a failed identification clears
        ' any earlier hardware name.
        device.gv = gv
        device.hardwareName = gv
    End Sub


    ''' <summary>
    ''' Sends the bytes exactly as given, with no framing or checksum added, so the caller must pass
    ''' a complete packet with its check bytes already set.
    ''' </summary>
    Public Sub doTx(ByVal qq() As Byte)
        Dim thisByte As Byte
        Dim buf As String = ""

        For Each thisByte In qq
            buf = buf & Chr(thisByte)
        Next
        configTool.bhOrbPort.output(2, 1, True) = buf
    End Sub
    ''' <summary>
    ''' Does the same as doTx, writing the converted bytes to output(2, 1, True) on the orb port.
    ''' </summary>
    Public Sub doLnkTx(ByVal qq() As Byte)
        Dim thisByte As Byte
        Dim buf As String = ""

        For Each thisByte In qq
            buf = buf & Chr(thisByte)
        Next
        configTool.bhOrbPort.output(2, 1, True) = buf

    End Sub

    ''' <summary>
    ''' Fills the last two bytes so that fletcherDecode over the whole array returns 0. Those bytes
    ''' must be zero on entry, since the loop sums them too; for {1, 2, 0, 0} the sums are A = 3 and
    ''' B = 10, giving 249 and 4, and decoding {1, 2, 249, 4} yields 252 + 256 ending in a low byte
    ''' of 0.
    ''' </summary>
    Public Sub fletcherEncodeByteArray(ByRef byteArray As Byte())
        Dim checksumA As Integer = 0
        Dim checksumB As Integer = 0
        For Each myByte As Byte In byteArray
            checksumA = checksumA + myByte
            checksumB = checksumB + checksumA
        Next
        ' The And &HFF keeps only the low byte of sums that may be negative or large, which is all
        ' the byte needs.
        byteArray(byteArray.Length - 2) = (&HFF And (checksumA - checksumB))
        byteArray(byteArray.Length - 1) = (&HFF And (checksumB - (2 * checksumA)))
    End Sub
    ''' <summary>
    ''' Returns the two check characters for the first bufferLength characters instead of writing
    ''' them into the buffer; the buffer itself is left unchanged despite ByRef.
    ''' </summary>
    Public Function fletcherEncode(ByRef bufferStr As String, ByVal bufferLength As Long) As String
        Dim checksumA As Integer
        Dim checksumB As Integer
        Dim icpCheckBuffer As String
        Dim i As Integer
        checksumA = 0
        checksumB = 0
        icpCheckBuffer = ""
        For i = 0 To bufferLength - 1
            checksumA = checksumA + Asc(bufferStr(i))
            checksumB = checksumB + checksumA
        Next i
        icpCheckBuffer = Chr(&HFF And (checksumA - checksumB))
        icpCheckBuffer = icpCheckBuffer & Chr(&HFF And (checksumB - (2 * checksumA)))
        Return icpCheckBuffer
    End Function
    ''' <summary>
    ''' Runs the same two running sums over the whole string, check characters included, and returns
    ''' the low byte of their total; orbParse treats any nonzero result as a corrupt packet.
    ''' </summary>
    Public Function fletcherDecode(ByRef Buffer As String) As Long
        Dim i As Integer
        Dim BufL As Long
        BufL = Buffer.Length
        Dim myReturn As Long = &H0

        Dim colC As Integer = &H0
        Dim colD As Integer = &H0
        For i = 0 To BufL - 1
            colC = colC + CByte(Asc(Buffer(i)))
            colD = colD + colC
        Next
        Return &HFF And (colC + colD)  'returns a 0 if checksum is correct
    End Function

    ''' <summary>
    ''' Reads the characters as a little-endian number, so chars &amp;H34 and &amp;H12 give
    ''' &amp;H1234. The shift is done on the Integer from Asc, so only the first four characters
    ''' land in separate byte positions.
    ''' </summary>
    Private Function LittleEndian(ByVal s As String) As Long
        Dim i As Integer
        Dim Sum As Long
        Sum = 0
        For i = 0 To s.Length - 1
            Sum = Sum + (Asc((s(i))) << (i * 8))
        Next i
        LittleEndian = Sum
    End Function
    ''' <summary>
    ''' Returns 9 for a packet of 4 characters or fewer or an unknown type, 8 for an unknown header,
    ''' and 10 for a length mismatch or a bad checksum. Type 38 returns 38. Otherwise it returns the handler's result,
    ''' and an unlisted type returns 0.
    ''' </summary>
    Public Function orbParse(ByVal parsePacket As String) As Integer
        Dim bValid As Boolean = True
        ' Checking the length first keeps the header, type and length reads below from indexing
        ' past a short string.
        If parsePacket.Length <= 4 Then
            bValid = False
            If bDebugMode Then
                Console.WriteLine("Packet length too small")
            End If
            Return 9
        End If
        Dim qq() As Byte
        Dim testHeader As Byte = Asc(parsePacket(0))
        Dim testLength As Integer
        Dim testType As Byte = Asc(parsePacket(1))
        Dim i As Integer
        Dim myStr As String
        Dim pp() As Byte
        ' validOrbHeaders and validOrbPacketTypes are searched by value, so both must hold Byte
        ' elements for a match to be found.
        If Array.IndexOf(validOrbHeaders, testHeader) < 0 Then
            Me.bIsValidOrbResponse = False
            If bDebugMode Then
                Console.WriteLine("Not a valid header " & Hex(testHeader))
            End If
            Return 8
        End If
        If Array.IndexOf(validOrbPacketTypes, testType) < 0 Then
            If bDebugMode Then
                Console.WriteLine("Not a valid packet type " & Hex(testType))
            End If
            Me.bIsValidOrbResponse = False
            Return 9
        End If
        ' The flag is set here, before the length and checksum checks, so a packet that later
        ' fails those checks still leaves it True.
        bIsValidOrbResponse = True
        ReDim qq(0 To parsePacket.Length - 1)
        For i = 0 To parsePacket.Length - 1
            qq(i) = Asc((parsePacket(i)))
        Next
        ' The length field counts the whole packet; bytes &H0D and &H00 mean 13 characters, and
        ' any other string length is rejected.
        testLength = qq(2) + (CInt(qq(3)) << 8)
        If parsePacket.Length <> testLength Then
            Return 10
        End If
        ' Debug packets return 38 here before the checksum is checked and before the dispatch
        ' below.
        If testType = 38 Then
            myStr = ""
            myStr = "Debug packet ="
            For Each b As Byte In qq
                myStr = myStr & " " & Hex(b)
            Next
            Return 38
        End If
        ' A checksum mismatch is logged and the packet is not dispatched.
        If fletcherDecode(parsePacket) <> 0 Then
            bValid = False
            Dim myStr0 As String
            myStr0 = ""
            myStr0 = "Invalid Fletcher ="
            For Each b As Byte In qq
                myStr0 = myStr0 & " " & Hex(b)
            Next
            My.Application.Log.WriteEntry(Now.ToString("HH:mm:ss.0") & ": " & myStr0)
            If bDebugMode Then
                Console.WriteLine(myStr0)
            End If
            Return 10
        Else
            myStr = ""
            myStr = "Valid Fletcher ="
            For Each b As Byte In qq
                myStr = myStr & " " & Hex(b)
            Next
        End If

        ReDim pp(0 To parsePacket.Length - 1)
        For i = 0 To parsePacket.Length - 1
            pp(i) = Asc((parsePacket(i)))
        Next
        ' Every handler returns a Byte that widens to the Integer result; handlers that end
        ' without a Return give 0.
        Select Case testType
            Case 1  'ack packet
                Return parseACK(parsePacket)
            Case 2  'config command
                Return parseCONFIGCOMMAND(parsePacket)
            Case 3  'comms command
                Return parseCOMMSCOMMAND(parsePacket)
            Case 4  'system annouce
                Return parseSYSTEMANNOUNCEMENT(parsePacket)
            Case 5  'STATUS
                Return parseSTATUS(parsePacket)
            Case 6  'SCO
                Return parseSCO(parsePacket)
            Case 7  'SCODEFAULT
                Return parseSCODEFAULT(parsePacket)
            Case 8  'SCOREPORT
                Return parseSCOREPORT(parsePacket)
            Case 9  'SCODEFAULTREPORT
                Return parseSCODEFAULTREPORT(parsePacket)
            Case 10 'SCOGLOBAGRAM
                Return parseSCOGLOBALGRAM(parsePacket)
            Case 11 'SYSTEMRESPONSE
                Return parseSYSTEMRESPONSE(parsePacket)
            Case 12 'SCT
                Return parseSCT(parsePacket)
            Case 13   'SCTUSERCOMMAND
                Return parseSCTUSERCOMMAND(parsePacket)
            Case 14  'SCTGLOBAGRAM
                Return parseSCTGLOBALGRAM(parsePacket)
            Case 15  'POSCOMMAND
                Return parsePOSCOMMAND(parsePacket)
            Case 16  'POSSTATUS
                Return parsePOSSTATUS(parsePacket)
            Case 17 'SCOPOSREPORT
                Return parseSCOPOSREPORT(parsePacket)
            Case 18   'GETPARAMETER
                Return parseGETPARAMETER(parsePacket)
            Case 19  'SETPARAMETER
                Return parseSETPARAMETER(parsePacket)
            Case 20  'PARAMETERRESPONSE
                Return parsePARAMETERRESPONSE(parsePacket)
            Case 21 'SATSTATEVECTOR
                Return parseSATSTATEVECTOR(parsePacket)
            Case 22 'SATORBITALELEMENTS
                Return parseSATORBITALELEMENTS(parsePacket)
            Case 23 'SATPLANEORBITALELEMENTS
                Return parseSATPLANEORBITALELEMENTS(parsePacket)
            Case 32   'ORBSETCONFIGURATION
                Return parseORBSETCONFIGURATION(parsePacket)
            Case 64   'STSETCONFIGURATION
                Return parseSTSETCONFIGURATION(parsePacket)
            Case 45  'ORBSETVOLATILECONFIGURATION
                Return parseORBSETVOLATILECONFIGURATION(parsePacket)
            Case 77  'STSETVOLATILECONFIGURATION
                Return parseSTSETVOLATILECONFIGURATION(parsePacket)
            Case 33  'ORBGETCONFIGURATION
                Return parseORBGETCONFIGURATION(parsePacket)
            Case 65  'STGETCONFIGURATION
                Return parseSTGETCONFIGURATION(parsePacket)
            Case 34  'CONFIGRESPONSE
                Return parseCONFIGRESPONSE(parsePacket)
            Case 35   'SCOLIST
                Return parseSCOLIST(parsePacket)
            Case 41  'SCOMSGSUMMARY
                Return parseSCOMSGSUMMARY(parsePacket)
            Case 36  'SCTLIST
                Return parseSCTLIST(parsePacket)
            Case 40  'SCT_SUMMARY
                Return parseSCT_SUMMARY(parsePacket)
            Case 37  'MSGQUEUECOMMAND
                Return parseMSGQUEUECOMMAND(parsePacket)
            Case 38  'DEBUGTEXT
                Return parseDEBUGTEXT(parsePacket)
            ' An unlisted type is logged both in hex and in decimal, and the function then falls
            ' through and returns 0.
            Case Else
                Dim logMsg As String = ""
                logMsg = "Packet type not in parse Case Stmt is " & Hex(testType) & vbCrLf & testType
                If bDebugMode Then
                    Console.WriteLine(logMsg)
                End If
                My.Application.Log.WriteEntry(logMsg)
        End Select

    End Function

    ''' <summary>
    ''' Reads the status from byte 4, where LinkLevelPacket places it, and returns codes 0 to 7
    ''' unchanged.
    ''' </summary>
    Public Function parseACK(ByVal pkt As String) As Byte
        Dim statusCode As Byte
        statusCode = Asc((pkt(4)))
        If (statusCode > 0) Then
            If bDebugMode Then
                Console.WriteLine("ACK STATUS CODE " & statusCode)
            End If
        End If
        Select Case statusCode
            Case 0 'ACK
                Return 0
            Case 1 'LOL
                Return 1
            Case 2 'RSN
                Return 2
            Case 3 'lc
                Return 3
            Case 4
                Return 4
            Case 5
                Return 5
            Case 6
                Return 6
            Case 7
                Return 7
            ' Any other code is logged with the packet as decimal byte values and 0 is returned,
            ' so callers cannot tell it apart from a plain ACK.
            Case Else
                Dim s As String = ""
                For Each pktChar As Char In pkt
                    s = s & Asc(pktChar) & " "
                Next
                Dim myStr As String
                myStr = Now.ToString("HH:mm:ss.0") & ": " & "parseACK statusCode " & statusCode & " Packet=[[" & s & "]]"
                If bDebugMode Then
                    Console.WriteLine(myStr)
                End If
                My.Application.Log.WriteEntry(myStr)
        End Select

    End Function
    Public Function parseCONFIGCOMMAND(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseCONFIGCOMMAND")
        End If

    End Function
    Public Function parseCOMMSCOMMAND(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseCOMMSCOMMAND")
        End If

    End Function
    Public Function parseSYSTEMANNOUNCEMENT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSYSTEMANNOUNCEMENT")
        End If

    End Function
    ''' <summary>
    ''' Copies the packet into bytes and fills icpOrbStatus: fixed fields at bytes 5 to 9, then one
    ''' id and priority pair per gateway, then the queue, time and satellite counters at offsets
    ''' shifted by twice the gateway count.
    ''' </summary>
    Public Function parseSTATUS(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSTATUS")
        End If

        Dim pktLength As Integer = Asc((pkt(2))) + (Asc((pkt(3))) << 8)
        Dim gps_present As Integer
        ' The copy holds pktLength - 1 bytes, so the highest index read below, 19 + 2N, requires
        ' pktLength of at least 21 + 2N; with N = 2 gateways that is 25.
        Dim b As System.Array = Array.CreateInstance(GetType(Byte), pktLength - 1)
        Dim index As Integer
        For index = 0 To b.Length - 1
            b(index) = Asc((pkt(index)))
        Next index
        With icpOrbStatus
            .sc_state = b(5)
            .sc_diag_code = b(6)
            .active_mha_msg_ref = b(7)
            .sat_in_view = b(8)
            .gwy_quan = b(9)
            ' With a gateway count of zero these become empty arrays and the loop does not run; a
            ' fresh pair of arrays replaces the old ones on each packet.
            Dim thisGatewayId(0 To .gwy_quan - 1) As Byte
            Dim thisGatewayPriority(0 To .gwy_quan - 1) As Byte
            For loopCntr As Integer = 0 To .gwy_quan - 1
                thisGatewayId(loopCntr) = b(10 + (loopCntr * 2))
                thisGatewayPriority(loopCntr) = b(11 + (loopCntr * 2))
            Next
            .gw_ids = thisGatewayId
            .gw_priorities = thisGatewayPriority
            gps_present = .gwy_quan
            ' gps_present holds the gateway count here; with 2 gateways the queued outbound count
            ' is read from byte 14 and the check error count from byte 23.
            .queued_ob_msgs = b(10 + (2 * gps_present))
            .queued_ib_msgs = b(11 + (2 * gps_present))
            ' week_bytes is two bytes low first and time_bytes three; bytes &H05 &H08 give 2053,
            ' and &H10 &H27 &H00 give 10000.
            .week_bytes = b(12 + (2 * gps_present)) + (b(13 + (2 * gps_present)) * 256)
            .time_bytes = b(14 + (2 * gps_present)) + b(15 + (2 * gps_present)) * 256 + (b(16 + (2 * gps_present)) * 256 * 256)
            .total_sats = b(17 + (2 * gps_present))
            .stored_sats = b(18 + (2 * gps_present))
            .check_errs = b(19 + (2 * gps_present))
        End With
        Return 0
    End Function
    Public Function parseSCO(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCO")
        End If

    End Function
    Public Function parseSCODEFAULT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCODEFAULT")
        End If

    End Function
    Public Function parseSCOREPORT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCOREPORT")
        End If

    End Function
    Public Function parseSCODEFAULTREPORT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCODEFAULTREPORT")
        End If

    End Function
    Public Function parseSCOGLOBALGRAM(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCOGLOBALGRAM")
        End If
    End Function
    Public Function parseSYSTEMRESPONSE(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSYSTEMRESPONSE")
        End If
    End Function
    Public Function parseSCT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCT")
        End If

    End Function
    Public Function parseSCTUSERCOMMAND(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCTUSERCOMMAND")
        End If

    End Function
    Public Function parseSCTGLOBALGRAM(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCTGLOBALGRAM")
        End If

    End Function
    Public Function parsePOSCOMMAND(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parsePOSCOMMAND")
        End If

    End Function
    Public Function parsePOSSTATUS(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parsePOSSTATUS")
        End If

    End Function
    Public Function parseSCOPOSREPORT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCOPOSREPORT")
        End If

    End Function
    Public Function parseGETPARAMETER(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseGETPARAMETER")
        End If

    End Function
    Public Function parseSETPARAMETER(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSETPARAMETER")
        End If

    End Function
    Public Function parsePARAMETERRESPONSE(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parsePARAMETERRESPONSE")
        End If

    End Function
    Public Function parseSATSTATEVECTOR(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSATSTATEVECTOR")
        End If

    End Function
    Public Function parseSATORBITALELEMENTS(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSATORBITALELEMENTS")
        End If

    End Function
    Public Function parseSATPLANEORBITALELEMENTS(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSATPLANEORBITALELEMENTS")
        End If

    End Function
    Public Function parseORBSETCONFIGURATION(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseORBSETCONFIGURATION")
        End If

    End Function
    Public Function parseSTSETCONFIGURATION(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSTSETCONFIGURATION")
        End If

    End Function
    Public Function parseORBSETVOLATILECONFIGURATION(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseORBSETVOLATILECONFIGURATION")
        End If

    End Function
    Public Function parseSTSETVOLATILECONFIGURATION(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSTSETVOLATILECONFIGURATION")
        End If

    End Function
    Public Function parseORBGETCONFIGURATION(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseORBGETCONFIGURATION")
        End If

    End Function
    Public Function parseSTGETCONFIGURATION(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSTGETCONFIGURATION")
        End If

    End Function
    ''' <summary>
    ''' Decodes one configuration value from a response and stores it in device.icp's command
    ''' matrix; the header carries opcode in byte 5, offset in byte 6, data type in byte 7 and
    ''' status in byte 8.
    ''' </summary>
    Public Function parseCONFIGRESPONSE(ByVal pkt As String) As Byte
        Dim myParam As Object
        Dim myString As String = ""
        Dim pktLength As Integer
        Dim thisOpcode As Byte 'configuration type
        Dim thisDataType As eDataTypes
        Dim thisOffset As Byte 'specific configuration number
        'Get configuration response header
        myParam = Nothing
        pktLength = Asc((pkt(2))) + (Asc((pkt(3))) << 8)
        thisOpcode = Asc((pkt(5)))
        thisOffset = Asc((pkt(6)))
        thisDataType = Asc((pkt(7)))

        ' Only status 0 is decoded; any other status stores nothing and the function returns 0.
        Select Case Asc((pkt(8)))
            Case 0
                ' Data runs from byte 9 to just before the two check bytes, so a 13-byte packet
                ' holds 2 data bytes at indices 9 and 10.
                Dim b As System.Array = Array.CreateInstance(GetType(Byte), pktLength - (9 + 2))
                For i As Integer = 0 To b.Length - 1
                    b(i) = Asc((pkt(9 + i)))
                Next
                Select Case thisDataType
                    Case eDataTypes.none
                        myParam = Nothing
                    Case eDataTypes.[char]
                        ' this is a short, check length
                        If b.Length <> 1 Then
                            myString = "Opcode/Offset " & thisOpcode & "," & thisOffset & " variable lenght not 1 for char specified: "
                            For Each myByte As Byte In b
                                myString = myString & " 0x" & Hex(myByte).PadLeft(2, "0"c)
                            Next
                            If bDebugMode Then
                                Console.WriteLine(myString)
                            End If
                            My.Application.Log.WriteEntry(myString)

                        End If
                        ' The bytes are assembled low byte first by walking backwards; a length
                        ' mismatch is only logged, and decoding continues with whatever bytes
                        ' arrived.
                        myParam = 0
                        For i As Integer = b.Length - 1 To 0 Step -1
                            myParam = myParam * &H100 + b(i)
                        Next i
                        ' The same backwards walk serves char, short and long, so {&H34, &H12}
                        ' gives 4660 before the conversion to the declared type.
                        myParam = CByte(myParam)
                    Case eDataTypes.int16
                        ' this is a short, check length
                        If b.Length <> 2 Then
                            myString = "Opcode/Offset " & thisOpcode & "," & thisOffset & " returned variable not 2 for short specified: "
                            For Each myByte As Byte In b
                                myString = myString & " 0x" & Hex(myByte).PadLeft(2, "0"c)
                            Next
                            If bDebugMode Then
                                Console.WriteLine(myString)
                            End If
                            My.Application.Log.WriteEntry(myString)
                        End If
                        myParam = 0
                        For i As Integer = b.Length - 1 To 0 Step -1
                            myParam = myParam * &H100 + b(i)
                        Next i
                        myParam = CUShort(myParam)
                    Case eDataTypes.longInt
                        ' this is a long, check length
                        If b.Length <> 4 Then
                            myString = "Opcode/Offset " & thisOpcode & "," & thisOffset & " returned variable not 4 for Long specified: "
                            For Each myByte As Byte In b
                                myString = myString & " 0x" & Hex(myByte).PadLeft(2, "0"c)
                            Next
                            If bDebugMode Then
                                Console.WriteLine(myString)
                            End If
                            My.Application.Log.WriteEntry(myString)
                        End If
                        myParam = 0
                        For i As Integer = b.Length - 1 To 0 Step -1
                            myParam = myParam * &H100 + b(i)
                        Next i
                        myParam = CULng(myParam)
                    Case eDataTypes.[single]
                        ' this is a float, check length
                        If b.Length <> 4 Then
                            myString = "Opcode/Offset " & thisOpcode & "," & thisOffset & " returned variable not 8 for Float specified: "
                            For Each myByte As Byte In b
                                myString = myString & " 0x" & Hex(myByte).PadLeft(2, "0"c)
                            Next
                            If bDebugMode Then
                                Console.WriteLine(myString)
                            End If
                            My.Application.Log.WriteEntry(myString)
                        End If
                        myParam = 0
                        Dim temp(0 To b.Length - 1) As Byte
                        For i As Integer = b.Length - 1 To 0 Step -1
                            myParam = myParam * &H100 + b(i)
                        Next i
                        For i As Integer = 0 To b.Length - 1
                            temp(b.Length - 1 - i) = CByte(b(i))
                        Next i
                        ' BitConverter reads the four bytes in the machine's byte order, not
                        ' through the backwards walk above.
                        myParam = BitConverter.ToSingle(b, 0)


                    Case eDataTypes.charString
                        myString = ""
                        For Each myChar As Byte In b
                            If myChar <> &HFF Then
                                myString = myString & Chr(myChar)
                            Else
                                myString = myString & " "
                            End If
                        Next
                        '  Alphanumeric string
                        myParam = myString.Trim(Chr(13)).Trim(Chr(13)).Trim(Chr(0)).Trim
                    Case eDataTypes.longString
                        'Long Alphanumeric String(= LAS)
                        myParam = b
                    Case Else
                        myString = "Opcode/Offset " & thisOpcode & "," & thisOffset & " returned invalid data type " & thisDataType & " with data: "
                        For Each myByte As Byte In b
                            myString = myString & " 0x" & Hex(myByte).PadLeft(2, "0"c)
                        Next
                        If bDebugMode Then
                            Console.WriteLine(myString)
                        End If
                        My.Application.Log.WriteEntry(myString)
                        myParam = b
                End Select
                ' The value is written through device.icp rather than Me, with 0 as the last
                ' argument.
                device.icp.icpCommands.saveParameterValueByOpcodeoffset(thisOpcode, thisOffset, myParam, 0)
        End Select
        Return Nothing
    End Function
    Public Function parseSCOLIST(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCOLIST")
        End If

    End Function
    Public Function parseSCOMSGSUMMARY(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCOMSGSUMMARY")
        End If

    End Function
    Public Function parseSCTLIST(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCTLIST")
        End If

    End Function
    Public Function parseSCT_SUMMARY(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseSCT_SUMMARY")
        End If

    End Function
    Public Function parseMSGQUEUECOMMAND(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseMSGQUEUECOMMAND")
        End If

    End Function
    ''' <summary>
    ''' Logs the text between the 5-byte header and the two check bytes to the device's debug log
    ''' file.
    ''' </summary>
    Public Function parseDEBUGTEXT(ByVal pkt As String) As Byte
        If bDebugMode Then
            Console.WriteLine("parseDEBUGTEXT")
        End If
        Dim pktLength As Integer = Asc((pkt(2))) + (Asc((pkt(3))) << 8)
        Dim b As System.Array = Array.CreateInstance(GetType(Byte), pktLength - 5 - 2)
        Dim index As Integer
        Dim myText As String = ""
        For index = 0 To b.Length - 1
            b(index) = Asc((pkt(5 + index)))
        Next index
        ' The text is cut using the actual string length, not the length field, so it matches the
        ' bytes copied above only when the two agree.
        myText = pkt.Substring(5, pkt.Length - 5 - 2)
        If bDebugMode Then
            Console.WriteLine(myText)
        End If
        ' The text goes to the file whether or not debug mode is on; only the console copy depends
        ' on bDebugMode.
        Call saved.WriteDebugLogFile(device.DebugLogName, myText)
    End Function


End Class
