Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports UniversalConfigTool.My

''' <summary>
''' Uploading an RM401x unit's settings to the cloud service (J41) and the pending uploads offered
''' at the next start (J42), against the stand-in upload server on this machine; the program's
''' own settings point it there and the vendor's host name resolves here (tests/run).
''' </summary>
Public Class CloudTests

    ''' <summary>
    ''' Each run gets its own folder, named with a new GUID, where the upload server stores what it
    ''' receives; J41 expects exactly one file to land there.
    ''' </summary>
    Private Shared ReadOnly uploads As String = Path.Combine(Path.GetTempPath(), "uct-uploads-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The port is picked once per class and used in two places: the server's command line and the
    ''' TestCloudURL setting.
    ''' </summary>
    Private Shared ReadOnly port As Integer = FreePort()
    ''' <summary>
    ''' This is the date part of the current culture's date string, up to its first space, with
    ''' slashes turned into underscores; a "M/d/yyyy" format gives "M_d_yyyy", the form used in the
    ''' "_Uploaded_" file names.
    ''' </summary>
    Private Shared ReadOnly today As String = Date.Now.Date.ToString().Substring(0, Date.Now.Date.ToString().IndexOf(" ")).Replace("/", "_")

    Private Shared Function FreePort() As Integer
        ' Listening on port 0 lets the OS assign a free port, which is read and then released.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>The upload server, running while the returned process lives.</summary>
    Private Shared Function StartCloudServer() As Process
        ' Runs the server under mono from the path in CLOUD_SERVER, passing the port and the
        ' uploads folder, each quoted.
        Dim server = Process.Start(New ProcessStartInfo("mono", """" & Environment.GetEnvironmentVariable("CLOUD_SERVER") & """ " & port & " """ & uploads & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Waits for the server's first output line, so no upload is tried before the server has
        ' printed it.
        server.StandardOutput.ReadLine()
        Return server
    End Function

    Private Shared Function StartOnSavedPort() As configTool
        ' These settings must be written before the main window starts so that the upload goes to
        ' the local server and not the real one.
        With MySettings.Default
            .Thunderhead = "True" : .IsCloudTestingMode = "True"
            .TestCloudURL = "http://127.0.0.1:" & port & "/UCTUpload/UploadService.svc/Upload"
        End With
        Return Ui.StartOnSavedPort(3)
    End Function

    <Fact>
    Public Sub J41_UploadIsAccepted_AndWithTheServerDownTheDataIsKeptPending()
        Dim saveFolder = Ui.NewSaveFolder()
        ' In BhUnit, RM4010 classifies as APM with SAT radio and is seeded with cs 100234 and rt
        ' 06:00:00 1440, the values the assertions below look for.
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort()
                    Dim pending = Path.Combine(saveFolder, "RM4010_SAT.bhx")
                    Dim said As New List(Of String)
                    ' Each message box's text is recorded in order, so said(0) belongs to the
                    ' first upload and said(1) to the second.
                    Dim answerYes As Action(Of Form) = Sub(box)
                                                           said.Add(Ui.MessageText(box))
                                                           Ui.Press(box, "Yes")
                                                       End Sub
                    Dim server = StartCloudServer()
                    Try
                        Ui.WhenMessageBox(answerYes)
                        main.UploadTemplateToBATCloudToolStripMenuItem.PerformClick()
                    Finally
                        ' The server is stopped even if the click throws, and the second upload
                        ' below relies on it being down.
                        server.Kill()
                        server.WaitForExit()
                    End Try
                    Assert.StartsWith("Upload successful.", said(0))
                    Dim kept = File.ReadAllText(Directory.GetFiles(uploads).Single())
                    Assert.Contains("<Template UnitType=""RM4010"" SerialNumber=""100234"" RadioType=""SAT""", kept)
                    Assert.Contains("<Command><Value>rt ", kept)
                    ' The saved copy, renamed with "_Uploaded_" and the date, must match what the
                    ' server received byte for byte.
                    Assert.Equal(kept, File.ReadAllText(Path.Combine(saveFolder, "RM4010_SAT_Uploaded_" & today & ".bhx")))

                    ' the server is down: the data is kept as a pending file
                    Ui.WhenMessageBox(answerYes)
                    main.UploadTemplateToBATCloudToolStripMenuItem.PerformClick()
                    Assert.StartsWith("The data was not uploaded", said(1))
                    ' With no server, the same content is kept under the plain pending name.
                    Assert.Equal(kept, File.ReadAllText(pending))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J42_PendingFilesAreUploadedAtTheNextStartAndRenamed_AndARefusedOneStaysPending()
        Dim saveFolder = Ui.NewSaveFolder()
        Dim good = Path.Combine(saveFolder, "RM4010_SAT.bhx"), bad = Path.Combine(saveFolder, "RM4011_SAT.bhx")
        File.WriteAllText(good, "<CloudTemplate><Template UnitType=""RM4010"" SerialNumber=""100234"" RadioType=""SAT"" ><Command><Value>rt 06:00:00 1440</Value></Command></Template></CloudTemplate>")
        ' The good file is a complete template, while the bad one is cut off mid-tag and is
        ' expected to stay pending.
        File.WriteAllText(bad, "<CloudTemplate><Template UnitType=""RM4011""")
        ' This server outlives the window and is stopped in the outer Finally, after the file
        ' checks have run.
        Dim server = StartCloudServer()
        Try
            Using unit As New SimulatedUnit(3, "RM4010 V4.26")
                Ui.Run(
                    Sub()
                        Dim offer As String = Nothing
                        Ui.WhenMessageBox(
                            Sub(box)
                                offer = Ui.MessageText(box)
                                ' The selector handler is registered before Yes is pressed, so it
                                ' is in place whenever the selector window follows.
                                Ui.WhenShown(Of FileSelector)(
                                    Sub(selector)
                                        For Each listed In selector.listFiles.Items.Cast(Of Object).ToList()
                                            selector.listFiles.SelectedItem = listed
                                            selector.btnAdd.PerformClick()
                                        Next
                                        selector.btnContinue.PerformClick()
                                    End Sub)
                                Ui.Press(box, "Yes")
                            End Sub)
                        StartOnSavedPort()
                        ' the offer comes once the main window is shown
                        Ui.WaitUntil(Function() offer IsNot Nothing AndAlso Not File.Exists(good))
                        Assert.StartsWith("Non-uploaded cloud data files exist.", offer)
                    End Sub)
            End Using
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
        Assert.False(File.Exists(good))
        Assert.True(File.Exists(Path.Combine(saveFolder, "RM4010_SAT_Uploaded_" & today & ".bhx")))
        ' The truncated file is still under its pending name.
        Assert.True(File.Exists(bad))
    End Sub
End Class
