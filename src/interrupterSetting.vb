''' <summary>
''' Holds one interrupter configuration as public fields. The constructor sets every slot of both
''' five-element Instant arrays (indices 0 to 4) to -1, matching the -1 that the Integer fields
''' start with. The Boolean mode flags start False. The Byte start and stop times default to 0 and
''' 24.
''' </summary>
Public Class interrupterSetting
    Public interrupterProgram As Integer = -1
    Public interrupterstatus As Integer = -1 'for MM only
    Public interrupterReadBits As Integer = -1 'for MM only
    Public InstantOn(4) As Integer
    Public InstantOff(4) As Integer
    Public MMpower As Boolean = False 'for APM only
    Public bIsAHMode As Boolean = False 'for Universal only
    Public bAHStartTime As Byte = 0
    Public bAHStopTime As Byte = 24
    Public verifyChannel As Integer = -1

    Public Sub New()
        For index As Integer = 0 To InstantOn.Length - 1
            InstantOn(index) = -1
        Next
        For index As Integer = 0 To InstantOff.Length - 1
            InstantOff(index) = -1
        Next
    End Sub

    Public ReadOnly Property whichProgram() As Integer
        Get
            Dim c As Integer = -1
            Return c
        End Get
    End Property

End Class
