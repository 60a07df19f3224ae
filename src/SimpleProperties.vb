Option Strict On
Option Explicit On
Option Infer On
Imports System.ComponentModel
''' <summary>
''' Shows how property grid works
''' </summary>
<DefaultPropertyAttribute("Title")>
Public Class SimpleProperties

#Region "User Interface"
    ''' <summary>
    ''' Remember last port used or recheck on open
    ''' </summary>
    <Category("Ports Used"), Bindable(False), Browsable(True), DefaultValue("True"), _
    DesignOnly(False), DisplayName("Last Port Remember"), [ReadOnly](False), _
    Description("If this is not set, the unit will recheck all ports every time the program starts")> _
    Public Property UseLastPort() As Boolean
        Get
            ' Nothing is cached, so the grid always shows the current RememberLastPort value,
            ' including changes made elsewhere.
            Return My.Settings.RememberLastPort
        End Get
        Set(value As Boolean)
            My.Settings.RememberLastPort = value
        End Set
    End Property

    ''' <summary>
    ''' Check for ICP or skip them ?
    ''' </summary>
    <Category("Detecting Units"), Bindable(False), Browsable(True), DefaultValue("False"), _
      DesignOnly(False), DisplayName("Detect ICP units"), [ReadOnly](True), _
      Description("Include ICP units when scanning ports")> _
    Public Property ICP() As Boolean   ' Properties
        Get
            Return My.Settings.CheckICPUnits
        End Get
        Set(ByVal Value As Boolean)
            ' The incoming value is ignored: a message is shown and CheckICPUnits is forced to
            ' False, so choosing True still stores False.
            MsgBox("This change is not yet supported")
            My.Settings.CheckICPUnits = False
        End Set
    End Property


#Region "Logging of Program Activity in text file"
    ''' <summary>
    ''' Log serial activity
    ''' </summary>
    <Category("Log Serial Port Activity"), Bindable(False), Browsable(True), DefaultValue("False"), _
         DesignOnly(False), DisplayName("Log serial activity"), [ReadOnly](False), _
         Description("Log serial port activity to a file")> _
       Public Property bLogSerial() As Boolean   ' Properties
        Get
            ' Every time the grid reads this property, bLogSerialActivity is also reset from the
            ' saved setting, keeping the two in step.
            bLogSerialActivity = My.Settings.SerialLog
            Return bLogSerialActivity
        End Get
        Set(value As Boolean)
            ' The setting and the bLogSerialActivity variable are written together, so they agree
            ' as soon as the grid changes the value.
            My.Settings.SerialLog = value
            bLogSerialActivity = value
        End Set
    End Property

#End Region

#End Region

#Region "Persistent storage"

#Region "Config Program File Location"
    Dim _Title As String
    Dim _Show As Boolean
    Dim _Number As Int16
    Dim _Folder As String
    Const _DefaultFolder As String = "c:\"
#End Region
#End Region

End Class
