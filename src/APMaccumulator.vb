''' <summary>
''' Holds one accumulator's flags and counters; Flags defaults to 0, every other field to -1.
''' </summary>
Public Class APMaccumulator
    Public Flags As Integer = 0
    Public Value As Integer = -1
    Public Alarm As Integer = -1
    Public Reset As Integer = -1
    Public RepeatDelay As Integer = -1
End Class
