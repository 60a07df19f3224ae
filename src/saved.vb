' Saves and restores serial port, protocol and baud settings through My.Settings and reads the
' cloud URL and mode flags. It also turns the connected unit's state, held in the shared device
' object, into a diagnostic log, a cloud XML string or a plain-text template. The global sProtocol
' picks the format throughout: 1 means text command lists and 2 means ICP opcode/offset pairs.
' WriteTemplateFile and ReadTemplateFile work as a pair: the reader checks the first line against
' the current unit and then sends each later line back to the device. Option Compare Text makes
' string = and Select Case comparisons here case-insensitive, but String.Contains stays
' case-sensitive.
Option Compare Text

Module saved
    Private cfgFilePath As String = Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + "\bh_options.cfg"
    Public configFile As System.IO.FileStream


    ''' <summary>
    ''' Full path of the serial traffic log, set by setSerialLogFileName. When it is passed to
    ''' WriteSerialLogFile, an empty value makes that method return without writing.
    ''' </summary>
    Public SerialLogFileName As String

#Region " Cloud Information "


    ''' <summary>
    ''' Picks the test or production cloud URL from application settings. Any exception while
    ''' reading the setting returns an empty string, so callers should treat "" as having no URL.
    ''' </summary>
    Public Function GetCloudURL(ByVal testing As Boolean) As String
        Try
            If testing Then
                Return My.Settings.TestCloudURL
            Else
                Return My.Settings.CloudURL
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The setting is converted to Boolean and then implicitly to String, so callers get "True" or
    ''' "False". A failed read or conversion also gives "False".
    ''' </summary>
    Public Function GetCloudStatus() As String
        Try
            Return CBool(My.Settings.Thunderhead)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like GetCloudStatus but for the cloud testing-mode flag: it returns "True" or "False"
    ''' as a string, and "False" on failure.
    ''' </summary>
    Public Function GetCloudTest() As String
        Try
            Return CBool(My.Settings.IsCloudTestingMode)
        Catch ex As Exception
            Return False
        End Try

    End Function


#End Region
    ''' <summary>
    ''' Reads the saved port from the configuration file.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadPortFromConfigFile() As Byte
        ' 0 is the fallback when the saved port setting is missing or cannot be converted to a
        ' Byte, so callers must treat port 0 as no saved port.
        Dim PortNumber As Byte = 0


        ' Read the serial port setting directly from the last used
        Try
            PortNumber = My.Settings.SavedPort
        Catch ex As Exception
            PortNumber = 0

        End Try

        Return PortNumber
    End Function

    ''' <summary>
    ''' Writes the port and protocol to the configuration file.
    ''' This saved configuration file is located in the local application data folder.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WritePortToConfigFile(ByVal PortNumber As Byte, ByVal Protocol As Byte, ByVal NewBaud As Integer)
        ' The three values are assigned in order. If one assignment fails, a message box appears
        ' and the remaining assignments are skipped, so earlier values keep their new settings.
        Try
            ' Set the system setting's port and protocol value to the current managed setting values.
            My.Settings.SavedPort = PortNumber
            My.Settings.SavedSerialProtocol = Protocol
            My.Settings.savedBaud = NewBaud
        Catch TCFex As Exception
            MsgBox("Could not save port information: " & TCFex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Attempts to read the saved protocol from the last save
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function readSavedProtocolFromConfigFile() As Byte
        ' Defaults to 0 and stays 0 when the setting cannot be read. Unlike WritePortToConfigFile,
        ' no message is shown.
        Dim protocol As Byte = 0
        Try
            protocol = My.Settings.SavedSerialProtocol
        Catch TCFex As Exception
            ' Otherwise, just ignore.
        End Try
        Return protocol
    End Function

    ''' <summary>
    ''' Uses the same silent fallback as the protocol reader: 0 is returned when the saved baud rate
    ''' cannot be read.
    ''' </summary>
    Public Function readSavedBaudFromConfigFile() As Integer
        Dim br As Integer = 0
        Try
            br = My.Settings.savedBaud
        Catch TCFex As Exception
            ' Otherwise, just ignore.
        End Try
        Return br
    End Function


    ''' <summary>
    ''' Writes all collected diagnostic information to the log file.
    ''' </summary>
    ''' <remarks></remarks>
    Sub WriteLogFile(ByVal thisLogFile As String)
        Dim fwVer As Decimal

        ' Firmware version is held as a Decimal so the Modbus section can compare it numerically
        ' against 2.08D.
        fwVer = device.version_number

        ' Determine if the logFileName is >ok<
        If IsNothing(thisLogFile) Then
            ' A null file name returns before anything is opened; the message appears only in
            ' debug mode.
            If bDebugMode Then
                MsgBox("Log file name is not valid.")
            End If
            Return
        End If

        ' If the log file name is abnormal, don't save it. The thought is
        ' if the file name is abnormal, then you should be receiving a log file name
        ' when connected to the unit.
        If thisLogFile.ToUpper.Contains("UNKNOWN") Or thisLogFile.Contains("n/a") Then
            ' Names containing "UNKNOWN" in any letter case are skipped. The "n/a" test uses
            ' String.Contains, which is case-sensitive, so "N/A" is not caught by it.
            Return
        End If


        Dim j As Byte
        Dim A2DP As APMChannel


        ' AppendText creates the file if needed and adds each report after any earlier ones, so
        ' one file collects successive snapshots of the unit.
        Using lfWriter As System.IO.StreamWriter = System.IO.File.AppendText(thisLogFile)

            With lfWriter

                ' Draw line
                For j = 1 To 70
                    ' Each report is framed by a row of 70 underscores and a row of 70 copies of
                    ' character code 175; the same frame closes the protocol 1 report.
                    .Write(ChrW(&H5F))
                Next
                .WriteLine()
                For j = 1 To 70
                    .Write(Chr(175))
                Next
                .WriteLine()


                ' Title
                .WriteLine(">> Settings for Serial Number {0}", device.serialNumber)


                ' Log name, date, and type of file this is.
                .WriteLine("{0} {1}", Date.Now.ToLongDateString, Date.Now.ToLongTimeString)
                .WriteLine("Event Log Name: " & thisLogFile.Substring(thisLogFile.LastIndexOf("\") + 1))
                .WriteLine("Folder saved in: " & thisLogFile.Substring(0, thisLogFile.LastIndexOf("\")))

                .WriteLine(device.unitNameDisplayed)
                .WriteLine("   Unit type: " & device.unitType)
                .WriteLine("   Communications type: " & device.radio.radioType)
                .WriteLine()

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' IF sProtocol = 1 ( THEN REGULAR )
                If sProtocol = 1 Then


                    ' Begin Communication settings
                    .WriteLine("==================")
                    ' The regular-protocol report dumps radio, Modbus, AMR, APM, power and general
                    ' fields from the device object. Any sProtocol value other than 1 or 2 leaves
                    ' the report with only the header written above.
                    .WriteLine("Communication Settings")
                    .WriteLine("==================")
                    ' Communication fields are written for every radio type, with no check on
                    ' which of them apply to the unit's radio.
                    .WriteLine("Aeris Carrier: " & device.radio.aerCarrier)
                    .WriteLine("Preferred Carrier: " & device.radio.aerCarrierPreferred)
                    .WriteLine("Aeris channel: " & device.radio.AerChannel)
                    .WriteLine("Aeris Current SID: " & device.radio.AerSIDCurrent)
                    .WriteLine("Aeris Exclude 1 SID: " & device.radio.AerSIDExclude1)
                    .WriteLine("Aeris Exclude 2 SID: " & device.radio.AerSIDExclude2)
                    .WriteLine("Aeris Home SID: " & device.radio.AerSIDHome)
                    .WriteLine("Daily packets: " & device.radio.dailyPackets)
                    .WriteLine("GSM report destination: " & device.radio.gsmReportDestination)
                    .WriteLine("GSM report origin: " & device.radio.gsmReportOrigin)
                    .WriteLine("Packet delay: " & device.radio.packetDelay)
                    .WriteLine("Radio ESN: " & device.radio.radioESN)
                    .WriteLine("Radio ISN: " & device.radio.radioISN)
                    .WriteLine("Radio MIN: " & device.radio.radioMIN)
                    .WriteLine("GSM SIM: " & device.radio.radioSIM)
                    .WriteLine("Orbcomm Gateway number  : " & device.radio.orbGateway)
                    .WriteLine("Skywave Gateway number  : " & device.radio.satGateway)
                    .WriteLine("Radio Version: " & device.radio.radioVersion)
                    .WriteLine("Retry Delay: " & device.radio.RetryDelay)
                    .WriteLine("RSSI: " & device.radio.RSSI)
                    .WriteLine("Unit ISN: " & device.radio.UnitISN)
                    ' End Communications settings

                    ' BEGIN MODBUS

                    If device.modbus.ChannelCount <= 0 Then

                    Else

                        ' Modbus details are written only when the device reports at least one
                        ' Modbus channel.
                        .WriteLine("==================")
                        .WriteLine("Modbus Settings")
                        .WriteLine("==================")

                        ' MODBUS GENERAL


                        .WriteLine("Modbus Protocol: " & device.modbus.setProtocol)
                        ' The protocol code is looked up first, so an unknown code still produces
                        ' a line rather than a missing-key exception from the dictionary.
                        If device.modbus.modbusProtocols.ContainsKey(device.modbus.setProtocol) Then

                            .WriteLine("Modbus Protocol Description: " & device.modbus.modbusProtocols.Item(device.modbus.setProtocol))
                        Else
                            .WriteLine("Modbus Protocol Description not available")
                        End If
                        .WriteLine("Modbus Unit ID: " & device.modbus.UnitID)

                        .WriteLine("Modbus Alarm Delay: " & device.modbus.AlarmDelay)

                        ' Alarm on input
                        .WriteLine("Modbus Alarm Input: " & device.modbus.AlarmInput)
                        .WriteLine("Modbus Alarm Input Condition: " & device.modbus.AlarmInputCondition)

                        'check if RM301 or if SDT16 and satellite, then display debounce
                        If device.unitType.Contains("RM301") Or ((device.unitType = "SDT16") And (device.radio.radioType = "SAT") And (fwVer >= 2.08D)) Then

                            ' Debounce is reported for any unit type containing RM301, or for an
                            ' SDT16 with a SAT radio on firmware 2.08 or later. For example, an
                            ' SDT16 SAT unit at 2.07 skips this line.
                            .WriteLine("Modbus Debounce Setting ( in seconds ): " & device.modbus.Debounce.ToString)
                        End If
                        .WriteLine("Modbus baudrate: " & device.modbus.BaudRate)

                        .WriteLine("Modbus revised baudrate: " & device.modbus.BaudRateRevised)


                        .WriteLine("      Baud rate: " & device.modbus.mbBaudrate)
                        .WriteLine("      Data bits: " & device.modbus.mbDataBits)
                        .WriteLine("      Stop bits: " & device.modbus.mbStopBits)
                        .WriteLine("      Parity: " & device.modbus.mbParity)


                        .WriteLine("      Interface Type: " & device.modbus.mbInterfaceType)
                        .WriteLine("      Delay: " & device.modbus.mbDelay)


                        .WriteLine("Modbus inter register delay: " & device.modbus.InterRegisterDelay)
                        Dim mbr As modbusRegister
                        For Each mbr In device.modbus.Registers
                            ' j takes the register's own number and is then used as the index into
                            ' Registers, so the output assumes each register's regNumber matches
                            ' its position in the collection.
                            j = mbr.regNumber


                            ' Channels are shown one-based: a register with regNumber 0 is printed
                            ' as Modbus Channel 1.
                            .WriteLine("Modbus Channel " & CStr(mbr.regNumber + 1))



                            ' general


                            .WriteLine("     Register Index: " & device.modbus.Registers(j).regNumber)
                            .WriteLine("     Mapped: " & device.modbus.Registers(j).mapped)
                            ' modbusDataTypes is indexed by the register's DataType, so every data
                            ' type in use needs an entry there.
                            .WriteLine("     Data type: " & device.modbus.Registers(j).DataType & " " & _
                         device.modbus.modbusDataTypes(device.modbus.Registers(j).DataType))


                            .WriteLine("     " & device.modbus.CaptionRegister & ": " & device.modbus.Registers(j).RegAddress)
                            .WriteLine("     Register contents: " & device.modbus.Registers(j).RegContents)
                            .WriteLine("     Register reading: " & device.modbus.Registers(j).RegReading)

                            .WriteLine("     Register scale: " & device.modbus.Registers(j).Scale)
                            .WriteLine("     " & device.modbus.CaptionUnitAddress & ": " & device.modbus.Registers(j).unitAddress)
                            .WriteLine("     Transmit flags: " & device.modbus.Registers(j).TxFlags)
                            .WriteLine("     Double register: " & device.modbus.Registers(j).isDouble)

                            ' If protocol is ModbusRTU or Modbus ASCII
                            ' Write out the register type

                            Select Case device.modbus.setProtocol
                                ' The register type is reported only for the "R" and "A" protocol
                                ' codes. Option Compare Text lets lowercase "r" and "a" match as
                                ' well.
                                Case "R", "A"
                                    Dim regType As String
                                    ' The "0000" format pads to at least four digits, and the type
                                    ' comes from the leading digit of a longer number. For
                                    ' example, 40001 gives "4", a holding register, while 12
                                    ' becomes "0012", which is only four characters long, so no
                                    ' type line is printed.
                                    regType = device.modbus.Registers(j).regNumber.ToString("0000")
                                    If regType.Length > 4 Then
                                        Select Case regType.Substring(0, 1)
                                            Case "0"
                                                .WriteLine("     Register type: Coil status")
                                            Case "1"
                                                .WriteLine("     Register type: Input status")
                                            Case "3"
                                                .WriteLine("     Register type: Input register status")
                                            Case "4"
                                                .WriteLine("     Register type: Holding register")
                                        End Select
                                    End If

                            End Select

                        Next mbr



                        .WriteLine("-- END MODBUS")
                    End If
                    ' Begin AMR
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    If device.AMRchannelCount <= 0 Then

                    Else
                        .WriteLine("==================")
                        .WriteLine("AMR Settings")
                        .WriteLine("==================")

                        ' AMR channels are written in collection order with no channel number or
                        ' separator between them.
                        For Each AMRC As AMRChannel In device.AMRChannels
                            .WriteLine("Captured read: " & AMRC.CapturedRead)
                            .WriteLine("Current Read: " & AMRC.CurrentRead)
                            .WriteLine("Engineering units per pulse: " & AMRC.EngUnitsPerPulse)
                            .WriteLine("First index to read: " & AMRC.FirstIndexToRead)
                            .WriteLine("Meter factor: " & AMRC.MeterFactor)
                        Next

                        .WriteLine("-- END AMR")

                    End If

                    ' BEGIN APM
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    If device.APMChannels Is Nothing Then

                    ElseIf device.APMChannels.Length <= 0 Then

                    Else
                        ' The APM section needs a non-null, non-empty channel array. A null array
                        ' and an empty one both skip the whole section, accumulators included.
                        .WriteLine("==================")
                        .WriteLine("APM Settings")
                        .WriteLine("==================")


                        ' Interrupter Info

                        If device.does_Interruption Then

                            ' Interrupter settings appear only for units whose does_Interruption
                            ' flag is set, and they come before the per-channel blocks.
                            .WriteLine("Interrupter Settings")
                            .WriteLine("")
                            .WriteLine("Interrupter Enabled: " & IIf(device.APMInterrupterEnabled, "Yes", "No"))
                            ' Mode codes map as 0 to Off, 1 to Daily, 2 to Start/Stop, and any
                            ' other value to Continuous.
                            .WriteLine("Interrupter Mode: " & IIf(device.APMInterrupterMode = 0, "Off", IIf(device.APMInterrupterMode = 1, "Daily", IIf(device.APMInterrupterMode = 2, "Start/Stop", "Continuous"))))
                            .WriteLine("Interrupter Start Date: " & device.APMInterrupterStartDate)
                            .WriteLine("Interrupter Start Time: " & device.APMInterrupterStartTime)
                            .WriteLine("Interrupter Stop Date: " & device.APMInterrupterStopDate)
                            .WriteLine("Interrupter Stop Time: " & device.APMInterrupterStopTime)
                            .WriteLine("Interrupter On Time (in Seconds): " & device.APMInterrupterOnTime.ToString)
                            .WriteLine("Interrupter Off Time (in Seconds): " & device.APMInterrupterOffTime.ToString)
                            ' For Output, True prints Normal and False prints Low. On the next
                            ' line, a True Sync flag prints During and False prints Start of
                            ' Cycle.
                            .WriteLine("Interrupter Output Mode: " & IIf(device.APMInterrupterOutput, "Normal", "Low"))
                            .WriteLine("Interrupter Synchronize Mode: " & IIf(device.APMInterrupterSync, "During", "Start of Cycle"))
                            .WriteLine("Interrupter Number of Units: " & device.APMInterrupterNumUnits.ToString)
                            .WriteLine("Interrupter Unit Number: " & device.APMInterrupterUnitNum.ToString)
                            .WriteLine("Interrupter Delay (in Seconds): " & device.APMInterrupterDelay.ToString)
                            .WriteLine("==================")


                        End If


                        ' APM channels are printed one-based, each under its own banner.
                        For APMChannelIndex As Integer = 0 To device.APMChannels.Length - 1
                            .WriteLine("==================")
                            .WriteLine("Channel " & CStr(APMChannelIndex + 1))
                            .WriteLine("==================")
                            A2DP = device.APMChannels(APMChannelIndex)

                            lfWriter.WriteLine("A/D value:" & A2DP.A2DValue)

                            lfWriter.WriteLine("Accumulator: " & A2DP.Accumulator)

                            lfWriter.WriteLine("Is analogbit set: " & A2DP.bIsAnalog)

                            lfWriter.WriteLine("Digit bit is set: " & A2DP.bIsDigital)

                            lfWriter.WriteLine("Calibration gain: " & A2DP.channelCalibrationGain)

                            lfWriter.WriteLine("Calibration offset: " & A2DP.channelCalibrationOffset)

                            lfWriter.WriteLine("Channel gain: " & A2DP.channelGain)

                            lfWriter.WriteLine("Channel offset: " & A2DP.channelOffset)

                            lfWriter.WriteLine("Channel is on: " & A2DP.channelIsOn)

                            lfWriter.WriteLine("Debounce time: " & A2DP.DebounceTime)

                            lfWriter.WriteLine("Filter value: " & A2DP.FilterValue)

                            ' getFilter turns the stored filter code into its description; the
                            ' code itself is printed on the line above.
                            lfWriter.WriteLine("Filter response: " & device.apm.getFilter(A2DP.FilterValue).description)

                            ' Flags are shown as at least two hex digits: 5 prints as "05" and 200
                            ' prints as "C8".
                            lfWriter.WriteLine("Flags: " & Hex(A2DP.Flags).PadLeft(2, "0"c))

                            lfWriter.WriteLine("High hysteresis: " & A2DP.HighHysteresis)

                            lfWriter.WriteLine("High Threshold: " & A2DP.HighThreshold)

                            lfWriter.WriteLine("Low hysteresis: " & A2DP.LowHysteresis)

                            lfWriter.WriteLine("Low threshold: " & A2DP.LowThreshold)

                            lfWriter.WriteLine("Persistence: " & A2DP.Persistence)

                            lfWriter.WriteLine("Repeat delay: " & A2DP.RepeatDelay)

                            lfWriter.WriteLine("Scaling units: " & A2DP.ScalingUnits)

                            lfWriter.WriteLine("UserHi: " & A2DP.ScalingUserHi)

                            lfWriter.WriteLine("UserLo: " & A2DP.ScalingUserLo)

                            lfWriter.WriteLine("Scaling Hi: " & A2DP.ScalingVoltsHi)

                            lfWriter.WriteLine("Scaling Lo: " & A2DP.ScalingVoltsLo)


                            ' The raw input is labelled in volts.
                            lfWriter.WriteLine("Current Raw Input: " & A2DP.Value & " V")

                            A2DP = Nothing
                        Next

                        '' ACCUMULATORS
                        For b As Integer = 0 To device.APMaccumulators.Length - 1
                            ' Accumulators have no null check of their own, so this loop expects
                            ' APMaccumulators to be set whenever APMChannels has entries. Their
                            ' lines carry no index header.
                            Dim APMa As APMaccumulator
                            APMa = device.APMaccumulators(b)

                            lfWriter.WriteLine("Alarm value: " & APMa.Alarm)

                            lfWriter.WriteLine("Flags: " & APMa.Flags)

                            lfWriter.WriteLine("Repeat delay: " & APMa.RepeatDelay)

                            lfWriter.WriteLine("Reset value: " & APMa.Reset)

                            lfWriter.WriteLine("Value: " & APMa.Value)

                            APMa = Nothing


                        Next


                        .WriteLine("-- END APM")
                    End If

                    ' The battery and power section does not depend on any channel count, so it
                    ' appears in every protocol 1 report.
                    .WriteLine("==================")
                    .WriteLine("Battery and Power Settings")
                    .WriteLine("==================")

                    ' Begin Battery and Power Settings
                    .WriteLine("Battery Install Date: " & device.BatteryInstallDate)
                    .WriteLine("Battery Type Code: " & device.batteryType)
                    ' batteryType is converted to an integer and used as an index into
                    ' batteryTypes, so the code must be a valid position in that collection.
                    .WriteLine("Battery Type: " & device.batteryTypes(Convert.ToInt32(device.batteryType)))
                    .WriteLine("Battery Volts: " & device.BatteryVolts)
                    .WriteLine("APM DC Volts: " & device.APMDCVolts)
                    .WriteLine("APM Battery Volts: " & device.APMBatteryVolts)
                    .WriteLine("APM Solar Volts: " & device.APMSolarVolts)
                    .WriteLine("APM Internal 12 Volt supply: " & device.APMInternal12Volts)
                    .WriteLine("AC Outage Delay Fail: " & device.APMFailTime)
                    .WriteLine("AC Outage Delay Restored: " & device.APMRestoreTime)
                    .WriteLine("AC Outage Delay Fail During Interruption: " & device.APMFailInterrupterTime)
                    .WriteLine("AC Outage Delay Restored During Interruption: " & device.APMRestoreInterrupterTime)


                    ' End Battery and Power Settings


                    ' Begin Other settings
                    .WriteLine("==================")
                    .WriteLine("Other Settings")
                    .WriteLine("==================")

                    ' Comparing a Date with Nothing tests for the default DateTime value, which is
                    ' taken to mean the capture time was never assigned.
                    If device.CaptureTime = Nothing Then
                        .WriteLine("Capture time: Not set")
                    Else
                        .WriteLine("Capture time: " & device.CaptureTime.ToLongTimeString)
                    End If

                    .WriteLine("Firmware version: " & device.firmwareVersion)

                    ' The existence of the interval
                    ' is already accounted for in the device class.
                    .WriteLine("Report Interval: " & device.reportInterval & " = " & device.transmitIntervals(Convert.ToInt32(device.reportInterval)))

                    .WriteLine("Report Time: " & device.reportTime.ToLongTimeString)
                    .WriteLine("Transmit retries: " & device.radio.transmitRetries)


                    ' Handle whether or not the sample interval
                    ' is set. This is to avoid writing the sample interval to the log file when
                    ' it isn't set.
                    If device.sampleInterval = Nothing Then
                        ' Comparing with Nothing tests against the default value of
                        ' sampleInterval's type, such as 0 for a number, and that value prints as
                        ' Not Set.
                        .WriteLine("Sample interval: Not Set")
                    Else
                        .WriteLine("Sample interval: " & device.sampleInterval)
                    End If


                    .WriteLine("Serial port used: " & device.SerialPort)
                    ' Only the time of day of SetTime is written, in short format.
                    .WriteLine("Time on the unit: " & device.SetTime.ToShortTimeString)


                    If device.hasUTCOffset Then
                        ' The UTC offset line is written only for units that report having one.
                        .WriteLine("UTC offset: " & device.UTCoffset.ToString)
                    End If

                    .WriteLine("Verbose mode on unit: " & device.VerboseMode)

                    ' Closing frame that matches the opening one, so each appended protocol 1
                    ' report is bracketed in the file.
                    For j = 1 To 70
                        .Write(Chr(&H5F))
                    Next
                    .WriteLine()
                    For j = 1 To 70
                        .Write(Chr(175))
                    Next
                    .WriteLine()

                ElseIf sProtocol = 2 Then

                    ' The ICP branch dumps every command held in the device's ICP command tables,
                    ' general commands first and system commands second.
                    .WriteLine("==================")
                    .WriteLine("General Settings")
                    .WriteLine("==================")
                    Dim ostring As String


                    For Each bho As bhOrbCommand In device.icp.icpCommands.bhOrbCommands


                        ' Each line holds the opcode padded to 4 characters, the offset padded to
                        ' 3, both again in hex, then the description and the response. For opcode
                        ' 200 and offset 14 the line starts " 200, 14,C8,E,".
                        ostring = bho.opcode.ToString.PadLeft(4) & "," & bho.offset.ToString.PadLeft(3) & "," & Hex(bho.opcode) & "," & Hex(bho.offset) & "," & bho.description & " "
                        If bho.response IsNot Nothing Then
                            ' Trim removes NUL characters from both ends of the response, so
                            ' fixed-width replies print without padding.
                            ostring &= bho.response.ToString.Trim(ControlChars.NullChar) & "  "
                        Else
                            ' A command with no stored response prints "[null]" in place of a
                            ' value.
                            ostring &= "[null]  "
                        End If
                        .WriteLine(ostring)
                    Next


                    .WriteLine()
                    .WriteLine("==================")
                    .WriteLine("System Settings")
                    .WriteLine("==================")


                    For Each bho As bhOrbCommand In device.icp.icpCommands.bhSysaCommands

                        ' Uses the same line layout as the general commands above.
                        ostring = bho.opcode.ToString.PadLeft(4) & "," & bho.offset.ToString.PadLeft(3) & "," & Hex(bho.opcode) & "," & Hex(bho.offset) & "," & bho.description & " "

                        If bho.response IsNot Nothing Then
                            ostring &= bho.response.ToString.Trim(ControlChars.NullChar) & "  "
                        Else
                            ostring &= "[null]  "
                        End If
                        .WriteLine(ostring)
                    Next

                End If

            End With

            lfWriter.Close()

        End Using
    End Sub

    ''' <summary>
    ''' Builds the unit's settings in XML Cloud format.
    ''' </summary>
    ''' <remarks></remarks>
    Function WriteCloudDataToXml() As String
        ' Builds a CloudTemplate document in memory and returns it as a string without writing any
        ' file.
        Dim sb As New System.Text.StringBuilder

        sb.Append("<CloudTemplate>")

        If sProtocol = 1 Then
            ' For the regular protocol, unit identity goes into the attributes of the Template
            ' element. Each command with a non-empty setting from the device, radio and Modbus
            ' lists then becomes a Command/Value pair of "code setting".
            sb.Append("<Template UnitType=""" & device.unitType & """ SerialNumber=""" & device.serialNumber & """ RadioType=""" & device.radio.radioType & """ Firmware=""" & device.firmwareVersion & """ UnitCode=""" & device.BHUnitCode.ToString & """ >")

            For Each command As bhCommand In device.CommandList
                ' Unlike WriteTemplateFile, no command codes are filtered out here, so "mv" and
                ' the SAT "gw" settings are included.
                If command.setting <> "" And Not command Is Nothing Then
                    sb.Append("<Command><Value>" & command.code & " " & command.setting & "</Value></Command>")
                End If
            Next

            For Each command As bhCommand In device.radio.RadioCommandList
                If command.setting <> "" And Not command Is Nothing Then
                    sb.Append("<Command><Value>" & command.code & " " & command.setting & "</Value></Command>")
                End If
            Next

            For Each command As bhCommand In device.modbus.modbusCommandList
                If command.setting <> "" And Not command Is Nothing Then
                    sb.Append("<Command><Value>" & command.code & " " & command.setting & "</Value></Command>")
                End If
            Next

            sb.Append("</Template>")

        ElseIf sProtocol = 2 Then

            ' For the ICP protocol, the identity attributes match the ones above except that
            ' Firmware is left out.
            sb.Append("<Template UnitType=""" & device.unitType & """ SerialNumber= """ & device.serialNumber & """ RadioType= """ & device.radio.radioType & """ UnitCode=""" & device.BHUnitCode.ToString & """")

            Dim strLine As String

            For Each bho As bhOrbCommand In device.icp.icpCommands.bhOrbCommands
                ' Only opcode 200 parameters are exported; commands with other opcodes are left
                ' out entirely.
                If bho.opcode = 200 Then

                    Select Case bho.offset
                        ' Uses the same offset selection as WriteTemplateFile. Listed offsets
                        ' become plain "200,offset=value" entries, and any other offset is
                        ' prefixed with "#Not in template:# ".
                        Case 1, 2, 14, 15, 16, 17, 18, 19, 20, 21, 22, 24, 25, 26, 27, 28, 29, 30, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 189, 190, 191, 192, 193
                            If bho.response IsNot Nothing Then
                                strLine = bho.opcode & "," & bho.offset & "="
                                strLine &= bho.response.ToString.Trim(ControlChars.NullChar)
                                strLine &= "               #" & bho.description
                                sb.Append("<Command><Value>" & strLine & "</Value></Command>")
                            End If
                        Case Else
                            If bho.response IsNot Nothing Then
                                strLine = "#Not in template:# "
                                strLine = strLine & bho.opcode & "," & bho.offset & "="
                                strLine &= bho.response.ToString.Trim(ControlChars.NullChar)
                                strLine &= "               #" & bho.description
                                sb.Append("<Command><Value>" & strLine & "</Value></Command>")
                            End If
                    End Select
                End If
            Next

            sb.Append("</Template>")

        End If
        ' For sProtocol values other than 1 or 2, the result is just an empty CloudTemplate
        ' element.
        sb.Append("</CloudTemplate>")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Writes the current configuration to a template file.
    ''' </summary>

    ''' <remarks></remarks>
    Sub WriteTemplateFile(ByVal thisTemplateFile As String)

        ' Determine if the logFileName is >ok<
        If IsNothing(thisTemplateFile) Then
            If bDebugMode Then
                MsgBox("Log file name is not valid.")
            End If
            Return
        End If

        ' If the log file name is abnormal, don't save it. The thought is
        ' if the file name is abnormal, then you should be receiving a log file name
        ' when connected to the unit.
        If thisTemplateFile.ToUpper.Contains("UNKNOWN") Then
            Return
        End If


        ' CreateText replaces any existing file, unlike the appending log writer.
        Using tmplWriter As System.IO.StreamWriter = System.IO.File.CreateText(thisTemplateFile)

            With tmplWriter

                If sProtocol = 1 Then
                    ' This first line is the compatibility header that ReadTemplateFile checks. It
                    ' must contain the unit code, unit type and radio type of whichever unit the
                    ' template is later applied to.
                    .WriteLine(device.unitType & ", " & device.radio.radioType & ", " & device.BHUnitCode)

                    For Each Value As bhCommand In device.CommandList
                        If Value.setting <> "" And Not Value Is Nothing Then
                            ' "mv" settings are never written to templates; comparing the
                            ' lowercased code makes the match case-insensitive.
                            If Value.code.ToLower = "mv" Then
                                Continue For
                            End If

                            .WriteLine(Value.code & " " & Value.setting)
                        End If
                    Next

                    For Each Value As bhCommand In device.radio.RadioCommandList
                        If Value.setting <> "" And Not Value Is Nothing Then
                            ' The "gw" setting is dropped only for SAT radios; other radio types
                            ' keep it.
                            If Value.code.ToLower = "gw" And device.radio.radioType = "SAT" Then
                                Continue For
                            End If
                            .WriteLine(Value.code & " " & Value.setting)
                        End If
                    Next

                    For Each modbusCommand As bhCommand In device.modbus.modbusCommandList
                        If modbusCommand.setting <> "" And Not modbusCommand Is Nothing Then
                            .WriteLine(modbusCommand.code & " " & modbusCommand.setting)
                        End If
                    Next

                ElseIf sProtocol = 2 Then

                    ' The ICP header starts with "#" but still contains the three identity values,
                    ' so it passes the reader's first-line check. The date line below also starts
                    ' with "#" and is ignored when read back.
                    .WriteLine("#Template : " & device.unitType & ", " & device.radio.radioType & ", " & device.BHUnitCode)
                    .WriteLine("#{0} {1}", Date.Now.ToLongDateString, Date.Now.ToLongTimeString)

                    Dim strLine As String

                    For Each bho As bhOrbCommand In device.icp.icpCommands.bhOrbCommands
                        If bho.opcode = 200 Then

                            Select Case bho.offset
                                ' Listed offsets become active lines such as "200,14=5
                                ' #description". Other offsets get a leading "#Not in template:#
                                ' ", so ReadTemplateFile's cut at the first "#" leaves nothing and
                                ' these lines are kept only for reference. Commands with a null
                                ' response are not written at all.
                                Case 1, 2, 14, 15, 16, 17, 18, 19, 20, 21, 22, 24, 25, 26, 27, 28, 29, 30, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 189, 190, 191, 192, 193
                                    'Ok, we can process this
                                    If bho.response IsNot Nothing Then
                                        strLine = bho.opcode & "," & bho.offset & "="
                                        strLine &= bho.response.ToString.Trim(ControlChars.NullChar)
                                        'just add in the letter
                                        strLine &= "               #" & bho.description
                                        .WriteLine(strLine)
                                    End If
                                Case Else
                                    If bho.response IsNot Nothing Then
                                        strLine = "#Not in template:# "
                                        strLine = strLine & bho.opcode & "," & bho.offset & "="
                                        strLine &= bho.response.ToString.Trim(ControlChars.NullChar)
                                        strLine &= "               #" & bho.description
                                        .WriteLine(strLine)
                                    End If
                            End Select

                        End If
                    Next

                End If

            End With

            tmplWriter.Close()

        End Using
    End Sub
    ''' <summary>
    ''' Reads a template file and applies the settings.
    ''' </summary>
    ''' <remarks></remarks>
    Sub ReadTemplateFile(ByVal thisTemplateFile As String)
        Dim line As String
        ' cntr counts processed lines in the regular protocol and is used only in the progress
        ' text.
        Dim cntr As Integer = 0

        ' Determine if the logFileName is >ok<
        If IsNothing(thisTemplateFile) Then
            If bDebugMode Then
                MsgBox("Log file name is not valid.")
            End If
            Return
        End If

        ' If the log file name is abnormal, don't save it. The thought is
        ' if the file name is abnormal, then you should be receiving a log file name
        ' when connected to the unit.
        If thisTemplateFile.ToUpper.Contains("UNKNOWN") Then
            Return
        End If


        Using tmplReader As System.IO.StreamReader = System.IO.File.OpenText(thisTemplateFile)

            With tmplReader

                ' An empty file gives Nothing on the first read, and the method returns without
                ' sending anything or showing a message.
                line = .ReadLine()

                If Not line Is Nothing Then
                    ' The header must contain the current unit's BHUnitCode, unitType and
                    ' radioType as substrings. String.Contains is case-sensitive even under Option
                    ' Compare Text, so the letter case must match exactly.
                    If line.Contains(device.BHUnitCode) And line.Contains(device.unitType) And line.Contains(device.radio.radioType) Then

                        line = .ReadLine()

                        Do While Not line Is Nothing

                            If sProtocol = 1 Then

                                ' Regular protocol
                                Dim i As Integer = 0

                                Dim sRet As String

                                Do While i <= 4

                                    ' Each line is sent unchanged as a device command. Up to five
                                    ' attempts (i from 0 to 4) are made until a reply is non-empty
                                    ' and does not contain "ERR" in any case; after five failures
                                    ' the line is skipped without notice.
                                    sRet = device.doTxRx(configTool.bhPort, line)


                                    If sRet Is Nothing OrElse sRet.Length = 0 OrElse sRet = "" OrElse sRet.ToUpper.Contains("ERR") Then
                                        i += 1
                                        ' The progress text joins the line counter and the attempt
                                        ' count: the second failure on the third line shows
                                        ' "Applying template parameter 2.2".
                                        configTool.showProgress(False, "Applying template ...", "Applying template parameter " & cntr & "." & i)
                                        frmStatus.Refresh()
                                    Else
                                        Exit Do
                                    End If

                                Loop

                                cntr += 1

                            ElseIf sProtocol = 2 Then
                                ' Get rid of the pound and whatever comes after the pound

                                If line.Contains("#") Then
                                    ' Everything from the first "#" on is discarded, so the
                                    ' header, the date line and "Not in template" lines become
                                    ' empty and fail the checks below.
                                    line = line.Substring(0, line.IndexOf("#"))

                                End If

                                Dim m As String

                                Dim F As Byte
                                Dim G As Byte
                                Dim H As UInt32


                                If line.Contains("=") AndAlso line.Contains(",") Then
                                    ' A line is applied only when it has a comma before an equals
                                    ' sign and all three parts are numeric.
                                    If line.IndexOf(",") < line.IndexOf("=") Then
                                        'The comma comes before the the equals sign, so everything seems cool
                                        'ok, we now want n (first number) and the number at the end (eventually)
                                        m = line.Substring(0, line.IndexOf(","))
                                        If IsNumeric(m) Then
                                            ' The numeric text is converted to Byte, so opcode and
                                            ' offset values outside 0 to 255 raise an
                                            ' OverflowException, which is not caught in this
                                            ' method.
                                            F = CType(Val(m), Byte)

                                            ' Takes the text between the comma and the equals
                                            ' sign. Worked example: "200,14=5   " gives F = 200
                                            ' from "200", G = 14 from "14" and H = 5 from the
                                            ' trimmed text after "=".
                                            m = line.Substring(line.IndexOf(",") + 1, line.IndexOf("=") - 1 - line.IndexOf(","))
                                            If IsNumeric(m) Then
                                                G = CType(Val(m), Byte)

                                                m = line.Substring(line.IndexOf("=") + 1).Trim

                                                If IsNumeric(m) Then

                                                    H = CULng(m)

                                                    ' The parsed opcode, offset and value go to
                                                    ' parameterConvertAndSend, and the flag on the next
                                                    ' line records that ICP settings were changed.
                                                    device.icp.icpCommands.parameterConvertAndSend(F, G, H)

                                                    configTool.bHasMadeICPChanges = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                            End If

                            line = .ReadLine()
                        Loop

                        .Close()

                    Else
                        ' The message names the current unit's type and radio type, so the user
                        ' can see which values the template header should contain.
                        MsgBox("The template file is not compatible with a " & device.unitType & " " & device.radio.radioType & " unit.")
                    End If
                End If

                .Close()
            End With

        End Using

    End Sub

    ''' <summary>
    ''' Sets the log file name to the directory and name specified.
    ''' </summary>
    ''' <param name="str">the name of the serial port to be used. Formatted with preceding com.</param>
    ''' <remarks>external subroutines should call this sub to specify a file name prior to writing to it.</remarks>
    Public Sub setSerialLogFileName(ByVal str As String)
        ' Builds outfolder\UCT_SerialLog_COM<str>.txt, so str should hold only the port number:
        ' "3" gives "...\UCT_SerialLog_COM3.txt". An empty str or a missing save folder sets the
        ' name to "", which WriteSerialLogFile treats as no logging.
        Dim outfolder As String = configTool.getSaveFolder()
        If String.IsNullOrEmpty(outfolder) Or str = "" Then
            SerialLogFileName = ""
        Else
            SerialLogFileName = outfolder + "\UCT_SerialLog_COM" + str + ".txt"
        End If

        Return
    End Sub

    ''' <summary>
    ''' writes a given line to a designated log file
    ''' </summary>
    ''' <param name="FileName">Name of the file to be opened and written to</param>
    ''' <param name="text_str">String to be written to the file</param>
    ''' <remarks></remarks>
    Public Sub WriteSerialLogFile(ByVal FileName As String, ByVal text_str As String)
        Dim str As String = ""

        ' The global bLogSerialActivity switch is checked before the file name.
        If bLogSerialActivity = False Then Return   'if we aren't logging serial activity, skip ahead

        If FileName = "" Then Return

        'add a newline to end
        Try

            ' The time is prefixed with no separator, so a transmit entry reads like
            ' "14:05:09--tx--[text]". The date is not recorded.
            str = Now.ToString("HH:mm:ss") & text_str & ControlChars.CrLf

            ' AppendAllText creates the file if needed and closes it after each call. Any IO error
            ' drops the line silently.
            System.IO.File.AppendAllText(FileName, str)

        Catch ex As Exception

            'skip if failed

            Return

        End Try

    End Sub

    ''' <summary>
    ''' writes a transmitted string to a given designated log file
    ''' </summary>
    ''' <param name="FileName">Name of the log file to be opened and written to</param>
    ''' <param name="str">String to be written to the file with tx special case flag</param>
    ''' <remarks></remarks>
    Public Sub WriteSerialLogFileTx(ByVal FileName As String, ByVal str As String)
        Dim padstr As String

        ' The brackets make empty strings and leading or trailing spaces visible in the log.
        padstr = "--tx--[" & str & "]"

        WriteSerialLogFile(FileName, padstr)
    End Sub

    ''' <summary>
    ''' writes a received string to a given designated log file
    ''' </summary>
    ''' <param name="Filename">Name of the log file to be opened and written to</param>
    ''' <param name="str">String to be written to the file with rx special case flag</param>
    ''' <remarks></remarks>
    Public Sub WriteSerialLogFileRx(ByVal Filename As String, ByVal str As String)
        Dim padstr As String

        ' Uses the same framing as the transmit variant, so the tags are what tell sent and
        ' received traffic apart.
        padstr = "--rx--[" & str & "]"

        WriteSerialLogFile(Filename, padstr)
    End Sub

    ''' <summary>
    ''' Writes a debug description line to the designated debug log
    ''' </summary>
    ''' <param name="FileName">The file to be written to</param>
    ''' <param name="str">String to be written to the file</param>
    ''' <remarks></remarks>
    Public Sub WriteDebugLogFile(ByVal FileName As String, ByVal str As String)
        Dim datestr As String = ""

        ' Unlike WriteSerialLogFile, this does not depend on bLogSerialActivity; only an empty
        ' file name stops it.
        If FileName = "" Then Return

        'add filestamp
        Try

            ' Entries look like "[14:05:09] message", with only the time of day. Write failures
            ' are swallowed, so debug logging never interrupts the caller.
            datestr = "[" & Now.ToString("HH:mm:ss") & "] " & str & ControlChars.CrLf

            System.IO.File.AppendAllText(FileName, datestr)

        Catch ex As Exception

            Return

        End Try

    End Sub

End Module
