' Holds one register's settings and readings as public fields with placeholder defaults, such as
' -1 and "No Address"; it has no methods.
Option Compare Text

Imports System.Math
Imports System.ComponentModel.MemberDescriptor
Imports System.Drawing.Design

Public Class modbusRegister
    Public regNumber As Int32 = -1
    Public RegAddress As String = "No Address"
    Public unitAddress As Byte = 0
    Public TxFlags As Int32 = 0
    Public isDouble As Boolean = False
    Public Scale As Int32 = 0
    Public DataType As Integer = 0
    ''' <summary>
    ''' RegReading and RegContents both start with the same "Not Read" text.
    ''' </summary>
    Public RegReading As String = "Not Read"
    Public RegContents As String = "Not Read"
    Public mapped As Boolean = False
End Class
