Imports UniversalConfigTool.My

''' <summary>
''' Connecting to a unit (J01-J05) through configTool, globals.device and bhCom on a pty to the
''' unit simulator, and the identification rules they rest on.
''' </summary>
Public Class ConnectTests

    ''' <summary>
    ''' Setting the saved port to 0 makes the next StartProgram look for units instead of going
    ''' straight to a saved port. J02 and the refusal test rely on this, and J01 checks the opposite
    ''' case.
    ''' </summary>
    Private Shared Sub ForgetPort()
        MySettings.Default.SavedPort = 0
    End Sub

    ''' <summary>
    ''' Returns the type names of the panels Ui.Panels finds on the main window, so a test can check
    ''' for a panel by name with Contains or DoesNotContain; an empty array means no unit panel is
    ''' shown.
    ''' </summary>
    Private Shared Function Panels(main As configTool) As String()
        Return Ui.Panels(main).Select(Function(c) c.GetType().Name).ToArray()
    End Function

    <Fact>
    Public Sub J02_FindDevicesListsTheUnitAndSelectingItShowsIt()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    ForgetPort()
                    Ui.WhenFindDevicesListsPick("COM3")
                    Dim main = Ui.StartProgram()
                    ' The expected title is built from the device's displayed name, the name
                    ' supportedRadios gives "SAT", and the port picked in the find-devices list.
                    Assert.Equal("Configuration Toolkit: " & globals.device.unitNameDisplayed & " (" & globals.device.radio.supportedRadios("SAT") & ") on COM3", main.Text)
                    Assert.Equal(3, CInt(MySettings.Default.SavedPort))
                    ' Protocol 1 is what a text-command unit such as the RM4010 leaves saved; the
                    ' ICP+ tests expect 2 at 4800 baud instead.
                    Assert.Equal(1, CInt(MySettings.Default.SavedSerialProtocol))
                    Assert.Contains("ctlGPS", Panels(main))
                    Assert.Contains("ctlRM4010Voltage", Panels(main))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J01_NextStartGoesStraightToTheSavedPort()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    ' The handler sets dialogShown if the port dialog opens at all; with port 3
                    ' saved, the start must reach the unit without it.
                    Dim dialogShown = False
                    Ui.WhenShown(Of frmComms)(Sub(dialog) dialogShown = True)
                    Dim main = Ui.StartOnSavedPort(3)
                    Assert.False(dialogShown)
                    Assert.EndsWith("on COM3", main.Text)
                    Assert.Equal("RM4010", globals.device.unitType)
                    ' 100234 is the serial number the simulated RM4010 reports; the exit and event
                    ' log tests expect a log file named 100234.bhs after it.
                    Assert.Equal("100234", globals.device.serialNumber.ToString())
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J04_ReadUnitSettingsReadsEverythingAgain()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    ' the unit's serial number changes behind the program's back
                    Assert.Equal("OK", Ui.UnitHolds(main, "cs 100999"))
                    ' The menu item must read the unit again rather than reuse held values, so
                    ' afterwards the serial number is the 100999 just set, not 100234.
                    main.mnuReadUnitSettings.PerformClick()
                    Assert.Equal("100999", globals.device.serialNumber.ToString())
                    Assert.EndsWith("on COM3", main.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J03_SerialPortMenuSwitchesToAnotherUnitOnAnotherPort()
        Using rm As New SimulatedUnit(3, "RM4010 V4.26"), sdt As New SimulatedUnit(4, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Assert.Equal("RM4010", globals.device.unitType)
                    Ui.WhenFindDevicesListsPick("COM4")
                    ' The signal panel is taken before the switch, so lastPanel is the RM4010's
                    ' panel and not the one built for the SDT16.
                    Dim lastPanel = main.myctlRSSIpanel
                    main.mnuSerialPort.PerformClick()
                    ' a unit switch leaves the last signal panel polling; it is stopped here
                    lastPanel.EndUpdates()
                    Assert.Equal("SDT16", globals.device.unitType)
                    Assert.EndsWith("on COM4", main.Text)
                    Assert.Contains("ctlChannelsSDT", Panels(main))
                    ' The SDT16 shows no GPS panel, so its absence proves the RM4010's panels were
                    ' replaced rather than added to.
                    Assert.DoesNotContain("ctlGPS", Panels(main))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J05_PollUpdatesClockPowerAndGps()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    ' the unit's clock, power and GPS change; the poll picks them up
                    Ui.UnitHolds(main, "st 01 02 03")
                    ' Measures sets what the simulator replies with. The first MV figure, 11.10,
                    ' is the value APMBatteryVolts is expected to hold, as 11.1D.
                    unit.Measures("MV 11.10 12.20 13.30")
                    unit.Measures("GS GPS fix 3D ant 1 sats 3 pos el/lon/lat 100.0 -70.5000 41.2500")
                    ' Shortening the main timer to 200 ms makes the poll run soon enough for
                    ' WaitUntil. The wait is on the satellites label because it shows ": 3" only
                    ' once the new GS reply has been read.
                    main.tmrMain.Interval = 200
                    Dim gps = main.tblLayoutRight.Controls("ctlGPS").Controls("grpGPS")
                    Ui.WaitUntil(Function() gps.Controls("lblSatellites").Text.EndsWith(": 3"))
                    Assert.StartsWith("01:02", main.tblLayoutRight.Controls.OfType(Of ctlUnitConfiguration).Single().lblClock.Text)
                    Assert.Equal("Latitude: 41.2500", gps.Controls("lblLat").Text)
                    Assert.Equal("Antenna Status: Antenna Open", gps.Controls("lblAntenna").Text)
                    Assert.Equal(11.1D, globals.device.APMBatteryVolts)
                End Sub)
        End Using
    End Sub

    <Theory>
    <InlineData("SDT16-SAT V2.20", 36, "SAT", "ctlChannelsSDT")>
    <InlineData("AMR6-ORB V1.20", 18, "ORB", "ctlChannelsAMR")>
    <InlineData("RM1040 V1.10", 41, "GSM", "ctlChannelsAMR")>
    <InlineData("RM4010 V4.26", 37, "SAT", "ctlChannels4AM")>
    Public Sub EachFamilyIsIdentifiedFromItsGvReplyAndShowsItsPanels(gv As String, code As Integer, radio As String, channels As String)
        ' Each row gives a GV reply, the BHUnitCode and radio type expected from it, and the
        ' channels panel that family shows; the AMR6 and RM1040 rows share ctlChannelsAMR.
        Using unit As New SimulatedUnit(3, gv)
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Assert.Equal(code, globals.device.BHUnitCode)
                    Assert.Equal(radio, globals.device.radio.radioType)
                    Assert.Contains(channels, Panels(main))
                    ' the channels stand in their own row, below the GPS or placeholder panel
                    Dim channelPanel = main.tblLayoutRight.Controls.Cast(Of Control).Single(Function(c) c.GetType().Name = channels)
                    ' Row 3 of tblLayoutRight is the channels row, and a height above 100 checks
                    ' that the row was given room rather than collapsed.
                    Assert.Equal(3, main.tblLayoutRight.GetPositionFromControl(channelPanel).Row)
                    Assert.True(channelPanel.Height > 100)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AnUnsupportedUnitIsRefused()
        Using unit As New SimulatedUnit(3, "APM4 V1.00")
            Ui.Run(
                Sub()
                    Dim offered As String = Nothing
                    ' The predicate limits the handler to the port dialog while it shows Quit. The
                    ' handler records the description and presses Quit, so the start ends with no
                    ' unit.
                    Ui.WhenShown(Of frmComms)(
                        Sub(dialog)
                            offered = dialog.lblDescription.Text
                            dialog.btnButton.PerformClick()
                        End Sub,
                        Function(dialog) dialog.btnButton.Text = "Quit")
                    Dim main = Ui.StartOnSavedPort(3)
                    Assert.Contains("No Supported units", offered)
                    ' sPort 0 and an empty panel list show that the refused unit left no port or
                    ' panel in use.
                    Assert.Equal(0, CInt(globals.sPort))
                    Assert.Empty(Panels(main))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AUnitReplacedByAnUnsupportedOneIsReportedNotFoundOnReRead()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    ' This first run leaves the program started on a supported RM4010. Its
                    ' simulator then closes, and an APM4 takes port 3.
                    Ui.StartOnSavedPort(3)
                End Sub)
        End Using
        Using unit As New SimulatedUnit(3, "APM4 V1.00")
            Ui.Run(
                Sub()
                    Dim message As String = Nothing
                    Ui.WhenMessageBox(
                        Sub(box)
                            message = Ui.MessageText(box)
                            box.Close()
                        End Sub)
                    ' Ui.MainForm is still the window from the first run, so the re-read talks to
                    ' the APM4 while the program still holds the RM4010's setup.
                    Ui.MainForm.mnuReadUnitSettings.PerformClick()
                    Assert.Equal("Unit not found.  Check if unit is still connected.", message)
                    ' After the failed re-read the unit code is expected to be 1, not the 37 an
                    ' RM4010 gives in the theory rows, and every unit panel is gone.
                    Assert.Equal(1, globals.device.BHUnitCode)
                    Assert.Empty(Panels(Ui.MainForm))
                End Sub)
        End Using
    End Sub
End Class
