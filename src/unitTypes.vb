''' <summary>
''' Header styles given to bhOrb.headerStyle.
''' </summary>
Public Class unitTypes
    Public Enum calibrationHeaders As Byte
        useAscii
    End Enum
End Class
