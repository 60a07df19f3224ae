Option Compare Text

Imports System.Runtime.InteropServices

''' <summary>
''' Module members are shared and can be used without qualification throughout the namespace. The
''' Public arrays here are fields, not constants, so any code can change their contents for every
''' caller.
''' </summary>
Module orbGlobals
    'Length constant of the Musat header + any filler + the simplest ACK packet; 
    'useful for calculating/comparing packet lengths
    Public Const ORB_SMALLEST_PACKET_SIZE As Byte = 7

    'Orb PacketTypes recognized - need the list to filtering out 0x0d 0x0a
    Public Const PKT_TYPE_ACK                      As Byte = 1
    Public Const PKT_TYPE_CONFIGCOMMAND            As Byte = 2
    Public Const PKT_TYPE_COMMSCOMMAND             As Byte = 3
    Public Const PKT_TYPE_SYSTEMANNOUNCEMENT       As Byte = 4
    Public Const PKT_TYPE_STATUS                   As Byte = 5
    Public Const PKT_TYPE_SCO                      As Byte = 6
    Public Const PKT_TYPE_SCODEFAULT               As Byte = 7
    Public Const PKT_TYPE_SCOREPORT                As Byte = 8
    Public Const PKT_TYPE_SCODEFAULTREPORT         As Byte = 9
    Public Const PKT_TYPE_SCOGLOBALGRAM            As Byte = 10
    Public Const PKT_TYPE_SYSTEMRESPONSE           As Byte = 11
    Public Const PKT_TYPE_SCT                      As Byte = 12
    Public Const PKT_TYPE_SCTUSERCOMMAND           As Byte = 13
    Public Const PKT_TYPE_SCTGLOBALGRAM            As Byte = 14
    Public Const PKT_TYPE_POSCOMMAND               As Byte = 15
    Public Const PKT_TYPE_POSSTATUS                As Byte = 16
    Public Const PKT_TYPE_SCOPOSREPORT             As Byte = 17
    Public Const PKT_TYPE_GETPARAMETER             As Byte = 18
    Public Const PKT_TYPE_SETPARAMETER             As Byte = 19
    Public Const PKT_TYPE_PARAMETERRESPONSE        As Byte = 20
    Public Const PKT_TYPE_SATSTATEVECTOR           As Byte = 21
    Public Const PKT_TYPE_SATORBITALELEMENTS       As Byte = 22
    Public Const PKT_TYPE_SATPLANEORBITALELEMENTS  As Byte = 23

    Public Const PKT_TYPE_ORBSETCONFIGURATION       As Byte = 32
    ''' <summary>
    ''' The volatile set type (45) is declared between the set (32) and get (33) types but is
    ''' numerically after the SCO/SCT list types.
    ''' </summary>
    Public Const PKT_TYPE_ORBSETVOLATILECONFIGURATION    As Byte = 45
    Public Const PKT_TYPE_ORBGETCONFIGURATION       As Byte = 33
    Public Const PKT_TYPE_CONFIGRESPONSE            As Byte = 34
    Public Const PKT_TYPE_SCOLIST                   As Byte = 35

    Public Const PKT_TYPE_SCOMSGSUMMARY             As Byte = 41    'new packet type on 3.37

    Public Const PKT_TYPE_SCTLIST                   As Byte = 36    'new packet type on 3.33
    Public Const PKT_TYPE_SCT_SUMMARY               As Byte = 40    'new packet type on 3.37
    Public Const PKT_TYPE_MSGQUEUECOMMAND           As Byte = 37    'new packet type on 3.35
    Public Const PKT_TYPE_DEBUGTEXT                As Byte = 38     'new packet type on 3.39
    ''' <summary>
    ''' The ST set/get/volatile types sit exactly 32 above the ORB ones: 32→64, 33→65 and 45→77.
    ''' </summary>
    Public Const PKT_TYPE_STSETCONFIGURATION       As Byte = 64
    Public Const PKT_TYPE_STSETVOLATILECONFIGURATION      As Byte = 77
    Public Const PKT_TYPE_STGETCONFIGURATION       As Byte = 65
    ''' <summary>
    ''' This is an ack code, not a packet type, despite sitting among the packet type constants. It
    ''' is not in validOrbPacketTypes.
    ''' </summary>
    Public Const PKT_ACK_CODE_NP_NOGET_RESPONSE_FROM_AP As Byte = 73 'NP default code for not yet handled command

    ''' <summary>
    ''' This holds every PKT_TYPE constant, but not PKT_ACK_CODE_NP_NOGET_RESPONSE_FROM_AP. A new
    ''' packet type constant has to be added here too, or a check against this array will reject it.
    ''' </summary>
    Public validOrbPacketTypes() As Byte = New Byte() {
        PKT_TYPE_ACK,
         PKT_TYPE_CONFIGCOMMAND,
         PKT_TYPE_COMMSCOMMAND,
         PKT_TYPE_SYSTEMANNOUNCEMENT,
         PKT_TYPE_STATUS,
         PKT_TYPE_SCO,
         PKT_TYPE_SCODEFAULT,
         PKT_TYPE_SCOREPORT,
         PKT_TYPE_SCODEFAULTREPORT,
         PKT_TYPE_SCOGLOBALGRAM,
         PKT_TYPE_SYSTEMRESPONSE,
         PKT_TYPE_SCT,
         PKT_TYPE_SCTUSERCOMMAND,
         PKT_TYPE_SCTGLOBALGRAM,
         PKT_TYPE_POSCOMMAND,
         PKT_TYPE_POSSTATUS,
         PKT_TYPE_SCOPOSREPORT,
         PKT_TYPE_GETPARAMETER,
         PKT_TYPE_SETPARAMETER,
         PKT_TYPE_PARAMETERRESPONSE,
         PKT_TYPE_SATSTATEVECTOR,
         PKT_TYPE_SATORBITALELEMENTS,
         PKT_TYPE_SATPLANEORBITALELEMENTS,
         PKT_TYPE_ORBSETCONFIGURATION,
         PKT_TYPE_STSETCONFIGURATION,
         PKT_TYPE_ORBSETVOLATILECONFIGURATION,
         PKT_TYPE_STSETVOLATILECONFIGURATION,
         PKT_TYPE_ORBGETCONFIGURATION,
         PKT_TYPE_STGETCONFIGURATION,
         PKT_TYPE_CONFIGRESPONSE,
         PKT_TYPE_SCOLIST,
         PKT_TYPE_SCOMSGSUMMARY,
         PKT_TYPE_SCTLIST,
        PKT_TYPE_SCT_SUMMARY,
         PKT_TYPE_MSGQUEUECOMMAND,
         PKT_TYPE_DEBUGTEXT}

    'Ack codes recognized
    Public Const PKT_ACK_CODE_NOERROR                As Byte = 0
    Public Const PKT_ACK_CODE_BUFFER_UNAVAILABLE     As Byte = 1
    Public Const PKT_ACK_CODE_INVALID_CHECKSUM       As Byte = 2
    Public Const PKT_ACK_CODE_INVALID_PARAMETER      As Byte = 3
    Public Const PKT_ACK_CODE_SIZE_EXCEEDS_QUEUE     As Byte = 4
    Public Const PKT_ACK_CODE_ILL_FORMED             As Byte = 5
    Public Const PKT_ACK_CODE_UNRECOGNIZED_PACKET_TYPE  As Byte = 6
    Public Const PKT_ACK_CODE_DUPLICATE_PACKET_SEQUENCE  As Byte = 7

    'PKT_TYPE_COMMSCOMMAND codes
    Public Const PKT_COMMSCOMMAND_CODE_REQ_ALL_SCT                        As Byte = 0
    Public Const PKT_COMMSCOMMAND_CODE_REQ_ALL_SCT_SMALLER_150BYTES      As Byte = 1
    Public Const PKT_COMMSCOMMAND_CODE_REQ_ALL_SCT_GG                        As Byte = 2
    Public Const PKT_COMMSCOMMAND_CODE_REQ_OR_ADDRESSES                   As Byte = 3
    Public Const PKT_COMMSCOMMAND_CODE_REQ_MSG_STATUS                        As Byte = 4
    Public Const PKT_COMMSCOMMAND_CODE_REQ_SCO_STATUS                    As Byte = 5
    Public Const PKT_COMMSCOMMAND_CODE_REQ_SCT_SUBJECTS_LIST                    As Byte = 6
    Public Const PKT_COMMSCOMMAND_CODE_REQ_SCT_BY_SUBJECT_NUMBER                    As Byte = 7
    Public Const PKT_COMMSCOMMAND_CODE_DELETE_SCT_BY_SUBJECT_NUMBER                    As Byte = 8
    Public Const PKT_COMMSCOMMAND_CODE_REQ_REGISTRATION_GATEWAY                    As Byte = 9
    Public Const PKT_COMMSCOMMAND_CODE_GENERIC_10                    As Byte = 10         'allows 155-byte command to be issued to AP
    Public Const PKT_COMMSCOMMAND_CODE_CODE_GENERIC_11                    As Byte = 11         'allows 155-byte command to be issued to AP
    Public Const PKT_COMMSCOMMAND_CODE_GENERIC_12                    As Byte = 12         'allows 155-byte command to be issued to AP
    Public Const PKT_COMMSCOMMAND_CODE_GENERIC_13                    As Byte = 13         'allows 155-byte command to be issued to AP
    Public Const PKT_COMMSCOMMAND_CODE_GENERIC_14                    As Byte = 14         'allows 155-byte command to be issued to AP
    Public Const PKT_COMMSCOMMAND_CODE_GENERIC_15                    As Byte = 15         'allows 155-byte command to be issued to AP
    Public Const PKT_COMMSCOMMAND_CODE_REQ_STATUS                    As Byte = 16         'this code clears the active NP command...this is what has been causing some problems.
    Public Const PKT_COMMSCOMMAND_CODE_CLEAR_ACTIVE_COMMAND        As Byte = 17
    Public Const PKT_COMMSCOMMAND_CODE_CLEAR_SCO_BY_MHA     As Byte = 18
    Public Const PKT_COMMSCOMMAND_CODE_CLEAR_SCO_ALL     As Byte = 19
    Public Const PKT_COMMSCOMMAND_CODE_CLEAR_SCT_ALL     As Byte = 20
    Public Const PKT_COMMSCOMMAND_CODE_SELF_TEST        As Byte = 21
    Public Const PKT_COMMSCOMMAND_CODE_LOOPBACK_LOCAL_TEST        As Byte = 22
    Public Const PKT_COMMSCOMMAND_CODE_LOOPBACK_GATEWAY_TEST        As Byte = 23
    Public Const PKT_COMMSCOMMAND_CODE_PWR_DOWN_UNTIL_DTR        As Byte = 24
    Public Const PKT_COMMSCOMMAND_CODE_PWR_DOWN_TIME        As Byte = 25
    Public Const PKT_COMMSCOMMAND_CODE_PWR_DOWN_TIME_WAKE_ON_SAT        As Byte = 26
    Public Const PKT_COMMSCOMMAND_CODE_POS_REPORT            As Byte = 27
    Public Const PKT_COMMSCOMMAND_CODE_SEND_ORBITAL_ELEMENTS            As Byte = 28
    Public Const PKT_COMMSCOMMAND_CODE_FORCE_NEXT_DOWNLINK      As Byte = 29         'SW3.43 command
    Public Const PKT_COMMSCOMMAND_CODE_PREPARE_FOR_POWER_REMOVAL  As Byte = 30         'SW3.43 command

    'System Announcement Codes
    Public Const PKT_SYSTEMANNOUNCEMENT_CODE_CALC_POS_SCO              As Byte = 0
    Public Const PKT_SYSTEMANNOUNCEMENT_CODE_SEND_REPORT               As Byte = 1
    Public Const PKT_SYSTEMANNOUNCEMENT_CODE_SEND_SCO                  As Byte = 4
    Public Const PKT_SYSTEMANNOUNCEMENT_CODE_SEND_SCO_OR_REPORT        As Byte = 5
    Public Const PKT_SYSTEMANNOUNCEMENT_CODE_SEND_PREDEFINED_OR        As Byte = 6
 
    'PKT_TYPE_POSCOMMAND codes
    Public Const PKT_POSCOMMAND_CODE_SEND_SC_POSITION_STATUS        As Byte = 0
    Public Const PKT_POSCOMMAND_CODE_START_PROCESS_NO_INFO        As Byte = 1
    Public Const PKT_POSCOMMAND_CODE_START_PROCESS_W_EXISRING                    As Byte = 2
    Public Const PKT_POSCOMMAND_CODE_STOP_PROCESS            As Byte = 3
    
    'PKT_TYPE_POSSTATUS codes
    Public Const PKT_POSSTATUS_IDLE                As Byte = 0
    Public Const PKT_POSSTATUS_ACTIVE              As Byte = 1

    'Parameter Response Codes
    Public Const PKT_PARAMETERRESPONSE_OK                  As Byte = 0
    Public Const PKT_PARAMETERRESPONSE_NOT_SUPPORTED       As Byte = 1
    Public Const PKT_PARAMETERRESPONSE_ACCESS_DENIED       As Byte = 2
    Public Const PKT_PARAMETERRESPONSE_OUT_OF_RANGE        As Byte = 3
    Public Const PKT_PARAMETERRESPONSE_OUT_OF_BOUNDS       As Byte = 4

    'Musat Header constants
    Public Const HDR_RT_DTESC              As Byte = &H85
    Public Const HDR_RT_SCDTE              As Byte = 5
    Public Const HDR_SQ_DTESC              As Byte = &H86
    Public Const HDR_SQ_SCDTE              As Byte = 6
    Public Const HDR_ST_DTENP              As Byte = &H87
    Public Const HDR_ST_NPDTE              As Byte = 7

    ''' <summary>
    ''' Each pair of header bytes differs only in bit 7 (&amp;H80): &amp;H85/5, &amp;H86/6 and
    ''' &amp;H87/7. The DTE-sent form is the one with the high bit set, so isbit(8, hdr) tells the
    ''' two directions apart. A header byte missing from this array is not accepted by any check
    ''' made against it.
    ''' </summary>
    Public validOrbHeaders() As Byte = New Byte() {
        HDR_RT_DTESC,
        HDR_RT_SCDTE,
        HDR_SQ_DTESC,
        HDR_SQ_SCDTE,
        HDR_ST_DTENP,
        HDR_ST_NPDTE}

    'Opcodes recognized
    Public Const OPCODE_ORB_PARMS          As Byte = 0
    Public Const OPCODE_DSP                As Byte = 10  'secondary processor...interfaces with the digital signal processor (DSP)
    Public Const OPCODE_NP                 As Byte = 15  'network processor
    Public Const OPCODE_AP                 As Byte = 100 'application processor
    Public Const OPCODE_IO                 As Byte = 101 'input/ output
    Public Const OPCODE_TIME               As Byte = 102
    Public Const OPCODE_GPS                As Byte = 109 'global positioning system points
    Public Const OPCODE_SPI                As Byte = 111
    Public Const OPCODE_HDW_TESTING        As Byte = 112
    Public Const OPCODE_SYSTEM_REBOOT      As Byte = 128
    Public Const OPCODE_3RD_PARTY_VARS     As Byte = 156
    Public Const OPCODE_CONFIG_EEP         As Byte = 157
    Public Const OPCODE_ACCESS_EEP         As Byte = 158
    Public Const OPCODE_USER_APP           As Byte = 200
    Public Const OPCODE_BAT_CHARGER        As Byte = 210
    Public Const OPCODE_POS_RPT_APP        As Byte = 211

    'used in both received and sent packet types
    Public Const ORB_PARAM_PIN_CODE                 As Byte = 0
    Public Const ORB_PARAM_DESIRED_GWY_ID           As Byte = 1
    Public Const ORB_PARAM_DEF_POLLED               As Byte = 2
    Public Const ORB_PARAM_DEF_ACK_LEVEL            As Byte = 3
    Public Const ORB_PARAM_DEF_REP_OR_IND           As Byte = 4
    Public Const ORB_PARAM_DEF_MSG_OR_IND           As Byte = 5
    Public Const ORB_PARAM_DEF_PRIORITY             As Byte = 6
    Public Const ORB_PARAM_DEF_MSG_BODY_TYPE        As Byte = 7
    Public Const ORB_PARAM_DEF_SERV_TYPE            As Byte = 8
    Public Const ORB_PARAM_GWY_SEARCH_MODE          As Byte = 9
    Public Const ORB_PARAM_OB_ROUTE                 As Byte = 10
    Public Const ORB_PARAM_INACTIVE_INTERVAL        As Byte = 11
    Public Const ORB_PARAM_SC_STATE                 As Byte = 12
    Public Const ORB_PARAM_SC_DIAG_CODE             As Byte = 13
    Public Const ORB_PARAM_ACTIVE_MHA_REF_NUM       As Byte = 14
    Public Const ORB_PARAM_SAT_IN_VIEW              As Byte = 15
    Public Const ORB_PARAM_GWY_ID_LIST              As Byte = 16
    Public Const ORB_PARAM_MIN_GWY_PRI_LIST         As Byte = 17
    Public Const ORB_PARAM_MSG_QUEUE_SIZE           As Byte = 18
    Public Const ORB_PARAM_SCO_MSG_QUEUE_SIZE       As Byte = 19
    Public Const ORB_PARAM_SCT_MSG_QUEUE_SIZE       As Byte = 20
    Public Const ORB_PARAM_QUEUE_OB_MSGS            As Byte = 21
    Public Const ORB_PARAM_QUEUE_IB_MSGS            As Byte = 22
    Public Const ORB_PARAM_WEEK_BYTES               As Byte = 23
    Public Const ORB_PARAM_TIME_BYTES               As Byte = 24
    Public Const ORB_PARAM_TOTAL_SATS               As Byte = 25
    Public Const ORB_PARAM_STORED_SATS              As Byte = 26
    Public Const ORB_PARAM_POS_AGE                  As Byte = 28
    Public Const ORB_PARAM_LAT_CODE                 As Byte = 29
    Public Const ORB_PARAM_LON_CODE                 As Byte = 30
    Public Const ORB_PARAM_MSG_REQUEUE_OPT          As Byte = 31
    Public Const ORB_PARAM_POLL_RESPONSE_TIMEOUT    As Byte = 32
    Public Const ORB_PARAM_SER_MAX_RETRIES          As Byte = 33
    Public Const ORB_PARAM_PKT_TIMEOUT              As Byte = 34
    Public Const ORB_PARAM_ABORT_RESPONSE           As Byte = 35
    Public Const ORB_PARAM_ABORT_REPORT             As Byte = 36

    'used only for received packets
    Public Const ORB_PARAM_ACTIVE_SET_ID            As Byte = 48    'read only
    Public Const ORB_PARAM_SERIAL_NUM               As Byte = 49    'read only
    Public Const ORB_PARAM_SW_VERSION               As Byte = 50    'read only
    Public Const ORB_PARAM_HW_VERSION               As Byte = 51    'read only
    Public Const ORB_PARAM_SER_SPEC_REV             As Byte = 52    'read only
    Public Const ORB_PARAM_MANU_ID                  As Byte = 53    'read only
    Public Const ORB_PARAM_MOST_RECENT_DL           As Byte = 55    'read only
    Public Const ORB_PARAM_DL_CHAN_LIST             As Byte = 56    'read only
    Public Const ORB_PARAM_DEBUG_LVL             As Byte = 57    'read/write; command 2.5, SW 3.39
    Public Const ORB_PARAM_RCVR_POWER               As Byte = 58    'SW3.43 (3.12 DSP) new parameter, NP read only
    Public Const ORB_PARAM_SEND_PASS_PREDICT        As Byte = 59

    'Offsets of the different types of ISP response data
    Public Const OFFSET_DSP_VERSION        As Byte = 0 'for read OpCode 0x0a
    Public Const OFFSET_DSP_RF_FREQ        As Byte = 11
    Public Const OFFSET_DSP_EBNO           As Byte = 12
    Public Const OFFSET_DSP_DOPPLER        As Byte = 13
    ''' <summary>
    ''' The read opcode 0x0f is OPCODE_NP (15).
    ''' </summary>
    Public Const OFFSET_NP_VERSION         As Byte = 0 'for read OpCode 0x0f
    Public Const OFFSET_NP_SC_BOARD_VERSION As Byte = 1
    Public Const OFFSET_NP_EMBEDDED_CRC    As Byte = 2
    Public Const OFFSET_NP_MIN_UL_CHAN     As Byte = 3
    Public Const OFFSET_NP_MAX_UL_CHAN     As Byte = 4
    Public Const OFFSET_NP_CALC_CRC        As Byte = 5
    Public Const OFFSET_NP_OTA_PASSWORD  As Byte = 10
    Public Const OFFSET_NP_PWR_DOWN        As Byte = 28
    Public Const OFFSET_NP_MSG_LEVEL_CRC   As Byte = 30
    Public Const OFFSET_NP_NUM_DIRTY_RESTARTS As Byte = 38
    Public Const OFFSET_NP_NUM_CLEAN_RESTARTS As Byte = 39
    Public Const OFFSET_NP_NUM_SYNC_SEG    As Byte = 40
    Public Const OFFSET_NP_NUM_AQ_BURSTS   As Byte = 41
    Public Const OFFSET_NP_NUM_COMM_BURSTS As Byte = 42
    Public Const OFFSET_NP_SEC_IN_RCV      As Byte = 43
    Public Const OFFSET_NP_NUM_SCO_MSG     As Byte = 44
    Public Const OFFSET_NP_NUM_SCT_MSG     As Byte = 45
    Public Const OFFSET_NP_AVG_SCO_TIME    As Byte = 46
    Public Const OFFSET_NP_MAIN_LED_CONTROL As Byte = 50
    Public Const OFFSET_NP_LED1_CONTROL    As Byte = 51
    Public Const OFFSET_NP_LED2_CONTROL    As Byte = 52
    Public Const OFFSET_NP_DEFAULT_SCO_TTL As Byte = 70
    Public Const OFFSET_NP_DEFAULT_SCT_TTL As Byte = 76 'NP default SCT timeout (int, in minutes)

    Public Const OFFSET_DS300_BATTERY_VOLTAGE As Byte = 0 'The six inputs needed for linear interpolation
    Public Const OFFSET_DS300_EXT_POWER_VOLTAGE As Byte = 1
    Public Const OFFSET_DS300_CASE_TEMPERATURE As Byte = 2
    Public Const OFFSET_DS300_BATT_CHARGER_TEMP As Byte = 3
    Public Const OFFSET_DS300_DIGITAL_OUTPUTS As Byte = 4
    Public Const OFFSET_DS300_ANALOG_VOLTAGE_REF As Byte = 5
    Public Const OFFSET_DS300_DIGITAL_INPUTS As Byte = 6
    Public Const OFFSET_DS300_ANALOG_INPUT1 As Byte = 7
    Public Const OFFSET_DS300_ANALOG_INPUT2 As Byte = 8
    Public Const OFFSET_DS300_ANALOG_INPUT3 As Byte = 9
    Public Const OFFSET_DS300_ANALOG_INPUT4 As Byte = 10
    Public Const OFFSET_DS300_IO_DIRECTION As Byte = 11
    Public Const OFFSET_DS300_IO_TYPE As Byte = 12
    Public Const OFFSET_DS300_IO_SETUP As Byte = 13
    Public Const OFFSET_DS300_CHECK_DIGITAL_OUTPUTS As Byte = 14
    Public Const OFFSET_DS300_COUNTERS_ENABLED As Byte = 19
    ''' <summary>
    ''' Counter n is at 20 + n, so counter 5 is at 25. Its mode byte is 12 higher, at 32 + n, so
    ''' counter 5's mode is at 37.
    ''' </summary>
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER0 As Byte = 20
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER1 As Byte = 21
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER2 As Byte = 22
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER3 As Byte = 23
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER4 As Byte = 24
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER5 As Byte = 25
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER6 As Byte = 26
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER7 As Byte = 27
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER8 As Byte = 28
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER9 As Byte = 29
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER10 As Byte = 30
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER11 As Byte = 31
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER0_MODE As Byte = 32
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER1_MODE As Byte = 33
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER2_MODE As Byte = 34
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER3_MODE As Byte = 35
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER4_MODE As Byte = 36
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER5_MODE As Byte = 37
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER6_MODE As Byte = 38
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER7_MODE As Byte = 39
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER8_MODE As Byte = 40
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER9_MODE As Byte = 41
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER10_MODE As Byte = 42
    Public Const OFFSET_DS300_DIGITAL_IO_COUNTER11_MODE As Byte = 43
    Public Const OFFSET_DS300_INPUT_DATA_STATUS As Byte = 100     'Status of the input from which the data read was obtained (data is invalid immediately after power is applied.)
    Public Const OFFSET_DS300_BATT_VOLT_ADC As Byte = 109         'Values from the individual analog, temperature and current inputs
    Public Const OFFSET_DS300_EXT_VOLT_ADC As Byte = 110
    Public Const OFFSET_DS300_AMBIENT_TEMP_ADC As Byte = 111
    Public Const OFFSET_DS300_BATT_CHARGER_TEMP_ADC As Byte = 112

    Public Const OFFSET_ATMEL_FIRMWARE_VERSION As Byte = 0      'constant for ATMEL EEPROM matrix
    Public Const OFFSET_ATMEL_CHECKSUM As Byte = 1              'constant for ATMEL EEPROM matrix
    Public Const OFFSET_ATMEL_CHECKSUM_EMBEDDED As Byte = 2     'constant for ATMEL EEPROM matrix

    Public Const OFFSET_AP_SLEEP_PERCENTAGE As Byte = 6
    Public Const OFFSET_AP_NUM_SECS_ASLEEP As Byte = 7
    Public Const OFFSET_NP_OFF_PERCENTAGE As Byte = 8    'only for on-off, not soft power down
    Public Const OFFSET_NP_NUM_SECS_OFF As Byte = 9      'only for on-off, not soft power down
    Public Const OFFSET_FIXED_LATITUDE As Byte = 61
    Public Const OFFSET_FIXED_LONGITUDE As Byte = 62
    Public Const OFFSET_SET_AP_SET_PASSWORD As Byte = 72
    Public Const OFFSET_SET_AP_LOCK As Byte = 77

    Public Const OFFSET_MAX_SOFTWARE_STACK As Byte = 80
    Public Const OFFSET_MAX_HARDWARE_STACK As Byte = 81
    Public Const OFFSET_HARDWARE_STACK_SIZE As Byte = 82
    Public Const OFFSET_SOFTWARE_STACK_SIZE As Byte = 83
    Public Const OFFSET_GLOBAL_RAM_SIZE As Byte = 84

    'UC102
    'debug globals
    Public Const OFFSET_DEBUG_GLOBAL As Byte = 200
    Public Const OFFSET_DEBUG_PORT As Byte = 201
    Public Const OFFSET_DEBUG_BATT_CHARGER As Byte = 202
    Public Const OFFSET_DEBUG_ZONE_ADHERENCE As Byte = 203
    Public Const OFFSET_DEBUG_POSITION_REPORT As Byte = 204
    Public Const OFFSET_DEBUG_POWER_DOWN As Byte = 205
    Public Const OFFSET_DEBUG_MONITORING As Byte = 206

    ''' <summary>
    ''' Each reset cause is one bit, so a single byte can report several at once. Watchdog (8) is
    ''' zero-based bit 3, tested with isbit(4, cause) or isbit(3, cause, True). A value of 0 has no
    ''' cause bit set.
    ''' </summary>
    Public Const REBOOT_POWER_ON_RESET As Byte = 1                  'BIT 0 corresponds to power on reset
    Public Const REBOOT_EXTERNAL_RESET As Byte = 2                  'BIT 1 corresponds to Tracer Command reset
    Public Const REBOOT_BROWN_OUT_RESET As Byte = 4                 'BIT 2
    Public Const REBOOT_WATCHDOG_RESET As Byte = 8                  'BIT 3
    Public Const REBOOT_JTAG_RESET As Byte = 16                     'BIT 4
    Public Const REBOOT_DEEP_SLEEP_RESET As Byte = 32               'BIT 5
    Public Const REBOOT_OPCODE128_RESET As Byte = 64                'BIT 6 corresponds to Tracer Command reset
    Public Const REBOOT_UNKNOWN_WDT_RESET As Byte = 128             'BIT 7 corresponds to unknown source during a watchdog

    'Constant for Interruption Module
    Public Const OFFSET_VERSION As Byte = 0                         'constant for version of the program
    Public Const OFFSET_MSG_TIME As Byte = 1                        'Constant for the Time interval (minutes) for sending 292 Interruption message.
    Public Const OFFSET_MSG_SPECIFICDAYS As Byte = 2                'Constant for the Specific days (DOW) for sending MCx2 Interruption message.
    Public Const OFFSET_MSG_GATEWAY As Byte = 3                     'Constant for the Gateway for routing message
    Public Const OFFSET_INTERRUPTER_PROGRAM As Byte = 4             'Constant for the ON/OFF PROGRAM of interruption
    Public Const OFFSET_INTERRUPTER_STATUS As Byte = 5              'Constant for the the last interrupter status. (only ON and OFF are valid) 

    ''' <summary>
    ''' Channel n's low limit is at 4 + 2n and its high limit is at 5 + 2n. Channel 3, for example,
    ''' uses 10 and 11.
    ''' </summary>
    Public Const OFFSET_ANA1_LO As Byte = 6                         'Limit of Alarm1 low
    Public Const OFFSET_ANA1_HI As Byte = 7                         'Limit of Alarm1 high
    Public Const OFFSET_ANA2_LO As Byte = 8                         'Limit of Alarm2 low
    Public Const OFFSET_ANA2_HI As Byte = 9                         'Limit of Alarm2 high
    Public Const OFFSET_ANA3_LO As Byte = 10                        'Limit of Alarm3 low
    Public Const OFFSET_ANA3_HI As Byte = 11                        'Limit of Alarm3 high
    Public Const OFFSET_ANA4_LO As Byte = 12                        'Limit of Alarm4 low
    Public Const OFFSET_ANA4_HI As Byte = 13                        'Limit of Alarm4 high

    Public Const OFFSET_CHECKINTPUTS_TIME As Byte = 14              'Time interval (minutes) for performing input checks
    Public Const OFFSET_RECHECKINPUTS_TIME As Byte = 15             'Time interval (minutes) for off second input checks
    Public Const OFFSET_RECHECKDIGINPUTS_TIME As Byte = 16          'Time interval (minutes) for off second digital input checks
    Public Const OFFSET_RECHECKPWRINPUTS_TIME As Byte = 17          'Time interval (minutes) for off second power input checks
    Public Const OFFSET_INTERRUPTION_CHECK_TIME As Byte = 18        'time (minutes) for checking the interruption state    
    Public Const OFFSET_INTERRUPTION_AH_RESUME_TIME As Byte = 19    'after hours interruption time from after hours to normal
    Public Const OFFSET_INTERRUPTION_AH_SUSPEND_TIME As Byte = 20   'after hours interruption time from normal to after hours
    Public Const OFFSET_IOX_TIME As Byte = 21                       'Time interval (minutes) for IOX state
    Public Const OFFSET_IOX_CHANNEL As Byte = 22                    'Channel to check for IOX DO closure (when set to 0, turns off IOX)
    Public Const OFFSET_INTERRUPTER_STATUS_IOX As Byte = 23         'Constant for the the last interrupter status if know.
    Public Const OFFSET_INTERRUPTER_PROGRAM_IOX As Byte = 24        'Constant for the state of the ON/OFF PROGRAM of interruption.
    Public Const OFFSET_INTERRUPTER_ANA_CHANNEL As Byte = 25        'analog channel to check for interruption setting
    Public Const OFFSET_ANALOG_ALARM_HI_SET_DIGITALCHANNEL_ON As Byte = 26       'Analog channel to check if it has violated the high threshold, if it has then interruption off.
    Public Const OFFSET_ANALOG_ALARM_HI_SET_DIGITALCHANNEL_OFF As Byte = 27      'Analog channel to check if it has violated the ahigh hreshold, if it has then interruption off.
    Public Const OFFSET_ANALOG_ALARM_LO_SET_DIGITALCHANNEL_ON As Byte = 28        'Analog channel to check if it has violated the low threshold, if it has then interruption on.
    Public Const OFFSET_ANALOG_ALARM_LO_SET_DIGITALCHANNEL_OFF As Byte = 29      'Analog channel to check if it has violated the low threshold, if it has then interruption off.
    Public Const OFFSET_IOX_DELAY_TIME As Byte = 30       'IOX sample delay period when in slow mode (minutes)
    Public Const OFFSET_EXTERNAL_POWER_CHANGE As Byte = 31      'For Interrupter board to check or not the Power source change. 0=check. otherwise no check.
    ''' <summary>
    ''' Filter factor n is at 31 + n, so channel 4 uses 35.
    ''' </summary>
    Public Const OFFSET_ANAFILTER1 As Byte = 32              'Analog Filter Factor1 
    Public Const OFFSET_ANAFILTER2 As Byte = 33              'Analog Filter Factor2
    Public Const OFFSET_ANAFILTER3 As Byte = 34             'Analog Filter Factor3
    Public Const OFFSET_ANAFILTER4 As Byte = 35             'Analog Filter Factor4
    Public Const OFFSET_NORMALLY_OPEN_RELAY As Byte = 36     'Dual Relay Voltage between the open contacts of the normaly open relay
    Public Const OFFSET_BATTERY_VOLTS_LO As Byte = 37        'Battery Lo Volts
    Public Const OFFSET_FAST_SAMPLING_BLOCK As Byte = 38    'Fast Sampling mode time (minutes.)
    Public Const OFFSET_SEND_GLOBALGRAMS As Byte = 39      'BW Default value Do not Send Global Grams. Any other value different from Zero will enable Global Gram sending.
    Public Const OFFSET_INTERRUPTION_DAILY As Byte = 40    'Interruption mode Daily or Multi-Weekly BW_2/21/01 Default value Multi-weekly. When a value of 1 is passed, interruption is daily
    Public Const OFFSET_DIGITAL_ALARM_TRIGGER As Byte = 41 'CA-2 002, enable or disable dig. status to generate alarms 
    Public Const OFFSET_DIGITAL_ALARM_ENABLE As Byte = 42 '1 - enable, 0 - disable
    Public Const OFFSET_IOX_HILO_MODE As Byte = 43        'Sampling mode for IOX in Signal Level IOX module
    ''' <summary>
    ''' The filtered value for channel n is at 43 + n, and the IOX value for the same channel is 4
    ''' higher, at 47 + n. Channel 2 uses 45 and 49.
    ''' </summary>
    Public Const OFFSET_ANALOG_1_FILTERED_VALUE As Byte = 44 'analog 1 value readed by NP
    Public Const OFFSET_ANALOG_2_FILTERED_VALUE As Byte = 45  'analog 2 value readed by NP
    Public Const OFFSET_ANALOG_3_FILTERED_VALUE As Byte = 46  'analog 3 value readed by NP
    Public Const OFFSET_ANALOG_4_FILTERED_VALUE As Byte = 47  'analog 4 value readed by NP
    Public Const OFFSET_ANALOG_1_IOX_VALUE As Byte = 48   'analog 1 value readed by IOX
    Public Const OFFSET_ANALOG_2_IOX_VALUE As Byte = 49   'analog 2 value readed by IOX
    Public Const OFFSET_ANALOG_3_IOX_VALUE As Byte = 50   'analog 3 value readed by IOX
    Public Const OFFSET_ANALOG_4_IOX_VALUE As Byte = 51  'analog 4 value readed by IOX

    Public Const OFFSET_IOC_SER_GENERICSERIAL As Byte = 70
    Public Const OFFSET_IOC_SER_GETVERSION As Byte = 71  'constanttogetversion
    Public Const OFFSET_IOC_SER_ANALOGCHANNEL As Byte = 72   'constanttoanalogchannel
    Public Const OFFSET_IOC_SER_AUX_POWER As Byte = 73
    Public Const OFFSET_IOC_SER_AUX_INPUTS As Byte = 74
    Public Const OFFSET_IOC_SER_AUX_OUTPUTS As Byte = 75
    Public Const OFFSET_IOC_SER_AUX_COUNTER_SET As Byte = 76
    Public Const OFFSET_IOC_SER_MM_POWER As Byte = 77
    Public Const OFFSET_IOC_SER_MM_INPUTS As Byte = 78
    Public Const OFFSET_IOC_SER_MM_OUTPUTS As Byte = 79
    Public Const OFFSET_IOC_SER_PW_OUTPUT_SET As Byte = 80
    Public Const OFFSET_IOC_SER_AUX_COUNTER_GET As Byte = 81
    Public Const OFFSET_IOC_SER_PW_OUTPUT_GET As Byte = 82
    Public Const OFFSET_IOC_SER_AUX_DIR As Byte = 83
    Public Const OFFSET_IOC_SER_MM_STATUS As Byte = 84
    Public Const OFFSET_IOC_ADC1 As Byte = 85
    Public Const OFFSET_IOC_ADC2 As Byte = 86
    Public Const OFFSET_IOC_ADC3 As Byte = 87
    Public Const OFFSET_IOC_AUX_POWER As Byte = 88
    Public Const OFFSET_IOC_AUX_IN_SET As Byte = 89
    Public Const OFFSET_IOC_AUX_IN_GET As Byte = 90
    Public Const OFFSET_IOC_AUX_OUT As Byte = 91
    Public Const OFFSET_IOC_AUX_COUNTER1 As Byte = 92
    Public Const OFFSET_IOC_AUX_COUNTER2 As Byte = 93
    Public Const OFFSET_IOC_AUX_COUNTER3 As Byte = 94
    Public Const OFFSET_IOC_AUX_COUNTER1_ALM As Byte = 95
    Public Const OFFSET_IOC_AUX_COUNTER2_ALM As Byte = 96
    Public Const OFFSET_IOC_AUX_COUNTER3_ALM As Byte = 97
    Public Const OFFSET_IOC_AUX_COUNTER7 As Byte = 98
    Public Const OFFSET_IOC_AUX_COUNTER8 As Byte = 99
    Public Const OFFSET_IOC_MM_POWER As Byte = 100
    Public Const OFFSET_IOC_MM_INPUT As Byte = 101
    Public Const OFFSET_IOC_MM_STATUS As Byte = 102
    Public Const OFFSET_IOC_MM_OUTPUT_SET As Byte = 103
    Public Const OFFSET_IOC_AUX_DIRECTION As Byte = 104
    Public Const OFFSET_IOC_PWM1 As Byte = 105
    Public Const OFFSET_IOC_PWM2 As Byte = 106
    Public Const OFFSET_IOC_PWM3 As Byte = 107
    Public Const OFFSET_IOC_LED_A As Byte = 108
    Public Const OFFSET_IOC_LED_B As Byte = 109
    Public Const OFFSET_IOC_LED_C As Byte = 110

    ''' <summary>
    ''' Relay n's stop offset is 100 + 10n and its start is one above it. INT1 uses 110/111 and INT4
    ''' uses 140/141. The starts are declared before the stops but are numerically higher.
    ''' </summary>
    Public Const OFFSET_CMD_INT1_START As Byte = 111      'Offset when the 8th relay of Interruption Module will be turned on
    Public Const OFFSET_CMD_INT2_START As Byte = 121      'Offset when the 9th relay of Interruption Module will be turned on
    Public Const OFFSET_CMD_INT3_START As Byte = 131      'Offset when the 10th relay of Interruption Module will be turned on
    Public Const OFFSET_CMD_INT4_START As Byte = 141      'Offset when the 11th relay of Interruption Module will be turned on
    Public Const OFFSET_CMD_INT1_STOP As Byte = 110       'Offset when the 8th relay of Interruption Module will be turned off
    Public Const OFFSET_CMD_INT2_STOP As Byte = 120       'Offset when the 9th relay of Interruption Module will be turned off
    Public Const OFFSET_CMD_INT3_STOP As Byte = 130       'Offset when the 10th relay of Interruption Module will be turned off
    Public Const OFFSET_CMD_INT4_STOP As Byte = 140       'Offset when the 11th relay of Interruption Module will be turned off

    Public Const OFFSET_CMD_VERIFY_INT As Byte = 150      'Offset when we need to verify the interruption Module
    Public Const OFFSET_CMD_MEASUREMSG As Byte = 151      'Offset for Measured message
    Public Const OFFSET_CMD_START_IOX As Byte = 152      'Offset for starting the IOX
    Public Const OFFSET_CMD_IOX_MEASURE As Byte = 153     'Offset for IOX measuring message
    Public Const OFFSET_CMD_STOP_IOX As Byte = 154        'Offset for stopping the IOX
    Public Const OFFSET_CMD_POSITION As Byte = 155        'Offset for commanding position from Interruption Module
    Public Const OFFSET_CMD_HEALTHMSG As Byte = 156       'Offset for commanding the Health message from the Interruption Module
    Public Const OFFSET_CMD_CHECK_INPUTS As Byte = 157    'Offset for sending the command to Check the inputs up right after the checking
    Public Const OFFSET_ICP_ENABLED_FLAGS As Byte = 189
    ''' <summary>
    ''' The voltage card for channel n is at 189 + n. Valid codes are the ICP_VOLTAGE_CARD
    ''' constants, with 0 meaning undefined.
    ''' </summary>
    Public Const OFFSET_ANALOG_1_VOLTAGE_CARD As Byte = 190
    Public Const OFFSET_ANALOG_2_VOLTAGE_CARD As Byte = 191
    Public Const OFFSET_ANALOG_3_VOLTAGE_CARD As Byte = 192
    Public Const OFFSET_ANALOG_4_VOLTAGE_CARD As Byte = 193
    Public Const OFFSET_HWVERSION As Byte = 194
    Public Const OFFSET_MIN_NUMBER As Byte = 195
    Public Const OFFSET_SERIAL_NUMBER As Byte = 196
    Public Const OFFSET_POWER_ON_RESET As Byte = 197        'sotores 3 values for power on, corrrupted data (watchdog) and after software restart
    Public Const OFFSET_ICP_ERR_FLAGS As Byte = 198
    Public Const OFFSET_ICP_FLAGS As Byte = 199
    Public Const OFFSET_SET_TO_DEFAULTS As Byte = 200 'flag to set to defauslts

    ''' <summary>
    ''' This equals the last interruption-module offset, 200. A VB array declared with it as the
    ''' upper bound therefore has 201 elements and covers offsets 0 through 200. An offset added
    ''' above 200 would fall outside such an array unless this value is raised with it.
    ''' </summary>
    Public Const SIZE_ST_OFFSETS As Byte = OFFSET_SET_TO_DEFAULTS
    'end of offset constants

    Public Const BH_OK As Byte = 0
    Public Const BH_NOTOK As Byte = 1
    Public Const ORB_DATA_TYPE_NODATA         As Byte = 0
    Public Const ORB_DATA_TYPE_CHAR           As Byte = 1
    Public Const ORB_DATA_TYPE_SHORT          As Byte = 2
    Public Const ORB_DATA_TYPE_LONG           As Byte = 3
    Public Const ORB_DATA_TYPE_FLOAT          As Byte = 4
    Public Const ORB_DATA_TYPE_ASCII          As Byte = 5
    Public Const ORB_DATA_TYPE_BINARY         As Byte = 6

    'wire data-type code of a CONFIGRESPONSE, as the ORB_DATA_TYPE_* values above
    Public Enum eDataTypes As Byte
        none = ORB_DATA_TYPE_NODATA
        [char] = ORB_DATA_TYPE_CHAR
        int16 = ORB_DATA_TYPE_SHORT
        longInt = ORB_DATA_TYPE_LONG
        [single] = ORB_DATA_TYPE_FLOAT
        charString = ORB_DATA_TYPE_ASCII
        longString = ORB_DATA_TYPE_BINARY
    End Enum

    'ICP channel type, as ctlChannelSingleICP.thisChannelType reads it: 1=AI, 2 = AO, 3=DI, 4=DO
    Public Enum eChannelType As Byte
        analogInput = 1
        analogOutput = 2
        digitalInput = 3
        digitalOutput = 4
        ioExpander = 5
    End Enum

    'ERROR CODE RETURNED FOR PARSED DATA
    ''' <summary>
    ''' Setting to successfully parse the packet (for the amount of data that we know how to parse).
    ''' </summary>
    Public Const ORB_PARSE_CODE_NOERROR                   As Byte = 0
    ''' <summary>
    ''' Parse codes 1–7, like 0, carry the same numbers and meanings as PKT_ACK_CODE 0–7, so a
    ''' received ack code and a local parse result can be compared as the same value.
    ''' </summary>
    Public Const ORB_PARSE_CODE_BUFFER_UNAVAILABLE        As Byte = 1
    Public Const ORB_PARSE_CODE_INVALID_CHECKSUM          As Byte = 2
    Public Const ORB_PARSE_CODE_INVALID_PARAMETER         As Byte = 3
    Public Const ORB_PARSE_CODE_SIZE_EXCEEDS_QUEUE        As Byte = 4
    Public Const ORB_PARSE_CODE_ILL_FORMED                As Byte = 5
    Public Const ORB_PARSE_CODE_UNRECOGNIZED_PACKET_TYPE  As Byte = 6
    Public Const ORB_PARSE_CODE_DUPLICATE_PACKET_SEQUENCE As Byte = 7
    ''' <summary>
    ''' Codes 8–10 exist only as parse results and have no PKT_ACK_CODE counterpart.
    ''' </summary>
    Public Const ORB_PARSE_CODE_INVALID_HEADER            As Byte = 8
    Public Const ORB_PARSE_INVALID_PACKET                 As Byte = 9
    Public Const ORB_PARSE_INVALID_SIZE_ERROR             As Byte = 10

    'Icp constants
    Public Const ICP_VOLTAGE_CARD_UNDEFINED As Byte = 0
    Public Const ICP_VOLTAGE_CARD_100V As Byte = 1
    Public Const ICP_VOLTAGE_CARD_10V As Byte = 2
    Public Const ICP_VOLTAGE_CARD_100MV As Byte = 3
    Public Const ICP_VOLTAGE_CARD_250V As Byte = 4
    Public Const ICP_VOLTAGE_CARD_25MV As Byte = 5

    Public Const ICP_CHANNEL_TYPE_ANALOG As Byte = 1
    Public Const ICP_CHANNEL_TYPE_ANALOG_OUT As Byte = 2
    Public Const ICP_CHANNEL_TYPE_DIGITAL_IN As Byte = 3
    Public Const ICP_CHANNEL_TYPE_DIGITAL_OUT As Byte = 4
    Public Const ICP_CHANNEL_TYPE_IOX As Byte = 5

    Public Const ICP_AD_MINIMUM As Integer = 0
    ''' <summary>
    ''' 1023 is 2 ^ 10 - 1, the largest value of a 10-bit reading, giving 1024 steps from
    ''' ICP_AD_MINIMUM to here.
    ''' </summary>
    Public Const ICP_AD_MAXIMUM As Integer = 1023
    Public Const ICP_VOLTAGE_CARD_OUTPUT As Double = 5.0
    Public Const ICP_ANALOG_OUTPUT As Double = 10.0 ' amps or volts
    Public Const ICP_PWM_MAX_OUTPUT As Integer = 999

    Public Const ICP_AUX_BOX_TYPE_1 As Byte = 1

    ''' <summary>
    ''' This array starts empty, so a membership test against it is False for every code until
    ''' something adds entries.
    ''' </summary>
    Public orbCodesRequiringResend() As Byte = New Byte() {}

    'ERRORFLAGS
    Public Const ERRFLAG_EXTPOWER As Long = &H1
    ''' <summary>
    ''' Each ERRFLAG value is a single bit, and the errFlags array below holds one display name per
    ''' zero-based bit position. Entry 0 "External Power" is &amp;H1 and entry 29 "Serial issue" is
    ''' &amp;H20000000 = bit 29. Entries 7 and 15 ("Future use") fill bits that have no constant,
    ''' and removing them would shift every later name onto the wrong bit. Names at entries 25–28
    ''' have no ERRFLAG constant here.
    ''' </summary>
    Public Const ERRFLAG_ISOLATION As Long = &H2
    Public Const ERRFLAG_CHECK_INPUTS As Long = &H4
    Public Const ERRFLAG_INPUT As Long = &H8

    'uc 3.40
    Public Const ERRFLAG_INTERRUPTION As Long = &H10
    Public Const ERRFLAG_INTERRUPTION_MMSTBY As Long = &H20
    Public Const ERRFLAG_INTERRUPTION_MM_NORESPONSE As Long = &H40 'uc 3.23, this is ERRFLAG_RESERVED2
    ''' <summary>
    ''' These three are bits 20, 21 and 22 (&amp;H100000 to &amp;H400000). They are listed before
    ''' the analog flags but sit above them, matching errFlags entries 20–22.
    ''' </summary>
    Public Const ERRFLAG_INTERRUPTION_MM_NOPWR As Long = &H100000
    Public Const ERRFLAG_INTERRUPTION_MM_3DFIX As Long = &H200000
    Public Const ERRFLAG_INTERRUPTION_MM_NO_OPER As Long = &H400000
    ''' <summary>
    ''' These are bits 8–10. Bit 7 (&amp;H80) has no constant.
    ''' </summary>
    Public Const ERRFLAG_INTERRUPTION_NOFLUCT As Long = &H100 'uc 3.40
    Public Const ERRFLAG_INTERRUPTION_NORMAL As Long = &H200 'uc 3.40
    Public Const ERRFLAG_INTERRUPTION_AFTERHOURS_SUSPEND As Long = &H400 'UC 3.40
    ''' <summary>
    ''' The analog alarms are bits 11–14 for channels 1 and 2 and bits 16–19 for channels 3 and 4.
    ''' Bit 15 (&amp;H8000) is skipped, so ANALOG_3_HI is &amp;H10000, not &amp;H8000.
    ''' </summary>
    Public Const ERRFLAG_ANALOG_1_HI As Long = &H800
    Public Const ERRFLAG_ANALOG_1_LO As Long = &H1000
    Public Const ERRFLAG_ANALOG_2_HI As Long = &H2000
    Public Const ERRFLAG_ANALOG_2_LO As Long = &H4000
    Public Const ERRFLAG_ANALOG_3_HI As Long = &H10000
    Public Const ERRFLAG_ANALOG_3_LO As Long = &H20000
    Public Const ERRFLAG_ANALOG_4_HI As Long = &H40000
    Public Const ERRFLAG_ANALOG_4_LO As Long = &H80000

    ''' <summary>
    ''' BATTERY_LO is bit 24 and DIGITAL_IN is bit 23. They are listed here in the reverse of their
    ''' bit order, which is also their errFlags order.
    ''' </summary>
    Public Const ERRFLAG_BATTERY_LO As Long = &H1000000
    Public Const ERRFLAG_DIGITAL_IN As Long = &H800000

    'UC103 - this issue is resolved by tracking OFFSET_ACC_SERIAL_ERROR in st.
    ' this error is zeroed out every time 
    Public Const ERRFLAG_IOC_ANALOG_LO As Long = &H0

    'UC100
    Public Const ERRFLAG_STARTUP As Long = &H40000000  'UC100
    ''' <summary>
    ''' SERIAL is bit 29 and STARTUP is bit 30. Both fit in 31 bits even though they are declared
    ''' Long.
    ''' </summary>
    Public Const ERRFLAG_SERIAL As Long = &H20000000  'UC100

    'IOX
    Public errFlags() As String = New String() {
        "External Power",
        "Isolation device close",
        "ERRFLAG_CHECK_INPUTS",
        "ERRFLAG_INPUT",
        "Interruption problem",
        "MM detected in standby",
        "No response from MM",
        "Future use",
        "Interruption not detected",
        "Interruption Normal",
        "Interruption A/h suspend",
        "Analog 1 Hi Alarm",
        "Analog 1 Lo Alarm",
        "Analog 2 high Alarm",
        "Analog 2 Lo Alarm", "Future use",
        "Analog 3 Hi Alarm",
        "Analog 3 Lo Alarm",
        "Analog 4 High Alarm",
        "Analog 4 Lo Alarm",
        "Interruption No Power LED",
        "Interruption 3dFix",
        "MM OPER not fluctiating",
        "Digital input alarm",
        "Battery voltage low",
        "ACC1 Alarm",
        "ACC2 Alarm",
        "ACC 3 Alarm",
        "ICP+ I/O Controller",
        "ICP+ I/O Controller: Serial issue",
        "Startup"
    }

    'Interruption Module constants used in the Interruption, Notification and Interpretation
    Public Const INT_STATUS_TO_START As Byte = 1
    Public Const INT_STATUS_STARTED As Byte = 2
    Public Const INT_STATUS_MM_STANDBY As Byte = 3
    Public Const INT_STATUS_MM_OK As Byte = 4
    Public Const INT_STATUS_MM_NOTOK As Byte = 5
    Public Const INT_STATUS_TO_VERIFY As Byte = 6
    Public Const INT_STATUS_VERIFIED As Byte = 7
    Public Const INT_STATUS_NODEDECT As Byte = 8
    Public Const INT_STATUS_TO_STANDBY As Byte = 9
    Public Const INT_STATUS_STANDBY As Byte = 10
    Public Const INT_STATUS_TO_AC_SUSPEND As Byte = 11
    Public Const INT_STATUS_AC_SUSPEND As Byte = 12
    Public Const INT_STATUS_TO_STOP As Byte = 13
    ''' <summary>
    ''' STOPPED is 0 and is declared out of order among the other states. A zeroed or uninitialised
    ''' status byte therefore reads as stopped.
    ''' </summary>
    Public Const INT_STATUS_STOPPED As Byte = 0
    Public Const INT_STATUS_TO_SUSPEND_AFTERHOURS As Byte = 14
    Public Const INT_STATUS_AFTERHOURS As Byte = 15
    Public Const INT_STATUS_TO_RESUME_NORMALHOURS As Byte = 16
    Public Const INT_STATUS_IOX As Byte = 17  'IOX measurement state
    Public Const INT_STATUS_MM_NOPWR As Byte = 18
    Public Const INT_STATUS_MM_3DFIX As Byte = 19
    Public Const INT_STATUS_MM_OPER_NOFLUCT As Byte = 20
    Public Const INT_STATUS_TO_VERIFY_ANALOG As Byte = 21
    Public Const INT_STATUS_TO_VERIFY_ALWAYSOFF As Byte = 22
    Public Const INT_STATUS_NODEDECT_ALWAYSOFF As Byte = 23

    ''' <summary>
    ''' Tests one bit of source and returns True if it is 1. whichBit counts from 1 by default, so
    ''' isbit(3, 4) tests the value 4 and is True. With zeroIndexed True it counts from 0, so
    ''' isbit(3, 8, True) is True. source is an Object, so the shift is late-bound and works on any
    ''' integer type.
    ''' </summary>
    Public Function isbit(ByVal whichBit As Byte, ByVal source As Object, Optional ByVal zeroIndexed As Boolean = False) As Boolean
        ' whichBit is passed ByVal, so this adjustment does not reach the caller. In one-based
        ' mode a whichBit of 0 cannot be decremented in a Byte.
        If zeroIndexed = False Then whichBit -= 1
        ' VB masks the shift count to the width of the shifted type, so asking for a bit beyond
        ' that width wraps around instead of returning False. On a Byte, zero-based bit 8 shifts
        ' by 8 And 7 = 0 and tests bit 0.
        If ((source >> whichBit) And 1) = 1 Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function setBit(ByVal whichBit As Byte, ByVal shouldbeOn As Boolean, ByVal sourceVal As Object, Optional ByVal zeroindexed As Boolean = False) As Object
        Dim sizeOfSource As Integer = Marshal.SizeOf(sourceVal)
        Dim nMax As Object
        ' nMax is the all-ones value for the input's size, used only when clearing: a Byte gives 2
        ' ^ 8 - 1 = 255 and a Short gives 65535. The ^ operator yields a Double, so nMax is a
        ' Double, except for an 8-byte input, where the all-ones value is -1 as a Long.
        If sizeOfSource = 8 Then nMax = -1L Else nMax = (2 ^ (8 * sizeOfSource)) - 1
        If zeroindexed = False Then whichBit -= 1

        If shouldbeOn Then
            ' Worked example: setBit(3, True, CByte(1)) makes whichBit 2 and returns 1 Or 4 = 5.
            ' Because 2 ^ whichBit is a Double, the late-bound Or works in Long, so the Object
            ' returned holds a Long rather than the caller's type and has to be converted back,
            ' for example with CByte.
            sourceVal = sourceVal Or (1 * (2 ^ whichBit))
        Else
            ' Clearing ANDs with every bit except the target one. Example: setBit(1, False,
            ' CByte(5)) gives mask 255 - 1 = 254 and returns 5 And 254 = 4. As with setting, the
            ' result comes back as a Long.
            sourceVal = sourceVal And (nMax - (1L << whichBit))
        End If

        setBit = sourceVal
    End Function

End Module
