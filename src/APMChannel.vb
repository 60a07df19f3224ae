''' <summary>
''' Holds one channel's settings and readings as public fields with no behaviour of its own. Callers
''' read and write the fields directly. Thresholds, hysteresis and timing fields start at zero, and
''' Accumulator starts at -1. Both gain and offset pairs start at 1 and 0, both scaling ranges span
''' 0 to 1, and both state strings start as "none".
''' </summary>
Public Class APMChannel

    Public channelIsOn As Boolean = False
    Public Flags As Integer = 0
    Public LowThreshold As Double = 0
    Public LowHysteresis As Double = 0

    Public HighThreshold As Double = 0
    Public HighHysteresis As Double = 0
    Public RepeatDelay As Integer = 0
    Public Persistence As Integer = 0
    Public FilterValue As Double = 0
    Public DebounceTime As Integer = 0
    Public Accumulator As Integer = -1

    Public Value As Double = 0

    Public A2DValue As Integer = 0

    Public channelGain As Double = 1
    Public channelOffset As Double = 0
    Public channelCalibrationGain As Double = 1
    Public channelCalibrationOffset As Double = 0

    Public ScalingVoltsHi As Double = 1
    Public ScalingVoltsLo As Double = 0
    Public ScalingUserHi As Double = 1
    Public ScalingUserLo As Double = 0

    Public ScalingUnits As String = ""
    Public bIsDigital As Boolean = False
    Public bIsAnalog As Boolean = False
    Public bIsAccumulator As Boolean = False

    Public rawState As String = "none"
    Public processedState As String = "none"
End Class
