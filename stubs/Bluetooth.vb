' A stand-in for the Bluetooth radio (the 32feet.NET names InTheHand.Net, InTheHand.Net.Sockets,
' InTheHand.Windows.Forms) and for a paired Bluetooth GPS receiver, with only the members
' clsBlueGps uses. The radio is the loopback network: connecting to the receiver opens a TCP
' connection on 127.0.0.1 to a simulated receiver run here, which sends $GPRMC, $GPGGA, $GPGSA and
' $GPGSV once a second from this machine's UTC clock plus C4T_GPS_OFFSET_MS milliseconds (0 when
' unset), with 8 satellites of which 7 are used in the fix.

Namespace Global.InTheHand.Net

    ''' <summary>
    ''' The 48-bit address of a Bluetooth device.
    ''' </summary>
    Public Class BluetoothAddress
        Friend ReadOnly Value As Long

        Friend Sub New(value As Long)
            Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return String.Join(":", BitConverter.GetBytes(Value).Take(6).Reverse().Select(Function(b) b.ToString("X2")))
        End Function
    End Class

End Namespace

Namespace Global.InTheHand.Net.Bluetooth

    ''' <summary>
    ''' The simulated GPS receiver: a loopback TCP server that sends NMEA sentences to every peer
    ''' once a second, at the start of each second of the receiver's clock.
    ''' </summary>
    Friend Class GpsReceiver
        Friend Shared ReadOnly Address As New BluetoothAddress(&H1BDC0F4A21L)
        Friend Const Name As String = "GPS receiver (simulated)"
        Private Shared _server As System.Net.Sockets.TcpListener

        ''' <summary>
        ''' The receiver's port; the server starts on first use.
        ''' </summary>
        Friend Shared ReadOnly Property Port As Integer
            Get
                SyncLock Address
                    If _server Is Nothing Then
                        _server = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
                        _server.Start()
                        StartThread(AddressOf AcceptPeers)
                    End If
                    Return CType(_server.LocalEndpoint, System.Net.IPEndPoint).Port
                End SyncLock
            End Get
        End Property

        Private Shared Sub StartThread(work As Threading.ThreadStart)
            Dim t As New Threading.Thread(work)
            t.IsBackground = True
            t.Start()
        End Sub

        Private Shared Sub AcceptPeers()
            While True
                Dim peer As System.Net.Sockets.TcpClient = _server.AcceptTcpClient()
                StartThread(Sub() SendTo(peer))
            End While
        End Sub

        Private Shared Sub SendTo(peer As System.Net.Sockets.TcpClient)
            Dim w As New IO.StreamWriter(peer.GetStream(), Text.Encoding.ASCII)
            w.NewLine = vbCrLf
            Try
                While True
                    Dim now As Date = Date.UtcNow.AddMilliseconds(Offset())
                    Threading.Thread.Sleep(1000 - now.Millisecond)
                    now = now.AddMilliseconds(1000 - now.Millisecond)
                    For Each s In Sentences(now)
                        w.WriteLine(s)
                    Next
                    w.Flush()
                End While
            Catch ex As IO.IOException
                ' The peer has gone.
            End Try
            peer.Close()
        End Sub

        Private Shared Function Offset() As Long
            Dim v As String = Environment.GetEnvironmentVariable("C4T_GPS_OFFSET_MS")
            Return If(String.IsNullOrEmpty(v), 0, CLng(v))
        End Function

        ''' <summary>
        ''' One second's sentences for a receiver standing still at 47°22.5' N, 8°32.5' E, 410 m.
        ''' PRNs, elevations and SNRs are fixed; azimuths turn with the sky (a degree every four
        ''' minutes). The last satellite, low on the horizon, is not used in the fix.
        ''' </summary>
        Friend Shared Function Sentences(t As Date) As List(Of String)
            Dim prn() As Integer = {2, 5, 7, 13, 15, 20, 24, 30}
            Dim elev() As Integer = {64, 41, 23, 55, 17, 38, 72, 4}
            Dim snr() As Integer = {44, 40, 35, 42, 33, 39, 46, 14}
            Dim turn As Integer = CInt(t.TimeOfDay.TotalMinutes / 4)
            Dim hms As String = t.ToString("HHmmss.00", Globalization.CultureInfo.InvariantCulture)
            Const pos As String = "4722.5000,N,00832.5000,E"
            Dim used As String = String.Join(",", prn.Take(7).Select(Function(p) p.ToString("00"))) & ",,,,,"
            Dim lst As New List(Of String) From {
                "GPRMC," & hms & ",A," & pos & ",0.0,0.0," & t.ToString("ddMMyy") & ",,,A",
                "GPGGA," & hms & "," & pos & ",1,07,0.9,410.0,M,48.0,M,,",
                "GPGSA,A,3," & used & ",1.6,0.9,1.3"}
            For m = 0 To 1
                Dim gsv As String = "GPGSV,2," & (m + 1) & ",08"
                For i = m * 4 To m * 4 + 3
                    gsv &= "," & prn(i).ToString("00") & "," & elev(i).ToString("00") & "," &
                        ((i * 45 + turn) Mod 360).ToString("000") & "," & snr(i)
                Next
                lst.Add(gsv)
            Next
            Return lst.Select(Function(s) "$" & s & "*" & s.Aggregate(0, Function(x, c) x Xor AscW(c)).ToString("X2")).ToList()
        End Function
    End Class

End Namespace

Namespace Global.InTheHand.Net.Sockets

    ''' <summary>
    ''' A device the radio knows.
    ''' </summary>
    Public Class BluetoothDeviceInfo
        Public ReadOnly Property DeviceAddress As BluetoothAddress
        Public ReadOnly Property DeviceName As String

        Friend Sub New(address As BluetoothAddress, name As String)
            DeviceAddress = address
            DeviceName = name
        End Sub
    End Class

    ''' <summary>
    ''' A serial-port connection to a device; here a loopback TCP connection.
    ''' </summary>
    Public Class BluetoothClient
        Private _tcp As System.Net.Sockets.TcpClient

        Public Sub New()
        End Sub

        Friend Sub New(tcp As System.Net.Sockets.TcpClient)
            _tcp = tcp
        End Sub

        ''' <summary>
        ''' Only the GPS receiver is in reach; any other address fails as a host that is down.
        ''' </summary>
        Public Sub Connect(address As BluetoothAddress, service As Guid)
            If address.Value <> Bluetooth.GpsReceiver.Address.Value Then
                Throw New System.Net.Sockets.SocketException(10064)
            End If
            _tcp = New System.Net.Sockets.TcpClient()
            _tcp.Connect(System.Net.IPAddress.Loopback, Bluetooth.GpsReceiver.Port)
        End Sub

        Public Function GetStream() As System.Net.Sockets.NetworkStream
            Return _tcp.GetStream()
        End Function

        Public ReadOnly Property Connected As Boolean
            Get
                Return _tcp IsNot Nothing AndAlso _tcp.Connected
            End Get
        End Property

        Public Sub Close()
            If _tcp IsNot Nothing Then _tcp.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Offers a service for incoming connections: each listener has its own ephemeral loopback
    ''' port, which no peer is told of, so AcceptBluetoothClient waits until Stop.
    ''' </summary>
    Public Class BluetoothListener
        Private ReadOnly _tcp As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)

        Public Sub New(service As Guid)
        End Sub

        Public Property ServiceName As String

        Public Sub Start()
            _tcp.Start()
        End Sub

        Public Sub [Stop]()
            _tcp.Stop()
        End Sub

        Public Function AcceptBluetoothClient() As BluetoothClient
            Return New BluetoothClient(_tcp.AcceptTcpClient())
        End Function
    End Class

End Namespace

Namespace Global.InTheHand.Windows.Forms

    ''' <summary>
    ''' Lets the user pick a paired device; the only one is the GPS receiver, selected at the start.
    ''' </summary>
    Public Class SelectBluetoothDeviceDialog
        Public Property SelectedDevice As Net.Sockets.BluetoothDeviceInfo

        Public Function ShowDialog() As System.Windows.Forms.DialogResult
            Dim dev As New Net.Sockets.BluetoothDeviceInfo(Net.Bluetooth.GpsReceiver.Address, Net.Bluetooth.GpsReceiver.Name)
            Dim frm As New System.Windows.Forms.Form With {.Text = "Select Bluetooth Device", .Width = 320, .Height = 200}
            Dim lst As New System.Windows.Forms.ListBox With {.Dock = System.Windows.Forms.DockStyle.Fill}
            lst.Items.Add(dev.DeviceName & "  " & dev.DeviceAddress.ToString())
            lst.SelectedIndex = 0
            Dim ok As New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = System.Windows.Forms.DockStyle.Bottom}
            Dim cancel As New System.Windows.Forms.Button With {.Text = "Cancel", .DialogResult = System.Windows.Forms.DialogResult.Cancel, .Dock = System.Windows.Forms.DockStyle.Bottom}
            frm.Controls.AddRange({lst, ok, cancel})
            frm.AcceptButton = ok
            frm.CancelButton = cancel
            Dim result = frm.ShowDialog()
            If result = System.Windows.Forms.DialogResult.OK Then SelectedDevice = dev
            frm.Dispose()
            Return result
        End Function
    End Class

End Namespace
