''' <summary>
''' Declares the form class without adding any code of its own.
''' </summary>
Public Class Form2

End Class
