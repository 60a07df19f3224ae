''' <summary>
''' Shared state and constants used by the port classes and the unit configuration.
''' </summary>
Module globals

    Public Declare Function GetTickCount Lib "kernel32" () As UInteger
    Public Const YES_DO_AF_COMMAND_FOR_RM3012 As Boolean = False
#Region "galbeno constants"

    ' Flags used to enable alarms for each channel. Each bit enables
    ' or disables an alarm (Channel 1 alarms are bits 0-3, Channel 2
    ' alarms are bits 4-7 in the APM flag byte etc...)
    Public Const APMFLAG_HI_ALARM_ENABLE As Integer = &H1 ' If set, the high alarm is enabled
    Public Const APMFLAG_HI_ALARM_REPEAT As Integer = &H2 ' If set, the high alarm will repeat
    Public Const APMFLAG_LO_ALARM_ENABLE As Integer = &H4 ' If set the low alarm is enabled
    Public Const APMFLAG_LO_ALARM_REPEAT As Integer = &H8 ' If set the low alarm will repeat
    ' The following APM flag enables a channel
    Public Const APMFLAG_CHANNEL_ENABLE As Integer = &H10 ' If set, the channel is enabled
    ''' <summary>
    ''' This is the byte complement of APMFLAG_CHANNEL_ENABLE. For example, &amp;H1F And &amp;HEF =
    ''' &amp;H0F.
    ''' </summary>
    Public Const APMFLAG_CHANNEL_NOT_ENABLE As Integer = &HEF ' Use this constant to clear the disable bit

    ' The following constants are used to set the way samples are taken
    ' with an APM accelerometer (9 format)
    Public Const APMFLAG_CHANNEL_HILOGAIN As Integer = &H20 ' Enable high/low gain mode
    Public Const APMFLAG_CHANNEL_ANALOG As Integer = &H40 ' Samples are taken without band filters
    Public Const APMFLAG_CHANNEL_DIGITAL As Integer = &H80 ' Samples are taken with hi/lo band filters
    ''' <summary>
    ''' Combined value &amp;HC0.
    ''' </summary>
    Public Const APMFLAG_CHANNEL_ANALOGDIGITAL As Integer = (APMFLAG_CHANNEL_ANALOG Or APMFLAG_CHANNEL_DIGITAL) ' Samples are taken in broadband and hi/lo band (Amr6 only)

    ' The following two bits are not used in the flag byte, they are part of the reset flags
    Public Const APMACCFLAG_RESET_CHANNEL6HIGH As Integer = &H1 ' Resets channel 6 (analog) to 8 bit high gain mode
    Public Const APMACCFLAG_RESET_CHANNEL6ENABLE As Integer = &H2 ' Enables channel 6 (analog) independant of the flag


    ' Gain of instrument
    Public Const APM_HIGAIN As Double = 10.0
    Public Const APM_LOGAIN As Double = 1.0
    Public Const APM_CP_HIGAIN_CH2 As Double = 1.0
    Public Const APM_CP_LOGAIN_CH2 As Double = 20.0
    Public Const APM_CP_HIGAIN As Double = 100.0
    Public Const APM_CP_LOGAIN As Double = 1.0

    Public strResponse As String = ""
    ''' <summary>
    ''' Holds 100 slots (0-99). bhOrb wraps rxCursor and pxCursor with Mod 100 and
    ''' BH_SERIAL_QUEUE_SIZE is 100, so all three must change together.
    ''' </summary>
    Public strResponseQueue(99) As String
#End Region

#Region "constants"
    Public Const CFG_FILE As String = "bh_options.cfg"

    Public CONTROL_COLOR As System.Drawing.Color = System.Drawing.Color.AntiqueWhite

#End Region

    ' Numeric equivalents for the WelroFen product line types.
    Public Const BH_TYPE_CODE_AMR6_AER As Byte = 8
    Public Const BH_TYPE_CODE_AMR6_SAT As Byte = 14
    Public Const BH_TYPE_CODE_AMR6_ORB As Byte = 18
    Public Const BH_TYPE_CODE_AMR6_GSM As Byte = 19

    Public Const BH_TYPE_CODE_APM2AM_AER As Byte = 4

    Public Const BH_TYPE_CODE_APM4AM_AER As Byte = 1
    Public Const BH_TYPE_CODE_APM4AM_SAT As Byte = 11
    Public Const BH_TYPE_CODE_Mac82 As Byte = 10
    Public Const BH_TYPE_CODE_APM4AMCP_AER As Byte = 15
    Public Const BH_TYPE_CODE_APM4AMCP_SAT As Byte = 16
    Public Const BH_TYPE_CODE_APM4AMCP_ORB As Byte = 21
    Public Const BH_TYPE_CODE_APM4AM_ORB As Byte = 22
    Public Const BH_TYPE_CODE_APM4AM_GSM As Byte = 23


    Public Const BH_TYPE_CODE_APM4AMR03 As Byte = 7

    Public Const BH_TYPE_CODE_SDT_AER As Byte = 6
    Public Const BH_TYPE_CODE_SDT16_AER As Byte = 12
    Public Const BH_TYPE_CODE_SDT16_SAT_OLD As Byte = 17  'no longer supported, replaced by the 36 type
    Public Const BH_TYPE_CODE_SDT16_GSM As Byte = 20

    Public Const BH_TYPE_CODE_APM4VW As Byte = 9
    Public Const BH_TYPE_CODE_RSSI_AER As Byte = 3
    Public Const BH_TYPE_CODE_APM4AM_GSM2 As Byte = 24

    Public Const BH_TYPE_CODE_SDT16_ORB As Byte = 25

    Public Const BH_TYPE_CODE_ICPPLUS As Byte = 26

    Public Const BH_TYPE_CODE_SDT16_SAT As Byte = 36

    Public Const BH_TYPE_CODE_RM4010 As Byte = 37
    Public Const BH_TYPE_CODE_RM4020 As Byte = 38
    Public Const BH_TYPE_CODE_RM1010 As Byte = 39
    Public Const BH_TYPE_CODE_RM1020 As Byte = 40
    Public Const BH_TYPE_CODE_RM1040 As Byte = 41
    Public Const BH_TYPE_CODE_RM2010 As Byte = 42
    Public Const BH_TYPE_CODE_RM2020 As Byte = 43
    Public Const BH_TYPE_CODE_RM4012 As Byte = 44
    Public Const BH_TYPE_CODE_RM2012 As Byte = 45
    Public Const BH_TYPE_CODE_RM2040 As Byte = 46
    Public Const BH_TYPE_CODE_RM3010 As Byte = 47
    Public Const BH_TYPE_CODE_RM3020 As Byte = 48
    Public Const BH_TYPE_CODE_RM3040 As Byte = 49
    Public Const BH_TYPE_CODE_RM3011 As Byte = 50
    Public Const BH_TYPE_CODE_RM1041 As Byte = 51
    Public Const BH_TYPE_CODE_RM1042 As Byte = 52
    Public Const BH_TYPE_CODE_RM1043 As Byte = 53
    Public Const BH_TYPE_CODE_RM4011 As Byte = 54
    Public Const BH_TYPE_CODE_RM4013 As Byte = 55
    Public Const BH_TYPE_CODE_RM4014 As Byte = 56
    Public Const BH_TYPE_CODE_RM3012 As Byte = 57


    ''' <summary>
    ''' Matches the length of strResponseQueue.
    ''' </summary>
    Public Const BH_SERIAL_QUEUE_SIZE As Byte = 100

    Public device As bhUnit
    Public devicePort As bhCom
    Public bhUSBPort As bhUSB

    Public sPort As Integer
    Public sBaud As Integer
    Public sProtocol As Byte
    ''' <summary>
    ''' The two allowed values of sProtocol.
    ''' </summary>
    Public Const SERIAL_PROTOCOL_BH As Byte = 1
    Public Const SERIAL_PROTOCOL_ORB As Byte = 2

    Public bIsOEM As Boolean = False
    Public bAbort As Boolean = False
    ''' <summary>
    ''' Read once when the module loads, so later changes to My.Settings are not seen. It controls
    ''' whether bhOrb shows port errors.
    ''' </summary>
    Public bDebugMode As Boolean = My.Settings.DebugMode
    Public saveFolder As String = My.Settings.ConfigFileSavePath
    Public bLogSerialActivity As Boolean = False


End Module
