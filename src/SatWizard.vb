' Runs a three-page modal wizard for choosing a satellite while polling the device's signal
' strength and optionally beeping to indicate it. ShowDialog(port) stores the port, and Load
' builds the pages and starts a 10-second timer whose handler refreshes SignalStrength on the UI
' thread through SetSignalStrengthProp. On page 3, a background thread in SoundManager reads
' SignalStrength and SoundEnabled through Invoke and beeps until GetSoundStatus returns False.
' Finish sends the chosen satellite to the device, shows the matching gateway and closes. The RSSI
' panel timer is paused from Load until FormClosed.
Option Compare Text
Imports System.Threading

Public Class SatWizard
    'Declare the threads (using non-global variable will not be synchronized with GUI)
    Dim soundThread As Thread = Nothing
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, so its handler reaches the form
    ''' only through the Invoke in SetSignalStrengthProp.
    ''' </summary>
    Private signalTimer As System.Timers.Timer
    'This form is modal. The ShowDialog() call in the calling form will block until a dialog result is returned
    Dim _port As bhCom
    Public SoundTip As ToolTip
    'Declare panel pages
    Private myWizard1 As Wizard1
    Private myWizard2 As Wizard2
    Private myWizard3 As Wizard3
    Public _latitude As Integer
    Public _longitude As Integer
    Public activePanel As UserControl
    ''' <summary>
    ''' Ranges over 1 to 3 and tracks which page activePanel holds.
    ''' </summary>
    Public currentPanelIndex As Integer
    ''' <summary>
    ''' Not assigned in this class; btnFinish_Click reads it as the number to send and to look up in
    ''' SATgateways.
    ''' </summary>
    Public satellite As Integer
    Public SiteLong, SatLong As Decimal
    Private SavedValue As Integer
    Public SoundEnabled As Boolean = False
    ''' <summary>
    ''' Written only on the UI thread by SetSignalStrengthProp and read by SoundManager; it is 0
    ''' when the reply is empty or not a number.
    ''' </summary>
    Public SignalStrength As Decimal = 0

    Public Delegate Sub GetPropertyValueCallback()

    ''' <summary>
    ''' Stores the port before the modal call so the signal read in Load has a port to use; the call
    ''' blocks until the form closes.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal port As bhCom)
        _port = port
        Me.ShowDialog()
    End Sub

    Private Sub SatWizard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Re-enables the RSSI panel timer that Load turned off.
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = True
    End Sub

    Private Sub SatWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Stop updating satellite signal strength
        configTool.myctlRSSIpanel.tmrAutoUpdate.Enabled = False
        'Setup form
        Me.BackColor = CONTROL_COLOR
        btnFinish.Enabled = False
        btnBack.Enabled = False
        myWizard1 = New Wizard1
        myWizard2 = New Wizard2
        myWizard3 = New Wizard3
        myWizard1.Name() = "page1"
        myWizard2.Name() = "page2"
        myWizard3.Name() = "page3"
        myWizard2.Visible = False
        myWizard3.Visible = False
        Me.Controls.Add(myWizard1)
        Me.Controls.Add(myWizard2)
        Me.Controls.Add(myWizard3)
        ' For unit types containing RM3011 or RM3012, the Finish button reads "Exit" and
        ' btnFinish_Click skips the device command.
        If device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Then
            btnFinish.Text = "Exit"
        End If
        btnSound.Visible = False
        currentPanelIndex = 1
        ' Controls is looked up by the Name values assigned above.
        activePanel = Me.Controls("page1")
        activePanel.Show()
        Dim ToolTip1 As String = "Click here to turn on an audio signal indicator." + ControlChars.NewLine + _
        "Make sure your computer sound is unmuted and volume set appropriately." + ControlChars.NewLine + _
        "Higher and more rapid tone indicates stronger signal strength."
        SoundTip = New ToolTip()
        SoundTip.SetToolTip(Me.btnSound, ToolTip1)

        ' Reads the signal once right away so SignalStrength has a value before the first 10000 ms
        ' tick.
        SetSignalStrengthProp()
        signalTimer = New System.Timers.Timer()
        signalTimer.Interval = 10000
        signalTimer.AutoReset = True
        signalTimer.Enabled = True
        AddHandler signalTimer.Elapsed, _
                  AddressOf OnTimedEvent
        signalTimer.Start()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' With Option Compare Text, this name comparison ignores case.
        If activePanel.Name = "page1" Then
            ' And does not short-circuit, so both validators always run before page 2 opens.
            If myWizard1.ValidateLatitude() And myWizard1.ValidateLongitude Then
                SetPanel(1)
            End If
        Else
            SetPanel(1)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' RM3011 and RM3012 units close without validation; other units on page 1 close only when
        ' latitude and longitude are valid. Every path disposes the pages and the timer before
        ' Close.
        If device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Then
            Me.Controls("page1").Dispose()
            Me.Controls("page2").Dispose()
            Me.Controls("page3").Dispose()
            signalTimer.Stop()
            signalTimer.Enabled = False
            signalTimer.Dispose()
            Me.Close()
        ElseIf activePanel.Name = "page1" Then
            If myWizard1.ValidateLatitude() And myWizard1.ValidateLongitude Then
                Me.Controls("page1").Dispose()
                Me.Controls("page2").Dispose()
                Me.Controls("page3").Dispose()
                signalTimer.Stop()
                signalTimer.Enabled = False
                signalTimer.Dispose()
                Me.Close()
            End If
        Else
            Me.Controls("page1").Dispose()
            Me.Controls("page2").Dispose()
            Me.Controls("page3").Dispose()
            signalTimer.Stop()
            signalTimer.Enabled = False
            signalTimer.Dispose()
            Me.Close()
        End If
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        SetPanel(-1)
    End Sub

    ''' <summary>
    ''' index is a relative step, +1 from Next and -1 from Back.
    ''' </summary>
    Private Sub SetPanel(ByVal index As Integer)
        'Change the index of the currently active panel
        If (currentPanelIndex + index > 0) Or (currentPanelIndex + index <= 3) Then
            'Turn off sound
            If (currentPanelIndex = 3) Then
                DisableSound()
            End If
            'Hide the active panel
            activePanel.Visible = False
            'Change active panel
            currentPanelIndex += index
            'Display new index
            Select Case currentPanelIndex
                Case 1
                    activePanel = Me.Controls("page1")
                    btnSound.Visible = False
                Case 2
                    activePanel = Me.Controls("page2")
                    btnSound.Visible = False
                Case 3
                    activePanel = Me.Controls("page3")
                    ' The sound button appears only for these unit types, and sound starts
                    ' automatically on reaching page 3.
                    If device.unitType.Contains("RM3011") Or _
                    device.unitType.Contains("RM3012") Or device.unitType.Contains("RM401") Then
                        btnSound.Visible = True
                        EnableSound()
                    End If
            End Select
        End If
        'Setup back and next buttons
        If currentPanelIndex > 1 Then
            btnBack.Enabled = True
        Else
            btnBack.Enabled = False
        End If
        ' Page 3 is last, so Next is disabled there and Finish is enabled.
        If currentPanelIndex >= 3 Then
            btnNext.Enabled = False
            btnFinish.Enabled = True
        Else
            btnNext.Enabled = True
            btnFinish.Enabled = False
        End If
        ' The recommended satellite is recalculated each time page 2 is shown, including when
        ' coming back from page 3.
        If activePanel.Name = "page2" Then
            'Check elevation data if available
            myWizard2.CalculateRecommendedSatellite()
        End If
        'Display active panel
        activePanel.Show()
        Me.Refresh()
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Dim gatewayValue As String = ""
        Dim validSat As Boolean = False
        Dim txstr As String
        Dim rx As String
        'Save value in local variable for assignment to parent form variable on success
        SavedValue = satellite
        If device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Then
            validSat = True
        Else
            'Set satellite on device
            txstr = "gw " + SavedValue.ToString
            ' The main timer stays off during the exchange and is turned back on at the end,
            ' whether or not the save succeeded.
            UniversalConfigTool.configTool.tmrMain.Enabled = False
            'Transmit satellite value
            Dim cnt = 0
            ' Each bad reply increments cnt, and the loop ends once cnt exceeds 3, so the command
            ' is tried at most four times. A reply counts as success only if it is non-empty,
            ' contains "OK" and has no "ERR" in any case.
            Do
                rx = device.doTxRx(UniversalConfigTool.configTool.bhPort, txstr)
                'Check for 'OK' and no errors
                If (rx = "") Or (rx.IndexOf("OK") < 0) Or (rx.ToUpper.IndexOf("ERR") >= 0) Then
                    cnt += 1
                Else
                    'If ok, set validSat flag and break from loop
                    validSat = True
                    Exit Do
                End If
            Loop Until cnt > 3
        End If
        If validSat = True Then
            Dim de As DictionaryEntry
            ' The key is converted to Int32 and compared with the saved number. The last match
            ' wins, and the label is cleared when nothing matches.
            For Each de In device.radio.SATgateways
                If SavedValue = Convert.ToInt32(de.Key) Then
                    gatewayValue = CStr(de.Value)
                End If
            Next
            UniversalConfigTool.configTool.myctlCommsSATSettings.lblGateway.Text = gatewayValue
            Me.Controls("page1").Dispose()
            Me.Controls("page2").Dispose()
            Me.Controls("page3").Dispose()
            signalTimer.Stop()
            signalTimer.Enabled = False
            signalTimer.Dispose()
            Me.Close()
        Else
            ' On failure the form stays open so the user can try again.
            MessageBox.Show("Could not save satellite selection.", "Could not save satellite", _
                MessageBoxButtons.OK)
        End If
        UniversalConfigTool.configTool.tmrMain.Enabled = True
    End Sub

    Private Sub btnSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSound.Click
        If Me.SoundEnabled = True Then
            DisableSound()
        Else
            EnableSound()
        End If
    End Sub

    Private Sub EnableSound()
        btnSound.Text = "Disable Sound"
        'Toggle sound flag
        SoundEnabled = True
        'Thread management
        'Instantiate threads
        Dim soundThreadStart As New ThreadStart(AddressOf SoundManager)
        'Start monitoring device signal strength and thread priority management
        soundThread = New Thread(soundThreadStart)
        soundThread.IsBackground = True
        soundThread.Start()
    End Sub

    Private Sub DisableSound()
        btnSound.Text = "Enable Sound"
        'Toggle sound flag
        SoundEnabled = False
        Console.Beep(37, 1)
        'Terminate thread
        If soundThread IsNot Nothing Then
            soundThread.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the background thread. It maps strength to a tone: 15 or more gives 2000 Hz for 250
    ''' ms, 10.5 to 15 gives 1500 Hz for 500 ms, 7 to 10.5 gives 1000 Hz for 750 ms, and anything
    ''' lower, including 0, gives 750 Hz for 1500 ms. For example, 12.3 plays 1500 Hz for 500 ms.
    ''' </summary>
    Public Sub SoundManager()
        Dim signal As Decimal
        Dim soundState As Boolean = True
        'Loop for playing sound
        While (soundState = True)
            If Me.InvokeRequired Then
                ' GetProperty only
                signal = Me.Invoke(Function() SignalStrength)
            Else
                signal = SignalStrength
            End If
            If (signal >= 15.0) Then
                Console.Beep(2000, 250)
            ElseIf (signal < 15.0 And signal >= 10.5) Then
                Console.Beep(1500, 500)
            ElseIf (signal < 10.5 And signal >= 7.0) Then
                Console.Beep(1000, 750)
            Else
                Console.Beep(750, 1500)
            End If
            ' The loop ends when sound is disabled or the form has been disposed.
            soundState = GetSoundStatus()
        End While
    End Sub

    Public Sub SetSignalStrengthProp()
        ' When called off the UI thread, this lambda re-runs the method through Invoke, so the
        ' Else branch always executes on the UI thread.
        Dim rssiBW32 As Object = Sub() SetSignalStrengthProp()
        Dim satelliteSignal As Decimal = 0
        If Me.InvokeRequired Then
            Me.Invoke(rssiBW32)
        Else
            Dim txStr As String
            txStr = "gr"
            ' The reply is parsed with the current culture, so "12.5" gives 12.5; an empty or
            ' non-numeric reply gives 0.
            Dim strBuf = device.doTxRx(_port, txStr)
            If Not (String.IsNullOrEmpty(strBuf)) Then
                Try
                    satelliteSignal = Decimal.Parse(strBuf)
                Catch ex As FormatException
                    'Not a number
                    satelliteSignal = 0
                End Try
            End If
            SignalStrength = satelliteSignal
        End If
    End Sub

    Private Sub OnTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Elapsed can still fire after the form closes, and Invoke needs a live handle, so the
        ' refresh is skipped in those cases.
        If signalTimer Is Nothing OrElse Me.IsDisposed OrElse Not Me.IsHandleCreated Then
            Return
        End If
        SetSignalStrengthProp()

    End Sub
    ''' <summary>
    ''' Uses the same Invoke pattern as SetSignalStrengthProp. A disposed form yields False, which
    ''' ends the SoundManager loop.
    ''' </summary>
    Public Function GetSoundStatus() As Boolean
        'used to invoke functions if this form is called from btnSound on a different thread
        Dim btnEnableSoundGetValue As Object = Function() GetSoundStatus()
        'Make sure object var is initialized outside of try block
        Dim bSoundStatus As Boolean
        Try
            If btnSound.InvokeRequired Then
                bSoundStatus = Me.Invoke(btnEnableSoundGetValue)
            Else
                bSoundStatus = SoundEnabled
            End If
        Catch ex As ObjectDisposedException
            bSoundStatus = False
        End Try
        Return bSoundStatus
    End Function

    ''' <summary>
    ''' Stops the sound and the timer, then sets the timer to Nothing so any late OnTimedEvent call
    ''' returns immediately.
    ''' </summary>
    Private Sub SatWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Disable sound control 
        'Stop updating satellite signal strength
        DisableSound()
        If signalTimer IsNot Nothing Then
            signalTimer.Stop()
            signalTimer.Dispose()
        End If
        signalTimer = Nothing
    End Sub
End Class
