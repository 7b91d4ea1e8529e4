Public Class SntpTests
    ''' <summary>
    ''' An SNTP responder on 127.0.0.1:123 whose clock runs 2.5 s behind the PC's answers once;
    ''' once it is gone the client gets no answer and gives 0.
    ''' </summary>
    <Fact>
    Public Sub OffsetIsLocalMinusServerAndZeroWithoutAnswer()
        Using server As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 123))
            Dim responder As New Threading.Thread(
                Sub()
                    Dim client As Net.IPEndPoint = Nothing
                    Dim request() As Byte = server.Receive(client)
                    Dim reply(47) As Byte
                    reply(0) = &H24
                    reply(1) = 1
                    Array.Copy(request, 40, reply, 24, 8)
                    Dim seconds As Double = (DateTime.UtcNow.AddMilliseconds(-2500) - New DateTime(1900, 1, 1)).TotalSeconds
                    Dim stamp() As Byte = BitConverter.GetBytes(CULng(seconds * 4294967296.0))
                    Array.Reverse(stamp)
                    stamp.CopyTo(reply, 32)
                    stamp.CopyTo(reply, 40)
                    server.Send(reply, 48, client)
                End Sub)
            responder.Start()
            Assert.InRange(New clsSNTP().GetTime("127.0.0.1"), 2400L, 2600L)
            responder.Join()
        End Using
        Assert.Equal(0L, New clsSNTP().GetTime("127.0.0.1"))
    End Sub
End Class
