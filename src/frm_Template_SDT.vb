''' <summary>
''' Form holding a bIsChanged flag, with empty Load and Apply handlers; cmdCancel_Click just closes
''' it.
''' </summary>
Public Class frm_Template_SDT

    Dim bIsChanged As Boolean = False

    Private Sub frm_Template_SDT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click

    End Sub
End Class
