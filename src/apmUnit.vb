' Keeps a fixed table of filter responses for choosing a filter setting, and builds and sends text
' configuration commands to a connected unit. The save methods format a command line and send it
' through device.doTxRx on configTool.bhPort. They retry while the reply is empty, lacks "OK" or
' contains "ERR". All but saveSettingsFileOnUnit then re-read the related entries of
' device.CommandList through device.GetData. setupAPMchannels and setupAPMReadchannels fill
' command lists for a layout where analogue channels come first and digital ones follow. Option
' Compare Text makes the = string comparisons here case-insensitive, while Contains and IndexOf
' stay case-sensitive.
Option Compare Text

Public Class apmUnit


    ' filter lookup table
    Public filterLookup As New List(Of apmFilterResponse)
#Region "filters"

    ''' <summary>
    ''' Fills the table in order of falling filterGain and rising time. getFilter(Double) and
    ''' getNextFilter rely on that order, so a new entry has to be inserted at its sorted place.
    ''' </summary>
    Sub New()
        filterLookup = New List(Of apmFilterResponse)
        With filterLookup
            ' filter frrequency response
            .Add(New apmFilterResponse(1, 1, 1.0, "No filtering"))
            .Add(New apmFilterResponse(2, 30, 0.97, "30 seconds"))
            .Add(New apmFilterResponse(4, 60, 0.83, "1 minute"))
            .Add(New apmFilterResponse(8, 120, 0.62, "2 minutes"))
            .Add(New apmFilterResponse(15, 240, 0.37, "4 minutes"))
            .Add(New apmFilterResponse(30, 480, 0.21, "8 minutes"))
            .Add(New apmFilterResponse(38, 600, 0.167, "10 minutes"))
            .Add(New apmFilterResponse(225, 3600, 0.03025, "1 hour"))
            .Add(New apmFilterResponse(450, 7200, 0.01524, "2 hours"))
        End With

    End Sub

    ' returns the best matched filter
    ' if zero is passed then return the fastest filter
    ' if no filter can be found with an equal or less time constant,
    ' then return the highest filter
    Public Function getFilter(filtervalue As Double) As apmFilterResponse
        Dim i As Integer
        ' escales
        If filtervalue >= filterLookup(0).filterGain Then
            Return filterLookup(0)
        End If
        ' This test must come before the last-entry test, because 0 is below 0.01524 and would
        ' otherwise return "2 hours".
        If filtervalue = 0 Then Return filterLookup(0)
        ' Negative gains and gains at or below 0.01524 end here.
        If filtervalue <= filterLookup(filterLookup.Count - 1).filterGain Then
            Return filterLookup(filterLookup.Count - 1)
        End If
        For i = 1 To filterLookup.Count - 2
            ' The neighbours' gains must strictly bracket the value, and the windows overlap, so
            ' the lower index wins. For 0.7, i=1 fails because 0.7 is not above 0.83. Then i=2
            ' passes, since 0.7 < 0.97 and 0.7 > 0.62, and returns "1 minute". An exact 0.83 also
            ' lands on i=2.
            If (filtervalue < filterLookup(i - 1).filterGain) AndAlso (filtervalue > filterLookup(i + 1).filterGain) Then
                Return filterLookup(i)
            End If
        Next
        ' Reached only when every comparison above is false, as for Double.NaN.
        Return filterLookup(0)
    End Function

    ''' <summary>
    ''' Compares the trimmed argument with each stored description case-insensitively, so "1 MINUTE
    ''' " finds "1 minute". An unknown text gives the first entry, and a Nothing argument throws on
    ''' Trim.
    ''' </summary>
    Public Function getFilter(desc As String) As apmFilterResponse
        Dim apf As apmFilterResponse
        For Each apf In filterLookup
            If apf.description = desc.Trim Then
                Return apf
            End If
        Next
        Return filterLookup(0)
    End Function

    ''' <summary>
    ''' Needs an exact samples match: 38 gives "10 minutes", 39 gives the first entry. An Integer
    ''' argument such as getFilter(0) resolves to this overload, not to the gain overload.
    ''' </summary>
    Public Function getFilter(smpls As Integer) As apmFilterResponse
        Dim apf As apmFilterResponse
        For Each apf In filterLookup
            If apf.samples = smpls Then
                Return apf
            End If
        Next
        Return filterLookup(0)
    End Function

    ' this functon is used to get the next lover filter
    ' if the one passed is the lowest or is not found, the first one is returned
    Public Function getNextFilter(desc As String) As apmFilterResponse
        Dim i As Integer
        ' The bound stops at Count - 2 so filterLookup(i + 1) stays in range. For example, "1
        ' minute" steps to "2 minutes", and matching ignores case.
        For i = 0 To filterLookup.Count - 2
            If filterLookup(i).description = desc.Trim Then
                Return filterLookup(i + 1)
            End If
        Next
        Return filterLookup(0)
    End Function
#End Region
#Region "pretamp configuration"

    ''' <summary>
    ''' Appends to cmdlist without clearing it, numbering channels from 1. With anaCount 2, digCount
    ''' 1 and only setAllDigAcc set, it adds cc 1, gi 1, cc 2, gi 2, cc 3, gi 3, ss 1, ss 2, ac 3.
    ''' Zero counts add no per-channel commands.
    ''' </summary>
    Public Sub setupAPMchannels(ByRef cmdlist As List(Of bhCommand), anaCount As Integer, digCount As Integer, setIndividualGains As Boolean, setAc As Boolean, setSampleInterval As Boolean, setA2dumb As Boolean, setAllDigAcc As Boolean, setUniversalGains As Boolean)
        Dim i As Integer
        With cmdlist
            ' now add all mandatory configuration commands for all channels
            For i = 1 To (anaCount + digCount)
                .Add(New bhCommand("cc " & CStr(i)))
                .Add(New bhCommand("gi " & CStr(i)))
            Next
            ' now add all mandatory configuration commands for analogue channels
            For i = 1 To anaCount
                .Add(New bhCommand("ss " & CStr(i)))
            Next
            ' These optional commands carry no channel number.
            If setAc = True Then .Add(New bhCommand("ac"))
            If setSampleInterval = True Then .Add(New bhCommand("si"))
            If setA2dumb = True Then .Add(New bhCommand("a2"))
            If setAllDigAcc Then
                ' Digital channels follow the analogue ones, so their numbers start at anaCount +
                ' 1.
                For i = anaCount + 1 To anaCount + digCount
                    .Add(New bhCommand("ac " & CStr(i)))
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Adds the same bhCommand objects rather than copies, and ReadcmdList is not cleared first.
    ''' The case-sensitive substring test lets "gi 3", "ac", "ac 3" and "a2" through, while cc and
    ''' ss entries stay out.
    ''' </summary>
    Public Sub setupAPMReadchannels(ByRef ReadcmdList As List(Of bhCommand), ByRef cmdlist As List(Of bhCommand))
        Dim cmd As bhCommand
        For Each cmd In cmdlist
            If cmd.code.Contains("gi") Or cmd.code.Contains("ac") Or cmd.code.Contains("a2") Then
                ReadcmdList.Add(cmd)
            End If
        Next
    End Sub


    Public Function enableAPMchannel(fwch As Integer, toEnable As Boolean) As Boolean
        Dim fwCode As String
        ' CInt(True) is -1 and -1 And 1 is 1, so the last token is 1 or 0. The command is sent
        ' once, with no retry and no re-read afterwards.
        fwCode = "cc " & CStr(fwch) & " " & CStr(CInt(toEnable) And 1)
        ' change enable status sending cc command
        Dim resp As String = device.doTxRx(configTool.bhPort, fwCode)
        Select Case resp
            Case Nothing, ""
                Return False
            Case Else
                ' The branch is empty on purpose: a reply holding "OK" and no "ERR" in any case
                ' falls through to Return True.
                If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then

                Else
                    Return False
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' A Boolean second argument picks the overload above; an Integer flags value picks this one.
    ''' </summary>
    Public Function enableAPMchannel(fwch As Integer, flags As Integer) As Boolean
        Dim fwCode As String
        ' Flags go out as uppercase hex padded to two digits: 5 gives "05", 171 gives "AB". Values
        ' above 255 keep all their digits, since PadLeft never truncates.
        fwCode = "cc " & CStr(fwch) & " " & Hex(flags).PadLeft(2, "0")
        ' change enable status sending cc command
        Dim resp As String = device.doTxRx(configTool.bhPort, fwCode)
        Dim cnt As Byte = 0
        ' Allows up to four attempts. A good reply sets cnt to 10, past the limit, which ends the
        ' loop. The check below returns False right after the fourth failed attempt.
        Do While cnt < 4
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 4 Then Return False
        Loop

        fwCode = "cc "
        Dim i As Integer
        ' Re-reads every cached entry containing "cc " or "gi", whatever channel it belongs to.
        For i = 0 To device.CommandList.Count - 1
            If device.CommandList(i).code.Contains(fwCode) OrElse _
                device.CommandList(i).code.Contains("gi") Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Builds one space-separated line. For example, fwch 2, flags 3, thresholds 0.5, 0.1, 4.2,
    ''' 0.1, repeat 10, persistence 3 and filter 0.83 give "cc 2 03 0.500 0.100 4.200 0.100 10 3
    ''' 0.830".
    ''' </summary>
    Public Function saveChannelConfigAnalog(fwch As Integer, flags As Integer, _
        lowth As Double, lowhyst As Double, highth As Double, highhyst As Double, _
        repeat As Integer, persistence As Integer, filter As Double) As Boolean
        Dim fwCode As String
        fwCode = "cc " & CStr(fwch)
        fwCode = fwCode & " " & Hex(flags).PadLeft(2, "0")
        ' "0.000" rounds to three decimals and uses the current culture's decimal separator.
        fwCode = fwCode & " " & lowth.ToString("0.000")
        fwCode = fwCode & " " & lowhyst.ToString("0.000")
        fwCode = fwCode & " " & highth.ToString("0.000")
        fwCode = fwCode & " " & highhyst.ToString("0.000")
        fwCode = fwCode & " " & CStr(repeat)
        fwCode = fwCode & " " & CStr(persistence)
        ' A filter gain of 0.03025 goes out as "0.030" and 0.01524 as "0.015".
        fwCode = fwCode & " " & filter.ToString("0.000")
        Dim resp As String
        Dim cnt As Byte = 0
        ' Same four-attempt pattern as enableAPMchannel, with cnt = 10 marking success.
        Do While cnt < 4
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 4 Then Return False
        Loop

        fwCode = "cc "
        Dim i As Integer
        For i = 0 To device.CommandList.Count - 1
            If device.CommandList(i).code.Contains(fwCode) OrElse _
                device.CommandList(i).code.Contains("gi") Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Values go to three decimals and units is appended untrimmed. For example, fwch 1 with 5, 0,
    ''' 100, 0 and "bar" gives "ss 1 5.000 0.000 100.000 0.000 bar".
    ''' </summary>
    Public Function saveChannelScaling(fwch As Integer, voltshi As Double, voltslo As Double, userhi As Double, userlo As Double, units As String) As Boolean
        Dim fwCode As String
        fwCode = "ss " & CStr(fwch)
        fwCode = fwCode & " " & voltshi.ToString("0.000")
        fwCode = fwCode & " " & voltslo.ToString("0.000")
        fwCode = fwCode & " " & userhi.ToString("0.000")
        fwCode = fwCode & " " & userlo.ToString("0.000")
        fwCode = fwCode & " " & units
        Dim resp As String
        Dim cnt As Byte = 0
        ' Only two attempts here, against four for the cc methods above.
        Do While cnt < 2
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 2 Then Return False
        Loop

        fwCode = "ss "
        Dim i As Integer
        For i = 0 To device.CommandList.Count - 1
            ' Only ss entries are re-read; cc and gi entries are left as they are.
            If device.CommandList(i).code.Contains(fwCode) Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' For example, fwch 5, flags 1, debounce 20 and repeat 0 give "cc 5 01 20 0". It makes two
    ''' attempts, then re-reads the cc and gi entries.
    ''' </summary>
    Public Function saveChannelConfigDigital(fwch As Integer, flags As Integer, _
        debounce As Integer, repeat As Integer) As Boolean
        Dim fwCode As String
        fwCode = "cc " & CStr(fwch)
        fwCode = fwCode & " " & Hex(flags).PadLeft(2, "0")
        fwCode = fwCode & " " & CStr(debounce)
        fwCode = fwCode & " " & CStr(repeat)
        Dim resp As String
        Dim cnt As Byte = 0
        Do While cnt < 2
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 2 Then Return False
        Loop

        fwCode = "cc "
        Dim i As Integer
        For i = 0 To device.CommandList.Count - 1
            If device.CommandList(i).code.Contains(fwCode) OrElse _
               device.CommandList(i).code.Contains("gi") Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function

    Public Function saveChannelConfigAccumulator(fwch As Integer, count As Integer, _
        alarmAt As Integer, ResetAt As Integer, RepeatDelay As Integer, accFlags As Integer) As Boolean
        Dim fwCode As String
        fwCode = "ac"
        ' Only unit codes 23, 24 and 46 get the channel number. Other units receive "ac", the hex
        ' flags, count, alarm, reset and delay.
        If device.BHUnitCode = 23 Or device.BHUnitCode = 24 Or device.BHUnitCode = 46 Then
            fwCode = fwCode & " " & CStr(fwch)
        End If
        fwCode = fwCode & " " & Hex(accFlags).PadLeft(2, "0")
        fwCode = fwCode & " " & CStr(count)
        fwCode = fwCode & " " & CStr(alarmAt)
        fwCode = fwCode & " " & CStr(ResetAt)
        fwCode = fwCode & " " & CStr(RepeatDelay)
        Dim resp As String
        Dim cnt As Byte = 0
        Do While cnt < 2
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 2 Then Return False
        Loop

        fwCode = "ac "
        Dim i As Integer
        For i = 0 To device.CommandList.Count - 1
            ' The match needs "ac " with its space, so a bare "ac" entry is not re-read while "ac
            ' 3" is; gi entries are re-read too.
            If device.CommandList(i).code.Contains(fwCode) OrElse _
                device.CommandList(i).code.Contains("gi") Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same command layout as saveChannelConfigAccumulator, except that fwch is a Byte (0 to 255).
    ''' </summary>
    Public Function saveAcc1Config(fwch As Byte, flags As Integer, _
    value As Integer, alarm As Integer, reset As Integer, repeat As Integer) As Boolean
        Dim fwCode As String
        fwCode = "ac"
        If device.BHUnitCode = 23 Or device.BHUnitCode = 24 Or device.BHUnitCode = 46 Then
            fwCode = fwCode & " " & CStr(fwch)
        End If
        fwCode = fwCode & " " & Hex(flags).PadLeft(2, "0")
        fwCode = fwCode & " " & CStr(value)
        fwCode = fwCode & " " & CStr(alarm)
        fwCode = fwCode & " " & CStr(reset)
        fwCode = fwCode & " " & CStr(repeat)
        Dim resp As String
        Dim cnt As Byte = 0
        Do While cnt < 2
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 2 Then Return False
        Loop

        fwCode = "ac"
        Dim i As Integer
        For i = 0 To device.CommandList.Count - 1
            ' The match has no space here, so bare and numbered ac entries are both re-read, but
            ' gi entries are not.
            If device.CommandList(i).code.Contains(fwCode) Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function
    Public Function saveAcc2Config(acc As Integer) As Boolean
        Dim fwCode As String
        ' For example, acc 100 gives "a2 100". It makes two attempts, then re-reads the entries
        ' containing "a2".
        fwCode = "a2 " & CStr(acc)
        Dim resp As String
        Dim cnt As Byte = 0
        Do While cnt < 2
            resp = device.doTxRx(configTool.bhPort, fwCode)
            Select Case resp
                Case Nothing, ""
                    cnt = cnt + 1
                Case Else
                    If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                        cnt = 10
                    Else
                        cnt = cnt + 1
                    End If
            End Select
            If cnt = 2 Then Return False
        Loop

        fwCode = "a2"
        Dim i As Integer
        For i = 0 To device.CommandList.Count - 1
            If device.CommandList(i).code.Contains(fwCode) Then
                device.GetData(configTool.bhPort, device.CommandList(i), Nothing, 4)
            End If
        Next
        Return True
    End Function
    Public Function saveSettingsFileOnUnit() As Boolean
        ' Only unit codes 23 and 46 are sent "sc". Every other unit, 24 included, gets True with
        ' no exchange.
        If (device.BHUnitCode = 23) Or (device.BHUnitCode = 46) Then
            Dim fwCode As String
            fwCode = "sc"
            Dim resp As String
            Dim cnt As Byte = 0
            Do While cnt < 2
                resp = device.doTxRx(configTool.bhPort, fwCode)
                Select Case resp
                    Case Nothing, ""
                        cnt = cnt + 1
                    Case Else
                        If (resp.IndexOf("OK") >= 0) AndAlso (resp.ToUpper.IndexOf("ERR") < 0) Then
                            cnt = 10
                        Else
                            cnt = cnt + 1
                        End If
                End Select
                If cnt = 2 Then Return False
            Loop
        End If
        Return True
    End Function

#End Region
End Class
