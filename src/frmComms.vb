' Runs a dialog that scans the machine's serial ports, probes each port and baud rate for a
' supported unit, and lets the user pick one. Showing the form starts CheckSerialPorts. It gets
' port names from preferences or from DetectValidSerialDevices (WMI queries), then tries each
' port/baud pair, first with the standard probe on configTool.bhPort and, at 4800 baud only, with
' the ICP probe on configTool.bhOrbPort. Found units go into portsAndUnits, and the combo box
' lists them in the same order, so a combo index is also an index into that list. The single
' btnButton acts as Abort, Quit or Select by having its Click handler swapped. Choosing a unit
' sets the shared port, baud and protocol globals and may write them to the config file.
Option Compare Text
Imports System.IO
Public Class frmComms
    ''' <summary>
    ''' One detected unit: its port name such as "COM4", the unit text taken from device.gv, the
    ''' baud rate it answered at, and which probe found it (1 for the standard identifyUnit path, 2
    ''' for the ICP path).
    ''' </summary>
    Public Structure PortUnit
        Dim port As String
        Dim Unit As String
        Dim baud As Integer
        Dim protocol As Byte
    End Structure

    ''' <summary>
    ''' Set by CheckActiveSyncRunning when a process named "wmdc" is running; a non-Nothing value
    ''' makes the warning label and link visible, and the link handler may kill it.
    ''' </summary>
    Dim WMDCProcess As Process
    ''' <summary>
    ''' Same role as WMDCProcess, but for a process named "wcesmgr".
    ''' </summary>
    Dim ActiveProcess As Process
    ''' <summary>
    ''' Rebuilt on every scan, and its order matches cmbPorts.Items, so SelectedIndex is used
    ''' directly to index it.
    ''' </summary>
    Dim portsAndUnits As List(Of PortUnit)
    ''' <summary>
    ''' Port names to probe, such as "COM3"; filled by detection or replaced by the preferences'
    ''' port list.
    ''' </summary>
    Dim validPortNames As List(Of String)
    ''' <summary>
    ''' Port and baud preferences passed into the constructor; Nothing means detect all ports and
    ''' use the device's baud rates, and btnRetry sets it to Nothing to force that mode.
    ''' </summary>
    Dim PortPreferences As New PortBaudPrefs
    Sub New(ByVal portPrefs As PortBaudPrefs)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PortPreferences = portPrefs
    End Sub

    ''' <summary>
    ''' Starts a fresh, empty list so repeated scans do not accumulate names from earlier runs.
    ''' </summary>
    Private Sub CreateListOfPorts()
        validPortNames = New List(Of String)
    End Sub
    ''' <summary>
    ''' Collects port names from both Win32_SerialPort and Win32_PnPEntity, skipping duplicates;
    ''' exceptions are swallowed, so a WMI failure just leaves whatever was added before the error.
    ''' </summary>
    Public Sub DetectValidSerialDevices()

        Try

            Dim sInfo As String
            Dim sDescription As String

            ' The list is reset before any query, so on failure the result is at worst empty,
            ' never stale.
            sInfo = "" : CreateListOfPorts()

            ' In test mode only ports whose caption contains the marker string are kept, and only
            ' even-numbered ones; in normal mode the same marker is one of the exclusion filters.
            If configTool.uctTest Then

                ' Search variable for WMI queries (Windows Management Instrumentation); the same
                ' query pattern runs in both branches.
                Dim WMIObjectSearcher As New Management.ManagementObjectSearcher("SELECT * From Win32_SerialPort")

                For Each WMIObj As System.Management.ManagementObject In WMIObjectSearcher.Get
                    sInfo = CStr(WMIObj.Item("DeviceID"))
                    sDescription = CStr(WMIObj.Item("Caption"))
                    If sDescription.ToLower.Contains("com0com") And Not sDescription.ToLower.Contains("<->") Then
                        ' DeviceID is expected to look like "COM4": Substring(3) gives "4", so
                        ' nPort is 4 and nOdd is 0, and the port is kept; "COM5" gives 1 and is
                        ' dropped.
                        Dim nPort As Integer = Integer.Parse(sInfo.Substring(3))
                        Dim nOdd As Short = nPort Mod 2
                        If Not validPortNames.Contains(sInfo) And nOdd = 0 Then
                            validPortNames.Add(sInfo)
                        End If
                    End If
                Next

                'Check win32_pnpentity for com devices. This method is more reliable then win32_serialport but more liberal.
                WMIObjectSearcher = New Management.ManagementObjectSearcher("SELECT * From Win32_PnPEntity")

                ' The PnP query can list ports the serial-port class misses, so it runs as a
                ' second pass, and Contains prevents double entries.
                For Each WMIObj As System.Management.ManagementObject In WMIObjectSearcher.Get
                    sDescription = CStr(WMIObj.Item("Caption"))

                    If sDescription.ToLower.Contains("com0com") And Not sDescription.ToLower.Contains("<->") Then
                        sInfo = CStr(WMIObj.Item("DeviceID"))
                        ' Here DeviceID comes from the PnP entity and must also start with a
                        ' three-character prefix followed by digits, otherwise Parse throws and
                        ' the Catch ends detection.
                        Dim nPort As Integer = Integer.Parse(sInfo.Substring(3))
                        Dim nOdd As Short = nPort Mod 2
                        If Not validPortNames.Contains(sInfo) And nOdd = 0 Then
                            validPortNames.Add(sInfo)
                        End If
                    End If
                Next
            Else



                ' Normal mode: every serial port is taken unless its ID or caption matches one of
                ' the exclusion words below.
                Dim WMIObjectSearcher As New Management.ManagementObjectSearcher("SELECT * From Win32_SerialPort")

                For Each WMIObj As System.Management.ManagementObject In WMIObjectSearcher.Get
                    sInfo = CStr(WMIObj.Item("DeviceID"))
                    sDescription = CStr(WMIObj.Item("Caption"))

                    'Skip modems and ports already added to the list.
                    If Not (InStr(sInfo.ToUpper, "RIM", CompareMethod.Text) > 0 _
                                 Or InStr(sDescription.ToUpper, "RIM", CompareMethod.Text) > 0 _
                                Or InStr(sDescription.ToUpper, "MODEM", CompareMethod.Text) > 0 _
                                Or InStr(sDescription.ToUpper, "BT PORT", CompareMethod.Text) > 0 _
                                Or InStr(sDescription, "Bluetooth", CompareMethod.Text) > 0 _
                                Or InStr(sDescription, " BT", CompareMethod.Text) > 0 _
                                Or InStr(sDescription.ToLower, "com0com", CompareMethod.Text) > 0) _
                                AndAlso Not validPortNames.Contains(sInfo) Then
                        ' Only reached when none of the exclusion words matched and the name is
                        ' not yet listed.
                        validPortNames.Add(sInfo)
                    End If


                Next

                'Check win32_pnpentity for com devices. This method is more reliable then win32_serialport but more liberal.
                WMIObjectSearcher = New Management.ManagementObjectSearcher("SELECT * From Win32_PnPEntity")

                ' Second pass over all PnP devices; only captions containing "(COM" are
                ' considered.
                For Each WMIObj As System.Management.ManagementObject In WMIObjectSearcher.Get
                    sDescription = CStr(WMIObj.Item("Caption"))

                    'Collect what could be a comm port.
                    If InStr(sDescription, "(COM") > 0 Then
                        ' Takes the text after "(" up to just before the last character; for "USB
                        ' Serial Port (COM3)" IndexOf is 16, so the start is 17 and the length is
                        ' 22 - 16 - 2 = 4, giving "COM3". This relies on ")" being the caption's
                        ' final character.
                        sInfo = sDescription.Substring(sDescription.IndexOf("(COM") + 1, sDescription.Length - sDescription.IndexOf("(COM") - 2)

                        'Exclude any device with RIM in the descriptor and already added to the list.
                        If Not (InStr(sInfo.ToUpper, "RIM", CompareMethod.Text) > 0 _
                                 Or InStr(sDescription.ToUpper, "RIM", CompareMethod.Text) > 0 _
                                Or InStr(sDescription.ToUpper, "MODEM", CompareMethod.Text) > 0 _
                                Or InStr(sDescription.ToUpper, "BT PORT", CompareMethod.Text) > 0 _
                                Or InStr(sDescription, "Bluetooth", CompareMethod.Text) > 0 _
                                Or InStr(sDescription, " BT", CompareMethod.Text) > 0 _
                                Or InStr(sDescription.ToLower, "com0com", CompareMethod.Text) > 0) _
                                AndAlso Not validPortNames.Contains(sInfo) Then
                            ' The same exclusion words as the first pass apply, so both queries
                            ' filter alike.
                            validPortNames.Add(sInfo)
                        End If

                    End If

                Next

            End If

        Catch ex As Exception
            ' Errors are shown only in debug mode; otherwise detection quietly returns with a
            ' partial or empty list.
            If bDebugMode Then MsgBox(ex.Message)
            'Do nothing.
        End Try

    End Sub
    ''' <summary>
    ''' Does the whole scan and then sets the form into one of three states: select from the found
    ''' units, no units found, or no ports found.
    ''' </summary>
    Public Sub CheckSerialPorts()
        Dim validPort As String, validBaud As Integer
        ' This flag is inverted: True means this port has not yet produced a unit and probing
        ' should go on; False means skip or stop.
        Dim deviceFound As Boolean = True
        ' Clears the selected port number, so an aborted or empty scan leaves no earlier choice in
        ' place.
        sPort = 0

        ' Refreshes WMDCProcess and ActiveProcess, which the warning block at the end of this
        ' method reads.
        CheckActiveSyncRunning()

        'If there are ports open, close them. This goes against the multitab. 
        If configTool.bhOrbPort IsNot Nothing Then
            ' Any open port is closed before probing, because the probes open the same COM names.
            If configTool.bhOrbPort.portOpen Then configTool.bhOrbPort.portOpen = False
        End If
        If configTool.bhPort IsNot Nothing Then
            If configTool.bhPort.portOpen Then configTool.bhPort.portOpen = False
        End If

        'Test how was supported Ports and serial Rates and store them in list object
        Dim validBaudRates As New List(Of Integer)

        ' Without preferences, the baud rates come from the global device's baudRates list.
        If PortPreferences Is Nothing Then
            'Detect what is there.
            DetectValidSerialDevices()
            'Get an array of the supported baud rates in device.
            For Each validBaud In device.baudRates
                ' validBaud is reused as the loop variable, so after each loop it holds the last
                ' value iterated.
                validBaudRates.Add(validBaud)
            Next
        Else
            'Detect what is there.
            If PortPreferences.Ports(0).ToLower = "select all" Then
                DetectValidSerialDevices()
            Else
                'The file has com ports defined.
                validPortNames = PortPreferences.Ports
            End If

            'Get a list of valid baud rates from preferences.
            For Each validBaud In PortPreferences.Bauds
                ' The preferred bauds are tried in list order for each port.
                validBaudRates.Add(validBaud)
            Next

        End If


        'Loop through each supported port/baud combination to see if device is found.
        portsAndUnits = New List(Of PortUnit)

        ' An empty port list goes straight to the "No Serial Ports" state below.
        If validPortNames.Count > 0 Then


            'Iterate through all active ports found and test them for valid baud rates and supported unit types.
            For Each validPort In validPortNames
                'ports
                For Each validBaud In validBaudRates
                    'status
                    deviceFound = True

                    'First Check if the combination has already been found and included in the list.
                    For Each foundPort As PortUnit In portsAndUnits
                        ' A port that already has a unit is skipped for all remaining baud rates,
                        ' so each port appears at most once in portsAndUnits.
                        If foundPort.port = validPort Then
                            deviceFound = False
                        End If
                    Next

                    ' Continue For moves on to the next baud of the same port.
                    If Not deviceFound Then Continue For  'The unit at this com port has been found so skip it.

                    'Create a new global device placeholder.
                    device = New bhUnit

                    'Initiate a new communications port.
                    configTool.bhPort = New bhCom

                    ' bAbort is set by frmAbort, so pressing Abort stops further probing without
                    ' breaking out of the loops.
                    With configTool.bhPort
                        If Not bAbort Then
                            .baudRate = validBaud : .CommPort = validPort
                            lblDescription.Text = "Looking for units on [" & validPort & ":" & validBaud & "]"
                            lblStatus.Text = validPort & ": " & "Searching ..."

                            ' The probe runs only if the port object reports open and bound to
                            ' this port name; otherwise the pair is skipped with no unit.
                            If .portOpen And .CommPort.Equals(validPort) Then

                                'Port is open so check for unit id.
                                Dim devicePortUnit As PortUnit

                                ' identifyUnit fills device.gv and device.BHUnitCode; an empty gv
                                ' means nothing answered.
                                lblStatus.Text = validPort & ": " & "Polling ..." : device.identifyUnit(configTool.bhPort)

                                If device.gv.Length > 0 Then

                                    ' Refresh repaints the labels, since the scan runs on the UI
                                    ' thread and would otherwise not show progress.
                                    lblStatus.Text = validPort & ": " & device.gv : Me.Refresh()

                                    'Check if unit is supported.
                                    If device.supportedUnitTypes.Contains(device.BHUnitCode) Then
                                        devicePortUnit.port = validPort : devicePortUnit.Unit = device.gv
                                        devicePortUnit.baud = validBaud : devicePortUnit.protocol = 1
                                        ' Setting deviceFound to False also stops the ICP test
                                        ' below for this pair.
                                        portsAndUnits.Add(devicePortUnit) : deviceFound = False

                                    End If
                                End If
                                'Close the port. There may be a problem here for limited hardware resources on cf devices.
                                .portOpen = False
                            End If
                        End If
                    End With

                    'Test for ORB types.
                    If deviceFound And validBaud = 4800 Then

                        'Create a new global device placeholder.
                        device = New bhUnit

                        'Initiate a new Orb communications port.
                        With configTool.bhOrbPort
                            ' The ICP probe reuses the existing configTool.bhOrbPort object rather
                            ' than creating a new one.
                            If Not bAbort Then
                                .baudRate = validBaud : .CommPort = validPort
                                ' bIsOrbTypeComms is False so this port talks the ICP variant
                                ' during discovery.
                                .bIsOrbTypeComms = False  'Set the Comms Type to ICP.
                                lblDescription.Text = "Looking for ICP units on [" & validPort & ":" & validBaud & "]"
                                lblStatus.Text = validPort & ": " & "Searching ..."

                                'Attempt to id unit on the open com port.
                                If .portOpen And .CommPort.Equals(validPort) Then

                                    ' The discovery flag is set before identifyICPUnit, which
                                    ' reads the port itself instead of being handed one.
                                    device.icp.bIsDiscovering = True
                                    device.icp.identifyICPUnit()
                                    lblStatus.Text = validPort & ": " & "Polling ..."

                                    ' The ICP probe's answer is taken from device.icp.gv.
                                    If device.icp.gv.Length > 0 Then
                                        Dim devicePortUnit As PortUnit

                                        lblStatus.Text = validPort & ": " & device.gv : Me.Refresh()

                                        'Check if unit is supported.
                                        If device.supportedUnitTypes.Contains(device.BHUnitCode) Then
                                            devicePortUnit.port = validPort : devicePortUnit.Unit = device.gv
                                            ' Protocol 2 tells frmSelectAndQuit to keep bhOrbPort
                                            ' and discard bhPort.
                                            devicePortUnit.baud = validBaud : devicePortUnit.protocol = 2
                                            portsAndUnits.Add(devicePortUnit) : deviceFound = False

                                        End If
                                    End If
                                    'Close the port. There may be a problem here for limited hardware resources on cf devices.
                                    .portOpen = False
                                End If
                            End If
                        End With
                    End If
                Next

            Next

        Else
            ' Shown when detection produced no port names at all; Quit and Redo Detect become
            ' available.
            lblDescription.Text = "No Serial Ports could be detected on this machine." : lblStatus.Text = ""
            btnButton.Text = "Quit" : btnButton.Enabled = True : btnRetry.Visible = True
            ' RemoveHandler on a handler that is not attached does nothing, so the swap is always
            ' harmless; after it, Click closes the form.
            RemoveHandler btnButton.Click, AddressOf frmAbort : AddHandler btnButton.Click, AddressOf frmQuit
        End If

        'Now if correct units have been found, put them in a list.
        If portsAndUnits.Count > 0 Then
            ' The combo items are added in portsAndUnits order, so index i in the combo is entry i
            ' in the list.
            cmbPorts.Items.Clear() : cmbPorts.Text = "Select -->"


            'Add all found and supported units to the list.
            For Each pu As PortUnit In portsAndUnits
                ' Each item reads like "COM3: " followed by the unit text.
                cmbPorts.Items.Add(pu.port & ": " & pu.Unit)
            Next

            'Set look of form for selection.
            cmbPorts.Enabled = True : cmbPorts.Visible = True
            lblDescription.Text = "Found " & portsAndUnits.Count & " unit(s)." : lblStatus.Text = "Select a unit from the list."
            ' Select stays disabled until the user picks an entry; cmbPorts_SelectedIndexChanged
            ' enables it.
            btnButton.Text = "Select" : btnButton.Enabled = False : btnRetry.Visible = True

            ' Removing frmSelectAndQuit before adding it leaves exactly one subscription, even
            ' after several Redo Detect runs.
            RemoveHandler btnButton.Click, AddressOf frmAbort : RemoveHandler btnButton.Click, AddressOf frmSelectAndQuit : AddHandler btnButton.Click, AddressOf frmSelectAndQuit


        ElseIf validPortNames.Count > 0 Then
            'No units found. Edit Message. 
            If PortPreferences Is Nothing Then
                ' This message is used when every port was tried with the device's own baud rates.
                lblDescription.Text = "No Supported units could be detected." & vbLf & vbCr & vbLf & vbCr & "Check that unit is connected and" & vbLf & vbCr & "turned on and Click 'Redo Detect'."
            Else
                ' This message is used when preferences narrowed the search, and it points the
                ' user to Redo Detect, which clears them.
                lblDescription.Text = "No Supported units could be detected." & vbLf & vbCr & "with current preferences" & vbLf & vbCr & vbLf & vbCr & "Click 'Redo Detect' to try again" & vbLf & vbCr & "with all available ports and baud rates."
            End If

            lblStatus.Text = ""
            btnButton.Text = "Quit" : btnButton.Enabled = True
            ' Both earlier handlers are detached so that only frmQuit answers the Quit button.
            RemoveHandler btnButton.Click, AddressOf frmAbort : RemoveHandler btnButton.Click, AddressOf frmSelectAndQuit
            AddHandler btnButton.Click, AddressOf frmQuit : btnRetry.Visible = True
        End If

        ' The form grows from the 232 height set at load to make room for the process warning and
        ' link.
        If WMDCProcess IsNot Nothing Or ActiveProcess IsNot Nothing Then
            Me.Height = 360
            Dim sp As String = ""
            If WMDCProcess IsNot Nothing Then sp = "Windows Mobile Device Center"
            ' When both processes are found, this second assignment decides the name shown.
            If ActiveProcess IsNot Nothing Then sp = "Microsoft Active Sync"

            lblProcesses.Text = sp & " has been" & vbLf & vbCr & "detected on this machine. This could" & vbLf & vbCr & "block the UCT from seeing units" & vbLf & vbCr & "on some com ports."
            lblProcesses.Visible = True : linkActive.Visible = True : lblSpacer.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into its Abort state before scanning starts in the Shown handler.
    ''' </summary>
    Private Sub frmComms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The main form's timer is stopped while this dialog runs; the dialog itself never
        ' restarts it.
        configTool.tmrMain.Enabled = False
        bAbort = False
        cmbPorts.Items.Clear() : cmbPorts.Enabled = False : cmbPorts.Visible = False : btnRetry.Visible = False
        btnButton.Text = "Abort" : btnButton.Enabled = True : lblProcesses.Visible = False
        linkActive.Visible = False : lblSpacer.Visible = False : Me.Height = 232
        ' Attached once at load; the other states swap it out as needed.
        AddHandler btnButton.Click, AddressOf frmAbort
    End Sub

    ''' <summary>
    ''' Abort sets bAbort, which the probe loop checks, and closes the form with no port selected.
    ''' </summary>
    Private Sub frmAbort(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bAbort = True : btnButton.Text = "Wait ..." : RemoveHandler btnButton.Click, AddressOf frmAbort
        ' sPort is set to 0 to mean no port; the Advanced menu is enabled again.
        sPort = 0 : configTool.mnuAdvanced.Enabled = True : Me.Close()
    End Sub

    Private Sub frmQuit(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Detaches itself first so that a reused button never runs it twice.
        RemoveHandler btnButton.Click, AddressOf frmQuit : Me.Close()
    End Sub

    Private Sub cmbPorts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPorts.SelectedIndexChanged
        ' SelectedIndex is -1 after Items.Clear, and that case must not index portsAndUnits.
        If cmbPorts.SelectedIndex < 0 Then Exit Sub
        Dim pu As PortUnit : pu = portsAndUnits.Item(cmbPorts.SelectedIndex)
        lblDescription.Text = pu.Unit & " on " & pu.port : lblStatus.Text = "Press select to continue."
        btnButton.Enabled = True
        ' Remove-then-add keeps exactly one frmSelectAndQuit handler when the selection changes
        ' many times.
        RemoveHandler btnButton.Click, AddressOf frmSelectAndQuit : AddHandler btnButton.Click, AddressOf frmSelectAndQuit
    End Sub

    ''' <summary>
    ''' Reached only after a selection has enabled the button, so SelectedIndex is a valid index
    ''' into portsAndUnits.
    ''' </summary>
    Private Sub frmSelectAndQuit(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pu As PortUnit : pu = portsAndUnits.Item(cmbPorts.SelectedIndex)

        ' The chosen protocol decides which port object survives; the other is set to Nothing, so
        ' the check below takes exactly one branch.
        If pu.protocol = 1 Then
            configTool.bhPort.CommPort = pu.port : configTool.bhPort.baudRate = pu.baud
            configTool.bhOrbPort = Nothing
        End If
        If pu.protocol = 2 Then
            configTool.bhOrbPort.CommPort = pu.port : configTool.bhOrbPort.baudRate = pu.baud
            configTool.bhPort = Nothing
        End If

        sPort = Val(pu.port.Substring(3)) : sBaud = pu.baud : sProtocol = pu.protocol
        lblDescription.Text = "Preparing unit communications" : lblStatus.Text = "Identifying unit ..." : Me.Refresh()
        RemoveHandler btnButton.Click, AddressOf frmSelectAndQuit

        If Not configTool.bhPort Is Nothing Then

            configTool.bhPort.CommPort = "COM" & CStr(sPort) : configTool.bhPort.baudRate = sBaud
            ' The unit is identified again on the chosen port, because device still holds the
            ' result of the last probe in the scan.
            device.identifyUnit(configTool.bhPort) : device.SerialPort = configTool.bhPort.CommPort
        ElseIf Not configTool.bhOrbPort Is Nothing Then
            configTool.bhOrbPort.CommPort = "COM" & CStr(sPort) : configTool.bhOrbPort.baudRate = sBaud
            device.icp.identifyICPUnit()
            device.SerialPort = configTool.bhOrbPort.CommPort
        End If

        ' In test mode the choice is used for this session only and is not saved.
        If Not configTool.uctTest Then WritePortToConfigFile(sPort, sProtocol, sBaud)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Scanning starts on Shown rather than Load, so the form is visible and its labels can show
    ''' progress during the blocking probe loop.
    ''' </summary>
    Private Sub frmComms_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Check becuase forms has shown and can be closed if timing is a bit off.
        CheckSerialPorts()
    End Sub

    ''' <summary>
    ''' Resets the form to its Abort state and rescans with no preferences.
    ''' </summary>
    Private Sub btnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetry.Click
        bAbort = False
        cmbPorts.Enabled = False : cmbPorts.Visible = False : btnRetry.Visible = False

        btnButton.Text = "Abort"
        ' frmQuit is swapped for frmAbort, and if frmSelectAndQuit is still attached it stays
        ' attached.
        RemoveHandler btnButton.Click, AddressOf frmQuit : AddHandler btnButton.Click, AddressOf frmAbort
        Me.Refresh()
        ' With PortPreferences Nothing, CheckSerialPorts detects all ports and uses the device's
        ' baud rates.
        PortPreferences = Nothing
        Try
            ' The preferences file beside the executable is deleted, and any error during deletion
            ' is ignored.
            If File.Exists(AppDomain.CurrentDomain.BaseDirectory & "PortAndBaudPrefs.txt") = True Then
                File.Delete(AppDomain.CurrentDomain.BaseDirectory & "PortAndBaudPrefs.txt")
            End If

        Catch ex As Exception

        End Try
        CheckSerialPorts()
    End Sub

    ''' <summary>
    ''' For each detected process, asks the user: Yes tries to kill that process, No leaves it
    ''' running, and Cancel ends this application at once.
    ''' </summary>
    Private Sub linkActive_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkActive.LinkClicked

        Try
            'Check the WMDC Process.
            If Not WMDCProcess Is Nothing Then
                'Stop it.
                Dim msg As String = "Windows Mobile Device Center has been detected. This could prevent the UCT from detecting valid units." _
                                    & vbLf & vbCr & vbLf & vbCr & vbTab & "Click 'Yes' to have the UCT attempt to stop" _
                                    & vbLf & vbCr & vbTab & "the WMDC process." _
                                    & vbLf & vbCr & vbLf & vbCr & vbTab & "Click 'No' to do nothing and have the UCT start as normal." _
                                    & vbLf & vbCr & vbLf & vbCr & vbTab & "Click 'Cancel' to exit the UCT and have the user" _
                                    & vbLf & vbCr & vbTab & "stop the WMDC (wmdc.exe) and restart the UCT."
                ' YesNoCancel gives the three outcomes checked below; any other answer leaves
                ' things as they are.
                Dim ans As System.Windows.MessageBoxResult = MessageBox.Show(msg, "Windows Mobile Device Running", MessageBoxButtons.YesNoCancel)

                If ans = System.Windows.MessageBoxResult.Yes Then
                    Try
                        ' Kill can fail, for example when access is denied, and the message below
                        ' then explains that startup goes on anyway.
                        WMDCProcess.Kill()
                    Catch ex As Exception
                        MessageBox.Show("Unable to stop WMDC process. UCT will start as normal. You may want to exit the UCTand try to stop the WMDC (wmdc.exe) process and restart the UCT.", "Unable to stop Windows Mobile Device Center process", MessageBoxButtons.OK)
                    End Try

                End If

                If ans = System.Windows.MessageBoxResult.Cancel Then

                    ' Cancel stops the current process immediately, with no cleanup or saving.
                    Dim ThisProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess
                    ThisProcess.Kill()

                End If

            End If
        Catch ex As Exception

        End Try

        ' The second process is handled in its own Try, so a failure with the first does not skip
        ' it.
        Try
            'Check the Active Sync Process.
            If Not ActiveProcess Is Nothing Then
                'Stop it.
                Dim msg As String = "Active Sync has been detected. This could prevent the UCT from detecting valid units." _
                                    & vbLf & vbCr & vbLf & vbCr & vbTab & "Click 'Yes' to have the UCT attempt to stop" _
                                    & vbLf & vbCr & vbTab & "the WMDC process." _
                                    & vbLf & vbCr & vbLf & vbCr & vbTab & "Click 'No' to do nothing and have the UCT start as normal." _
                                    & vbLf & vbCr & vbLf & vbCr & vbTab & "Click 'Cancel' to exit the UCT and have the user" _
                                    & vbLf & vbCr & vbTab & "stop the Active Sync (wcesmgr.exe) and restart the UCT."
                Dim ans As System.Windows.MessageBoxResult = MessageBox.Show(msg, "Windows Mobile Device Running", MessageBoxButtons.YesNoCancel)
                If ans = System.Windows.MessageBoxResult.Yes Then
                    Try
                        ActiveProcess.Kill()
                    Catch ex As Exception
                        MessageBox.Show("Unable to stop Active Sync process. UCT will start as normal. You may want to exit the UCTand try to stop the Active Sync (wcesmgr.exe) process and restart the UCT.", "Unable to stop Active Sync process", MessageBoxButtons.OK)
                    End Try

                End If

                If ans = System.Windows.MessageBoxResult.Cancel Then

                    Dim ThisProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess
                    ' Same immediate self-termination as the first prompt's Cancel path.
                    ThisProcess.Kill()

                End If

            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Clears both process fields, then stores the first running process with each name.
    ''' </summary>
    Private Sub CheckActiveSyncRunning()
        Dim P As Process()

        ' Both fields are reset first, so a process that has since exited no longer triggers the
        ' warning.
        WMDCProcess = Nothing : ActiveProcess = Nothing
        Try
            ' When no process matches, GetProcessesByName returns an empty array, so P(0) throws
            ' and the empty Catch leaves the field Nothing.
            P = Process.GetProcessesByName("wmdc") : If Not P(0) Is Nothing Then WMDCProcess = P(0)
        Catch ex As Exception

        End Try
        Try
            ' Same lookup for "wcesmgr", with the same empty-array behaviour.
            P = Process.GetProcessesByName("wcesmgr") : If Not P(0) Is Nothing Then ActiveProcess = P(0)
        Catch ex As Exception

        End Try

    End Sub
End Class
