''' <summary>
''' Unit codes the comms panels compare with bhUnit.BHUnitCode.
''' </summary>
Public Class Tracker
    Public Enum UnitCodes As Integer
        ICP = BH_TYPE_CODE_ICPPLUS
        ORB_or_SKY = BH_TYPE_CODE_SDT16_SAT
    End Enum
End Class
