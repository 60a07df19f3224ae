' The unit's end of a pty pair. The program's end is the link ./COMn in the working folder,
' which Mono's SerialPort opens as a path.
Imports System.Runtime.InteropServices

Public Class PtyLink
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100

    <DllImport("libc", SetLastError:=True)> Private Shared Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Shared Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")> Private Shared Function tcsetattr(fd As Integer, optionalActions As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function read(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function unlink(path As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Shared Function symlink(target As String, linkpath As String) As Integer
    End Function

    Private ReadOnly master As Integer
    Private ReadOnly slave As Integer

    ''' <summary>Opens a pty and links ./portName to its slave end.</summary>
    Public Sub New(portName As String)
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New InvalidOperationException("cannot open a pty")
        End If
        Dim slavePath As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Holding the slave open keeps the link up while the program closes and reopens its port.
        slave = open(slavePath, O_RDWR Or O_NOCTTY)
        Dim termios(255) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)
        unlink(portName)
        If symlink(slavePath, portName) <> 0 Then Throw New InvalidOperationException("cannot link " & portName & " to " & slavePath)
    End Sub

    ''' <summary>Blocks until bytes arrive and returns them.</summary>
    Public Function Receive() As Byte()
        Dim buf(1023) As Byte
        Dim n As Integer = read(master, buf, New IntPtr(buf.Length)).ToInt32()
        If n <= 0 Then
            Threading.Thread.Sleep(20)
            Return New Byte() {}
        End If
        ReDim Preserve buf(n - 1)
        Return buf
    End Function

    ''' <summary>Sends the bytes in one write.</summary>
    Public Sub Send(bytes As Byte())
        write(master, bytes, New IntPtr(bytes.Length))
    End Sub
End Class
