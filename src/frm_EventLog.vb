' Loads the log file named by globals.device.LogFileName into a text box, lets the user edit it,
' save it under a chosen name, open another file and print it. One flag, bFileModified, is set by
' any text change and cleared after each load or successful save, and it drives the prompts on
' cancel, exit and closing. strFileName is shared state: the open and save handlers replace it,
' then FileOpen or FileSave use it. FilePrint reads that file from disk, not the text box, through
' streamToPrint, which pd_PrintPage consumes page by page.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System
Imports System.Drawing.Printing
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing

Public Class frm_EventLog

    Dim bFileModified As Boolean = False
    ''' <summary>
    ''' Read again in the Load handler, so a name change between construction and loading is still
    ''' picked up.
    ''' </summary>
    Dim strFileName As String = globals.device.LogFileName
    Dim printfont As Font
    ''' <summary>
    ''' Valid only while FilePrint is running, because FilePrint opens the reader and closes it in
    ''' its Finally block.
    ''' </summary>
    Dim streamToPrint As StreamReader

    Private Sub frm_EventLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strFileName = globals.device.LogFileName
        FileOpen()
    End Sub

    ''' <summary>
    ''' Answering No closes without saving. Answering Yes keeps the form open if the save failed,
    ''' because FileSave leaves the flag set on error.
    ''' </summary>
    Private Sub frm_EventLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (bFileModified) Then
            Dim r As MsgBoxResult = MsgBox("File has changed. Save changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "File Changed")
            If (r = MsgBoxResult.Yes) Then
                FileSave()
                e.Cancel = bFileModified
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no edits, r stays Yes and the form closes without asking. Clearing the flag before
    ''' Close stops FormClosing from prompting a second time.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim r As MsgBoxResult = MsgBoxResult.Yes

        If (bFileModified) Then
            r = MsgBox("Discard changes?", MsgBoxStyle.YesNo)
        End If

        If (r = MsgBoxResult.Yes) Then
            bFileModified = False
            Close()
        End If
    End Sub

    ''' <summary>
    ''' This also fires when FileOpen clears and fills the box, which is why FileOpen resets the
    ''' flag afterwards.
    ''' </summary>
    Private Sub txtFileContent_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFileContent.TextChanged
        bFileModified = True
    End Sub

    Private Sub FileSave()
        Try
            ' Creates or truncates the target before the write. The flag is cleared only when both
            ' steps succeed; otherwise the message is shown and the edits still count as unsaved.
            IO.File.CreateText(strFileName).Close()
            Dim tmp As String = txtFileContent.Text
            IO.File.WriteAllText(strFileName, tmp, System.Text.Encoding.UTF8)
            bFileModified = False
        Catch ex As Exception
            Console.WriteLine("The file could not be saved :")
            Console.WriteLine(ex.Message)

            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FileSaveAs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        dlgFileSave.FileName = strFileName
        dlgFileSave.CheckFileExists = False
        dlgFileSave.Title = "Save As"
        Dim dr As DialogResult = dlgFileSave.ShowDialog()
        If (dr <> DialogResult.OK) Then
            Return
        End If

        ' The new name is kept even if the save that follows fails.
        strFileName = dlgFileSave.FileName
        FileSave()
        'Set statusbar text to the filename
        statusStrip.Text = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
        'Set the title to the filename only
        Me.Text = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
    End Sub

    Private Sub FilePrint()
        Dim result As MsgBoxResult

        Try
            ' Opened before the dialog, so a missing file is reported by the outer Catch and the
            ' dialog never appears.
            streamToPrint = New StreamReader(strFileName)
            Try
                printfont = New Font("Verdana", 10)
                Dim pd As New Printing.PrintDocument
                dlgPrint.Document = pd
                result = dlgPrint.ShowDialog

                ' Print raises PrintPage for every page before it returns, so closing the reader
                ' in Finally happens only after the last page.
                If result = MsgBoxResult.Ok Then
                    pd = dlgPrint.Document
                    AddHandler pd.PrintPage, AddressOf pd_PrintPage
                    pd.Print()
                End If
            Finally
                streamToPrint.Close()
            End Try
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim line As String = Nothing

        ' Calculate the number of lines per page.
        linesPerPage = ev.MarginBounds.Height / printfont.GetHeight(ev.Graphics)

        ' Print each line of the file.
        While count < linesPerPage
            ' Each page continues reading from where the previous page stopped, because the reader
            ' is shared across PrintPage calls.
            line = streamToPrint.ReadLine()
            If line Is Nothing Then
                Exit While
            End If
            yPos = topMargin + (count * printfont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(line, printfont, Brushes.Black, leftMargin, yPos, New StringFormat())
            count += 1
        End While

        ' If more lines exist, print another page.
        If (line IsNot Nothing AndAlso streamToPrint.Peek() >= 0) Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

    Private Sub FileOpen()
        ' Clearing first keeps an earlier file's text out when the read fails.
        txtFileContent.Clear()

        Try
            Using sr As StreamReader = New StreamReader(strFileName)
                txtFileContent.AppendText(sr.ReadToEnd())
                sr.Close()
            End Using
        Catch ex As Exception
            ' After a failed read, saved.WriteLogFile is called with the device log name and the
            ' read is tried once more. If that also fails, the first exception's message is shown.
            Try
                saved.WriteLogFile(globals.device.LogFileName)
                Using sr As StreamReader = New StreamReader(strFileName)
                    txtFileContent.AppendText(sr.ReadToEnd())
                    sr.Close()
                End Using
            Catch ex2 As Exception
                Console.WriteLine("The file could not be read:")
                Console.WriteLine(ex.Message)
                MsgBox(ex.Message)
            End Try
        End Try
        ' Reset even after a failed read, since Clear and AppendText raised TextChanged.
        bFileModified = False
        ' Keeps the text after the last backslash. For example, "C:\logs\dev.log" gives index 7
        ' and yields "dev.log". With no backslash the index is -1 and the whole name is kept.
        statusStrip.Text = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
        'Set the title to the filename only
        Me.Text = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
    End Sub

    ''' <summary>
    ''' Save always prompts for a name, just like Save As.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, SaveToolStripMenuItem.Click
        dlgFileSave.FileName = strFileName
        dlgFileSave.CheckFileExists = False
        dlgFileSave.Title = "Save As"
        Dim dr As DialogResult = dlgFileSave.ShowDialog()
        If (dr <> DialogResult.OK) Then
            Return
        End If

        strFileName = dlgFileSave.FileName
        FileSave()
        'Set statusbar text to the filename
        statusStrip.Text = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
        'Set the title to the filename only
        Me.Text = strFileName.Substring(strFileName.LastIndexOf("\") + 1)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        ' The dialog refuses names of files that do not exist.
        dlgFileName.CheckFileExists = True
        Dim dr As DialogResult = dlgFileName.ShowDialog()
        If (dr <> DialogResult.OK) Then
            Return
        End If

        strFileName = dlgFileName.FileName
        ' Unsaved edits are replaced without a prompt, because FileOpen does not check the flag.
        FileOpen()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        dlgFileName.CheckFileExists = True

        Dim dr As DialogResult = dlgFileName.ShowDialog()
        If (dr <> DialogResult.OK) Then
            Return
        End If

        strFileName = dlgFileName.FileName
        FileOpen()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        FilePrint()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        FilePrint()
    End Sub

    ''' <summary>
    ''' Uses the same discard rule as the Cancel button.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim r As MsgBoxResult = MsgBoxResult.Yes

        If (bFileModified) Then
            r = MsgBox("Discard changes?", MsgBoxStyle.YesNo)
        End If

        If (r = MsgBoxResult.Yes) Then
            bFileModified = False
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Cut and Paste change the text and so mark the file as modified through TextChanged; Copy
    ''' does not.
    ''' </summary>
    Private Sub CutToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripButton.Click, CutToolStripMenuItem.Click
        txtFileContent.Cut()
    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click, CopyToolStripMenuItem.Click
        txtFileContent.Copy()
    End Sub

    Private Sub PasteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripButton.Click, PasteToolStripMenuItem.Click
        txtFileContent.Paste()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        txtFileContent.SelectAll()
    End Sub

End Class
