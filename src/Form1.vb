''' <summary>
''' Lists every parsed command from the two command collections under device.icp.icpCommands in
''' RichTextBox1. The whole text is rebuilt on load and whenever the refresh button is clicked, and
''' closing the form empties the box.
''' </summary>
Public Class Form1

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RichTextBox1.Text = ""
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        populate()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        populate()
    End Sub

    Sub populate()
        Dim s As String = "All opcodes that we have parsed so far:"

        With RichTextBox1
            .Text = ""

            For Each b As bhOrbCommand In device.icp.icpCommands.bhOrbCommands
                ' Each row holds the opcode padded to four characters, the offset padded to three,
                ' both again in hex, then the description; for example opcode 10 and offset 5 give
                ' "  10,  5,A,5,".
                s &= vbCrLf & b.opcode.ToString.PadLeft(4) & "," & b.offset.ToString.PadLeft(3) & "," & Hex(b.opcode) & "," & Hex(b.offset) & "," & b.description & " "

                ' Null characters are trimmed from both ends of the response and sending text, and
                ' a missing value prints [null].
                If b.response IsNot Nothing Then s &= b.response.ToString.Trim(Char.MinValue) & "  " Else s &= "[null]  "
                If b.sending IsNot Nothing Then s &= b.sending.ToString.Trim(Char.MinValue) & "  " Else s &= "[null]  "
            Next

            For Each b As bhOrbCommand In device.icp.icpCommands.bhSysaCommands
                s &= vbCrLf & b.opcode.ToString.PadLeft(4) & "," & b.offset.ToString.PadLeft(3) & "," & Hex(b.opcode) & "," & Hex(b.offset) & "," & b.description & " "

                If b.response IsNot Nothing Then s &= b.response.ToString.Trim(Char.MinValue) & "  " Else s &= "[null]  "
                If b.sending IsNot Nothing Then s &= b.sending.ToString.Trim(Char.MinValue) & "  " Else s &= "[null]  "
            Next

            ' The text is built in one string and appended once after clearing, so the box is
            ' written a single time rather than per row.
            .AppendText(s)
        End With

    End Sub
End Class
