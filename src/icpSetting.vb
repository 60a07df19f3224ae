''' <summary>
''' Holds unit settings with defaults: calibration 3.3, aux power off, box type 1.
''' </summary>
Public Class icpSetting
    Public analogCalibrationValue As Double = 3.3
    Public AuxPower As Boolean = False
    Public auxboxtype As Byte = 1
    Public icpAlarmFlags As Long = 0
End Class
