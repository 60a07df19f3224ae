Imports System.IO
Imports UniversalConfigTool.My

''' <summary>
''' File ▸ Exit (J46). Closing the main window ends the program's message loop, so this class
''' runs in a process of its own and last.
''' </summary>
Public Class ExitTests

    <Fact>
    Public Sub J46_ExitWritesTheCurrentSetupToTheEventLog()
        Dim saveFolder = Path.Combine(Path.GetTempPath(), "uct-save-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(saveFolder)
        Dim log = Path.Combine(saveFolder, "100234.bhs")
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    MySettings.Default.ConfigFileSavePath = saveFolder
                    Dim main = Ui.StartOnSavedPort(3)
                    Assert.False(File.Exists(log))
                    main.mnuFileExit.PerformClick()
                    Assert.True(main.IsDisposed)
                End Sub)
        End Using
        Assert.Contains("RM4010", File.ReadAllText(log))
    End Sub
End Class
