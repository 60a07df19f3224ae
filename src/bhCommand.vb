''' <summary>
''' Holds one text command code with its response and setting strings, all empty by default. apmUnit
''' builds lists of these and filters them by code substring.
''' </summary>
Public Class bhCommand
    Public code As String
    Public response As String
    Public setting As String

    Sub new()
        code = ""
        response = ""
        setting = ""
    End Sub
    Sub new(thisCode As String, Optional thisResponse As String = "", Optional thisSetting As String = "")
        code = thisCode
        response = thisResponse
        setting = thisSetting
    End Sub

End Class
