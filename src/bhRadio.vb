' Holds the radio-module state of a connected unit and refreshes it by sending short text commands
' over a bhCom port through globals.device.doTxRx. Setting radioType chooses which bhCommand
' objects RadioCommandList holds, and callers then pass those commands to GetData. GetData sends
' each code, retries on empty, OK or ERR replies, checks the reply's shape, and writes the parsed
' value into a public field and into the command's response and setting. sendTestpacket,
' saveGateway and powerRadio send a set command and need an OK reply; the last two then re-read
' the value through GetData. RSSImax, RSSImin and RSSIcolor give each radio type its signal range
' and its color thresholds.
Option Compare Text
Option Strict Off
Option Explicit On
Public Class bhRadio

    Structure modemDescription
        Dim code As String
        Dim Description As String
    End Structure
    ''' <summary>
    ''' Lists the four type codes whose radioType setter builds a command list; DS300 appears in
    ''' supportedRadios and the RSSI properties but not here.
    ''' </summary>
    Public radioTypes() As Object = {"AER", "SAT", "ORB", "GSM"}
    ''' <summary>
    ''' Filled with single letters in New; the sc branch of GetData accepts a reply only if its
    ''' trimmed, upper-cased text equals one of them, because List.Contains compares exactly.
    ''' </summary>
    Public preferredCarriers As New List(Of String)
#Region "Properties"

#Region "Global Variables"
    ''' <summary>
    ''' Maps each type code to its display name; the keys are the same values that the Select Case
    ''' blocks test on radioType.
    ''' </summary>
    Public supportedRadios As New Hashtable
    ''' <summary>
    ''' Keys here are the strings "1", "120" and "130", but orbGateway is an Integer, and a
    ''' Hashtable never matches an Integer key to a String key. A lookup must therefore use
    ''' orbGateway's string form.
    ''' </summary>
    Public orbGateways As New Hashtable
    ''' <summary>
    ''' Set to 0 in New, which is not one of the orbGateways keys, until a numeric gw reply arrives
    ''' for an ORB radio.
    ''' </summary>
    Public orbGateway As Integer
    ''' <summary>
    ''' Keyed by the Integers 0 to 4, so satGateway can be used directly as a key once a reply has
    ''' set it.
    ''' </summary>
    Public SATgateways As New Hashtable
    ''' <summary>
    ''' Set to -1 in New, outside the 0 to 4 keys of SATgateways, until the gw branch of GetData or
    ''' its testpoint fallback stores a value.
    ''' </summary>
    Public satGateway As Integer



#End Region
#Region "Module variables"
    ''' <summary>
    ''' These fields and the ones after the property start as "n/a", so a display shows that text
    ''' for any value GetData has not read yet. GetData replaces them with reply text or with Val
    ''' results turned into strings.
    ''' </summary>
    Public AerChannel As String = "n/a"
    Public AerSIDExclude1 As String = "n/a"
    Public AerSIDExclude2 As String = "n/a"
    Public AerSIDHome As String = "n/a"
    Public AerSIDCurrent As String = "n/a"
    Dim _radioType As String = "n/a"
    ''' <summary>
    ''' The setter stores the new type and then swaps RadioCommandList for a new list of commands
    ''' for SAT, ORB, GSM or AER. For DS300 or any other value the previous list is kept.
    ''' </summary>
    Public Property radioType As String
        Get
            Return Me._radioType
        End Get
        Set(ByVal value As String)
            Me._radioType = value
            ' Each list's order is the order in which a caller walking RadioCommandList sends the
            ' commands. Every entry starts with an empty response and setting, which GetData fills
            ' in.
            Select Case value
                Case "DS300"
                Case "SAT"
                    ' Of the four lists, only this one has an rp entry, so only for SAT does
                    ' powerRadio re-read RadioPower after switching power.
                    Me.RadioCommandList = New List(Of bhCommand)
                    Me.RadioCommandList.Add(New bhCommand("rp", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("ts", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("ge", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gr", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("dp", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("pd", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gw", "", ""))
                ' ORB shares gw with SAT, so saveGateway re-reads the gateway for these two types
                ' and not for GSM or AER.
                Case "ORB"
                    Me.RadioCommandList = New List(Of bhCommand)
                    Me.RadioCommandList.Add(New bhCommand("ts", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("ge", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gr", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("dp", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("pd", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rr", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rd", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gw", "", ""))
                Case "GSM"
                    Me.RadioCommandList = New List(Of bhCommand)
                    Me.RadioCommandList.Add(New bhCommand("ts", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rd", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("ro", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("ge", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gs", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gr", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("pr", "", ""))
                Case "AER"
                    Me.RadioCommandList = New List(Of bhCommand)
                    Me.RadioCommandList.Add(New bhCommand("ts", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("ge", "", ""))
                    ' "gm 0", "rn 1" and "rn 2" carry an argument. GetData picks a branch from the
                    ' first two characters only, so both rn entries go to the rn branch, and the
                    ' number in each reply decides which exclude field it sets.
                    Me.RadioCommandList.Add(New bhCommand("gm 0", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rh", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rn 1", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rn 2", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("gr", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("sr", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("sc", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("dp", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("pd", "", ""))
                    ' The AER list sends rd before pi, and both branches write RetryDelay. After a
                    ' full pass, RetryDelay therefore holds pi's value whenever pi returns a valid
                    ' reply.
                    Me.RadioCommandList.Add(New bhCommand("rd", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("pi", "", ""))
                    Me.RadioCommandList.Add(New bhCommand("rr", "", ""))

                ' Any other type leaves RadioCommandList as it was, including the empty list it
                ' starts with.
                Case Else

            End Select
        End Set
    End Property
    Public gsmReportDestination As String = "n/a"
    Public gsmReportOrigin As String = "n/a"
    Public radioESN As String = "n/a"
    Public radioISN As String = "n/a"
    Public radioMIN As String = "n/a"
    Public radioSIM As String = "n/a"
    Public radioVersion As String = "n/a"
    Public ri As String = "n/a"
    Public UnitISN As String = "n/a"
    Public RSSI As String = "n/a"
    Public aerCarrier As String = "n/a"
    Public aerCarrierPreferred As String = "n/a"
    Public RadioPower As String = "n/a"
    Public packetDelay As String = "n/a"
    Public dailyPackets As String = "n/a"
    Public RetryDelay As String = "n/a"
    Public retriesRemaining As String = "n/a"
    Public transmitRetries As String = "n/a"
    Public testStatus As String = "n/a"
    ''' <summary>
    ''' Fixed text bounds that do not change with radioType, unlike the RSSImax and RSSImin
    ''' properties.
    ''' </summary>
    Public RSSImaxStr As String = "100"
    Public RSSIminStr As String = "0"
#End Region
    ''' <summary>
    ''' Stays empty until radioType is set to one of the four listed types; saveGateway and
    ''' powerRadio loop over it to find their re-read commands.
    ''' </summary>
    Public RadioCommandList As New List(Of bhCommand)

#End Region

    ''' <summary>
    ''' Fills the lookup tables once per instance. Hashtable.Add throws on a duplicate key, so the
    ''' keys within each block must stay distinct.
    ''' </summary>
    Public Sub New()
        With preferredCarriers
            .Add("A")
            .Add("B")
            .Add("H")
            .Add("N")
        End With
        With supportedRadios
            .Add("AER", "Aeris")
            .Add("SAT", "Skywave")
            .Add("GSM", "GSM")
            .Add("ORB", "Orbcomm")
            .Add("DS300", "DS300-ORB")
        End With
        With orbGateways
            .Add("1", "Americas (N, S)")
            .Add("120", "Europe")
            .Add("130", "Japan")
        End With
        orbGateway = 0
        With SATgateways
            .Add(0, "AORW (Atlantic West)")
            .Add(1, "AORE (Atlantic East)")
            .Add(2, "IOR (Indian Ocean Region)")
            .Add(3, "POR (Pacific Ocean Region)")
            .Add(4, "PACC (Pacific Central)")
        End With
        satGateway = -1
    End Sub

    ''' <summary>
    ''' Shows str and sets the progress value on configTool only when fm is that same form instance.
    ''' With the default Nothing nothing is shown, so GetData calls that pass no form run without
    ''' status text.
    ''' </summary>
    Public Sub updateStatus(ByRef str As String, Optional ByRef fm As Form = Nothing)
        If fm Is configTool Then
            With configTool
                .showProgress(True, str, "")
                .progress = 1
            End With
        End If

    End Sub
#Region "RSSI"
    ''' <summary>
    ''' Upper signal bound for each type; for example AER and GSM span -113 to -50 with RSSImin. A
    ''' radioType outside the five cases falls out of the Select and returns 0, the Integer default.
    ''' </summary>
    ReadOnly Property RSSImax As Integer
        Get
            Select Case radioType
                Case "AER"
                    Return -50
                Case "GSM"
                    Return -50
                Case "SAT"
                    Return 50
                Case "ORB"
                    Return 15
                Case "DS300"
                    Return 0
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Reads always come from the radioType table below. The Set block has no body, so an assigned
    ''' value, such as the one from GetData's sr branch, is not kept.
    ''' </summary>
    Property RSSImin As Integer
        Get
            Select Case radioType
                Case "AER"
                    Return -113
                Case "GSM"
                    Return -113
                Case "SAT"
                    Return 0
                Case "ORB"
                    Return 0
                Case "DS300"
                    Return -10
            End Select
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    ''' <summary>
    ''' Maps a reading to red, yellow or lime using thresholds for each type. For example AER -100
    ''' is not below -105 but is below -90, so it is Yellow, and -80 is Lime. For SAT only the
    ''' integer 14 gives Yellow. For ORB, 8 to 11 give Yellow. For DS300, -9 and -8 give Yellow and
    ''' -10 gives Red. An unknown type returns the default Color.
    ''' </summary>
    ReadOnly Property RSSIcolor(ByVal rssival As Integer) As Color
        Get

            Select Case radioType
                Case "AER", "GSM"
                    If rssival < -105 Then
                        Return System.Drawing.Color.Red
                    ElseIf rssival < -90 Then
                        Return System.Drawing.Color.Yellow
                    Else
                        Return System.Drawing.Color.Lime
                    End If
                Case "SAT"
                    If rssival < 14 Then
                        Return System.Drawing.Color.Red
                    ElseIf rssival < 15 Then
                        Return System.Drawing.Color.Yellow
                    Else
                        Return System.Drawing.Color.Lime
                    End If
                Case "ORB"
                    If rssival < 8 Then
                        Return System.Drawing.Color.Red
                    ElseIf rssival < 12 Then
                        Return System.Drawing.Color.Yellow
                    Else
                        Return System.Drawing.Color.Lime
                    End If
                Case "DS300"
                    If rssival < -9 Then
                        Return System.Drawing.Color.Red
                    ElseIf rssival < -7 Then
                        Return System.Drawing.Color.Yellow
                    Else
                        Return System.Drawing.Color.Lime
                    End If
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Sends a new gr command rather than the list entry, so the reading lands in Me.RSSI while the
    ''' list entry's response stays unchanged.
    ''' </summary>
    Public Sub updateRSSI(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("gr", "", ""))
    End Sub
#End Region

    ''' <summary>
    ''' Sends "ts 1" and reports only whether the unit accepted it. Reading the resulting test
    ''' status is a separate call, updateTestStatus.
    ''' </summary>
    Public Function sendTestpacket(ByRef unitPort As bhCom) As Boolean
        Dim str As String = "ts 1"
        Dim ret As String = globals.device.doTxRx(unitPort, str)
        ' Success needs a non-empty reply containing "OK" in exactly that case and no "ERR" in any
        ' case. So "ok" gives False, and "OK ERR" also gives False.
        If ret Is Nothing OrElse ret = "" OrElse ret.IndexOf("OK") < 0 OrElse ret.ToUpper.IndexOf("ERR") >= 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Uses a new ts command, so the result lands in testStatus and not in a list entry.
    ''' </summary>
    Public Sub updateTestStatus(ByRef unitPort As bhCom)
        Me.GetData(unitPort, New bhCommand("ts", "", ""))
    End Sub
    ''' <summary>
    ''' For example gateway 3 sends "gw 3". After an OK reply, every list entry whose code contains
    ''' "gw" is re-read, so satGateway or orbGateway reflects what the unit now reports. GSM and AER
    ''' lists have no such entry, so nothing is re-read for them.
    ''' </summary>
    Public Function saveGateway(ByRef unitPort As bhCom, ByVal gateway As Integer) As Boolean
        Dim str As String = "gw " & gateway.ToString
        Dim ret As String = globals.device.doTxRx(unitPort, str)
        If ret Is Nothing OrElse ret = "" OrElse ret.IndexOf("OK") < 0 OrElse ret.ToUpper.IndexOf("ERR") >= 0 Then
            Return False
        End If
        For x = 0 To Me.RadioCommandList.Count - 1
            If Me.RadioCommandList(x).code.Contains("gw") Then
                Me.GetData(unitPort, Me.RadioCommandList(x))
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' False sends "rp 0" and True sends "rp 1"; the plain "rp" start value is replaced in both
    ''' cases. The list loop then re-reads the rp entry, which exists only in the SAT list.
    ''' </summary>
    Public Function powerRadio(ByRef unitPort As bhCom, ByVal powerstate As Boolean) As Boolean
        Dim str As String = "rp"
        If powerstate = False Then
            str = "rp 0"
        ElseIf powerstate = True Then
            str = "rp 1"
        End If
        Dim ret As String = globals.device.doTxRx(unitPort, str)
        If ret Is Nothing OrElse ret = "" OrElse ret.IndexOf("OK") < 0 OrElse ret.ToUpper.IndexOf("ERR") >= 0 Then
            Return False
        End If
        For x = 0 To Me.RadioCommandList.Count - 1
            If Me.RadioCommandList(x).code.Contains("rp") Then
                Me.GetData(unitPort, Me.RadioCommandList(x))
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Picks a branch from the first two characters of cmd.code. Most branches send the code up to
    ''' four times, counting a try for each reply that is Nothing, empty, contains OK or ERR, or has
    ''' the wrong shape. Only an accepted reply updates the fields. A normal exit returns the -1 set
    ''' at the start whether or not a reply was accepted; only an exception gives False.
    ''' </summary>
    Public Function GetData(ByRef unitPort As bhCom, ByRef cmd As bhCommand, Optional ByRef fm As Form = Nothing)
        ' Declared outside the Try so the Catch message can show the last reply received.
        Dim response As String = ""
        Try
            Dim tries As Integer = 0
            GetData = -1
            ' While globals.bAbort is set nothing is sent and the result stays -1.
            If Not globals.bAbort Then
                ' For example "rn 2" selects the rn branch. A code shorter than two characters
                ' makes Substring throw, and the Catch reports it.
                Select Case cmd.code.Substring(0, 2)
                    Case "ts"
                        Me.updateStatus("Getting last test packet status", fm)
                        ' Every path in this loop ends with Exit While, so at most one ts request
                        ' is sent. A reply that is empty or contains OK or ERR leaves testStatus
                        ' unchanged.
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing Then
                                tries += 1
                                Exit While
                            End If
                            If response = "" Or response.ToUpper.Contains("OK") Or response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Exit While
                            End If
                            cmd.response = response
                            cmd.setting = ""
                            Dim str As String = response.ToUpper
                            ' Substring(0, 4) throws on a reply shorter than four characters, and
                            ' the Catch reports it.
                            Dim status As String = str.Substring(0, 4)
                            ' On units whose type contains RM3012, PASS or FAIL must open the
                            ' reply; on other units they may appear anywhere. For example "TEST
                            ' PASSED" counts as a pass elsewhere but gives "- - -" on an RM3012,
                            ' because its first four characters are "TEST".
                            Dim bIs3012 As Boolean = globals.device.unitType.Contains("RM3012")
                            ' PROGRESS, NOT RUN and PENDING are tested before PASS and FAIL, so a
                            ' reply containing both PENDING and PASS reads as pending. For DS300
                            ' these four cases leave testStatus unchanged.
                            If str.Contains("PROGRESS") Then
                                Select Case radioType
                                    Case "AER"
                                        Me.testStatus = "ACK received from the Cell Tower. Waiting for an ACK from Server."
                                    Case "GSM", "SAT", "ORB"
                                        Me.testStatus = response
                                End Select
                            ElseIf str.Contains("NOT RUN") Then
                                Select Case radioType
                                    Case "AER", "GSM", "SAT", "ORB"
                                        Me.testStatus = "No test packet sent."
                                End Select
                            ElseIf str.Contains("PENDING") Then
                                Select Case radioType
                                    Case "AER", "GSM", "SAT", "ORB"
                                        Me.testStatus = "Transmission pending."
                                End Select

                            ElseIf (bIs3012 And status = "PASS") Or (Not bIs3012 And str.Contains("PASS")) Then
                                Select Case radioType
                                    Case "AER", "GSM", "SAT", "ORB"
                                        Me.testStatus = "Acknowledgement received from server."
                                End Select
                            ElseIf (bIs3012 And status = "FAIL") Or (Not bIs3012 And str.Contains("FAIL")) Then
                                Select Case radioType
                                    Case "AER", "GSM", "SAT", "ORB"
                                        Me.testStatus = "Test packet return transmission failed."
                                End Select
                            Else
                                ' Any reply that matches none of the tests sets this placeholder
                                ' for every radio type.
                                Me.testStatus = "- - -"
                            End If
                            Exit While
                        End While
                    ' Each radio type checks its own reply shape. A bad reply counts a try and the
                    ' code is sent again, up to four sends.
                    Case "ge"
                        Me.updateStatus("Getting unit ESN information", fm)
                        Dim s() As String
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = "" OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            cmd.response = response
                            cmd.setting = ""
                            Select Case radioType
                                Case "ORB"
                                    ' Split always returns at least one element, so the first word
                                    ' of any ORB reply is taken as radioISN.
                                    s = Split(response, " ", , CompareMethod.Text)
                                    If s.Length > 0 Then
                                        Me.radioESN = "n/a"
                                        Me.radioISN = s(0)
                                        Me.radioSIM = "n/a"
                                        Exit While
                                    Else
                                        tries += 1
                                        Continue While
                                    End If
                                Case "GSM"
                                    ' The check uses the trimmed reply, but the untrimmed reply is
                                    ' stored.
                                    If IsNumeric(response.Trim) Then
                                        Me.radioESN = response
                                        Me.UnitISN = "n/a"
                                        Me.radioISN = "n/a"
                                        Exit While
                                    ElseIf response.Contains("Restart") Then
                                        tries += 1
                                        If tries = 4 Then
                                            Me.radioESN = response
                                            Me.UnitISN = "n/a"
                                            Me.radioISN = "n/a"
                                            Exit While
                                        End If
                                    Else
                                        tries += 1
                                        Continue While
                                    End If
                                Case "AER"
                                    ' Needs three digits, a hyphen and eight digits, for example
                                    ' "123-45678901"; any other shape is retried.
                                    If response.Trim Like "###-########" Then
                                        Me.radioESN = response
                                        Me.UnitISN = "n/a"
                                        Me.radioISN = "n/a"
                                        Me.radioSIM = "n/a"
                                        Exit While
                                    Else
                                        tries += 1
                                        Continue While
                                    End If
                                ' Three or more words give ESN, unit ISN and radio ISN. Two words
                                ' give unit ISN and radio ISN, with ESN left empty. If the ISNs
                                ' differ ignoring case, a message box is shown, but the values are
                                ' still kept and the loop ends.
                                Case "SAT"
                                    s = Split(response, " ", , CompareMethod.Text)
                                    Dim errmsg As String
                                    errmsg = "Error: Radio and Module ISN's do not match!  Please check to make sure you are using the correct Radio module and correct Bullhorn module. They must be a matched pair. Call Technical Services for additional information."
                                    If s.Length > 2 Then
                                        Me.radioESN = s(0)
                                        Me.UnitISN = s(1)
                                        Me.radioISN = s(2)
                                        If Not Me.radioISN.Equals(Me.UnitISN, StringComparison.OrdinalIgnoreCase) Then
                                            Dim ret As MsgBoxResult = MsgBox(errmsg, MsgBoxStyle.Critical)
                                        End If
                                        Me.radioSIM = "n/a"
                                        Exit While
                                    ElseIf s.Length = 2 Then
                                        Me.radioESN = ""
                                        Me.UnitISN = s(0)
                                        Me.radioISN = s(1)
                                        Me.radioSIM = "n/a"
                                        If Not Me.radioISN.Equals(Me.UnitISN, StringComparison.OrdinalIgnoreCase) Then
                                            Dim ret As MsgBoxResult = MsgBox(errmsg, MsgBoxStyle.Critical)
                                        End If
                                        Exit While
                                    Else
                                        tries += 1
                                        Continue While
                                    End If
                                ' For DS300 or an unknown type, each pass sends again and counts a
                                ' try, so four requests go out and nothing is stored.
                                Case Else
                                    tries += 1
                                    Continue While
                            End Select
                        End While
                    Case "gs"
                        Me.updateStatus("Getting SIM information", fm)
                        While tries < 4
                            ' Shows the try count, for example "Getting SIM information 2" on the
                            ' third attempt.
                            Me.updateStatus("Getting SIM information " & tries, fm)
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If

                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.radioSIM = response
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "gm"
                        Me.updateStatus("Getting MIN information", fm)
                        Dim s() As String
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            ' Needs at least two words, both numeric; the second becomes radioMIN.
                            ' For example "0 12345" sets radioMIN to "12345".
                            s = Split(response, " ", , CompareMethod.Text)
                            If s.Length > 1 Then
                                If IsNumeric(s(1)) And IsNumeric(s(0)) Then
                                    cmd.response = response
                                    cmd.setting = ""
                                    Me.radioMIN = s(1)
                                    Exit While
                                Else
                                    tries += 1
                                    Continue While
                                End If
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "gr"
                        Me.updateStatus("Getting RSSI information", fm)
                        Dim s() As String
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing Then
                                tries += 1
                                Continue While
                            End If
                            If response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            s = Split(response, " ", , CompareMethod.Text)
                            ' Removes "DB" in any case from the first word, so "-85dB" becomes
                            ' "-85". "-85dBm" becomes "-85M", which is not numeric and is retried.
                            If s(0).ToUpper.Contains("DB") Then
                                s(0) = s(0).ToString.ToUpper.Replace("DB", "")
                            End If
                            If IsNumeric(s(0)) Then
                                ' Rejects readings whose magnitude is 200 or more, for example
                                ' "250". An accepted Val result is stored as text in RSSI.
                                If Math.Abs((Val(s(0)))) < 200 Then
                                    cmd.response = response
                                    cmd.setting = ""
                                    Me.RSSI = Val(s(0))
                                    Exit While
                                Else
                                    tries += 1
                                    Continue While
                                End If
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "dp"
                        Me.updateStatus("Getting Daily Packet information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            ' Val turns the numeric reply into a Double, which is stored back as
                            ' text; for example "12" stays "12".
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.dailyPackets = Val(response)
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "pd"
                        Me.updateStatus("Getting Packet Delay information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.packetDelay = Val(response)
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    ' Status text and target field depend on radioType: GSM fills
                    ' gsmReportDestination, and any other type fills RetryDelay.
                    Case "rd"
                        Select Case radioType
                            Case "GSM"
                                Me.updateStatus("Getting Report destination information", fm)
                            Case Else
                                Me.updateStatus("Getting Retry Delay [rd] information", fm)
                        End Select

                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            ' Response and setting are written before the numeric check, so a
                            ' rejected reply still overwrites them even though the code is
                            ' retried.
                            cmd.response = response
                            cmd.setting = response
                            If IsNumeric(response) Then
                                Select Case radioType
                                    ' The raw reply text is stored here, not a Val result as in
                                    ' most other branches.
                                    Case "GSM" : Me.gsmReportDestination = response
                                    Case Else : Me.RetryDelay = response
                                End Select
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "ro"
                        Me.updateStatus("Getting Report Origin information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.gsmReportOrigin = response
                                Exit While
                            ElseIf response.Contains("??") Then
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "rh"
                        Me.updateStatus("Getting Home SID information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.AerSIDHome = Val(response)
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "rn"
                        ' Requires a space after "rn", so a bare "rn" code sends nothing and
                        ' leaves the fields unchanged.
                        If cmd.code Like "rn *" Then
                            Dim s() As String
                            Me.updateStatus("Getting Negative SID information", fm)
                            While tries < 4
                                response = globals.device.doTxRx(unitPort, cmd.code)
                                If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                    tries += 1
                                    Continue While
                                End If
                                s = Split(response, " ", , CompareMethod.Text)
                                If s.Length > 1 Then
                                    ' Needs two words, with the second numeric and the first
                                    ' evaluating to 2 or less. For example "2 4139" sets
                                    ' AerSIDExclude2 to "4139". A first word of 0 passes the check
                                    ' but sets neither field.
                                    If IsNumeric(s(1)) And Val(s(0)) <= 2 Then
                                        cmd.response = response
                                        cmd.setting = ""
                                        If s(0) = 1 Then Me.AerSIDExclude1 = Val(s(1))
                                        If s(0) = 2 Then Me.AerSIDExclude2 = Val(s(1))
                                        Exit While
                                    Else
                                        tries += 1
                                        Continue While
                                    End If
                                Else
                                    tries += 1
                                    Continue While
                                End If
                            End While
                        End If
                    Case "sr"
                        Me.updateStatus("Getting Minimum RSSI information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                ' Passes a numeric reply to the RSSImin property setter.
                                Me.RSSImin = Val(response)
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "sc"
                        Me.updateStatus("Getting Preferred Carrier information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            ' Trimming and upper-casing let " b" match "B". aerCarrier keeps the
                            ' reply as sent, and aerCarrierPreferred adds " Only", giving for
                            ' example "B Only".
                            If preferredCarriers.Contains(response.Trim.ToUpper) Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.aerCarrier = response
                                Me.aerCarrierPreferred = response & " Only"
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    ' None of the lists built by the radioType setter includes ri, so this branch
                    ' runs for ri commands that callers supply themselves.
                    Case "ri"
                        Me.updateStatus("Getting Radio Information", fm)
                        Dim s() As String
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            s = Split(response, " ", , CompareMethod.Text)
                            ' Needs exactly four words: version, home SID, current SID and
                            ' channel. For example "V1 10 20 300" sets radioVersion to "V1" and
                            ' AerChannel to "300".
                            If s.Length = 4 Then
                                cmd.response = response
                                cmd.setting = ""
                                Me.ri = response
                                Me.radioVersion = s(0)
                                Me.AerSIDHome = Val(s(1))
                                Me.AerSIDCurrent = Val(s(2))
                                Me.AerChannel = Val(s(3))
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "pr"
                        Me.updateStatus("Getting Packet Retry Delay information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                ' Writes packetDelay, the same field the pd branch fills; the GSM
                                ' list has pr but no pd.
                                Me.packetDelay = Val(response)
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "pi"
                        Me.updateStatus("Getting Retry Delay [pi] information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = ""
                                ' Writes RetryDelay, the same field the rd branch uses for non-GSM
                                ' types, so whichever runs later wins.
                                Me.RetryDelay = Val(response)
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "rr"
                        Me.updateStatus("Getting retries remaining information", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                Me.retriesRemaining = Val(response)
                                cmd.response = response
                                ' Unlike most branches, setting also gets the reply, as in the rd,
                                ' rp and gw branches.
                                cmd.setting = response
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "rp"
                        Me.updateStatus("Getting radio power", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            If IsNumeric(response) Then
                                Me.RadioPower = Val(response)
                                cmd.response = response
                                cmd.setting = response
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                    Case "gw"
                        Me.updateStatus("Getting gateway", fm)
                        While tries < 4
                            response = globals.device.doTxRx(unitPort, cmd.code)
                            If response Is Nothing OrElse response.Length = 0 OrElse response = String.Empty OrElse response.ToUpper.Contains("OK") OrElse response.ToUpper.Contains("ERR") Then
                                tries += 1
                                Continue While
                            End If
                            ' ORB and SAT store the gateway in their own field. Any other type
                            ' keeps a numeric reply only in cmd. Both stored cases leave the loop.
                            If IsNumeric(response) Then
                                cmd.response = response
                                cmd.setting = response
                                Select Case radioType
                                    Case "ORB"
                                        Me.orbGateway = Val(response)
                                        Exit While
                                    Case "SAT"
                                        Me.satGateway = Val(response)
                                End Select
                                Exit While
                            Else
                                tries += 1
                                Continue While
                            End If
                        End While
                        ' Runs for SAT when the last reply was not numeric, including when all
                        ' four tries failed and response is Nothing. It sends a fixed testpoint
                        ' command instead.
                        If Not IsNumeric(response) And Me.radioType = "SAT" Then
                            'we may need to use the testpoint to get the gateway.
                            response = globals.device.doTxRx(unitPort, "TP 4 41 8")
                            If response.Contains("0x") Then
                                ' Parses the first ten characters as hexadecimal, and
                                ' Convert.ToInt32 with base 16 accepts the 0x prefix; for example
                                ' "0x00000003" gives 3. A shorter reply or a Nothing reply throws,
                                ' and the Catch reports it.
                                Me.satGateway = Convert.ToInt32(response.Substring(0, 10), 16)
                                cmd.response = CStr(Me.satGateway)
                            End If
                        End If
                    Case Else
                        ' Any other two-letter code shows this message, sends nothing and returns
                        ' -1.
                        MsgBox("Command """ & cmd.code & """ is not parsed. [Ref bhradio]")
                End Select
            End If
            Return GetData
        Catch ex As Exception
            ' Shows the command and the last reply with the exception text, then returns False.
            ' Fields already updated before the exception keep their new values.
            MsgBox("Command: " & cmd.code & " returned " & response & vbCrLf & ex.Message, MsgBoxStyle.Information, "Parameters")
            GetData = False
        End Try

    End Function

End Class
