' Stand-in for WMI (System.Management), whose queries throw under Mono. It answers the two
' queries the program makes, Win32_SerialPort (DeviceID, Caption) and Win32_PnPEntity
' (Caption "... (COMn)"), with the serial ports that exist here as the program names them:
' the COMn entries of the working folder.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(deviceId As String, caption As String)
            If deviceId IsNot Nothing Then properties("DeviceID") = deviceId
            properties("Caption") = caption
        End Sub

        ''' <summary>
        ''' An unset name, such as DeviceID on a PnP entry, gives Nothing here, unlike
        ''' System.Management, which throws.
        ''' </summary>
        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                properties.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim found As New ManagementObjectCollection
            ' Only the class name is matched; WHERE clauses are ignored, unlike WMI.
            Dim pnp As Boolean = query.IndexOf("Win32_PnPEntity", StringComparison.OrdinalIgnoreCase) >= 0
            If Not pnp AndAlso query.IndexOf("Win32_SerialPort", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New NotSupportedException("Unsupported query: " & query)
            End If
            For Each entry As String In Directory.GetFileSystemEntries(Directory.GetCurrentDirectory())
                Dim name As String = Path.GetFileName(entry)
                If Regex.IsMatch(name, "^COM[0-9]+$") Then
                    If pnp Then
                        found.Add(New ManagementObject(Nothing, "Serial Port (" & name & ")"))
                    Else
                        found.Add(New ManagementObject(name, "Communications Port (" & name & ")"))
                    End If
                End If
            Next
            Return found
        End Function
    End Class

End Namespace
