Imports System.IO
Imports UniversalConfigTool.My

''' <summary>
''' Radio jobs (J23-J27) and file and log jobs (J36-J39), reached from the main window against the
''' unit simulator; files go to a fresh save folder.
''' </summary>
Public Class RadioAndFilesTests

    ''' <summary>
    ''' Set by each StartOnSavedPort call and read by J36, J37/J38 and J39 to build the paths of the
    ''' files the program writes. Because it is Shared, it still holds the last folder after a
    ''' Ui.Run returns, and J39 relies on that.
    ''' </summary>
    Private Shared saveFolder As String

    ''' <summary>
    ''' Makes a new save folder before starting the main window on the given COM port number, so
    ''' files left by earlier tests cannot pass this test's file checks.
    ''' </summary>
    Private Shared Function StartOnSavedPort(port As Byte) As configTool
        saveFolder = Ui.NewSaveFolder()
        Return Ui.StartOnSavedPort(port)
    End Function

    <Fact>
    Public Sub J23_WeakSignalOnAnRM3011ShowsTheNoticeAfterSixReadings_WhichOffersTheSatelliteWizard()
        Using unit As New SimulatedUnit(3, "RM3011 V1.00")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    Assert.Equal(System.Drawing.Color.Lime, main.myctlRSSIpanel.barRSSI.BackColor)
                    main.NoSatelliteSignalMessage = False
                    unit.Measures("gr 5")
                    ' Shortens the automatic update timer to 100 ms so the repeated weak readings
                    ' arrive within the wait below.
                    main.myctlRSSIpanel.tmrAutoUpdate.Interval = 100
                    ' Waits, with a limit of 90, until a notice form is open. The bar is then
                    ' checked red for the same weak "gr 5" reading that turned it from lime.
                    Ui.WaitUntil(Function() System.Windows.Forms.Application.OpenForms.OfType(Of frm3011SatSignal).Any(), 90)
                    Assert.Equal(System.Drawing.Color.Red, main.myctlRSSIpanel.barRSSI.BackColor)
                    Dim notice = System.Windows.Forms.Application.OpenForms.OfType(Of frm3011SatSignal).Single()
                    Assert.NotNull(notice.Region)
                    ' Auto update must stay stopped while the notice is open, and is checked
                    ' running again once the notice is disposed.
                    Assert.False(main.myctlRSSIpanel.tmrAutoUpdate.Enabled)

                    ' the notice offers the satellite wizard, which reads the signal on the unit's port
                    Assert.True(notice.LinkLabel1.Visible)
                    ' Starts at -1 so that a wizard handler that never ran fails the check against
                    ' 5 instead of matching it.
                    Dim signal As Decimal = -1
                    ' Registered before the link is clicked. The condition holds the handler back
                    ' until the wizard's SignalStrength is non-zero, so the value kept is the one
                    ' it read, expected to be 5 from the simulated "gr 5".
                    Ui.WhenShown(Of SatWizard)(
                        Sub(wizard)
                            signal = wizard.SignalStrength
                            wizard.btnCancel.PerformClick()
                        End Sub, Function(wizard) wizard.SignalStrength <> 0)
                    Ui.ClickLink(notice.LinkLabel1)
                    Assert.Equal(5D, signal)
                    Ui.WaitUntil(Function() notice.IsDisposed, 10)
                    Assert.True(main.myctlRSSIpanel.tmrAutoUpdate.Enabled)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J24_TransmitSendsATestPacketAndReportsItsResult()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    main.myctlRSSIpanel.btnTransmit.PerformClick()
                    ' Passes only once the status box shows the acknowledgement text, with a limit
                    ' of 60 on the wait.
                    Ui.WaitUntil(Function() main.myctlRSSIpanel.txtTestPacketStatus.Text = "Acknowledgement received from server.", 60)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J25_GatewayChangeOnAnOrbUnit()
        Using unit As New SimulatedUnit(3, "AMR6-ORB V1.20")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    ' The gateway dialog handler is set up before the link that opens it is
                    ' clicked. Choosing Europe must leave the unit holding "120" for "gw".
                    Ui.WhenShown(Of frm_ORB_Gateway)(
                        Sub(f)
                            f.cmbOrbGateway.SelectedItem = "Europe"
                            f.cmdSave.PerformClick()
                        End Sub)
                    Ui.ClickLink(main.myctlRSSIpanel.lnkChangeCommsSettings)
                    Assert.Equal("120", Ui.UnitHolds(main, "gw"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J26_AutoSwitchPromptOnASatRM4010SendsGP()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    Dim asked As String = Nothing
                    ' Answers Yes to the prompt raised by the comms link and keeps its text for
                    ' the check below.
                    Ui.WhenMessageBox(
                        Sub(box)
                            asked = Ui.MessageText(box)
                            Ui.Press(box, "Yes")
                        End Sub)
                    Ui.ClickLink(main.myctlRSSIpanel.lnkChangeCommsSettings)
                    Assert.Equal("Set unit to auto-switch?", asked)
                End Sub)
        End Using
        ' Read after the Using block, once the simulator is disposed. The simulator's log of port
        ' traffic must include the GP line sent after the Yes.
        Assert.Contains("> GP 15 0", File.ReadAllLines("unit-COM3.log"))
    End Sub

    <Fact>
    Public Sub J27_SimReportDestinationOnAGsmUnit()
        Using unit As New SimulatedUnit(3, "RM1040 V1.10")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    Dim chosen As String = Nothing
                    Ui.WhenShown(Of frm_SimDestination)(
                        Sub(f)
                            ' Picks the last SIM in the list and records its text. Afterwards the
                            ' unit's "rd" value must differ from 41080115 and match the program's
                            ' stored report destination.
                            f.cboSims.SelectedIndex = f.cboSims.Items.Count - 1
                            chosen = f.cboSims.Text
                            f.btnSaveSim.PerformClick()
                        End Sub)
                    ' the link is drawn where the user can click it: no part of it is cut off by the
                    ' table, panel or window it lies in
                    Dim link = main.myctlRSSIpanel.pnlCommsSettings.Controls.OfType(Of ctlCommsGSMSettings).Single().lnkSim
                    ' Rectangle is a structure, so shown is a separate copy. Intersecting it with
                    ' each ancestor's client area on screen shrinks it wherever the link is
                    ' clipped, so the equality check below fails on any clipping.
                    Dim whole = link.RectangleToScreen(link.ClientRectangle), shown = whole
                    Dim container = link.Parent
                    While container IsNot Nothing
                        shown.Intersect(container.RectangleToScreen(container.ClientRectangle))
                        container = container.Parent
                    End While
                    Assert.True(link.Visible)
                    Assert.Equal(whole, shown)
                    Ui.ClickLink(link)
                    Assert.NotEqual("41080115", Ui.UnitHolds(main, "rd"))
                    Assert.Equal(Ui.UnitHolds(main, "rd"), globals.device.radio.gsmReportDestination)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J36_SaveCurrentSetupWritesTheEventLog()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    ' Deletes any old file first, so the content check can only pass on a file
                    ' written by this menu click.
                    Dim log = Path.Combine(saveFolder, "100234.bhs")
                    If File.Exists(log) Then File.Delete(log)
                    main.mnuSaveEventlog.PerformClick()
                    Assert.Contains("RM4010", File.ReadAllText(log))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J37_J38_TemplateSavedFromOneUnitSetsAnotherOfTheSameType_AndIsRefusedByAnotherType()
        Using first As New SimulatedUnit(3, "RM4010 V4.26"), second As New SimulatedUnit(4, "RM4010 V4.26"), other As New SimulatedUnit(5, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = StartOnSavedPort(3)
                    ' Sets a schedule on the first unit before its settings are read. The saved
                    ' template then carries "05 15 00 720", which differs from the "06:00:00 1440"
                    ' the second unit holds.
                    Ui.UnitHolds(main, "rt 05 15 00 720")
                    main.mnuReadUnitSettings.PerformClick()
                    Dim template = Path.Combine(saveFolder, "RM4010_SAT.bht")
                    If File.Exists(template) Then File.Delete(template)
                    ' Generic Form handlers are matched by caption. Pressing Save accepts the name
                    ' the dialog offers, which the test expects to be RM4010_SAT.bht in the save
                    ' folder.
                    Ui.WhenShown(Of Form)(Sub(dialog) Ui.Press(dialog, "Save"), Function(f) f.Text = "Save Template")
                    main.mnuSaveTemplate.PerformClick()
                    Assert.StartsWith("RM4010, SAT, 37", File.ReadLines(template).First())

                    ' The next serial-port menu click connects to the unit on COM4, the second
                    ' RM4010.
                    Ui.WhenFindDevicesListsPick("COM4")
                    main.mnuSerialPort.PerformClick()
                    Assert.Equal("06:00:00 1440", Ui.UnitHolds(main, "rt"))
                    ' Kept to show that loading the template leaves the unit's measured input
                    ' unchanged.
                    Dim reading = Ui.UnitHolds(main, "gi 1")
                    Ui.WhenShown(Of Form)(Sub(dialog) Ui.Press(dialog, "Open"), Function(f) f.Text = "Open Template")
                    main.mnuLoadTemplate.PerformClick()
                    Assert.Equal("05 15 00 720", Ui.UnitHolds(main, "rt"))
                    ' what the unit measures is not set by the template's copy of the first unit's readings
                    Assert.Equal(reading, Ui.UnitHolds(main, "gi 1"))

                    Ui.WhenFindDevicesListsPick("COM5")
                    main.mnuSerialPort.PerformClick()
                    Dim refusal As String = Nothing
                    Ui.WhenShown(Of Form)(
                        Sub(dialog)
                            ' the user types the RM4010 template's name in the file name box
                            Dim boxes As New List(Of ComboBox)
                            ' Walks the dialog's control tree recursively and collects every
                            ' ComboBox. The lambda calls itself through the variable it is stored
                            ' in.
                            Dim walk As Action(Of Control) = Sub(c)
                                                                 If TypeOf c Is ComboBox Then boxes.Add(DirectCast(c, ComboBox))
                                                                 For Each child As Control In c.Controls
                                                                     walk(child)
                                                                 Next
                                                             End Sub
                            walk(dialog)
                            ' The file name box is the combo whose text ends in .bht. It is given
                            ' the full path of the RM4010 template saved above.
                            boxes.First(Function(b) b.Text.EndsWith(".bht")).Text = template
                            ' Registered inside the dialog handler, before Open is pressed, so the
                            ' refusal box that follows is caught and its text kept.
                            Ui.WhenMessageBox(
                                Sub(box)
                                    refusal = Ui.MessageText(box)
                                    box.Close()
                                End Sub)
                            Ui.Press(dialog, "Open")
                        End Sub, Function(f) f.Text = "Open Template")
                    main.mnuLoadTemplate.PerformClick()
                    Assert.Contains("not compatible", refusal)
                    ' The SDT16-SAT unit keeps its own schedule, which shows the refused template
                    ' wrote nothing to it.
                    Assert.Equal("06:00:00 1440", Ui.UnitHolds(main, "rt"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J39_SerialActivityIsLoggedWhenTheOptionIsOn()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    ' This is a shared application setting. The Finally resets it even if starting
                    ' fails, so later tests do not log serial traffic.
                    MySettings.Default.SerialLog = True
                    Try
                        Dim main = StartOnSavedPort(3)
                        ' Any command would do here. "cs" makes the program send something through
                        ' the port, so the log gets a transmit entry.
                        Ui.UnitHolds(main, "cs")
                    Finally
                        MySettings.Default.SerialLog = False
                    End Try
                End Sub)
        End Using
        ' Read after the Using ends, from the save folder kept in the shared field. The log must
        ' show transmitted traffic and the text 100234.
        Dim log = File.ReadAllText(Path.Combine(saveFolder, "UCT_SerialLog_COM3.txt"))
        Assert.Contains("--tx--", log)
        Assert.Contains("100234", log)
    End Sub
End Class
