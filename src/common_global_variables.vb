''' <summary>
''' Unit codes that take their own path in ctlUnitConfiguration. SeaHorse is a code no
''' supported unit has.
''' </summary>
Public Class common_global_variables
    Public Enum BUOY_TYPE As Integer
        OrbcommOrb = BH_TYPE_CODE_ICPPLUS
        SeaHorse = 255
    End Enum
End Class
