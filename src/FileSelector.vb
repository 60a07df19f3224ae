''' <summary>
''' Shows only file names. SelectedFiles is filled only by Continue, and Cancel leaves it empty.
''' </summary>
Public Class FileSelector
    Public SelectedFiles As New List(Of String) 'This contains the full path names to the files selected by the user
    Public SourceFiles As New List(Of String) 'This is a list of all files found.  The filename will be the last part of the string, e.g. path\filename.ext
    Public SearchFileName As String
    Sub New(list As List(Of String))

        ' This call is required by the designer.
        InitializeComponent()
        ' This keeps the caller's list object itself, so later changes to either list show in
        ' both.
        SourceFiles = list
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        SelectedFiles.Clear()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnContinue_Click(sender As System.Object, e As System.EventArgs) Handles btnContinue.Click
        Dim lbItemName As String
        SelectedFiles.Clear()
        For Each lbItemName In listSelected.Items
            For Each sourceFile As String In SourceFiles
                ' Matching is by the whole file name, and each listed name adds one full path not
                ' already added. For example "a.log" does not match "dir\ba.log".
                If sourceFile.Substring(sourceFile.LastIndexOf("\") + 1) = lbItemName AndAlso Not SelectedFiles.Contains(sourceFile) Then
                    SelectedFiles.Add(sourceFile)
                    Exit For
                End If
            Next
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        If listSelected.SelectedItem IsNot Nothing Then
            ' A removed name goes to the end of the list, not back to its first place.
            listFiles.Items.Add(listSelected.SelectedItem)
            listSelected.Items.RemoveAt(listSelected.SelectedIndex)
        End If
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        If listFiles.SelectedItem IsNot Nothing Then
            listSelected.Items.Add(listFiles.SelectedItem)
            listFiles.Items.RemoveAt(listFiles.SelectedIndex)
        End If

    End Sub

    Private Sub listSelected_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listSelected.SelectedIndexChanged

    End Sub

    Private Sub listFiles_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles listFiles.SelectedIndexChanged

    End Sub

    Private Sub FileSelector_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim filenameLBitem As String
        For Each filename As String In SourceFiles
            ' LastIndexOf gives -1 when there is no backslash, so the whole string is kept. For
            ' example "C:\logs\run.txt" shows as "run.txt".
            filenameLBitem = filename.Substring(filename.LastIndexOf("\") + 1)
            listFiles.Items.Add(filenameLBitem)
        Next
    End Sub
End Class
