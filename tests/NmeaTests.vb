''' <summary>
''' Feeds NMEA sentences to clsNMEA and checks the positions and satellite lists it raises through
''' its two events; the last test replays a log file through clsGps instead. Parser wires both
''' events into this instance's lists, which the asserts read afterwards.
''' </summary>
Public Class NmeaTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so these lists start empty every time.
    ''' </summary>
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
        nmea.ParseSentence("$GNRMC,101530.00,A,4629.8340,N,01121.2730,E,12.5,271.3,140624,,,A*71" & vbCrLf)
        Dim rmc As Location = Positions.Single()
        ' Degrees and minutes: 46 + 29.834 / 60 = 46.497233, and 11 + 21.273 / 60 = 11.35455 for
        ' the longitude.
        Assert.Equal(46.497233, rmc.Latitude, 5)
        Assert.Equal(11.35455, rmc.Longitude, 5)
        ' The speed field is in knots, expected as metres per second at 1852 m per nautical mile.
        Assert.Equal(12.5 * 1852 / 3600, rmc.Speed, 5)
        Assert.Equal(271.3, rmc.Bearing, 5)
        ' The fix time 10:15:30 on 140624 is UTC and must arrive as local ticks.
        Assert.Equal(New DateTime(2024, 6, 14, 10, 15, 30, DateTimeKind.Utc).ToLocalTime().Ticks, rmc.Time)

        ' GGA has no date: a fix two seconds old must come out two seconds before now.
        Dim body As String = "GPGGA," & DateTime.UtcNow.AddSeconds(-2).ToString("HHmmss.ff") & ",3356.4200,S,01825.6500,W,1,08,0.9,545.4,M,46.9,M,,"
        ' The checksum is the XOR of every character between $ and *, as two hex digits, so a
        ' sentence with a current time can still be valid.
        Dim cs As Integer = 0
        For Each c In body
            cs = cs Xor AscW(c)
        Next
        nmea.ParseSentence("$" & body & "*" & cs.ToString("X2"))
        Dim gga As Location = Positions(1)
        ' South and west turn negative: -(33 + 56.42 / 60) = -33.940333 and -(18 + 25.65 / 60) =
        ' -18.4275.
        Assert.Equal(-33.940333, gga.Latitude, 5)
        Assert.Equal(-18.4275, gga.Longitude, 5)
        Assert.Equal(545.4, gga.Altitude, 5)
        Assert.InRange((DateTime.Now.Ticks - gga.Time) / TimeSpan.TicksPerMillisecond, 1900, 2100)
    End Sub

    <Fact>
    Public Sub GsaMarksSatellitesUsedInFixOfAllSystems()
        Dim nmea As clsNMEA = Parser()
        ' The GSA sentences list the PRNs used in the fix, 04 to 24 and 65, 71; this GSV part is
        ' the first of 2 with 6 satellites.
        For Each s In {"$GNGSA,A,3,04,05,09,12,24,,,,,,,,2.5,1.3,2.1*27", "$GNGSA,A,3,65,71,,,,,,,,,,,2.5,1.3,2.1*2F",
                       "$GPGSV,2,1,06,04,40,083,46,05,17,308,41,12,07,344,39,14,22,228,45*79"}
            nmea.ParseSentence(s)
        Next
        Assert.Empty(SatelliteLists)
        nmea.ParseSentence("$GPGSV,2,2,06,09,66,120,48,24,33,045,40*7A")
        nmea.ParseSentence("$GLGSV,1,1,03,65,30,100,38,71,45,200,42,72,10,300,20*5A")
        Dim sats As List(Of GPSSatellite) = SatelliteLists.Last()
        ' 6 satellites from the two GPGSV parts plus 3 from GLGSV make one list of 9.
        Assert.Equal(9, sats.Count)
        ' Used PRNs follow GSV order, not GSA order; 14 and 72, in neither GSA list, stay
        ' unmarked.
        Assert.Equal({4, 5, 12, 9, 24, 65, 71}, sats.Where(Function(s) s.UsedInFix).Select(Function(s) s.Prn))
        Dim sat14 As GPSSatellite = sats(3)
        Assert.Equal({14.0, 22, 228, 45}, {sat14.Prn, sat14.Elevation, sat14.Azimuth, sat14.Snr})
    End Sub

    <Fact>
    Public Sub BadChecksumAndNoFixRaiseNothing()
        Dim nmea As clsNMEA = Parser()
        ' Carries the checksum of the valid RMC sentence in the first test while its latitude ends
        ' in 1 instead of 0.
        nmea.ParseSentence("$GNRMC,101530.00,A,4629.8341,N,01121.2730,E,12.5,271.3,140624,,,A*71")
        ' Status V marks an RMC without a valid fix, as fix quality 0 does for GGA.
        nmea.ParseSentence("$GNRMC,101531.00,V,,,,,,,140624,,,N*61")
        nmea.ParseSentence("$GPGGA,101531.00,,,,,0,00,99.99,,,,,,*61")
        Assert.Empty(Positions)
        Assert.Empty(SatelliteLists)
    End Sub

    ''' <summary>
    ''' A log opened in the replay's file dialog gives each line once, one line per 200 ms tick, up to
    ''' its last; a second log in the same session starts at its first line and keeps that pace.
    ''' </summary>
    <Fact>
    Public Sub ReplayedLogsGiveEveryLineOncePerTick()
        Dim Log As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".txt")
        Dim Lines As New List(Of String)
        For Sec = 30 To 32
            Dim body As String = "GNRMC,1015" & Sec & ".00,A,4629.8340,N,01121.2730,E,12.5,271.3,140624,,,A"
            Lines.Add("$" & body & "*" & body.Aggregate(0, Function(x, c) x Xor AscW(c)).ToString("X2"))
        Next
        File.WriteAllLines(Log, Lines)
        Dim Gps As New clsGps
        Dim Replays As New List(Of List(Of Location))
        Dim Ticks As New List(Of Integer)
        Dim Gaps As New List(Of Integer)
        AddHandler Gps.Locationchanged, Sub(l)
                                            Replays.Last().Add(l)
                                            Ticks.Add(Environment.TickCount)
                                        End Sub
        IsCronoRunning = True
        For Replay = 1 To 2
            Replays.Add(New List(Of Location))
            ' The file dialog is the form Mono's CommonDialog shows; its file name box is the editable one.
            Dim Tmr As New Timer With {.Interval = 100}
            AddHandler Tmr.Tick, Sub()
                                     ' The timer polls until a form nested in CommonDialog is
                                     ' open, then types the log path and accepts.
                                     Dim Dialog = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.GetType.DeclaringType Is GetType(CommonDialog))
                                     If Dialog Is Nothing Then Return
                                     Tmr.Stop()
                                     Dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Log
                                     DirectCast(Dialog.AcceptButton, Button).PerformClick()
                                 End Sub
            Tmr.Start()
            ' Cleared per run, so no gap spans the end of one replay and the start of the next.
            Ticks.Clear()
            Gps.TextNMEASentence()
            WaitFor(Function() Not Gps.IsConnected, 5)
            ' Zipping Ticks.Skip(1) with Ticks pairs each tick with the one before: 1000, 1200,
            ' 1400 give gaps 200 and 200.
            Gaps.AddRange(Ticks.Skip(1).Zip(Ticks, Function(t, Before) t - Before))
        Next
        IsCronoRunning = False
        File.Delete(Log)
        ' Characters 11 and 12 of "$GNRMC,1015ss" are the seconds, giving 10:15:30 to 10:15:32 UTC
        ' as local ticks.
        Dim Times = Lines.Select(Function(l) New DateTime(2024, 6, 14, 10, 15, CInt(l.Substring(11, 2)), DateTimeKind.Utc).ToLocalTime().Ticks)
        Assert.Equal(Times, Replays(0).Select(Function(l) l.Time))
        Assert.Equal(Times, Replays(1).Select(Function(l) l.Time))
        ' Two lines from one tick come a few milliseconds apart.
        Assert.All(Gaps, Sub(Gap) Assert.InRange(Gap, 100, Integer.MaxValue))
    End Sub
End Class
