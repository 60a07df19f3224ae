''' <summary>
''' GPS panel for the units that do GPS. configTool.tmrMain_Tick finds its labels by name and fills them.
''' </summary>
Public Class ctlGPS

    Private Sub ctlGPS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
    End Sub
End Class
