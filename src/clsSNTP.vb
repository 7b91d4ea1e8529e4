''' <summary>
''' A simple SNTP client (RFC 4330): asks one time server over UDP port 123 for its time.
''' </summary>
Public Class clsSNTP
    ''' <summary>
    ''' NTP time stamps count seconds from 1 January 1900 UTC.
    ''' </summary>
    Private Shared ReadOnly Epoch As Long = New DateTime(1900, 1, 1).Ticks

    ''' <summary>
    ''' Returns the local clock minus the server's time in milliseconds, positive when the PC is
    ''' ahead, or 0 when no valid answer came within three seconds.
    ''' </summary>
    Public Function GetTime(Server As String) As Long
        Dim request(47) As Byte
        ' LI 0, version 4, mode 3 (client).
        request(0) = &H23
        Try
            Using udp As New Net.Sockets.UdpClient
                udp.Client.ReceiveTimeout = 3000
                udp.Connect(Server, 123)
                Dim t1 As Long = DateTime.UtcNow.Ticks
                WriteTimestamp(request, 40, t1)
                udp.Send(request, request.Length)
                Dim reply() As Byte = udp.Receive(Nothing)
                Dim t4 As Long = DateTime.UtcNow.Ticks
                ' Only a server reply (mode 4) that is no kiss-o'-death (stratum 0) and carries
                ' our transmit time stamp as its originate time stamp counts.
                If reply.Length < 48 OrElse (reply(0) And 7) <> 4 OrElse reply(1) = 0 OrElse
                   BitConverter.ToInt64(reply, 24) <> BitConverter.ToInt64(request, 40) Then Return 0
                ' Offset = ((T1 - T2) + (T4 - T3)) / 2 with T2 the server's receive and T3 its
                ' transmit time stamp.
                Return ((t1 - ReadTimestamp(reply, 32)) + (t4 - ReadTimestamp(reply, 40))) / 2 / TimeSpan.TicksPerMillisecond
            End Using
        Catch ex As Net.Sockets.SocketException
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes UTC ticks as a 64-bit NTP time stamp (32 bits seconds, 32 bits fraction, big-endian).
    ''' </summary>
    Private Shared Sub WriteTimestamp(packet() As Byte, offset As Integer, ticks As Long)
        Dim seconds As Long = ((ticks - Epoch) \ TimeSpan.TicksPerSecond) And &HFFFFFFFFL
        Dim fraction As Long = ((ticks - Epoch) Mod TimeSpan.TicksPerSecond) * &H100000000L \ TimeSpan.TicksPerSecond
        For i = 0 To 3
            packet(offset + i) = (seconds >> (24 - 8 * i)) And &HFF
            packet(offset + 4 + i) = (fraction >> (24 - 8 * i)) And &HFF
        Next
    End Sub

    ''' <summary>
    ''' Reads a 64-bit NTP time stamp as UTC ticks. Seconds with the top bit clear belong to the era
    ''' that starts in 2036 (RFC 4330, section 3).
    ''' </summary>
    Private Shared Function ReadTimestamp(packet() As Byte, offset As Integer) As Long
        Dim seconds As Long = 0
        Dim fraction As Long = 0
        For i = 0 To 3
            seconds = seconds << 8 Or packet(offset + i)
            fraction = fraction << 8 Or packet(offset + 4 + i)
        Next
        If seconds < &H80000000L Then seconds += &H100000000L
        Return Epoch + seconds * TimeSpan.TicksPerSecond + fraction * TimeSpan.TicksPerSecond \ &H100000000L
    End Function

End Class
