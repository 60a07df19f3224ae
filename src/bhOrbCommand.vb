Public Class bhOrbCommand
    Public opcode As Byte
    Public offset As Byte
    ' content for sending and receiving
    Public sending As Object
    Public response As Object
    ' orb code generated for setting
    Public code As String
    ' command decription for general purposes
    Public description As String
    ' description for edit (for example for I/O point description) 
    Public editDescription As String = ""
    ' Description coming from MTSserver software that matches the selected unit
    Public mouseDescription As String = "" 
    ' method to call when configuring object
    Public editMethod As Object = Nothing
    ' control to eventually notify result to
    Public control As Control = Nothing
    ' is it an orb (read/write) or a label (readonly)
    Public bIsReadOnly As Boolean = True

    ''' <summary>
    ''' The parameterless form marks the command read-only, while the full constructor defaults
    ''' isReadOnly to False.
    ''' </summary>
    Sub new()
        opcode = 0
        offset = 0
        response = Nothing
        sending = Nothing
        code = Nothing
        description = Nothing
        bIsReadOnly = True
    End Sub
    Sub new(oPcode As Byte, oFfset As Byte, Optional isReadOnly As Boolean = False, Optional dEscription As String = Nothing, _
            Optional eDitdEscription As String = Nothing, Optional mOusedEscription As String = Nothing, _
            Optional getR As Object = Nothing, Optional setS As Object = Nothing, Optional cOde As String = Nothing, _
            Optional eDitmEthod As Object = Nothing, Optional ctrl As Control = Nothing)

        bIsReadOnly = isReadOnly
        Me.opcode = oPcode
        Me.offset = oFfset
        response = getR
        sending = setS
        Me.code = cOde
        Me.description = dEscription
        Me.editDescription = eDitdEscription
        Me.mouseDescription = mOusedEscription
        Me.editMethod = eDitmEthod
        control = ctrl
    End Sub


    ''' <summary>
    ''' With bSendToSerial, the value is also written to device.icp.ConfigurationStellar at this
    ''' opcode and offset. Any exception there is swallowed, so sending is still updated and the
    ''' caller sees no failure.
    ''' </summary>
    Public Sub setSending(Parameter As Object, Optional bSendToSerial As Boolean = True)
        sending = Parameter
        If bSendToSerial Then
            Try
                device.icp.ConfigurationStellar(opcode, offset, 1) = Parameter
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Stores the value only. Nothing is sent to the unit.
    ''' </summary>
    Public Sub setResponse(Parameter As Object)
        response = Parameter
    End Sub

End Class
