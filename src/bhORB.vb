Option Compare Text

Imports System.ComponentModel

''' <summary>
''' Serial link to a unit. Received frames go into the shared 100-slot globals.strResponseQueue,
''' written at rxCursor and read at pxCursor.
''' </summary>
Public Class bhOrb
    Inherits System.ComponentModel.Component
    Implements INotifyPropertyChanged

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
        ' The default constructor runs at 4800 baud. Only the baud-rate constructor also sets
        ' ASCII encoding.
        init_helper(4800)
    End Sub

    Public Sub New(ByVal baud As Integer)
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
        init_helper(baud)
        Me.orbPort.Encoding = System.Text.Encoding.ASCII()
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataTable2 As System.Data.DataTable
    Friend WithEvents tmrPort As System.Windows.Forms.Timer
    Friend WithEvents orbPort As System.IO.Ports.SerialPort

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataTable2 = New System.Data.DataTable()
        Me.tmrPort = New System.Windows.Forms.Timer(Me.components)
        Me.orbPort = New System.IO.Ports.SerialPort(Me.components)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1, Me.DataTable2})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Column1"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Column2"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "Column3"
        '
        'DataTable2
        '
        Me.DataTable2.TableName = "Table2"
        '
        'tmrPort
        '
        Me.tmrPort.Enabled = True
        Me.tmrPort.Interval = 500
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Applies fixed 8N1 settings with no handshake and resets the queue and buffer state. Every
    ''' constructor calls it after InitializeComponent, because orbPort must exist first.
    ''' </summary>
    Private Sub init_helper(ByVal baud As Integer)
        With orbPort
            .BaudRate = baud
            .Parity = System.IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = System.IO.Ports.StopBits.One
            .DtrEnable = True
            .Handshake = System.IO.Ports.Handshake.None
            ' Ties the driver read buffer to the same 1024 bytes as qQueue and the DataReceived
            ' buffer.
            .ReadBufferSize = ORB_SERIAL_QUEUE_SIZE
            .WriteBufferSize = 512
            ' ReceivedBytesThreshold and ParityReplace stay at their defaults, 1 and 63 (the ASCII
            ' '?' that replaces a byte with a parity error); Mono cannot set them.
            .RtsEnable = False
        End With
        For Each strResponse As String In strResponseQueue
            strResponse = Nothing
        Next
        bIsOrbTypeComms = False

        flushQueue()
        rxCursor = 0
        pxCursor = 0

        saved.SerialLogFileName = ""
        For Each strResponse As String In vResponses
            strResponse = ""
        Next
        For Each b As Byte In qQueue
            b = 0
        Next
        head = 0
        tail = 0
        rxCursor = 0
        pxCursor = 0
        vNumResponses = 0
        vGotResponse = False
        vAwake = False
        vTimeOut = False
        vSending = False
        vReceiving = False
        TheOrbInputBuffer = ""
        TheOrbOutputBuffer = ""
        bIsOrbTypeComms = False
    End Sub


#Region "defs"
    Dim head As Integer = 0
    Dim tail As Integer = 0
    Const ORB_SERIAL_QUEUE_SIZE As Integer = 1024
    Dim rxCursor As Integer = 0
    Dim pxCursor As Integer = 0
    Dim vResponses(99) As String
    Dim qQueue(ORB_SERIAL_QUEUE_SIZE - 1) As Byte

    Dim txQueue As List(Of Byte())
    Dim SendQueue As List(Of Byte)
    Dim vNumResponses As Integer = 0
    Private ReadOnly queueLock As New Object
    Dim vGotResponse As Boolean
    Dim vAwake As Boolean = False
    Dim vTimeOut As Boolean
    Dim vSending As Boolean
    Dim vReceiving As Boolean
    Dim TheOrbInputBuffer As String
    Dim TheOrbOutputBuffer As String
    Public bIsOrbTypeComms As Boolean = False
#End Region


#Region "events"
    Public Event ResponseReceived(ByVal NumResponses As Integer)
    Public Event timeOut(ByVal S As String, ByVal command As String)
    Public Event dataSending(ByVal tx As Boolean, ByVal str As String)
    Public Event stateChanged(ByVal Awake As Boolean)
#End Region

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub


    ReadOnly Property IsTimeout() As Boolean
        Get
            IsTimeout = vTimeOut
        End Get
    End Property

    ''' <summary>
    ''' Drops any partial input, but leaves rxCursor, pxCursor and vNumResponses alone, so frames
    ''' already queued can still be read.
    ''' </summary>
    Sub flushQueue()
        For Each strResponse As String In globals.strResponseQueue
            strResponse = Nothing
        Next
        TheOrbInputBuffer = ""
        head = 0
        tail = 0
    End Sub


    Property Awake() As Boolean
        Get
            Awake = vAwake
        End Get
        Set(ByVal value As Boolean)
            vAwake = value
        End Set
    End Property


    ''' <summary>
    ''' Reading this property consumes a frame. It advances pxCursor (wrapping 99 to 0) and
    ''' decrements the count, so a debugger watch on it also consumes. An empty queue returns
    ''' "NOTHING".
    ''' </summary>
    ReadOnly Property Response() As String
        Get
            Response = ""
            SyncLock queueLock
                If pxCursor <> rxCursor Then
                    Response = globals.strResponseQueue(pxCursor)
                    pxCursor = (pxCursor + 1) Mod 100
                    vNumResponses -= 1
                Else
                    Response = "NOTHING"
                End If
            End SyncLock
        End Get
    End Property


    ReadOnly Property NumResponses() As Integer
        Get
            NumResponses = vNumResponses
        End Get
    End Property


    ''' <summary>
    ''' Blocking send. Each attempt waits delay seconds, so the defaults give up to 2 writes and
    ''' about 2 s in total. Each character becomes one byte.
    ''' </summary>
    WriteOnly Property output(Optional ByVal retries As Byte = 2, Optional ByVal delay As Single = 1.0, Optional ByVal bWaitForResponse As Boolean = True) As String
        Set(ByVal s As String)
            Dim timeoutAt As Double, time As Double
            Dim vBuffer() As Byte
            Dim i As Integer
            ' In VB an empty string equals Nothing, so "" sends nothing as well.
            If s = Nothing Then
                Exit Property
            End If

            ' A closed port returns silently, with no timeOut event and IsTimeout left unchanged.
            If Me.orbPort.IsOpen = False Then
                Exit Property
            End If

            RaiseEvent dataSending(True, s)
            vSending = True
            vTimeOut = False

            ReDim vBuffer(s.Length - 1)

            'convert string into buffer (equivalent to s.getBytes() in a micro controller) 
            For i = 0 To s.Length - 1
                vBuffer(i) = Asc(s.Chars(i))
            Next i

            vGotResponse = False
            ' A retries value of 0 skips sending entirely and goes straight to the timeout event.
            Do While Not vGotResponse And (retries > 0)
                Me.orbPort.Write(vBuffer, 0, vBuffer.Length)

                '...now wait for a response.
                If Not bWaitForResponse Then
                    Exit Do
                End If
                time = Now.Ticks / TimeSpan.TicksPerMillisecond

                timeoutAt = time + (delay * 1000)

                While (Now.Ticks / TimeSpan.TicksPerMillisecond < timeoutAt) And (Not vGotResponse)
                    ' DoEvents keeps the UI responsive while DataReceived, on the port's worker
                    ' thread, sets vGotResponse to end the wait. Other UI handlers can run here,
                    ' including ones that send.
                    Application.DoEvents()
                End While
                retries -= 1
            Loop

            ' This check also runs after a send that did not wait, unless a reply landed during
            ' the write.
            If vGotResponse = False Then
                vTimeOut = True
                RaiseEvent timeOut(s, s)
            End If

            RaiseEvent dataSending(False, s)
            vSending = False

        End Set
    End Property


#Region "Properties"

    ''' <summary>
    ''' Port errors are swallowed and only shown in debug mode, so read portOpen back to learn the
    ''' result. The timer is stopped before the close.
    ''' </summary>
    Property portOpen() As Boolean
        Get
            portOpen = orbPort.IsOpen
        End Get
        Set(ByVal value As Boolean)
            Try
                If value Then
                    orbPort.Open()
                    tmrPort.Enabled = True
                Else
                    tmrPort.Enabled = False
                    orbPort.Close()
                End If
            Catch ex As Exception
                If globals.bDebugMode Then
                    MsgBox(ex.Message)
                End If
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Any new name is opened, even if the port was closed before. On failure the old name and the
    ''' old open state are restored. A value of "0" is ignored.
    ''' </summary>
    Property CommPort() As String
        Get
            CommPort = orbPort.PortName
        End Get
        Set(ByVal value As String)
            Dim oldValue = orbPort.PortName
            Dim oldState = orbPort.IsOpen
            If value = "0" Then
                Exit Property
            End If
            Try
                If orbPort.IsOpen Then
                    orbPort.Close()
                End If
                orbPort.PortName = value
                orbPort.Open()
                tmrPort.Enabled = True

            Catch ex As Exception
                orbPort.PortName = oldValue
                If orbPort.IsOpen <> oldState Then
                    If oldState Then
                        orbPort.Open()
                    Else
                        orbPort.Close()
                    End If
                End If
            End Try
        End Set
    End Property


    Property baudRate() As Integer
        Get
            Return orbPort.BaudRate
        End Get
        Set(ByVal value As Integer)
            orbPort.BaudRate = value
        End Set
    End Property

    Public Enum HeaderStyles As Byte
        auto
    End Enum

    Property headerStyle() As Byte
        Get

        End Get
        Set(ByVal value As Byte)

        End Set
    End Property

#End Region

    ''' <summary>
    ''' Hands waiting bytes to DataReceived where the port raises no such event (Mono).
    ''' </summary>
    Private Sub tmrPort_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPort.Tick
        Try
            If orbPort.IsOpen AndAlso orbPort.BytesToRead > 0 Then DataReceived(orbPort, Nothing)
        Catch ex As System.IO.IOException
            ' the device has gone away: there is nothing to hand on
        End Try
    End Sub

    ''' <summary>
    ''' Raised on a SerialPort worker thread, not the UI thread. Events raised from here need Invoke
    ''' before they touch controls.
    ''' </summary>
    Public Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles orbPort.DataReceived

        Dim mystr As String = ""
        Dim cnt As Integer = 0
        Dim vRxBuffer(ORB_SERIAL_QUEUE_SIZE) As Byte
        Dim byteCount As Integer = 0
        Dim b1 As Byte
        Dim b2 As Byte
        vReceiving = True

        byteCount = orbPort.Read(vRxBuffer, 0, vRxBuffer.Length)

        For i As Integer = 0 To byteCount - 1
            ' Chr makes one character per byte, so string positions in TheOrbInputBuffer match
            ' byte offsets in the frame.
            mystr = mystr & Chr(vRxBuffer(i))
        Next


        ' create input stream
        TheOrbInputBuffer = TheOrbInputBuffer & mystr

        'if we quit the port on a timeout, then we don't need to change the state to "awake"
        If byteCount > 0 Then
            vAwake = True
        End If

        ' The port switches to ORB framing once the first two bytes are a valid header and packet
        ' type. With fewer than two bytes, b1 and b2 stay 0.
        If Not bIsOrbTypeComms Then
            If TheOrbInputBuffer.Length > 1 Then
                b1 = Asc(TheOrbInputBuffer.Chars(0))
                b2 = Asc(TheOrbInputBuffer.Chars(1))
            End If

            'if we receive a valid packet header, configure the port as an ORB Type port
            If Array.IndexOf(orbGlobals.validOrbHeaders, b1) >= 0 And Array.IndexOf(orbGlobals.validOrbPacketTypes, b2) >= 0 Then
                bIsOrbTypeComms = True
            End If
        End If

        If TheOrbInputBuffer.Length > 3 Then
            Dim i As Integer

            While (TheOrbInputBuffer.Length > 0)
                ' The frame length is little-endian in bytes 2 and 3 and counts the whole frame.
                ' For example, bytes 16 and 1 give 16 + 256 = 272. Fewer bytes keep the last one.
                If TheOrbInputBuffer.Length > 3 Then
                    i = Asc(TheOrbInputBuffer.Chars(2)) + (Asc(TheOrbInputBuffer.Chars(3)) << 8)
                End If


                'before we start, assume the length is correct and see if the first every found packet type header in the input buffer....
                If TheOrbInputBuffer.Length > 1 Then
                    b1 = Asc(TheOrbInputBuffer.Chars(0))
                    b2 = Asc(TheOrbInputBuffer.Chars(1))
                End If

                'if we found a frame that has an invalid packet size, assume it is bogus.
                'if the length is ok, then extract the entire frame.
                If i > TheOrbInputBuffer.Length Then

                    If Array.IndexOf(orbGlobals.validOrbHeaders, b1) >= 0 And Array.IndexOf(orbGlobals.validOrbPacketTypes, b2) >= 0 Then
                        Exit While ' continue
                    Else
                        i = TheOrbInputBuffer.Length
                    End If
                ElseIf i = 0 Then
                    ' A length of zero is bogus, so the whole buffer is taken as one frame.
                    i = TheOrbInputBuffer.Length
                End If
                mystr = TheOrbInputBuffer.Substring(0, i)


                ' Any packet type other than 1 is answered at once from this thread. The answer is
                ' built by device.icp from the header byte and sent once, without waiting.
                If b2 <> 1 Then
                    'only wyless, icp, and user port packet types will cause a send as soon as we receive these packets.
                    bIsOrbTypeComms = True

                    Dim p As String
                    p = globals.device.icp(Asc(TheOrbInputBuffer.Chars(0)), 0)
                    Me.output(1, 1.0, False) = p
                End If

                'remove the whole contents of the frame from the buffer...
                TheOrbInputBuffer = TheOrbInputBuffer.Remove(0, i)

                SyncLock queueLock
                    globals.strResponseQueue(rxCursor) = mystr
                    rxCursor = (rxCursor + 1) Mod 100
                    vNumResponses += 1
                End SyncLock
                ' This ends the wait loop in output.
                vGotResponse = True
                vTimeOut = False
                RaiseEvent ResponseReceived(vNumResponses)

            End While
        End If

        vReceiving = False
    End Sub

    ''' <summary>
    ''' Writes a two-byte checksum into the last two bytes. Those bytes are summed too, so they must
    ''' be zero on entry, and the array needs at least 2 bytes. For {1,2,0,0}: sums 3 and 10 give
    ''' 249 (3-10 masked) and 4 (10-6). Arrays of around 4,100 bytes of 255 overflow checksum2.
    ''' </summary>
    Public Sub fletcherEncodeByteArray(ByRef byteArray() As Byte)
        Dim checksum1 As Integer = 0
        Dim checksum2 As Integer = 0
        For Each b As Byte In byteArray
            checksum1 += b
            checksum2 += checksum1
        Next

        'skipping the last two bytes (which were initialized with zero) throw the computed checksum values in to the spaces
        byteArray(byteArray.Length - 2) = 255 And (checksum1 - checksum2)
        byteArray(byteArray.Length - 1) = 255 And (checksum2 - (2 * checksum1))

    End Sub


End Class
