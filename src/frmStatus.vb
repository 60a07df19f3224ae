''' <summary>
''' Small status window shown during long reads; configTool sets its two labels.
''' </summary>
Public Class frmStatus

End Class
