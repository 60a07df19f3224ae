' Main configuration form for a connected field unit. On load it restores the saved port, protocol
' and baud, then identifies the unit. Protocol 1 reads it through bhPort command lists and
' protocol 2 reads ICP parameters through bhOrbPort. It then builds the left and right layout
' tables from user controls chosen by unit type and radio type. The shared string bIsBusy acts as
' a reentrancy guard: getAllData, getAllOrbData, the timer tick and the reread menu skip their
' work while it is non-empty. tmrMain is switched off around dialogs and panel rebuilds, so
' periodic clock and GPS polling never interleaves with configuration traffic. A cloud region
' posts unit data over HTTP and keeps .bhx files locally so failed uploads can be retried.
Option Compare Text
Imports System.Threading
Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.ComponentModel

''' <summary>
''' setupFormPanels assigns fresh instances to the panel fields below on every unit read. A
''' reference to an earlier panel held elsewhere stops being the one on screen after a reread.
''' </summary>
Public Class configTool
    'objects used to display radio strengths
    Public myctlRSSIpanel As ctlRSSIpanel 'subpanel containing the radio strength and com settings section
    ''' <summary>
    ''' Only the settings control matching the current radio type is created on each build. The
    ''' other three fields keep Nothing or an instance from an earlier build.
    ''' </summary>
    Private myctlCommsAerisSettings As ctlCommsAerisSettings 'com setting panel as a control for adding to RSSI subpanel
    Private myctlCommsGSMSettings As ctlCommsGSMSettings 'com setting panel as a control for adding to RSSI subpanel
    Public myctlCommsSATSettings As ctlCommsSATSettings 'com setting panel as a control for adding to RSSI subpanel
    Public myctlCommsOrbSettings As ctlCommsOrbSettings 'com setting panel as a control for adding to RSSI subpanel
    'objects used to display unit information
    Private myctlUnitInformation As ctlUnitInformation 'subpanel containing unit info
    ''' <summary>
    ''' Exactly one of these two power panels is created per build, chosen by
    ''' device.has_BatSolarDcv. Callers therefore repeat that same test before calling populate.
    ''' </summary>
    Private myctlBatteryInformation As ctlBatteryInformation ' subpanel containing the battery information
    Private myctlRM4010Voltage As ctlRM4010Voltage ' subpanel containing the RM4010 Voltage information
    'objects used to display unit configuration
    Private myctlUnitConfiguration As ctlUnitConfiguration 'subpanel containing user set unit configuration
    ''' <summary>
    ''' Created only for the SDT and RM30xx branch of setupFormPanels. The alarm delay, modbus port
    ''' and channel menus call populate on it.
    ''' </summary>
    Public myctlConfigurationSDT As ctlConfigurationSDT 'SDT configuration as control for adding to unit configuration subpanel
    'objects used to display unit channel information
    Public myctlChannelInformationSDT As ctlChannelsSDT 'SDT channel configuration as control for adding to main panel
    ''' <summary>
    ''' Rebuilt with one entry per modbus channel on each SDT-family build.
    ''' </summary>
    Public myctlChannelsSDT As List(Of ctlChannelSingleSDT) 'ctlChannelSingleSDT is a single channel object as control for adding to SDT channel configuration control
    Public myctlChannelAMR As ctlChannelsAMR 'AMR channel configuration control for adding to main panel
    ''' <summary>
    ''' Holds one entry per element of device.APMChannels, each filled by setupValues.
    ''' </summary>
    Public myctlChannelsAPM As List(Of ctlChannelSingle4AM) 'objects used to display unit channel information, APM Version
    Public myctlChannelInformationAPM As ctlChannels4AM 'APM channel configuration control to main panel
    ''' <summary>
    ''' The entries are existing channel controls owned by device.icp. They are collected here, not
    ''' created.
    ''' </summary>
    Public myctlChannelsICP As List(Of ctlChannelSingleICP) 'ctlChannelSingleICP is a single channel object as Control, for adding to ICP channel configuration control
    Public myctlChannelInformationICP As ctlChannelsICP 'ICP Channel control to main panel
    ''' <summary>
    ''' Created on every build but placed in the configuration panel only for ICP+ units.
    ''' </summary>
    Public myctlInterrupterInformation As ctlInterrupterInformation ' control for Interrupter information screen
    ''' <summary>
    ''' Created only when an APM-family unit reports does_Interruption.
    ''' </summary>
    Public myctlRM4010Information As ctlRM4010Information ' addition to unit configuration control that is only on the RM4010
    ''' <summary>
    ''' Either this control or the placeholder fills row 2 of the right table. tmrMain_Tick finds
    ''' the GPS control by the name "ctlGPS" instead of through this field.
    ''' </summary>
    Public myctlGPS As ctlGPS ' control to add to right hand side for the GPS devices
    Public myctlPlaceHolder As ctlPlaceHolder ' place holder for those devices which do not show a GPS control

    'timer used for updating unit stats
    'done like this, to avoid problems when using serial traffic from main form instead of own form
    'all elements can be updated thus without waiting until all are populated (lots of wait-time)
    'makes for a more user friendly GUI

    Public uctTest As Boolean = False
    ''' <summary>
    ''' Mirrors the tx flag of the most recent dataSending event from either port.
    ''' </summary>
    Public bIsSending As Boolean = False
    ''' <summary>
    ''' Re-entry guard for orbPort_ResponseReceived. A second event raised while a drain loop is
    ''' running does nothing, and the running loop picks up its responses.
    ''' </summary>
    Public bIsReceiving As Boolean = False
    Private bICPhasChanged As Boolean = False
    ''' <summary>
    ''' Reset to False whenever a new port is chosen.
    ''' </summary>
    Public NoSatelliteSignalMessage As Boolean = False

    ''' <summary>
    ''' Scratch port number used during detection. It ends at 0 when no tried baud rate yields a
    ''' supported unit code.
    ''' </summary>
    Dim sPortTemp As Integer = 0
    ''' <summary>
    ''' Cloud settings, refreshed by LoadUnit and by mnuSerialPort_Click from the saved settings
    ''' object.
    ''' </summary>
    Public IsCloudTestMode As Boolean
    Public CloudURL As String
    Public CloudEnabled As Boolean
    Public UnsentTemplatesDetected As Boolean = False
    ''' <summary>
    ''' Shared port and baud preferences handed to frmComms. LoadPortPrefs replaces this initial
    ''' instance at load, and it becomes Nothing when the preferences file is missing or the
    ''' preferences dialog returns an empty list.
    ''' </summary>
    Public Shared PortPreferences As New PortBaudPrefs
    ''' <summary>
    ''' An empty string means idle. Otherwise it holds a label naming the routine that currently
    ''' owns serial traffic.
    ''' </summary>
    Public Shared bIsBusy As String = ""

    'Tracks whether ICP units have changed so the user is reminded to power cycle them
    Public Property bHasMadeICPChanges() As Boolean
        Get
            Return bICPhasChanged
        End Get
        Set(ByVal value As Boolean)
            bICPhasChanged = value
            ' Shows the yellow reminder label and raises it above the layout tables so it is not
            ' hidden behind the panels.
            If value Then
                lblGlobalWarning.Text = "Remember to power cycle unit when done."
                lblGlobalWarning.Visible = True
                lblGlobalWarning.BackColor = Color.Yellow
                lblGlobalWarning.BringToFront()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Runs after FormClosing. bAbort makes the loops in getAllOrbData return at their next check.
    ''' </summary>
    Private Sub configTool_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        globals.bAbort = True
        tmrMain.Enabled = False
        frmStatus.Close()
        ' Application.Exit closes the forms and returns, so the port shutdown below still runs in
        ' this handler.
        Application.Exit()
        ' Both port objects are checked because either protocol may have been in use. Clearing
        ' portOpen is how the rest of this form closes a port.
        If (Not bhOrbPort Is Nothing) Then
            If (bhOrbPort.portOpen) Then
                bhOrbPort.portOpen = False
            End If
        End If
        If (Not bhPort Is Nothing) Then
            If (bhPort.portOpen) Then
                bhPort.portOpen = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs before FormClosed. It offers an ICP reset, shows the status window and writes the log
    ''' file while the port is still usable.
    ''' </summary>
    Private Sub configTool_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmStatus.lblDescription.Text = "Shutting down"
        frmStatus.lblStatus.Text = "Please wait ... "



        ' The flag is set elsewhere whenever an ICP+ setting is changed. A Yes sends the reset
        ' request through the ICP command path.
        If (bHasMadeICPChanges) Then
            Dim dlr As DialogResult
            Dim strMsg As String = "ICP+ unit has been changed. Please remember to  power cycle the unit."
            strMsg &= ControlChars.NewLine
            strMsg &= "Alternatively, we can reset the unit now."
            strMsg &= ControlChars.NewLine
            strMsg &= ControlChars.NewLine
            strMsg &= "Reset now?."

            dlr = MsgBox(strMsg, MsgBoxStyle.YesNo)
            If (dlr = Windows.Forms.DialogResult.Yes) Then
                ' mnuICPSetToDefaults_Click makes the same call with a different third argument.
                device.icp.icpCommands.parameterConvertAndSend(200, 200, 0)

            End If

        End If
        ' The status form is shown and refreshed synchronously because WriteLogFile blocks the UI
        ' thread.
        frmStatus.Show()
        frmStatus.Activate()
        frmStatus.Refresh()
        'write last settings to file
        Try
            ' If the log cannot be written, RememberLastPort is turned off and saved. The next
            ' start then zeroes port, protocol and baud and opens the comms dialog.
            WriteLogFile(device.LogFileName)
        Catch ex As Exception
            My.Settings.RememberLastPort = False
            My.Settings.Save()
            MsgBox("You do not have write access to the folder for the log file.  Log file not saved.")
        End Try
    End Sub

    ''' <summary>
    ''' The order matters here. The port objects and device must exist before LoadUnit identifies
    ''' the unit, and LoadUnit must run before the data read and setupFormPanels.
    ''' </summary>
    Private Sub mainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim mainRegKey As String
        Try
            mainRegKey = "HKEY_CURRENT_USER\Environment\UCTTest"
            Dim SubReadOnly As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(mainRegKey, Microsoft.Win32.RegistryKeyPermissionCheck.ReadSubTree)
            ' A missing key gives False (checked first: Mono's Registry.GetValue returns the
            ' default for a missing key too). GetValue returns the default True when the key exists
            ' but the value name does not. Any exception is swallowed and leaves uctTest as it was.
            uctTest = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Environment\UCTTest") IsNot Nothing AndAlso My.Computer.Registry.GetValue(mainRegKey, "True", True)
        Catch ex As Exception
        End Try
        ' Resets the menu and warning state before any unit is known.
        mnuAdvanced.Enabled = True
        lblGlobalWarning.Visible = False
        ' The presence of an OEM subfolder switches branding. Background images and the splash
        ' logo are removed, and help files are looked up in that folder.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\OEM") Then
            globals.bIsOEM = True
        Else
            globals.bIsOEM = False
        End If
        If globals.bIsOEM Then

            Me.BackgroundImage = Nothing
            splashMainSplash.BackgroundImage = Nothing
            splashMainSplash.LogoBox.Image = Nothing
        End If
        ' The splash screen stays up through the whole unit read and closes at the end of this
        ' handler.
        splashMainSplash.Show()
        'read last used port  
        If My.Settings.RememberLastPort Then
            ' The saved selection is used as is. A zero in any of the three values later opens the
            ' comms dialog.
            globals.sPort = ReadPortFromConfigFile()
            globals.sProtocol = readSavedProtocolFromConfigFile()
            globals.sBaud = readSavedBaudFromConfigFile()

        Else
            globals.sProtocol = 0
            globals.sPort = 0
            globals.sBaud = 0
        End If
        ' Fresh port and device objects are created on each start, so no state is carried from a
        ' previous session.
        bhOrbPort = New bhOrb
        bhPort = New bhCom
        device = New bhUnit
        ' Serial logging is held off during detection and re-enabled from the SerialLog setting
        ' afterwards. Baud probing therefore is not written to the serial log.
        bLogSerialActivity = False
        LoadUnit()
        ' LoadPortPrefs runs after LoadUnit but before the dialog below, so frmComms receives the
        ' file-based preferences or Nothing.
        LoadPortPrefs()
        'launch com form if no port
        If globals.sPort = 0 Or globals.sProtocol = 0 Or globals.sBaud = 0 Then
            Dim dlgComms As New frmComms(PortPreferences)
            dlgComms.ShowDialog()
            LoadUnit()
        End If


        ' Only the first non-empty argument is examined. If it contains "mfg" (case-sensitive,
        ' being String.Contains), the manufacturing dialog opens modally before the unit read.
        For Each arg As String In My.Application.CommandLineArgs
            If arg.Length > 0 Then
                If arg.Contains("mfg") Then
                    frmICPManufacturing.ShowDialog()
                End If
                Exit For
            End If
        Next

        'notify log activity
        bLogSerialActivity = My.Settings.SerialLog
        ' Writes a separator so each session is distinguishable in the serial log.
        WriteSerialLogFile(SerialLogFileName, "-----------------")

        'get unit data
        If globals.sPort = 0 Then
            clearFormPanels()
        Else
            frmStatus.Show()
            showProgress(False, "Reading unit details ...", "Getting unit variables")
            With device
                ' Protocol 1 reads through bhPort command lists, and protocol 2 reads ICP
                ' parameters through bhOrbPort. The ICP discovering flag that LoadUnit set for
                ' identification is cleared before the parameter read.
                Select Case sProtocol
                    Case 1
                        .SerialPort = bhPort.CommPort
                        getAllData()
                    Case 2
                        globals.device.icp.bIsDiscovering = False
                        .SerialPort = bhOrbPort.CommPort
                        getAllOrbData()
                End Select
            End With
            frmStatus.Close()
            setupFormPanels()
        End If
        splashMainSplash.Close()
        showProgress(False) 'clear status
    End Sub
    ''' <summary>
    ''' Checks the global selection, turns the port number into a COM name and identifies the unit.
    ''' On failure it zeroes globals.sPort, which callers treat as no unit. It also reloads the
    ''' cloud settings and the cloud menu state.
    ''' </summary>
    Public Sub LoadUnit()
        ' AndAlso stops at the first failed test. If any of the three values is 0, detection is
        ' skipped and the values stay as they are.
        If IsNumeric(globals.sPort) AndAlso globals.sPort > 0 AndAlso globals.sProtocol > 0 AndAlso globals.sBaud > 0 Then
            ' Port numbers below 1000 map to COM names, so sPort 3 becomes "COM3". Numbers of 1000
            ' and up create a bhUSB object without identification.
            If globals.sPort < 1000 Then ' we are referring to a USB port not a COM port
                Dim sBaudTemp As Integer
                If globals.sProtocol = 1 Then
                    With bhPort
                        .CommPort = "COM" & globals.sPort
                        'detect baud
                        If .portOpen Then
                            ' Tries each baud rate in device.baudRates until identifyUnit yields a
                            ' supported unit code. With rates {9600, 19200}, an unsupported reply
                            ' at 9600 sets sPortTemp to 0. At 19200 sPortTemp is first restored to
                            ' sPort, and a supported reply then exits with it kept. The found rate
                            ' stays on bhPort; globals.sBaud is not updated.
                            For Each sBaudTemp In globals.device.baudRates
                                sPortTemp = globals.sPort
                                .baudRate = sBaudTemp
                                globals.device.identifyUnit(bhPort)
                                'notify compatible units only!
                                If globals.device.supportedUnitTypes.Contains(globals.device.BHUnitCode) Then
                                    Exit For
                                Else
                                    sPortTemp = 0
                                End If
                            Next
                            globals.sPort = sPortTemp
                            ' The serial log file name follows the detected port, or 0 when
                            ' detection failed.
                            setSerialLogFileName(globals.sPort)
                        Else
                            globals.sPort = 0
                        End If

                    End With
                ElseIf globals.sProtocol = 2 Then 'orb 
                    ' The ICP path does not scan rates. It uses the saved baud once, with the
                    ' discovering flag set during identification.
                    globals.device.icp.bIsDiscovering = True
                    With bhOrbPort
                        .CommPort = "COM" & globals.sPort
                        'detect baud
                        If .portOpen Then

                            sPortTemp = globals.sPort
                            .baudRate = globals.sBaud
                            globals.device.icp.identifyICPUnit()
                            'notify compatible units only!
                            If globals.device.supportedUnitTypes.Contains(globals.device.BHUnitCode) Then

                            Else
                                sPortTemp = 0
                            End If
                            globals.sPort = sPortTemp
                            setSerialLogFileName(globals.sPort)

                        Else
                            globals.sPort = 0
                        End If
                    End With
                Else
                    globals.sPort = 0
                End If
            ElseIf globals.sPort >= 1000 Then
                globals.bhUSBPort = New bhUSB
            Else
                globals.sPort = 0
            End If
        End If
        Dim firm As String
        ' Contains is a String method, so the match is case-sensitive and hits any unit type that
        ' includes "RM3011". Such units get an extra command exchange over bhPort.
        If globals.device.unitType.Contains("RM3011") Then
            firm = globals.device.doTxRx(bhPort, "tp 5 4 16 1")
        End If
        IsCloudTestMode = saved.GetCloudTest()
        CloudURL = saved.GetCloudURL(IsCloudTestMode)
        CloudEnabled = saved.GetCloudStatus()
        ' And evaluates both operands. The upload menu is enabled only for unit types containing
        ' RM401 while cloud status is on.
        UploadTemplateToBATCloudToolStripMenuItem.Enabled = IsCloudDevice(globals.device.unitType) And CloudEnabled
    End Sub
#Region "CLOUD"


    ''' <summary>
    ''' Substring test on the unit type: "RM4010" and "RM4014" give True, while "RM4020" and
    ''' "RM3011" give False. The test is case-sensitive.
    ''' </summary>
    Public Function IsCloudDevice(ByVal unitType As String) As Boolean
        Dim bIsCloudDevice As Boolean = False
        If unitType.Contains("RM401") Then

            bIsCloudDevice = True

        End If
        Return bIsCloudDevice
    End Function
#End Region

    'delegate status bar properties
    Public WriteOnly Property statusBar() As String
        Set(ByVal value As String)
            lblStatus.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The assigned value is ignored. Each assignment advances the bar by one Step while it is
    ''' visible, wrapping to Minimum first if the step would pass Maximum. With Minimum 0, Maximum
    ''' 100, Step 10 and Value 95, the value resets to 0 and then steps to 10.
    ''' </summary>
    Public WriteOnly Property progress() As Byte
        Set(ByVal value As Byte)
            With progressStatus
                If .Visible Then
                    If .Value + .Step > .Maximum Then
                        .Value = .Minimum
                    End If
                    .PerformStep()
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' True shows StatusTxt on the main label and makes the bar visible. False blanks the label and
    ''' hides the bar. The status window labels change only while that window is visible, and only
    ''' for non-empty arguments, so an empty string keeps the previous text.
    ''' </summary>
    Public Sub showProgress(ByVal bShowMainProgressBar As Boolean, Optional ByVal StatusTxt As String = "", Optional ByVal DescTxt As String = "")

        With lblStatus
            If bShowMainProgressBar Then
                .Text = StatusTxt
            Else

                .Text = " "
                'hide and reset progress bar as well
            End If
        End With
        With progressStatus.ProgressBar
            ' The value resets to 0 only when visibility actually changes. A new run starts from
            ' zero, while repeated calls during one run keep the accumulated progress.
            If Not (.Visible = bShowMainProgressBar) Then .Value = 0
            .Visible = bShowMainProgressBar
        End With

        With frmStatus
            ' frmStatus is the default form instance. When it is not shown, the text updates are
            ' skipped entirely.
            If .Visible Then
                .Activate()
                If StatusTxt = "" Then
                Else
                    .lblStatus.Text = StatusTxt
                End If
                If DescTxt = "" Then
                Else
                    .lblDescription.Text = DescTxt
                End If
                .Refresh()
            End If
        End With
    End Sub

    Private Sub TestButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Form1.Show()
    End Sub

    
    ''' <summary>
    ''' One handler serves both ports. A true tx logs the outgoing string and lights the transmit
    ''' LED yellow, and a false tx turns it black.
    ''' </summary>
    Private Sub sport_Datasent(ByVal tx As Boolean, ByVal str As String) Handles bhPort.dataSending, bhOrbPort.dataSending
        bIsSending = tx
        If tx Then
            WriteSerialLogFileTx(SerialLogFileName, str)
            led_tx.BackColor = Color.Yellow
        Else
            led_tx.BackColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' The radio power LED follows the port's awake state: lime when awake, black otherwise.
    ''' </summary>
    Private Sub sPort_stateChanged(ByVal awake As Boolean) Handles bhPort.stateChanged, bhOrbPort.stateChanged
        If awake Then
            led_RadioPower.BackColor = Color.Lime
        Else
            led_RadioPower.BackColor = Color.Black
        End If
    End Sub
    'delegate Form1.sPort_Timeout event to enhance for a timeout requirement
    Private Sub sPort_Timeout(ByVal S As String, ByVal cmd As String) Handles bhPort.timeOut
        If bhPort.IsTimeout Then
            led_RadioPower.BackColor = Color.Red
        End If
        statusBar = "No response received - " & cmd
    End Sub
    ''' <summary>
    ''' Drains every queued response into the shared strResponse, space-separated, logging each one,
    ''' then trims the result and stores it in bhPort.sResponse. With strResponse empty and
    ''' responses "OK" and "12", the result is "OK 12". strResponse is appended to, not reset, in
    ''' this handler.
    ''' </summary>
    Private Sub sPort_ResponseReceived(ByVal numResponses As Integer) Handles bhPort.ResponseReceived


        led_RadioPower.BackColor = Color.Lime
        led_rx.BackColor = Color.Lime
        ' The loop ends only when reading Response lowers NumResponses to zero.
        While bhPort.NumResponses > 0
            Dim response As String = bhPort.Response
            strResponse += response & " "
            WriteSerialLogFileRx(SerialLogFileName, response)
        End While
        strResponse = strResponse.Trim
        bhPort.sResponse = strResponse
        led_rx.BackColor = Color.Black
    End Sub
    ''' <summary>
    ''' Hands the string to the parameterised output property of bhOrbPort. By default that is one
    ''' retry, a delay of 1.0 and waiting for a reply.
    ''' </summary>
    Public Sub sendToOrbPort(ByVal str As String, Optional ByVal retries As Byte = 1, Optional ByVal Delay As Single = 1.0, Optional ByVal bWaitforResponse As Boolean = True)
        bhOrbPort.output(retries, Delay, bWaitforResponse) = str
    End Sub
    ''' <summary>
    ''' Reads ICP replies until the port returns the sentinel "NOTHING". Every other reply goes to
    ''' device.icp.orbParse, and every reply, the sentinel included, goes to the serial log.
    ''' </summary>
    Private Sub orbPort_ResponseReceived(ByVal numResponses As Integer) Handles bhOrbPort.ResponseReceived
        If Not bIsReceiving Then
            bIsReceiving = True


            led_RadioPower.BackColor = Color.Lime
            led_rx.BackColor = Color.Lime
            Dim rx As String = ""
            ' ToUpper together with text comparison makes the sentinel check case-insensitive. The
            ' variable starts as "" so the loop body runs at least once.
            While rx.ToUpper <> "NOTHING"
                rx = bhOrbPort.Response
                If rx.ToUpper = "NOTHING" Then

                Else
                    device.icp.orbParse(rx)

                End If
                WriteSerialLogFileRx(SerialLogFileName, rx)
            End While


            led_rx.BackColor = Color.Black
            bIsReceiving = False
        End If


    End Sub

#Region "Setting up Form Panels"
    ''' <summary>
    ''' Used when a reread ends with no port. Unlike clearFormPanels, it disposes child controls and
    ''' leaves the menus and window size untouched.
    ''' </summary>
    Private Sub noFormPanels()
        tmrMain.Enabled = False
        tblLayoutLeft.Hide()
        tblLayoutRight.Hide()
        For Each ctl As Control In tblLayoutLeft.Controls
            ctl.Dispose()
        Next

        For Each ctl As Control In tblLayoutLeft.Controls
            ctl.Dispose()
        Next
        tblLayoutLeft.Controls.Clear()
        tblLayoutRight.Controls.Clear()
    End Sub
    'Activates when no serial port is found
    Private Sub clearFormPanels()
        'suspend any serial traffic
        tmrMain.Enabled = False

        'empty panels
        tblLayoutLeft.Hide()
        tblLayoutRight.Hide()
        tblLayoutLeft.Controls.Clear()
        tblLayoutRight.Controls.Clear()
        ' The size is applied while the border is Sizable, and the border is then made Fixed3D.
        ' The window ends at 800x600 and the user cannot resize it.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.MaximumSize = New Size(800, 600)
        Me.Size = New Size(800, 600)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        Me.Refresh()
        'popup menu items
        mnuReportTime.Enabled = False
        mnuClock.Enabled = False
        mnuSerialPort.Enabled = True
        mnuPowerSupply.Enabled = False
        mnuReadUnitSettings.Enabled = False
        mnuSaveEventlog.Enabled = False
        mnuSettings.Enabled = True
        mnuModbus.Enabled = False
        mnuMeterSetup.Enabled = False
        mnuChannelsSetup.Enabled = False
        mnuViewEventLog.Enabled = False
        mnuSaveEventlog.Enabled = False
    End Sub
    'construct panels for given unit
    Private Sub setupFormPanels()
        'setup variables
        'suspend any serial traffic and temporarily hide table from view
 
        tmrMain.Enabled = False
        tblLayoutLeft.Hide()
        tblLayoutRight.Hide()
        'empty panels
        tblLayoutLeft.Controls.Clear()
        tblLayoutRight.Controls.Clear()
        Dim i As Integer

        ' RM4010-style units show a battery, solar and DC voltage panel instead of the plain
        ' battery panel, and they get the taller layout below.
        Dim bIsRM4010 As Boolean = device.has_BatSolarDcv()
        If bIsRM4010 Then
            myctlRM4010Voltage = New ctlRM4010Voltage
        Else
            myctlBatteryInformation = New ctlBatteryInformation
        End If
        Dim bDoesGPS As Boolean = device.does_GPS()
        If bDoesGPS Then
            myctlGPS = New ctlGPS
        Else
            myctlPlaceHolder = New ctlPlaceHolder
        End If
        myctlRSSIpanel = New ctlRSSIpanel ' subpanel containing the radio strength and com settings section
        myctlUnitInformation = New ctlUnitInformation 'subpanel containing unit info
        myctlUnitConfiguration = New ctlUnitConfiguration 'subpanel containing user set unit configuration
        myctlInterrupterInformation = New ctlInterrupterInformation ' Add the interrupter information to each control


        'add controls to panels and define settings
        tblLayoutLeft.Controls.Add(myctlRSSIpanel, 0, 1)
        tblLayoutLeft.Controls.Add(myctlUnitInformation, 0, 3)
        
        ' The default layout is 600 by 518. RM4010 or GPS units get 700 by 580 for their extra
        ' panels. The window size uses maxWidth as its height, so a GPS unit gives an 800x700
        ' window holding 580-pixel tables.
        Dim maxWidth As Integer = 600
        Dim maxHeight As Integer = 518
        If bIsRM4010 Or bDoesGPS Then
            maxWidth = 700
            maxHeight = 580
        End If

        Me.MaximumSize = New Size(800, maxWidth)
        Me.Size = New Size(800, maxWidth)
        tblLayoutLeft.Size = New Size(250, maxHeight)

        tblLayoutRight.Size = New Size(540, maxHeight)
        If bIsRM4010 Then
            tblLayoutLeft.Controls.Add(myctlRM4010Voltage, 0, 5)
        Else
            tblLayoutLeft.Controls.Add(myctlBatteryInformation, 0, 5)
        End If

        ' The right table has auto-sized rows 1 to 3 between two fixed 5-pixel rows. Configuration
        ' goes in row 1, the GPS or placeholder control in row 2 and the channels in row 3.
        tblLayoutRight.Controls.Add(myctlUnitConfiguration, 0, 1)
        If bDoesGPS Then
            tblLayoutRight.Controls.Add(myctlGPS, 0, 2)
        Else
            tblLayoutRight.Controls.Add(myctlPlaceHolder, 0, 2)
        End If

        ' The change-settings link starts visible. GSM hides it, and SAT hides it except for unit
        ' codes 36, 47, 50 and 57. Radio types not listed add no settings control and keep the
        ' link.
        myctlRSSIpanel.lnkChangeCommsSettings.Visible = True
        Select Case device.radio.radioType
            Case "AER"
                'define comm settings control
                myctlCommsAerisSettings = New ctlCommsAerisSettings
                myctlRSSIpanel.pnlCommsSettings.Controls.Add(myctlCommsAerisSettings)
                myctlRSSIpanel.lnkChangeCommsSettings.Visible = True
            Case "GSM"
                'define comm settings control
                myctlCommsGSMSettings = New ctlCommsGSMSettings
                myctlRSSIpanel.pnlCommsSettings.Controls.Add(myctlCommsGSMSettings)
                myctlRSSIpanel.lnkChangeCommsSettings.Visible = False

            Case "SAT"
                'define comm settings control
                myctlCommsSATSettings = New ctlCommsSATSettings
                myctlRSSIpanel.pnlCommsSettings.Controls.Add(myctlCommsSATSettings)
                myctlRSSIpanel.lnkChangeCommsSettings.Visible = False
                If device.BHUnitCode = 36 Or device.BHUnitCode = 47 Or device.BHUnitCode = 50 Or device.BHUnitCode = 57 Then myctlRSSIpanel.lnkChangeCommsSettings.Visible = True
            Case "ORB", "DS300"
                'For ICP+ 
                myctlCommsOrbSettings = New ctlCommsOrbSettings
                myctlRSSIpanel.pnlCommsSettings.Controls.Add(myctlCommsOrbSettings)
                myctlRSSIpanel.lnkChangeCommsSettings.Visible = True
        End Select
        'populate panels

        mnuReadUnitSettings.Enabled = True
        mnuClock.Enabled = True
        mnuICPSetToDefaults.Enabled = False
        'define unit configuration control, put together unit configuration panel and add to right hand panel
        Select Case device.unitType
            ' SDT-family units get the SDT configuration control and one channel row per modbus
            ' register. Under text comparison this Case is case-insensitive.
            Case "SDT16", "SDT8", "SDT8MOD", "SDT", "RM3010", "RM3011", "RM3012", "RM3020", "RM3040"
                myctlConfigurationSDT = New ctlConfigurationSDT
                myctlChannelInformationSDT = New ctlChannelsSDT
                myctlChannelsSDT = New List(Of ctlChannelSingleSDT)

                myctlChannelInformationSDT.lblAlarmInput.Text = device.modbus.AlarmInput
                ' And binds tighter than Or, so the test reads (SDT16 And SAT) Or contains
                ' "RM301". An RM3010 always shows debounce, while an SDT16 shows it only with a
                ' SAT radio.
                If device.unitType = "SDT16" And device.radio.radioType = "SAT" Or device.unitType.Contains("RM301") Then myctlChannelInformationSDT.lblDebounceInput.Text = device.modbus.Debounce.ToString

                myctlUnitConfiguration.pnlConfiguration.Controls.Add(myctlConfigurationSDT)
                'populate channels information
                For i = 0 To device.modbus.ChannelCount - 1
                    myctlChannelsSDT.Add(New ctlChannelSingleSDT)
                    With myctlChannelsSDT(i)
                        .lnkChannelSettings.Text = "Channel " & (i + 1) & " >>"
                        .lblReading.Text = device.modbus.Registers(i).RegReading
                        .lblScaling.Text = device.modbus.Registers(i).Scale
                        .lblPacketContents.Text = device.modbus.Registers(i).RegContents
                        .lblRegisterAddress.Text = device.modbus.Registers(i).RegAddress
                        .lblUnitAddress.Text = device.modbus.Registers(i).unitAddress
                        .lblChannel.Text = i + 1
                    End With
                    myctlChannelInformationSDT.pnlChannels.Controls.Add(myctlChannelsSDT(i))
                Next
                tblLayoutRight.Controls.Add(myctlChannelInformationSDT, 0, 3)
                'disable unavailable menus
                mnuModbus.Enabled = True
                mnuMeterSetup.Enabled = False
                mnuChannelsSetup.Enabled = True
                mnuICPSetToDefaults.Enabled = False
            ' Meter-type units get a single AMR channel control, and only the meter setup menu is
            ' offered for them.
            Case "AMR6", "RM1010", "RM1020", "RM1040", "RM1041", "RM1042", "RM1043"
                'define controls
                myctlChannelAMR = New ctlChannelsAMR
                'put together channel settings panel and add to main panel
                tblLayoutRight.Controls.Add(myctlChannelAMR, 0, 3)
                'disable unavailable menus
                mnuModbus.Enabled = False
                mnuMeterSetup.Enabled = True
                mnuChannelsSetup.Enabled = False
                mnuICPSetToDefaults.Enabled = False
            ' APM-family units get one channel control per APMChannels element, each filling
            ' itself through setupValues(device, i). The RM4010 information control is added only
            ' for units that report interruption support.
            Case "4AM", "4AMCP", "RM2020", "RM2012", "RM4010", "RM4012", "RM4011", "RM4013", "RM4014", "RM4020"
                'define control, put together channel settings panel and add to main panel
                myctlChannelInformationAPM = New ctlChannels4AM
                myctlChannelsAPM = New List(Of ctlChannelSingle4AM)


                If device.does_Interruption Then

                    myctlRM4010Information = New ctlRM4010Information
                    myctlUnitConfiguration.pnlConfiguration.Controls.Add(myctlRM4010Information)

                End If

                'populate channels information
                For i = 0 To device.APMChannels.Length - 1

                    myctlChannelsAPM.Add(New ctlChannelSingle4AM)
                    With myctlChannelsAPM(i)
                        .setupValues(device, i)
                    End With

                    myctlChannelInformationAPM.TableLayoutPanelChannels.Controls.Add(myctlChannelsAPM(i))
                Next
                tblLayoutRight.Controls.Add(myctlChannelInformationAPM, 0, 3)
                'disable unavailable menus
                mnuModbus.Enabled = False
                mnuMeterSetup.Enabled = False
                mnuChannelsSetup.Enabled = True
                mnuICPSetToDefaults.Enabled = False

            ' ICP+ channel controls come from device.icp in this order: analog inputs, analog
            ' outputs, then digital inputs. Adding a control to a new parent moves it out of its
            ' previous one, so reused instances leave the previous build's table.
            Case "ICP+"
                myctlChannelInformationICP = New ctlChannelsICP
                myctlChannelsICP = New List(Of ctlChannelSingleICP)
                For Each channel As ctlChannelSingleICP In globals.device.icp.ICPAnalogChannels
                    myctlChannelsICP.Add(channel)
                Next
                For Each channel As ctlChannelSingleICP In globals.device.icp.ICPAnalogOutChannels
                    myctlChannelsICP.Add(channel)
                Next
                For Each channel As ctlChannelSingleICP In globals.device.icp.ICPDigitalInChannels
                    myctlChannelsICP.Add(channel)
                Next
                ' setupValues refreshes each reused channel control from the current ICP data
                ' before it is placed.
                myctlChannelInformationICP.TableLayoutPanelChannels.Controls.Clear()

                For Each channel As ctlChannelSingleICP In myctlChannelsICP
                    channel.setupValues()
                    myctlChannelInformationICP.TableLayoutPanelChannels.Controls.Add(channel)
                Next
                myctlUnitConfiguration.pnlConfiguration.Controls.Add(myctlInterrupterInformation)
                tblLayoutRight.Controls.Add(myctlChannelInformationICP, 0, 3)
                'disable unavailable menus
                mnuModbus.Enabled = False
                mnuMeterSetup.Enabled = False
                mnuChannelsSetup.Enabled = False
                mnuClock.Enabled = False
                mnuReportTime.Enabled = False
                mnuPowerSupply.Enabled = False
                mnuICPSetToDefaults.Enabled = True

        End Select
        'show tables & update title bar
        tblLayoutLeft.Show()
        tblLayoutRight.Show()
        ' Unit code 26 is titled with the orb port name and other units with bhPort.
        ' supportedRadios maps the radio type code to its display name.
        If device.BHUnitCode = 26 Then
            Me.Text = "Configuration Toolkit: " & device.unitNameDisplayed & " (" & device.radio.supportedRadios(device.radio.radioType) & ") on " & bhOrbPort.CommPort
        Else
            Me.Text = "Configuration Toolkit: " & device.unitNameDisplayed & " (" & device.radio.supportedRadios(device.radio.radioType) & ") on " & bhPort.CommPort
        End If
        'enable background check
        tmrMain.Enabled = True


        'enable menus
        mnuReportTime.Enabled = True
        mnuClock.Enabled = True
        mnuSerialPort.Enabled = True
        mnuPowerSupply.Enabled = True
        mnuReadUnitSettings.Enabled = True
        mnuSaveEventlog.Enabled = True
        mnuSettings.Enabled = True
        mnuViewEventLog.Enabled = True
        mnuSaveTemplate.Enabled = True
        mnuLoadTemplate.Enabled = True
        mnuAdvanced.Enabled = True
        mnuTemplate.Enabled = True

    End Sub
#End Region
    'test routine
    Private Sub TestTXRX(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            bhPort.Output = txtTX.Text
            txtRX.Text = strResponse
        End If
    End Sub

#Region "get unit details"
    ''' <summary>
    ''' Reads all protocol-1 data in a fixed order: unit commands, radio commands, then modbus
    ''' commands, each sent over bhPort. If another routine holds bIsBusy, nothing is read, which is
    ''' why callers clear the guard first. The timer is enabled at the end whatever its earlier
    ''' state.
    ''' </summary>
    Public Sub getAllData()
        If Not bIsBusy.Length > 0 Then
            bIsBusy = "main::getAllData"
            tmrMain.Enabled = False
            Me.Cursor = Windows.Forms.Cursors.WaitCursor


            'output messages to user
            showProgress(False, "Getting unit details", "Please wait ...")

            'get unit data
            Dim i As Integer
            For i = 0 To device.CommandList.Count - 1
                device.GetData(bhPort, device.CommandList(i), Me, 4)
            Next
            'get radio data
            For i = 0 To device.radio.RadioCommandList.Count - 1
                device.radio.GetData(bhPort, device.radio.RadioCommandList(i), Me)
            Next

            For i = 0 To device.modbus.modbusCommandList.Count - 1
                device.modbus.GetData(bhPort, device.modbus.modbusCommandList(i), Me)
            Next

            showProgress(False) 'clear status
            Me.Cursor = Windows.Forms.Cursors.Default
            tmrMain.Enabled = True
            bIsBusy = ""
        End If
    End Sub
    ''' <summary>
    ''' Reads ICP system parameters and then user parameters, one ConfigurationStellar call per
    ''' command, followed by one communications command. bAbort is checked before each command, so
    ''' closing the form stops the read.
    ''' </summary>
    Public Sub getAllOrbData()
        If Not bIsBusy.Length > 0 Then
            bIsBusy = "main::getAllOrbData"
            tmrMain.Enabled = False
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            'output messages to user
            showProgress(False, "Getting unit details -- This will take a few minutes", "Please wait ...")
            Dim result
            'get icp unit data
            With device.icp.icpCommands
                For Each oCommand As bhOrbCommand In .bhSysaCommands
                    ' On abort the method returns at once, so the cursor, timer and bIsBusy resets
                    ' at the end of this method do not run.
                    If bAbort = True Then Exit Sub
                    ' showProgress(True) makes the bar visible, which lets the following progress
                    ' assignment advance it once per command.
                    showProgress(True, "Trying " & oCommand.description & " ....", "System parameters")
                    result = device.icp.ConfigurationStellar(oCommand.opcode, oCommand.offset)
                    progress = 2
                Next
                For Each oCommand As bhOrbCommand In .bhOrbCommands
                    If bAbort = True Then Exit Sub
                    showProgress(True, "Trying " & oCommand.description & " ....", "User parameters")
                    result = device.icp.ConfigurationStellar(oCommand.opcode, oCommand.offset)
                    progress = 2
                Next
            End With

            result = device.icp.CommunicationsCommandOrbcomm(16)

            showProgress(False) 'clear status
            Me.Cursor = Windows.Forms.Cursors.Default
            tmrMain.Enabled = True
            bIsBusy = ""
        End If
    End Sub
#End Region
    'reread unit setting
    Private Sub mnuReadUnitSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReadUnitSettings.Click
        If Not bIsBusy.Length > 0 Then
            tmrMain.Enabled = False
            bIsBusy = "main::mnuReadUnitSettings_Click"
            'Close child controls which have live updating to avoid errors
            Try
                myctlRSSIpanel.EndUpdates()
                If Not myctlChannelInformationSDT Is Nothing Then myctlChannelInformationSDT.EndUpdates()
                If Not myctlChannelAMR Is Nothing Then myctlChannelAMR.EndUpdates()
                If Not myctlChannelInformationAPM Is Nothing Then myctlChannelInformationAPM.EndUpdates()
            Catch ex As Exception
                'ignore because maybe forms are not created yet and before reading
            End Try

            'read data from unit..
            '..detect unit
            showProgress(True, "Reading unit details ...", "Identifying unit")
            ' A new bhUnit discards all previously read values, so panels built later reflect only
            ' this read.
            device = New bhUnit

            If globals.sPort = 0 Then
                Dim dlgComms As New frmComms(PortPreferences)
                dlgComms.ShowDialog()

            End If
            ' If the dialog still yields no port, the panels are disposed and the guard released
            ' before returning.
            If globals.sPort = 0 Then
                noFormPanels()
                bIsBusy = ""
                Exit Sub
            End If

            frmStatus.Show()
            showProgress(False, "Reading unit details ...", "Getting unit variables")

            Select Case sProtocol
                Case 1
                    bhPort.CommPort = "COM" & globals.sPort
                    'detect unit
                    If bhPort.portOpen Then
                        device.identifyUnit(bhPort)
                    End If
                    'notify compatible units only!
                    If Not device.supportedUnitTypes.Contains(device.BHUnitCode) Then
                        globals.sPort = 0
                    End If
                    'get data from unit
                    bIsBusy = ""
                    getAllData()
                Case 2
                    bhOrbPort.CommPort = "COM" & globals.sPort

                    'detect unit
                    If bhOrbPort.portOpen Then
                        device.icp.identifyICPUnit()
                    End If
                    'notify compatible units only!
                    If Not device.supportedUnitTypes.Contains(device.BHUnitCode) Then
                        globals.sPort = 0
                    End If
                    'get data from unit
                    bIsBusy = ""
                    getAllOrbData()
            End Select

            ' A zero port here means detection failed, so the no-unit layout and a message replace
            ' the panels.
            If globals.sPort = 0 Then
                frmStatus.Close()
                clearFormPanels()
                MsgBox("Unit not found.  Check if unit is still connected.")
                Exit Sub
            End If




            'populate panels

            setupFormPanels()
            frmStatus.Close()
            tmrMain.Enabled = True
            showProgress(False) 'clear status

        End If
        ' Also releases the guard on the normal path and when the handler skipped its work because
        ' it was busy.
        bIsBusy = ""
    End Sub
    ''' <summary>
    ''' Starts over with a new connection. It clears the abort flag, closes both ports, zeroes the
    ''' selection and creates fresh port and device objects before the comms dialog. LoadUnit is not
    ''' called here, so a non-zero sPort after the dialog is taken as a ready unit.
    ''' </summary>
    Private Sub mnuSerialPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSerialPort.Click


        bAbort = False
        tmrMain.Enabled = False


        'empty panels
        clearFormPanels()

        'connect to the selected port
        If Not bhOrbPort Is Nothing Then
            bhOrbPort.portOpen = False
        End If
        If Not bhPort Is Nothing Then
            bhPort.portOpen = False
        End If

        ' Zeroing all three values means a cancelled dialog leaves sPort at 0 and the empty
        ' layout.
        sProtocol = 0
        sPort = 0
        sBaud = 0
        bhOrbPort = New bhOrb
        bhOrbPort.CommPort = Nothing
        bhPort = New bhCom
        bhPort.CommPort = Nothing
        device = New bhUnit
        bLogSerialActivity = False

        Dim dlgComms As New frmComms(PortPreferences)
        dlgComms.ShowDialog()


        'get unit data
        If globals.sPort = 0 Then
            clearFormPanels()
        Else
            frmStatus.Show()
            showProgress(False, "Reading unit details ...", "Getting unit variables")
            With device
                Select Case sProtocol
                    Case 1
                        .SerialPort = bhPort.CommPort
                        getAllData()
                    Case 2
                        globals.device.icp.bIsDiscovering = False
                        .SerialPort = bhOrbPort.CommPort

                        getAllOrbData()
                End Select
            End With
            Dim firm As String
            If device.unitType.Contains("RM3011") Then
                firm = device.doTxRx(bhPort, "tp 5 4 16 1")
            End If

            ' Refreshes the cloud settings and upload menu as LoadUnit does, then resets the
            ' satellite message flag for the new unit.
            IsCloudTestMode = saved.GetCloudTest()
            CloudURL = saved.GetCloudURL(IsCloudTestMode)
            CloudEnabled = saved.GetCloudStatus()
            UploadTemplateToBATCloudToolStripMenuItem.Enabled = IsCloudDevice(globals.device.unitType) And CloudEnabled
            NoSatelliteSignalMessage = False
            frmStatus.Close()
            setupFormPanels()
        End If
        showProgress(False) 'clear status
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub
    ''' <summary>
    ''' The clock dialog exists only for protocol 1. Protocol 2 does nothing here.
    ''' </summary>
    Private Sub ClockMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClock.Click
        Select Case sProtocol
            Case 1
                tmrMain.Enabled = False
                frm_Clock.ShowDialog()
                myctlUnitConfiguration.populate()
                tmrMain.Enabled = True
            Case 2
        End Select
    End Sub
    ''' <summary>
    ''' Opens the power dialog for the current protocol, then refreshes whichever power panel
    ''' setupFormPanels created, using the same has_BatSolarDcv test.
    ''' </summary>
    Private Sub BatteryIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPowerSupply.Click
        tmrMain.Enabled = False
        Select Case sProtocol
            Case 1
                frm_Battery.ShowDialog()
            Case 2
                frm_ICP_Battery.ShowDialog()
        End Select
        If device.has_BatSolarDcv Then
            myctlRM4010Voltage.populate()
        Else
            myctlBatteryInformation.populate()
        End If
        tmrMain.Enabled = True
    End Sub


    ''' <summary>
    ''' Reached through the modbus menu, which setupFormPanels enables only for the SDT family,
    ''' where myctlConfigurationSDT exists.
    ''' </summary>
    Private Sub AlarmDelayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModbusAlarmDelay.Click
        tmrMain.Enabled = False
        frm_SDT_AlarmDelay.ShowDialog()
        myctlConfigurationSDT.populate()
        tmrMain.Enabled = True
    End Sub

    ''' <summary>
    ''' Periodic poll for protocol 1. It refreshes the clock label and, for unit types containing
    ''' RM401, runs an "MV" read that updates the power panel. GPS units also get their GPS labels
    ''' updated and coloured. The bIsBusy guard skips a tick while any configuration routine owns
    ''' the port.
    ''' </summary>
    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick

        'make sure we aren't in a sub used to configure/read the unit
        Dim AlarmFlag As Boolean = False
        If Not bIsBusy.Length > 0 Then
            bIsBusy = "main::tmrMain_Tick"
            Select Case sProtocol
                Case 1 'ucb
                    If globals.sPort > 0 Then
                        'reading clock
                        statusBar = "Reading clock"
                        device.ReadTime(bhPort)
                        ' Shows the unit time in 24-hour form, such as 14:05.
                        myctlUnitConfiguration.lblClock.Text = device.SetTime.ToString("HH:mm")
                        If device.unitType.Contains("RM401") Then
                            device.GetData(bhPort, New bhCommand("MV", "", ""), Nothing, 4)
                            If device.has_BatSolarDcv Then
                                myctlRM4010Voltage.populate()
                            Else
                                myctlBatteryInformation.populate()
                            End If
                            If device.does_GPS Then 'GPS
                                statusBar = "Reading GPS Status"
                                device.ReadGPSStatus(bhPort)
                                Dim ctl As Control
                                Dim index As Integer
                                ' The GPS labels are found by name, so the GPS control must stay
                                ' named "ctlGPS" with a child "grpGPS" holding lblAntenna,
                                ' lblSatellites, lblLat, lblLong and lblElev.
                                For Each ctl In tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls
                                    If ctl.Name = "lblAntenna" Then
                                        index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                        tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Text = "Antenna Status: " & device.APMAntennaStatus
                                        tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Refresh()
                                        ' An antenna status other than "OK" (case-insensitive
                                        ' here) raises the alarm. Zero tracked satellites also
                                        ' does.
                                        If Not device.APMAntennaStatus = "OK" Then AlarmFlag = True
                                    End If

                                    If ctl.Name = "lblSatellites" Then
                                        index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                        tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Text = "Number of Satellites Tracked: " & device.APMNumberSatellites.ToString
                                        tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Refresh()
                                        If device.APMNumberSatellites < 1 Then
                                            AlarmFlag = True
                                        End If
                                    End If
                                    If ctl.Name = "lblLat" Then
                                        ' A zero coordinate raises the alarm and leaves the label
                                        ' showing its previous text.
                                        If device.APMInterrupterLatitude = 0 Then
                                            AlarmFlag = True
                                        Else
                                            index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                            tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Text = "Latitude: " & device.APMInterrupterLatitude.ToString
                                            tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Refresh()
                                        End If
                                    End If

                                    If ctl.Name = "lblLong" Then
                                        If device.APMInterrupterLongitude = 0 Then
                                            AlarmFlag = True
                                        Else
                                            index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                            tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Text = "Longitude: " & device.APMInterrupterLongitude.ToString
                                            tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Refresh()
                                        End If
                                    End If
                                    If ctl.Name = "lblElev" Then
                                        If device.APMInterrupterLongitude = 0 Then
                                            AlarmFlag = True
                                        Else
                                            index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                            ' Elevation is rounded with Math.Round, which rounds
                                            ' halves to even, so 123.6 shows 124 and 122.5 shows
                                            ' 122.
                                            tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Text = "Elevation (feet): " & CInt(Math.Round(device.APMInterrupterElevation)).ToString
                                            tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).Refresh()
                                        End If
                                    End If
                                Next
                                ' One alarm condition colours all five GPS labels white on red.
                                ' Otherwise they return to black on transparent, so the colouring
                                ' is recomputed on every tick.
                                If AlarmFlag Then
                                    For Each ctl In tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls
                                        Select Case ctl.Name
                                            Case "lblLat", "lblLong", "lblElev", "lblSatellites", "lblAntenna"
                                                index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                                tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).BackColor = Color.Red
                                                tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).ForeColor = Color.White
                                        End Select
                                    Next
                                Else
                                    For Each ctl In tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls
                                        Select Case ctl.Name
                                            Case "lblLat", "lblLong", "lblElev", "lblSatellites", "lblAntenna"
                                                index = tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.IndexOf(ctl)
                                                tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).BackColor = Color.Transparent
                                                tblLayoutRight.Controls.Item("ctlGPS").Controls.Item("grpGPS").Controls.Item(index).ForeColor = Color.Black
                                        End Select
                                    Next
                                End If
                                AlarmFlag = False
                            End If

                        End If
                        statusBar = "..."
                    End If
                ' Protocol 2 has no polling in this tick.
                Case 2 'orb + others
                    If Me.Focused Then
                    End If
            End Select
            bIsBusy = ""
        End If
    End Sub
    ''' <summary>
    ''' Opens the transmit-time dialog for the current protocol, then refreshes the configuration
    ''' panel.
    ''' </summary>
    Private Sub ReportTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReportTime.Click
        tmrMain.Enabled = False
        Select Case sProtocol
            Case 1
                frm_TransmitTime.ShowDialog()
            Case 2
                frm_OrbTransmitTime.ShowDialog()
        End Select
        myctlUnitConfiguration.populate()
        tmrMain.Enabled = True
    End Sub
    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        showHelpFile()
    End Sub
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the general help file, from the OEM folder when that folder exists.
    ''' </summary>
    Public Sub ShowNewFeatures()
        Dim filepath As String
        If globals.bIsOEM Then
            filepath = My.Application.Info.DirectoryPath & "\OEM"
        Else
            filepath = My.Application.Info.DirectoryPath
        End If
        Try
            Help.ShowHelp(Me, filepath & "\UCT_Help.chm")
        Catch ex As Exception
            MsgBox("Help file error: " & ControlChars.NewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Picks a help file by unit type. ICP+, RM3011 and RM3012 are exact matches. Next come
    ''' prefixes: RM1 selects the RM1000 file and RM4 the RM4000 file. Anything else opens the
    ''' general file, so RM3010 gets the general file and RM4013 the RM4000 one.
    ''' </summary>
    Public Sub showHelpFile()
        Dim filepath As String
        If globals.bIsOEM Then
            filepath = My.Application.Info.DirectoryPath & "\OEM"
        Else
            filepath = My.Application.Info.DirectoryPath
        End If
        Try
            If device.unitType = "ICP+" Then
                Help.ShowHelp(Me, filepath & "\UCT_ICP_Configuration.chm")
            ElseIf device.unitType = "RM3011" Then
                Help.ShowHelp(Me, filepath & "\RM3011_UCT_Help.chm")
            ElseIf device.unitType = "RM3012" Then
                Help.ShowHelp(Me, filepath & "\RM3012_UCT_Help.chm")
            ElseIf device.unitType.StartsWith("RM1") Then
                Help.ShowHelp(Me, filepath & "\RM1000_Series_rev0_UCT_Help.chm")
            ElseIf device.unitType.StartsWith("RM4") Then
                Help.ShowHelp(Me, filepath & "\RM4000_Series_rev1_UCT_Help.chm")
            Else
                Help.ShowHelp(Me, filepath & "\UCT_Configuration.chm")
            End If
        Catch ex As Exception
            MsgBox("Help file error: " & ControlChars.NewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the modbus port dialog, then refreshes both SDT panels, which exist only for
    ''' SDT-family units.
    ''' </summary>
    Private Sub mnuModbusPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModbusPort.Click
        tmrMain.Enabled = False
        frm_Modbus_Baud.ShowDialog()
        myctlConfigurationSDT.populate()
        myctlChannelInformationSDT.populate()
        tmrMain.Enabled = True
    End Sub

    ''' <summary>
    ''' Has no Handles clause in this class. Its body matches the SDT branch of
    ''' mnuChannelsSetup_Click.
    ''' </summary>
    Private Sub mnuModbusRegisters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tmrMain.Enabled = False
        frm_SDT_ChannelConfig.ShowDialog()
        myctlConfigurationSDT.populate()
        myctlChannelInformationSDT.populate()
        tmrMain.Enabled = True
    End Sub

    Private Sub mnuViewEventLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewEventLog.Click
        frm_EventLog.ShowDialog()
    End Sub
    ''' <summary>
    ''' Writes the log file on demand, with the status window shown during the blocking write.
    ''' </summary>
    Private Sub mnuSaveSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveEventlog.Click
        frmStatus.lblDescription.Text = "Saving Log File"
        frmStatus.lblStatus.Text = "Please wait ... "
        frmStatus.Show()
        frmStatus.Activate()
        frmStatus.Refresh()
        WriteLogFile(device.LogFileName)
        frmStatus.Close()
    End Sub

    ''' <summary>
    ''' Suggests a file name built from unit and radio type, such as SDT16_SAT.bht, in the folder
    ''' from getSaveFolder. The template is written only when the dialog returns OK.
    ''' </summary>
    Private Sub mnuSaveTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveTemplate.Click
        Dim sFile As String = "unknown"
        Dim dlr As DialogResult
        frmStatus.Show()
        showProgress(False, "Saving Template File", "Please wait")
        'SET FOLDER

        With dlgFileSave
            .Title = "Save Template"
            .FileName = device.unitType & "_" & device.radio.radioType & ".bht"

            .InitialDirectory = getSaveFolder()
            .Filter = "Template Files|*.bht"
            dlr = .ShowDialog(Me)
            If (dlr = Windows.Forms.DialogResult.OK) Then
                sFile = .FileName
                saved.WriteTemplateFile(sFile)
            End If
        End With
        showProgress(False)
        frmStatus.Close()

    End Sub

    ''' <summary>
    ''' Reads a template file, then rereads the unit and rebuilds the panels. The rereads use
    ''' getAllData, the bhPort command-list path, whatever the protocol.
    ''' </summary>
    Private Sub mnuLoadandRunTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadTemplate.Click
        Dim sFile As String = "unknown"
        Dim dlr As DialogResult
        frmStatus.Show()
        showProgress(False, "Applying template ...", "Reading file")

        'SET FOLDER
        With dlgFileOpen
            .Title = "Open Template"
            .FileName = device.unitType & "_" & device.radio.radioType & ".bht"
            .InitialDirectory = getSaveFolder()
            .Filter = "Template Files|*.bht"
            dlr = .ShowDialog(Me)
            If (dlr = Windows.Forms.DialogResult.OK) Then
                'suspend any serial traffic and temporarily hide table from view

                Dim isBusy As String = bIsBusy
                bIsBusy = "main::mnuLoadandRunTemplate_Click"
                tmrMain.Enabled = False
                sFile = .FileName

                saved.ReadTemplateFile(sFile)
                bIsBusy = isBusy
                'get changed unit data
                getAllData()
                setupFormPanels()
                tmrMain.Enabled = True
                
            End If
        End With

        frmStatus.Close()
        showProgress(False)
    End Sub


    ''' <summary>
    ''' Only these five unit types open the SDT channel dialog. Other types with the menu enabled
    ''' only toggle the timer here.
    ''' </summary>
    Private Sub mnuChannelsSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChannelsSetup.Click
        tmrMain.Enabled = False
        Select Case device.unitType
            Case "SDT", "SDT16", "RM3010", "RM3020", "RM3040"

                frm_SDT_ChannelConfig.ShowDialog()
                myctlConfigurationSDT.populate()
                myctlChannelInformationSDT.populate()
        End Select
        tmrMain.Enabled = True
    End Sub
    ''' <summary>
    ''' Auto-update is switched off while the meter dialog is open and restored to its earlier state
    ''' afterwards, so live reads do not run during configuration. Contains("RM10") is
    ''' case-sensitive.
    ''' </summary>
    Private Sub mnuMeterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMeterSetup.Click

        If device.unitType = "AMR6" Or device.unitType.Contains("RM10") Then

            Dim bIsAutoUpdating As Boolean = myctlChannelAMR.chkAutoUpdate.Checked
            myctlChannelAMR.chkAutoUpdate.Checked = False

            frm_AMR6_ChannelConfig.ShowDialog(Me)

            myctlChannelAMR.populate()
            myctlChannelAMR.chkAutoUpdate.Checked = bIsAutoUpdating

        End If
    End Sub
    ''' <summary>
    ''' Returns the saved ConfigFileSavePath itself, not its parent folder. GetDirectoryName serves
    ''' only as a validity check. If that check throws, the path falls back to My Documents, and the
    ''' result is saved back to settings on every call.
    ''' </summary>
    Public Function getSaveFolder() As String
        Dim FolderToSaveTo As String = My.Settings.ConfigFileSavePath
        Dim folder As String
        Try
            folder = System.IO.Path.GetDirectoryName(FolderToSaveTo)
        Catch ex As Exception
            FolderToSaveTo = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            With dlgSelectFolder
            End With
        End Try
        My.Settings.ConfigFileSavePath = FolderToSaveTo
        My.Settings.Save()
        Return FolderToSaveTo
    End Function
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        frm_Options.ShowDialog()

    End Sub
    ''' <summary>
    ''' Waits by pumping messages with DoEvents until the time of day passes the start plus delay
    ''' milliseconds. With a start of 36,000,000 ms and a delay of 500, it exits once the clock
    ''' passes 36,000,500. Timer ticks and port events can run during the wait.
    ''' </summary>
    Public Sub waitPleaseMilliSec(ByVal delay As Single)
        Dim wasTime As Double
        Dim nowTime As Double = Now.TimeOfDay.TotalMilliseconds
        wasTime = nowTime + delay
        Do While Now.TimeOfDay.TotalMilliseconds < wasTime
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Runs ComputeFibonacci on the worker thread with the integer passed to RunWorkerAsync. Its
    ''' return value becomes the completion result.
    ''' </summary>
    Private Sub bwWorker_DoWork(ByVal sender As Object, _
                         ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwWorker.DoWork
        ' Do some time-consuming work on this thread.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = ComputeFibonacci(CType(e.Argument, Integer), worker, e)
    End Sub
    ''' <summary>
    ''' Runs after the worker finishes. A thrown exception arrives as e.Error, a cancellation as
    ''' e.Cancelled, and otherwise the computed value is shown.
    ''' </summary>
    Private Sub bwWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwWorker.RunWorkerCompleted
        If (e.Error IsNot Nothing) Then
            MessageBox.Show(e.Error.Message)
        ElseIf e.Cancelled Then
            MsgBox("bwWorker Cancelled")
        Else
            MsgBox(e.Result.ToString())
        End If
    End Sub
    ''' <summary>
    ''' Shows a message box for every progress report, and ComputeFibonacci reports once per call.
    ''' </summary>
    Private Sub bwWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwWorker.ProgressChanged
        MsgBox(e.ProgressPercentage)
    End Sub
    ' This method models an operation that may take a long time
    ' to run. It can be cancelled, it can raise an exception,
    ' or it can exit normally and return a result.
    Public Function ComputeFibonacci(ByVal n As Integer, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Long
        If (n < 0 OrElse n > 91) Then
            Throw New ArgumentException("value must be >= 0 and <= 91", "n")
        End If

        Dim result As Long = 0
        ' Abort the operation if the user has canceled.
        ' Note that a call to CancelAsync may have set 
        ' CancellationPending to true just after the
        ' last invocation of this method exits, so this 
        ' code will not have the opportunity to set the 
        ' DoWorkEventArgs.Cancel flag to true. This means
        ' that RunWorkerCompletedEventArgs.Cancelled will
        ' not be set to true in your RunWorkerCompleted
        ' event handler. This is a race condition.

        If (worker.CancellationPending) Then
            ' Setting e.Cancel marks the run as cancelled, and this call returns 0.
            e.Cancel = True
        Else
            If (n < 2) Then
                result = 1
            Else
                result = ComputeFibonacci(n - 1, worker, e) + ComputeFibonacci(n - 2, worker, e)
            End If

            Dim nPercentComplete As Integer = 50
            ' Report progress as a percentage of the total task.
            worker.ReportProgress(nPercentComplete)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Starts the background worker with argument 1, which makes one report of 50 percent and a
    ''' result of 1.
    ''' </summary>
    Public Sub runParsing()
        bwWorker.RunWorkerAsync(1)
    End Sub
    ''' <summary>
    ''' After confirmation, sends the reset-to-defaults request through the ICP command path. It
    ''' clears the ICP-changed flag so FormClosing does not prompt for a reset again, then closes
    ''' the form.
    ''' </summary>
    Private Sub mnuICPSetToDefaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuICPSetToDefaults.Click
        Dim dlr As DialogResult
        Dim strMsg As String = "This will reset unit to shipped details."
        strMsg &= ControlChars.NewLine
        strMsg &= "All custom settings will be lost."
        strMsg &= ControlChars.NewLine
        strMsg &= "Please restart the software should you wish to set additional settings."
        strMsg &= ControlChars.NewLine
        strMsg &= ControlChars.NewLine
        strMsg &= "Proceed?"
        dlr = MsgBox(strMsg, MsgBoxStyle.YesNo)
        If (dlr = Windows.Forms.DialogResult.Yes) Then
            device.icp.icpCommands.parameterConvertAndSend(200, 200, 153) '99
            bHasMadeICPChanges = False
            Close()
        End If
    End Sub
    Private Sub configTool_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
    ''' <summary>
    ''' Edits a copy-holder dialog seeded with the current preferences and takes its result. An
    ''' empty port list or an empty baud list turns the preferences into Nothing.
    ''' </summary>
    Private Sub PortUnitSelectionPreferencesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortUnitSelectionPreferencesToolStripMenuItem.Click
        Dim portandBaudPref As New PortandBaudPref(PortPreferences)
        portandBaudPref.ShowDialog()
        PortPreferences = portandBaudPref.Prefs
        If PortPreferences.Bauds.Count = 0 Or PortPreferences.Ports.Count = 0 Then
            PortPreferences = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Loads preferences from PortAndBaudPrefs.txt in My Documents. A missing file leaves
    ''' PortPreferences as Nothing, not the default instance.
    ''' </summary>
    Private Sub LoadPortPrefs()
        Dim fName As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\PortAndBaudPrefs.txt"
        PortPreferences = Nothing
        If File.Exists(fName) Then
            PortPreferences = PortBaudPrefs.DeserializeMe(fName)
        End If

    End Sub
#Region "CLOUD CODE"
    ''' <summary>
    ''' Posts the XML as ASCII text/xml to the given URL and returns the response body. On any
    ''' failure it returns the exception message instead, and callers look for "ack" in the returned
    ''' text.
    ''' </summary>
    Private Function SendToCloud(ByVal url As String, ByVal xmlContent As String) As String
        Dim resp As String = ""
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
        request.Method = "POST"
        Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
        ' ASCII encoding turns characters outside ASCII into '?'. ContentLength must equal the
        ' bytes written, which is why it is taken from this array.
        Dim byteArray As Byte() = asciiEncoding.GetBytes(xmlContent)
        request.ContentLength = byteArray.Length
        request.ContentType = "text/xml"
        '  Check response
        Dim requestStream As Stream = Nothing
        Try
            requestStream = request.GetRequestStream()
            requestStream.Write(byteArray, 0, byteArray.Length)
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)

            Using sr As New StreamReader(response.GetResponseStream())
                resp = sr.ReadToEnd()
                sr.Close()

            End Using

        Catch ex As Exception
            ' The Finally block still closes the request stream after this early return.
            resp = ex.Message
            Return ex.Message
        Finally
            ' cleanup 
            If requestStream IsNot Nothing Then
                requestStream.Close()
            End If
        End Try
        Return resp
    End Function
    ''' <summary>
    ''' Treats a successful DNS lookup of a fixed host name as internet access. Any lookup exception
    ''' gives False.
    ''' </summary>
    Private Function IsInternetAccessible() As Boolean
        Dim God As Boolean = False
        Try
            Dim website As IPHostEntry = Dns.GetHostEntry("www.devicevendor.example")
            God = True
        Catch ex As Exception
            Return God
        End Try

        Return God
    End Function
    ''' <summary>
    ''' Saves cloud XML as unitType_radioType.bhx in the save folder. Uploaded copies get
    ''' "_Uploaded_" plus a date suffix, so DoCloudFilesExist skips them. Pending copies keep the
    ''' plain name and are offered for upload on the next start. An existing file is overwritten
    ''' only after a Yes.
    ''' </summary>
    Private Sub SaveCloudFile(ByVal content As String, ByVal uploadedFile As Boolean)
        Dim folder As String = getSaveFolder()
        Dim saveFile As String
        Dim fileExtension As String
        Dim date1 As Date
        If Not String.IsNullOrEmpty(folder) Then
            date1 = Date.Now.Date
            ' The suffix is the text before the first space of the current date's ToString, with
            ' slashes then turned into underscores, so its form depends on the culture's date
            ' format.
            fileExtension = date1.ToString().Substring(0, date1.ToString().IndexOf(" "))
            saveFile = folder & "\" & device.unitType & "_" & device.radio.radioType


            If uploadedFile = True Then
                saveFile = saveFile & "_Uploaded_" & fileExtension.ToString.Replace("/", "_") & ".bhx"
            Else
                saveFile = saveFile & ".bhx"
            End If
            If Not My.Computer.FileSystem.FileExists(saveFile) Then
                My.Computer.FileSystem.WriteAllText(saveFile, content, False)
            Else
                Dim rslt As MsgBoxResult = MsgBox("File exists, do you want to overwrite it with this version?", MsgBoxStyle.YesNo, "File Exists")
                If rslt = MsgBoxResult.Yes Then
                    My.Computer.FileSystem.DeleteFile(saveFile)
                    My.Computer.FileSystem.WriteAllText(saveFile, content, False)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lists top-level files in the save folder that end with .bhx and do not contain "Uploaded".
    ''' The check runs on the full path, folder names included.
    ''' </summary>
    Private Function DoCloudFilesExist() As List(Of String)
        Dim otherFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim ret As New List(Of String)
        Dim filesExist As Boolean = False
        Dim folder As String = getSaveFolder()
        otherFiles = My.Computer.FileSystem.GetFiles(folder)
        For Each sFile As String In otherFiles
            If Not sFile.Contains("Uploaded") And sFile.EndsWith(".bhx") Then ret.Add(sFile)
        Next
        Return ret
    End Function
    ''' <summary>
    ''' Offers to upload pending .bhx files when any exist and the DNS check succeeds. Each selected
    ''' file is posted to CloudURL, and a reply containing "ack" renames it as uploaded. Files
    ''' without an ack stay pending.
    ''' </summary>
    Private Sub UploadDeferredCloudData()

        Dim otherFiles As New List(Of String)
        otherFiles = DoCloudFilesExist()
        ' And evaluates both operands, so the DNS lookup runs even when no pending files exist.
        If otherFiles.Count > 0 And IsInternetAccessible() Then

            Dim rslt As MsgBoxResult = MsgBox("Non-uploaded cloud data files exist. Do you want them uploaded now?", MsgBoxStyle.YesNo, "File(s) Exists")
            If rslt = MsgBoxResult.Yes Then
                Dim fs As New FileSelector(otherFiles)
                Dim dlgResult As DialogResult = fs.ShowDialog
                If dlgResult = Windows.Forms.DialogResult.OK Then
                    Dim selectedFiles As List(Of String)
                    selectedFiles = fs.SelectedFiles
                    Dim sFile, cloudResults, xmlContent, URL As String
                    For Each sFile In selectedFiles
                        xmlContent = LoadCloudFileIntoString(sFile)
                        URL = CloudURL
                        cloudResults = SendToCloud(URL, xmlContent)
                        If cloudResults.ToLower.Contains("ack") Then
                            RenameCloudFileAsUploaded(sFile)
                        End If

                    Next

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Renames a pending file to its base name plus "_Uploaded_" and the date suffix. RenameFile
    ''' takes only the new file name, which is why the directory is split off. When the target
    ''' already exists, a Yes copies the contents over it and deletes the pending file, and a No
    ''' leaves the file pending.
    ''' </summary>
    Private Sub RenameCloudFileAsUploaded(ByVal cloudFile As String)
        Dim newFile As String
        Dim date1 As Date
        Dim fileExtension As String
        date1 = Date.Now.Date
        fileExtension = date1.ToString().Substring(0, Date.Now.Date.ToString().IndexOf(" "))
        Dim lastSlash As Integer = cloudFile.LastIndexOf(IO.Path.DirectorySeparatorChar)
        Dim justPath As String = cloudFile.Substring(0, lastSlash + 1)
        Dim justFile As String = cloudFile.Substring(lastSlash + 1)
        Dim lastDot As Integer = justFile.LastIndexOf(".")
        newFile = justFile.Substring(0, lastDot) & "_Uploaded_" & fileExtension.ToString.Replace("/", "_") & ".bhx"
        If Not My.Computer.FileSystem.FileExists(justPath & newFile) Then
            My.Computer.FileSystem.RenameFile(cloudFile, newFile)
        Else
            Dim rslt As MsgBoxResult = MsgBox("File exists, do you want to overwrite it with this version?", MsgBoxStyle.YesNo, "File Exists")
            If rslt = MsgBoxResult.Yes Then
                Dim ReadText As String
                ReadText = My.Computer.FileSystem.ReadAllText(cloudFile)
                My.Computer.FileSystem.DeleteFile(justPath & newFile)
                My.Computer.FileSystem.WriteAllText(justPath & newFile, ReadText, False)
                My.Computer.FileSystem.DeleteFile(cloudFile)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the whole file as text so it can be posted unchanged.
    ''' </summary>
    Private Function LoadCloudFileIntoString(ByVal cloudFile As String) As String
        Dim Cfile As String = ""
        Using sr As New StreamReader(cloudFile)
            Cfile = sr.ReadToEnd()
            sr.Close()

        End Using
        Return Cfile
    End Function

#End Region

    ''' <summary>
    ''' Runs once the form is first displayed, after Load has identified the unit. Deferred uploads
    ''' are offered only for cloud device types.
    ''' </summary>
    Private Sub configTool_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If IsCloudDevice(device.unitType) Then
            UploadDeferredCloudData()
        End If
    End Sub

    
    ''' <summary>
    ''' Requires a detected unit, meaning a serial number other than "n/a". It builds the XML, tests
    ''' access and posts when online. On success it offers an uploaded-marked record file. On a
    ''' failed post or no connection it offers a pending file, which the Shown handler retries on
    ''' the next start.
    ''' </summary>
    Private Sub UploadTemplateToBATCloudToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadTemplateToBATCloudToolStripMenuItem.Click
        If device.serialNumber.ToLower <> "n/a" Then
            Dim uploadedFile As Boolean = False
            Dim accesible As Boolean
            frmStatus.lblDescription.Text = "Detecting internet connection"
            frmStatus.lblStatus.Text = "Please wait ... "
            frmStatus.Show()
            frmStatus.Activate()
            frmStatus.Refresh()
            accesible = IsInternetAccessible()
            frmStatus.Close()
            Dim xmlContent As String
            xmlContent = WriteCloudDataToXml()
            If accesible Then
                Dim response As String
                Dim URL As String = CloudURL
                response = SendToCloud(URL, xmlContent)
                ' Success is judged by a case-insensitive "ack" anywhere in the response text.
                If response.ToLower.Contains("ack") Then
                    uploadedFile = True
                End If
               
                If uploadedFile = True Then
                    Dim rslt2 As MsgBoxResult = MsgBox("Upload successful." & ControlChars.NewLine & ControlChars.NewLine & "Do you want to save the data in a file for a record of uploads? (The file will be marked as uploaded)", MsgBoxStyle.YesNo, "Save data for record?")
                    If rslt2 = MsgBoxResult.Yes Then
                        SaveCloudFile(xmlContent, True)
                    End If
                Else
                    Dim rslt3 As MsgBoxResult = MsgBox("The data was not uploaded to the BAT cloud. Do you want to save the data and have the UCT try again later?", MsgBoxStyle.YesNo, "Save data for later try?")
                    If rslt3 = MsgBoxResult.Yes Then
                        SaveCloudFile(xmlContent, False)
                    End If
                End If
            Else
                'save the file locally
                Dim rslt4 As MsgBoxResult = MsgBox("Internet is not accessible. " & ControlChars.NewLine & "Do you want to save the file and when an internet connection is available upload the data then?", MsgBoxStyle.YesNo, "No Internet Connection Detected")
                If rslt4 = MsgBoxResult.Yes Then
                    SaveCloudFile(xmlContent, False)
                End If
            End If
        Else
            MsgBox("No unit was detected.", MsgBoxStyle.OkOnly, "No valid unit")
        End If
    End Sub

    ''' <summary>
    ''' Shows the general help file through ShowNewFeatures.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ShowNewFeatures()
    End Sub
End Class
