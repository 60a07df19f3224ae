Imports System.IO
Imports UniversalConfigTool.My

''' <summary>
''' The ICP+ over the binary ORB protocol (bhOrb, bhUnitICP, icpCommandMatrix and the ICP forms)
''' against the unit simulator speaking ORB, and the frame rules those jobs rest on.
''' </summary>
Public Class IcpTests
    Implements IClassFixture(Of IcpUnit)

    ''' <summary>
    ''' The shared fixture, so every test in this class works on the same simulated ICP+ and, while
    ''' it still runs, on the same started program.
    ''' </summary>
    Private ReadOnly icp As IcpUnit

    Public Sub New(icp As IcpUnit)
        Me.icp = icp
    End Sub

    ''' <summary>What the unit now holds at op/off: read through the program's own get.</summary>
    Private Shared Function IcpHolds(op As Byte, off As Byte) As Object
        ' The ConfigurationStellar getter asks the unit for op/off. Its result is discarded
        ' because the value is then taken from the command matrix, which keeps each reply in the
        ' type it arrived in.
        Dim ignored = globals.device.icp.ConfigurationStellar(op, off)
        Return globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(op, off)
    End Function

    ''' <summary>Raises a control's event as the user's action does (OnClick, OnLostFocus ...).</summary>
    Private Shared Sub Raise(control As Control, method As String)
        ' Control's On... methods are protected, hence the NonPublic and Instance flags. Invoking
        ' one runs any override on the actual control and fires its handlers with EventArgs.Empty,
        ' as the user's action would.
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Shared Function Texts(control As Control) As String
        ' Walks the tree depth first, each child's text followed by its own children's, all joined
        ' by "|". A value shown anywhere below the control can then be found with Contains; a
        ' panel holding only a label "12345" gives "12345|".
        Return String.Join("|", control.Controls.Cast(Of Control).Select(Function(c) c.Text & "|" & Texts(c)))
    End Function

    <Fact>
    Public Sub J02_J01_FindDevicesListsTheIcpAndTheNextStartShowsItsPanels()
        Using unit As New SimulatedUnit(4, "ICP+")
            Ui.Run(
                Sub()
                    ' Port 0 forces the find-devices dialog on this first start.
                    MySettings.Default.SavedPort = 0
                    Ui.WhenFindDevicesListsPick("COM4")
                    Dim main = Ui.StartProgram()
                    ' The ICP+ speaks the binary ORB protocol, so it is saved as protocol 2 at
                    ' 4800 baud rather than the text units' protocol 1.
                    Assert.Equal(2, CInt(MySettings.Default.SavedSerialProtocol))
                    Assert.Equal(4800, CInt(MySettings.Default.savedBaud))
                    ' the unit picked is read in this same start: serial number and firmware
                    Dim information = Ui.Panels(main).OfType(Of ctlUnitInformation).Single()
                    Assert.Equal("12345", information.lblSerialNo.Text)
                    Assert.Equal("3.40", information.lblControllerRev.Text)

                    ' The second start is given no pick from a list, so it must reach the unit
                    ' through the saved COM4.
                    main = Ui.StartProgram()
                    Assert.EndsWith("on COM4", main.Text)
                    Assert.Equal("ICP+", globals.device.unitType)
                    Dim panels = Ui.Panels(main).Select(Function(c) c.GetType().Name).ToArray()
                    Assert.Contains("ctlChannelsICP", panels)
                    Assert.True(main.myctlInterrupterInformation.Visible)
                    Assert.Contains("ctlUnitConfiguration", panels)
                    ' "Every 60 min" is the schedule text for the simulator's starting setup; J10
                    ' changes it to 120.
                    Assert.Contains("Every 60 min", Texts(main))
                    Assert.Contains("12345", Texts(main))
                    ' J23: satellites, queues and link quality from STATUS and gets 0/15, 10/12
                    Dim signal = Texts(main.myctlRSSIpanel)
                    Assert.Contains("3 (3)", signal)
                    Assert.Contains("12.50", signal)
                    Assert.Contains("0 inbound and 0", signal)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub J30_RequestNewReadsReadsTheChannelsAgainAfter30s()
        Ui.Run(
            Sub()
                ' Program hands back the window started for an earlier test when it still runs on
                ' this unit, so the minute-long full read is not repeated.
                Dim main = icp.Program()
                Dim channels = main.myctlChannelInformationICP
                ' before holds every channel text, so any new value shown makes Texts differ
                ' afterwards.
                Dim before = Texts(channels)
                ' the unit measures a new value on channel 1
                globals.device.icp.ConfigurationStellar(200, 44) = CUShort(1000)
                ' The channel 1 value was set through the program's own ConfigurationStellar
                ' setter, so the unit now holds 1000 at 200/44.
                channels.btnCheckInputs.PerformClick()
                ' The button shows the wait and stays disabled until the second read is done.
                ' WaitUntil polls Enabled with a limit of 90, well beyond the 30 s delay.
                Assert.Equal("Waiting 30s", channels.btnCheckInputs.Text)
                ' the values are read again 30 s later
                Ui.WaitUntil(Function() channels.btnCheckInputs.Enabled, 90)
                Assert.Equal(1000, CInt(globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 44)))
                Assert.NotEqual(before, Texts(channels))
            End Sub)
        ' The fixture's unit is still alive and may still write this log, so the file is opened in
        ' a way that allows a writer. The request the button sent must appear as a set of 200/157.
        Using log As New StreamReader(New FileStream("unit-COM3.log", FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Assert.Contains("> set 200/157", log.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub J10_TransmissionScheduleIsWrittenAndThePowerCycleBannerShows()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                Dim applied As String = Nothing
                Ui.WhenShown(Of frm_OrbTransmitTime)(
                    Sub(dialog)
                        dialog.chkTimezone.Checked = False
                        dialog.txtTransmitInterval.Text = "120"
                        dialog.nmMeasureHour.Value = 5
                        dialog.cmdApply.PerformClick()
                        applied = dialog.lblText.Text
                        dialog.cmdDone.PerformClick()
                    End Sub)
                main.mnuReportTime.PerformClick()
                Assert.Equal("Changes applied", applied)
                ' The interval and the hour are held together at 200/1: 120 * 256 + 5 = 30725, the
                ' interval in the upper byte and the hour in the lower.
                Assert.Equal(120 * 256 + 5, CInt(IcpHolds(200, 1)))
                ' Program clears the banner before handing back the window, so its showing here
                ' comes from this test's writes.
                Assert.True(main.lblGlobalWarning.Visible)
                Assert.Equal("Remember to power cycle unit when done.", main.lblGlobalWarning.Text)
                Assert.Contains("Every 120 min", Texts(main))
            End Sub)
    End Sub

    <Fact>
    Public Sub J11_BatteryAlarmLevelAndPowerPersistenceAreWritten_AndAnOutOfRangePersistenceIsRefused()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                Dim refusal As String = Nothing, heldAfterRefusal As Object = Nothing
                Ui.WhenShown(Of frm_ICP_Battery)(
                    Sub(dialog)
                        dialog.nmBatteryAlmLevel.Value = 10
                        dialog.txtPwrPersistence.Text = "0"
                        ' Leaving the box is what checks the persistence. Because 0 is below the
                        ' allowed 1 - 65535, the error is set and 200/17 keeps its earlier 20.
                        Raise(dialog.txtPwrPersistence, "OnLostFocus")
                        refusal = dialog.errProvider.GetError(dialog.txtPwrPersistence)
                        heldAfterRefusal = IcpHolds(200, 17)
                        dialog.txtPwrPersistence.Text = "45"
                        Raise(dialog.txtPwrPersistence, "OnLostFocus")
                        dialog.cmdDone.PerformClick()
                    End Sub, Function(dialog) dialog.lblText.Text = "")
                main.mnuPowerSupply.PerformClick()
                Assert.Equal("Valid values are 1 - 65535", refusal)
                ' 409 is the raw value the unit is expected to hold for an alarm level of 10;
                ' 200/17 takes the 45 typed after the refusal.
                Assert.Equal(20, CInt(heldAfterRefusal))
                Assert.Equal(409, CInt(IcpHolds(200, 37)))
                Assert.Equal(45, CInt(IcpHolds(200, 17)))
            End Sub)
    End Sub

    <Fact>
    Public Sub J25_GatewayIsWrittenInBothPlaces()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                Ui.WhenShown(Of frm_ORB_Gateway)(
                    Sub(dialog)
                        ' Saving Europe must write the same value, 120, both to 200/3 and to 0/1,
                        ' so the test reads both.
                        dialog.cmbOrbGateway.SelectedItem = "Europe"
                        dialog.cmdSave.PerformClick()
                    End Sub)
                Ui.ClickLink(main.myctlRSSIpanel.lnkChangeCommsSettings)
                Assert.Equal(120, CInt(IcpHolds(200, 3)))
                Assert.Equal(120, CInt(IcpHolds(0, 1)))
            End Sub)
    End Sub

    <Fact>
    Public Sub J31_AlarmFlagEnablesAreWritten()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                Dim applied As String = Nothing
                Ui.WhenShown(Of frm_ICP_FlagsEnable)(
                    Sub(dialog)
                        ' Items 0 and 2 are bits 1 and 3, worth 1 and 4, so 200/189 must hold 5.
                        dialog.chkListEnabledFlags.SetItemChecked(0, True)
                        dialog.chkListEnabledFlags.SetItemChecked(2, True)
                        dialog.cmdApply.PerformClick()
                        applied = dialog.lblText.Text
                        dialog.cmdDone.PerformClick()
                    End Sub)
                ' The flags dialog opens from a click on the channel panel's layout panel, which
                ' Raise fires as a real click would.
                Raise(main.myctlChannelInformationICP.FlowLayoutPanel1, "OnClick")
                Assert.Equal("Changes applied", applied)
                ' list item n is bit n + 1, counted from 1
                Assert.Equal(1 + 4, CInt(IcpHolds(200, 189)))
            End Sub)
    End Sub

    <Fact>
    Public Sub J29_ChannelSettingsAreWrittenWhenAFieldIsLeft_AndANonNumericAlarmIsRefused()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                Dim refusal As String = Nothing, heldAfterRefusal As Object = Nothing
                Ui.WhenShown(Of frm_ICP_ChannelConfig)(
                    Sub(dialog)
                        dialog.txtAnaHiAlarm.Text = "abc"
                        ' "abc" is refused when the box is left, so 200/7 keeps its earlier 900
                        ' until the valid 5 is entered.
                        Raise(dialog.txtAnaHiAlarm, "OnLostFocus")
                        refusal = dialog.errProvider.GetError(dialog.txtAnaHiAlarm)
                        heldAfterRefusal = IcpHolds(200, 7)
                        ' channel 1 on its +/-10 V card: 5 V is (5 + 10) / 20 of full scale
                        dialog.txtAnaHiAlarm.Text = "5"
                        Raise(dialog.txtAnaHiAlarm, "OnLostFocus")
                        dialog.txtDigPersistence.Text = "120"
                        Raise(dialog.txtDigPersistence, "OnLostFocus")
                        dialog.Close()
                    End Sub)
                Ui.ClickLink(main.myctlChannelInformationICP.lnkChangeSettings)
                Assert.Equal("Must be numeric", refusal)
                Assert.Equal(900, CInt(heldAfterRefusal))
                ' 767 is the value the unit is expected to hold for 5 V. 200/16 takes the digital
                ' persistence of 120 as typed.
                Assert.Equal(767, CInt(IcpHolds(200, 7)))
                Assert.Equal(120, CInt(IcpHolds(200, 16)))
                Assert.True(main.lblGlobalWarning.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J29_CounterLinksShowTheCountersAndAClickedOneWritesTheValueGiven()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                Dim shown As Boolean() = Nothing
                Ui.WhenShown(Of frm_ICP_ChannelConfig)(
                    Sub(dialog)
                        ' LinkTextShown records whether each counter link shows its text; all
                        ' three are expected to.
                        shown = {dialog.lnkCounter1, dialog.lnkCounter2, dialog.lnkCounter3}.Select(Function(link) Ui.LinkTextShown(link)).ToArray()
                        ' This nested handler is registered before the link is clicked, so the
                        ' "Counter" box is answered with 25 and OK while the channel dialog stays
                        ' open.
                        Ui.WhenShown(Of Form)(
                            Sub(box)
                                box.Controls.OfType(Of TextBox)().Single().Text = "25"
                                Ui.Press(box, "OK")
                            End Sub, Function(box) box.Text = "Counter")
                        Ui.ClickLink(dialog.lnkCounter1)
                        dialog.Close()
                    End Sub)
                Ui.ClickLink(main.myctlChannelInformationICP.lnkChangeSettings)
                Assert.Equal({True, True, True}, shown)
                Assert.Equal(25, CInt(IcpHolds(200, 92)))
            End Sub)
    End Sub

    <Fact>
    Public Sub J32_InterruptionStartsAndStops_AndTheResumeHourIsApplied()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                ' The values are taken inside the handler, between the clicks, because the second
                ' click changes 200/5 again.
                Dim started, program, stopped As Object
                Ui.WhenShown(Of frm_InterrupterSettings)(
                    Sub(dialog)
                        dialog.nmInterrupterProgram.Value = 2
                        dialog.btnIntStartStop.PerformClick()
                        ' Starting with program 2 writes 2 to both 200/5 and 200/4. The second
                        ' click stops it, and 200/5 must return to 0.
                        started = IcpHolds(200, 5) : program = IcpHolds(200, 4)
                        dialog.btnIntStartStop.PerformClick()
                        stopped = IcpHolds(200, 5)
                        dialog.nmIntAHStart.Value = 3
                        dialog.btnApply.PerformClick()
                        dialog.Close()
                    End Sub)
                Ui.ClickLink(main.myctlInterrupterInformation.lnkChangeBatterySettings)
                Assert.Equal(2, CInt(started))
                Assert.Equal(2, CInt(program))
                Assert.Equal(0, CInt(stopped))
                ' The resume hour 3 is entered in local time and held in UTC: on a host at UTC+2
                ' the unit holds 1, and at UTC it holds 3.
                Assert.Equal(TimeZone.CurrentTimeZone.ToUniversalTime(New DateTime(Now.Year, Now.Month, Now.Day, 3, 0, 0)).Hour, CInt(IcpHolds(200, 19)))
            End Sub)
    End Sub

    <Fact>
    Public Sub J37_J38_TemplateSavedFromTheIcpSetsItAgain()
        Dim folder = Ui.NewSaveFolder()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                ' parameterConvertAndSend writes 77 to 200/16 without any dialog. Reading it back
                ' through IcpHolds refreshes the held value that the template then saves.
                globals.device.icp.icpCommands.parameterConvertAndSend(200, 16, 77)
                IcpHolds(200, 16)
                Ui.WhenShown(Of Form)(Sub(dialog) Ui.Press(dialog, "Save"), Function(f) f.Text = "Save Template")
                main.mnuSaveTemplate.PerformClick()
                ' The template lists each setting as opcode,offset=value, so 200/16 appears as
                ' 200,16=77.
                Assert.Contains("200,16=77", File.ReadAllText(Path.Combine(folder, "ICP+_DS300.bht")))

                ' the unit's setting changes; the template sets it again
                globals.device.icp.icpCommands.parameterConvertAndSend(200, 16, 5)
                Assert.Equal(5, CInt(IcpHolds(200, 16)))
                ' Loading the template must write 77 back over the 5 and leave the ICP+ panels
                ' showing.
                Ui.WhenShown(Of Form)(Sub(dialog) Ui.Press(dialog, "Open"), Function(f) f.Text = "Open Template")
                main.mnuLoadTemplate.PerformClick()
                Assert.Equal(77, CInt(IcpHolds(200, 16)))
                Assert.Equal("ICP+", globals.device.unitType)
                Assert.True(main.myctlChannelInformationICP.Visible)
            End Sub)
    End Sub

    ''' <summary>A frame as the program's port hands it on: one character per byte.</summary>
    Private Shared Function AsReceived(bytes As Byte()) As String
        Return String.Concat(bytes.Select(Function(b) Chr(b)))
    End Function

    <Fact>
    Public Sub FramesCarryFletcherCheckBytes_WhichTheReceiverVerifies()
        ' A bhUnitICP made on its own, with no port, is enough to check the framing.
        Dim icp As New bhUnitICP()
        ' The last two zero bytes are where fletcherEncodeByteArray writes the check bytes; the
        ' next assert reads them with Skip(7).
        Dim getFirmware As Byte() = {&H86, &H41, 9, 0, &H11, &HC8, 0, 0, 0}
        icp.fletcherEncodeByteArray(getFirmware)
        Assert.Equal(New Byte() {&H37, &H20}, getFirmware.Skip(7).ToArray())
        ' fletcherDecode gives 0 for a frame whose check bytes match. Changing one byte of the
        ' body afterwards must make the result nonzero.
        Assert.Equal(0, CInt(icp.fletcherDecode(AsReceived(getFirmware))))
        getFirmware(5) = &HC9
        Assert.NotEqual(0, CInt(icp.fletcherDecode(AsReceived(getFirmware))))
    End Sub

    <Fact>
    Public Sub TwoRepliesOfDifferentLengthsReadTogetherAreBothTaken()
        Ui.Run(
            Sub()
                Dim main = icp.Program()
                ' The responses for 200/44 and 200/0 are cleared, so the wait below is satisfied
                ' only by the replies to these two gets.
                Dim held = globals.device.icp.icpCommands.bhOrbCommands.Where(Function(c) c.opcode = 200 AndAlso (c.offset = 44 OrElse c.offset = 0)).ToList()
                held.ForEach(Sub(c) c.response = Nothing)
                ' gets of 200/44 (an int16 reply, 13 bytes) and 200/0 (a string, 15 bytes), sent
                ' together: both replies wait for the next read of the port
                For Each offset As Byte In {44, 0}
                    ' Each get frame differs only in its offset byte, and its check bytes are
                    ' filled in before sending.
                    Dim getFrame As Byte() = {&H86, &H41, 9, 0, &H11, &HC8, offset, 0, 0}
                    globals.device.icp.fletcherEncodeByteArray(getFrame)
                    main.sendToOrbPort(AsReceived(getFrame), 1, 1.0F, False)
                Next
                ' Both gets have gone out before any reply is read, so the one-second sleep lets
                ' both replies sit in the port together. The program reads the port every 500 ms.
                Threading.Thread.Sleep(1000)
                Ui.WaitUntil(Function() held.All(Function(c) c.response IsNot Nothing), 5)
                Assert.Equal("3.40", globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 0))
                ' Each reply is taken in its own type, the string "3.40" and the UShort 512, which
                ' proves that the joined read was split at each reply's own length.
                Assert.Equal(CUShort(512), globals.device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 44))
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfigResponsesAreKeptInTheirDataType_AFrameOfTheWrongLengthIsRefused_AndAWriteTakesTheTypeRead()
        Ui.Run(
            Sub()
                ' A new bhUnit with unitType ICP+ keeps values from earlier tests out of these
                ' asserts. Because it replaces globals.device, the fixture's Program starts the
                ' program afresh for the next test.
                globals.device = New bhUnit()
                globals.device.unitType = "ICP+"
                Dim icp = globals.device.icp
                ' replies from protocol.md 2.8: string, int16, char, longInt, single
                icp.orbParse(AsReceived({&H6, &H22, &HF, 0, &H11, &HC8, 0, 5, 0, &H33, &H2E, &H34, &H30, &HB6, &H70}))
                icp.orbParse(AsReceived({&H6, &H22, &HD, 0, &H13, &HC8, &H2C, 2, 0, 0, 2, &H9A, &H26}))
                icp.orbParse(AsReceived({&H6, &H22, &HC, 0, &H14, &HC8, 3, 1, 0, 1, &HAD, &H3E}))
                icp.orbParse(AsReceived({&H6, &H22, &HF, 0, &H15, &HC8, 1, 3, 0, &HE, &H3C, 0, 0, &H11, &H8D}))
                icp.orbParse(AsReceived({&H6, &H22, &HF, 0, &H17, &H65, 0, 4, 0, &H9A, &H99, &H49, &H41, &HEC, &HA0}))
                With icp.icpCommands
                    Assert.Equal("3.40", .returnParmeterValueByOpcodeoffset(200, 0))
                    Assert.Equal(CUShort(512), .returnParmeterValueByOpcodeoffset(200, 44))
                    Assert.Equal(CByte(1), .returnParmeterValueByOpcodeoffset(200, 3))
                    ' &H3C0E is 15374, kept as ULong for the longInt type.
                    Assert.Equal(CULng(&H3C0E), .returnParmeterValueByOpcodeoffset(200, 1))
                    Assert.Equal(12.6F, .returnParmeterValueByOpcodeoffset(101, 0))

                    ' the 200/3 reply declaring one byte more than it has
                    Assert.Equal(10, icp.orbParse(AsReceived({&H6, &H22, &HD, 0, &H14, &HC8, 3, 1, 0, 7, &HAD, &H3E})))
                    ' orbParse gives 10 for the frame whose length field is one byte larger than
                    ' its bytes, and the earlier 1 at 200/3 must stay.
                    Assert.Equal(CByte(1), .returnParmeterValueByOpcodeoffset(200, 3))

                    ' read before write: the value goes out in the type last read
                    .parameterConvertAndSend(200, 44, 700)
                    ' 700 goes out as UShort because 200/44 was last read as the UShort 512.
                    Dim sent = .bhOrbCommands.First(Function(c) c.opcode = 200 AndAlso c.offset = 44).sending
                    Assert.Equal(CUShort(700), sent)
                End With
            End Sub)
    End Sub
End Class

''' <summary>
''' One ICP+ on ./COM3 for the ICP tests, and the program started on it once: its full read takes a
''' minute, as the program reads the port every 500 ms.
''' </summary>
Public NotInheritable Class IcpUnit
    Implements IDisposable

    ''' <summary>
    ''' One simulated ICP+ on port 3 for the whole class; it is disposed with the fixture, after all
    ''' the class's tests.
    ''' </summary>
    Private ReadOnly unit As New SimulatedUnit(3, "ICP+")
    ''' <summary>
    ''' The window last started, kept so that Program can hand it back instead of starting again.
    ''' </summary>
    Private started As configTool
    ''' <summary>
    ''' The device that start set up. If a test replaces globals.device, the comparison in Program
    ''' fails and the program is started again.
    ''' </summary>
    Private device As bhUnit

    ''' <summary>The program on this unit: started on its saved port unless it still runs on it.</summary>
    Public Function Program() As configTool
        ' Reuse needs all of these: the window still alive, still the project's default
        ' configTool, the same device object, and port 3 in use. After the ConfigResponses test
        ' sets a new bhUnit, for example, globals.device differs and the program restarts.
        If started IsNot Nothing AndAlso Not started.IsDisposed AndAlso UniversalConfigTool.My.MyProject.Forms.configTool Is started AndAlso globals.device Is device AndAlso globals.sPort = 3 Then
            ' the power-cycle banner goes, as at a new start
            started.bHasMadeICPChanges = False
            ' The change flag is cleared with the banner, so J10 and J29 see the banner only if
            ' their own writes raise it.
            started.lblGlobalWarning.Visible = False
            Return started
        End If
        ' Protocol 2 at 4800 baud, as the ICP+ is found with.
        started = Ui.StartOnSavedPort(3, 2, 4800)
        device = globals.device
        Return started
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the simulated unit is disposed; the started window is left as it is.
        unit.Dispose()
    End Sub
End Class

