''' <summary>
''' Paints its background with the shared CONTROL_COLOR on load and does nothing else.
''' </summary>
Public Class ctlPlaceHolder

    Private Sub ctlPlaceHolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
    End Sub
End Class
