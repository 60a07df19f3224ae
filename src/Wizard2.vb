' Recommends a satellite from the site longitude held in SatWizard and lets the user pick another
' one through cboSatellite. CalculateRecommendedSatellite maps the longitude to a satellite
' number, a satellite longitude and a list index. The selection handler maps a chosen index back
' to the same pairs. Both paths write satellite, SiteLong and SatLong into SatWizard.
Option Compare Text

Imports System.Math


Public Class Wizard2

    Private _lat, _long, _sat, _siteLong, _satLong As Integer

    Private Sub Wizard2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        cboSatellite.Items.Clear()
        Dim sat As DictionaryEntry
        For Each sat In device.radio.SATgateways
            cboSatellite.Items.Add(sat.Value)
        Next
        ' For these unit types, the combo box is disabled, so the recommended satellite cannot be
        ' changed.
        If (device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012")) Then
            lblAdvice.Text = "The alignment tool will use this satellite to calculate antenna alignment"
            lblRecommend.Text = "This is the recommended satellite utilized for this location"
            cboSatellite.Enabled = False
        End If
        CalculateRecommendedSatellite()

    End Sub


    Public Sub CalculateRecommendedSatellite()
        Dim indexHold As Integer
        cboSatellite.Items.Clear()
        Dim sat As DictionaryEntry
        For Each sat In device.radio.SATgateways
            cboSatellite.Items.Add(sat.Value)
        Next


        _lat = SatWizard._latitude
        _long = SatWizard._longitude

        'alter the longitude
        If _long >= 0 And _long <= 180 Then
            _siteLong = 360 - _long
        Else
            _siteLong = _long * -1
        End If

        ' Every integer falls in exactly one band, so indexHold is always set. For example, 330
        ' lies in the 240-336 band, which gives satellite 2, longitude 296 and index 2. Because
        ' index 4 is used, the list needs at least five gateways.
        If _siteLong > 336 Or _siteLong <= 35 Then
            _sat = 1
            _satLong = 16
            indexHold = 3
        ElseIf _siteLong > 35 And _siteLong <= 98 Then
            _sat = 0
            _satLong = 54
            indexHold = 4
        ElseIf _siteLong > 98 And _siteLong <= 162 Then
            _sat = 4
            _satLong = 142
            indexHold = 0
        ElseIf _siteLong > 162 And _siteLong <= 239 Then
            _sat = 3
            _satLong = 178
            indexHold = 1
        ElseIf _siteLong > 239 And _siteLong <= 336 Then
            _sat = 2
            _satLong = 296
            indexHold = 2
        End If
        ' The handler is detached while the index is set, so CalculateChosenSatellite does not run
        ' for this change made by code.
        RemoveHandler cboSatellite.SelectedValueChanged, AddressOf cboSatellite_SelectedValueChanged
        cboSatellite.SelectedIndex = indexHold
        cboSatellite.Refresh()
        AddHandler cboSatellite.SelectedValueChanged, AddressOf cboSatellite_SelectedValueChanged
        SatWizard.satellite = _sat
        SatWizard.SiteLong = _siteLong
        SatWizard.SatLong = _satLong
    End Sub


    Private Sub CalculateChosenSatellite()
        ' An index of -1 matches no case, so the previous _sat and _satLong are written again.
        Select Case cboSatellite.SelectedIndex
            Case 4
                _sat = 0
                _satLong = 54
            Case 3
                _sat = 1
                _satLong = 16
            Case 2
                _sat = 2
                _satLong = 296
            Case 1
                _sat = 3
                _satLong = 178
            Case 0
                _sat = 4
                _satLong = 142
        End Select
        SatWizard.SiteLong = _siteLong
        SatWizard.SatLong = _satLong
        SatWizard.satellite = _sat

    End Sub

    Private Sub cboSatellite_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSatellite.SelectedValueChanged
        CalculateChosenSatellite()
    End Sub
End Class
