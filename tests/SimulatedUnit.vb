Imports System.Diagnostics
Imports System.IO

''' <summary>
''' A unit simulator process on ./COMn of the working folder, as the README's start command runs it.
''' </summary>
Public NotInheritable Class SimulatedUnit
    Implements IDisposable

    Private ReadOnly process As Process
    Private ReadOnly log As StreamWriter
    Private ReadOnly measured As New Threading.SemaphoreSlim(0)
    Public ReadOnly Port As String

    Public Sub New(portNumber As Integer, gvName As String)
        Ui.EnsureStarted()
        Port = "COM" & portNumber
        If File.Exists(Port) Then File.Delete(Port)
        Dim info As New ProcessStartInfo("mono", """" & Environment.GetEnvironmentVariable("UNIT_SIMULATOR") & """ " & Port & " """ & gvName & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True}
        process = Process.Start(info)
        log = File.AppendText("unit-" & Port & ".log")
        log.AutoFlush = True
        AddHandler process.OutputDataReceived,
            Sub(sender, e)
                If e.Data Is Nothing Then Return
                SyncLock log
                    log.WriteLine(e.Data)
                End SyncLock
                If e.Data.StartsWith("= ") Then measured.Release()
            End Sub
        process.BeginOutputReadLine()
        Dim deadline = DateTime.Now.AddSeconds(20)
        While Not File.Exists(Port) AndAlso DateTime.Now < deadline
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>The unit now measures this reading, given as its write ("MV 11.10 12.20 13.30").</summary>
    Public Sub Measures(reading As String)
        process.StandardInput.WriteLine(reading)
        process.StandardInput.Flush()
        measured.Wait(TimeSpan.FromSeconds(20))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' the program is let go before its unit is
        Ui.Run(AddressOf Ui.StopProgram)
        If Not process.HasExited Then process.Kill()
        process.WaitForExit()
        SyncLock log
            log.Close()
        End SyncLock
        If File.Exists(Port) Then File.Delete(Port)
    End Sub
End Class
