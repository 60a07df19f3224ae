' Shows the live state of one ICP device I/O channel on a small user control. The owner sets
' thisChannelType and the zero-based thisTypeNumber, then calls setupValues, which reads device
' parameters through returnParmeterValueByOpcodeoffset and fills the labels; clearValues puts the
' labels back to dashes. The field rv is shared scratch that holds whichever value was read last,
' so each read replaces the one before it. cmdChannel_Click opens the channel configuration dialog
' and turns off the information control's auto-update checkbox until the dialog closes.
Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing

Public Class ctlChannelSingleICP
    ''' <summary>
    ''' Late-bound Object so that device values of any type can be compared, shifted and shown as
    ''' text; every read in setupValues overwrites it.
    ''' </summary>
    Dim rv As Object
    Public thisChannel As Integer = 0
    Public thisChannelType As Byte = 1      'navid type, 1=AI, 2 = AO, 3=DI, 4=DO
    Public thisTypeNumber As Byte = 0       'ch number
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Gives the control the shared CONTROL_COLOR background when it loads.
    ''' </summary>
    Private Sub ctlChannelSingleICP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
    End Sub

    Public Sub EndUpdates()
    End Sub

    Public Sub populate()
        With Me
        End With
    End Sub
    '#############################################################################
    '###################################################clearValues###############
    '#############################################################################
    Public Sub clearValues()
        ' Only the value labels are reset; the channel description text and the lblA2DorAcc
        ' colours stay as setupValues last left them.
        With Me
            .lblInput.Text = "- - -"
            .lblReading.Text = "- - -"
            .lblA2DorAcc.Text = "- - -"
            .lbl_11.Text = "- -"
            .lbl_12.Text = "- -"
        End With
    End Sub
    '#############################################################################
    '###################################################setupValues###############
    '#############################################################################
    Public Sub setupValues()
        Select Case Me.thisChannelType
            'Analog In##################################################################################
            Case 1

            Case 2

            Case 3
            Case 4

        End Select
        ' In VB, + binds tighter than &, so thisTypeNumber 0 gives "Ch 1".
        Me.lblChannelDesc.Text = "Ch " & thisTypeNumber + 1
        Dim tempInt As Integer
        Dim tempInt2 As Integer
        Dim x1 As Double
        Dim reading As Double = 0.0
        Dim a2d As Double
        Dim maxmv As Double
        With Me


            x1 = 0
            ' Labels are reset before any reads so that a label a case never sets keeps showing
            ' dashes, such as lblInput for AI outputs and DI, and lblA2DorAcc for DO while power
            ' is on.
            .lblInput.Text = "- - -"
            .lblReading.Text = "- - -"
            .lblA2DorAcc.Text = "- - -"
            'see if this channel is on at all
            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 88)
            ' Kept in tempInt2 because rv is reused for every later read; only the AO, DI and DO
            ' cases check it, and a value of 0 or less shows NOPWR in red.
            tempInt2 = rv
            'first check if value
            Select Case Me.thisChannelType
                Case 1              'Analog in
                    Me.lblChannelDesc.Text = Me.lblChannelDesc.Text & " (AI)"
                    Me.lbl_11.Text = "Ana"
                    Me.lbl_12.Text = "In"
                    ' Offsets 44–47 hold the raw count for channels 1–4; only these four channel
                    ' numbers select an offset.
                    Select Case thisTypeNumber + 1
                        Case 1
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 44)
                        Case 2
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 45)
                        Case 3
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 46)
                        Case 4
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 47)
                    End Select
                    tempInt = rv

                    maxmv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(101, 5)
                    a2d = 3.3
                    ' This reduces to rv * maxmv / 1023, so a2d cancels out. For example, maxmv =
                    ' 3.3 and rv = 512 give x1 ≈ 1.6516.
                    x1 = a2d * (rv / ((a2d / maxmv * 1023) - 0))
                    Me.lblA2DorAcc.Text = rv
                    Select Case thisTypeNumber + 1
                        Case 1
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 32)
                        Case 2
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 33)
                        Case 3
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 34)
                        Case 4
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 35)
                    End Select
                    ' When the channel's value at offsets 32–35 is below 1, the raw count from
                    ' offsets 44–47 is shown tagged "(Filt)"; otherwise it is shown bare, as set
                    ' above.
                    If rv < 1 Then
                        Me.lblA2DorAcc.Text = tempInt & " (Filt)"
                    End If
                    Me.lblInput.Text = x1.ToString("0.0000") & "V"

                    'find out the input type.
                    Select Case thisTypeNumber + 1
                        Case 1
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 190)
                        Case 2
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 191)
                        Case 3
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 192)
                        Case 4
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 193)
                    End Select
                    ' The input-type code maps x1 across 0..a2d onto a symmetric range: codes 1
                    ' and 3 give ±100, 2 gives ±10, 4 gives ±250, and 5 gives ±25. For example,
                    ' with code 2 and x1 ≈ 1.6516, the reading is -10 + 20*1.6516/3.3 ≈ 0.0098 V.
                    Select Case rv
                        Case 3
                            reading = -100 + (200 * x1 / a2d)
                            .lblReading.Text = reading.ToString("0.0000") & "mV"
                        Case 1
                            reading = -100 + (200 * x1 / a2d)
                            .lblReading.Text = reading.ToString("0.0000") & "V"
                        Case 2
                            reading = -10 + (20 * x1 / a2d)
                            .lblReading.Text = reading.ToString("0.0000") & "V"
                        Case 4
                            reading = -250 + (500 * x1 / a2d)
                            .lblReading.Text = reading.ToString("0.0000") & "V"
                        Case 5
                            reading = -25 + (50 * x1 / a2d)
                            .lblReading.Text = reading.ToString("0.0000") & "mV"
                        Case Else
                            .lblReading.Text = "Card?"
                    End Select
                Case 2              'Analog inOut

                    Me.lblChannelDesc.Text = Me.lblChannelDesc.Text & " (AO)"
                    Me.lbl_11.Text = "Ana"
                    Me.lbl_12.Text = "Out"
                    'get the ao state here
                    rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 105)
                    ' If the DAC value is not numeric, reading stays 0 and the label shows "Est
                    ' 00.00V".
                    If IsNumeric(rv) Then
                        Me.lblA2DorAcc.Text = rv
                        'display the calculated voltage based on the DAC setting
                        rv = -10.0 + (((rv * 2) * 10.0) / (1024 - 25))
                        reading = rv 'display what it should be

                    End If


                    .lblReading.Text = "Est " & reading.ToString("00.00") & "V"
                    ' lblA2DorAcc colours are set on every call, so a channel that comes back from
                    ' NOPWR gets its normal colours again.
                    If tempInt2 > 0 Then
                        .lblA2DorAcc.BackColor = Color.Black
                        .lblA2DorAcc.ForeColor = Color.Lime
                    Else
                        .lblA2DorAcc.Text = "NOPWR"
                        .lblA2DorAcc.BackColor = Color.Red
                        .lblA2DorAcc.ForeColor = Color.Black
                    End If
                Case 3              'digital input
                    Me.lblChannelDesc.Text = Me.lblChannelDesc.Text & " (DI)"
                    Me.lbl_11.Text = "Dig"
                    Me.lbl_12.Text = "In"
                    rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 90)
                    With Me.lblReading
                        ' Offset 90 holds one value for all channels, and orbGlobals.isbit is
                        ' asked about the one-based channel number to pick HI or LO.
                        If orbGlobals.isbit(thisTypeNumber + 1, rv, False) Then
                            .Text = "HI"
                        Else
                            .Text = "LO"
                        End If
                    End With

                    ' Only channels 1–3 have an offset here (92–94).
                    Select Case thisTypeNumber + 1
                        Case 1
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 92)
                        Case 2
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 93)
                        Case 3
                            rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 94)
                    End Select

                    Me.lblA2DorAcc.Text = rv

                    If tempInt2 > 0 Then
                        .lblA2DorAcc.BackColor = Color.Black
                        .lblA2DorAcc.ForeColor = Color.White
                    Else
                        .lblA2DorAcc.Text = "NOPWR"
                        .lblA2DorAcc.BackColor = Color.Red
                        .lblA2DorAcc.ForeColor = Color.Black
                    End If
                Case 4              'digital out
                    Me.lblChannelDesc.Text = Me.lblChannelDesc.Text & " (DO)"
                    Me.lbl_11.Text = "Dig"
                    Me.lbl_12.Text = "Out"
                    If tempInt2 > 0 Then
                        .lblA2DorAcc.BackColor = Color.Black
                        .lblA2DorAcc.ForeColor = Color.White
                    Else
                        .lblA2DorAcc.Text = "NOPWR"
                        .lblA2DorAcc.BackColor = Color.Red
                        .lblA2DorAcc.ForeColor = Color.Black
                    End If
                    rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 104)
                    rv = device.icp.icpCommands.returnParmeterValueByOpcodeoffset(200, 91)
                    ' In VB, + binds tighter than >>, so channel 0 tests bit 5, channel 1 tests
                    ' bit 6, and so on. For example, a value of 32 gives 1 for channel 0, which
                    ' shows OPEN.
                    rv = 1 And (rv >> Me.thisTypeNumber + 5)
                    If rv = 1 Then
                        Me.lblInput.Text = rv
                        Me.lblReading.Text = "OPEN"
                    Else
                        Me.lblInput.Text = rv
                        Me.lblReading.Text = "CLOSE"
                    End If

            End Select

        End With
    End Sub


    '#############################################################################
    '###################################################cmdChannel_Click############
    '#############################################################################
    Private Sub cmdChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tempBool As Boolean
        Dim icpSetup As New frm_ICP_ChannelConfig
        ' The auto-update checkbox state is saved first and then cleared, so that updates stay off
        ' while the modal dialog is open; it is put back after the dialog is disposed.
        tempBool = configTool.myctlChannelInformationICP.chkAutoUpdate.Checked

        configTool.myctlChannelInformationICP.chkAutoUpdate.Checked = False
        ' Only analog inputs pass a one-based channel number to the dialog; the other channel
        ' types open it with whatever chNum the form starts with.
        If Me.thisChannelType = 1 Then
            icpSetup.chNum = Me.thisTypeNumber + 1
        End If
        icpSetup.ShowDialog(configTool)
        icpSetup.Dispose()
        configTool.myctlChannelInformationICP.chkAutoUpdate.Checked = tempBool


    End Sub
End Class
