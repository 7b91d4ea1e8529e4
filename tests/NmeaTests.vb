''' <summary>
''' Feeds NMEA sentences to clsNMEA and records every PositionReceived and SatelliteReceived event
''' in two lists, which start empty for each test. Positions come from RMC and GGA, and satellite
''' lists from GSA marks combined with GSV cycles. A sentence with a wrong checksum or without a
''' valid fix raises no event.
''' </summary>
Public Class NmeaTests
    Private Positions As New List(Of Location)
    Private SatelliteLists As New List(Of List(Of GPSSatellite))

    Private Function Parser() As clsNMEA
        Dim nmea As New clsNMEA
        AddHandler nmea.PositionReceived, Sub(l) Positions.Add(l)
        AddHandler nmea.SatelliteReceived, Sub(s) SatelliteLists.Add(s)
        Return nmea
    End Function

    <Fact>
    Public Sub RmcAndGgaGivePositionAndLocalTicksOfTheFix()
        Dim nmea As clsNMEA = Parser()
        ' Latitude ddmm.mmmm: 46 + 29.834 / 60 = 46.497233. Longitude dddmm.mmmm: 11 + 21.273 / 60
        ' = 11.35455.
        nmea.ParseSentence("$GNRMC,101530.00,A,4629.8340,N,01121.2730,E,12.5,271.3,140624,,,A*71" & vbCrLf)
        Dim rmc As Location = Positions.Single()
        Assert.Equal(46.497233, rmc.Latitude, 5)
        Assert.Equal(11.35455, rmc.Longitude, 5)
        ' RMC speed is in knots, so 12.5 knots × 1852 m / 3600 s gives metres per second.
        Assert.Equal(12.5 * 1852 / 3600, rmc.Speed, 5)
        Assert.Equal(271.3, rmc.Bearing, 5)
        ' RMC time and date are read as UTC, and Time holds the local ticks of that moment.
        Assert.Equal(New DateTime(2024, 6, 14, 10, 15, 30, DateTimeKind.Utc).ToLocalTime().Ticks, rmc.Time)

        ' GGA has no date: a fix two seconds old must come out two seconds before now.
        Dim body As String = "GPGGA," & DateTime.UtcNow.AddSeconds(-2).ToString("HHmmss.ff") & ",3356.4200,S,01825.6500,W,1,08,0.9,545.4,M,46.9,M,,"
        ' The checksum is the XOR of every character between $ and *, written as two hex digits.
        Dim cs As Integer = 0
        For Each c In body
            cs = cs Xor AscW(c)
        Next
        nmea.ParseSentence("$" & body & "*" & cs.ToString("X2"))
        Dim gga As Location = Positions(1)
        ' South and west make the values negative: -(33 + 56.42 / 60) and -(18 + 25.65 / 60).
        Assert.Equal(-33.940333, gga.Latitude, 5)
        Assert.Equal(-18.4275, gga.Longitude, 5)
        Assert.Equal(545.4, gga.Altitude, 5)
        ' The fix time is combined with the current date, so its age should be about 2,000 ms with
        ' ±100 ms of slack.
        Assert.InRange((DateTime.Now.Ticks - gga.Time) / TimeSpan.TicksPerMillisecond, 1900, 2100)
    End Sub

    <Fact>
    Public Sub GsaMarksSatellitesUsedInFixOfAllSystems()
        Dim nmea As clsNMEA = Parser()
        ' The two GSA sentences mark PRNs 4, 5, 9, 12, 24 and 65, 71 as used. The GPGSV below is
        ' only part 1 of 2.
        For Each s In {"$GNGSA,A,3,04,05,09,12,24,,,,,,,,2.5,1.3,2.1*27", "$GNGSA,A,3,65,71,,,,,,,,,,,2.5,1.3,2.1*2F",
                       "$GPGSV,2,1,06,04,40,083,46,05,17,308,41,12,07,344,39,14,22,228,45*79"}
            nmea.ParseSentence(s)
        Next
        ' No list is raised before the GSV cycle is complete.
        Assert.Empty(SatelliteLists)
        nmea.ParseSentence("$GPGSV,2,2,06,09,66,120,48,24,33,045,40*7A")
        nmea.ParseSentence("$GLGSV,1,1,03,65,30,100,38,71,45,200,42,72,10,300,20*5A")
        Dim sats As List(Of GPSSatellite) = SatelliteLists.Last()
        ' 6 GPS satellites from the two GPGSV parts plus 3 from GLGSV give 9.
        Assert.Equal(9, sats.Count)
        ' The result follows GSV order rather than GSA order, so 12 comes before 9, and the unused
        ' 14 and 72 drop out.
        Assert.Equal({4, 5, 12, 9, 24, 65, 71}, sats.Where(Function(s) s.UsedInFix).Select(Function(s) s.Prn))
        Dim sat14 As GPSSatellite = sats(3)
        Assert.Equal({14.0, 22, 228, 45}, {sat14.Prn, sat14.Elevation, sat14.Azimuth, sat14.Snr})
    End Sub

    <Fact>
    Public Sub BadChecksumAndNoFixRaiseNothing()
        Dim nmea As clsNMEA = Parser()
        ' One latitude digit differs from the valid sentence while the checksum stays the same, so
        ' the checksum no longer matches.
        nmea.ParseSentence("$GNRMC,101530.00,A,4629.8341,N,01121.2730,E,12.5,271.3,140624,,,A*71")
        ' Status V in RMC and fix quality 0 in GGA both mean no fix.
        nmea.ParseSentence("$GNRMC,101531.00,V,,,,,,,140624,,,N*61")
        nmea.ParseSentence("$GPGGA,101531.00,,,,,0,00,99.99,,,,,,*61")
        Assert.Empty(Positions)
        Assert.Empty(SatelliteLists)
    End Sub
End Class
