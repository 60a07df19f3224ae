' A unit that speaks the binary ORB protocol (the ICP+): frames of header, type, little-endian
' length, sequence, payload and two Fletcher check bytes. It answers each request with one frame:
' a parameter get with a CONFIGRESPONSE from the parameters it holds, a set with an ACK (storing
' the value), the status request with a STATUS frame. It stays silent to anything that is not a
' frame (the ASCII probe) and to the program's link ACK.
Imports System.Collections.Generic
Imports System.Linq

Public Class OrbUnit
    Private Const TypeAck As Byte = 1, TypeComms As Byte = 3, TypeStatus As Byte = 5
    Private Const TypeConfigResponse As Byte = 34
    Private Const CharType As Byte = 1, Int16Type As Byte = 2, LongType As Byte = 3, SingleType As Byte = 4, StringType As Byte = 5
    Private Const StatusRequest As Byte = 16

    ''' <summary>(opcode, offset) → (data type, value), as the unit holds them.</summary>
    Private ReadOnly values As New Dictionary(Of Integer, KeyValuePair(Of Byte, Object))
    Private ReadOnly pending As New List(Of Byte)

    Public Sub New()
        Seed()
    End Sub

    Private Sub Hold(op As Integer, offsets As IEnumerable(Of Integer), type As Byte, value As Object)
        For Each off In offsets
            values(op * 256 + off) = New KeyValuePair(Of Byte, Object)(type, value)
        Next
    End Sub

    Private Sub Hold(op As Integer, off As Integer, type As Byte, value As Object)
        Hold(op, {off}, type, value)
    End Sub

    ''' <summary>An ICP+ as it leaves the factory (and after "return to defaults").</summary>
    Private Sub Seed()
        values.Clear()
        Hold(200, 0, StringType, "3.40")
        Hold(200, 1, LongType, &H3C0EL)
        Hold(200, 2, LongType, 0L)
        Hold(200, 3, CharType, 1)
        Hold(200, {4, 5}, CharType, 0)
        Hold(200, {6, 8, 10, 12}, Int16Type, 100)
        Hold(200, {7, 9, 11, 13}, Int16Type, 900)
        Hold(200, 14, LongType, 30L)
        Hold(200, 15, Int16Type, 3)
        Hold(200, 16, Int16Type, 60)
        Hold(200, 17, Int16Type, 20)
        Hold(200, 18, Int16Type, 60)
        Hold(200, 19, CharType, 22)
        Hold(200, 20, CharType, 6)
        Hold(200, 21, LongType, 0L)
        Hold(200, {22, 23, 24, 25}, CharType, 0)
        Hold(200, {26, 27, 28, 29}, Int16Type, 0)
        Hold(200, 30, CharType, 5)
        Hold(200, {31, 32, 33, 34, 35, 36, 38, 39, 40, 41, 42, 43}, CharType, 0)
        Hold(200, 37, Int16Type, 512)
        Hold(200, {44, 45, 46, 47, 48, 49, 50, 51}, Int16Type, 512)
        Hold(200, {85, 86, 87}, Int16Type, 0)
        Hold(200, 88, CharType, 1)
        Hold(200, {89, 90, 91}, CharType, 0)
        Hold(200, Enumerable.Range(92, 8), LongType, 0L)
        Hold(200, 100, CharType, 1)
        Hold(200, {101, 102, 103, 104}, CharType, 0)
        Hold(200, {105, 106, 107}, Int16Type, 500)
        Hold(200, {108, 109, 110}, CharType, 0)
        Hold(200, 189, LongType, 0L)
        Hold(200, {190, 191, 192, 193}, CharType, 2)
        Hold(200, 194, StringType, "B")
        Hold(200, 195, StringType, "0123456789")
        Hold(200, 196, StringType, "12345")
        Hold(200, 197, CharType, 1)
        Hold(200, {198, 199}, LongType, 0L)
        Hold(200, 200, CharType, 0)
        Hold(101, 0, SingleType, 12.6F)
        Hold(101, 110, CharType, 1)
        Hold(101, {2, 3}, SingleType, 25.0F)
        Hold(101, {4, 6}, CharType, 0)
        Hold(101, 5, SingleType, 3.3F)
        Hold(101, {7, 8, 9, 10}, Int16Type, 512)
        Hold(101, 109, Int16Type, 700)
        Hold(0, 1, CharType, 1)
        Hold(0, 49, StringType, "ORBC1234567")
        Hold(0, 15, CharType, 3)
        Hold(15, 0, StringType, "3.43")
        Hold(15, 1, StringType, "SC-1")
        Hold(100, 0, StringType, "1.05")
        Hold(10, 12, SingleType, 12.5F)
    End Sub

    ''' <summary>
    ''' Takes received bytes and returns the reply frames (each to be written on its own), with a
    ''' line for the log about each request.
    ''' </summary>
    Public Function Receive(bytes As IEnumerable(Of Byte), log As Action(Of String)) As List(Of Byte())
        Dim replies As New List(Of Byte())
        pending.AddRange(bytes)
        Do
            ' anything before a request header is not a frame (the ASCII probe "--")
            While pending.Count > 0 AndAlso (pending(0) < &H85 OrElse pending(0) > &H87)
                pending.RemoveAt(0)
            End While
            If pending.Count < 4 Then Exit Do
            Dim length = pending(2) + pending(3) * 256
            If length < 7 Then
                pending.RemoveAt(0)
                Continue Do
            End If
            If pending.Count < length Then Exit Do
            Dim frame = pending.GetRange(0, length).ToArray()
            pending.RemoveRange(0, length)
            Dim reply = Answer(frame, log)
            If reply IsNot Nothing Then replies.Add(reply)
        Loop
        Return replies
    End Function

    Private Function Answer(frame As Byte(), log As Action(Of String)) As Byte()
        Dim type = frame(1), seq = frame(4)
        Dim header As Byte = CByte(frame(0) And &H7F)
        If Not CheckOk(frame) Then
            log("> frame with a bad check: " & BitConverter.ToString(frame))
            Return Nothing
        End If
        Select Case type
            Case TypeAck
                Return Nothing
            Case &H21, &H41
                Dim op = frame(5), off = frame(6)
                Dim held As KeyValuePair(Of Byte, Object) = Nothing
                If Not values.TryGetValue(op * 256 + off, held) Then
                    log(String.Format("> get {0}/{1} {2}" & vbLf & "< not supported", op, off, BitConverter.ToString(frame)))
                    Return Build(header, TypeConfigResponse, seq, {op, off, 0, 1})
                End If
                log(String.Format("> get {0}/{1}" & vbLf & "< {2}", op, off, held.Value))
                Dim payload As New List(Of Byte) From {op, off, held.Key, 0}
                payload.AddRange(Encode(held.Key, held.Value))
                Return Build(header, TypeConfigResponse, seq, payload.ToArray())
            Case &H20, &H40
                Dim op = frame(5), off = frame(6)
                Dim data = frame.Skip(7).Take(frame.Length - 9).ToArray()
                Dim number As Long = 0
                For i = Math.Min(data.Length, 8) - 1 To 0 Step -1
                    number = (number << 8) Or data(i)
                Next
                log(String.Format("> set {0}/{1} = {2}" & vbLf & "< ACK", op, off, number))
                [Set](op, off, number)
                Return Build(header, TypeAck, 0, {})
            Case TypeComms
                If frame(5) <> StatusRequest Then Return Build(header, TypeAck, 0, {})
                log("> status request" & vbLf & "< STATUS")
                Return Build(header, TypeStatus, seq, Status())
            Case Else
                log(String.Format("> frame type {0}" & vbLf & "< ACK", type))
                Return Build(header, TypeAck, 0, {})
        End Select
    End Function

    ''' <summary>A write: stored in the type the unit holds; opcode 200's commands act on the state.</summary>
    Private Sub [Set](op As Integer, off As Integer, number As Long)
        If op = 200 AndAlso off = 200 AndAlso number = 153 Then
            Seed()
            Return
        End If
        If op = 200 AndAlso off >= 110 AndAlso off <= 141 AndAlso off Mod 10 <= 1 Then
            ' stop (x0) or start (x1) of interruption program n at 100 + 10n
            Dim n = (off - 100) \ 10
            If off Mod 10 = 1 Then
                Hold(200, 5, CharType, 2)
                Hold(200, 4, CharType, n)
            Else
                Hold(200, 5, CharType, 0)
            End If
            Return
        End If
        If op = 200 AndAlso off >= 110 AndAlso off <= 157 Then Return
        Dim held As KeyValuePair(Of Byte, Object) = Nothing
        If Not values.TryGetValue(op * 256 + off, held) Then Return
        Select Case held.Key
            Case CharType : Hold(op, off, CharType, CInt(number And &HFF))
            Case Int16Type : Hold(op, off, Int16Type, CInt(number And &HFFFF))
            Case LongType : Hold(op, off, LongType, number And &HFFFFFFFFL)
            Case SingleType : Hold(op, off, SingleType, CSng(number))
        End Select
    End Sub

    Private Shared Function Encode(type As Byte, value As Object) As Byte()
        Select Case type
            Case CharType : Return {CByte(value)}
            Case Int16Type : Return BitConverter.GetBytes(CUShort(value))
            Case LongType : Return BitConverter.GetBytes(CUInt(value))
            Case SingleType : Return BitConverter.GetBytes(CSng(value))
            Case Else : Return Text.Encoding.ASCII.GetBytes(CStr(value))
        End Select
    End Function

    ''' <summary>STATUS: state, diagnostics, MHA reference, satellites in view (0/15), no gateways, queues, GPS week and seconds, satellite counts.</summary>
    Private Function Status() As Byte()
        Dim since = DateTime.UtcNow - New DateTime(1980, 1, 6)
        Dim week = CInt(Math.Floor(since.TotalDays / 7))
        Dim seconds = CInt(since.TotalSeconds - week * 7 * 86400L)
        Return {0, 0, 0, CByte(values(15).Value), 0, 0, 0,
                CByte(week And &HFF), CByte(week >> 8), CByte(seconds And &HFF), CByte((seconds >> 8) And &HFF), CByte(seconds >> 16),
                30, 27, 0}
    End Function

    ''' <summary>A frame with its length and check bytes.</summary>
    Private Shared Function Build(header As Byte, type As Byte, seq As Byte, payload As Byte()) As Byte()
        Dim frame As New List(Of Byte) From {header, type, 0, 0, seq}
        frame.AddRange(payload)
        frame.AddRange({0, 0})
        frame(2) = CByte(frame.Count And &HFF)
        frame(3) = CByte(frame.Count >> 8)
        Dim a = 0, b = 0
        For Each x In frame
            a += x : b += a
        Next
        frame(frame.Count - 2) = CByte((a - b) And &HFF)
        frame(frame.Count - 1) = CByte((b - 2 * a) And &HFF)
        Return frame.ToArray()
    End Function

    Private Shared Function CheckOk(frame As Byte()) As Boolean
        Dim c = 0, d = 0
        For Each x In frame
            c += x : d += c
        Next
        Return ((c + d) And &HFF) = 0
    End Function
End Class
