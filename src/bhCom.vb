' Drives a device over a serial port: Output writes one command a character at a time, ends it
' with a CR, and then waits, resending up to three times, until OnComm sees a reply line. OnComm
' is fired by the port's DataReceived event or by tmrPort. It cuts incoming text into
' CR-terminated lines, turns CONFIG, NORMAL and ERR lines into changes of the Awake state, and
' puts every other line into a 100-slot ring that Response drains. The two sides share
' vGotResponse, vTimeOut and vAwake, and queueLock guards the ring and its counters. Both
' constructors reset all of that state. Option Compare Text makes =, Select Case, InStr and
' Replace in this class ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class bhCom
    Inherits Component
    Implements INotifyPropertyChanged

#Region "USBxpress library"

    ''' <summary>
    ''' Values for the dwFlags argument of SI_GetProductString, choosing which device string it
    ''' returns.
    ''' </summary>
    Public Const SI_RETURN_SERIAL_NUMBER = 0
    Public Const SI_RETURN_DESCRIPTION = 1


    '/* Return codes from all Silicon Laboratories Interface Library functions */
    Public Const SI_SUCCESS = 0
    Public Const SI_DEVICE_NOT_FOUND = 255
    Public Const SI_INVALID_HANDLE = 1
    Public Const SI_READ_ERROR = 2
    Public Const SI_RX_QUEUE_NOT_READY = 3
    Public Const SI_WRITE_ERROR = 4
    Public Const SI_RESET_ERROR = 5
    Public Const SI_INVALID_BUFFER = 6
    Public Const SI_INVALID_REQUEST_LENGTH = 7
    Public Const SI_DEVICE_IO_FAILED = 8


    '/* Return codes from SI_CheckRXQueue function */
    Public Const SI_QUEUE_NO_OVERRUN = 0
    Public Const SI_QUEUE_OVERRUN = 1
    Public Const SI_QUEUE_READY = 2

    ''' <summary>
    ''' ConvertToVBString also stops copying after this many characters.
    ''' </summary>
    Public Const SI_MAX_DEVICE_STRLEN = 256
    Public Const SI_MAX_READ_SIZE = 64
    Public Const SI_MAX_WRITE_SIZE = 64

    Public Const INVALID_HANDLE_VALUE = 1
    Public Const MAX_PACKET_SIZE = 64
    Public Const MAX_WRITE_PKTS = 8

    Public Const FT_READ_MSG = 0
    Public Const FT_WRITE_MSG = 1
    Public Const FT_READ_ACK = 2
    Public Const FT_MSG_SIZE = 3

    Public hUSBDevice As UInt32
    Public Status As Integer
    Public TempString As String

    ''' <summary>
    ''' vResponses with Head (next write) and Tail (next read) is a 100-slot ring that is empty when
    ''' Head equals Tail, and vNumResponses counts the unread lines; OnComm, Response and flushQueue
    ''' change them under queueLock.
    ''' </summary>
    Private vResponses(99) As String
    Private vNumResponses As Integer
    Private Head As Integer
    Private Tail As Integer
    ''' <summary>
    ''' Holds received text that has not yet reached a CR, so a line split across several
    ''' DataReceived events is joined before it is queued.
    ''' </summary>
    Private TheInputBuffer As String
    Private vAwake As Boolean
    ''' <summary>
    ''' Cleared by Output before sending and set by OnComm when a reply line is queued; Output's
    ''' wait loop polls it.
    ''' </summary>
    Private vGotResponse As Boolean
    Private vTimeOut As Boolean
    Private vSending As Boolean
    ''' <summary>
    ''' rxCursor is the next slot of strResponseQueue that OnComm writes; it wraps at 100 but is
    ''' kept separately from Head.
    ''' </summary>
    Private rxCursor As Integer = 0
    Private pxCursor As Integer = 0
    Private ReadOnly queueLock As New Object

    ''' <summary>
    ''' The setter of serialCommsType compares against these same strings.
    ''' </summary>
    Private serialTypes() = New Object() {"orbserial", "usb", "serial"}
    Private bIsSerial As Boolean
    Private bIsUSBxpress As Boolean
    Private bIsOrbSerial As Boolean


    Public sCommand As String
    Public sResponse As String
    Public is_in_use As Boolean = False

    <DllImport("SiUSBXp.dll", _
     ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_GetNumDevices(ByRef lpwdNumDevices As Integer) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_GetProductString(ByVal dwDeviceNum As Integer, ByRef lpvDeviceString As Byte, ByVal dwFlags As Integer) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_Open(ByVal dwDevice As UInt32, ByRef cyHandle As UInt32) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_Close(ByVal cyHandle As UInt32) As Integer
    End Function

    ''' <summary>
    ''' lpBuffer is ByRef Byte, so a caller passes the first element of a Byte array and the native
    ''' side reads or fills the buffer from there.
    ''' </summary>
    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_Read(ByVal cyHandle As UInt32, ByRef lpBuffer As Byte, ByVal dwBytesToRead As Integer, ByRef lpdwBytesReturned As Integer, ByVal lpOverlapped As Integer) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_Write(ByVal cyHandle As UInt32, ByRef lpBuffer As Byte, ByVal dwBytesToWrite As Integer, ByRef lpdwBytesWritten As Integer, ByVal lpOverlapped As Integer) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_SetTimeouts(ByVal dwReadTimeout As Integer, ByVal dwWriteTimeout As Integer) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_GetTimeouts(ByRef lpdwReadTimeout As Integer, ByRef lpdwWriteTimeout As Integer) As Integer
    End Function

    <DllImport("SiUSBXp.dll", _
    ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SI_CheckRXQueue(ByVal cyHandle As UInt32, ByRef lpdwNumBytesInQueue As UInt32, ByRef lpdwQueueStatus As UInt32) As Integer
    End Function


#End Region

    ''' <summary>
    ''' Reply waits in seconds, returned by getCmdDelay; Output multiplies them by 1000 for its
    ''' millisecond timer.
    ''' </summary>
    Const DefaultCmdDelay As Decimal = 2
    Const RadioCmdDelay As Decimal = 45
    Const ModbusCmdDelay As Decimal = 10
    Const gvDelay As Decimal = 1

    ''' <summary>
    ''' Raised by OnComm with the unread count after each queued line.
    ''' </summary>
    Public Event ResponseReceived(ByVal NumResponses As Integer)
    Public Event stateChanged(ByVal Awake As Boolean)
    Public Event timeOut(ByVal S As String, ByVal command As String)
    ''' <summary>
    ''' Output raises this with True and the caller's text before sending, and with False and an
    ''' empty string when it finishes, whether by reply, timeout, abort or write failure.
    ''' </summary>
    Public Event dataSending(ByVal tx As Boolean, ByVal str As String)

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Raised with "Awake" by OnComm whenever a status line sets vAwake, so bindings to Awake
    ''' refresh.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Shared by both constructors: sets 8 data bits, no parity, one stop bit and no handshake at
    ''' the given baud, then returns every flag, cursor and buffer to its idle state, so a new
    ''' instance starts asleep, not sending and with an empty queue.
    ''' </summary>
    Private Sub init_helper(ByVal baud As Integer)
        With serPort
            .BaudRate = baud
            .Parity = IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = IO.Ports.StopBits.One
            .DtrEnable = True
            .Handshake = IO.Ports.Handshake.None
            ' ReceivedBytesThreshold stays at its default of 1 (Mono cannot set it): DataReceived
            ' can fire as soon as one byte is waiting, so OnComm must cope with partial lines.
            .ReadBufferSize = 1024
            .WriteBufferSize = 512
            .RtsEnable = False
        End With

        Dim resp As String
        For Each resp In strResponseQueue
            resp = Nothing
        Next
        ' Empties the ring and the partial-line buffer before the cursors are reset.
        flushQueue()
        rxCursor = 0
        pxCursor = 0


        saved.SerialLogFileName = ""
        For Each resp In vResponses
            resp = ""
        Next
        vNumResponses = 0
        Head = 0
        Tail = 0
        TheInputBuffer = ""
        vAwake = False
        vGotResponse = False
        vTimeOut = False
        vSending = False
        bIsSerial = False
        bIsUSBxpress = False
        bIsOrbSerial = False
        sCommand = ""
        sResponse = ""
        Me.is_in_use = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' This call is required by the Component Designer.
        InitializeComponent()

        init_helper(9600)

    End Sub

    Public Sub New(ByVal baud As Integer)
        ' This call is required by the Component Designer.
        InitializeComponent()

        init_helper(baud)

    End Sub


    ''' <summary>
    ''' Copies characters up to the first NUL, the end of the string or SI_MAX_DEVICE_STRLEN
    ''' characters, whichever comes first; "ABC" followed by NULs gives "ABC", and an empty input
    ''' gives an empty result.
    ''' </summary>
    Public Function ConvertToVBString(ByVal Str As String) As String
        'Removes any will-be-null trailing characters
        Dim outstr As String
        Dim i As Integer

        outstr = ""
        i = 0
        Do While i < SI_MAX_DEVICE_STRLEN AndAlso i < Str.Length AndAlso Str.Chars(i) <> Chr(0)
            outstr = outstr + Str.Chars(i)
            i = i + 1
        Loop
        ConvertToVBString = outstr
    End Function

    ''' <summary>
    ''' Setting True clears the USB flag, but setting False leaves the other flags untouched, so
    ''' both can end up False; isOrbserial is set independently of both.
    ''' </summary>
    Public Property isSerial As Boolean
        Get
            Return (bIsSerial)
        End Get
        Set(ByVal value As Boolean)
            bIsSerial = value
            If (bIsSerial) Then
                bIsUSBxpress = False
            End If
        End Set
    End Property


    Public Property isUSB As Boolean
        Get
            Return (bIsUSBxpress)
        End Get
        Set(ByVal value As Boolean)
            bIsUSBxpress = value
            If (bIsUSBxpress) Then
                bIsSerial = False
            End If
        End Set
    End Property

    Public Property isOrbserial As Boolean
        Get
            Return (bIsOrbSerial)
        End Get
        Set(ByVal value As Boolean)
            bIsOrbSerial = value
        End Set
    End Property

    ''' <summary>
    ''' Reads with orbserial taking priority over usb, and any other state reports "serial". The
    ''' setter clears all three flags and then sets exactly one; String.Equals is case-sensitive
    ''' despite Option Compare Text, so "USB" selects serial.
    ''' </summary>
    Public Property serialCommsType As Object
        Get
            If (bIsOrbSerial) Then Return ("orbserial") Else If (bIsUSBxpress) Then Return ("usb") Else Return ("serial")
        End Get
        Set(ByVal value As Object)
            bIsOrbSerial = False
            bIsUSBxpress = False
            bIsSerial = False
            If (value.ToString.Equals("orbserial")) Then
                bIsOrbSerial = True
            ElseIf (value.ToString.Equals("usb")) Then
                bIsUSBxpress = True
            Else
                bIsSerial = True
            End If

        End Set

    End Property

    ''' <summary>
    ''' OnComm also sets this from status lines, and Output sends a break first whenever it is
    ''' False.
    ''' </summary>
    Public Property Awake() As Boolean
        Get
            Return vAwake
        End Get
        Set(ByVal outvalue As Boolean)
            vAwake = outvalue
        End Set
    End Property

    Public ReadOnly Property IsTimeout() As Boolean
        Get
            IsTimeout = vTimeOut
        End Get

    End Property

    ''' <summary>
    ''' Dequeues the oldest line under queueLock, advancing Tail and lowering the count, so each
    ''' read consumes one response; with nothing waiting it returns an empty string.
    ''' </summary>
    Public ReadOnly Property Response() As String
        Get
            Dim S As String

            SyncLock queueLock
                If Tail <> Head Then
                    S = vResponses(Tail)
                    Tail = (Tail + 1) Mod 100
                    vNumResponses = vNumResponses - 1
                Else
                    S = ""
                End If
            End SyncLock

            Response = S
        End Get
    End Property

    Public ReadOnly Property NumResponses() As Integer
        Get
            NumResponses = vNumResponses
        End Get
    End Property

    ''' <summary>
    ''' Reflects only the latest Output call, which clears it before sending.
    ''' </summary>
    Public ReadOnly Property HaveResponse() As Boolean
        Get
            HaveResponse = vGotResponse
        End Get
    End Property

    Public WriteOnly Property Output() As String
        Set(ByVal outstr As String)
            Dim cmdDelay As Single
            Dim j As Long

            ' For a String, = Nothing is also True for "", so empty text returns here without
            ' raising any event.
            If outstr = Nothing Then Exit Property

            RaiseEvent dataSending(True, outstr)
            vSending = True

            vTimeOut = False

            ' Any CR or LF inside the text is dropped and a single CR appended, so the device sees
            ' one line: "GV" becomes "GV" & vbCr, and vbCrLf alone becomes just vbCr.
            outstr = Replace(outstr, vbCr, Nothing)
            outstr = Replace(outstr, vbLf, Nothing)
            outstr = outstr & vbCr

            ' The break is held for 500 ms by busy-waiting; Awake changes only when OnComm sees a
            ' CONFIG, NORMAL or ERR line.
            If Not vAwake And serPort.IsOpen Then
                'bring device out of config mode
                serPort.BreakState = True
                'dont muck about here.
                Dim breakTimer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                While breakTimer.ElapsedMilliseconds < 500
                End While
                serPort.BreakState = False

            End If

            ' Measured on the CR-terminated text, so a one-letter command "a" becomes "a" & vbCr
            ' and takes the default of 2 seconds.
            cmdDelay = getCmdDelay(outstr)
            ' wait for response
            Dim count As Long
            ' Up to three send-and-wait rounds: an "mr" command waits 10 s per round, so up to 30
            ' s in all, while "gv" gives up after about 3 s.
            count = 3
            vGotResponse = False
            sCommand = ""
            sResponse = ""
            While (vGotResponse = False) And (count > 0)
                For j = 1 To Len(outstr)
                    ' A failed write returns at once, after flagging a timeout and raising timeOut
                    ' and the closing dataSending(False, "") for this send.
                    Try
                        ' Send the next character of the output string
                        serPort.Write(Mid(outstr, j, 1))
                    Catch ex As Exception
                        ' sometimes exceptions are raised when deleting(clear) the serial(USB-COM) between reconnects 
                        vTimeOut = True
                        RaiseEvent timeOut(outstr, outstr)
                        RaiseEvent dataSending(False, "")
                        vSending = False
                        Return
                    End Try

                    ' Delay for one characters worth of time at the current baud rate
                    Dim charTimer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                    ' 1000 / BaudRate milliseconds, about 0.104 ms at 9600 baud, busy-waited after
                    ' every character.
                    While charTimer.Elapsed.TotalMilliseconds < 1000 / serPort.BaudRate
                    End While

                Next
                sCommand = outstr

                Dim waitTimer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                ' cmdDelay is in seconds, e.g. ModbusCmdDelay 10 gives 10000 ms per attempt.
                ' DoEvents keeps the UI running during the wait; globals.bAbort ends this
                ' wait and the resend loop.
                While (waitTimer.ElapsedMilliseconds < cmdDelay * 1000) And (vGotResponse = False) And (globals.bAbort = False)
                    System.Windows.Forms.Application.DoEvents()
                End While

                count = count - 1
                If globals.bAbort Then Exit While

            End While

            ' Reached after three silent rounds, or after an abort with no reply; the closing
            ' dataSending follows in either case.
            If vGotResponse = False Then
                ' timed out
                vTimeOut = True
                RaiseEvent timeOut(outstr, outstr)
            End If
            RaiseEvent dataSending(False, "")
            vSending = False
        End Set
    End Property

    ''' <summary>
    ''' Open or close errors are shown in a message box and not rethrown, so callers see the outcome
    ''' only by reading portOpen.
    ''' </summary>
    Public Property portOpen() As Boolean
        Get
            Return serPort.IsOpen
        End Get
        Set(ByVal Value As Boolean)
            Try
                If (Value) Then
                    serPort.Open()
                    serPort.BreakState = False
                Else
                    serPort.Close()
                End If
            Catch exp As Exception
                MsgBox(exp.Message)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The port is closed before renaming because SerialPort refuses a new PortName while open, and
    ''' "0" is ignored. A successful change always leaves the port open on the new name, even if it
    ''' was closed before; on failure the old name and its open or closed state are put back.
    ''' </summary>
    Public Property CommPort() As String
        Get
            CommPort = serPort.PortName
        End Get
        Set(ByVal Value As String)
            Dim oldCOM As String
            Dim oldIsOpen As Boolean

            oldCOM = serPort.PortName
            oldIsOpen = serPort.IsOpen

            If Value = "0" Then Exit Property

            Try
                If serPort.IsOpen Then
                    serPort.Close()
                End If

                serPort.PortName = Value
                serPort.Open()
            Catch ex As Exception
                serPort.PortName = oldCOM
                If (serPort.IsOpen <> oldIsOpen) Then
                    If (oldIsOpen) Then
                        serPort.Open()
                    Else
                        serPort.Close()
                    End If
                End If
            End Try
        End Set
    End Property

    Public Property baudRate() As Integer
        Get
            Return serPort.BaudRate
        End Get
        Set(ByVal Value As Integer)
            serPort.BaudRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Drops unread lines and any partial line; strResponseQueue and rxCursor are left as they are.
    ''' </summary>
    Public Sub flushQueue()
        SyncLock queueLock
            vNumResponses = 0
            Head = 0
            Tail = 0
            TheInputBuffer = ""
        End SyncLock
    End Sub

    ''' <summary>
    ''' Chooses the reply wait in seconds from the first two characters, e.g. "PR..." gives 45 and
    ''' "mg..." gives 10. Text shorter than two characters becomes "xx", which takes the default.
    ''' </summary>
    Private Function getCmdDelay(ByRef cmd As String) As Single
        Dim firstTwo As String
        If Len(cmd) >= 2 Then
            firstTwo = cmd.ToLower().Substring(0, 2)
        Else
            firstTwo = "xx"
        End If
        Select Case firstTwo
            Case "rp", "ge", "gw", "gm", "rh", "rn", "gs", "gr", "sc", "sm", "ri", "ro", "rd", "pr", "??"

                getCmdDelay = RadioCmdDelay

                'Modbus commands tend to take up to between 5 and 10
            Case "mr", "mg", "mp"

                getCmdDelay = ModbusCmdDelay

            Case "gv", "--", "sc"

                getCmdDelay = gvDelay

            Case "sa", "ac", "ga", "gi"

                getCmdDelay = 10

            Case "cs", "vm", "bi", "si", "st", "ct"

                getCmdDelay = 2

            Case "rt"

                getCmdDelay = 4

            Case "pc"

                getCmdDelay = 12

            Case "cc"

                getCmdDelay = 7

            Case Else  'Everything else.

                getCmdDelay = 2

        End Select
    End Function

    ''' <summary>
    ''' Returns 10000 for "mg", 500 for "mp" and 250 for anything else, matching the first two
    ''' characters the same way as getCmdDelay.
    ''' </summary>
    Public Function getReceiveWait(ByRef cmd As String) As Single
        Dim first_two As String
        first_two = cmd.ToLower().Substring(0, 2)

        Select Case first_two
            Case "mg" ' given several registers, each one takes longer to dump.
                Return 10000
            Case "mp"
                Return 500
        End Select

        Return 250
    End Function

    ''' <summary>
    ''' Runs on the port's event thread or from tmrPort_Tick; e is never read, so tmrPort_Tick can
    ''' pass Nothing.
    ''' </summary>
    Private Sub OnComm(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serPort.DataReceived
        Dim msg As String
        Dim i As Integer

        'this gets all bytes sitting in the serial port and returns as a string to the
        'TheInputBuffer string variable.  Any text left in the input
        'after extracting commands is retained in the TheInputBuffer string
        msg = serPort.ReadExisting()

        ' LF is discarded so that CR alone ends a line, which lets CR and CRLF replies split the
        ' same way.
        msg = Replace(msg, vbLf, "")

        TheInputBuffer = TheInputBuffer & msg
        'Still looking for cr to mark end of response row.

        i = InStr(TheInputBuffer, vbCr)
        ' InStr gives the 1-based CR position, so Substring(0, i - 1) takes the text before the
        ' CR, and Mid(..., i + 1) then drops that text together with the CR. With "OK" & vbCr &
        ' "AB" buffered, "OK" is handled and "AB" waits for more data.
        Dim newresp As String
        While i > 0
            'get everything up 'til the first CR.  Leave the CR in the buffer

            newresp = TheInputBuffer.Substring(0, i - 1)

            Dim tmpstr As String
            'clean up double whites
            Do
                ' Halves runs of spaces until nothing changes: four spaces become two, then one.
                tmpstr = newresp
                newresp = Replace(tmpstr, "  ", " ")
            Loop Until newresp = tmpstr
            'cut this line out of the buff string.
            TheInputBuffer = Mid(TheInputBuffer, i + 1)

            ' Status lines are tested in the order CONFIG, NORMAL, then ERR (only while asleep);
            ' they change Awake and are not queued, so they never end Output's wait. Any other
            ' line, empty ones included, goes into the ring.
            If newresp IsNot Nothing Then
                If (newresp.ToUpper().Contains("CONFIG")) Then
                    vAwake = True
                    NotifyPropertyChanged("Awake")
                    RaiseEvent stateChanged(vAwake)
                ElseIf (newresp.ToUpper().Contains("NORMAL")) Then
                    vAwake = False
                    NotifyPropertyChanged("Awake")
                    RaiseEvent stateChanged(vAwake)
                ElseIf (newresp.ToUpper().Contains("ERR") And Not vAwake) Then
                    vAwake = True
                    NotifyPropertyChanged("Awake")
                    RaiseEvent stateChanged(vAwake)
                Else
                    ' strResponseQueue and the ring are written together under queueLock, each
                    ' index wrapping at 100.
                    SyncLock queueLock
                        strResponseQueue(rxCursor) = newresp
                        vNumResponses = vNumResponses + 1
                        vResponses(Head) = newresp
                        rxCursor = ((rxCursor + 1) Mod 100)
                        Head = (Head + 1) Mod 100
                    End SyncLock
                    RaiseEvent ResponseReceived(vNumResponses)
                    ' Set after the lock is released and the event raised; Output's wait loop sees
                    ' it on its next poll.
                    vGotResponse = True
                    vTimeOut = False
                End If
            End If
            i = InStr(TheInputBuffer, vbCr)
        End While


    End Sub

    ''' <summary>
    ''' Hands waiting bytes to OnComm where the port raises no DataReceived (Mono).
    ''' </summary>
    Private Sub tmrPort_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPort.Tick
        ' IsOpen is tested first because BytesToRead throws on a closed port; exceptions other
        ' than IOException still propagate.
        Try
            If serPort.IsOpen AndAlso serPort.BytesToRead > 0 Then OnComm(serPort, Nothing)
        Catch ex As System.IO.IOException
            ' the device has gone away: there is nothing to hand on
        End Try
    End Sub

    ''' <summary>
    ''' With an empty body, handling its own ResponseReceived has no effect inside this class.
    ''' </summary>
    Private Sub bhCom_ResponseReceived(ByVal NumResponses As Integer) Handles Me.ResponseReceived

    End Sub
End Class
