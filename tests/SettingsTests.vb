Imports UniversalConfigTool.My

''' <summary>
''' Unit-settings jobs (J09-J21): each reached from the main window, written through the program's
''' own classes to the unit simulator, and read back.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Finds the one control of type T among the main window's panels. Single throws if there is
    ''' none or more than one, so a duplicate fails here instead of the test checking the wrong
    ''' control.
    ''' </summary>
    Private Shared Function Panel(Of T As Control)(main As configTool) As T
        Return Ui.Panels(main).OfType(Of T).Single()
    End Function

    <Fact>
    Public Sub J09_ControllerClockSetsClockAndUtcOffset()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    ' Unlike the radio and file tests, these start on the saved port without a new
                    ' save folder, because they check only the unit and the window.
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_Clock)(
                        Sub(f)
                            ' Sets 07:08 today with an offset of -5. The unit's "st" reply must
                            ' then start 07:08, "uo" must read -5, and the configuration panel's
                            ' clock label must show 07:08.
                            f.dtControllerClock.Value = Date.Today.AddHours(7).AddMinutes(8)
                            f.nmTimeZone.Value = -5
                            f.cmdSave.PerformClick()
                        End Sub, Function(f) f.tmrClockUpdate.Enabled) ' its Load, which reads the unit's clock, is over
                    main.mnuClock.PerformClick()
                    Assert.StartsWith("07:08", Ui.UnitHolds(main, "st"))
                    Assert.Equal("-5", Ui.UnitHolds(main, "uo"))
                    Assert.Equal("07:08", Panel(Of ctlUnitConfiguration)(main).lblClock.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J10_TransmissionScheduleSetsReportAndCaptureTimeFromTheChangeLink()
        Using unit As New SimulatedUnit(3, "AMR6-ORB V1.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_TransmitTime)(
                        Sub(f)
                            f.dtReportTime.Value = Date.Today.AddHours(9).AddMinutes(30)
                            ' The interval combo is given the device's entry for 720 from
                            ' transmitIntervals, so 720 becomes the last field of "rt". A report
                            ' time of 09:30 gives "09 30 00 720", and the 23:00 capture time gives
                            ' "23 00 00" for "ct 1".
                            f.cmbReportInterval.SelectedItem = globals.device.transmitIntervals(720)
                            f.dtCaptureTime.Value = Date.Today.AddHours(23)
                            f.cmdSave.PerformClick()
                        End Sub)
                    Ui.ClickLink(Panel(Of ctlUnitConfiguration)(main).lnkChangeTransmit)
                    Assert.Equal("09 30 00 720", Ui.UnitHolds(main, "rt"))
                    Assert.Equal("23 00 00", Ui.UnitHolds(main, "ct 1"))
                    ' The panel label shows the same report time with colons, as "09:30:00".
                    Assert.Equal("09:30:00", Panel(Of ctlUnitConfiguration)(main).lblTransmitTime.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J11_BatteryInformationSetsInstallDateAndOutageDelaysFromThePowerPanel()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_Battery)(
                        Sub(f)
                            ' The unit's "bi" reply must give this install date month first,
                            ' between a leading 1 and a 12.6V that the test does not set.
                            f.dtInstallDate.Value = New Date(2024, 7, 1)
                            ' The fail spinner value 7 must come back as the first field of the
                            ' "AF" reply and as the device object's APMFailTime.
                            f.spinnerFail.Value = 7
                            f.cmdSave.PerformClick()
                        End Sub)
                    Ui.ClickLink(Panel(Of ctlRM4010Voltage)(main).lnkRM4010Voltage)
                    Assert.Equal("1 07/01/2024 12.6V", Ui.UnitHolds(main, "bi"))
                    Assert.Equal("7 10 5 1440", Ui.UnitHolds(main, "AF"))
                    Assert.Equal(7, globals.device.APMFailTime)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J12_ModbusCommSettingsWritesProtocolLineAndUnitId_AndRefusesABadUnitId()
        Using unit As New SimulatedUnit(3, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Dim refusal As String = Nothing
                    ' Registered before the dialog opens, so the unit-id refusal box is caught and
                    ' closed and its text kept.
                    Ui.WhenMessageBox(
                        Sub(box)
                            refusal = Ui.MessageText(box)
                            box.Close()
                        End Sub)
                    Ui.WhenShown(Of frm_Modbus_Baud)(
                        Sub(f)
                            ' 300 lies outside 1 to 255, so Save is refused. The dialog is then
                            ' closed from the test, and "mu" must still read 1.
                            f.txtUnitId.Text = "300"
                            f.cmdSave.PerformClick()
                            f.Close()
                        End Sub)
                    main.mnuModbusPort.PerformClick()
                    Assert.Equal("Unit Id should be 1-255", refusal)
                    Assert.Equal("1", Ui.UnitHolds(main, "mu"))

                    Ui.WhenShown(Of frm_Modbus_Baud)(
                        Sub(f)
                            ' ASCII is checked as "A" in "mp", and 4800 as the leading "4800 N 8
                            ' 1" of "mx". The SDT configuration labels must show the same
                            ' protocol, line settings and unit id.
                            f.cmbProtocol.SelectedItem = "ASCII"
                            f.cmbBaudRate.SelectedItem = 4800
                            f.txtUnitId.Text = "7"
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.mnuModbusPort.PerformClick()
                    Assert.Equal("A", Ui.UnitHolds(main, "mp"))
                    Assert.StartsWith("4800 N 8 1", Ui.UnitHolds(main, "mx"))
                    Assert.Equal("7", Ui.UnitHolds(main, "mu"))
                    Assert.Equal("ASCII", main.myctlConfigurationSDT.lblProtocol.Text)
                    Assert.Equal("4800 N 8 1", main.myctlConfigurationSDT.lblBaudRate.Text)
                    Assert.Equal("7", main.myctlConfigurationSDT.lblUnitID.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J13_AlarmDelayRefusesOutOfRangeAndWritesAValidOne()
        Using unit As New SimulatedUnit(3, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Dim refusal As String = Nothing
                    Ui.WhenShown(Of frm_SDT_AlarmDelay)(
                        Sub(f)
                            ' 90000 is above the 86400 limit, so the first Save only puts the
                            ' refusal into lblText. The second Save in the same dialog writes 600,
                            ' which "ma" and the alarm delay label must then show.
                            f.txtAlarmDelay.Text = "90000"
                            f.cmdSave.PerformClick()
                            refusal = f.lblText.Text
                            f.txtAlarmDelay.Text = "600"
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.mnuModbusAlarmDelay.PerformClick()
                    Assert.StartsWith("Whole number between 0 and 86400 required.", refusal)
                    Assert.Equal("600", Ui.UnitHolds(main, "ma"))
                    Assert.Equal("600", main.myctlConfigurationSDT.lblAlarmDelay.Text)
                End Sub)
        End Using
    End Sub
    <Fact>
    Public Sub J15_TriggerSettingsWritesConditionAndDebounce()
        Using unit As New SimulatedUnit(3, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_SDT_TriggerSettings)(
                        Sub(f)
                            f.rbHigh.Checked = True
                            f.txtDebounce.Text = "2.5"
                            ' Setting Text from code leaves TextBox.Modified false, so it is set
                            ' here to make the box count as edited.
                            f.txtDebounce.Modified = True
                            f.cmdSave.PerformClick()
                        End Sub)
                    Ui.ClickLink(main.myctlChannelInformationSDT.lnkChangeInputSettingsgs)
                    Assert.Equal("H", Ui.UnitHolds(main, "mc"))
                    ' 2.5 seconds must arrive as 40, which is 2.5 × 16, the same
                    ' sixteenths-of-a-second unit as the APM debounce below. The high condition
                    ' arrives as "H" and is also stored on the device's modbus object.
                    Assert.Equal("40", Ui.UnitHolds(main, "db"))
                    Assert.Equal("H", globals.device.modbus.AlarmInputCondition)
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Runs once per unit type. Both must show the simulator's reading 1234 in the first channel's
    ''' label and in the first register.
    ''' </summary>
    <Theory>
    <InlineData("SDT16-SAT V2.20")>
    <InlineData("RM3010 V1.00")>
    Public Sub J16_ReadNowShowsTheLiveModbusReadings(gv As String)
        Using unit As New SimulatedUnit(3, gv)
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    main.myctlChannelInformationSDT.btnReadNow.PerformClick()
                    Assert.Equal("1234", main.myctlChannelsSDT(0).lblReading.Text)
                    Assert.Equal("1234", globals.device.modbus.Registers(0).RegReading)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J17_MeterSetupWritesMeterFactorIndexAndReading()
        Using unit As New SimulatedUnit(3, "AMR6-ORB V1.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_AMR6_ChannelConfig)(
                        Sub(f)
                            ' The four boxes go from the highest digit to the lowest. 2, 3, 4 and
                            ' 5 give 2345, checked as "1 2345" in "sa 1" and in the AMR channel
                            ' label.
                            f.nmRead_3.Value = 2
                            f.nmRead_2.Value = 3
                            f.nmRead_1.Value = 4
                            f.nmRead_0.Value = 5
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.mnuMeterSetup.PerformClick()
                    Assert.Equal("1 2345", Ui.UnitHolds(main, "sa 1"))
                    Assert.Equal("1 10 3", Ui.UnitHolds(main, "ac 1"))
                    Assert.Equal("2345", main.myctlChannelAMR.lblReading.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J18_AmrUpdateShowsTheMeterAsItTurns()
        Using unit As New SimulatedUnit(3, "RM1040 V1.10")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    ' Sets the unit's count to 5000 through the program's port, so Read Now has a
                    ' new value to show.
                    Ui.UnitHolds(main, "sa 5000")
                    main.myctlChannelAMR.btnReadNow.PerformClick()
                    Assert.Equal("5000", main.myctlChannelAMR.lblReading.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J20_ApmUpdateShowsTheInputsAsTheyChange()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    ' Channel index 4 is input 5. It starts at HI, and once the simulator is told
                    ' to measure "gi 5 LOW LO", a Read Now must show LO.
                    Assert.Equal("HI", main.myctlChannelsAPM(4).lblInput.Text)
                    unit.Measures("gi 5 LOW LO")
                    main.myctlChannelInformationAPM.btnReadNow.PerformClick()
                    Assert.Equal("LO", main.myctlChannelsAPM(4).lblInput.Text)
                End Sub)
        End Using
    End Sub
    <Fact>
    Public Sub J14_ChannelLinkMapsAndUnmapsARegister_AndRefusesAnAddressOutOfRange()
        Using unit As New SimulatedUnit(3, "SDT16-SAT V2.20")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Dim refusal As String = Nothing
                    Ui.WhenShown(Of frm_SDT_ChannelConfig)(
                        Sub(f)
                            f.txtRegisterAddress.Text = "12345"
                            ' Typing 12345 must disable Save and put a reason in lblText. If Save
                            ' stays enabled, refusal is left empty and the NotEmpty check below
                            ' fails.
                            refusal = If(f.cmdSave.Enabled, "", f.lblText.Text)
                            f.txtRegisterAddress.Text = "10"
                            ' Address 10 as a holding register must come back as 40010, the usual
                            ' Modbus 4xxxx numbering for holding registers.
                            f.rbHoldingRegister.Checked = True
                            f.cmbDataType.SelectedItem = "16 Bit Integer"
                            f.cmdSave.PerformClick()
                        End Sub)
                    ' Index 2 of the channel list is channel 3. That is why the "ms 3" reply must
                    ' start with 3 and the third register must be marked mapped.
                    Ui.ClickLink(main.myctlChannelsSDT(2).lnkChannelSettings)
                    Assert.NotEmpty(refusal)
                    Dim mapped = Ui.UnitHolds(main, "ms 3").Split(" "c)
                    Assert.Equal("3", mapped(0))
                    Assert.Equal("40010", mapped(1))
                    Assert.True(globals.device.modbus.Registers(2).mapped)

                    ' Unmapping channel index 0 must leave "ms 1" holding its channel number
                    ' followed by four zeros.
                    Ui.WhenShown(Of frm_SDT_ChannelConfig)(Sub(f) f.cmdUnmap.PerformClick())
                    Ui.ClickLink(main.myctlChannelsSDT(0).lnkChannelSettings)
                    Assert.Equal("1 0 0 0 0", Ui.UnitHolds(main, "ms 1"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J19_ApmChannelDialogSetsDebounceAndDisables_AndRefusesABadDebounce()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Dim refusal As String = Nothing, shown As String = Nothing
                    Ui.WhenShown(Of frm_APM_ChannelConfig)(
                        Sub(f)
                            ' Registered inside the dialog handler, before "abc" is typed, so the
                            ' box raised over the debounce entry is caught and its text kept.
                            Ui.WhenMessageBox(
                                Sub(box)
                                    refusal = Ui.MessageText(box)
                                    box.Close()
                                End Sub)
                            f.txtDebounce.Text = "abc"
                            ' Save refuses it too; the change is then discarded
                            f.cmdSave.PerformClick()
                            shown = f.lblText.Text
                            ' A second handler answers Yes to the question Done raises. "cc 5"
                            ' must then still read "5 1 90 300 60", because the bad entry was
                            ' never written.
                            Ui.WhenMessageBox(Sub(box) Ui.Press(box, "Yes"))
                            f.cmdDone.PerformClick()
                        End Sub)
                    main.myctlChannelsAPM(4).cmdChannel.PerformClick()
                    Assert.Equal("The Debounce Filter value must be a number.", refusal)
                    Assert.Equal("Must be numeric", shown)
                    Assert.Equal("5 1 90 300 60", Ui.UnitHolds(main, "cc 5"))

                    Ui.WhenShown(Of frm_APM_ChannelConfig)(
                        Sub(f)
                            ' Same channel 5, now with a valid 120 s debounce, which is checked as
                            ' the fourth field of "cc 5".
                            f.txtDebounce.Text = "120"
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.myctlChannelsAPM(4).cmdChannel.PerformClick()
                    Assert.Equal("5 1 90 1920 60", Ui.UnitHolds(main, "cc 5")) ' 120 s in 1/16 s

                    Ui.WhenShown(Of frm_APM_ChannelConfig)(
                        Sub(f)
                            ' unticking Enable writes at once; the dialog is then closed
                            f.chkEnable.Checked = False
                            f.cmdDone.PerformClick()
                        End Sub)
                    main.myctlChannelsAPM(4).cmdChannel.PerformClick()
                    ' Only the channel number and the enable flag are checked. The 0 after 5 shows
                    ' that the unticked Enable reached the unit.
                    Assert.StartsWith("5 0 ", Ui.UnitHolds(main, "cc 5"))
                End Sub)
        End Using
    End Sub
    <Fact>
    Public Sub J19_ApmChannelDialogSetsAnalogScalingAndAccumulator()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_APM_ChannelConfig)(
                        Sub(f)
                            ' Engineering maximum 200 and units BAR must end up as the fourth and
                            ' sixth fields of "ss 1". Val compares the maximum as a number, so its
                            ' decimal format does not matter.
                            f.txtEngUnitsMax.Text = "200"
                            f.txtEngineeringUnits.Text = "BAR"
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.myctlChannelsAPM(0).cmdChannel.PerformClick()
                    Dim scaling = Ui.UnitHolds(main, "ss 1").Split(" "c)
                    Assert.Equal(200, Val(scaling(3)))
                    Assert.Equal("BAR", scaling(5))

                    Ui.WhenShown(Of frm_APM_ChannelConfig)(
                        Sub(f)
                            ' The accumulator on channel index 4 is read back from the second
                            ' field of the "ac" reply.
                            f.txtAccValue.Text = "4321"
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.myctlChannelsAPM(4).cmdChannel.PerformClick()
                    Assert.Equal("4321", Ui.UnitHolds(main, "ac").Split(" "c)(1))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J19_ApmChannelDialogSendsTheLowDeadbandWhenOnlyTheLowAlarmIsTransmitted()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    Ui.WhenShown(Of frm_APM_ChannelConfig)(
                        Sub(f)
                            ' Only the low alarm is transmitted, set to 20. The deadband box gets
                            ' 6 and then 1, and the last Save follows a click on the Validate
                            ' link, which must be visible.
                            f.chkTransmitLoAlarm.Checked = True
                            f.chkTransmitHiAlarm.Checked = False
                            f.txtAlarmLo.Text = "20"
                            ' a refused deadband (over 2.5%FS) first, then mended and checked with Validate
                            f.txtDeadbandLo.Text = "6"
                            f.cmdSave.PerformClick()
                            f.txtDeadbandLo.Text = "1"
                            Assert.True(Ui.LinkTextShown(f.lnkCheckEntries))
                            Ui.ClickLink(f.lnkCheckEntries)
                            f.cmdSave.PerformClick()
                        End Sub)
                    main.myctlChannelsAPM(1).cmdChannel.PerformClick()
                    ' the unit holds the low deadband, 1 on this channel's scale, as its hysteresis
                    Assert.Equal("2.000", Ui.UnitHolds(main, "cc 2").Split(" "c)(4))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J21_InterrupterVerifyThenSettingsApplyAndRefuseBadTimes()
        Using unit As New SimulatedUnit(3, "RM4010 V4.26")
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    ' The interrupter link sits on the RM4010 information control inside the
                    ' configuration panel. It is looked up once and clicked twice below.
                    Dim link = Panel(Of ctlUnitConfiguration)(main).pnlConfiguration.Controls.OfType(Of ctlRM4010Information).Single().lnkChangeInterruptSettings
                    Dim verdict As String = Nothing
                    Ui.WhenShown(Of frm_RM4010InterrupterSettings)(
                        Sub(f)
                            ' yes to the one-minute check, then read the verdict
                            Ui.WhenMessageBox(
                                Sub(ask)
                                    ' Set up inside the Yes handler, before Yes is pressed, so the
                                    ' next box, which holds the verdict, is caught by this inner
                                    ' handler.
                                    Ui.WhenMessageBox(
                                        Sub(box)
                                            verdict = Ui.MessageText(box)
                                            box.Close()
                                        End Sub)
                                    Ui.Press(ask, "Yes")
                                End Sub)
                            f.btnVerify.PerformClick()
                            f.Close()
                        End Sub)
                    Ui.ClickLink(link)
                    Assert.Equal("Interruption Verification Passed.", verdict)
                    Assert.Equal("0", Ui.UnitHolds(main, "i0"))

                    Dim refusal As String = Nothing
                    Ui.WhenShown(Of frm_RM4010InterrupterSettings)(
                        Sub(f)
                            ' An on time of 2.5 is applied first and must read back as "25 10"
                            ' from "i1". This shows the on time is sent in tenths: 2.5 × 10 = 25.
                            f.spinnerOnTime.Value = 2.5D
                            f.btnApply.PerformClick()
                            ' daily mode with the stop before the start is refused before anything is sent
                            Ui.WhenMessageBox(
                                Sub(box)
                                    refusal = Ui.MessageText(box)
                                    box.Close()
                                End Sub)
                            ' Mode index 1 with a start of 10:00 and a stop of 09:00 must be
                            ' refused by a message. "i1" therefore keeps the values from the first
                            ' Apply, and "i0" stays 0.
                            f.cboxMode.SelectedIndex = 1
                            f.dateTimeStartTime.Value = Date.Today.AddHours(10)
                            f.dateTimeStopTime.Value = Date.Today.AddHours(9)
                            f.btnApply.PerformClick()
                            f.Close()
                        End Sub)
                    Ui.ClickLink(link)
                    Assert.Equal("25 10", Ui.UnitHolds(main, "i1"))
                    Assert.StartsWith("Start Time must be earlier than Stop Time", refusal)
                    Assert.Equal("0", Ui.UnitHolds(main, "i0"))
                End Sub)
        End Using
    End Sub
    <Fact>
    Public Sub AWriteTheUnitRefusesIsRetriedAndReportedFailed()
        ' only this run's writes count: a class run again after a hang appends to the same log
        Dim sent = Function() IO.File.ReadAllLines("unit-COM3.log").Count(Function(l) l = "> ma 90000")
        Dim sentBefore As Integer
        Using unit As New SimulatedUnit(3, "SDT16-SAT V2.20")
            ' Counted after the simulator is created and before the program runs, so only the
            ' sends made during this test are compared.
            sentBefore = sent()
            Ui.Run(
                Sub()
                    Dim main = Ui.StartOnSavedPort(3)
                    ' The unit refuses 90000, so saveAlarmDelay must return False. 45 is accepted,
                    ' must return True, and is read back from "ma".
                    Assert.False(globals.device.modbus.saveAlarmDelay(main.bhPort, 90000))
                    Assert.True(globals.device.modbus.saveAlarmDelay(main.bhPort, 45))
                    Assert.Equal("45", Ui.UnitHolds(main, "ma"))
                End Sub)
        End Using
        ' Four more "> ma 90000" lines mean the refused value is sent four times in all before
        ' saveAlarmDelay reports failure.
        Assert.Equal(4, sent() - sentBefore)
    End Sub
End Class
