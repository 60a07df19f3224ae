' Fills the latitude and longitude boxes when the form loads and checks what the user types into
' them. For the two listed unit types, the values are read from the device over configTool.bhPort
' and decoded from hex. Other units take them from the device's stored latitude and longitude
' fields. On bad input, each Validate method restores the last accepted value. On success, it
' updates that value and copies it into SatWizard for Wizard2 to read.
Option Compare Text

Imports System.Math
Imports System.Globalization


Public Class Wizard1
    ''' <summary>
    ''' These hold the last accepted latitude and longitude in whole degrees, which the Validate
    ''' methods write back into the boxes when typed text is rejected.
    ''' </summary>
    Public oldLat As Integer
    Public oldLong As Integer

    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CONTROL_COLOR
        If (device.unitType.Contains("RM3011") Or device.unitType.Contains("RM3012")) Then
            Dim lat, lon As Integer
            Dim temp As String
            Dim found As Integer
            Dim err As Integer
            Dim formatError As Boolean
            Dim status As Integer

            lat = 0
            lon = 0
            err = 0
            found = 0
            formatError = False
            ' Only a FormatException or ArgumentOutOfRangeException from the two status reads is
            ' caught here. It turns both boxes red, and lat and lon stay 0.
            Try
                ' Each reply is parsed as hex from its third character on. A reply shorter than
                ' two characters throws ArgumentOutOfRangeException, and non-hex text throws
                ' FormatException.
                temp = device.doTxRx(configTool.bhPort, "tp 5 4 8")
                err = Integer.Parse(temp.Substring(2), NumberStyles.HexNumber)
                temp = device.doTxRx(configTool.bhPort, "tp 5 5 8")
                found = Integer.Parse(temp.Substring(2), NumberStyles.HexNumber)
            Catch ex As FormatException
                formatError = True
            Catch ex As ArgumentOutOfRangeException
                formatError = True
            End Try
            ' The position is read only when the first reply is exactly 1 and the second is
            ' positive. Otherwise lat and lon stay 0, pass the range checks below and are shown as
            ' 0.
            If err = 1 And found > 0 Then
                Dim temp2 As String
                Dim latitude As String
                Dim longitude As String
                Try
                    temp = device.doTxRx(configTool.bhPort, "tp 5 2 8")
                    status = Integer.Parse(temp.Substring(2), NumberStyles.HexNumber)
                    temp = device.doTxRx(configTool.bhPort, "tp 5 16 24")
                    ' An empty or null reply skips this read and leaves the coordinate at 0.
                    If Not String.IsNullOrEmpty(temp) Then
                        temp2 = CheckForNegative(temp.Substring(2))
                        ' The sign-extended hex is parsed as a two's-complement Int32, divided by
                        ' 3600 as a Double and rounded with ties to even. For example, "00FD40E0"
                        ' becomes "FFFD40E0", which is -180000 and gives -50, while "0002BF20" is
                        ' 180000 and gives 50.
                        lat = Convert.ToInt32(Integer.Parse(temp2, NumberStyles.HexNumber) / 3600)
                    End If
                    temp = device.doTxRx(configTool.bhPort, "tp 5 17 24")
                    If Not String.IsNullOrEmpty(temp) Then
                        temp2 = CheckForNegative(temp.Substring(2))
                        lon = Convert.ToInt32(Integer.Parse(temp2, NumberStyles.HexNumber) / 3600)
                    End If
                Catch ex As FormatException
                    formatError = True
                Catch ex As ArgumentOutOfRangeException
                    formatError = True
                End Try

            End If
            If formatError Then
                txtLat.BackColor = Color.Red
                txtLong.BackColor = Color.Red
            End If
            ' An out-of-range value only turns the box red; the text and oldLat keep their
            ' previous values.
            If lat < -89 Or lat > 89 Then
                txtLat.BackColor = Color.Red
            Else
                oldLat = Math.Round(lat)
                txtLat.Text = Math.Round(CDec(lat)).ToString
            End If
            If lon < -179 Or lon > 180 Then
                txtLong.BackColor = Color.Red
            Else
                oldLong = Math.Round(lon)
                txtLong.Text = Math.Round(lon).ToString
            End If
        Else
            If Not (device.APMInterrupterLatitude < -89 Or
                device.APMInterrupterLatitude > 89) Then
                oldLat = Math.Round(device.APMInterrupterLatitude)
                txtLat.Text = Math.Round(device.APMInterrupterLatitude).ToString
            Else
                txtLat.BackColor = Color.Red
            End If
            If Not (device.APMInterrupterLongitude < -179 Or
                device.APMInterrupterLongitude > 180) Then
                oldLong = Math.Round(device.APMInterrupterLongitude)
                txtLong.Text = Math.Round(device.APMInterrupterLongitude).ToString()
            Else
                txtLong.BackColor = Color.Red
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the zeros in front of a leading F digit with F digits without changing the length,
    ''' so "000FFF38" becomes "FFFFFF38". The prefixes differ in their count of zeros, so at most
    ''' one of them matches.
    ''' </summary>
    Private Function CheckForNegative(ByVal gpsString As String) As String
        Dim retVal As String
        retVal = gpsString
        If gpsString.StartsWith("0000F") Then
            retVal = "FFFF" + gpsString.Substring(4)
        End If
        If gpsString.StartsWith("000F") Then
            retVal = "FFF" + gpsString.Substring(3)
        End If
        If gpsString.StartsWith("00F") Then
            retVal = "FF" + gpsString.Substring(2)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Any change to the text, whether typed or set by code, clears the red error colour.
    ''' </summary>
    Private Sub txtLat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLat.TextChanged
        txtLat.BackColor = Color.White
    End Sub

    Private Sub txtLong_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLong.TextChanged
        txtLong.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' A decimal such as "45.5" fails Integer.TryParse and is rejected, just like an out-of-range
    ''' value. A successful call sets SatWizard._latitude, which
    ''' Wizard2.CalculateRecommendedSatellite reads, so it has to run first for the new value to
    ''' count.
    ''' </summary>
    Public Function ValidateLatitude() As Boolean
        Dim dResult As Integer
        If Not Integer.TryParse(txtLat.Text, dResult) Then
            txtLat.BackColor = Color.Red
            MessageBox.Show("Invalid latitude range. Must be between -89 and 89.", "Invalid Latitude", _
            MessageBoxButtons.OK)
            txtLat.Text = oldLat.ToString()
            Return False
        End If
        If (dResult < -89 Or dResult > 89) Then
            txtLat.BackColor = Color.Red
            MessageBox.Show("Invalid latitude range. Must be between -89 and 89.", "Invalid Latitude", _
            MessageBoxButtons.OK)
            txtLat.Text = oldLat.ToString()
            Return False
        End If
        oldLat = Integer.Parse(txtLat.Text)
        SatWizard._latitude = Integer.Parse(txtLat.Text)
        Return True
    End Function

    ''' <summary>
    ''' This applies the same checks as ValidateLatitude using -179 to 180, and success stores the
    ''' value in oldLong and SatWizard._longitude.
    ''' </summary>
    Public Function ValidateLongitude() As Boolean
        Dim dResult As Integer
        If Not Integer.TryParse(txtLong.Text, dResult) Then
            txtLong.BackColor = Color.Red
            MessageBox.Show("Invalid latitude range. Must be between -179 and 180.", "Invalid Longitude", _
            MessageBoxButtons.OK)
            txtLong.Text = oldLong.ToString()
            Return False
        End If
        If (dResult < -179 Or dResult > 180) Then
            txtLong.BackColor = Color.Red
            MessageBox.Show("Invalid latitude range. Must be between -179 and 180.", "Invalid Longitude", _
            MessageBoxButtons.OK)
            txtLong.Text = oldLong.ToString()
            Return False
        End If
        oldLong = Integer.Parse(txtLong.Text)
        SatWizard._longitude = Integer.Parse(txtLong.Text)
        Return True
    End Function

    Private Sub txtLat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLat.Enter
        txtLat.SelectAll()
    End Sub
    Private Sub txtLong_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLong.Enter
        txtLong.SelectAll()
    End Sub
End Class
