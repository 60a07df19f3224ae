' Works out a recommended antenna pointing from the site longitude, satellite longitude and
' latitude read from SatWizard, shows the compass bearing and tilt as text, and adds two painted
' gauges plus N/E/S/W labels to the form. Calculation runs once on load and again on each later
' visibility change. Before each rerun, the handler disposes the previously added controls by
' name, so those names must match the ones set in DrawBearing and DrawAngle. myUserBearing paints
' a crosshair with a red arrow at the bearing, and myUserAngle paints an upright black arrow with
' a red arrow tilted by the angle.
Imports System.Drawing.Drawing2D

Public Class Wizard3

    Dim xLeg, yLeg, theta, bearing As Decimal
    ''' <summary>
    ''' Stays False until Calculation has added the dynamic controls, so VisibleChanged never looks
    ''' up controls that do not exist yet.
    ''' </summary>
    Dim loaded As Boolean
    Dim _siteLong As Integer
    Dim _satLong As Integer
    Dim _lat As Integer

    Private Sub Wizard3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loaded = False
        Me.BackColor = CONTROL_COLOR
        _siteLong = SatWizard.SiteLong
        _satLong = SatWizard.SatLong
        _lat = SatWizard._latitude
        SatWizard.btnSound.Visible = True


        If device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012") Then
            lblPole.Text = "Black line is straight up"
            lblAngle.Text = "Red line is tilting angle" & vbLf & vbCr & _
            "of antenna from straight up."
            lblDirections.Text = "This is the recommended tilt angle and direction to point the antenna" & vbCrLf & _
            "if your signal strength is continually weak. Click 'Exit' to leave" & vbCrLf & _
            "wizard or 'Back' to adjust GPS settings."
        End If

        Calculation()

    End Sub
    Private Sub Calculation()
        Dim y As Integer

        ' y is a longitude gap in degrees. The first two branches ignore _satLong and measure
        ' against 16, with 376 wrapping values past 336 around 360; for example, siteLong 350
        ' gives y = 26.
        If _siteLong <= 16 Then
            y = 16 - _siteLong
        ElseIf _siteLong > 336 Then
            y = 376 - _siteLong
        Else
            y = Math.Abs(_siteLong - _satLong)
        End If

        ' A latitude of 0 is treated as 1, so the division by xLeg below is never by zero.
        xLeg = Math.Abs(IIf(_lat = 0, 1, _lat)) * 110.6

        yLeg = y * 111.3
        ' theta is in degrees and lies between 0 and 90. For example, lat 40 and y 20 give 4424
        ' and 2226, so theta is about 26.7.
        theta = Math.Atan(yLeg / xLeg) * 180 / Math.PI

        'calculate bearing
        If (_lat >= 0) Then
            If (_satLong - _siteLong) < 180 Then
                If _satLong >= _siteLong Then
                    bearing = theta + 180
                ElseIf _siteLong > 336 Then
                    bearing = 180 + theta
                Else
                    bearing = 180 - theta
                End If
            Else
                If _satLong >= _siteLong Then
                    bearing = theta + 180
                Else
                    bearing = 180 - theta
                End If
            End If
        Else
            If _satLong >= _siteLong Then
                bearing = 360 - theta
            ElseIf _siteLong > 336 Then
                bearing = 360 - theta
            Else
                bearing = theta
            End If
        End If

        'display the information
        lblAzValue.Text = Math.Round(bearing).ToString
        ' Rounds to the nearest 10 using Math.Round's default to-even rule, so 37 shows 40, 25
        ' shows 20 and 35 shows 40.
        lblElevValue.Text = (Math.Round(Math.Abs(_lat) / 10) * 10).ToString

        'Then draw lines
        DrawAngle(Math.Round(_lat / 10) * 10)
        DrawBearing(CInt(Math.Round(bearing)))
        loaded = True

    End Sub
    ''' <summary>
    ''' Builds a new bearing gauge and four compass labels at fixed positions around the 80x80
    ''' gauge. Each call adds new controls, which VisibleChanged must dispose first.
    ''' </summary>
    Private Sub DrawBearing(ByVal bearing As Integer)

        Dim aBearing As New myUserBearing(bearing)
        aBearing.Name = "myBearing"
        aBearing.BackColor = Color.LightGray
        aBearing.Location = New Point(280, 60)
        aBearing.Size = New Size(80, 80)

        Dim lblN As New Label
        lblN.Location = New Point(316, 48)
        lblN.Size = New Size(10, 10)
        ' Each label gets its own font, which VisibleChanged disposes together with the label.
        lblN.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 6)
        lblN.Text = "N"
        lblN.Name = "lblN"

        Dim lblE As New Label
        lblE.Location = New Point(362, 97)
        lblE.Size = New Size(10, 10)
        lblE.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 6)
        lblE.Text = "E"
        lblE.Name = "lblE"

        Dim lblS As New Label
        lblS.Location = New Point(316, 143)
        lblS.Size = New Size(10, 10)
        lblS.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 6)
        lblS.Text = "S"
        lblS.Name = "lblS"

        Dim lblW As New Label
        lblW.Location = New Point(264, 97)
        lblW.Size = New Size(10, 10)
        lblW.Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 6)
        lblW.Text = "W"
        lblW.Name = "lblW"

        Me.Controls.Add(aBearing)
        Me.Controls.Add(lblN)
        Me.Controls.Add(lblE)
        Me.Controls.Add(lblS)
        Me.Controls.Add(lblW)

        lblN.Visible = True
        lblN.BringToFront()
        lblE.Visible = True
        lblE.BringToFront()
        lblS.Visible = True
        lblS.BringToFront()
        lblW.Visible = True
        lblW.BringToFront()
        aBearing.Visible = True

    End Sub
    Private Sub DrawAngle(ByVal angle As Integer)

        Dim anAngle As New myUserAngle(Math.Abs(angle))
        anAngle.Name = "myAngle"
        anAngle.BackColor = Color.LightGray
        anAngle.Location = New Point(20, 60)
        anAngle.Size = New Size(90, 85)
        Me.Controls.Add(anAngle)
        anAngle.Visible = True

    End Sub

    ''' <summary>
    ''' Fires on both hide and show. After the first load it replaces the gauges and recalculates
    ''' using whatever values SatWizard holds at that moment.
    ''' </summary>
    Private Sub Wizard3_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (loaded = True) Then
            Me.Controls("myAngle").Dispose()
            Me.Controls("myBearing").Dispose()
            For Each n As String In New String() {"lblN", "lblE", "lblS", "lblW"}
                ' The font is read before Dispose because the disposed label leaves Controls and
                ' can no longer be found by name.
                Dim f As Font = Me.Controls(n).Font
                Me.Controls(n).Dispose()
                f.Dispose()
            Next
            _siteLong = SatWizard.SiteLong
            _satLong = SatWizard.SatLong
            _lat = SatWizard._latitude
            Calculation()
        End If
    End Sub

End Class
Public Class myUserBearing
    Inherits UserControl

    Private _bearing As Integer

    Public Sub New(ByVal bearing As Integer)

        _bearing = bearing

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        ' Converts degrees to radians, offset by 270 so that 0 points up on screen, where y grows
        ' downward. Bearing 0 ends at (40,0) and bearing 90 ends at (80,40).
        Dim R As Double = Math.Abs(_bearing + 270) / 180 * 3.14159625
        Dim x As Integer = CInt(40 + (Math.Cos(R) * 40))
        Dim y As Integer = CInt(40 + (Math.Sin(R) * 40))
        Dim g As Graphics = e.Graphics
        Dim blkPen As New Pen(Color.Black, 3)
        Dim blkPen2 As New Pen(Color.Black, 3)
        Dim redPen As New Pen(Color.Red, 3)
        redPen.EndCap = LineCap.ArrowAnchor
        ' These two lines draw the crosshair through the centre (40,40), and the red arrow is a
        ' radius of 40 from that centre.
        g.DrawLine(blkPen, 40, 80, 40, 0)
        g.DrawLine(blkPen2, 0, 40, 80, 40)
        g.DrawLine(redPen, 40, 40, x, y)
        blkPen.Dispose()
        blkPen2.Dispose()
        redPen.Dispose()
    End Sub
End Class
Public Class myUserAngle
    Inherits UserControl

    Private _angle As Integer

    Public Sub New(ByVal angle As Integer)

        _angle = angle

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        ' Uses the same 270 offset. The arrow pivots near (5,80) with length 80, so angle 0 ends
        ' at (5,0) and angle 40 ends at about (56,19).
        Dim R As Double = Math.Abs(_angle + 270) / 180 * 3.14159625
        Dim x As Integer = CInt(5 + (Math.Cos(R) * 80))
        Dim y As Integer = CInt(80 + (Math.Sin(R) * 80))
        Dim g As Graphics = e.Graphics
        Dim blkPen As New Pen(Color.Black, 3)
        blkPen.EndCap = LineCap.ArrowAnchor
        Dim redPen As New Pen(Color.Red, 3)
        redPen.EndCap = LineCap.ArrowAnchor
        g.DrawLine(blkPen, 5, 80, 5, 0)
        g.DrawLine(redPen, 5, 70, x, y)
        blkPen.Dispose()
        redPen.Dispose()

    End Sub
End Class
