''' <summary>
''' Holds one channel's settings and readings as public fields with no methods, grouped under the
''' query numbers in its comments. It keeps most fields of APMChannel but drops the digital and
''' analog flags. A2DValue starts at -1 rather than 0. It adds the IOX pair, voltagecards, a Byte
''' channeltype and channelNumber, and every added Integer field except voltagecards starts at -1.
''' </summary>
Public Class ICPchannel

    'query 1760
    Public channelIsOn As Boolean = False
    Public Flags As Integer = 0
    Public LowThreshold As Double = 0
    Public LowHysteresis As Double = 0

    'query 1761

    Public HighThreshold As Double = 0
    Public HighHysteresis As Double = 0
    Public RepeatDelay As Integer = 0
    Public Persistence As Integer = 0
    Public FilterValue As Double = 0
    Public DebounceTime As Integer = 0
    Public Accumulator As Integer = -1

    'query 18752
    Public Value As Double = 0

    'query 1762
    Public A2DValue As Integer = -1
    Public IOXoff As Integer = -1
    Public IOXon As Integer = -1
    Public voltagecards As Integer = 0

    'query 1763
    Public channelGain As Double = 1
    Public channelOffset As Double = 0
    Public channelCalibrationGain As Double = 1
    Public channelCalibrationOffset As Double = 0

    'query 1764
    Public ScalingVoltsHi As Double = 1
    Public ScalingVoltsLo As Double = 0
    Public ScalingUserHi As Double = 1
    Public ScalingUserLo As Double = 0

    Public ScalingUnits As String = ""
    Public bIsAccumulator As Boolean = False

    Public rawState As String = "none"
    Public processedState As String = "none"
    Public channeltype As Byte = 0
    Public channelNumber As Integer = -1
End Class
