' Stand-in for a field unit (a device: not rebuilt) on the far end of the program's serial line.
' Usage: mono UnitSimulator.exe COMn "<gv name>"   e.g. COM3 "RM4010 V4.26", or COM3 "ICP+" (ORB protocol)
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
        Dim pending As New StringBuilder
        Do
            For Each b As Byte In link.Receive()
                If b = 13 Then
                    Dim reply = unit.Answer(pending.ToString())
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
