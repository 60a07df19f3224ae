' Describes one filter setting by approximate sample count, time in seconds, gain and a text
' description; apmUnit keeps a table of these for lookup.
#Region "apmFilterResponse"
Public Class apmFilterResponse


    Public samples As Integer = 0 ' aproximate samples for 1 Hz sample rate
    Public time As Integer = 0    ' seconds
    Public filterGain As Double = 1.0
    Public description As String = "none"

    Sub New()
        samples = 0
        time = 0
        filterGain = 1
        description = "None"
    End Sub
    Sub New(smp As Integer, tm As Integer, fG As Double, dsc As String)
        samples = smp
        time = tm
        filterGain = fG
        description = dsc
    End Sub

End Class
#End Region
