' Connects to a Bluetooth GPS receiver and turns its text stream into position and satellite
' events. Construction probes the Bluetooth stack and, if it works, starts a listener that accepts
' incoming connections on a thread-pool thread. SelectBluetooth makes an outgoing connection to a
' device the user picks, and reading then moves to another thread-pool thread. Both paths feed the
' same line reader, which passes NMEA sentences to the parser and re-raises its events, so
' subscribers are called on worker threads rather than the UI thread.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports InTheHand.Net
Imports InTheHand.Net.Sockets
Imports InTheHand.Windows.Forms

Public Class clsBlueGps
    Public Event ShowBlueGPSInfo(ShowMessage As Boolean)
    Public Event GpsStatus(lstGPSSat As List(Of GPSSatellite))
    Public Event Locationchanged(location1 As Location)

    ''' <summary>
    ''' StartBluetooth sets Enabled and InterfaceAvailable together, while Connected is written from
    ''' reader threads as well as from BluetoothConnect.
    ''' </summary>
    Public Enabled As Boolean
    Public InterfaceAvailable As Boolean
    Public Connected As Boolean

    Private Shared ReadOnly OurServiceName As String = "CMM-Service"
    Private ReadOnly OurServiceClassId As New Guid("{00001101-0000-1000-8000-00805f9b34fb}")
    ''' <summary>
    ''' StopListener sets this flag before stopping the listener, so the exception thrown out of the
    ''' blocked accept call ends the accept loop instead of escaping.
    ''' </summary>
    Private _closing As Boolean
    Private _lsnr As BluetoothListener
    ''' <summary>
    ''' This holds the most recent outgoing connection and is replaced on each BluetoothConnect.
    ''' ReadMessagesToEnd_Runner checks it, while the accept loop uses its own local client.
    ''' </summary>
    Private cli As BluetoothClient
    ''' <summary>
    ''' WithEvents lets the Handles clauses at the end of the class forward the parser's
    ''' PositionReceived and SatelliteReceived events.
    ''' </summary>
    Private WithEvents NMEA As New clsNMEA

    Public Sub New()
        StartBluetooth()
    End Sub


    Public Sub SelectBluetooth()
        Dim addr As BluetoothAddress = BluetoothSelect()
        If addr IsNot Nothing Then
            ' The toast is shown before the connect call because Connect blocks the calling thread
            ' until it succeeds or fails.
            Dim toast As New ToastMessageShow(Starter.language.Value("strPleaseWait"), "")
            toast.Show()
            BluetoothConnect(addr)
        End If

    End Sub

    Public Sub StopListener()
        ' The flag must be set before Stop, because the exception filter in ListenerAccept_Runner
        ' reads it once the blocked accept fails.
        _closing = True
        _lsnr.Stop()
    End Sub

    Public Property IsEnabled() As Boolean
        Get
            Return Enabled
        End Get
        Set
            Enabled = Value
        End Set
    End Property

    Public Property IsConnected() As Boolean
        Get
            Return Connected
        End Get
        Set
            Connected = Value
        End Set
    End Property

    Public Property IsInterfaceAvailable() As Boolean
        Get
            Return InterfaceAvailable
        End Get
        Set
            InterfaceAvailable = Value
        End Set
    End Property


    ' ----------------------------------------------------------------------

    Private Sub StartBluetooth()
        Try
            ' Creating and closing a client acts as a probe. If it throws, both flags become false
            ' and no listener is started.
            Dim bc As New BluetoothClient
            bc.Close()
            IsEnabled = True
            IsInterfaceAvailable = True
            StartListener()

        Catch ex As Exception
            IsEnabled = False
            IsInterfaceAvailable = False
        End Try
    End Sub

    Private Function BluetoothSelect() As BluetoothAddress

        Dim obd As New SelectBluetoothDeviceDialog
        If obd.ShowDialog() <> DialogResult.OK Then
            Return Nothing
        End If

        Return obd.SelectedDevice.DeviceAddress
    End Function

    Private Sub BluetoothConnect(addr As BluetoothAddress)

        cli = New BluetoothClient
        Try
            cli.Connect(addr, OurServiceClassId)
            Dim peer As Stream = cli.GetStream
            ' The stream is passed as the state object, so this method returns right after
            ' connecting while the lines are read elsewhere.
            ThreadPool.QueueUserWorkItem(AddressOf ReadMessagesToEnd_Runner, peer)
            IsConnected = cli.Connected
            RaiseEvent ShowBlueGPSInfo(IsConnected)
        Catch ex As SocketException
            Dim extraText As String
            Select Case ex.ErrorCode
                Case 10048 'WSAEADDRINUSE
                    extraText = "There is an existing connection to the remote Chat2 Service"
                Case 10049 'WSAEADDRNOTAVAIL
                    extraText = "Chat2 Service not running on remote device"
                Case 10064 'WSAEHOSTDOWN
                    extraText = "Chat2 Service not using RFCOMM (huh!!!)"
                Case 10013 'WSAEACCES
                    extraText = "Authentication required"
                Case 10060 'WSAETIMEDOUT
                    extraText = "Timed-out"
                Case Else
                    extraText = Nothing
            End Select
            ' VB treats a Nothing string as empty when concatenating. An unlisted code such as
            ' 10051 therefore gives " (10051) -- Bluetooth connection failed: ...".
            extraText = extraText + " (" + ex.ErrorCode.ToString + ") -- "
            MessageBox.Show(extraText + "Bluetooth connection failed: " + MakeExceptionMessage(ex))

        Catch ex As Exception
            MessageBox.Show("Bluetooth connection failed: " + MakeExceptionMessage(ex))
        End Try
    End Sub

    Private Sub StartListener()
        Dim lsnr As New BluetoothListener(OurServiceClassId)
        lsnr.ServiceName = OurServiceName
        lsnr.Start()
        _lsnr = lsnr
        ' The accept loop runs on a pool thread so that the constructor does not block.
        ThreadPool.QueueUserWorkItem(AddressOf ListenerAccept_Runner, lsnr)
    End Sub

    Private Sub ListenerAccept_Runner(lsnr As BluetoothListener)
        While True
            ' Blocks until a peer connects; StopListener ends the wait with an exception.
            Dim cli As BluetoothClient
            Try
                cli = lsnr.AcceptBluetoothClient
            Catch ex As Exception When _closing
                Return
            End Try
            Dim ns As NetworkStream = cli.GetStream()
            ' Reading happens on the accepting thread, so only one incoming peer is served at a
            ' time. The next accept waits until that peer's stream ends.
            ReadMessagesToEnd(ns)
        End While
    End Sub

    Private Sub ReadMessagesToEnd_Runner(peer As Stream)
        ' This checks the field, meaning the outgoing connection made in BluetoothConnect.
        If cli.Connected Then
            ReadMessagesToEnd(peer)
        End If

    End Sub

    Private Sub ReadMessagesToEnd(peer As Stream)
        Dim sr As New StreamReader(peer)
        While True
            'Read a line of text
            Dim input As String = ""
            Try
                input = sr.ReadLine()
            Catch ex As IOException
                'it had been closed, e.g. the peer crashed.
                input = Nothing
            End Try
            ' ReadLine returns Nothing at end of stream, and an IOException is turned into the
            ' same case, so both close the stream, clear Connected and notify the user.
            If input Is Nothing Then
                'peer has shut down; end thread.
                peer.Close()
                IsConnected = False
                RaiseEvent ShowBlueGPSInfo(IsConnected)
                Dim toast As New ToastMessageShow(Starter.language.Value("strGPSConnectionIsBroken"), "")
                toast.Show()
                Return
            ElseIf input.StartsWith("$G") Then
                NMEA.ParseSentence(input)
            End If
        End While
    End Sub

    Private Shared Function MakeExceptionMessage(ex As Exception) As String
        Return ex.Message
    End Function

    ''' <summary>
    ''' The event is raised on whichever reader thread parsed the sentence.
    ''' </summary>
    Private Sub NMEA_PositionReceived(location1 As Location) Handles NMEA.PositionReceived
        RaiseEvent Locationchanged(location1)
    End Sub

    Private Sub NMEA_SatelliteReceived(lstGPSSat As List(Of GPSSatellite)) Handles NMEA.SatelliteReceived
        RaiseEvent GpsStatus(lstGPSSat)

    End Sub

End Class
