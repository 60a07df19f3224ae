Option Compare Text
Imports System.IO
''' <summary>
''' Holds what the tool knows about one connected unit: its identity, command lists, channel tables
''' and the settings parsed from its replies. Assigning hardwareName classifies the unit and,
''' through set_unit_and_radio and the unitType setter, rebuilds CommandList and ReadCommandList.
''' GetData sends one command through doTxRx and parses the reply into fields. Several members read
''' globals.device instead of Me, so classification and version checks mix this instance's fields
''' with those of the global device whenever the two differ.
''' </summary>
Public Class bhUnit
    ''' <summary>
    ''' Pairs a code with its description; the commsType field holds one value of this structure.
    ''' </summary>
    Public Structure bhCommsType
        Dim code As String
        Dim Description As String
    End Structure
    ''' <summary>
    ''' Keyed by Integer battery type codes 0 to 4 with display text, filled in New; the initial
    ''' capacity of 7 is above the five entries added.
    ''' </summary>
    Public batteryTypes As New Hashtable(7) 'Collection of battery description
    ''' <summary>
    ''' Destination keys are kept as strings, so leading zeros or a leading plus sign survive
    ''' exactly as written; each key maps to a display label.
    ''' </summary>
    Public simDestinations As New Dictionary(Of String, String)() 'AER389 destination
    ''' <summary>
    ''' Keyed by minutes, as the labels show: 60 maps to " 1 Hour" and 1440 to "24 Hours".
    ''' Single-digit hour labels carry a leading space, which gives them the width of "12 Hours".
    ''' </summary>
    Public transmitIntervals As New Hashtable() 'Collection of transmit interval descriptions
    ''' <summary>
    ''' Declared without a type, so this is an Object array of unit type strings. It includes most
    ''' Case labels of the unitType setter, but not the "RM20xx" and "RM30xx" values that the
    ''' hardwareName setter can assign.
    ''' </summary>
    Public unitTypes() = {"AMR6", "APM4", "2AM", "4AM", "4AMCP", "VW", "SDT16", "SDT8MOD", _
            "SDT", "SDT8", "RM1010", "RM1020", "RM1040", "RM1041", "RM1042", "RM1043", _
            "RM2010", "RM2012", "RM2020", "RM2040", "RM3010", "RM3011", "RM3012", "RM3020", _
            "RM3040", "RSSI", "RM4010", "RM4011", "RM4012", "RM4013", "RM4014", "RM4020", "ICP+"}
    Public commsProtocols() = {"RS232", "USBXPRESS", "ORBCOMM"}
    ''' <summary>
    ''' Filled in New with integer unit codes. Every value listed is a code the hardwareName setter
    ''' assigns to BHUnitCode. Codes 1, 3, 4, 6, 7, 8, 9, 12 and 15, which that setter also assigns,
    ''' are not in the list.
    ''' </summary>
    Public supportedUnitTypes As New System.Collections.Generic.List(Of Integer)
    ''' <summary>
    ''' Baud rates offered for the serial link, in this listed order rather than sorted.
    ''' </summary>
    Public baudRates() As Integer = {9600, 115200, 4800}

    Public commsType As bhCommsType
    ''' <summary>
    ''' Fills only the lookup tables. Identity fields keep their "n/a" or zero defaults until
    ''' hardwareName is assigned, CommandList starts empty, and ReadCommandList stays Nothing until
    ''' a non-ICP unitType is set.
    ''' </summary>
    Sub New()
        ' List is a local alias of the supportedUnitTypes field, so every Add below goes into the
        ' field's list.
        Dim List = supportedUnitTypes
        List.Add(14) 'AMR6SAT
        List.Add(18) 'AMR6ORB
        List.Add(19) 'AMR6GSM
        List.Add(11)
        List.Add(16)
        List.Add(21)
        List.Add(22)
        List.Add(23)
        List.Add(24)
        List.Add(20)
        List.Add(25)
        List.Add(26)
        List.Add(36)
        List.Add(37)
        List.Add(38)
        List.Add(39)
        List.Add(40)
        List.Add(41)
        List.Add(42)
        List.Add(43)
        List.Add(44)
        List.Add(45)
        List.Add(46)
        List.Add(47)
        List.Add(48)
        List.Add(49)
        List.Add(50)
        List.Add(51)
        List.Add(52)
        List.Add(53)
        List.Add(54)
        List.Add(55)
        List.Add(56)
        List.Add(57)
        ' Clearing the alias drops only the local reference; supportedUnitTypes keeps its list and
        ' all the codes added above.
        List = Nothing

        ' Each Add throws if its key is already present, so every key here must be unique.
        With simDestinations
            .Add("41080115", "United States")
            .Add("720015", "Canada")
            .Add("0317", "M2MSecureLink (US)")
            .Add("+18142220749", "Intercarrier")
        End With

        With batteryTypes
            .Add(0, "Type not set")
            .Add(1, "Lead-Acid")
            .Add(2, "Lithium")
            .Add(3, "AC/DC power supply")
            .Add(4, "Unknown")
        End With

        ' Keys run from 0 ("None") to 43200 minutes, which is 30 days (43200 / 1440). 10080 is 7
        ' days, and 40320 is 28 days, labelled "4 Weeks".
        With transmitIntervals
            .Add(0, "None")
            .Add(60, " 1 Hour")
            .Add(120, " 2 Hours")
            .Add(240, " 4 Hours")
            .Add(360, " 6 Hours")
            .Add(480, " 8 Hours")
            .Add(720, "12 Hours")
            .Add(1440, "24 Hours")
            .Add(2880, "2 Days")
            .Add(10080, "7 Days")
            .Add(20160, "14 Days")
            .Add(40320, "4 Weeks")
            .Add(43200, "30 Days")
        End With
    End Sub

    ''' <summary>
    ''' radio supplies radioType, which the unitType setter and GetData branch on, and radioESN or
    ''' radioISN, which LogFileName uses to name the file. modbus and apm extend the command lists
    ''' for their unit families.
    ''' </summary>
    Friend radio As New bhRadio
    Friend modbus As New modbusUnit
    Friend apm As New apmUnit
    ''' <summary>
    ''' icp serves ICP+ units. The unitType setter and LogFileName reach it through globals.device
    ''' or Me depending on the call site.
    ''' </summary>
    Public icp As New bhUnitICP(Nothing)
    Public AllDataRead As Boolean = False
    Public BatteryInstallDate As Date
    ''' <summary>
    ''' Backing field for batteryType; its initial 0 is the key labelled "Type not set" in
    ''' batteryTypes.
    ''' </summary>
    Dim _BatteryType As Byte = 0
    ''' <summary>
    ''' Text taken from the third token of the bi reply with any V removed, e.g. "12.6V" becomes
    ''' "12.6". It stays "n/a" until a bi reply with three tokens arrives.
    ''' </summary>
    Public BatteryVolts As String = "n/a"
    ''' <summary>
    ''' 0 until the hardwareName setter assigns a code. The unitType setter, the cc case of GetData,
    ''' LogFileName and get_debounce_resolution all branch on it, so it must be set before unitType
    ''' is assigned.
    ''' </summary>
    Public BHUnitCode As Integer = 0

    ''' <summary>
    ''' Set True by the unitType setter for AMR-family types on GSM, ORB or SAT radios, and False
    ''' for the 16-channel modbus types; all other types leave its earlier value in place.
    ''' </summary>
    Public hasCaptureTime As Boolean
    'internal depreciated
    Public CaptureTime As DateTime = New DateTime
    'internal readonly for calculations
    Dim _amrChannelCount As Integer
    ''' <summary>
    ''' Replaced by a fresh list each time a non-ICP unitType is assigned. saveAMRAccumulator
    ''' searches it for entries whose code contains "ac", "sa" or "ga" to build and reread
    ''' accumulator commands.
    ''' </summary>
    Public CommandList As New System.Collections.Generic.List(Of bhCommand)
    ''' <summary>
    ''' Nothing until the first non-ICP unitType is assigned. readAMRChannel and readAPMChannels
    ''' loop over it, and For Each over Nothing throws.
    ''' </summary>
    Public ReadCommandList As System.Collections.Generic.List(Of bhCommand)
    ''' <summary>
    ''' Second part of the gv reply, e.g. "V1.18". get_version_number_times_100 parses it.
    ''' </summary>
    Public firmwareVersion As String = "n/a"
    ''' <summary>
    ''' Raw text of the last gv or pc reply after the echo is removed. For APM4AM units on SAT, the
    ''' unitType setter reads the version number that follows its "V".
    ''' </summary>
    Public gv As String = ""
    ''' <summary>
    ''' Backing field for hardwareName; it keeps whatever text was assigned, even when no
    ''' classification branch matched it.
    ''' </summary>
    Dim _HardwareName As String = "n/a"
    Public serialNumber As String = "n/a"
    ''' <summary>
    ''' Display name, normally "&lt;unit&gt;-&lt;radio&gt;". RM types show only the type, e.g.
    ''' "RM1010".
    ''' </summary>
    Public unitNameDisplayed As String = "n/a"
    Dim _UnitType As String = "n/a"
    ''' <summary>
    ''' Filled from the fourth token of the rt reply through Val, e.g. "60", which is the
    ''' transmitIntervals key for " 1 Hour".
    ''' </summary>
    Public reportInterval As String = "n/a"
    Public reportTime As Date = New DateTime
    Public ReportTimeMINDelay As Boolean = False
    Public SerialPort As String
    ''' <summary>
    ''' Time read from the unit by the st command, as its comment says. The date part comes from
    ''' Date.TryParse, which supplies the current date when the reply holds only a time.
    ''' </summary>
    Public SetTime As DateTime = New DateTime 'time read from unit
    ''' <summary>
    ''' Byte parsed from the vm reply. verboseOff sets it to 0 only after the unit answers OK.
    ''' </summary>
    Public VerboseMode As Byte = 0

    ''' <summary>
    ''' Assigning a unit type rebuilds the command lists the rest of the class sends. It reads
    ''' radio.radioType and BHUnitCode, so both must hold their final values first;
    ''' set_unit_and_radio and the hardwareName setter keep that order.
    ''' </summary>
    Public Property unitType As String
        Get
            Return _UnitType
        End Get
        Set(ByVal value As String)
            ' The backing field is stored first, so the .unitType reads and the has_/does_ helpers
            ' further down already see the new value.
            _UnitType = value
            ' String.Contains is case-sensitive, unlike = under Option Compare Text. This branch
            ' acts on globals.device.icp, not Me.icp, and leaves CommandList and ReadCommandList
            ' as they were.
            If value.Contains("ICP") Then
                globals.device.icp.icpCommands.generateCommands()
                globals.device.icp.setupChannels()
            Else
                ' New lists each time, so assigning the same type twice does not duplicate
                ' commands. CommandList then starts with the six base commands in this order,
                ' while ReadCommandList starts empty.
                CommandList = New System.Collections.Generic.List(Of bhCommand)
                ReadCommandList = New System.Collections.Generic.List(Of bhCommand)
                'clear all the old commands
                With Me
                    .CommandList.Add(New bhCommand("gv", "", ""))
                    .CommandList.Add(New bhCommand("cs", "", ""))
                    .CommandList.Add(New bhCommand("vm", "", ""))
                    .CommandList.Add(New bhCommand("bi", "", ""))
                    .CommandList.Add(New bhCommand("st", "", ""))
                    .CommandList.Add(New bhCommand("rt", "", ""))

                End With


                ' Select Case follows Option Compare Text, so matching is case-insensitive. Types
                ' with no Case here, such as "2AM", "VW", "APM4", "SDT", "RSSI", "RM20xx" or
                ' "RM30xx", reach Case Else and keep only the six base commands.
                Select Case value

                    ' Sixteen-channel modbus types. GSM adds "pr 60" and SAT adds "uo"; ORB and
                    ' AER radios get nothing extra here.
                    Case "SDT16",
                         "RM3010",
                         "RM3011",
                         "RM3012",
                         "RM3020",
                         "RM3040"


                        With Me
                            .modbus.ChannelCount = 16
                            .modbus.setupCommands(False, value)
                            ' radio here is Me.radio, so its radioType must already match the unit
                            ' being configured.
                            If (radio.radioType = "GSM") Then .CommandList.Add(New bhCommand("pr 60", "", ""))
                            If (radio.radioType = "SAT") Then .CommandList.Add(New bhCommand("uo", "", ""))

                            ' Only RM3012 gets MV in this group. GetData parses its MV reply in
                            ' the "dc:… bat:… 12v:…" form, which applies to this type alone.
                            If value = "RM3012" Then .CommandList.Add(New bhCommand("MV", "", ""))
                            .hasCaptureTime = False
                        End With
                    ' SDT8MOD and SDT8 differ here only in the first argument passed to
                    ' setupCommands.
                    Case "SDT8MOD"
                        With Me
                            .modbus.ChannelCount = 8
                            .modbus.setupCommands(True, value)
                        End With
                    Case "SDT8"
                        With Me
                            .modbus.ChannelCount = 8
                            .modbus.setupCommands(False, value)
                        End With
                    ' AMR family: one metered channel, with radio-specific capture, accumulator
                    ' and read commands.
                    Case "AMR6",
                         "RM1010",
                         "RM1020",
                         "RM1040",
                         "RM1041",
                         "RM1042",
                         "RM1043"
                        With Me
                            ' Any positive count makes AMRChannels a one-element array. This must
                            ' come before the commands are used, because the ac, sa, ga and gi
                            ' cases of GetData write AMRChannels(0) without creating it.
                            .AMRchannelCount = 1

                            ' GSM uses bare codes, while ORB and SAT use the forms ending in " 1".
                            ' doTxRx strips a whole echoed "ct 1" or "sa 1" but only "ac " from
                            ' "ac 1", so an echo "ac 1 10 3" reaches GetData as "1 10 3". That is
                            ' the three-token AMR form the ac case reads from its second token
                            ' onward.
                            If radio.radioType = "GSM" Then
                                .hasCaptureTime = True
                                .CommandList.Add(New bhCommand("ct", "", ""))
                                .CommandList.Add(New bhCommand("pr 60", "", ""))
                                .CommandList.Add(New bhCommand("ac", "", ""))
                                ' Only ac, ga and gi are copied into ReadCommandList; ct, pr and
                                ' sa stay in CommandList, so a channel read does not resend
                                ' capture time or the set-accumulator command.
                                .ReadCommandList.Add(New bhCommand("ac", "", ""))
                                .CommandList.Add(New bhCommand("sa", "", ""))

                            ElseIf (radio.radioType = "ORB") Then
                                .hasCaptureTime = True
                                .CommandList.Add(New bhCommand("ct 1", "", ""))
                                .CommandList.Add(New bhCommand("ac 1", "", ""))
                                .ReadCommandList.Add(New bhCommand("ac 1", "", ""))
                                .CommandList.Add(New bhCommand("sa 1", "", ""))
                            ElseIf radio.radioType = "SAT" Then
                                .hasCaptureTime = True
                                ' Only AMR6 gets uo here. The RM10xx types, even the ones the
                                ' hardwareName setter puts on SAT, do not.
                                If value = "AMR6" Then .CommandList.Add(New bhCommand("uo", "", ""))
                                .CommandList.Add(New bhCommand("ct 1", "", ""))
                                .CommandList.Add(New bhCommand("ac 1", "", ""))
                                .ReadCommandList.Add(New bhCommand("ac 1", "", ""))
                                .CommandList.Add(New bhCommand("sa 1", "", ""))

                            End If
                            ' ga and gi are added for every radio, including AER, where no
                            ' radio-specific command was added above.
                            .CommandList.Add(New bhCommand("ga", "", ""))
                            .ReadCommandList.Add(New bhCommand("ga", "", ""))

                            .CommandList.Add(New bhCommand("gi", "", ""))
                            .ReadCommandList.Add(New bhCommand("gi", "", ""))
                        End With

                    ' APM-family types: four inputs plus accumulator channels, with extra RM401x
                    ' commands decided by the has_/does_ helpers.
                    Case "4AM",
                         "4AMCP",
                         "RM2010",
                         "RM2020",
                         "RM2040",
                         "RM2012",
                         "RM4010",
                         "RM4011",
                         "RM4012",
                         "RM4013",
                         "RM4014",
                         "RM4020"

                        With Me
                            ' And binds tighter than Or, so the radio test qualifies only the 4AM
                            ' term. Any type containing RM40, RM2010, RM2020 or RM2012 sets bRMD
                            ' whatever its radio, and a 4AM type sets it only off GSM.
                            Dim bRMD As Boolean = .unitType.Contains("RM40") Or .unitType.Contains("RM2010") Or .unitType.Contains("RM2020") Or .unitType.Contains("RM2012") Or .unitType.Contains("4AM") And .radio.radioType <> "GSM"
                            ' The same precedence applies here: the ORB-or-SAT test limits only
                            ' the 4AM term.
                            Dim bRmRead As Boolean = .unitType.Contains("RM40") Or .unitType.Contains("RM2010") Or .unitType.Contains("RM2020") Or .unitType.Contains("RM2012") Or .unitType.Contains("4AM") And (.radio.radioType = "ORB" Or .radio.radioType = "SAT")

                            ' False only for codes 23, 24 and 46, which the hardwareName setter
                            ' gives to APM4AM GSM, APM4AM GSM2 and RM2040. It relies on BHUnitCode
                            ' having been set before unitType.
                            Dim bRM4010 As Boolean = Not (BHUnitCode = 23 Or BHUnitCode = 24 Or BHUnitCode = 46)

                            ' Again only the 4AM term is tied to the radio, here to ORB; RM2010 is
                            ' not among the types tested.
                            Dim bRM4010motion As Boolean = .unitType.Contains("RM40") Or .unitType.Contains("RM2020") Or .unitType.Contains("RM2012") Or .unitType.Contains("4AM") And .radio.radioType = "ORB"

                            ' Same three codes as above; of these, 23 and 46 are marked analog and
                            ' 24 is not.
                            Dim GSM_AER As Boolean = ((.BHUnitCode = 23) Or (.BHUnitCode = 24) Or (.BHUnitCode = 46))
                            Dim GSM_AER_is_analog As Boolean = ((.BHUnitCode = 23) Or (.BHUnitCode = 46))

                            ' CommandList is extended by the APM object using the flags computed
                            ' above; setupAPMReadchannels then receives both lists.
                            apm.setupAPMchannels(.CommandList, 4, 2, bRMD, bRmRead, bRM4010, bRM4010motion, GSM_AER, GSM_AER_is_analog)
                            apm.setupAPMReadchannels(.ReadCommandList, .CommandList)

                            ' Two accumulators. The ac case of GetData maps reported channel 5 to
                            ' index 0 and channel 6 to index 1, and the a2 case writes index 1.
                            .APMaccumulators = {New APMaccumulator(), New APMaccumulator()}
                            'Do Not modify .APMChannels to fit GSM AER unit channels
                            .APMChannels = {New APMChannel, New APMChannel, New APMChannel, New APMChannel, New APMChannel, New APMChannel}
                            ' For these codes, channels 5 and 6 (indices 4 and 5) are flagged as
                            ' accumulators. The codes are the three GSM AER codes plus those the
                            ' hardwareName setter gives to RM4010, RM4011, RM4012, RM4013 and
                            ' RM4014.
                            If .BHUnitCode = 23 Or BHUnitCode = 24 Or BHUnitCode = 46 Or BHUnitCode = 37 Or BHUnitCode = 54 _
                                Or BHUnitCode = 44 Or BHUnitCode = 55 Or BHUnitCode = 56 Then
                                .APMChannels(4).bIsAccumulator = True
                                .APMChannels(5).bIsAccumulator = True
                            End If

                            ' For APM4AM on SAT the version comes from the raw gv text; otherwise,
                            ' or when that text yields nothing, it falls back to firmwareVersion.
                            Dim iVersionNumber As Decimal = 0
                            If globals.device.hardwareName.Contains("APM4AM") And globals.device.radio.radioType = "SAT" Then
                                Dim dTest As Double = 0
                                Dim iVidx As Integer
                                ' In GetData's gv case, gv is assigned before hardwareName, so it
                                ' already holds the new reply while firmwareVersion still holds
                                ' the previous one. Example: "APM4AM-SAT V1.18" gives "1.18". With
                                ' no uppercase V, IndexOf returns -1, Substring(0) returns the
                                ' whole text, TryParse fails and the value stays 0.
                                iVidx = globals.device.gv.IndexOf("V")
                                'check Iridium FW version number, call the "uo" command.
                                If Double.TryParse(device.gv.Substring(iVidx + 1), dTest) Then
                                    iVersionNumber = Double.Parse(device.gv.Substring(iVidx + 1))
                                End If
                            End If
                            ' Example: firmwareVersion "V1.17" gives 117 from
                            ' get_version_number_times_100, which version_number turns into 1.17.
                            If iVersionNumber = 0 Then iVersionNumber = version_number()

                            ' Adds uo for hardware names containing RM401, RM3011 or RM3012, for
                            ' the exact name "SDT16-SAT", for RM2012 and RM2010 types, and for
                            ' AMR6 on SAT at version 1.17 or later. The uo case of GetData repeats
                            ' a similar test before reading.
                            If (globals.device.hardwareName.Contains("RM401") Or globals.device.hardwareName = "SDT16-SAT") Or
                                globals.device.hardwareName.Contains("RM3011") Or
                                globals.device.hardwareName.Contains("RM3012") Or
                                ((globals.device.unitType.Contains("RM2012")) Or
                                (globals.device.unitType.Contains("RM2010"))) Or
                                ((globals.device.unitType.Contains("AMR6") And globals.device.radio.radioType = "SAT") And iVersionNumber >= 1.17D) Then '2018-09-04, SDT16-SAT with V1.18
                                .CommandList.Add(New bhCommand("uo", "", ""))
                            End If

                            ' True only for RM4010, RM4011 and RM4014 among the listed types.
                            ' These get the seven interrupter commands, with i9 first and then i0
                            ' to i5.
                            If (globals.device.does_Interruption()) Then
                                .CommandList.Add(New bhCommand("i9", "", ""))
                                .CommandList.Add(New bhCommand("i0", "", ""))
                                .CommandList.Add(New bhCommand("i1", "", ""))
                                .CommandList.Add(New bhCommand("i2", "", ""))
                                .CommandList.Add(New bhCommand("i3", "", ""))
                                .CommandList.Add(New bhCommand("i4", "", ""))
                                .CommandList.Add(New bhCommand("i5", "", ""))
                            End If

                            ' RM401x types other than RM4012, which includes RM4013, get the MV
                            ' and AF voltage and outage commands.
                            If (globals.device.has_BatSolarDcv()) Then
                                .CommandList.Add(New bhCommand("MV", "", ""))
                                .CommandList.Add(New bhCommand("AF", "", ""))
                            End If

                            ' GS is added for RM4010, RM4011 and RM4014 only.
                            If (globals.device.does_GPS()) Then
                                .CommandList.Add(New bhCommand("GS", "", ""))
                            End If
                        End With


                    ' Any other type keeps just the six base commands added above.
                    Case Else

                End Select
            End If
        End Set
    End Property
    'Set the unit radio and unit type, then the appropriate display name.  The display name will typically be 
    'the unit name and radio type eg "APM4AM-AER"
    'however for rms we just show simply "RM1010" etc.
    '
    'If this changes from the current implentation we need to check any hardcoded references to the 
    'display name being unit-radio such as where backups are restored etc

    Private Sub set_unit_and_radio(ByVal sUnit As String, ByVal sRadio As String, ByVal sDisplayName As String)

        'BUG
        'the rm1040 has be being detected as GSM unit with the unitType being set to AMR6
        'causing lots of problems in the rm commands.
        'However the error is intermittant

        Me.radio.radioType = sRadio
        ' radioType is assigned before unitType because the unitType setter branches on it; the
        ' display name is set last.
        Me.unitType = sUnit
        Me.unitNameDisplayed = sDisplayName

    End Sub
    ''' <summary>
    ''' Builds the display name as unit and radio joined by a dash, e.g. ("RM4010", "SAT") gives
    ''' "RM4010-SAT".
    ''' </summary>
    Private Sub set_unit_and_radio(ByVal sUnit As String, ByVal sRadio As String)
        Dim sDisplayName = sUnit & "-" & sRadio
        Me.set_unit_and_radio(sUnit, sRadio, sDisplayName)

    End Sub

    ''' <summary>
    ''' Assigning a hardware name classifies the unit by matching substrings. It sets BHUnitCode,
    ''' then the radio, then unitType, which rebuilds the command lists. The first matching branch
    ''' wins, so the order of the tests below decides the result.
    ''' </summary>
    Public Property hardwareName As String
        Get
            Return _HardwareName
        End Get
        Set(ByVal Value As String)
            ' Stored before classification. When Me is globals.device, the unitType setter's reads
            ' of globals.device.hardwareName see this new value.
            _HardwareName = Value

            ' Nearly every test upper-cases the name, so matching is case-insensitive. Example:
            ' "APM4AMCP-SAT" matches none of the earlier tests and reaches the CP branch before
            ' the APM4AM branch.
            If _HardwareName.ToUpper.Contains("ICP+") Then
                Me.BHUnitCode = 26
                set_unit_and_radio("ICP+", "DS300", "ICP+ DS300")
            ElseIf _HardwareName.ToUpper.Contains("AMR6") Then
                Dim sRadio As String = ""
                If (_HardwareName.ToUpper.Contains("SAT")) Then
                    Me.BHUnitCode = 14
                    sRadio = "SAT"
                ElseIf (_HardwareName.ToUpper.Contains("ORB")) Then
                    Me.BHUnitCode = 18
                    sRadio = "ORB"
                ElseIf (_HardwareName.ToUpper.Contains("GSM")) Then
                    Me.BHUnitCode = 19
                    sRadio = "GSM"
                ElseIf (_HardwareName.ToUpper.Contains("AMR6")) Then
                    ' Reached only when none of SAT, ORB or GSM appears, making AER the default
                    ' radio for AMR6 names.
                    Me.BHUnitCode = 8
                    sRadio = "AER"
                End If
                set_unit_and_radio("AMR6", sRadio)

            ElseIf (_HardwareName.ToUpper = "RM1010") Then
                ' Exact names only: "RM1010" is SAT and "RM1020" is ORB, and each displays just
                ' its type.
                Me.BHUnitCode = 39
                set_unit_and_radio("RM1010", "SAT", "RM1010")

            ElseIf (_HardwareName.ToUpper = "RM1020") Then
                Me.BHUnitCode = 40
                set_unit_and_radio("RM1020", "ORB", "RM1020")

            ElseIf (_HardwareName.ToUpper.Contains("RM10")) Then
                ' Any other name containing RM10 must equal one of RM1040 to RM1043 exactly; a
                ' name such as "RM1010-X" changes nothing beyond _HardwareName.
                If (_HardwareName.ToUpper = "RM1040") Then
                    Me.BHUnitCode = 41
                    set_unit_and_radio("RM1040", "GSM", "RM1040")
                ElseIf (_HardwareName.ToUpper = "RM1041") Then  'GLOBAL warming model
                    Me.BHUnitCode = 51 'bunit code is W-Aer 515, but new name 1041
                    set_unit_and_radio("RM1041", "GSM", "RM1041")
                ElseIf (_HardwareName.ToUpper = "RM1042") Then  'CH4
                    Me.BHUnitCode = 52 'W-Aer 520
                    set_unit_and_radio("RM1042", "GSM", "RM1042")
                ElseIf (_HardwareName.ToUpper = "RM1043") Then  'DDL Sab
                    Me.BHUnitCode = 53 'Waer 525
                    set_unit_and_radio("RM1043", "GSM", "RM1043")
                End If

            ElseIf (_HardwareName.ToUpper.Contains("APM2AM")) Then
                ' APM2AM names map to unit type "2AM" with AER, which the unitType setter leaves
                ' at the base commands.
                Me.BHUnitCode = 4
                set_unit_and_radio("2AM", "AER", "APM2AM-AER")

            ElseIf (_HardwareName.ToUpper.Contains("4AMVW")) Then
                ' 4AMVW maps to unit type "VW", displayed as "VW-AER".
                Me.BHUnitCode = 9
                set_unit_and_radio("VW", "AER")

            ElseIf (_HardwareName.ToUpper.Contains("CP")) Or (_HardwareName.ToUpper.Contains("RECT")) Then
                ' R03-CPG, RECT or CP-SAT give SAT with code 16, ORB gives code 21, and plain
                ' R03-CP gives AER with code 15. R03-CPG is tested first because it also contains
                ' R03-CP. With no match, the radio is "" and the display name is "APM4AMCP-".
                Dim sRadio As String = ""
                If (_HardwareName.ToUpper.Contains("R03-CPG") Or _HardwareName.ToUpper.Contains("RECT") Or _HardwareName.ToUpper.Contains("CP-SAT")) Then
                    Me.BHUnitCode = 16
                    sRadio = "SAT"
                ElseIf (_HardwareName.ToUpper.Contains("ORB")) Then
                    Me.BHUnitCode = 21
                    sRadio = "ORB"
                ElseIf (_HardwareName.ToUpper.Contains("R03-CP")) Then
                    Me.BHUnitCode = 15
                    sRadio = "AER"
                End If
                set_unit_and_radio("4AMCP", sRadio, "APM4AMCP-" + sRadio)
            ElseIf (_HardwareName.ToUpper.Contains("RM4010")) Then
                Me.BHUnitCode = 37
                set_unit_and_radio("RM4010", "SAT")

                'Derived from 41080024
            ElseIf (_HardwareName.ToUpper.Contains("RM4011")) Then
                Me.BHUnitCode = 54
                set_unit_and_radio("RM4011", "SAT")

            ElseIf (_HardwareName.ToUpper.Contains("RM4013")) Then
                Me.BHUnitCode = 55
                set_unit_and_radio("RM4013", "SAT")

            ElseIf (_HardwareName.ToUpper.Contains("RM4014")) Then
                Me.BHUnitCode = 56
                set_unit_and_radio("RM4014", "SAT")

            ElseIf (_HardwareName.ToUpper.Contains("RM4020")) Then
                Me.BHUnitCode = 38
                set_unit_and_radio("RM4020", "ORB")

            ElseIf (_HardwareName.ToUpper.Contains("RM4012")) Then
                Me.BHUnitCode = 44
                set_unit_and_radio("RM4012", "SAT")
            ElseIf (_HardwareName.ToUpper.Contains("APM4AM")) Or _
                  (_HardwareName.ToUpper.Contains("RM20")) Then
                ' Radio markers are tested in order: SAT, ORB, GSM2 before GSM (so "APM4AM-GSM2"
                ' gets 24, not 23), then the RM20xx models. A name with no match keeps the earlier
                ' BHUnitCode and radioType.
                If (_HardwareName.ToUpper.Contains("SAT")) Then
                    Me.BHUnitCode = 11
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.ToUpper.Contains("ORB")) Then
                    Me.BHUnitCode = 22
                    Me.radio.radioType = "ORB"
                ElseIf (_HardwareName.ToUpper.Contains("GSM2")) Then
                    Me.BHUnitCode = 24
                    Me.radio.radioType = "GSM"
                ElseIf (_HardwareName.ToUpper.Contains("GSM")) Then
                    Me.BHUnitCode = 23
                    Me.radio.radioType = "GSM"
                ElseIf (_HardwareName.ToUpper.Contains("RM2010")) Then
                    Me.BHUnitCode = 42
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.ToUpper.Contains("RM2012")) Then
                    Me.BHUnitCode = 45
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.ToUpper.Contains("RM2020")) Then
                    Me.BHUnitCode = 43
                    Me.radio.radioType = "ORB"
                ElseIf (_HardwareName.ToUpper.Contains("RM2040")) Then
                    Me.BHUnitCode = 46
                    Me.radio.radioType = "GSM"
                End If


                ' radioType was assigned just above, before unitType, which keeps the order the
                ' unitType setter needs. An RM20 name other than the four models becomes "RM20xx",
                ' which the setter treats as Case Else.
                If _HardwareName.ToUpper.Contains("APM4AM") Then
                    Me.unitType = "4AM"
                    Me.unitNameDisplayed = "APM4AM-" + Me.radio.radioType
                ElseIf _HardwareName.ToUpper.Contains("RM2010") Then
                    Me.unitType = "RM2010"
                    Me.unitNameDisplayed = "RM2010"
                ElseIf _HardwareName.ToUpper.Contains("RM2012") Then
                    Me.unitType = "RM2012"
                    Me.unitNameDisplayed = "RM2012"
                ElseIf _HardwareName.ToUpper.Contains("RM2020") Then
                    Me.unitType = "RM2020"
                    Me.unitNameDisplayed = "RM2020"
                ElseIf _HardwareName.ToUpper.Contains("RM2040") Then
                    Me.unitType = "RM2040"
                    Me.unitNameDisplayed = "RM2040"
                Else
                    Me.unitType = "RM20xx"
                    Me.unitNameDisplayed = "RM20xx"
                End If
            ElseIf _HardwareName.ToUpper.Contains("R03") Then
                'Using datasheet "GALBENO-EDL-011" instead of HARDWARE-VERSION-NOTES.Doc
                'The conclusion is that APM4AM r03 is 3B but it's likely that it is fact GALBENO-EDL-010.
                Me.BHUnitCode = 7
                ' Reached by R03 names that contain none of the earlier markers, such as CP, RECT
                ' or APM4AM; they become 4AM on AER.
                set_unit_and_radio("4AM", "AER", "APM4AM-AER")
                'r03-CP pertains to GALBENO-EDL-015-02
                'r03-CP Grid Powered pertains to GALBENO-EDL-015-03
            ElseIf (_HardwareName.ToUpper.Contains("APM4")) Then
                'Older version of modbus hardware or True Age r03
                Me.BHUnitCode = 1
                ' Any remaining APM4 name becomes unit type "APM4", which falls to the setter's
                ' Case Else.
                set_unit_and_radio("APM4", "AER", "APM4AM-AER")
            ElseIf (_HardwareName.ToUpper.Contains("SDT16")) Or (_HardwareName.ToUpper.Contains("RM30")) Then
                If (_HardwareName.ToUpper.Contains("GSM")) Then
                    Me.BHUnitCode = 20
                    Me.radio.radioType = "GSM"
                ElseIf (_HardwareName.Contains("ORB")) Then
                    Me.BHUnitCode = 25
                    Me.radio.radioType = "ORB"
                ElseIf (_HardwareName.Contains("SAT")) Then
                    Me.BHUnitCode = 36
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.Contains("RM3010")) Then
                    Me.BHUnitCode = 47
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.Contains("RM3011")) Then
                    Me.BHUnitCode = 50
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.Contains("RM3012")) Then
                    Me.BHUnitCode = 57
                    Me.radio.radioType = "SAT"
                ElseIf (_HardwareName.Contains("RM3020")) Then
                    Me.BHUnitCode = 48
                    Me.radio.radioType = "ORB"
                ElseIf (_HardwareName.Contains("RM3040")) Then
                    Me.BHUnitCode = 49
                    Me.radio.radioType = "GSM"
                Else
                    Me.BHUnitCode = 12
                    Me.radio.radioType = "AER"
                End If

                ' SDT16 displays with its radio, RM30 models display alone, and an unknown RM30
                ' name becomes "RM30xx", which gets only the base commands.
                If _HardwareName.ToUpper.Contains("SDT16") Then
                    Me.unitType = "SDT16"
                    Me.unitNameDisplayed = "SDT16-" + Me.radio.radioType
                ElseIf _HardwareName.ToUpper.Contains("RM30") Then
                    If _HardwareName.ToUpper.Contains("RM3010") Then
                        Me.unitType = "RM3010"
                        Me.unitNameDisplayed = "RM3010"
                    ElseIf _HardwareName.ToUpper.Contains("RM3011") Then
                        Me.unitType = "RM3011"
                        Me.unitNameDisplayed = "RM3011"
                    ElseIf _HardwareName.ToUpper.Contains("RM3012") Then
                        Me.unitType = "RM3012"
                        Me.unitNameDisplayed = "RM3012"
                    ElseIf _HardwareName.ToUpper.Contains("RM3020") Then
                        Me.unitType = "RM3020"
                        Me.unitNameDisplayed = "RM3020"
                    ElseIf _HardwareName.ToUpper.Contains("RM3040") Then
                        Me.unitType = "RM3040"
                        Me.unitNameDisplayed = "RM3040"
                    Else
                        Me.unitType = "RM30xx"
                        Me.unitNameDisplayed = "RM30xx"
                    End If
                End If


            ElseIf (_HardwareName.ToUpper.Contains("SDT8MOD")) Then
                ' All three SDT branches use code 6 on AER. Names containing SDT16 never get this
                ' far, because the SDT16 branch above catches them.
                Me.BHUnitCode = 6
                set_unit_and_radio("SDT8MOD", "AER")

            ElseIf (_HardwareName.ToUpper.Contains("SDT") And _HardwareName.ToUpper.Contains("MODBUS")) Then
                ' An SDT name that also contains MODBUS is treated like SDT8MOD.
                Me.BHUnitCode = 6
                set_unit_and_radio("SDT8MOD", "AER")

            ElseIf (_HardwareName.ToUpper.Contains("SDT")) Then
                ' Any other SDT name becomes SDT8.
                Me.BHUnitCode = 6
                set_unit_and_radio("SDT8", "AER")

            ElseIf (_HardwareName.ToUpper.Contains("RSSI")) Then
                ' If no branch matches, only _HardwareName changes; BHUnitCode, the radio and the
                ' command lists keep their earlier state.
                Me.BHUnitCode = 3
                set_unit_and_radio("RSSI", "AER")
            End If
        End Set
    End Property

    Public Property batteryType() As Byte
        Get
            Return _BatteryType
        End Get
        Set(ByVal Value As Byte)
            ' The Byte is converted to text, read back by Val and narrowed to Byte again, so the
            ' stored value equals the one given.
            _BatteryType = Val(Value)
        End Set
    End Property

    ''' <summary>
    ''' The count is stored as given. Any positive value replaces AMRChannels with a new one-element
    ''' array; zero or a negative value leaves the array untouched.
    ''' </summary>
    Public Property AMRchannelCount() As Integer
        Get
            Return _amrChannelCount

        End Get
        Set(ByVal Value As Integer)
            _amrChannelCount = Value
            If Value > 0 Then
                With Me
                    ' The array has exactly one element whatever positive count is passed, because
                    ' the AMR parsing in GetData only ever uses AMRChannels(0).
                    .AMRChannels = {New AMRChannel()}
                    For Each obj In .AMRChannels
                        obj = New AMRChannel
                        With obj
                            .CurrentRead = -1
                            .EngUnitsPerPulse = -1
                            .FirstIndexToRead = 99
                            .MeterFactor = -1
                            .X1 = 0
                        End With
                    Next
                End With
            End If

        End Set
    End Property

    ''' <summary>
    ''' APMChannels and APMaccumulators are created by the APM branch of the unitType setter, and
    ''' AMRChannels by AMRchannelCount. GetData indexes them without creating them, so they are
    ''' Nothing for any other type.
    ''' </summary>
    Public APMChannels As APMChannel()
    Public APMaccumulators As APMaccumulator()
    Public AMRChannels As AMRChannel()

    ''' <summary>
    ''' Set True when a uo reply parses as an integer.
    ''' </summary>
    Public hasUTCOffset As Boolean

    ''' <summary>
    ''' Hours read from uo, clamped by GetData to the range -13 to 13.
    ''' </summary>
    Public UTCoffset As Integer
    ''' <summary>
    ''' Filled by the si case of GetData from an integer reply.
    ''' </summary>
    Public sampleInterval As Integer = 0

    Public CalibrationGainLo As Double
    Public CalibrationGainHi As Double
    Public CalibrationOffsetLo As Double
    Public CalibrationOffsetHi As Double

    ''' <summary>
    ''' Concatenating with &amp; treats Nothing as an empty string, so when LogFileName returns
    ''' Nothing this returns just ".debug.txt".
    ''' </summary>
    Public ReadOnly Property DebugLogName() As String
        Get
            Return LogFileName & ".debug.txt"
        End Get
    End Property
    ''' <summary>
    ''' Joins the folder from configTool.getSaveFolder, a backslash, a name and ".bhs". The name
    ''' comes from the serial number, or in the else branch from the ICP parameter table or the
    ''' radio identity.
    ''' </summary>
    Public ReadOnly Property LogFileName() As String
        Get
            Dim retVal As String = ""
            Dim retPath As String = ""
            retPath = configTool.getSaveFolder()
            ' Or evaluates both sides, and the first alone holds whenever serialNumber is not
            ' Nothing, including its "n/a" default. So the else branch runs only when serialNumber
            ' is Nothing. Example: serial "123" gives "<folder>\123.bhs".
            If Me.serialNumber IsNot Nothing Or Val(Me.serialNumber) > 0 Then
                'I think we should refactor to property set with validation 
                retVal = retPath + "\" + Me.serialNumber.ToString.Trim + ".bhs"
            Else
                ' ICP+ units (code 26) take the name from a parameter looked up in the ICP command
                ' table, or a fixed fallback name when that parameter is empty.
                If globals.device.BHUnitCode = 26 Then
                    Dim s As String = icp.icpCommands.returnParmeterValueByOpcodeoffset(0, 49)
                    If s IsNot Nothing AndAlso s.Length > 0 Then
                        retVal = retPath + "\" + s + ".bhs"
                    Else
                        retVal = retPath + "\" + "InvalidSerialNumber_ICPp.bhs"
                    End If
                Else
                    ' AER and GSM radios use radioESN and ORB and SAT use radioISN; any other
                    ' radio gets "unknown.bhs". The comparison is case-insensitive under Option
                    ' Compare Text.
                    Select Case radio.radioType
                        Case "AER", "GSM"
                            retVal = retPath + "\" + Me.radio.radioESN.ToString.Trim + ".bhs"
                        Case "ORB", "SAT"
                            retVal = retPath + "\" + Me.radio.radioISN.ToString.Trim + ".bhs"
                        Case Else
                            retVal = retPath + "\" + "unknown.bhs"
                    End Select
                End If

            End If
            ' A path containing characters that Path.GetInvalidPathChars reports is replaced by
            ' Nothing, so callers must handle a Nothing result.
            If (retVal.IndexOfAny(Path.GetInvalidPathChars) >= 0) Then
                retVal = Nothing
            End If
            Return retVal
        End Get
    End Property
    Public logFile As StreamWriter = Nothing
    Public swapFile As StreamWriter = Nothing
    Public profileFile As StreamWriter = Nothing

    ''' <summary>
    ''' True only when unitType contains "RM401" and not "RM4012". Among the listed types that means
    ''' RM4010, RM4011, RM4013 and RM4014, and the match is case-sensitive.
    ''' </summary>
    Public Function has_BatSolarDcv() As Boolean
        If unitType.Contains("RM401") = False OrElse unitType.Contains("RM4012") = True Then Return False
        Return True
    End Function
    ''' <summary>
    ''' RM4013 is excluded as well, which leaves RM4010, RM4011 and RM4014.
    ''' </summary>
    Public Function does_GPS() As Boolean
        If unitType.Contains("RM401") = False OrElse unitType.Contains("RM4012") = True OrElse unitType.Contains("RM4013") = True Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Same test and result set as does_GPS; the unitType setter uses it to decide on the i9 and
    ''' i0–i5 commands.
    ''' </summary>
    Public Function does_Interruption() As Boolean
        If unitType.Contains("RM401") = False OrElse unitType.Contains("RM4012") = True OrElse unitType.Contains("RM4013") = True Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Scales the hundredths value back down, e.g. 117 becomes 1.17; "n/a" or an unparsable version
    ''' gives 0.
    ''' </summary>
    Public Function version_number() As Decimal
        Dim ver = get_version_number_times_100()
        Return CDec(ver) * 0.01D
    End Function
    ''' <summary>
    ''' Reads globals.device.firmwareVersion, not Me.firmwareVersion.
    ''' </summary>
    Public Function get_version_number_times_100() As Integer
        Dim sVersion As String
        sVersion = globals.device.firmwareVersion
        ' "n/a" (the default) and "N/A" both give 0.
        If sVersion.ToUpper = "N/A" Then
            Return 0
        End If
        ' One-character or empty versions give 0.
        If sVersion.Length < 2 Then
            Return 0
        End If
        'GALBENO-433 , V 1.17

        If (sVersion(0) = "V") Or (sVersion(0) = "v") Then
            ' The Trim covers replies with a space after the V, such as "V 1.17", which becomes
            ' "1.17".
            sVersion = sVersion.Substring(1).Trim
        End If
        Dim ver As Integer = 0
        ' Val reads the leading number and stops at the first character that cannot continue it,
        ' so "1.17b" gives 1.17, "1.2.3" gives 1.2, and text with no leading number gives 0.
        Dim dVal = Val(sVersion)
        ' Assigning the Double to an Integer rounds to the nearest value rather than truncating.
        ' So 1.17 * 100, which is not exactly 117 in binary, still yields 117.
        ver = dVal * 100
        Return ver
    End Function

    ''' <summary>
    ''' Always returns True and delivers its results through the ByRef arguments. Example:
    ''' channel_base0 4 (channel 5) on code 37 with firmware "V4.30" (430) gives multiplier 16 and
    ''' use_flp_entry True.
    ''' </summary>
    Public Function get_debounce_resolution(ByVal channel_base0 As Integer, ByRef multiplier As Integer, ByRef use_flp_entry As Boolean) As Boolean
        Dim do_16_mult = True
        Dim channel = channel_base0 + 1
        Dim bIsRM4010DebounceResolution = False
        Dim bIsRM4011DebounceResolution = False
        multiplier = 1 'really a divisor
        use_flp_entry = False
        ' Codes 37 and 54 (RM4010 and RM4011 in the hardwareName setter) share one set of firmware
        ' thresholds. bIsRM4011DebounceResolution is set for code 55, which that setter gives to
        ' RM4013.
        bIsRM4010DebounceResolution = BHUnitCode = 37 Or BHUnitCode = 54
        bIsRM4011DebounceResolution = BHUnitCode = 55
        Dim firmware_version_times_100 = get_version_number_times_100()

        ' Channels 1 to 4 always get multiplier 1, whatever the unit or firmware.
        If channel < 5 Then
            multiplier = 1
            do_16_mult = True
        ElseIf BHUnitCode = 22 Or BHUnitCode = 43 Or BHUnitCode = 23 Then
            multiplier = 16
            do_16_mult = True
        ElseIf bIsRM4010DebounceResolution And firmware_version_times_100 <= 422 Then
            multiplier = 1
            do_16_mult = True
        ElseIf bIsRM4010DebounceResolution And firmware_version_times_100 >= 426 Then
            multiplier = 16
            do_16_mult = False
        ElseIf bIsRM4011DebounceResolution And firmware_version_times_100 <= 102 Then
            multiplier = 1
            do_16_mult = True
        ElseIf bIsRM4011DebounceResolution And firmware_version_times_100 >= 103 Then
            multiplier = 16
            do_16_mult = False
        Else
            multiplier = 1
            do_16_mult = True
        End If
        ' True only in the two branches at or above a firmware threshold.
        use_flp_entry = Not do_16_mult
        Dim test = globals.device.unitType
        Return True
    End Function

    ''' <summary>
    ''' The interrupter fields are written by the i0 to i5, i9, LO and GS cases of GetData; 0 and
    ''' empty strings mean nothing has been read yet.
    ''' </summary>
    Public APMInterrupterMode As Integer
    ''' <summary>
    ''' On and off times arrive in tenths and are divided by ten, e.g. the reply "15 85" gives 1.5
    ''' and 8.5.
    ''' </summary>
    Public APMInterrupterOnTime As Decimal
    Public APMInterrupterOffTime As Decimal
    Public APMInterrupterStartDate As String = ""
    Public APMInterrupterStopDate As String = ""
    Public APMInterrupterStartTime As String = ""
    Public APMInterrupterStopTime As String = ""
    ''' <summary>
    ''' The i4 case parses Output and Sync from single digits; any nonzero digit converts to True.
    ''' </summary>
    Public APMInterrupterOutput As Boolean
    Public APMInterrupterSync As Boolean
    Public APMInterrupterNumUnits As Integer
    Public APMInterrupterUnitNum As Integer
    ''' <summary>
    ''' Delay arrives in tenths, so a third i5 field of 15 gives 1.5.
    ''' </summary>
    Public APMInterrupterDelay As Decimal
    Public APMInterrupterEnabled As Boolean
    ''' <summary>
    ''' False only when the i5 reply fields are exactly "1", "1" and "0" as text.
    ''' </summary>
    Public APMInterferenceEnabled As Boolean
    ''' <summary>
    ''' Both LO and GS write latitude, longitude and elevation, so whichever ran last decides the
    ''' stored values.
    ''' </summary>
    Public APMInterrupterLatitude As Decimal
    Public APMInterrupterLongitude As Decimal
    Public APMInterrupterElevation As Decimal

    ''' <summary>
    ''' Text derived from the GS antenna code: 0 "OK", 1 "Antenna Open", 2 "Not Used", 3 "Antenna
    ''' Shorted", any other "N/A".
    ''' </summary>
    Public APMAntennaStatus As String
    Public APMNumberSatellites As Integer

    ''' <summary>
    ''' Filled by MV. APMSolarVolts comes only from the three-number form, and APMInternal12Volts
    ''' only from the RM3012 form.
    ''' </summary>
    Public APMBatteryVolts As Decimal
    Public APMSolarVolts As Decimal
    Public APMDCVolts As Decimal
    Public APMInternal12Volts As Decimal

    ''' <summary>
    ''' Filled by AF from token positions 0 to 3 in the order fail, restore, fail-interrupter,
    ''' restore-interrupter, which is not the declaration order here.
    ''' </summary>
    Public APMFailTime As Integer
    Public APMFailInterrupterTime As Integer
    Public APMRestoreTime As Integer
    Public APMRestoreInterrupterTime As Integer

    ''' <summary>
    ''' Each Read* wrapper sends one fixed code through GetData with the default four retries and no
    ''' progress form.
    ''' </summary>
    Public Sub ReadInterrupterMode(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("i0", "", ""))
    End Sub

    Public Sub ReadInterrupterOnOffTime(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("i1", "", ""))
    End Sub

    Public Sub ReadInterrupterStartDate(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("i2", "", ""))
    End Sub
    Public Sub ReadInterrupterStopDate(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("i3", "", ""))
    End Sub
    Public Sub ReadInterrupterOutputSync(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("i4", "", ""))
    End Sub
    Public Sub ReadInterrupterInterferenceParms(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("i5", "", ""))
    End Sub
    Public Sub ReadInterrupterEnabled(ByRef unitPort As bhCom)
        ' i9 holds the interrupter enabled flag; any nonzero reply sets APMInterrupterEnabled
        ' True.
        Me.GetData(unitPort, New bhCommand("i9", "", ""))
    End Sub
    Public Sub ReadGPSStatus(ByRef unitPort As bhCom)
        ' GS fills the satellite count, position and antenna status.
        Me.GetData(unitPort, New bhCommand("GS", "", ""))
    End Sub

    Public Sub ReadTime(ByRef unitPort As bhCom)
        ' st fills SetTime.
        Me.GetData(unitPort, New bhCommand("st", "", ""))
    End Sub

    ''' <summary>
    ''' GetData returns 1 for any reply to "--", 0 for silence and -1 if aborted. Only a positive
    ''' result sends gv, which reassigns hardwareName and so rebuilds the command lists.
    ''' </summary>
    Public Sub identifyUnit(ByRef unitPort As bhCom)
        If Me.GetData(unitPort, New bhCommand("--", "", ""), Nothing, 1) > 0 Then
            Me.GetData(unitPort, New bhCommand("gv", "", ""))
        End If
    End Sub
    Public Sub verboseOff(ByRef unitPort As bhCom)
        Dim sResponse As String
        With Me
            ' doTxRx removes the echoed "vm 0", and VerboseMode changes only when the rest
            ' contains "OK", a case-sensitive check.
            sResponse = .doTxRx(unitPort, "vm 0")
            If sResponse.Contains("OK") Then .VerboseMode = 0
        End With
    End Sub
    Public Sub updateStatus(ByRef str As String, Optional ByRef fm As Form = Nothing)
        ' Acts only when fm is the default m_configTool form instance; any other form, or Nothing,
        ' makes this a no-op.
        If fm Is My.Forms.m_configTool Then
            With configTool
                .showProgress(True, str, "")
                .progress = 1
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sends each ReadCommandList entry in order; each GetData call writes the fields its case
    ''' parses, such as AMRChannels(0) for ac, ga and gi.
    ''' </summary>
    Public Function readAMRChannel(ByRef unitPort As bhCom, Optional ByRef fm As Form = Nothing) As Boolean
        For Each cmd In Me.ReadCommandList
            GetData(unitPort, cmd, fm)
        Next

    End Function
    ''' <summary>
    ''' Same loop as readAMRChannel. The APM read entries go through the gi, cc and related cases of
    ''' GetData.
    ''' </summary>
    Public Function readAPMChannels(ByRef unitPort As bhCom, Optional ByRef fm As Form = Nothing) As Boolean

        For Each cmd In Me.ReadCommandList
            GetData(unitPort, cmd, fm)
        Next

    End Function
    ''' <summary>
    ''' Sends "ac" with mf and index, then "sa" with acc, then rereads the stored values. Returns
    ''' False as soon as either write fails four times. Example on ORB: mf "10", index "3", acc
    ''' 12345 sends "ac 1 10 3" and then "sa 1 12345".
    ''' </summary>
    Public Function saveAMRAccumulator(ByRef unitPort As bhCom, ByVal acc As Integer, ByVal mf As String, ByVal index As String) As Boolean

        Dim numTries As Byte = 0
        Dim maxTries As Byte = 4
        ' The default applies only when CommandList has no code containing "ac".
        Dim s As String = "ac " + mf + " " + index 'default in case we don't find it
        'setup accumulator
        For idx As Integer = 0 To Me.CommandList.Count - 1
            ' The last matching entry wins, so "ac 1" on ORB or SAT becomes "ac 1 <mf> <index>",
            ' and "ac" on GSM becomes "ac <mf> <index>".
            If Me.CommandList(idx).code.Contains("ac") Then s = Me.CommandList(idx).code + " " + mf + " " + index
        Next
        numTries = 0
        Dim sResponse As String



        ' An attempt succeeds on any non-empty reply that does not contain ERR in any case.
        ' Success exits with numTries below maxTries.
        While numTries < maxTries
            sResponse = globals.device.doTxRx(unitPort, s)
            If Not (sResponse Is Nothing Or sResponse.Length = 0 Or sResponse = "" Or sResponse.ToUpper.Contains("ERR")) Then
                Exit While
            End If
            numTries += 1
        End While
        ' numTries equals maxTries only after four failed attempts, because success leaves the
        ' loop earlier; sa is not sent in that case.
        If numTries = maxTries Then Return False

        ' Built the same way as the ac command: "sa <acc>" by default, or the last CommandList
        ' code containing "sa" followed by acc.
        s = "sa " + CStr(acc)
        For idx As Integer = 0 To Me.CommandList.Count - 1
            If Me.CommandList(idx).code.Contains("sa") Then s = Me.CommandList(idx).code + " " + CStr(acc)
        Next
        numTries = 0
        While numTries < maxTries
            sResponse = globals.device.doTxRx(unitPort, s)
            If Not (sResponse Is Nothing Or sResponse.Length = 0 Or sResponse = "" Or sResponse.ToUpper.Contains("ERR")) Then
                Exit While
            End If
            numTries += 1
        End While
        If numTries = maxTries Then Return False

        ' Rereads ac, sa and ga through GetData in CommandList order, so the fields reflect what
        ' the unit now stores. GetData sends the bare stored codes, without the mf, index or acc
        ' arguments.
        For idx As Integer = 0 To Me.CommandList.Count - 1
            If Me.CommandList(idx).code.Contains("ac") Then Me.GetData(unitPort, Me.CommandList(idx))

            If Me.CommandList(idx).code.Contains("sa") Then Me.GetData(unitPort, Me.CommandList(idx))

            If Me.CommandList(idx).code.Contains("ga") Then Me.GetData(unitPort, Me.CommandList(idx))

        Next

        Return True

    End Function

    ''' <summary>
    ''' Dispatches on the first two characters of cmd.code and writes parsed values into fields,
    ''' cmd.response and cmd.setting. Only the "--" case sets the return value. maxRetries limits
    ''' only the "--" and gv/pc loops; every other case tries four times.
    ''' </summary>
    Public Function GetData(ByRef unitPort As bhCom, ByRef cmd As bhCommand, Optional ByRef fm As Form = Nothing, Optional ByVal maxRetries As Byte = 4) As Object

        ' ""2AM ring detect""
        Dim numTries As Integer = 0
        ' -1 is returned when aborted and by every case except "--". Select Case on the two-letter
        ' prefix follows Option Compare Text, so "mv" or "gs" would match the "MV" and "GS" cases.
        GetData = -1
        Dim s As String
        Dim sa() As String
        Dim str As String

        str = cmd.code

        'If the user hits the abort button, exit and close the popup molset in the OK button function. 
        If bAbort Then
            ' When the global abort flag is set, nothing is sent and -1 is returned.
            Exit Function
        End If
        'Test all known data requests first.
        'Commands that need more processing will then be handled as a second step.

        Select Case cmd.code.Substring(0, 2)

            '--,identify unit
            Case "--"
                ' Any reply yields 1. A timeout sets numTries to maxRetries, so the loop stops
                ' after the current pass, with 0 returned if that pass got nothing.
                updateStatus("Trying unit response", fm)

                While numTries < maxRetries
                    s = doTxRx(unitPort, cmd.code)
                    If unitPort.IsTimeout Then numTries = maxRetries
                    ' The first term already covers every non-empty reply, so the OK and ERR tests
                    ' never change the outcome.
                    If s.Length > 0 Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        GetData = 1
                        numTries = maxRetries
                    Else
                        GetData = 0 'nu unit detected
                        numTries += 1
                    End If
                End While
            ' Example reply "APM4AM-SAT V1.18" gives hardwareName "APM4AM-SAT" and firmwareVersion
            ' "V1.18". gv is stored first, then hardwareName, which runs classification, then
            ' firmwareVersion.
            Case "gv" 'HardwareName and FW version for APM4

                updateStatus("Getting version information", fm)

                While numTries < maxRetries
                    'if we get a timeout, lets just stop
                    s = doTxRx(unitPort, cmd.code)

                    If unitPort.IsTimeout Then numTries = maxRetries
                    ' Empty, OK and ERR replies count as a failed try; a timeout ends the loop
                    ' once it is counted.
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                        Continue While
                    Else
                        cmd.response = s
                        cmd.setting = ""
                        sa = Split(s, " ", 2, CompareMethod.Text)
                        ' A one-word reply cannot be split in two, so hardwareName,
                        ' firmwareVersion and gv keep their earlier values.
                        If UBound(sa) <> 1 Then Exit While
                        gv = s
                        Me.hardwareName = sa(0)
                        Me.firmwareVersion = sa(1)
                        Exit While
                    End If
                End While

                ' After gv, "pc" is sent. If it is answered, its first word replaces hardwareName
                ' (running classification again) and gv, while firmwareVersion keeps the gv value.
                numTries = 0
                While numTries < maxRetries
                    'if we get a timeout, lets just stop
                    s = doTxRx(unitPort, "pc")

                    If unitPort.IsTimeout Then numTries = maxRetries
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                        Continue While
                    Else
                        If Not String.IsNullOrEmpty(s) Then
                            cmd.response = s
                            cmd.setting = ""
                            sa = Split(s, " ", 2, CompareMethod.Text)
                            gv = s
                            Me.hardwareName = sa(0)
                            Exit While
                        End If
                    End If
                End While
            ' Up to four sends (0 to 3) until the reply contains OK; the reply is not stored.
            Case "pr" 'resend delay

                updateStatus("Setting Packet Retry Delay", fm)
                For numTries = 0 To 3
                    s = globals.device.doTxRx(unitPort, cmd.code)
                    If s.ToUpper.Contains("OK") Then
                        Exit For
                    End If
                Next


            ' Only numeric replies are accepted, and Val normalises them, e.g. "00123" is stored
            ' as "123". The limit is four tries whatever maxRetries is.
            Case "cs" 'Get serial number

                updateStatus("Getting serial number information", fm)

                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    'If the reply is empty or the unit is in verbose mode, wait for the next line.
                    If s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Or Not IsNumeric(s) Then
                        numTries += 1
                    Else
                        cmd.response = s
                        cmd.setting = ""
                        Me.serialNumber = Val(s.Trim).ToString
                        Exit While
                    End If
                End While

            ' Byte.TryParse limits the accepted values to 0 to 255; a numeric reply outside that
            ' range counts as a failed try.
            Case "vm" 'Get verbose mode

                updateStatus("Getting verbose mode information", fm)

                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Or (Not IsNumeric(s)) Then
                        numTries += 1
                    Else
                        If Not Byte.TryParse(s.Trim, Me.VerboseMode) Then
                            numTries += 1
                        Else
                            cmd.response = s
                            cmd.setting = ""
                            Exit While
                        End If
                    End If
                End While

            ' Reply tokens: type, install date, voltage. A missing or invalid date makes the
            ' unit's install date today and writes "bi <type> <MM/dd/yyyy>" back to it.
            Case "bi" 'battery information

                updateStatus("Getting battery information", fm)

                While numTries < 4
                    Dim bdateValid As Boolean = True

                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        'Set the battery install date and type

                        cmd.response = s
                        cmd.setting = ""
                        sa = s.Split()
                        ' Passing the batteryType property ByRef copies the parsed value back
                        ' through its setter.
                        If UBound(sa) >= 0 And IsNumeric(sa(0)) Then Byte.TryParse(sa(0), Me.batteryType)
                        Dim dt As Date

                        If UBound(sa) >= 1 Then
                            ' The date token must look like a date or match ??/??/????, parse, and
                            ' fall after the default DateTime. A token such as "00/00/0000" fails
                            ' to parse and triggers the write-back.
                            If (IsDate(sa(1)) OrElse sa(1) Like "??/??/????") Then
                                If Date.TryParse(sa(1), dt) Then
                                    If dt > New Date Then
                                        Date.TryParse(sa(1), Me.BatteryInstallDate)
                                    Else
                                        bdateValid = False
                                    End If
                                Else
                                    bdateValid = False
                                End If
                            Else
                                bdateValid = False
                            End If
                        End If
                        ' The V is removed after upper-casing, so "12.6v" and "12.6V" both store
                        ' "12.6".
                        If UBound(sa) >= 2 Then
                            If sa(2).ToString.ToUpper.Contains("V") Then
                                Me.BatteryVolts = sa(2).ToString.ToUpper.Replace("V", "")
                            Else
                                Me.BatteryVolts = sa(2).ToString.ToUpper
                            End If
                        End If

                        ' Also reached when the reply has only the type token, because bdateValid
                        ' starts True and only a date token can clear it.
                        If bdateValid Then Exit While

                        ' Now is converted to text and parsed back in the current culture, which
                        ' drops fractions of a second. The setting becomes the type and the date
                        ' in MM/dd/yyyy form.
                        dt = New Date(Now.Ticks)
                        cmd.setting = ""

                        If Not Date.TryParse(CStr(dt), Me.BatteryInstallDate) Then
                            Me.BatteryInstallDate = New DateTime()
                        Else
                            cmd.setting = CStr(Me.batteryType) + " " + Me.BatteryInstallDate.ToString("MM/dd/yyyy")
                        End If

                        ' This loop shares numTries with the outer loop and leaves it at 4 either
                        ' way, so the outer loop ends after a single write-back.
                        numTries = 0
                        updateStatus("Updating battery information", fm)

                        While numTries < 4
                            ' Sends, for example, "bi 2 <date>"; any reply without OK counts as a
                            ' failed try.
                            s = Me.doTxRx(unitPort, cmd.code + " " + cmd.setting)
                            If s = "" Or Not s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                                numTries += 1
                            Else
                                numTries = 4
                                Exit While
                            End If
                        End While
                    End If
                End While

            ' Spaces become colons, e.g. "14 05 30" becomes "14:05:30", which Date.TryParse reads
            ' as that time on today's date. Replies without a space or colon are counted as failed
            ' tries.
            Case "st" 'Get unit time
                updateStatus("Getting time information", fm)

                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        If (s.Contains(" ")) Then
                            s = s.Replace(" ", ":")
                        End If
                        If (s.Contains(":")) Then
                            Dim dd As New DateTime() 'No ambiguity here!
                            If (Date.TryParse(s, dd)) Then
                                cmd.response = s
                                cmd.setting = ""
                                Me.SetTime = dd
                                Exit While
                            End If
                            numTries += 1
                        Else
                            numTries += 1
                        End If
                    End If
                End While

            Case "rt" 'Get report time and interval
                updateStatus("Getting report time and interval information", fm)

                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)

                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        If (s.Contains(":")) Then
                            s = s.Replace(":", " ")
                        End If
                        If (s.Contains(" ")) Then
                            ' Split is limited to four parts, so anything after the third
                            ' separator stays in sa(3). Val then reads its leading number, e.g.
                            ' "06:30:00 60" gives the time 06:30:00 and the interval "60".
                            sa = Split(s, " ", 4, CompareMethod.Text)
                            Dim ddReport_time1 As New DateTime() 'No ambiguity here!
                            Dim strReportTime As String
                            If UBound(sa) > 2 Then
                                strReportTime = sa(0) + ":" + sa(1) + ":" + sa(2)
                                cmd.response = s
                                cmd.setting = s
                                If (Date.TryParse(strReportTime, ddReport_time1)) Then
                                    reportTime = ddReport_time1
                                    reportInterval = Val(sa(3)).ToString
                                    Exit While
                                Else
                                    ' An unparsable time sets these placeholders before the retry,
                                    ' so they remain if all four tries fail. cmd.response and
                                    ' cmd.setting already hold the raw reply.
                                    reportTime = CDate("01:11:00") 'we set to 1 hour 11 minutes
                                    reportInterval = "1440" 'you coul decide to set this to 24 hours too
                                    numTries += 1
                                End If
                            Else
                                numTries += 1
                            End If
                        Else
                            numTries += 1
                        End If
                    End If
                End While


            ' For "ct 1", doTxRx strips the whole echo, leaving only the time. Example: "06:00:00"
            ' becomes "06 00 00", three parts, rebuilt as 06:00:00.
            Case "ct"
                updateStatus("Getting time information", fm)

                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        If (s.Contains(":")) Then
                            s = s.Replace(":", " ")
                        End If
                        If (s.Contains(" ")) Then
                            cmd.response = s
                            cmd.setting = s
                            sa = Split(s, " ", 3, CompareMethod.Text)
                            Dim ddCapture_time As New DateTime() 'No ambiguity here!
                            Dim strCtime As String
                            If UBound(sa) > 1 Then
                                strCtime = sa(0) + ":" + sa(1) + ":" + sa(2) ' to create a date/time
                                If (Date.TryParse(strCtime, ddCapture_time)) Then
                                    CaptureTime = ddCapture_time
                                    Exit While
                                Else
                                    numTries += 1
                                    ' A failed parse sets CaptureTime to 12:00:00 on the current
                                    ' date, and that value stays if no later try succeeds.
                                    CaptureTime = Convert.ToDateTime("12:00:00")

                                End If
                            Else
                                numTries += 1
                            End If
                        Else
                            numTries += 1
                        End If
                    End If
                End While

            ' The reply shape is chosen by token count and unit family. APM types take 6 tokens
            ' (channel plus five fields) or 5 (accumulator 0). AMR types take 2, 3 or 4 tokens,
            ' ending in meter factor and first index.
            Case "ac" ' accumulator configuration

                updateStatus("Getting Accumulator Configuration", fm)

                While numTries < 4
                    Dim success As Boolean = True
                    Dim ch As Byte
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        ' Split on a single space, so doubled spaces produce empty tokens and
                        ' change the count that picks the shape.
                        sa = s.Trim.Split(" ")
                        cmd.response = s
                        ' For "ac <n>" commands, the first two characters are dropped, e.g. "1 10
                        ' 3" becomes "10 3".
                        If cmd.code Like "ac *" Then
                            cmd.setting = s.Substring(2)
                        Else
                            cmd.setting = s
                        End If
                        ' AndAlso stops at the first failure, so APMaccumulators(ch - 5) is
                        ' indexed only after ch is confirmed to be 5 or 6, i.e. index 0 or 1.
                        If sa.Length = 6 And (Me.unitType.Contains("4AM") Or Me.unitType.Contains("RM")) Then
                            'APM
                            success = success AndAlso Byte.TryParse(sa(0), ch)
                            success = success AndAlso (ch = 5 Or ch = 6)
                            success = success AndAlso UInt32.TryParse(sa(1), APMaccumulators(ch - 5).Flags)
                            success = success AndAlso Int32.TryParse(sa(2), APMaccumulators(ch - 5).Value)
                            success = success AndAlso Int32.TryParse(sa(3), APMaccumulators(ch - 5).Alarm)
                            success = success AndAlso Int32.TryParse(sa(4), APMaccumulators(ch - 5).Reset)
                            success = success AndAlso Int32.TryParse(sa(5), APMaccumulators(ch - 5).RepeatDelay)
                        ElseIf sa.Length = 5 And (Me.unitType.Contains("4AM") Or Me.unitType.Contains("RM")) Then
                            'APM
                            success = success AndAlso UInt32.TryParse(sa(0), APMaccumulators(0).Flags)
                            ' The five-token APM form has no channel number and always writes
                            ' accumulator 0: flags, value, alarm, reset and repeat delay.
                            success = success AndAlso Int32.TryParse(sa(1), APMaccumulators(0).Value)
                            success = success AndAlso Int32.TryParse(sa(2), APMaccumulators(0).Alarm)
                            success = success AndAlso Int32.TryParse(sa(3), APMaccumulators(0).Reset)
                            success = success AndAlso Int32.TryParse(sa(4), APMaccumulators(0).RepeatDelay)
                        ElseIf sa.Length = 2 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Double.TryParse(sa(0), AMRChannels(0).MeterFactor)
                            ' The two-token AMR form is meter factor then first index. The AMR
                            ' tests need unitType exactly "AMR6", compared case-insensitively, or
                            ' containing "RM10".
                            success = success AndAlso Byte.TryParse(sa(1), AMRChannels(0).FirstIndexToRead)
                            'with meter factor and first index calculate the x1 and eng units per pulse.
                            If success Then
                                ' Example: meter factor 10 and first index 3 give X1 = 10^2 = 100
                                ' and EngUnitsPerPulse = 100 / 10 / 10 = 1. Meter factor 2.5 with
                                ' index 1 gives X1 1 and 0.04.
                                AMRChannels(0).X1 = 10 ^ (AMRChannels(0).FirstIndexToRead - 1)
                                AMRChannels(0).EngUnitsPerPulse = AMRChannels(0).X1 / 10 / AMRChannels(0).MeterFactor
                            End If

                        ElseIf sa.Length = 3 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Double.TryParse(sa(1), AMRChannels(0).MeterFactor)
                            ' The three-token form skips the first token, which is the channel
                            ' number left when doTxRx strips only "ac " from the echo.
                            success = success AndAlso Byte.TryParse(sa(2), AMRChannels(0).FirstIndexToRead)
                            'with meter factor and first index calculate the x1 and eng units per pulse.

                            If success Then
                                AMRChannels(0).X1 = 10 ^ (AMRChannels(0).FirstIndexToRead - 1)
                                AMRChannels(0).EngUnitsPerPulse = AMRChannels(0).X1 / 10 / AMRChannels(0).MeterFactor
                            End If
                        ElseIf sa.Length = 4 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Int32.TryParse(sa(1), AMRChannels(0).CurrentRead)
                            ' The four-token form also carries the current reading in token 1,
                            ' before meter factor and first index; token 0 is skipped.
                            success = success AndAlso Double.TryParse(sa(2), AMRChannels(0).MeterFactor)
                            success = success AndAlso Byte.TryParse(sa(3), AMRChannels(0).FirstIndexToRead)
                            'with meter factor and first index calculate the x1 and eng units per pulse.

                            If success Then
                                AMRChannels(0).X1 = 10 ^ (AMRChannels(0).FirstIndexToRead - 1)
                                AMRChannels(0).EngUnitsPerPulse = AMRChannels(0).X1 / 10 / AMRChannels(0).MeterFactor
                            End If
                        Else
                            ' A reply shape that does not fit the unit family counts as a failed
                            ' try.
                            success = False
                        End If
                        If success Then
                            Exit While
                        End If
                        numTries += 1
                    End If
                End While

            Case "gi" ' input
                updateStatus("Reading input", fm)
                While numTries < 4
                    Dim success As Boolean = True
                    Dim inputNumber As Byte
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.Trim.Split(" ")
                        cmd.response = s
                        cmd.setting = s
                        ' AMR units take only the first token as GetInput; further tokens are
                        ' ignored.
                        If Me.unitType = "AMR6" Or Me.unitType.Contains("RM10") Then
                            'AMR
                            If sa.Length >= 1 Then
                                success = success AndAlso Byte.TryParse(sa(0), AMRChannels(0).GetInput)
                            Else
                                success = False
                            End If
                        ElseIf Me.unitType.Contains("4AM") Or Me.unitType.Contains("RM") Then
                            'APM
                            If sa.Length >= 2 Then
                                ' The channel number must come first. doTxRx keeps it by stripping
                                ' only "gi " from an echo such as "gi 2 HIGH …".
                                If IsNumeric(sa(0)) Then
                                    success = success AndAlso Byte.TryParse(sa(0), inputNumber)
                                    If success Then updateStatus("Reading input " & CStr(inputNumber), fm)
                                    'Apm or RM
                                    If sa(1).Trim.ToUpper = "HIGH" Or sa(1).Trim.ToUpper = "LOW" Or sa(1).Trim.ToUpper = "MID" Then
                                        ' In the state-word form, tokens are channel, raw state,
                                        ' processed state and, for six tokens, the A2D value at
                                        ' position 3 and the value at position 5; position 4 is
                                        ' not read.
                                        APMChannels(inputNumber - 1).rawState = sa(1).Trim
                                        APMChannels(inputNumber - 1).processedState = sa(2).Trim

                                        If sa.Length = 6 Then
                                            'rms only
                                            success = success AndAlso Int32.TryParse(sa(3), APMChannels(inputNumber - 1).A2DValue)
                                            success = success AndAlso Double.TryParse(sa(5), APMChannels(inputNumber - 1).Value)
                                        ElseIf sa.Length = 3 Then
                                            'apm only
                                            If APMChannels(inputNumber - 1).rawState.ToUpper = "LOW" Then
                                                ' The three-token form has no numbers, so they are
                                                ' derived from the raw state: LOW gives A2DValue 0
                                                ' and Value 0.0, while HIGH or MID gives 1 and 1.0.
                                                APMChannels(inputNumber - 1).A2DValue = 0
                                                APMChannels(inputNumber - 1).Value = 0.0
                                            Else
                                                APMChannels(inputNumber - 1).A2DValue = 1
                                                APMChannels(inputNumber - 1).Value = 1.0
                                            End If

                                        End If

                                    Else
                                        ' The numeric form is "n a2d [value]", e.g. "3 812 4.05"
                                        ' gives channel 3 an A2DValue of 812 and a Value of 4.05.
                                        ' AndAlso checks that APMChannels exists and n > 0 before
                                        ' indexing.
                                        success = success AndAlso APMChannels IsNot Nothing AndAlso inputNumber > 0 AndAlso Int32.TryParse(sa(1), APMChannels(inputNumber - 1).A2DValue)
                                        If (sa.Length > 2) Then
                                            success = success AndAlso Double.TryParse(sa(2), APMChannels(inputNumber - 1).Value)
                                        End If
                                    End If
                                Else
                                    success = False
                                End If
                            Else
                                success = False
                            End If
                        Else
                            success = False
                        End If

                        If success Then
                            Exit While
                        End If
                        numTries += 1
                    End If
                End While

            ' Channel configuration. Normal units reply "n on flags …"; codes 23, 24 and 46 omit
            ' the on field, so every field after the channel shifts left by one (ch = 1).
            Case "cc"
                updateStatus("Reading channel configuration", fm)

                While numTries < 4
                    Dim success As Boolean = True
                    Dim ch As Byte
                    Dim channel As Byte
                    'more testing of the response of unknown units
                    ch = 0
                    ' ch is the shift applied to every index below, e.g. sa(2 - ch) is the flags
                    ' field for both layouts.
                    If BHUnitCode = 23 Or BHUnitCode = 24 Or BHUnitCode = 46 Then ch = 1
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        ' "-0.000" is normalised to "0.000" before splitting.
                        If s.Contains("-0.000") Then
                            Dim log As String = s
                            s = s.Replace("-0.000", "0.000")
                        End If
                        sa = s.Trim.Split(" ")

                        ' Needs at least 5 tokens normally, or 4 for the shifted layout.
                        If sa.Length >= 5 - ch Then
                            cmd.response = s
                            cmd.setting = s
                            If IsNumeric(sa(0)) Then
                                success = success AndAlso Byte.TryParse(sa(0), channel)
                                If success Then success = success AndAlso channel > 0
                                If success Then updateStatus("Reading channel configuration " & CStr(channel), fm)
                                If success Then
                                    With APMChannels(channel - 1)

                                        If BHUnitCode = 23 Or BHUnitCode = 24 Or BHUnitCode = 46 Then

                                            ' The setting drops "n " in the shifted layout and "n
                                            ' on " otherwise, which assumes a one-digit channel.
                                            ' Example: "3 1 80 10 5" gives "80 10 5".
                                            cmd.setting = s.Substring(2)
                                        Else
                                            If success Then
                                                ' The comparison result is turned into "True" or
                                                ' "False" and parsed back, so channelIsOn is True
                                                ' exactly when the second token is "1".
                                                success = success AndAlso Boolean.TryParse(sa(1) = "1", .channelIsOn)
                                            End If
                                            cmd.setting = s.Substring(4)
                                        End If

                                        If success Then
                                            ' The flags field is hexadecimal, checked by prefixing
                                            ' "&H"; for example "C0" is 192.
                                            success = success AndAlso IsNumeric("&H" & sa(2 - ch))
                                        End If
                                        If success Then
                                            Dim tmp As Byte

                                            tmp = Convert.ToByte(sa(2 - ch), 16)
                                            ' The byte is printed in decimal and parsed back into
                                            ' Flags, e.g. "C0" is stored as 192.
                                            success = Integer.TryParse(tmp.ToString, .Flags)
                                        End If

                                        If BHUnitCode = 23 Or BHUnitCode = 24 Or BHUnitCode = 46 Then
                                            ' Shifted layout: bit &H40 set means analog, otherwise
                                            ' digital, and &H10 means on. Example: "50" (&H50) is
                                            ' analog and on.
                                            If success Then .bIsAnalog = (.Flags And &H40) >> 6 = 1
                                            If success Then .bIsDigital = (.Flags And &H40) >> 6 = 0
                                            If success Then .channelIsOn = (.Flags And &H10) >> 4 = 1
                                        Else
                                            ' Other units test &H80 for digital and &H40 for
                                            ' analog independently; channelIsOn came from the on
                                            ' field above.
                                            If success Then .bIsDigital = (.Flags And &H80) >> 7 = 1
                                            If success Then .bIsAnalog = (.Flags And &H40) >> 6 = 1
                                        End If

                                        ' Any five-token reply is read as digital, and so is a
                                        ' four-token reply in the shifted layout when the flags
                                        ' mark it digital. The fields are debounce time and repeat
                                        ' delay.
                                        If (success And .bIsDigital And sa.Length = 5 - ch) Or (success And sa.Length = 5) Then
                                            'digital
                                            success = success AndAlso Int32.TryParse(sa(3 - ch), .DebounceTime)
                                            success = success AndAlso Int32.TryParse(sa(4 - ch), .RepeatDelay)
                                        ElseIf (success And .bIsAnalog And sa.Length = 10 - ch) Or (success And sa.Length = 10 - ch) Then
                                            success = success AndAlso Double.TryParse(sa(3 - ch), .LowThreshold)
                                            success = success AndAlso Double.TryParse(sa(4 - ch), .LowHysteresis)
                                            success = success AndAlso Double.TryParse(sa(5 - ch), .HighThreshold)
                                            success = success AndAlso Double.TryParse(sa(6 - ch), .HighHysteresis)
                                            success = success AndAlso Integer.TryParse(sa(7 - ch), .RepeatDelay)
                                            success = success AndAlso Integer.TryParse(sa(8 - ch), .Persistence)
                                            success = success AndAlso Double.TryParse(sa(9 - ch), .FilterValue)
                                        Else
                                            success = False
                                        End If
                                    End With
                                End If
                            Else
                                success = False
                            End If
                        ElseIf sa.Length = 2 And (BHUnitCode = 23 Or BHUnitCode = 24) Or BHUnitCode = 46 Then
                            ' The short form "n flags" applies to codes 23 and 24 with two tokens.
                            ' Because And binds tighter than Or, code 46 enters this branch with
                            ' any count below four.
                            If IsNumeric(sa(0)) Then
                                success = success AndAlso Byte.TryParse(sa(0), channel)
                                If success Then success = success AndAlso channel > 0
                                If success Then
                                    With APMChannels(channel - 1)
                                        If success Then
                                            ' With ch = 1, sa(1) is the flags field of the
                                            ' two-token reply.
                                            success = success AndAlso IsNumeric("&H" & sa(2 - ch))
                                        End If
                                        If success Then
                                            Dim tmp As Byte

                                            tmp = Convert.ToByte(sa(2 - ch), 16)
                                            success = Integer.TryParse(tmp.ToString, .Flags)
                                        End If

                                        If BHUnitCode = 23 Or BHUnitCode = 24 Or BHUnitCode = 46 Then
                                            ' These are the same bit rules as the shifted layout
                                            ' above, written as masked comparisons instead of
                                            ' shifts.
                                            If success Then .bIsAnalog = (.Flags And &H40) = &H40
                                            If success Then .bIsDigital = Not ((.Flags And &H40) = &H40)
                                            If success Then .channelIsOn = CBool((.Flags And &H10) = &H10)
                                        End If
                                    End With
                                End If
                            End If
                        Else
                            success = False
                        End If
                        If success Then
                            Exit While
                        End If
                        numTries += 1
                    End If
                End While

            ' Only numeric replies that fit an Integer are stored in sampleInterval.
            Case "si"
                updateStatus("Getting sample interval information", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        If Not IsNumeric(s) Then
                            numTries += 1
                        Else
                            ' A numeric reply too large for Integer, or a fractional one, fails
                            ' TryParse and counts as a failed try.
                            If Integer.TryParse(s, Me.sampleInterval) Then
                                cmd.response = s
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While

            ' Calibration reply "n gain offset", e.g. "2 1.002 -15". The gain is read as Double
            ' and the offset as Integer, so "-15.5" fails.
            Case "cg"
                updateStatus("Reading channel calibration configuration", fm)
                While numTries < 4
                    Dim success As Boolean = True
                    Dim ch As Byte
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.Trim.Split(" ")
                        ' Exactly three tokens are required; a doubled space changes the count and
                        ' triggers a retry.
                        If sa.Length = 3 Then
                            If IsNumeric(sa(0)) Then
                                success = success AndAlso Byte.TryParse(sa(0), ch)
                                success = success AndAlso (ch > 0)
                                If success Then
                                    success = success AndAlso Double.TryParse(sa(1), APMChannels(ch - 1).channelCalibrationGain)
                                    success = success AndAlso Integer.TryParse(sa(2), APMChannels(ch - 1).channelCalibrationOffset)
                                End If
                            Else
                                success = False
                            End If
                        Else
                            success = False
                        End If
                        If success Then
                            cmd.response = s
                            cmd.setting = s
                            Exit While
                        Else
                            numTries += 1
                        End If
                    End If
                End While

            ' Scaling reply "n voltsHi voltsLo userHi userLo units", from which a linear gain and
            ' offset are derived.
            Case "ss" ' scaling
                updateStatus("Reading channel calibration configuration", fm)
                While numTries < 4
                    Dim success As Boolean = True
                    Dim ch As Byte
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.Trim.Split(" ")
                        ' Exactly six tokens, so units containing a space fail and are retried.
                        If sa.Length = 6 Then
                            If IsNumeric(sa(0)) Then
                                success = success AndAlso Byte.TryParse(sa(0), ch)
                                success = success AndAlso ch > 0
                                If success Then
                                    updateStatus("Reading channel calibration configuration " & CStr(ch), fm)
                                    success = success AndAlso Double.TryParse(sa(1), APMChannels(ch - 1).ScalingVoltsHi)
                                    success = success AndAlso Double.TryParse(sa(2), APMChannels(ch - 1).ScalingVoltsLo)
                                    success = success AndAlso Double.TryParse(sa(3), APMChannels(ch - 1).ScalingUserHi)
                                    success = success AndAlso Double.TryParse(sa(4), APMChannels(ch - 1).ScalingUserLo)
                                    'NOTE:trimming works around a firmware bug in 1.52 where the scaling units
                                    'are longer than 7 chars
                                    If sa(5).Length > 7 Then
                                        ' The truncation runs before the success check, so
                                        ' ScalingUnits changes even when a numeric field failed to
                                        ' parse.
                                        APMChannels(ch - 1).ScalingUnits = sa(5).Substring(0, 7)
                                    Else
                                        APMChannels(ch - 1).ScalingUnits = sa(5)
                                    End If
                                    If success Then
                                        With APMChannels(ch - 1)
                                            ' Equal volt endpoints would divide by zero, so gain
                                            ' and offset keep their previous values.
                                            If .ScalingVoltsHi - .ScalingVoltsLo <> 0 Then
                                                ' Example: "1 5 1 100 0 PSI" gives gain (100 - 0) /
                                                ' (5 - 1) = 25 and offset 100 - 25 * 5 = -25, so 1 V
                                                ' maps to 0 and 5 V to 100.
                                                .channelGain = (.ScalingUserHi - .ScalingUserLo) / (.ScalingVoltsHi - .ScalingVoltsLo)
                                                .channelOffset = .ScalingUserHi - .channelGain * .ScalingVoltsHi
                                            End If
                                        End With
                                    End If
                                End If
                            Else
                                success = False
                            End If
                        Else
                            success = False
                        End If
                        If success Then
                            cmd.response = s
                            ' The setting drops the leading "n " (one-digit channel), keeping the
                            ' five scaling fields.
                            cmd.setting = s.Substring(2)
                            Exit While
                        Else
                            numTries += 1
                        End If
                    End If
                End While

            ' Accumulator reading for AMR types: one token is the reading, and with two tokens the
            ' second one is. Other shapes, and APM types, count as failed tries.
            Case "sa"

                updateStatus("Getting Accumulator Reading", fm)
                While numTries < 4
                    Dim success As Boolean = True
                    s = doTxRx(unitPort, cmd.code)

                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.Trim.Split(" ")
                        cmd.response = s
                        cmd.setting = s
                        If sa.Length = 2 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Int32.TryParse(sa(1), AMRChannels(0).CurrentRead)
                        ElseIf sa.Length = 1 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Int32.TryParse(sa(0), AMRChannels(0).CurrentRead)
                        Else
                            success = False
                        End If
                        If success Then
                            Exit While
                        End If
                        numTries += 1
                    End If
                End While


            ' Three tokens, or six when the remote site sends extra values; only the first three
            ' are read, as pulses to next increment, current reading and captured reading.
            Case "ga"
                'Iridium moves to UniversalConfig V1.282 and greater
                updateStatus("Getting Accumulator Reading", fm)

                While numTries < 4
                    Dim success As Boolean = True
                    s = doTxRx(unitPort, cmd.code)

                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else


                        sa = s.Trim.Split(" ")
                        cmd.response = s
                        cmd.setting = s
                        If (sa.Length = 3 Or sa.Length = 6) And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then ' 3 but radios that have data on a remote site send 6 values
                            'AMR
                            success = success AndAlso Int32.TryParse(sa(0), AMRChannels(0).PulsesToNextIncrement)
                            success = success AndAlso Int32.TryParse(sa(1), AMRChannels(0).CurrentRead)
                            success = success AndAlso Int32.TryParse(sa(2), AMRChannels(0).CapturedRead)
                        Else
                            success = False
                        End If
                        If success Then
                            Exit While
                        End If
                        numTries += 1
                    End If
                End While

            ' AMR replies are handled as in the sa case. An APM reply of one token writes the
            ' second accumulator's Value.
            Case "a2"

                updateStatus("Getting Accumulator 2 Reading", fm)
                While numTries < 4
                    Dim success As Boolean = True
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.Trim.Split(" ")
                        cmd.response = s
                        cmd.setting = s
                        If sa.Length = 2 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Int32.TryParse(sa(1), AMRChannels(0).CurrentRead)
                        ElseIf sa.Length = 1 And (Me.unitType = "AMR6" Or Me.unitType.Contains("RM10")) Then
                            'AMR
                            success = success AndAlso Int32.TryParse(sa(0), AMRChannels(0).CurrentRead)
                        ElseIf sa.Length = 1 And (Me.unitType.Contains("4AM") Or Me.unitType.Contains("RM")) Then
                            'APM
                            If APMaccumulators.Length >= 1 Then
                                success = success AndAlso Int32.TryParse(sa(0), APMaccumulators(1).Value)
                            End If
                        Else
                            success = False
                        End If
                        If success Then
                            Exit While
                        End If
                        numTries += 1
                    End If
                End While

            Case "uo" ' unit options so far only UTC

                ' version_number reads globals.device.firmwareVersion, e.g. "V1.18" gives 1.18.
                Dim version As Decimal = version_number()
                ' Similar to the unitType setter's test, but here AMR6 on SAT passes without a
                ' version check, and APM4AM on SAT needs version 1.17 or later. When the test
                ' fails nothing is sent and -1 is returned.
                If globals.device.hardwareName.Contains("RM401") Or globals.device.hardwareName = "SDT16-SAT" Or _
                    globals.device.hardwareName.Contains("RM3011") Or
                    globals.device.hardwareName.Contains("RM3012") Or
                    ((globals.device.unitType.Contains("RM2012")) Or
                    (globals.device.unitType.Contains("RM2010"))) Or
                    (globals.device.unitType.Contains("AMR6") And globals.device.radio.radioType = "SAT") Or
                    ((globals.device.hardwareName.Contains("APM4AM") And globals.device.radio.radioType = "SAT") And version >= 1.17D) Then '2018-09-04, SDT16-SAT with V1.18

                    updateStatus("Getting UTC offset information", fm)
                    While numTries < 4
                        s = doTxRx(unitPort, cmd.code)
                        If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                            numTries += 1
                        Else
                            If Not IsNumeric(s) Then
                                numTries += 1
                            Else
                                ' hasUTCOffset is set before clamping; the stored offset is then
                                ' limited to -13..13, e.g. "-15" becomes -13 and "20" becomes 13.
                                If Integer.TryParse(s, Me.UTCoffset) Then
                                    Me.hasUTCOffset = True
                                    'itegers do not translate well across ranges, so lets say the range is -13 to +13
                                    'only because -13 is 27 and 14 is way beyond 26.
                                    If UTCoffset < -13 Then
                                        UTCoffset = -13
                                    End If
                                    If UTCoffset > 13 Then
                                        UTCoffset = 13
                                    End If
                                    cmd.response = s
                                    cmd.setting = s
                                    Exit While
                                Else
                                    numTries += 1
                                End If
                            End If
                        End If
                    End While
                End If

                'interruptor (electrical transformer for-lack-of-a-better-word) commands
            Case "i0" ' interrupter mode
                ' The mode number goes to APMInterrupterMode and cmd.setting, while cmd.response
                ' gets text: 0 "Off", 1 "Daily", any other nonzero value "Start/Stop".
                updateStatus("Getting Interrupter Mode", fm)

                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        If Not IsNumeric(s) Then
                            numTries += 1
                        Else
                            If Integer.TryParse(s, Me.APMInterrupterMode) Then
                                cmd.response = CStr(IIf(CDbl(s) = 0, "Off", IIf(CDbl(s) = 1, "Daily", IIf(CBool(s), "Start/Stop", "Continuous"))))
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While
            Case "i1" ' interrupter on/off times

                updateStatus("Getting Interrupter On/Off Time", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        ' The reply is split at its first space into on and off values, each
                        ' divided by ten.
                        Dim idx As Integer = s.IndexOf(" ")

                        If Not IsNumeric(s.Substring(0, idx)) Or Not IsNumeric(s.Substring(idx + 1)) Then
                            numTries += 1
                        Else
                            If Decimal.TryParse(CDbl(s.Substring(0, idx).Trim) / 10, Me.APMInterrupterOnTime) And Decimal.TryParse(CDbl(s.Substring(idx + 1).Trim) / 10, Me.APMInterrupterOffTime) Then
                                cmd.response = s
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While
            ' Needs at least six numeric tokens: year, month, day, hour, minute and a sixth that
            ' is checked but not stored. Month and day are zero-padded, e.g. "3" becomes "03".
            Case "i2" ' interrupter start time/date

                updateStatus("Getting Interrupter Start Time", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.ToLower.Split(" ")
                        If sa.Length >= 6 Then
                            If IsNumeric(sa(0)) AndAlso IsNumeric(sa(1)) AndAlso IsNumeric(sa(2)) AndAlso IsNumeric(sa(3)) AndAlso IsNumeric(sa(4)) AndAlso IsNumeric(sa(5)) Then
                                Dim sYear As String = sa(0)
                                Dim sMonth As String = sa(1).PadLeft(2, "0")
                                Dim sDay As String = sa(2).PadLeft(2, "0")
                                Dim sHour As String = sa(3)
                                Dim sMin As String = sa(4)
                                Dim startDateStr As String = sMonth & "/" & sDay & "/" & sYear & " " & sHour & ":" & sMin
                                Dim startDate As Date
                                ' The rebuilt "MM/dd/yyyy H:mm" text is validated with
                                ' Date.TryParse in the current culture before date and time are
                                ' stored as separate strings.
                                If Date.TryParse(startDateStr, startDate) Then
                                    Me.APMInterrupterStartDate = sMonth & "/" & sDay & "/" & sYear
                                    Me.APMInterrupterStartTime = sHour & ":" & sMin
                                    cmd.response = s
                                    cmd.setting = s
                                    Exit While
                                End If
                                numTries += 1
                            Else
                                numTries += 1
                            End If
                        Else
                            numTries += 1
                        End If
                    End If
                End While
            ' Same layout and validation as i2, written into the stop date and stop time.
            Case "i3" ' interrupter stop time/date
                updateStatus("Getting Interrupter Stop Time", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.ToLower.Split(" ")
                        If sa.Length >= 6 Then
                            If IsNumeric(sa(0)) AndAlso IsNumeric(sa(1)) AndAlso IsNumeric(sa(2)) AndAlso IsNumeric(sa(3)) AndAlso IsNumeric(sa(4)) AndAlso IsNumeric(sa(5)) Then
                                Dim sYear As String = sa(0)
                                Dim sMonth As String = sa(1).PadLeft(2, "0")
                                Dim sDay As String = sa(2).PadLeft(2, "0")
                                Dim sHour As String = sa(3)
                                Dim sMin As String = sa(4)
                                Dim StopDateStr As String
                                StopDateStr = sMonth & "/" & sDay & "/" & sYear & " " & sHour & ":" & sMin
                                Dim stopDate As Date
                                If Date.TryParse(StopDateStr, stopDate) Then
                                    Me.APMInterrupterStopDate = sMonth & "/" & sDay & "/" & sYear
                                    Me.APMInterrupterStopTime = sHour & ":" & sMin
                                    cmd.response = s
                                    cmd.setting = s
                                    Exit While
                                Else
                                    numTries += 1
                                End If
                            Else
                                numTries += 1
                            End If
                        Else
                            numTries += 1
                        End If
                    End If
                End While
            Case "i4" ' interrupter output and sync mode
                updateStatus("Getting Interrupter Output and Sync Mode", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        ' Reads single characters at positions 0 and 2, e.g. "1 0" gives Output
                        ' True and Sync False; multi-digit values are not supported.
                        If Not IsNumeric(s.Substring(0, 1)) Or Not IsNumeric(s.Substring(2, 1)) Then
                            numTries += 1
                        Else
                            ' Int32 parses into Boolean fields through ByRef conversion, so any
                            ' nonzero digit becomes True.
                            If Int32.TryParse(s.Substring(0, 1), Me.APMInterrupterOutput) And Int32.TryParse(s.Substring(2, 1), Me.APMInterrupterSync) Then
                                cmd.response = s
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While
            Case "i5" ' interrupter interference parms
                updateStatus("Getting Interrupter Interference Parameters", fm)
                While numTries < 4
                    Dim firstSpace As Integer
                    Dim lastSpace As Integer
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        ' Three numbers are split at the first and last spaces; the middle
                        ' substring is everything between them.
                        firstSpace = s.IndexOf(" ")
                        lastSpace = s.Trim.LastIndexOf(" ")
                        If Not IsNumeric(s.Substring(0, firstSpace)) Or Not IsNumeric(s.Substring(firstSpace + 1, lastSpace - (firstSpace + 1))) Or Not IsNumeric(s.Substring(lastSpace + 1)) Then
                            numTries += 1
                        Else
                            ' Example: "3 2 15" gives NumUnits 3, UnitNum 2 and Delay 1.5.
                            If Int32.TryParse(s.Substring(0, firstSpace), Me.APMInterrupterNumUnits) And Int32.TryParse(s.Substring(firstSpace + 1, lastSpace - (firstSpace + 1)), Me.APMInterrupterUnitNum) And Decimal.TryParse(CDbl(s.Substring(lastSpace + 1)) / 10, Me.APMInterrupterDelay) Then
                                cmd.response = s
                                cmd.setting = s
                                ' The comparison is on text, so "01 1 0" counts as interference
                                ' enabled even though it is numerically the same as "1 1 0".
                                If (s.Substring(0, firstSpace) <> "1") Or (s.Substring(firstSpace + 1, lastSpace - (firstSpace + 1)) <> "1") Or (s.Substring(lastSpace + 1) <> "0") Then
                                    Me.APMInterferenceEnabled = True
                                Else
                                    Me.APMInterferenceEnabled = False
                                End If
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While
            Case "i9" ' interrupter enabled status
                updateStatus("Getting Interrupter Enabled Status", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        If Not IsNumeric(s) Then
                            numTries += 1
                        Else
                            ' Any nonzero integer converts to True.
                            If Int32.TryParse(s, Me.APMInterrupterEnabled) Then
                                cmd.response = s
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While

            Case "LO" ' interrupter GPS coordinates

                updateStatus("Getting Interrupter GPS Coordinates", fm)
                While numTries < 4
                    Dim firstSpace As Integer
                    Dim lastSpace As Integer
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        ' Same split as i5: latitude, longitude and elevation, read as decimals.
                        firstSpace = s.IndexOf(" ")
                        lastSpace = s.Trim.LastIndexOf(" ")
                        If Not IsNumeric(s.Substring(0, firstSpace)) Or Not IsNumeric(s.Substring(firstSpace + 1, lastSpace - (firstSpace + 1))) Or Not IsNumeric(s.Substring(lastSpace + 1)) Then
                            numTries += 1
                        Else
                            If Decimal.TryParse(s.Substring(0, firstSpace), Me.APMInterrupterLatitude) And Decimal.TryParse(s.Substring(firstSpace + 1, lastSpace - (firstSpace + 1)), Me.APMInterrupterLongitude) And Decimal.TryParse(s.Substring(lastSpace + 1), Me.APMInterrupterElevation) Then
                                cmd.response = s
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If
                        End If
                    End If
                End While

            ' Needs at least 12 tokens. Position 4 is the antenna code, 6 the satellite count, 9
            ' elevation, 10 longitude and 11 latitude; the other positions are not read.
            Case "GS" ' GPS Status

                updateStatus("Getting GPS Status Information", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.ToLower.Split(" ")
                        Dim num0 As Integer
                        Dim num1 As Integer
                        Dim num2 As Decimal
                        Dim num3 As Decimal
                        Dim num4 As Decimal
                        If sa.Length >= 12 Then
                            If IsNumeric(sa(4)) Then
                                If Integer.TryParse(sa(4), num0) Then
                                    If IsNumeric(sa(6)) Then
                                        If Integer.TryParse(sa(6), num1) Then
                                            If IsNumeric(sa(9)) Then
                                                If Decimal.TryParse(sa(9), num2) Then
                                                    If IsNumeric(sa(10)) Then
                                                        If Decimal.TryParse(sa(10), num4) Then
                                                            If IsNumeric(sa(11)) Then
                                                                If Decimal.TryParse(sa(11), num3) Then
                                                                    Me.APMNumberSatellites = num1
                                                                    Me.APMInterrupterElevation = num2
                                                                    Me.APMInterrupterLongitude = num4
                                                                    Me.APMInterrupterLatitude = num3
                                                                    ' IIf evaluates every branch, which is harmless here
                                                                    ' because all of them are constant strings.
                                                                    Me.APMAntennaStatus = IIf(num0 = 0, "OK", IIf(num0 = 1, "Antenna Open", IIf(num0 = 2, "Not Used", IIf(num0 = 3, "Antenna Shorted", "N/A"))))
                                                                    cmd.response = s
                                                                    cmd.setting = s
                                                                    Exit While
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Every failed nested check falls through to this single retry count.
                        numTries += 1

                    End If
                End While
            Case "MV"
                updateStatus("Getting Battery/Solar/DC voltages", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        sa = s.ToLower.Split(" ")
                        'total hack, but trying to have something to release
                        If Me.unitType = "RM3012" Then
                            Dim sb() As String
                            Dim names(3) As String
                            Dim volts(3) As Decimal
                            Dim count = 0
                            ' The RM3012 reply is lowercased "name:value" pairs, e.g. "DC:24.1
                            ' BAT:12.8 12V:12.0" gives DC 24.1, battery 12.8 and internal 12 V
                            ' 12.0.
                            For i = 0 To sa.Length - 1
                                sb = sa(i).Split(":")
                                If sb.Length >= 2 Then
                                    names(i) = sb(0)
                                    If Decimal.TryParse(sb(1), volts(i)) Then
                                        count += 1
                                    End If
                                End If
                            Next
                            ' All three values must parse, and the names must be dc, bat and 12v
                            ' in exactly that order.
                            If count = 3 And names(0) = "dc" And _
                                names(1) = "bat" And _
                                names(2) = "12v" Then
                                Me.APMDCVolts = volts(0)
                                Me.APMBatteryVolts = volts(1)
                                Me.APMInternal12Volts = volts(2)
                                cmd.response = s
                                cmd.setting = s
                                Exit While
                            Else
                                numTries += 1
                            End If

                        Else
                            ' Other units send at least three numbers: battery, solar, DC, e.g.
                            ' "12.8 18.2 0.0".
                            Dim volts(3) As Decimal
                            If IsNumeric(sa(0)) Then
                                If Decimal.TryParse(sa(0), volts(0)) Then
                                    If sa.Length > 2 Then
                                        If IsNumeric(sa(1)) Then
                                            If Decimal.TryParse(sa(1), volts(1)) Then
                                                If IsNumeric(sa(2)) Then
                                                    If Decimal.TryParse(sa(2), volts(2)) Then
                                                        Me.APMBatteryVolts = volts(0)
                                                        Me.APMSolarVolts = volts(1)
                                                        Me.APMDCVolts = volts(2)
                                                        cmd.response = s
                                                        cmd.setting = s
                                                        Exit While
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            numTries += 1

                        End If


                    End If
                End While

            ' Four integer outage parameters; the loop is skipped for RM3012 replies.
            Case "AF" ' AC Power Outages
                updateStatus("Getting AC Power Outages Parameters", fm)
                While numTries < 4
                    s = doTxRx(unitPort, cmd.code)
                    If s Is Nothing Or s.Length = 0 Or s = "" Or s.ToUpper.Contains("OK") Or s.ToUpper.Contains("ERR") Then
                        numTries += 1
                    Else
                        Dim sa2() As String = s.Split(" ")
                        If Me.unitType = "RM3012" Then
                            Continue While
                        End If

                        Dim its(3) As Integer

                        its(0) = 0
                        its(1) = 0
                        its(2) = 0
                        its(3) = 0


                        ' Example: "30 60 10 20" gives FailTime 30, RestoreTime 60,
                        ' FailInterrupterTime 10 and RestoreInterrupterTime 20.
                        If sa2.Length >= 4 Then
                            If IsNumeric(sa2(0)) Then
                                If Int32.TryParse(sa2(0), its(0)) Then
                                    If IsNumeric(sa2(1)) Then
                                        If Int32.TryParse(sa2(1), its(1)) Then
                                            If IsNumeric(sa2(2)) Then
                                                If Int32.TryParse(sa2(2), its(2)) Then
                                                    If IsNumeric(sa2(3)) Then
                                                        If Int32.TryParse(sa2(3), its(3)) Then
                                                            Me.APMFailTime = its(0)
                                                            Me.APMRestoreTime = its(1)
                                                            Me.APMFailInterrupterTime = its(2)
                                                            Me.APMRestoreInterrupterTime = its(3)
                                                            cmd.response = s
                                                            cmd.setting = s
                                                            Exit While
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        numTries += 1

                    End If
                End While
            ' Unknown codes send nothing and return -1; the message box appears only in debug
            ' mode.
            Case Else
                If bDebugMode = True Then
                    MsgBox("Command """ & cmd.code & """ is not parsed. [Ref bhunit]")
                End If
        End Select

    End Function

    ' Get Port Lock
    Public Function get_port(ByRef unitPort As bhCom, ByVal time_msec As Integer) As Boolean

        ' Polls the shared is_in_use flag, calling DoEvents so other UI events, which may start
        ' their own exchanges, keep running.
        Dim endTimeTicks As Long = GetTickCount() + time_msec
        Do While (unitPort.is_in_use = True) AndAlso GetTickCount() < endTimeTicks
            Application.DoEvents()
        Loop
        ' Reports the flag as it stands when the loop ends, so a zero time_msec returns at once.
        Return Not (unitPort.is_in_use)
    End Function


    ''' <summary>
    ''' Waits briefly for the port, claims it, flushes it, sends cmd and waits for a line. It then
    ''' removes the echoed command from the reply and releases the port. It returns "" on busy port,
    ''' timeout or no reply, never Nothing.
    ''' </summary>
    Public Function doTxRx(ByRef unitPort As bhCom, ByRef cmd As String) As String
        'If we attempt a TxRx low level transaction too quickly after a prior one as for example in reading channel info,
        'we don't give the triple receive time sufficient time to do its job.
        'In this special use case, wait up to 5 seconds for the readline to complete else it's safe to 
        'start another tx-rx transaction.

        '  If the port is in use wait 100 ms. 
        '  This is just a small delay, but should be enough
        doTxRx = ""
        ' If the port is still busy after 100, "" is returned without sending; callers count "" as
        ' a failed try and retry.
        If get_port(unitPort, 100) = False Then
            Return ""
        End If
        ' There is no Return between here and the release at the end, so every normal path clears
        ' the flag.
        unitPort.is_in_use = True
        ' Clearing the previous response first means text from an earlier exchange cannot be read
        ' back as this reply.
        unitPort.sResponse = ""

        With unitPort
            strResponse = ""
            ' The flush runs before the send, so only output produced after cmd goes out can
            ' satisfy HaveResponse.
            .flushQueue()
            .Output = cmd
        End With 'unitPort

        Dim endTicks As Long
        Dim receiveWait As Single
        ' The wait depends on the command prefix: 10000 for mg, 500 for mp and 200 otherwise.
        receiveWait = getReceiveWait(cmd)
        endTicks = GetTickCount() + receiveWait


        ' The loop ends at the deadline, when a line has arrived or when the port reports a
        ' timeout, whichever comes first.
        While (GetTickCount() < endTicks) And unitPort.HaveResponse = False And unitPort.IsTimeout = False
            Application.DoEvents()
            'In AciiComm HaveResponse gets set when a linefeed has been received.
        End While
        ' On timeout, any partial text is discarded.
        If unitPort.IsTimeout = False Then
            doTxRx = unitPort.sResponse
        Else
            doTxRx = ""
        End If


        ' Normalising Nothing to "" lets every caller use .Length and .ToUpper without a null
        ' check.
        If doTxRx = Nothing Then doTxRx = ""
        ' The echo is removed only when the reply begins with the exact command, compared by
        ' StartsWith.
        If doTxRx.Length >= cmd.Length Then
            If doTxRx.StartsWith(cmd) = True Then
                'remove the command from the response.
                If cmd Like "m[sgrc] *" Then
                    ' For ms, mg, mr, mc, cc, gi, ss and ac with an argument, only the code and
                    ' its space are removed, so the argument stays. Example: echo "cc 3 1 80 10 5"
                    ' becomes "3 1 80 10 5", which GetData's cc case reads as channel 3.
                    doTxRx = doTxRx.Substring(3).Trim() 'remove the command of the format 'xx x'
                ElseIf cmd Like "cc *" Then
                    doTxRx = doTxRx.Substring(3).Trim() 'channel configuration remove the command of the format 'xx x'
                ElseIf cmd Like "gi *" Then
                    doTxRx = doTxRx.Substring(3).Trim() 'channel input remove the command of the format 'xx x'
                ElseIf cmd Like "ss *" Then
                    doTxRx = doTxRx.Substring(3).Trim() 'channel scaling remove the command of the format 'xx x'
                ElseIf cmd Like "ac *" Then
                    doTxRx = doTxRx.Substring(3).Trim() 'accumulter configuration remove the command of the format 'xx x'
                Else
                    ' Other commands lose the whole echoed command, e.g. "gv APM4AM-SAT V1.18"
                    ' becomes "APM4AM-SAT V1.18", and "ct 1 06:00:00" becomes "06:00:00".
                    doTxRx = doTxRx.Substring(cmd.Length).Trim()
                End If

            End If
        End If

        If unitPort.HaveResponse = True Then
            ' After an RM30 mg or mr command, waits for "ok m" in the raw response and then
            ' flushes what remains.
            If globals.device.unitType.Contains("RM30") AndAlso (cmd.StartsWith("mg") Or cmd.StartsWith("mr")) Then


                ' This uses the bhCom's own getReceiveWait, not the private one in this class.
                endTicks = GetTickCount() + unitPort.getReceiveWait(cmd)


                Do
                Loop While (GetTickCount() < endTicks And (unitPort.sResponse.ToLower.Contains("ok m") = False))
                ' The loop above has an empty body with no DoEvents call. After it, the flush
                ' discards any remaining lines before the port is released.
                unitPort.flushQueue()

            End If
        End If

        ' Releases the port claimed above so the next get_port call succeeds.
        unitPort.is_in_use = False

    End Function

    ''' <summary>
    ''' Returns the receive window doTxRx waits for. The prefix is lowercased first, so "MG 3" and
    ''' "mg 3" both get 10000. Commands shorter than two characters get 0, which ends the wait at
    ''' once.
    ''' </summary>
    Private Function getReceiveWait(ByRef cmd As String) As Single

        If cmd.Length >= 2 Then
            Select Case cmd.ToLower.Substring(0, 2)
                Case "mg"
                    ' The longest window, for mg commands.
                    Return 10 * 1000 ' RM 30xx
                Case "mp"
                    Return 500 ' RM 30xx
                Case Else
                    ' The default of 200 applies to every prefix other than mg and mp, including
                    ' all the two-letter codes GetData handles.
                    Return 0.2 * 1000 ' RM 10xx
            End Select
        Else
            Return 0
        End If

    End Function
End Class
