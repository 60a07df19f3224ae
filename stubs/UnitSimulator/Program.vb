' Stand-in for a field unit (a device: not rebuilt) on the far end of the program's serial line.
' Usage: mono UnitSimulator.exe COMn "<gv name>"   e.g. COM3 "RM4010 V4.26", or COM3 "ICP+" (ORB protocol)
' A BH unit takes what it measures from its input, one reading a line ("MV 11.10 12.20 13.30").
' It links ./COMn in the working folder to a pty and answers every command the program sends.
Imports System.Text

Module Program
    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: UnitSimulator COMn ""<gv name>""")
            Return 2
        End If
        Dim link As New PtyLink(args(0))
        If args(1).StartsWith("ICP") Then
            ' the ICP+ speaks the binary ORB protocol: one frame per write, 30 ms or more apart
            Dim icp As New OrbUnit()
            Console.WriteLine("{0}: {1} (ORB protocol)", args(0), args(1))
            Do
                For Each frame In icp.Receive(link.Receive(), AddressOf Console.WriteLine)
                    Threading.Thread.Sleep(40)
                    link.Send(frame)
                Next
            Loop
        End If
        Dim unit As New BhUnit(args(1))
        Console.WriteLine("{0}: {1} {2} ({3} {4})", args(0), unit.HardwareName, unit.Version, If(unit.Family = "", "unknown", unit.Family), unit.Radio)
        ' each line on the input is a new reading the unit measures, acknowledged on the output
        Dim readings As New Threading.Thread(
            Sub()
                Dim line = Console.ReadLine()
                While line IsNot Nothing
                    SyncLock unit
                        Console.WriteLine("= {0}: {1}", line, unit.Answer(line, True))
                    End SyncLock
                    line = Console.ReadLine()
                End While
            End Sub) With {.IsBackground = True}
        readings.Start()
        Dim pending As New StringBuilder
        Do
            For Each b As Byte In link.Receive()
                If b = 13 Then
                    Dim reply As String
                    SyncLock unit
                        reply = unit.Answer(pending.ToString())
                    End SyncLock
                    Console.WriteLine("> {0}" & vbLf & "< {1}", pending, reply.Replace(vbCr, " | "))
                    pending.Clear()
                    link.Send(Encoding.ASCII.GetBytes(reply & vbCr))
                ElseIf b <> 10 Then
                    pending.Append(ChrW(b))
                End If
            Next
        Loop
    End Function
End Module
