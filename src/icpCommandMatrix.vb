Option Compare Text
Option Explicit On
Imports System.Windows.Forms

''' <summary>
''' Keeps four separate lists of bhOrbCommand entries, each keyed by an opcode/offset pair. Every
''' lookup method below searches bhOrbCommands, except sendOTACommandByOpcodeoffset, which searches
''' bhOTACommands. The same pair may appear in two lists without clashing: 200/110 is "LED C" in
''' bhOrbCommands and "Stop Interruption 1" in bhOTACommands.
''' </summary>
Public Class icpCommandMatrix
    ''' <summary>
    ''' These public lists are replaced with new instances by generateCommands. A caller that kept a
    ''' reference to an earlier list keeps the old entries and any values stored in them.
    ''' </summary>
    Public bhOrbCommands As New List(Of bhOrbCommand)
    Public bhSysaCommands As New List(Of bhOrbCommand)
    Public bhOTACommands As New List(Of bhOrbCommand)
    Public bhIOCSerialCommands As New List(Of bhOrbCommand)

    ''' <summary>
    ''' The field initializers have already created all four lists. Only bhOrbCommands is recreated
    ''' here, and every list stays empty until generateCommands runs.
    ''' </summary>
    Public Sub New()
        bhOrbCommands = New List(Of bhOrbCommand)
    End Sub

    ''' <summary>
    ''' Rebuilds every list from scratch, so all read and queued values are lost. Entries are not in
    ''' offset order. Lookups scan the whole list, so order only matters if a pair is added twice.
    ''' In that case the save methods update every copy, and the return methods report the last one
    ''' added.
    ''' </summary>
    Public Sub generateCommands()
        ' generates the object list of matrix opcode parameters
        bhOrbCommands = New List(Of bhOrbCommand)
        '200/200 firmware version
        bhOrbCommands.Add(New bhOrbCommand(200, 0, 1, "Firmware version"))
        '200/1 message time
        bhOrbCommands.Add(New bhOrbCommand(200, 1, 0, "Message time", "When are messages sent"))
        '200/2 Message on these days
        bhOrbCommands.Add(New bhOrbCommand(200, 2, 0, "Send message on these days", "Days of month on which messages can be sent"))
        '200/3 gateway
        bhOrbCommands.Add(New bhOrbCommand(200, 3, 0, "Gateway", "Select Orbcomm Gateway", "This should only be changed when instructed to by support engineers. This setting will affect communications directly.", , , , , New ComboBox))
        '200/4 interruption program
        bhOrbCommands.Add(New bhOrbCommand(200, 4, 1, "Interrupter Program"))
        '200/5 interruption status
        bhOrbCommands.Add(New bhOrbCommand(200, 5, 1, "Interruption Status"))
        '200/18
        bhOrbCommands.Add(New bhOrbCommand(200, 18, 0, "Interruption check interval", "Select interval"))
        '200/19 AH resume interruption
        bhOrbCommands.Add(New bhOrbCommand(200, 19, 0, "AH resume interruption", "Select time"))
        '200/20 AH suspend interruption
        bhOrbCommands.Add(New bhOrbCommand(200, 20, 0, "AH suspend interruption", "Select time"))
        '200/21 IOC start time 
        bhOrbCommands.Add(New bhOrbCommand(200, 21, 0, "IOX start time", "Start time for determining instant off"))
        '200/22 IOX Channels
        bhOrbCommands.Add(New bhOrbCommand(200, 22, 0, "IOX channels", "Channels on which IOX is taken"))
        '200/23 interruption status before iox
        bhOrbCommands.Add(New bhOrbCommand(200, 23, 1, "Interruption status before IOX"))
        '200/24 Interruption program before iox
        bhOrbCommands.Add(New bhOrbCommand(200, 24, 0, "IOX interruption program", "Select interruption program"))
        '200/25  
        bhOrbCommands.Add(New bhOrbCommand(200, 25, 0, "Interrupter verification channel", "Select analog channel"))
        '202 23/30 interrupt_delay_time
        bhOrbCommands.Add(New bhOrbCommand(200, 30, 1, "Instant off delay time", "Edit delay to instant off measurement"))
        '202/36
        bhOrbCommands.Add(New bhOrbCommand(200, 36, 0, "Normally open relay", "Select"))
        '202/38  (if a restart message is sent, the fast sampling is blocked)
        bhOrbCommands.Add(New bhOrbCommand(200, 38, 1, "Fast sampling blocked"))
        '202/39
        bhOrbCommands.Add(New bhOrbCommand(200, 39, 0, "Send as globalgrams"))
        '202/40 interruption daily mode (when set to 0 OR 1, Interrupter transmits a Result() message every 24 hour hours 0000. when set to 1, MM overrides this functionality)
        bhOrbCommands.Add(New bhOrbCommand(200, 40, 0, "Interruption daily mode", "Overrides MM"))
        '200/41 digital buzzer
        bhOrbCommands.Add(New bhOrbCommand(200, 41, 0, "Digital Alarm level", "Select level"))
        '200/42 Digital Alarms Enable
        bhOrbCommands.Add(New bhOrbCommand(200, 42, 0, "Digital alarms enabled", "Select"))
        '200/43 IOX high/low mode
        bhOrbCommands.Add(New bhOrbCommand(200, 43, 0, "IOX Hi/Lo Mode", "Select"))
        '200/44 Analog 1 Reading
        bhOrbCommands.Add(New bhOrbCommand(200, 44, 1, "Analog 1 Reading"))
        '200/45 Analog 2 Reading
        bhOrbCommands.Add(New bhOrbCommand(200, 45, 1, "Analog 2 Reading"))
        '200/46 Analog 3 Reading
        bhOrbCommands.Add(New bhOrbCommand(200, 46, 1, "Analog 3 Reading"))
        '200/47 Analog 4 Reading
        bhOrbCommands.Add(New bhOrbCommand(200, 47, 1, "Analog 4 Reading"))
        '200/48 Analog 1 IOX
        bhOrbCommands.Add(New bhOrbCommand(200, 48, 1, "Analog 1 IOX"))
        '200/49 Analog 2 IOX
        bhOrbCommands.Add(New bhOrbCommand(200, 49, 1, "Analog 2 IOX"))
        '200/50 Analog 3 IOX
        bhOrbCommands.Add(New bhOrbCommand(200, 50, 1, "Analog 3 IOX"))
        '200/51 Analog 4 IOX
        bhOrbCommands.Add(New bhOrbCommand(200, 51, 1, "Analog 4 IOX"))
        '200/32 A1 Filter value
        bhOrbCommands.Add(New bhOrbCommand(200, 32, 0, "A1 Filter value", "Select value"))
        '200/33 A2 Filter value
        bhOrbCommands.Add(New bhOrbCommand(200, 33, 0, "A2 Filter value", "Select value"))
        '200/34 A3 Filter value
        bhOrbCommands.Add(New bhOrbCommand(200, 34, 0, "A3 Filter value", "Select value"))
        '200/35 A4 Filter value
        bhOrbCommands.Add(New bhOrbCommand(200, 35, 0, "A4 Filter value", "Select value"))
        '200/26 Channels set to ON on High Analog Alarms
        bhOrbCommands.Add(New bhOrbCommand(200, 26, 0, "Channels set to ON on High Analog Alarms", "Select channels"))
        '200/27 Channels set to OFF on High Analog Alarms
        bhOrbCommands.Add(New bhOrbCommand(200, 27, 0, "Channels set to OFF on High Analog Alarms", "Select channels"))
        '200/28 Channels set to ON on Low Analog Alarms
        bhOrbCommands.Add(New bhOrbCommand(200, 28, 0, "Channels set to ON on Low Analog Alarms", "Select channels"))
        '200/29 Channels set to OFF on Low Analog Alarms
        bhOrbCommands.Add(New bhOrbCommand(200, 29, 0, "Channels set to OFF on Low Analog Alarms", "Select channels"))
        '200/6 A1 low limit
        bhOrbCommands.Add(New bhOrbCommand(200, 6, 0, "Analog 1 Lo Limit", "Choose Level"))
        '200/7 A1 hi limit
        bhOrbCommands.Add(New bhOrbCommand(200, 7, 0, "Analog 1 Hi Limit", "Choose Level"))
        '200/8 A2 lo limit
        bhOrbCommands.Add(New bhOrbCommand(200, 8, 0, "Analog 2 Lo Limit", "Choose Level"))
        '200/9 A2 high limit
        bhOrbCommands.Add(New bhOrbCommand(200, 9, 0, "Analog 2 Hi Limit", "Choose Level"))
        '200/10 A3 lo limit
        bhOrbCommands.Add(New bhOrbCommand(200, 10, 0, "Analog 3 Lo Limit", "Choose Level"))
        '200/11 A3 high limit
        bhOrbCommands.Add(New bhOrbCommand(200, 11, 0, "Analog 3 Hi Limit", "Choose Level"))
        '200/12 A4 low limit
        bhOrbCommands.Add(New bhOrbCommand(200, 12, 0, "Analog 4 Lo Limit", "Choose Level"))
        '200/13 A4 high limit
        bhOrbCommands.Add(New bhOrbCommand(200, 13, 0, "Analog 4 Hi Limit", "Choose Level"))
        '200/14 inputs_check_time
        bhOrbCommands.Add(New bhOrbCommand(200, 14, 0, "Inputs check time", "Select interval"))
        '200/15 Analog recheck time
        bhOrbCommands.Add(New bhOrbCommand(200, 15, 0, "Analog recheck", "Select time"))
        '200/16 Digital persistence time
        bhOrbCommands.Add(New bhOrbCommand(200, 16, 0, "Digital persistence", "Select Time"))
        '200/189 get enabled flags
        bhOrbCommands.Add(New bhOrbCommand(200, 189, 0, "Enabled Flags"))
        '200/190 get A1 Voltage Card
        bhOrbCommands.Add(New bhOrbCommand(200, 190, 0, "A1 Voltage card"))
        '200/191 get A2 Voltage Card
        bhOrbCommands.Add(New bhOrbCommand(200, 191, 0, "A2 Voltage card"))
        '200/192 get A3 Voltage Card
        bhOrbCommands.Add(New bhOrbCommand(200, 192, 0, "A3 Voltage card"))
        '200/193 get A4 Voltage Card
        bhOrbCommands.Add(New bhOrbCommand(200, 193, 0, "A4 Voltage card"))
        'Hardware Version (not sure about the read only property) (Info only)
        bhOrbCommands.Add(New bhOrbCommand(200, 194, 1, "Hardware Version"))
        'MIN number (Instant Off only)
        bhOrbCommands.Add(New bhOrbCommand(200, 195, 1, "MIN number"))
        '200/196 SERIAL_NUM = 0xC4,   // read only
        bhOrbCommands.Add(New bhOrbCommand(200, 196, 1, "Serial Number"))
        '200/197 // Read only - Happens only at start ups
        bhOrbCommands.Add(New bhOrbCommand(200, 197, 1, "POR"))
        '200/198 // ICP error_flags
        bhOrbCommands.Add(New bhOrbCommand(200, 198, 0, "ICP Error flags"))
        '200/199 // ICP_Flags
        bhOrbCommands.Add(New bhOrbCommand(200, 199, 0, "ICP flags"))
        '200/200 // ICP_Defaults
        bhOrbCommands.Add(New bhOrbCommand(200, 200, 0, "ICP defaults"))
        '200/37 low battery level
        bhOrbCommands.Add(New bhOrbCommand(200, 37, 0, "Low battery level", "Select alarm level"))
        '202/17 external power persistence
        bhOrbCommands.Add(New bhOrbCommand(200, 17, 0, "External Power Persistence", "Power persistence", "The time in minutes before an external power outage alarm is sent"))
        '200/31 external power out
        bhOrbCommands.Add(New bhOrbCommand(200, 31, 1, "External power out", , , , , "sysa"))
        '200/88 Aux power 
        bhOrbCommands.Add(New bhOrbCommand(200, 88, 0, "Aux power"))
        '200/100 MM power 
        bhOrbCommands.Add(New bhOrbCommand(200, 100, 0, "MM power"))
   

        ' The serial list is created partway through. The entries added after the serial block (85
        ' onward, the 101/x, 0/x, 15/x, 100/x and 10/x entries) still go into bhOrbCommands, so
        ' the lookup methods can find them.
        bhIOCSerialCommands = New List(Of bhOrbCommand)

        '200/70 Send serial command
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 70, 0, "Send serial command", "Enter string"))
        '200/71 IOC version 
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 71, 0, "Serial: IOC version"))
        '200/72 IOC analog input
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 72, 0, "Serial: IOC analog input"))
        '200/73 IOC Aux power
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 73, 0, "Serial: IOC Aux power"))
        '200/74 IOC AUX inputs
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 74, 0, "Serial: IOC AUX inputs"))
        '200/75 IOC, Aux Outputs
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 75, 0, "Serial: IOC, Aux Outputs"))
        '200/76 IOC counter
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 76, 0, "Serial: IOC counter"))
        '200/77 MM Power 
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 77, 0, "Serial: MM Power"))
        '200/78 MM inputs
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 78, 0, "Serial: MM inputs"))
        '200/79 MM Ouputs
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 79, 0, "Serial: MM Ouputs"))
        '200/80 PWM outputs
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 80, 0, "Serial: PWM outputs"))
        '200/81 Aux counter
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 81, 0, "Serial: Aux counter"))
        '200/82 IOC PWM output
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 82, 0, "Serial: IOC PWM output"))
        '200/83 IOC Aux direction
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 83, 0, "Serial: IOC Aux direction"))
        '200/84 MM status
        bhIOCSerialCommands.Add(New bhOrbCommand(200, 84, 0, "Serial: MM status"))

        '200/85 IOC adc1
        bhOrbCommands.Add(New bhOrbCommand(200, 85, 0, "IOC ADC1"))
        '200/86 IOC adc2
        bhOrbCommands.Add(New bhOrbCommand(200, 86, 0, "IOC ADC2"))
        '200/87 IOC adc3
        bhOrbCommands.Add(New bhOrbCommand(200, 87, 0, "IOC ADC3"))
        '200/89 Aux inputs
        bhOrbCommands.Add(New bhOrbCommand(200, 89, 0, "Aux inputs"))
        '200/90 Aux inputs
        bhOrbCommands.Add(New bhOrbCommand(200, 90, 0, "Aux inputs"))
        '200/91 Aux outputs
        bhOrbCommands.Add(New bhOrbCommand(200, 91, 0, "Aux outputs"))
        '200/92 Aux counter 1
        bhOrbCommands.Add(New bhOrbCommand(200, 92, 0, "Aux counter 1"))
        '200/93 Aux counter 2
        bhOrbCommands.Add(New bhOrbCommand(200, 93, 0, "Aux counter 2"))
        '200/94 Aux counter 3
        bhOrbCommands.Add(New bhOrbCommand(200, 94, 0, "Aux counter 3"))
        '200/95 Aux counter 1 alarm
        bhOrbCommands.Add(New bhOrbCommand(200, 95, 0, "Aux counter 1 Alarm"))
        '200/96 Aux counter 2 alarm
        bhOrbCommands.Add(New bhOrbCommand(200, 96, 0, "Aux counter 2 Alarm"))
        '200/97 Aux counter 3 alarm
        bhOrbCommands.Add(New bhOrbCommand(200, 97, 0, "Aux counter 3 Alarm"))
        '200/98 Aux counter 7
        bhOrbCommands.Add(New bhOrbCommand(200, 98, 0, "Aux counter 7"))
        '200/99 Aux counter 8
        bhOrbCommands.Add(New bhOrbCommand(200, 99, 0, "Aux counter 8"))
        '200/101 MM Input
        bhOrbCommands.Add(New bhOrbCommand(200, 101, 0, "MM Input"))
        '200/102 MM status
        bhOrbCommands.Add(New bhOrbCommand(200, 102, 0, "MM status"))
        '200/103 MM Output
        bhOrbCommands.Add(New bhOrbCommand(200, 103, 0, "MM Output"))
        '200/104 Aux channel direction
        bhOrbCommands.Add(New bhOrbCommand(200, 104, 0, "Aux channel direction"))
        '200/105 Aux PWM1
        bhOrbCommands.Add(New bhOrbCommand(200, 105, 0, "Aux PWM1"))
        '200/106 Aux PWM2
        bhOrbCommands.Add(New bhOrbCommand(200, 106, 0, "Aux PWM2"))
        '200/107 Aux PWM3
        bhOrbCommands.Add(New bhOrbCommand(200, 107, 0, "Aux PWM3"))

        '200/108 LED A
        bhOrbCommands.Add(New bhOrbCommand(200, 108, 0, "LED A"))
        '200/109 LED B
        bhOrbCommands.Add(New bhOrbCommand(200, 109, 0, "LED B"))

        '200/110 LED C
        bhOrbCommands.Add(New bhOrbCommand(200, 110, 0, "LED C"))
        '201/201/0 battery_voltage(reserve only)
        bhOrbCommands.Add(New bhOrbCommand(101, 0, 0, "Battery Voltage"))
        '101/110 external power
        bhOrbCommands.Add(New bhOrbCommand(101, 110, 0, "Ext Power"))
        '101/2 SysCaseTemp
        bhOrbCommands.Add(New bhOrbCommand(101, 2, 0, "Sys Case Temp"))
        '101/3 charger temp
        bhOrbCommands.Add(New bhOrbCommand(101, 3, 0, "Sys Charger Temp"))
        '101/4 system digital output
        bhOrbCommands.Add(New bhOrbCommand(101, 4, 0, "Sys DO"))
        '101/5 vref A/D
        bhOrbCommands.Add(New bhOrbCommand(101, 5, 0, "Sys VREF"))
        '101/6 8bit digital inputs
        bhOrbCommands.Add(New bhOrbCommand(101, 6, 0, "Sys DI"))
        '101/7 analog input 1
        bhOrbCommands.Add(New bhOrbCommand(101, 7, 0, "Sys AI1"))
        '101/8 analog input 2
        bhOrbCommands.Add(New bhOrbCommand(101, 8, 0, "Sys AI2"))
        '101/9 analog input 3
        bhOrbCommands.Add(New bhOrbCommand(101, 9, 0, "Sys AI3"))
        '101/10 analog input 4
        bhOrbCommands.Add(New bhOrbCommand(101, 10, 0, "Sys AI4"))
        '0/1 gateway
        bhOrbCommands.Add(New bhOrbCommand(0, 1, 0, "Gateway"))
        '0/49 sc esn
        bhOrbCommands.Add(New bhOrbCommand(0, 49, 0, "SC ESN"))
        '101/0 power supply?
        bhOrbCommands.Add(New bhOrbCommand(101, 109, 0, "VOLT_ADC"))
        '15/0 Nov-Pow version
        bhOrbCommands.Add(New bhOrbCommand(15, 0, 0, "NP version"))
        '15/1 board type version
        bhOrbCommands.Add(New bhOrbCommand(15, 1, 0, "Board version"))
        '100/0 Atmel f/w version
        bhOrbCommands.Add(New bhOrbCommand(100, 0, 0, "Atmel f/w ver"))
        '0/15 satellite in view
        bhOrbCommands.Add(New bhOrbCommand(0, 15, 0, "Satellite in view"))
        '10/12 link (not valid on download)
        bhOrbCommands.Add(New bhOrbCommand(10, 12, 0, "Link"))

        '----------
        'Segmented messages - OTA only and there is no access to PC via Iridium
        bhOTACommands = New List(Of bhOrbCommand)

        'Start Interruption commands
        bhOTACommands.Add(New bhOrbCommand(200, 111, 0, "Start Interruption 1"))
        ' Start offsets step by 10 per interruption, and each stop offset is one lower.
        ' Interruption n starts at 101 + 10n and stops at 100 + 10n, for example interruption 3
        ' uses 131 and 130.
        bhOTACommands.Add(New bhOrbCommand(200, 121, 0, "Start Interruption 2"))
        bhOTACommands.Add(New bhOrbCommand(200, 131, 0, "Start Interruption 3"))
        bhOTACommands.Add(New bhOrbCommand(200, 141, 0, "Start interruption 4"))

        bhOTACommands.Add(New bhOrbCommand(200, 110, 0, "Stop Interruption 1"))
        bhOTACommands.Add(New bhOrbCommand(200, 120, 0, "Stop Interruption 2"))
        bhOTACommands.Add(New bhOrbCommand(200, 130, 0, "Stop Interruption 3"))
        bhOTACommands.Add(New bhOrbCommand(200, 140, 0, "Stop Interruption 4"))

        '200/150 verfiy_interruption
        bhOTACommands.Add(New bhOrbCommand(200, 150, 0, "Verify interruption"))
        '200/151 measure_on_demand
        bhOTACommands.Add(New bhOrbCommand(200, 151, 1, "Measurement on demand", "Take a measurement and send message."))
        '200/152 iox_process_begin
        bhOTACommands.Add(New bhOrbCommand(200, 152, 0, "Start IOX process"))
        '200/153 iox_measure_now
        bhOTACommands.Add(New bhOrbCommand(200, 153, 0, "Measure IOX now"))
        '200/154 stop_iox_process
        bhOTACommands.Add(New bhOrbCommand(200, 154, 0, "Stop IOC process"))
        '200/155 position_report
        bhOTACommands.Add(New bhOrbCommand(200, 155, 0, "Request postion report"))
        '200/156 status_request
        bhOTACommands.Add(New bhOrbCommand(200, 156, 0, "Request Health Message"))
        '200/157 regular_reading(not sure it does)
        bhOTACommands.Add(New bhOrbCommand(200, 157, 0, "Request Inputs Check"))
        '--------------
        'Opcodes to retrieve SYSA values

        bhSysaCommands = New List(Of bhOrbCommand)
        'Orb states
        bhSysaCommands.Add(New bhOrbCommand(0, 12, 0, "ORB_PARAM_SC_STATE"))
        ' Sysa entries are not searched by any lookup in this class, so their values are not
        ' reachable through the ByOpcodeoffset methods.
        bhSysaCommands.Add(New bhOrbCommand(0, 13, 0, "ORB_PARAM_SC_DIAG_CODE"))
        'Satellite in view
        bhSysaCommands.Add(New bhOrbCommand(0, 15, 0, "Satellite in view"))
        'Time
        bhSysaCommands.Add(New bhOrbCommand(0, 24, 0, "ORB_PARAM_TIME_BYTES"))
        'LEDs - blue/red
        bhSysaCommands.Add(New bhOrbCommand(15, 51, 0, "LED1"))
        bhSysaCommands.Add(New bhOrbCommand(15, 52, 0, "LED2"))
        'Ao/Np percentages
        'Ap Sleep percentage
        bhSysaCommands.Add(New bhOrbCommand(100, 6, 0, "AP_SLEEP_PERCENTAGE"))
        'Ap number of seconds awake
        bhSysaCommands.Add(New bhOrbCommand(100, 7, 0, "AP_NUM_SECS_ASLEEP"))
        'Np Off percentage
        bhSysaCommands.Add(New bhOrbCommand(100, 8, 0, "NP_OFF_PERCENTAGE"))
    End Sub

    ''' <summary>
    ''' Queues a value for sending on every bhOrbCommands entry matching opcode/offset. A pair that
    ''' matches nothing is ignored without any message. The value is accepted only when its runtime
    ''' type is exactly the type of the response last read for that entry. For example, a Short is
    ''' rejected against a stored Integer.
    ''' </summary>
    Public Sub saveSendingValueByOpcodeoffset(ByVal opcode As Byte, ByVal offset As Byte, ByVal parameter As Object, Optional ByVal DataType As Byte = 0, Optional ByVal bToSend As Boolean = True)
        'Searches for opcode/offset and if matched saves the value in a variable
        For Each pieceOfcommand In bhOrbCommands
            ' The loop does not stop at the first match, so duplicated pairs all receive the
            ' value.
            If pieceOfcommand.opcode = opcode And pieceOfcommand.offset = offset Then
                ' 200/200 skips the type check entirely and is accepted even before any response
                ' has been read for it.
                If (opcode = 200 And offset = 200) Or (pieceOfcommand.response IsNot Nothing AndAlso pieceOfcommand.response.GetType.Equals(parameter.GetType)) Then
                    pieceOfcommand.setSending(parameter, bToSend)
                Else
                    Dim msg As String
                    ' The message shows the stored response and the offered value side by side, so
                    ' the user can compare them before deciding.
                    msg = "Opcode/Offset " & opcode & "/" & offset & " [" & pieceOfcommand.response & "] should be " & If(pieceOfcommand.response Is Nothing, "(not yet read)", pieceOfcommand.response.GetType.Name) & ". " & vbCrLf & _
                    "You are attempting to send " & parameter.GetType.Name & " [" & parameter & "] " & vbCrLf & _
                    "Do you want to continue?      !!!!!!!!!!!!!!!!!!!!!!!!!!"
                    Dim result As MsgBoxResult
                    ' MsgBox is modal and blocks until the user answers. Answering No leaves
                    ' whatever value was queued earlier unchanged.
                    result = MsgBox(msg, MsgBoxStyle.YesNo, "[Debug Message] Incompatible parameters?")
                    If result = MsgBoxResult.Yes Then
                        pieceOfcommand.setSending(parameter, bToSend)
                    End If
                End If

            End If
        Next pieceOfcommand
    End Sub
    ''' <summary>
    ''' Unlike saveSendingValueByOpcodeoffset, there is no type check and no prompt. Any value is
    ''' queued on each matching OTA entry, and an unknown pair is ignored.
    ''' </summary>
    Public Sub sendOTACommandByOpcodeoffset(ByVal opcode As Byte, ByVal offset As Byte, ByVal parameter As Object, Optional ByVal DataType As Byte = 0, Optional ByVal bToSend As Boolean = True)

        For Each pieceOfcommand In bhOTACommands
            If pieceOfcommand.opcode = opcode And pieceOfcommand.offset = offset Then

                pieceOfcommand.setSending(parameter, bToSend)

            End If
        Next pieceOfcommand

    End Sub

    ''' <summary>
    ''' Stores a value read from the unit, with no type check. The runtime type of the value saved
    ''' here becomes the type that saveSendingValueByOpcodeoffset demands and that
    ''' parameterConvertAndSend converts to.
    ''' </summary>
    Public Sub saveParameterValueByOpcodeoffset(ByVal opcode As Byte, ByVal offset As Byte, ByVal parameter As Object, Optional ByVal DataType As Byte = 0)
        'Searches for opcode/offset and if matched saves the value in parameter ID
        For Each pieceOfcommand In bhOrbCommands
            If pieceOfcommand.opcode = opcode And pieceOfcommand.offset = offset Then
                pieceOfcommand.setResponse(parameter)
            End If
        Next pieceOfcommand
    End Sub
    ''' <summary>
    ''' Returns Nothing both when the pair is not in bhOrbCommands and when no response has been
    ''' saved yet; callers cannot tell the two apart. Pairs that exist only in the OTA, serial or
    ''' Sysa lists always give Nothing.
    ''' </summary>
    Public Function returnParmeterValueByOpcodeoffset(ByVal oPcOdE As Byte, ByVal oFfSeT As Byte) As Object
        'Returns the value of parameter based on opcode/offset

        Dim output As Object = Nothing
        For Each pieceOfcommand In bhOrbCommands
            If pieceOfcommand.opcode = oPcOdE And pieceOfcommand.offset = oFfSeT Then
                output = pieceOfcommand.response
            End If
        Next pieceOfcommand

        Return output

    End Function
    ''' <summary>
    ''' Returns Nothing when the pair is not in bhOrbCommands. Unlike the edit and mouse lookups,
    ''' there is no "NOT SET" fallback.
    ''' </summary>
    Public Function returnDescriptionValueByOpcodeoffset(ByVal oPcOdE As Byte, ByVal oFfSeT As Byte) As String
        'Returns the value of parameter based on opcode/offset

        Dim output As Object = Nothing
        For Each pieceOfcommand In bhOrbCommands
            If pieceOfcommand.opcode = oPcOdE And pieceOfcommand.offset = oFfSeT Then
                output = pieceOfcommand.description
            End If
        Next pieceOfcommand

        Return output
    End Function

    ''' <summary>
    ''' Gives "NOT SET" both for an unknown pair and for an entry created without an edit
    ''' description.
    ''' </summary>
    Public Function returnEditValueByOpcodeoffset(ByVal oPcOdE As Byte, ByVal oFfSeT As Byte) As String
        'Returns the value of parameter based on opcode/offset

        Dim output As Object = Nothing
        For Each pieceOfcommand In bhOrbCommands
            If pieceOfcommand.opcode = oPcOdE And pieceOfcommand.offset = oFfSeT Then
                output = pieceOfcommand.editDescription
            End If
        Next pieceOfcommand
        If output Is Nothing Then output = "NOT SET"
        Return output
    End Function
    ''' <summary>
    ''' Same fallback rule as returnEditValueByOpcodeoffset: an unknown pair and a missing mouse
    ''' description both give "NOT SET".
    ''' </summary>
    Public Function returnMouseValueByOpcodeoffset(ByVal oPcOdE As Byte, ByVal oFfSeT As Byte) As String
        'Returns the value of parameter based on opcode/offset

        Dim output As Object = Nothing
        For Each pieceOfcommand In bhOrbCommands
            If pieceOfcommand.opcode = oPcOdE And pieceOfcommand.offset = oFfSeT Then
                output = pieceOfcommand.mouseDescription
            End If
        Next pieceOfcommand
        If output Is Nothing Then output = "NOT SET"
        Return output
    End Function
    ''' <summary>
    ''' Falls back to GetType(Object) when the pair is unknown or nothing has been read for it yet.
    ''' A type is only known after saveParameterValueByOpcodeoffset has stored a value.
    ''' </summary>
    Public Function returnParameterTypeByOpcodeoffset(ByVal oPcOdE As Byte, ByVal oFfSeT As Byte) As Type
        'Returns the value of parameter TYPE based on opcode/offset

        Dim output As Type = GetType(Object)
        For Each pieceOfcommand In bhOrbCommands
            If pieceOfcommand.opcode = oPcOdE And pieceOfcommand.offset = oFfSeT Then
                If pieceOfcommand.response IsNot Nothing Then output = pieceOfcommand.response.GetType
            End If
        Next pieceOfcommand

        Return output
    End Function

    ''' <summary>
    ''' Converts the value to the type of the last response read, then queues it, so that the exact
    ''' type match in saveSendingValueByOpcodeoffset is met without a prompt.
    ''' </summary>
    Public Sub parameterConvertAndSend(ByVal opcode As Byte, ByVal offset As Byte, ByVal pArameter As Object)
        Dim TheTypeNeeded As Type = returnParameterTypeByOpcodeoffset(opcode, offset)
        ' Convert.ChangeType throws InvalidCastException, FormatException or OverflowException
        ' when the value cannot be converted, and then nothing is queued. For example, 300 cannot
        ' become a Byte, and the string "abc" cannot become an Integer. A Double becoming an
        ' Integer is rounded to even: 2.5 becomes 2 and 3.5 becomes 4. Strings are parsed with the
        ' current culture.
        pArameter = Convert.ChangeType(pArameter, TheTypeNeeded)
        ' DataType and bToSend take their defaults here, so the value is always queued with
        ' bToSend = True.
        saveSendingValueByOpcodeoffset(opcode, offset, pArameter)
    End Sub

End Class
