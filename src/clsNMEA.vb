''' <summary>
''' Parses the NMEA 0183 sentences of a GPS receiver, of any talker ($GP, $GN, $GL ...). GGA and RMC
''' raise PositionReceived; GSA lists the satellites used in the fix, and GSV raises
''' SatelliteReceived once its group is complete. Sentences with a wrong checksum or without a fix
''' raise nothing.
''' </summary>
Public Class clsNMEA
    Public Event PositionReceived(location1 As Location)
    Public Event SatelliteReceived(lstGPSSat As List(Of GPSSatellite))

    Private lstSatellites As New List(Of GPSSatellite)
    Private lstUsedPrn As New List(Of Integer)
    Private LastType As String = ""

    Public Sub ParseSentence(sentence As String)
        sentence = sentence.Trim()
        Dim star As Integer = sentence.LastIndexOf("*")
        If Not sentence.StartsWith("$") Or star < 6 Then Exit Sub
        ' The checksum is the XOR of all characters between "$" and "*", as two hex digits.
        Dim checksum As Integer = 0
        For Each c As Char In sentence.Substring(1, star - 1)
            checksum = checksum Xor AscW(c)
        Next
        If sentence.Substring(star + 1).ToUpper() <> checksum.ToString("X2") Then Exit Sub

        Dim words() As String = sentence.Substring(1, star - 1).Split(","c)
        Dim type As String = words(0).Substring(2)
        Select Case type
            Case "GGA"
                ' Fix quality 0 means no fix. GGA has no date: the fix's UTC day is the one nearest
                ' to the PC clock, so a fix from just before midnight read just after it keeps its day.
                If words.Length > 9 AndAlso Val(words(6)) > 0 Then
                    Dim utc As DateTime = FixTime(DateTime.UtcNow.Date, words(1))
                    utc = utc.AddDays(Math.Round((DateTime.UtcNow - utc).TotalDays))
                    Dim loc As Location = NewLocation(utc, words(2), words(3), words(4), words(5))
                    loc.Altitude = Val(words(9))
                    RaiseEvent PositionReceived(loc)
                End If
            Case "RMC"
                ' Status A is a valid fix, V a void one. The date is ddmmyy, the speed in knots.
                If words.Length > 9 AndAlso words(2) = "A" Then
                    Dim day As New DateTime(2000 + CInt(words(9).Substring(4, 2)), CInt(words(9).Substring(2, 2)), CInt(words(9).Substring(0, 2)), 0, 0, 0, DateTimeKind.Utc)
                    Dim loc As Location = NewLocation(FixTime(day, words(1)), words(3), words(4), words(5), words(6))
                    loc.Speed = Val(words(7)) * 1852 / 3600
                    loc.Bearing = Val(words(8))
                    RaiseEvent PositionReceived(loc)
                End If
            Case "GSA"
                ' Receivers with several systems send one GSA per system in a row: the first of a
                ' row starts a new list of used PRNs.
                If LastType <> "GSA" Then lstUsedPrn.Clear()
                For i = 3 To Math.Min(14, words.Length - 1)
                    If words(i) <> "" Then lstUsedPrn.Add(Val(words(i)))
                Next
            Case "GSV"
                ' Fields: message count, message number, satellites in view, then per satellite PRN,
                ' elevation, azimuth and SNR. Groups of several talkers in a row make one list.
                If LastType <> "GSV" Then lstSatellites = New List(Of GPSSatellite)
                For i = 4 To words.Length - 4 Step 4
                    Dim sat As New GPSSatellite
                    sat.Prn = Val(words(i))
                    sat.Elevation = Val(words(i + 1))
                    sat.Azimuth = Val(words(i + 2))
                    sat.Snr = Val(words(i + 3))
                    lstSatellites.Add(sat)
                Next
                If words.Length > 3 AndAlso Val(words(1)) = Val(words(2)) Then
                    For Each sat In lstSatellites
                        sat.UsedInFix = lstUsedPrn.Contains(sat.Prn)
                    Next
                    RaiseEvent SatelliteReceived(lstSatellites)
                End If
        End Select
        LastType = type
    End Sub

    ''' <summary>
    ''' Adds the UTC time of day hhmmss.ss to the UTC date day.
    ''' </summary>
    Private Shared Function FixTime(day As DateTime, time As String) As DateTime
        Return day.AddHours(Val(time.Substring(0, 2))).AddMinutes(Val(time.Substring(2, 2))).AddSeconds(Val(time.Substring(4)))
    End Function

    ''' <summary>
    ''' A location from the fix's UTC time and the coordinates ddmm.mmmm / dddmm.mmmm with their
    ''' hemispheres; Time holds local DateTime ticks, the scale of DateTime.Now.Ticks.
    ''' </summary>
    Private Shared Function NewLocation(utc As DateTime, lat As String, ns As String, lon As String, ew As String) As Location
        Dim loc As New Location
        loc.Latitude = Degrees(lat) * If(ns = "S", -1, 1)
        loc.Longitude = Degrees(lon) * If(ew = "W", -1, 1)
        loc.Time = utc.ToLocalTime().Ticks
        Return loc
    End Function

    Private Shared Function Degrees(value As String) As Double
        Dim v As Double = Val(value)
        Return Math.Floor(v / 100) + (v Mod 100) / 60
    End Function

End Class
