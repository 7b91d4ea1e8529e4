' Finds a GPS receiver on any serial port, feeds its NMEA sentences to clsNMEA and passes on the
' positions and satellite lists that come back. FindComPort opens each port in turn and waits up
' to five seconds for a line starting with $G. Received bytes go through clsAsynctext, and only $G
' lines reach ParseSentence. ConnectionTimer counts the seconds since data last arrived.
' ReceivedBytes resets that count, and after five silent seconds or a closed port the link is
' declared broken. TextNMEASentence can also replay sentences from a text file on a 200 ms timer.
Imports System.IO.Ports

Public Class clsGps

    Public Event ShowUSBGpsInfo(ShowMessage As Boolean)
    Public Event GpsStatus(lstGPSSat As List(Of GPSSatellite))
    Public Event Locationchanged(location1 As Location)
    Private WithEvents Port As SerialPort
    Dim LastOffset As Integer
    Dim BufferSize As Integer
    Public IsConnected As Boolean
    ''' <summary>
    ''' Declared without WithEvents, so its Tick handler is attached in the constructor.
    ''' </summary>
    Dim ConnectionTimer As Timer
    Private WithEvents NMEA As clsNMEA
    Private WithEvents asynctext As New clsAsynctext
    Dim SerPort As New SerialPort
    ''' <summary>
    ''' Counts ConnectionTimer ticks since data last arrived; ReceivedBytes sets it back to zero.
    ''' </summary>
    Dim DisconnectTicks As Integer
    ''' <summary>
    ''' Lines loaded from a replay file and stepped through by count.
    ''' </summary>
    Dim Sentence() As String
    Dim count As Integer
    Dim nmeatimer As New Timer

    Public Sub New()

        NMEA = New clsNMEA

        ConnectionTimer = New Timer
        ConnectionTimer.Interval = 1000
        AddHandler ConnectionTimer.Tick, AddressOf ConnectionTimer_Tick
    End Sub

    Sub ConnectUSBDevice()
        Port = FindComPort()
    End Sub

    Private Function FindComPort() As SerialPort
        FindComPort = Nothing

        Dim messageshow As New ToastMessageShow(language.Value("strPleaseWait"), "")
        messageshow.ToastStart()

        ' Every serial port on the system is tried, not only USB ones.
        For Each prt In My.Computer.Ports.SerialPortNames
            Try
                SerPort.Close()
            Catch ex As Exception
            End Try

            SerPort.PortName = prt
            Try
                SerPort.Open()
            Catch ex As Exception
            End Try

            If SerPort.IsOpen Then
                Dim endwait As Date = Now
                ' Busy wait of five seconds per port; DoEvents keeps the user interface responsive
                ' meanwhile.
                While endwait.AddSeconds(5) > Now
                    Application.DoEvents()
                    ' Mono's ReadExisting waits for data when none is buffered, so BytesToRead is asked first.
                    If SerPort.BytesToRead > 0 AndAlso SerPort.ReadExisting.StartsWith("$G") Then
                        ' The open port is returned; the port is only closed below when nothing
                        ' matched.
                        FindComPort = SerPort
                        If Not IsConnected Then
                            DisconnectTicks = 0
                            IsConnected = True
                            ConnectionTimer.Enabled = IsConnected
                            RaiseEvent ShowUSBGpsInfo(IsConnected)
                        End If
                        messageshow.ToastStop()
                        Exit Function
                    End If
                    Application.DoEvents()
                End While
            End If
        Next

        ' Reached only when no port produced a $G line, so the function returns Nothing.
        messageshow.ToastStop()
        messageshow = New ToastMessageShow(language.Value("strUSBDeviceNotFound"), "")
        messageshow.Show()

        Try
            SerPort.Close()
        Catch ex As Exception
        End Try

    End Function

    Private Sub ConnectionTimer_Tick(sender As Object, e As EventArgs)
        DisconnectTicks += 1
        ' With data arriving, DisconnectTicks keeps being reset; five silent one-second ticks
        ' reach 5 and end the connection, which also stops the timer.
        If Not IsOpen() Or DisconnectTicks = 5 Then
            IsConnected = False
            RaiseEvent ShowUSBGpsInfo(IsConnected)
            ConnectionTimer.Enabled = False
            If IsOpen() Then Port.Close()
            Dim messageshow As New ToastMessageShow(language.Value("strGPSConnectionIsBroken"), "")
            messageshow.Show()
        End If
    End Sub

    Public Function IsOpen() As Boolean
        IsOpen = False
        If Port IsNot Nothing Then IsOpen = Port.IsOpen
    End Function

    Private Sub ReceivedBytes(sender As Object, e As SerialDataReceivedEventArgs) Handles Port.DataReceived
        Dim bytesInPort As Integer = Port.BytesToRead
        ' VB array bounds are inclusive, so the upper bound bytesInPort - 1 gives bytesInPort bytes.
        Dim readBuffer As Byte() = New Byte(bytesInPort - 1) {}
        If bytesInPort > 0 Then
            DisconnectTicks = 0
            Port.Read(readBuffer, LastOffset, bytesInPort)
            asynctext.UsbData(readBuffer)
            LastOffset = bytesInPort
        End If
        LastOffset = 0
        bytesInPort = 0
    End Sub

    ''' <summary>
    ''' Only sentences with the $G prefix are parsed; all other text is dropped.
    ''' </summary>
    Private Sub asynctext_NewText(Text As String) Handles asynctext.NewText
        If Text.StartsWith("$G") Then
            NMEA.ParseSentence(Text)
        End If

    End Sub

    Private Sub NMEA_PositionReceived(location1 As Location) Handles NMEA.PositionReceived
        RaiseEvent Locationchanged(location1)
    End Sub

    Private Sub NMEA_SatelliteReceived(lstGPSSat As List(Of GPSSatellite)) Handles NMEA.SatelliteReceived
        RaiseEvent GpsStatus(lstGPSSat)
    End Sub

    ''' <summary>
    ''' Replays recorded NMEA sentences from a text file as if a receiver were connected.
    ''' </summary>
    Public Sub TextNMEASentence()
        Dim ofd As New OpenFileDialog
        nmeatimer.Interval = 200
        ' Removing the handler before adding it keeps repeated calls from attaching it twice.
        RemoveHandler nmeatimer.Tick, AddressOf nmeatimer_Tick
        AddHandler nmeatimer.Tick, AddressOf nmeatimer_Tick
        ofd.InitialDirectory = "c:\"
        ofd.Filter = "txt files (*.txt)|*.txt"
        ofd.RestoreDirectory = True

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Sentence = System.IO.File.ReadAllLines(ofd.FileName)
            count = 0
            IsConnected = True
            RaiseEvent ShowUSBGpsInfo(IsConnected)
            nmeatimer.Enabled = True
        End If
    End Sub

    Private Sub nmeatimer_Tick(sender As Object, e As EventArgs)
        ' Replay only moves forward while IsCronoRunning is set, so pausing the stopwatch pauses
        ' playback.
        If IsCronoRunning Then
            ' One line every 200 ms; after the last line the fake connection ends and the timer
            ' stops.
            If count < Sentence.Length Then
                NMEA.ParseSentence(Sentence(count))
                count += 1
            Else
                IsConnected = False
                nmeatimer.Enabled = False
            End If
        End If
    End Sub

End Class
