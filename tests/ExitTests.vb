Imports System.IO

''' <summary>
''' File ▸ Exit (J46) and the ICP+ jobs that end the program (J33, J34). Closing the main window
''' ends the program's message loop, so each test runs in a process of its own, after the others.
''' </summary>
Public Class ExitTests

    <Fact>
    Public Sub J46_ExitWritesTheCurrentSetupToTheEventLog()
        ' NewSaveFolder gives a fresh folder, so the log cannot exist before Exit. Its name comes
        ' from the RM4010's serial number, 100234.
        Dim saveFolder = Ui.NewSaveFolder()
        Dim log = Path.Combine(saveFolder, "100234.bhs")
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Assert.False(File.Exists(log))
                    ' Exit must close and dispose the main window within PerformClick itself,
                    ' before the assert runs.
                    main.mnuFileExit.PerformClick()
                    Assert.True(main.IsDisposed)
                End Sub)
        End Using
        ' The log is read after the Using block, once the program has exited and the simulated
        ' unit has been disposed.
        Assert.Contains("RM4010", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub J33_ReturnToDefaultsRestoresTheIcpAndEndsTheProgram()
        Using unit As New SimulatedUnit(3, "ICP+")
            Ui.Run(
                Sub()
                    ' Protocol 2 at 4800 baud are the settings the ICP+ leaves saved when it is
                    ' found (IcpTests J02_J01).
                    Dim main = Ui.StartOnSavedPort(3, 2, 4800)
                    Ui.WhenMessageBox(Sub(box) Ui.Press(box, "Yes"))
                    main.mnuICPSetToDefaults.PerformClick()
                    Assert.True(main.IsDisposed)
                End Sub)
        End Using
        ' Answering Yes must have sent the set of 200/200 to 153 before the program ended; the
        ' unit's log is read only after the simulator is disposed.
        Assert.Contains("> set 200/200 = 153", File.ReadAllText("unit-COM3.log"))
    End Sub

    <Fact>
    Public Sub J34_ExitAfterAnIcpChangeOffersTheResetAndSendsIt()
        Using unit As New SimulatedUnit(3, "ICP+")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3, 2, 4800)
                    ' The predicate takes the battery dialog only while its status label is empty.
                    ' Writing the new alarm level is the ICP change that Exit then offers a reset
                    ' for.
                    Ui.WhenShown(Of frm_ICP_Battery)(
                        Sub(dialog)
                            dialog.nmBatteryAlmLevel.Value = 10
                            dialog.cmdDone.PerformClick()
                        End Sub, Function(dialog) dialog.lblText.Text = "")
                    main.mnuPowerSupply.PerformClick()
                    Dim offer As String = Nothing
                    Ui.WhenMessageBox(
                        Sub(box)
                            offer = Ui.MessageText(box)
                            Ui.Press(box, "Yes")
                        End Sub)
                    main.mnuFileExit.PerformClick()
                    Assert.Contains("Reset now?", offer)
                End Sub)
        End Using
        ' Accepting the reset offer on Exit must send the set of 200/200 to 0, unlike the 153 sent
        ' by Return to Defaults in J33.
        Assert.Contains("> set 200/200 = 0", File.ReadAllText("unit-COM3.log"))
    End Sub
End Class
