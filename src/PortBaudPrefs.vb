' Stores lists of port names and baud rates and round-trips them through an XML file with
' XmlSerializer. SerializeMe returns False when writing fails, and DeserializeMe returns Nothing
' when the content can't be read, but errors from opening the file are not caught.
Option Compare Text
Option Explicit On
Option Strict On
Imports System.Xml.Serialization
Imports System.IO

<Serializable()> _
Public Class PortBaudPrefs
    Public Ports As New List(Of String)
    Public Bauds As New List(Of Integer)
    Public Function SerializeMe(ByVal path As String) As Boolean
        Dim success As Boolean = True
        ' FileMode.Create replaces any existing file before writing starts.
        Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
            Dim xmlserializer As New XmlSerializer(GetType(PortBaudPrefs), "PortPrefs")
            Try
                xmlserializer.Serialize(fs, Me)
                xmlserializer = Nothing
            Catch ex As Exception
                success = False
            Finally
                fs.Close()
            End Try
        End Using
        Return success
    End Function
    Public Shared Function DeserializeMe(ByVal path As String) As PortBaudPrefs
        Dim cpd As New PortBaudPrefs
        Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
            ' The "PortPrefs" namespace matches the one SerializeMe writes, so saved files load
            ' back.
            Dim xmlserializer As New XmlSerializer(GetType(PortBaudPrefs), "PortPrefs")
            Try
                cpd = CType(xmlserializer.Deserialize(fs), PortBaudPrefs)
                xmlserializer = Nothing
            Catch ex As Exception
                cpd = Nothing
            Finally
                fs.Close()
            End Try
        End Using
        Return cpd
    End Function
End Class
