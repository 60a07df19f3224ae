' A unit that speaks the ASCII "BH" protocol: one command line in, one reply line out. It holds
' its settings, so that a write changes what the next read returns. What it holds and how it
' answers follow the program's own parsers (see README).
Imports System.Collections.Generic
Imports System.Linq

Public Class BhUnit
    Public ReadOnly HardwareName As String
    Public ReadOnly Version As String
    ''' <summary>APM, AMR, SDT, or "" for a name this simulator does not know.</summary>
    Public ReadOnly Family As String = ""
    ''' <summary>SAT, ORB, GSM or AER.</summary>
    Public ReadOnly Radio As String = "AER"

    Private ReadOnly settings As New Dictionary(Of String, String)
    ''' <summary>Live Modbus register readings by channel (what the meters attached report).</summary>
    Private ReadOnly registerReadings As New Dictionary(Of String, String)
    Private clockOffset As TimeSpan = TimeSpan.Zero
    Private testPacketReads As Integer = -1

    ' Families whose read reply starts with the channel number of the key, as "ss 1" -> "1 ...".
    Private Shared ReadOnly channelEchoed As String() = {"cc", "gi", "ss", "ms", "ac", "sa"}
    ' Commands that only act: they answer OK and hold nothing to read back.
    Private Shared ReadOnly actions As String() = {"vm", "pr", "sc", "tp", "GP", "ts"}
    ' Readings the unit measures itself (inputs, meter count, signal, test points, GPS, volts):
    ' a line that tries to set one is refused, as the unit refuses what it does not take.
    Private Shared ReadOnly measured As String() = {"gi", "ga", "gr", "tp", "GS", "MV"}

    Public Sub New(gvName As String)
        Dim parts = gvName.Split(New Char() {" "c}, 2)
        HardwareName = parts(0)
        Version = If(parts.Length > 1, parts(1), "V1.00")
        Classify(HardwareName, Family, Radio)
        If Family <> "" Then Seed()
    End Sub

    ''' <summary>Family and radio of a hardware name, as the program tells them apart.</summary>
    Private Shared Sub Classify(name As String, ByRef family As String, ByRef radio As String)
        Dim byName = Function() As String
                         If name.Contains("ORB") Then Return "ORB"
                         If name.Contains("GSM") Then Return "GSM"
                         If name.Contains("SAT") Then Return "SAT"
                         Return "AER"
                     End Function
        Select Case True
            Case name.StartsWith("AMR6")
                family = "AMR" : radio = byName()
            Case name = "RM1010"
                family = "AMR" : radio = "SAT"
            Case name = "RM1020"
                family = "AMR" : radio = "ORB"
            Case {"RM1040", "RM1041", "RM1042", "RM1043"}.Contains(name)
                family = "AMR" : radio = "GSM"
            Case name.StartsWith("RM40")
                family = "APM" : radio = If(name = "RM4020", "ORB", "SAT")
            Case name.StartsWith("RM20")
                family = "APM" : radio = If(name = "RM2020", "ORB", If(name = "RM2040", "GSM", "SAT"))
            Case name.StartsWith("APM") OrElse name.Contains("4AM") OrElse name.Contains("R03")
                family = "APM" : radio = If(name.Contains("CPG") OrElse name.Contains("RECT"), "SAT", byName())
            Case name.StartsWith("RM30")
                family = "SDT" : radio = If(name = "RM3020", "ORB", If(name = "RM3040", "GSM", "SAT"))
            Case name.StartsWith("SDT")
                family = "SDT" : radio = byName()
        End Select
    End Sub

    Private ReadOnly Property IsRM401x As Boolean
        Get
            Return HardwareName.StartsWith("RM401")
        End Get
    End Property

    ''' <summary>GSM APM units (APM4AM-GSM, -GSM2, RM2040) send cc without the on field.</summary>
    Private ReadOnly Property IsGsmApm As Boolean
        Get
            Return Family = "APM" AndAlso Radio = "GSM"
        End Get
    End Property

    Private Sub Seed()
        Dim s = settings
        s("cs") = "100234"
        s("vm") = "0"
        s("bi") = "1 06/15/2023 " & If(Family = "AMR", "3.6V", "12.6V")
        s("rt") = "06:00:00 1440"
        s("uo") = "0"
        Select Case Radio
            Case "SAT"
                s("rp") = "1" : s("ge") = "300234063907160 01234567 01234567" : s("gw") = "0"
            Case "ORB"
                s("ge") = "01234567" : s("rr") = "0" : s("rd") = "0" : s("gw") = "1"
            Case "GSM"
                s("rd") = "41080115" : s("ro") = "12345" : s("ge") = "356938035643809" : s("gs") = "8901260123456789012"
        End Select
        s("gr") = "15" : s("dp") = "3" : s("pd") = "0"
        ' signal test points: channel state 0 (acquired), no transmission seen, GPS position of the unit
        For Each tp In {"4 35 8", "4 41 8", "4 42 8", "4 43 8", "4 44 8"}
            s("tp " & tp) = "0x00"
        Next
        s("tp 5 4 8") = "0x01" : s("tp 5 5 8") = "0x05" : s("tp 5 2 8") = "0x03"
        s("tp 5 16 24") = "0x0001FA40" : s("tp 5 17 24") = "0x00FB9B00"
        Select Case Family
            Case "APM"
                For n = 1 To 6
                    Dim onField = If(IsGsmApm, "", " 1")
                    If n <= 4 Then
                        s("cc " & n) = n & onField & " 50 0.500 0.100 4.500 0.100 60 18 1.000"
                        s("gi " & n) = n & " 512 2.5024"
                    Else
                        s("cc " & n) = n & onField & If(IsGsmApm, " D0", " 90") & " 300 60"
                        s("gi " & n) = n & If(n = 5, " HIGH HI", " LOW LO")
                    End If
                Next
                For n = 1 To 4
                    s("ss " & n) = n & " 5.000 0.000 100.000 0.000 PSI"
                Next
                If IsGsmApm Then
                    s("ac 5") = "5 0 1234 0 0 300" : s("ac 6") = "6 0 0 0 0 300"
                Else
                    s("ac") = "0 1234 0 0 300"
                End If
                s("si") = "4" : s("a2") = "0"
                If IsRM401x Then
                    s("i9") = "1" : s("i0") = "0" : s("i1") = "10 10"
                    s("i2") = "2024 01 15 08 00 00" : s("i3") = "2024 01 16 17 00 00"
                    s("i4") = "1 0" : s("i5") = "1 1 0"
                    s("MV") = "12.60 13.10 14.20" : s("AF") = "5 10 5 1440"
                    s("GS") = "GPS fix 3D ant 0 sats 8 pos el/lon/lat 350.0 -80.1234 40.5678"
                End If
            Case "AMR"
                Dim ch = If(Radio = "GSM", "", " 1")
                s("ct" & ch) = "12:00:00"
                s("ac" & ch) = ch.Trim() & If(ch = "", "", " ") & "10 3"
                s("sa" & ch) = ch.Trim() & If(ch = "", "", " ") & "1234"
                s("ga") = "7 1234 1200" : s("gi") = "0"
            Case "SDT"
                s("mb") = "9600 N 8 1" : s("mp") = "R" : s("ma") = "300" : s("md") = "50" : s("mi") = "0"
                s("mu") = "1" : s("mx") = "9600 N 8 1 1 2" : s("mc") = "N" : s("db") = "32"
                For n = 1 To 16
                    s("ms " & n) = n & If(n = 1, " 40001 0 2 1", " 0 0 0 0")
                    registerReadings(n.ToString()) = (1233 + n).ToString()
                Next
                If HardwareName = "RM3012" Then s("MV") = "dc:12.10 bat:12.60 12v:12.00"
        End Select
    End Sub

    ''' <summary>
    ''' The reply to one command line, without its closing CR. Measuring, the line is what the unit
    ''' now measures, given as the write of that reading ("gi 5 LOW LO", "MV 11.10 12.20 13.30").
    ''' </summary>
    Public Function Answer(line As String, Optional measuring As Boolean = False) As String
        Dim command = String.Join(" ", line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
        If command = "--" Then Return "CONFIG" & vbCr & "OK"
        If command = "gv" Then Return HardwareName & " " & Version
        If command = "pc" Then Return HardwareName
        If Family = "" OrElse command = "" Then Return "ERR"
        Dim tokens = command.Split(" "c)
        Select Case tokens(0)
            Case "st"
                Return Clock(tokens)
            Case "ts"
                Return TestPacket(tokens)
            Case "mg"
                If tokens.Length = 2 Then Return ModbusReading(tokens(1))
            Case "PP"
                ' the interruption check passes while the unit interrupts (i0 3)
                Return "Packet: " & If(settings.ContainsKey("i0") AndAlso settings("i0") = "3", "01", "00")
        End Select
        If settings.ContainsKey(command) Then Return settings(command)
        For take = tokens.Length - 1 To 1 Step -1
            Dim key = String.Join(" ", tokens.Take(take))
            If settings.ContainsKey(key) Then Return Write(key, String.Join(" ", tokens.Skip(take)), measuring)
        Next
        Return If(actions.Contains(tokens(0)), "OK", "ERR")
    End Function

    Private Function Write(key As String, value As String, measuring As Boolean) As String
        Dim keyTokens = key.Split(" "c)
        Dim base = keyTokens(0)
        If measured.Contains(base) AndAlso Not measuring Then Return "ERR"
        Select Case base
            Case "cc"
                Dim ch = keyTokens(1)
                Dim held = settings(key).Split(" "c)
                If IsGsmApm Then
                    settings(key) = ch & " " & value
                ElseIf value = "0" OrElse value = "1" Then
                    held(1) = value
                    settings(key) = String.Join(" ", held)
                Else
                    settings(key) = ch & " " & held(1) & " " & value
                End If
                Return "OK"
            Case "bi"
                ' the volts are measured, not set
                Dim held = settings(key).Split(" "c)
                settings(key) = value & " " & held.Last()
                Return "OK"
            Case "ma"
                ' the unit takes an alarm delay of 0 to 86400 seconds only
                Dim seconds As Integer
                If Not Integer.TryParse(value, seconds) OrElse seconds < 0 OrElse seconds > 86400 Then Return "ERR"
            Case "mc"
                value = value.ToUpper()
            Case "sa"
                ' the meter reading set is the current read that ga reports
                Dim ga = settings("ga").Split(" "c)
                ga(1) = value
                settings("ga") = String.Join(" ", ga)
        End Select
        If keyTokens.Length = 2 AndAlso channelEchoed.Contains(base) Then value = keyTokens(1) & " " & value
        settings(key) = value
        Return "OK"
    End Function

    ''' <summary>The unit's clock runs from the time last set.</summary>
    Private Function Clock(tokens As String()) As String
        If tokens.Length = 1 Then Return (DateTime.Now + clockOffset).ToString("HH:mm:ss")
        Dim setTo As TimeSpan
        If tokens.Length <> 4 OrElse Not TimeSpan.TryParse(tokens(1) & ":" & tokens(2) & ":" & tokens(3), setTo) Then Return "ERR"
        clockOffset = setTo - DateTime.Now.TimeOfDay
        Return "OK"
    End Function

    ''' <summary>ts 1 starts a test packet; ts reports it in progress, then passed.</summary>
    Private Function TestPacket(tokens As String()) As String
        If tokens.Length = 2 AndAlso tokens(1) = "1" Then
            testPacketReads = 0
            Return "OK"
        End If
        If tokens.Length <> 1 Then Return "ERR"
        If testPacketReads < 0 Then Return "NOT RUN"
        testPacketReads += 1
        Return If(testPacketReads < 2, "IN PROGRESS", "PASS")
    End Function

    ''' <summary>The live reading of a mapped Modbus register, as the unit's type reports it.</summary>
    Private Function ModbusReading(channel As String) As String
        If Not settings.ContainsKey("ms " & channel) Then Return "ERR"
        Dim map = settings("ms " & channel).Split(" "c)
        If Val(map(1)) <= 0 Then Return "ERR"
        Dim reading = registerReadings(channel)
        Dim reply = settings("mu") & " " & channel & " " & map(1) & " " & reading & " " & reading
        If HardwareName.StartsWith("SDT16") AndAlso Radio = "AER" Then reply = channel & " " & map(1) & " " & reading & " " & reading
        If HardwareName.StartsWith("RM30") Then reply &= vbCr & "OK mg " & channel
        Return reply
    End Function
End Class
