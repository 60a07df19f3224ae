' Plain holder of one channel's pulse scaling settings and read counters as public fields; it has
' no logic, so callers set and read them directly.
#Region " Option Statements "

Option Explicit On
Option Infer On
Option Strict Off

#End Region

#Region " Imports "



#End Region

Public Class AMRChannel
    Public EngUnitsPerPulse As Double
    Public FirstIndexToRead As Byte
    Public X1 As Integer
    Public MeterFactor As Double
    Public PulsesToNextIncrement As Integer
    Public CurrentRead As Integer
    Public CapturedRead As Integer
    Public GetInput As Byte
    Public sensorEquivalent As Long
End Class
