''' <summary>
''' Start-up splash, shown and closed by configTool's Load.
''' </summary>
Public Class splashMainSplash

End Class
